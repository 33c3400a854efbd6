' Plays a chosen video file frame by frame in a Windows form and saves single frames as images,
' using OpenCvSharp to read and rotate frames. Loading a file validates it, records it in an
' XML-backed history of at most 20 paths, and points the shared VideoCapture `vc` at it. The frame
' TrackBar is the single position source: playback, stepping, bookmarks and rotation all seek `vc`
' to its value minus one and redraw. Playback runs a loop on the UI thread, pumping events with
' DoEvents so the stop button can set `xp再生停止区分`. Captured frames become PictureBoxes in a flow
' panel; clicking one writes it to a work folder and opens it.
Imports System.IO.Path
Imports OpenCvSharp
Imports OpenCvSharp.Extensions
Imports System.IO

Public Class F10_メイン
    ''' <summary>
    ''' Shared capture for the loaded file; every seek, read and playback loop goes through this one
    ''' instance, replaced on each new file.
    ''' </summary>
    Dim vc As VideoCapture
    ''' <summary>
    ''' Playback stop flag: 0 while playing, set to 1 by the stop button or form closing, and polled
    ''' once per loop pass in 再生処理.
    ''' </summary>
    Dim xp再生停止区分 As Integer
    ''' <summary>
    ''' Folder for images saved by clicking a thumbnail; it is wiped and recreated at every start,
    ''' so saved files last one session only.
    ''' </summary>
    ReadOnly xp作業フォルダ As String = Combine(My.Application.Info.DirectoryPath, "TEMP_DIR")
    ReadOnly xp履歴ファイル As String = Combine(My.Application.Info.DirectoryPath, "RIREKI.DT")
    Dim DT_ファイル履歴 As DS_DATATSET.DT_参照ファイルDataTable = New DS_DATATSET.DT_参照ファイルDataTable

    Private Sub F10_メイン_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Clear out the previous session's saved images before recreating an empty folder.
        If My.Computer.FileSystem.DirectoryExists(xp作業フォルダ) = True Then
            My.Computer.FileSystem.DeleteDirectory(xp作業フォルダ, FileIO.DeleteDirectoryOption.DeleteAllContents)
        End If
        My.Computer.FileSystem.CreateDirectory(xp作業フォルダ)

        DT_ファイル履歴.Clear()
        ' An empty table is written first when no history exists, so the ReadXml below always has
        ' a file to read.
        If My.Computer.FileSystem.FileExists(xp履歴ファイル) = False Then
            DT_ファイル履歴.WriteXml(xp履歴ファイル)
        End If

        DT_ファイル履歴.ReadXml(xp履歴ファイル)

        ' コンボ初期値設定
        CMB_再生速度.Text = "1.0"
        ' The first image format entry is the default; PICK_画像クリック falls back to BMP for unknown
        ' text.
        CMB_画像形式.SelectedIndex = 0

        PIC_動画再生用.Image = Nothing
        ' The main area stays disabled until a valid video is loaded by 指定動画ファイル処理.
        SPLIT_全体.Enabled = False

        コントロール状態設定(Me)

        BTN_ファイル選択.Select()
        CMB_回転.SelectedIndex = 0

    End Sub

    Private Sub F10_メイン_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing during playback ends the loop as the stop button does.
        xp再生停止区分 = 1
        Try
            DT_ファイル履歴.WriteXml(xp履歴ファイル)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Walks the control tree recursively; containers with children get no handlers themselves,
    ''' only their leaf controls do. Every leaf gets the F11/F12 key handler, and leaves whose Tag
    ''' is set also get hover handlers that show the Tag text as help in the message label.
    ''' </summary>
    Private Sub コントロール状態設定(ByVal p_Control As Control)

        For Each Ctrl_WK As Control In p_Control.Controls
            If Ctrl_WK.HasChildren Then
                コントロール状態設定(Ctrl_WK)
            Else
                AddHandler Ctrl_WK.KeyDown, AddressOf CheckKeys
                Try

                    If Ctrl_WK.Tag Is Nothing Then
                    Else
                        AddHandler Ctrl_WK.MouseEnter, AddressOf Ctrl_MouseEnter
                        AddHandler Ctrl_WK.MouseLeave, AddressOf Ctrl_MouseLeave
                    End If

                Catch ex As Exception

                End Try
            End If

        Next Ctrl_WK


    End Sub


    Private Sub Ctrl_MouseEnter(sender As Object, e As EventArgs)
        Dim m_Control As Control = DirectCast(sender, Control)

        ' Only controls whose name begins with BTN_ (any case, via ToUpper) get the red hover
        ' highlight; other tagged controls just show their message.
        If Mid$(m_Control.Name.ToUpper, 1, 4) = "BTN_" Then
            m_Control.ForeColor = Color.Red
        End If

        Try
            LAB_メッセージ.Text = CStr(m_Control.Tag)
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Ctrl_MouseLeave(sender As Object, e As EventArgs)
        Dim m_Control As Control = DirectCast(sender, Control)

        If Mid$(m_Control.Name.ToUpper, 1, 4) = "BTN_" Then
            m_Control.ForeColor = Color.Black
        End If

        Try
            LAB_メッセージ.Text = ""
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' State 0 is the idle state after a file is loaded; any other value is the playing state, in
    ''' which only the stop button stays usable. Idle also disables the step buttons at the ends of
    ''' the range and the image buttons when no captured images exist.
    ''' </summary>
    Private Sub コントロール処理状態設定(m_処理状態 As Integer)
        Select Case m_処理状態
            Case 0
                BTN_ファイル選択.Enabled = True
                BTN_履歴参照.Enabled = True
                BTN_再生.Enabled = True
                BTN_再生.Focus()
                BTN_停止.Enabled = False
                BTN_コマ戻し.Enabled = True
                BTN_コマ送り.Enabled = True
                ' At frame 1 there is nothing to step back to, and at Maximum (the frame count)
                ' nothing to step forward to.
                If TrackBar_フレーム番号.Value = 1 Then
                    BTN_コマ戻し.Enabled = False
                End If
                If TrackBar_フレーム番号.Value = TrackBar_フレーム番号.Maximum Then
                    BTN_コマ送り.Enabled = False
                End If
                BTN_コマ画像.Enabled = True
                CMB_再生速度.Enabled = True
                CMB_回転.Enabled = True
                CHK_画像作成あり.Enabled = True
                BTN_先頭.Enabled = True
                TrackBar_フレーム番号.Enabled = True
                BTN_記憶.Enabled = True
                CMB_フレーム記録.Enabled = True
                If CMB_フレーム記録.Items.Count > 0 Then
                    BTN_記憶復元.Enabled = True
                Else
                    BTN_記憶復元.Enabled = False
                End If
                If FLOW_画像表示.Controls.Count > 0 Then
                    BTN_画像縮小.Enabled = True
                    BTN_画像拡大.Enabled = True
                    BTN_画像一括削除.Enabled = True
                Else
                    BTN_画像縮小.Enabled = False
                    BTN_画像拡大.Enabled = False
                    BTN_画像一括削除.Enabled = False
                End If
                CMB_画像形式.Enabled = True
                CHK_モノクロ.Enabled = True
                NUM_最大画像枚数.Enabled = True

            Case Else
                BTN_ファイル選択.Enabled = False
                BTN_履歴参照.Enabled = False
                BTN_再生.Enabled = False
                BTN_停止.Enabled = True
                BTN_停止.Focus()
                BTN_コマ戻し.Enabled = False
                BTN_コマ送り.Enabled = False
                BTN_コマ画像.Enabled = False
                CMB_再生速度.Enabled = False
                CMB_回転.Enabled = False
                CHK_画像作成あり.Enabled = False
                BTN_先頭.Enabled = False
                TrackBar_フレーム番号.Enabled = False
                BTN_画像縮小.Enabled = False
                BTN_画像拡大.Enabled = False
                BTN_画像一括削除.Enabled = False
                BTN_記憶.Enabled = False
                BTN_記憶復元.Enabled = False
                CMB_フレーム記録.Enabled = False
                CMB_画像形式.Enabled = False
                CHK_モノクロ.Enabled = False
                NUM_最大画像枚数.Enabled = False
        End Select

    End Sub

    Private Sub BTN_ファイル選択_Click(sender As Object, e As EventArgs) Handles BTN_ファイル選択.Click
        Dim OFD_参照 As New OpenFileDialog

        'ファイル名を初期化
        OFD_参照.FileName = ""

        'デスクトップ
        OFD_参照.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop

        Try
            ' Starts in the folder of the last opened file when it still exists; a missing or
            ' unreadable setting falls back to the desktop.
            If System.IO.Directory.Exists(My.Settings.変数_前回フォルダ) Then
                OFD_参照.InitialDirectory = My.Settings.変数_前回フォルダ
            End If

        Catch ex As Exception

        End Try

        Dim xp処理区分 As Integer = 0
        Dim File_Path As String = ""

        OFD_参照.Filter = "動画ファイル|*.*"
        OFD_参照.FilterIndex = 1
        OFD_参照.Title = "動画ファイルを選択して下さい"
        OFD_参照.RestoreDirectory = False
        OFD_参照.CheckFileExists = True
        OFD_参照.CheckPathExists = True

        If OFD_参照.ShowDialog() = DialogResult.OK Then
            xp処理区分 = 1
            File_Path = OFD_参照.FileName
            OFD_参照.Dispose()
        End If

        OFD_参照.Dispose()

        ' A cancelled dialog leaves the current video untouched.
        If xp処理区分 = 1 Then
        Else
            Exit Sub
        End If

        指定動画ファイル処理(File_Path)

    End Sub

    ''' <summary>
    ''' Validates the file with a throwaway capture before touching any form state, so a bad choice
    ''' keeps the current video loaded. The file must open and report more than 5 frames.
    ''' </summary>
    Private Sub 指定動画ファイル処理(ByVal p_ファイルパス As String)

        Dim m_Capture As VideoCapture = New VideoCapture(p_ファイルパス, VideoCaptureAPIs.ANY)
        If m_Capture.IsOpened() = False Then
            m_Capture.Dispose()
            MessageBox.Show(Me, "★指定ファイルに誤りがあります。", "確認")
            Exit Sub
        End If

        ' 動画の中身チェック(5フレームを超えて格納されている事)
        If m_Capture.FrameCount > 5 Then
        Else
            m_Capture.Dispose()
            MessageBox.Show(Me, "★指定ファイルに誤りがあります。", "確認")
            Exit Sub
        End If
        m_Capture.Dispose()


        LAB_対象ファイルパス.Text = p_ファイルパス
        CMB_回転.SelectedIndex = 0
        SPLIT_全体.Enabled = True

        ' The folder is saved at once, so the next file dialog opens there even if the program
        ' later ends abnormally.
        My.Settings.変数_前回フォルダ = GetDirectoryName(LAB_対象ファイルパス.Text)
        My.Settings.Save()

        ' The previous capture is released before reopening, so only one file handle is held at a
        ' time.
        vc?.Dispose()
        vc = Nothing
        vc = New VideoCapture(LAB_対象ファイルパス.Text, VideoCaptureAPIs.ANY)
        If vc.IsOpened() = False Then
            MessageBox.Show(Me, "★動画ファイルの取得でエラーが発生しました。", "確認")
            Exit Sub
        End If
        ファイルパス設定()
        vc.Set(VideoCaptureProperties.PosFrames, 0)
        Using m_Mat As New Mat()

            If vc.Read(m_Mat) = True Then
                If (m_Mat.IsContinuous) Then
                    PIC_動画再生用.Image = Nothing
                    PIC_動画再生用.Image = BitmapConverter.ToBitmap(m_Mat)
                    PIC_動画再生用.Refresh()

                End If
            End If
        End Using


        ' Duration in seconds is frames divided by frames per second; e.g. 5400 frames at 30 fps
        ' gives 180 s, which is 60 or more, so it shows as 3.0分, while 900 frames show as 30.0秒.
        Dim xp録画時間 As Double = vc.FrameCount / vc.Fps
        If xp録画時間 >= 60 Then
            xp録画時間 = xp録画時間 / 60
            LAB_録画時間.Text = Format(xp録画時間, "0.0") & "分"
        Else
            LAB_録画時間.Text = Format(xp録画時間, "0.0") & "秒"
        End If

        ' The TrackBar is 1-based while capture positions are 0-based, so every seek elsewhere
        ' uses Value − 1.
        TrackBar_フレーム番号.Minimum = 1
        TrackBar_フレーム番号.Value = 1
        TrackBar_フレーム番号.Maximum = vc.FrameCount
        LAB_フレーム位置.Text = TrackBar_フレーム番号.Value & "/" & TrackBar_フレーム番号.Maximum
        TrackBar_フレーム番号.Enabled = True

        ' Removing before adding keeps exactly one subscription no matter how many files are
        ' loaded in a session.
        RemoveHandler TrackBar_フレーム番号.ValueChanged, AddressOf Value_チェンジ
        AddHandler TrackBar_フレーム番号.ValueChanged, AddressOf Value_チェンジ

        コントロール処理状態設定(0)

    End Sub

    ''' <summary>
    ''' Adds the current path to the history table unless an equal path is already there, then trims
    ''' the table to its newest 20 rows. Rows are appended at the end, so index 0 is always the
    ''' oldest.
    ''' </summary>
    Private Sub ファイルパス設定()

        Dim xp同一 As Integer = 0
        For i = 0 To DT_ファイル履歴.Rows.Count - 1
            If LAB_対象ファイルパス.Text = DT_ファイル履歴.Rows(i).Item("ファイルパス") Then
                xp同一 = 1
                Exit For
            End If
        Next

        'もしもファイルパスが登録されていなければ
        'DT_ファイルパスに加える
        If xp同一 = 0 Then
            Dim DR_WK As DataRow = DT_ファイル履歴.NewRow
            DR_WK.Item("ファイルパス") = LAB_対象ファイルパス.Text
            DT_ファイル履歴.Rows.Add(DR_WK)
        End If
        'DT_ファイルパスの件数が20件を超えていたら超えた分を先頭から削除する
        Dim kensuu As Integer = DT_ファイル履歴.Rows.Count - 20
        If kensuu > 0 Then
            For i = 1 To kensuu
                DT_ファイル履歴.Rows.RemoveAt(0)
                DT_ファイル履歴.AcceptChanges()
            Next
        End If

    End Sub

    ''' <summary>
    ''' Refuses to start when image capture is on and the panel already holds the maximum number of
    ''' images.
    ''' </summary>
    Private Sub BTN_再生_Click(sender As Object, e As EventArgs) Handles BTN_再生.Click
        If CHK_画像作成あり.Checked Then
            If FLOW_画像表示.Controls.Count >= NUM_最大画像枚数.Value Then
                MessageBox.Show(Me, "★画像枚数が" & NUM_最大画像枚数.Value & "枚 作成済です。", "確認")
                Exit Sub
            End If
        End If

        xp再生停止区分 = 0
        コントロール処理状態設定(1)
        ' The flow panel is hidden and its layout suspended during playback, so adding an image
        ' per frame does not relayout the panel each time; both are restored once the loop
        ' returns.
        FLOW_画像表示.Visible = False
        FLOW_画像表示.SuspendLayout()
        再生処理()
        FLOW_画像表示.ResumeLayout()
        FLOW_画像表示.Visible = True
        コントロール処理状態設定(0)


    End Sub

    ''' <summary>
    ''' Plays from the TrackBar position in real time scaled by the chosen speed. Each frame has a
    ''' target time; when ahead, the loop sleeps the difference, and when behind, it skips frames
    ''' based on the average processing time so far. Runs on the UI thread and returns when the end
    ''' is reached, a read fails, stop is pressed or the image limit is hit.
    ''' </summary>
    Private Sub 再生処理()
        Dim sw As New Stopwatch()
        Dim m_経過ミリ秒 As Double
        Dim xp処理済ミリ秒 As Double
        Dim m_開始ミリ秒 As Double
        Dim xp画像番号 As Integer = 0

        LAB_フレーム位置.Text = TrackBar_フレーム番号.Value & "/" & TrackBar_フレーム番号.Maximum
        vc.Set(VideoCaptureProperties.PosFrames, TrackBar_フレーム番号.Value - 1)

        ' `i` counts frames shown, 1-based after each increment; it starts as the 0-based index of
        ' the first frame to read.
        Dim xp開始番号 As Integer = TrackBar_フレーム番号.Value - 1
        Dim i = xp開始番号

        'コンボボックスから再生速度制作
        Dim SPEED As Decimal = CMB_再生速度.Items(CMB_再生速度.SelectedIndex)
        SPEED = 1 / SPEED
        '動画全体の再生時間を出す
        Dim m_再生時間 As Double = vc.FrameCount * SPEED / vc.Fps

        '開始フレームの再生開始時刻をミリ秒で求める
        m_開始ミリ秒 = m_再生時間 * 1000 / vc.FrameCount * i

        Dim xp繰上数 As Integer
        sw.Start()
        Do While vc.IsOpened = True
            ' 動画ファイルデータ存在チェック
            Using m_Mat As New Mat()

                If vc.Read(m_Mat) = True Then

                    ' 最終フレームに達した場合
                    If i >= TrackBar_フレーム番号.Maximum Then
                        Exit Do
                    End If
                    PIC_動画再生用.Image = Nothing

                    ' データが画像フォーマットになっていることをチェック
                    If m_Mat.IsContinuous Then

                        ' 取得した画像データを再生
                        Dim mm_画像回転_MAT As Mat = m_画像回転(m_Mat)

                        ' 再生中画像表示
                        PIC_動画再生用.Image = BitmapConverter.ToBitmap(mm_画像回転_MAT)
                        mm_画像回転_MAT.Dispose()

                        PIC_動画再生用.Refresh()
                        i += 1 'フレームを1加算
                        ' Setting Value fires Value_チェンジ, but the TrackBar is disabled while
                        ' playing, so that handler only updates the position label and does not
                        ' seek `vc` mid-loop.
                        TrackBar_フレーム番号.Value = i

                        ' 画像作成がある場合
                        If CHK_画像作成あり.Checked Then
                            Try
                                ' Non-monochrome thumbnails share the Bitmap shown in the main
                                ' picture box; the next frame replaces the main image, so each
                                ' thumbnail keeps its own frame's bitmap.
                                Dim PIC_作成用 As New PictureBox
                                If CHK_モノクロ.Checked Then
                                    PIC_作成用.Image = m_モノクロ化(PIC_動画再生用.Image)
                                Else
                                    PIC_作成用.Image = PIC_動画再生用.Image
                                End If

                                ' PIC_ひな型画像 is the size and style template, so new thumbnails
                                ' match the current zoom set by the shrink and enlarge buttons.
                                PIC_作成用.Size = PIC_ひな型画像.Size
                                PIC_作成用.BackColor = PIC_ひな型画像.BackColor
                                PIC_作成用.BorderStyle = PIC_ひな型画像.BorderStyle
                                PIC_作成用.SizeMode = PIC_ひな型画像.SizeMode
                                ToolTip_ツールチップ.SetToolTip(PIC_作成用, "※フレーム番号は" & TrackBar_フレーム番号.Value.ToString & "、クリックで編集ソフトを起動します。")
                                FLOW_画像表示.Controls.Add(PIC_作成用)
                                FLOW_画像表示.Refresh()
                                AddHandler PIC_作成用.Click, AddressOf PICK_画像クリック
                                xp画像番号 += 1
                            Catch ex As Exception
                                MessageBox.Show(Me, "★画像作成エラー MSG=" & ex.Message, "確認")
                                Exit Do
                            End Try
                        End If
                    End If
                Else    ' m_Matデータ無しの場合

                    sw.Stop()

                    Exit Do

                End If


                ' Target time after showing frame i; with the 5 s example, i = 31 gives 31 × 16.67
                ' ≈ 516.7 ms.
                m_経過ミリ秒 = (m_再生時間 * 1000 / vc.FrameCount * i)    ' 時系列を基に次の経過を算出
                xp処理済ミリ秒 = sw.ElapsedMilliseconds
                ' Adding the start offset puts elapsed time on the same scale as the target, e.g.
                ' 10 ms elapsed plus 500 ms gives 510 ms.
                xp処理済ミリ秒 += m_開始ミリ秒

                ' Integer conversion rounds to the nearest whole number: 516.7 − 510 = 6.7 becomes
                ' a 7 ms sleep.
                xp繰上数 = (m_経過ミリ秒 - xp処理済ミリ秒)

                ' 想定時間より早く処理が進んでいる場合
                If xp繰上数 > 0 Then
                    ' 差分の時間だけ待機する
                    System.Threading.Thread.Sleep(xp繰上数)
                Else
                    If xp繰上数 < 0 Then

                        ' Behind schedule: frames to skip is the lag divided by the average ms per
                        ' frame processed so far, rounded, e.g. 50 ms late at 40 ms per frame
                        ' gives 1.25, rounded to 1.
                        Dim xp処理済フレーム数 As Integer = (i - xp開始番号)
                        Dim xp平均時間対象がFLAME数 As Decimal = sw.ElapsedMilliseconds / xp処理済フレーム数

                        Dim xp繰上フレーム数 As Integer = xp繰上数 * -1 / xp平均時間対象がFLAME数
                        If xp繰上フレーム数 > 0 Then
                            i = i + xp繰上フレーム数
                            ' Skipping past the frame count ends playback instead of seeking
                            ' beyond the video.
                            If i > vc.FrameCount Then Exit Do
                            TrackBar_フレーム番号.Value = i
                            ' Value is the frame shown last (1-based), so the next frame to read
                            ' is at the 0-based position Value.
                            vc.Set(VideoCaptureProperties.PosFrames, TrackBar_フレーム番号.Value)
                        End If
                    End If
                End If

                ' フォームが操作されている場合
                Application.DoEvents()

            End Using
            If xp再生停止区分 = 1 Then
                ' プログラム停止区分
                Exit Do
            End If
            ' 保持可能値に達した場合
            If CHK_画像作成あり.Checked Then
                If FLOW_画像表示.Controls.Count >= NUM_最大画像枚数.Value Then
                    MessageBox.Show(Me, "★画像枚数が" & NUM_最大画像枚数.Value & "枚に達しました。", "確認")
                    Exit Do
                End If
            End If
        Loop

        sw.Stop()
        sw = Nothing

    End Sub

    ''' <summary>
    ''' Only sets the flag; the running loop sees it after its next DoEvents and exits, and
    ''' BTN_再生_Click then restores the idle state again.
    ''' </summary>
    Private Sub BTN_停止_Click(sender As Object, e As EventArgs) Handles BTN_停止.Click
        '停止区分値を1に変更

        xp再生停止区分 = 1

        コントロール処理状態設定(0)

    End Sub

    ''' <summary>
    ''' Step buttons only change the TrackBar; Value_チェンジ does the seek and redraw.
    ''' </summary>
    Private Sub BTN_コマ戻し_Click(sender As Object, e As EventArgs) Handles BTN_コマ戻し.Click
        If TrackBar_フレーム番号.Value > 1 Then
            TrackBar_フレーム番号.Value = TrackBar_フレーム番号.Value - 1
        End If
    End Sub

    Private Sub BTN_コマ送り_Click(sender As Object, e As EventArgs) Handles BTN_コマ送り.Click
        If TrackBar_フレーム番号.Maximum > TrackBar_フレーム番号.Value Then
            TrackBar_フレーム番号.Value = TrackBar_フレーム番号.Value + 1
        End If

    End Sub

    ''' <summary>
    ''' Saves the clicked thumbnail to the work folder in the chosen format and opens it with
    ''' Process.Start, so the program associated with that extension shows it. The name is built
    ''' from the date, hour, minute and millisecond; any save or launch error is shown rather than
    ''' thrown.
    ''' </summary>
    Private Sub PICK_画像クリック(sender As Object, e As EventArgs)
        Dim xp選択PictureBox As PictureBox = DirectCast(sender, PictureBox)
        Try
            Dim xp日付文字 As String = Combine(xp作業フォルダ, Format(Now.Date, "yyyyMMdd") & "_" &
                     Format(Now.Hour, "00") &
                     Format(Now.Minute, "00") &
                     Format(Now.Millisecond, "000"))
            Dim xp画像形式 As String = CMB_画像形式.Text.ToUpper

            Select Case xp画像形式
                Case "BMP"
                    xp日付文字 = xp日付文字 & ".BMP"
                    xp選択PictureBox.Image.Save(xp日付文字, System.Drawing.Imaging.ImageFormat.Bmp)
                Case "JPEG"
                    xp日付文字 = xp日付文字 & ".JPG"
                    xp選択PictureBox.Image.Save(xp日付文字, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case "PNG"
                    xp日付文字 = xp日付文字 & ".PNG"
                    xp選択PictureBox.Image.Save(xp日付文字, System.Drawing.Imaging.ImageFormat.Png)
                Case Else
                    MessageBox.Show(Me, "★画像形式が未対応 BMPで設定します！", "確認")
                    xp日付文字 = xp日付文字 & ".BMP"
                    xp選択PictureBox.Image.Save(xp日付文字, System.Drawing.Imaging.ImageFormat.Bmp)
            End Select

            Process.Start(xp日付文字)
        Catch ex As Exception
            MessageBox.Show(Me, "★画像ファイルの作成エラー MSG=" & ex.Message, "確認")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every TrackBar change. The position label is always updated, but when the TrackBar
    ''' is disabled, as during playback, it stops there so the playback loop's reads are not
    ''' disturbed by seeking. Otherwise it refreshes the step buttons for the ends of the range and
    ''' shows the frame at Value − 1 with the current rotation.
    ''' </summary>
    Private Sub Value_チェンジ(sender As Object, e As EventArgs)
        LAB_フレーム位置.Text = TrackBar_フレーム番号.Value & "/" & TrackBar_フレーム番号.Maximum
        LAB_フレーム位置.Refresh()
        If TrackBar_フレーム番号.Enabled = False Then
            Exit Sub
        End If
        If TrackBar_フレーム番号.Enabled = True Then
            BTN_コマ戻し.Enabled = True
            BTN_コマ送り.Enabled = True
            If TrackBar_フレーム番号.Value = 1 Then
                BTN_コマ戻し.Enabled = False
            End If
            If TrackBar_フレーム番号.Value = TrackBar_フレーム番号.Maximum Then
                BTN_コマ送り.Enabled = False
            End If
        End If

        vc.Set(VideoCaptureProperties.PosFrames, TrackBar_フレーム番号.Value - 1)
        Using m_Mat As New Mat()
            If vc.Read(m_Mat) = True Then

                Dim m_回転MAT As Mat = m_画像回転(m_Mat)
                PIC_動画再生用.Image = Nothing
                PIC_動画再生用.Image = BitmapConverter.ToBitmap(m_回転MAT)
                PIC_動画再生用.Refresh()
                m_回転MAT.Dispose()
            End If
        End Using
    End Sub


    ''' <summary>
    ''' Returns the frame turned according to the rotation combo. Index 0 returns the source Mat
    ''' itself, not a copy. Indices 1 to 3 return a new Mat turned 90° on a canvas with width and
    ''' height swapped. Index 2 additionally flips both axes, a further 180°. Callers dispose the
    ''' result after converting it to a Bitmap.
    ''' </summary>
    Private Function m_画像回転(ByVal sp元画像 As Mat) As Mat
        Dim m_回転MAT As New Mat()


        'コンボの選択値で回転方向を選択
        Select Case CMB_回転.SelectedIndex

            Case 0
                'なし
                Return sp元画像
            Case 1 To 3
                ' Centering at ((width − 1)/2, (width − 1)/2) with a 90° turn maps pixel (x, y) to
                ' (y, width − 1 − x), so the turned frame fills exactly the swapped rows × cols
                ' canvas; e.g. a 640×480 frame becomes 480×640 with nothing clipped.
                Dim center As Point2f = New Point2f((sp元画像.Cols - 1) / 2, (sp元画像.Cols - 1) / 2)

                Dim rotateMatrix2 As Mat = Cv2.GetRotationMatrix2D(center, 90, 1)

                ' OpenCvSharp's Size takes width first, so passing Rows then Cols swaps the
                ' dimensions for the turned frame.
                Dim dstSize2 As OpenCvSharp.Size = New OpenCvSharp.Size(sp元画像.Rows, sp元画像.Cols)

                Cv2.WarpAffine(sp元画像, m_回転MAT, rotateMatrix2, dstSize2,
                InterpolationFlags.Linear, BorderTypes.Constant, Nothing)
                If CMB_回転.SelectedIndex = 2 Then
                    Cv2.Flip(m_回転MAT, m_回転MAT, FlipMode.XY)
                End If

                rotateMatrix2.Dispose()

        End Select
        Return m_回転MAT

    End Function

    Private Sub CMB_回転_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CMB_回転.SelectedIndexChanged
        ' No image means no file has been shown yet, so there is no capture to reread.
        If PIC_動画再生用.Image Is Nothing Then
            Exit Sub
        End If

        ' Rereads the current frame so the new rotation is applied to the frame already on screen.
        vc.Set(VideoCaptureProperties.PosFrames, TrackBar_フレーム番号.Value - 1)
        Using m_Mat As New Mat()

            If vc.Read(m_Mat) = True Then
                Dim m_回転MAT As Mat = m_画像回転(m_Mat)

                PIC_動画再生用.Image = Nothing
                PIC_動画再生用.Image = BitmapConverter.ToBitmap(m_回転MAT)
                PIC_動画再生用.Refresh()

                m_回転MAT.Dispose()


            End If
        End Using

    End Sub

    ''' <summary>
    ''' Passes the history table to the dialog and, when it returns a record, loads that path
    ''' through the same routine as the file dialog. The load runs in Finally, so a record chosen
    ''' before a dialog error is still opened.
    ''' </summary>
    Private Sub BTN_履歴参照_Click(sender As Object, e As EventArgs) Handles BTN_履歴参照.Click
        Dim FSUB_履歴照会 As FSUB10_履歴照会 = New FSUB10_履歴照会

        FSUB_履歴照会.Owner = Me
        FSUB_履歴照会.P_IN_参照テーブル = DT_ファイル履歴
        Try

            FSUB_履歴照会.ShowDialog()

        Catch ex As Exception
            MessageBox.Show(Me, "★エラー発生 MSG=" & ex.Message, "確認")

        Finally
            If FSUB_履歴照会.P_OUT_選択レコード Is Nothing Then
            Else
                指定動画ファイル処理(CStr(FSUB_履歴照会.P_OUT_選択レコード("ファイルパス")))
            End If

            FSUB_履歴照会.Dispose()

        End Try

    End Sub


    ''' <summary>
    ''' Bookmarks the current frame number as a string in the combo; existing entries are compared
    ''' as integers to reject duplicates, and a confirmation defaults to No.
    ''' </summary>
    Private Sub BTN_記憶_Click(sender As Object, e As EventArgs) Handles BTN_記憶.Click
        Dim xp同一 As Integer = 0

        For i = 0 To CMB_フレーム記録.Items.Count - 1
            If TrackBar_フレーム番号.Value = CInt(CMB_フレーム記録.Items(i)) Then
                xp同一 = 1
                Exit For
            End If
        Next
        If xp同一 = 1 Then
            MessageBox.Show(Me, "現在のフレーム位置は登録済です。", "確認")
            Exit Sub
        End If

        If MessageBox.Show("現在のフレーム番号を記録します 実行しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        CMB_フレーム記録.Items.Add(TrackBar_フレーム番号.Value.ToString)
        CMB_フレーム記録.SelectedIndex = CMB_フレーム記録.Items.Count - 1
        CMB_フレーム記録.Enabled = True
        BTN_記憶復元.Enabled = True

    End Sub

    Private Sub BTN_記憶復元_Click(sender As Object, e As EventArgs) Handles BTN_記憶復元.Click
        If CMB_フレーム記録.SelectedIndex >= 0 Then
        Else
            Exit Sub
        End If

        ' Setting the TrackBar fires Value_チェンジ, which seeks to and shows the bookmarked frame.
        TrackBar_フレーム番号.Value = CInt(CMB_フレーム記録.Items(CMB_フレーム記録.SelectedIndex))

    End Sub


    ''' <summary>
    ''' Draws the image into a new Bitmap of the same size through a colour matrix. Each output R, G
    ''' and B equals 0.3R + 0.59G + 0.11B of the source, and alpha is kept; e.g. pure red (255, 0,
    ''' 0) becomes grey 76.5 in all three channels.
    ''' </summary>
    Private Function m_モノクロ化(ByVal p元画像 As Image) As Bitmap
        '元画像と同じサイズの空のBitmapを作成し、  
        Dim m_bt出力画像 As Bitmap = New Bitmap(p元画像.Width, p元画像.Height)

        '元画像を描画する  
        Using g2 As Graphics = Graphics.FromImage(m_bt出力画像)

            'ColorMatrixオブジェクトの作成  
            Dim m_モノクロMatrix As New System.Drawing.Imaging.ColorMatrix(New Single()() _
            {
                New Single() {0.3F, 0.3F, 0.3F, 0, 0},
                New Single() {0.59F, 0.59F, 0.59F, 0, 0},
                New Single() {0.11F, 0.11F, 0.11F, 0, 0},
                New Single() {0, 0, 0, 1, 0},
                New Single() {0, 0, 0, 0, 1}
            })

            'ImageAttributesオブジェクトの作成  
            Dim m_イメージ複写 As New System.Drawing.Imaging.ImageAttributes()

            m_イメージ複写.SetColorMatrix(m_モノクロMatrix)
            g2.DrawImage(p元画像, New Rectangle(0, 0, m_bt出力画像.Width, m_bt出力画像.Height), 0, 0, p元画像.Width, p元画像.Height,
                         GraphicsUnit.Pixel, m_イメージ複写)

        End Using
        Return m_bt出力画像
    End Function

    Private Sub CHK_画像作成あり_CheckedChanged(sender As Object, e As EventArgs) Handles CHK_画像作成あり.CheckedChanged
        If CHK_画像作成あり.Checked Then
            CHK_画像作成あり.BackColor = Color.Yellow
        Else
            CHK_画像作成あり.BackColor = Color.Transparent
        End If

    End Sub

    Private Sub CHK_モノクロ_CheckedChanged(sender As Object, e As EventArgs) Handles CHK_モノクロ.CheckedChanged
        If CHK_モノクロ.Checked Then
            CHK_モノクロ.BackColor = Color.Yellow
        Else
            CHK_モノクロ.BackColor = Color.Transparent
        End If

    End Sub

    Private Sub BTN_先頭_Click(sender As Object, e As EventArgs) Handles BTN_先頭.Click
        TrackBar_フレーム番号.Value = 1
    End Sub

    ''' <summary>
    ''' Attached to every leaf control, so F11 and F12 step frames whichever of those controls has
    ''' focus; arrow keys are marked handled there.
    ''' </summary>
    Private Sub CheckKeys(sender As Object, e As KeyEventArgs)

        Select Case e.KeyCode
            Case Keys.F11
                BTN_コマ戻し.PerformClick()
            Case Keys.F12
                BTN_コマ送り.PerformClick()
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                e.Handled = True
        End Select

    End Sub

    Private Sub CMB_再生速度_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CMB_再生速度.SelectedIndexChanged
        Try
            BTN_再生.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shrinks every thumbnail and the template to 90% of the first thumbnail's size, e.g. 200 wide
    ''' becomes 180; it refuses once the new width would be 50 or less. The template change makes
    ''' later thumbnails use the new size.
    ''' </summary>
    Private Sub BTN_画像縮小_Click(sender As Object, e As EventArgs) Handles BTN_画像縮小.Click
        Dim m_pc画像 As PictureBox
        Dim m_size画像 As System.Drawing.Size

        If FLOW_画像表示.Controls.Count > 0 Then
        Else
            Exit Sub
        End If
        m_pc画像 = FLOW_画像表示.Controls(0)
        m_size画像 = New System.Drawing.Size(m_pc画像.Width * 0.9, m_pc画像.Height * 0.9)
        If m_size画像.Width > 50 Then

        Else
            Exit Sub
        End If

        FLOW_画像表示.SuspendLayout()

        For i = 0 To FLOW_画像表示.Controls.Count - 1
            m_pc画像 = FLOW_画像表示.Controls(i)
            m_pc画像.Size = m_size画像
            PIC_ひな型画像.Size = m_size画像
            Application.DoEvents()
        Next
        FLOW_画像表示.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Enlarges every thumbnail and the template to 110% of the first thumbnail's size; it refuses
    ''' once the new width would reach 500 or more.
    ''' </summary>
    Private Sub BTN_画像拡大_Click(sender As Object, e As EventArgs) Handles BTN_画像拡大.Click
        Dim m_pc画像 As PictureBox
        Dim m_size画像 As System.Drawing.Size

        If FLOW_画像表示.Controls.Count > 0 Then
        Else
            Exit Sub
        End If
        m_pc画像 = FLOW_画像表示.Controls(0)
        m_size画像 = New System.Drawing.Size(m_pc画像.Width * 1.1, m_pc画像.Height * 1.1)
        If m_size画像.Width < 500 Then

        Else
            Exit Sub
        End If

        FLOW_画像表示.SuspendLayout()

        For i = 0 To FLOW_画像表示.Controls.Count - 1
            m_pc画像 = FLOW_画像表示.Controls(i)
            m_pc画像.Size = m_size画像
            PIC_ひな型画像.Size = m_size画像
            Application.DoEvents()
        Next
        FLOW_画像表示.ResumeLayout()

    End Sub

    Private Sub BTN_画像一括削除_Click(sender As Object, e As EventArgs) Handles BTN_画像一括削除.Click
        If MessageBox.Show("表示画像を全て削除します　実行しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        FLOW_画像表示.SuspendLayout()
        FLOW_画像表示.Enabled = False
        Dim PIC_Temp As PictureBox
        ' Removes thumbnails from the end so indexes still to be visited are unaffected by each
        ' disposal.
        For i = FLOW_画像表示.Controls.Count - 1 To 0 Step -1
            PIC_Temp = FLOW_画像表示.Controls(i)
            RemoveHandler PIC_Temp.Click, AddressOf PICK_画像クリック
            ' A thumbnail may share its Bitmap with the main picture box, which is still
            ' displayed, so that one is left undisposed.
            If PIC_Temp.Image IsNot PIC_動画再生用.Image Then PIC_Temp.Image.Dispose()
            PIC_Temp.Image = Nothing
            PIC_Temp.Dispose()
        Next
        FLOW_画像表示.Controls.Clear()
        FLOW_画像表示.ResumeLayout()
        FLOW_画像表示.Enabled = True
        FLOW_画像表示.Refresh()
        BTN_画像一括削除.Enabled = False
        BTN_画像拡大.Enabled = False
        BTN_画像縮小.Enabled = False
    End Sub

    ''' <summary>
    ''' Captures the frame at the TrackBar position without playing, using the same rotation,
    ''' monochrome and template rules as capture during playback, and respects the image limit even
    ''' when capture during playback is off.
    ''' </summary>
    Private Sub BTN_コマ画像_Click(sender As Object, e As EventArgs) Handles BTN_コマ画像.Click
        If FLOW_画像表示.Controls.Count >= NUM_最大画像枚数.Value Then
            MessageBox.Show(Me, "★画像枚数が" & NUM_最大画像枚数.Value & "枚 作成済です。", "確認")
            Exit Sub
        End If

        vc.Set(VideoCaptureProperties.PosFrames, TrackBar_フレーム番号.Value - 1)

        Using m_Mat As New Mat()

            If vc.Read(m_Mat) = True Then

                ' データが画像フォーマットになっていることをチェック
                If m_Mat.IsContinuous Then

                    ' 取得した画像データを再生
                    Dim PIC_作成用 As New PictureBox

                    Dim m_回転MAT As Mat = m_画像回転(m_Mat)
                    PIC_動画再生用.Image = BitmapConverter.ToBitmap(m_回転MAT)
                    m_回転MAT.Dispose()
                    If CHK_モノクロ.Checked Then
                        PIC_作成用.Image = m_モノクロ化(PIC_動画再生用.Image)
                    Else
                        PIC_作成用.Image = PIC_動画再生用.Image
                    End If

                    PIC_作成用.Size = PIC_ひな型画像.Size
                    PIC_作成用.BackColor = PIC_ひな型画像.BackColor
                    PIC_作成用.BorderStyle = PIC_ひな型画像.BorderStyle
                    PIC_作成用.SizeMode = PIC_ひな型画像.SizeMode
                    ToolTip_ツールチップ.SetToolTip(PIC_作成用, "※フレーム番号は" & TrackBar_フレーム番号.Value.ToString & "、クリックで編集ソフトを起動します。")
                    FLOW_画像表示.Controls.Add(PIC_作成用)
                    FLOW_画像表示.Refresh()
                    AddHandler PIC_作成用.Click, AddressOf PICK_画像クリック
                    ' The panel now has at least one image, so the zoom and delete buttons become
                    ' usable.
                    BTN_画像一括削除.Enabled = True
                    BTN_画像縮小.Enabled = True
                    BTN_画像拡大.Enabled = True

                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Opens the usage help page in the default browser and shows any launch error.
    ''' </summary>
    Private Sub BTN_使い方_Click(sender As Object, e As EventArgs) Handles BTN_使い方.Click
        Dim xp説明URL As String = "https://help.example/default.aspx"
        Try
            Process.Start(xp説明URL)
        Catch ex As Exception
            MessageBox.Show(Me, "表示エラー MSG=" & ex.Message, "確認")
        End Try
    End Sub
End Class
