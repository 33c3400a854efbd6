''' <summary>
''' Covers opening a video by the file dialog in the previous folder and by direct call, checking
''' first frame, length, position and history, and that a non-video file or a video of five frames
''' or fewer is refused with nothing changed.
''' </summary>
Public Class 開くTests
    <Fact>
    Sub ファイル参照は前回のフォルダで始まり最初のコマと長さと位置を出して履歴に加える()
        My.Settings.変数_前回フォルダ = 作業フォルダ
        Using f = 起動()
            画面応答(Sub() f.BTN_ファイル選択.PerformClick(),
                     Sub(fm)
                         ' The modal form found is the dialog's window; its owner field leads to
                         ' the dialog whose filename box and open button are driven.
                         Dim dlg = 取得(fm, "owner")
                         DirectCast(取得(dlg, "fileNameComboBox"), ComboBox).Text = Path.GetFileName(動画)
                         DirectCast(取得(dlg, "openSaveButton"), Button).PerformClick()
                     End Sub)
            Assert.Equal(動画, f.LAB_対象ファイルパス.Text)
            Assert.Equal(0, 番号(f.PIC_動画再生用.Image))
            Assert.Equal("4.0秒", f.LAB_録画時間.Text)
            Assert.Equal("1/120", f.LAB_フレーム位置.Text)
            Assert.True(f.SPLIT_全体.Enabled)
            Assert.Contains(動画, 履歴(f))

            My.Settings.変数_前回フォルダ = ""
            呼出(f, "指定動画ファイル処理", 長い動画)
            ' Opening directly also stores the video's folder as the previous folder.
            Assert.Equal(作業フォルダ, My.Settings.変数_前回フォルダ)
            Assert.Equal("1.0分", f.LAB_録画時間.Text)
            Assert.Equal("1/61", f.LAB_フレーム位置.Text)
        End Using
    End Sub

    <Fact>
    Sub 動画でないファイルと5コマ以下の動画は断って何も変えない()
        Dim 文書 = Path.Combine(作業フォルダ, "memo.txt")
        File.WriteAllText(文書, "not a video")
        Dim 短い = 動画作成("v5.avi", 5, 30)
        Using f = 起動()
            For Each p In {文書, 短い}
                Assert.Equal({"★指定ファイルに誤りがあります。"}, 応答(DialogResult.OK, Sub() 呼出(f, "指定動画ファイル処理", p)))
                Assert.Equal("", f.LAB_対象ファイルパス.Text)
                Assert.False(f.SPLIT_全体.Enabled)
                Assert.DoesNotContain(p, 履歴(f))
            Next
        End Using
    End Sub
End Class
