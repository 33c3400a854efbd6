''' <summary>
''' Checks start-up: TEMP_DIR beside the program is emptied of earlier files, a missing RIREKI.DT is
''' written empty and read back, the combo boxes take their defaults, and the main area stays
''' disabled until a video opens.
''' </summary>
Public Class 起動Tests
    <Fact>
    Sub 起動で作業フォルダを作り直し履歴ファイルを空で書いて読む()
        Dim 置場 = My.Application.Info.DirectoryPath
        Dim 作業 = Path.Combine(置場, "TEMP_DIR"), 履歴ファイル = Path.Combine(置場, "RIREKI.DT")
        File.Delete(履歴ファイル)
        Directory.CreateDirectory(作業)
        File.WriteAllText(Path.Combine(作業, "old.PNG"), "x")

        Using f = 起動()
            Assert.Empty(Directory.GetFileSystemEntries(作業))
            Assert.True(File.Exists(履歴ファイル))
            Assert.Empty(履歴(f))
            Assert.Equal("1.0", f.CMB_再生速度.Text)
            Assert.Equal(8, f.CMB_再生速度.SelectedIndex)
            Assert.Equal("PNG", f.CMB_画像形式.Text)
            Assert.Equal("なし", f.CMB_回転.Text)
            Assert.False(f.SPLIT_全体.Enabled)
        End Using
    End Sub
End Class
