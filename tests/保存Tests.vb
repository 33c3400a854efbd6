Imports System.Drawing.Imaging

Public Class 保存Tests
    ''' <summary>渡された引数を書き残す xdg-open を PATH の先頭に置いて 処理 を行い、書き残しを返す</summary>
    Shared Function 渡された引数(件数 As Integer, 処理 As Action) As String()
        ' Writes a shell script named xdg-open that appends its first argument to 記録, so the
        ' program's launches can be read back without opening anything.
        Dim 置場 = Path.Combine(作業フォルダ, "bin"), 記録 = Path.Combine(作業フォルダ, "xdg-open.txt")
        Directory.CreateDirectory(置場)
        ' Deleting the log first keeps lines from earlier runs out of the count.
        File.Delete(記録)
        File.WriteAllText(Path.Combine(置場, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & 記録 & "'" & vbLf)
        System.Diagnostics.Process.Start("chmod", "+x " & Path.Combine(置場, "xdg-open")).WaitForExit()
        ' Prepending 置場 makes the fake xdg-open win the PATH lookup while 処理 runs.
        PATHを替えて(置場 & ":" & Environment.GetEnvironmentVariable("PATH"), 処理)
        Dim sw = Stopwatch.StartNew()
        ' The scripts run as separate processes and may finish after 処理 returns, so this polls for
        ' up to 10 s until 件数 lines exist.
        Do Until File.Exists(記録) AndAlso File.ReadAllLines(記録).Length >= 件数 OrElse sw.ElapsedMilliseconds > 10000
            Threading.Thread.Sleep(50)
        Loop
        Return File.ReadAllLines(記録)
    End Function

    ''' <summary>PATH を 新しいPATH にして 処理 を行い、元に戻す</summary>
    Shared Sub PATHを替えて(新しいPATH As String, 処理 As Action)
        Dim 元 = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", 新しいPATH)
        Try
            処理()
        Finally
            ' Finally restores PATH even when an assertion inside 処理 throws, so later tests see
            ' the usual PATH.
            Environment.SetEnvironmentVariable("PATH", 元)
        End Try
    End Sub

    <Fact>
    Sub 画像のクリックは画像形式で作業フォルダに保存しそのファイルを渡す()
        Using f = 開いて起動()
            f.BTN_コマ画像.PerformClick()
            Dim 形式 As New Dictionary(Of String, ImageFormat) From {{".PNG", ImageFormat.Png}, {".JPG", ImageFormat.Jpeg}, {".BMP", ImageFormat.Bmp}}
            Dim 渡し = 渡された引数(3, Sub()
                                        For i = 0 To 2
                                            ' Indices 0, 1 and 2 are expected to select PNG, JPG
                                            ' and BMP, matching the keys of 形式.
                                            f.CMB_画像形式.SelectedIndex = i
                                            呼出(f.FLOW_画像表示.Controls(0), "OnClick", EventArgs.Empty)
                                        Next
                                    End Sub)
            ' xdg-open は並んで動くので、書き残しの順は決まらない
            Assert.Equal(形式.Keys.OrderBy(Function(k) k), 渡し.Select(Function(p) Path.GetExtension(p)).OrderBy(Function(k) k))
            For Each p In 渡し
                Assert.Equal(Path.Combine(My.Application.Info.DirectoryPath, "TEMP_DIR"), Path.GetDirectoryName(p))
                Using 画像 = Image.FromFile(p)
                    Assert.Equal(形式(Path.GetExtension(p)), 画像.RawFormat)
                    Assert.Equal(New Size(64, 48), 画像.Size)
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Sub 使い方はヘルプの場所を渡し渡せなければ知らせる()
        Using f = 起動()
            Assert.Equal({"https://help.example/default.aspx"}, 渡された引数(1, Sub() f.BTN_使い方.PerformClick()))
            ' xdg-open の無い PATH では渡せない
            PATHを替えて(作業フォルダ, Sub() Assert.StartsWith("表示エラー MSG=", 応答(DialogResult.OK, Sub() f.BTN_使い方.PerformClick()).Single()))
        End Using
    End Sub
End Class
