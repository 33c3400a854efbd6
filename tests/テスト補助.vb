Imports System.Reflection
Imports OpenCvSharp

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module テスト補助
    Public ReadOnly 作業フォルダ As String = Path.Combine(Path.GetTempPath(), "NAME_tests")
    Const 非公開 As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    ''' <summary>120 コマ、30 fps（4.0 秒）</summary>
    Public ReadOnly 動画 As String
    ''' <summary>61 コマ、1 fps（1.0 分）</summary>
    Public ReadOnly 長い動画 As String

    ''' <summary>
    ''' Both videos are written once, on first use of the module, into the temp folder and are then
    ''' reused by the tests.
    ''' </summary>
    Sub New()
        ' Mono の Windows Forms は初めに GTK 2 を初期化する。OpenCV のライブラリ（GTK 3）はその後に読む
        Application.DoEvents()
        動画 = 動画作成("v120.avi", 120, 30)
        長い動画 = 動画作成("v61.avi", 61, 1)
    End Sub

    ''' <summary>64×48 の MJPG 動画。n コマ目（0 始まり）は青と赤に n の下位と上位 4 ビット、左上 8×8 は白</summary>
    Function 動画作成(名前 As String, 枚数 As Integer, fps As Double) As String
        Directory.CreateDirectory(作業フォルダ)
        Dim p = Path.Combine(作業フォルダ, 名前)
        Using w As New VideoWriter(p, FourCC.MJPG, fps, New OpenCvSharp.Size(64, 48))
            For i = 0 To 枚数 - 1
                ' For frame 37, blue is (37 Mod 16)*16+8 = 88 and red is (37\16)*16+8 = 40, with
                ' green fixed at 100; the +8 puts each value mid-band so JPEG error still floors
                ' to the same nibble.
                Using m As New Mat(48, 64, MatType.CV_8UC3, New Scalar((i Mod 16) * 16 + 8, 100, (i \ 16) * 16 + 8))
                    m(New Rect(0, 0, 8, 8)).SetTo(Scalar.White)
                    w.Write(m)
                End Using
            Next
        End Using
        Return p
    End Function

    ''' <summary>表示中の画像が何コマ目（0 始まり）か</summary>
    Function 番号(画像 As Image) As Integer
        Dim c = DirectCast(画像, Bitmap).GetPixel(画像.Width \ 2, 画像.Height \ 2)
        ' Reverses the colour encoding: with red 40 and blue 88, (40\16)*16 + 88\16 = 32 + 5 = 37.
        ' The centre pixel is read, well away from the white corner.
        Return (c.R \ 16) * 16 + c.B \ 16
    End Function

    ''' <summary>My.Application と同じくメインフォームを作って表示する</summary>
    Function 起動() As F10_メイン
        Dim app As New My.MyApplication
        ' OnCreateMainForm and MainForm are non-public members of the application class, so
        ' reflection builds the form without starting the application.
        app.GetType().GetMethod("OnCreateMainForm", 非公開).Invoke(app, Nothing)
        Dim f = DirectCast(app.GetType().GetProperty("MainForm", 非公開).GetValue(app), F10_メイン)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>メインフォームを起動して動画を開く</summary>
    Function 開いて起動() As F10_メイン
        Dim f = 起動()
        呼出(f, "指定動画ファイル処理", 動画)
        Return f
    End Function

    Function 履歴(f As F10_メイン) As String()
        Return DirectCast(取得(f, "DT_ファイル履歴"), DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ファイルパス"))).ToArray()
    End Function

    Function 取得(o As Object, 名前 As String) As Object
        Dim t = o.GetType()
        ' Walks up the base types because a NonPublic Instance lookup does not return private
        ' fields declared on a base class; an unknown name fails once BaseType reaches Nothing.
        Do While t.GetField(名前, 非公開) Is Nothing
            t = t.BaseType
        Loop
        Return t.GetField(名前, 非公開).GetValue(o)
    End Function

    Function 呼出(o As Object, 名前 As String, ParamArray 引数() As Object) As Object
        Return o.GetType().GetMethod(名前, 非公開).Invoke(o, 引数)
    End Function

    ''' <summary>処理の間に開いたモーダル画面それぞれに一度ずつ 答え を渡す</summary>
    Sub 画面応答(処理 As Action, 答え As Action(Of Form))
        Dim 済 As New HashSet(Of Form)
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing inside a modal dialog's
        ' message loop; the HashSet makes each visible modal form reach 答え only once.
        Dim t As New Timer With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               For Each fm In Application.OpenForms.OfType(Of Form).ToArray()
                                   If fm.Modal AndAlso fm.Visible AndAlso 済.Add(fm) Then 答え(fm)
                               Next
                           End Sub
        t.Start()
        Try
            処理()
        Finally
            t.Dispose()
        End Try
    End Sub

    ''' <summary>処理の間の MessageBox に 結果 で答え、その本文を返す</summary>
    Function 応答(結果 As DialogResult, 処理 As Action) As List(Of String)
        Dim 本文 As New List(Of String)
        画面応答(処理, Sub(fm)
                       本文.Add(CStr(取得(fm, "msgbox_text")))
                       ' Setting DialogResult on the modal box closes it and hands 結果 back to the
                       ' code that showed it.
                       fm.DialogResult = 結果
                   End Sub)
        Return 本文
    End Function
End Module
