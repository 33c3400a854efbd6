''' <summary>
''' Covers the file history: picking from the history form reopens that file while closing it
''' changes nothing, the list keeps at most twenty distinct paths with the oldest dropped, and it
''' survives a restart through RIREKI.DT.
''' </summary>
Public Class 履歴Tests
    <Fact>
    Sub 履歴画面は一覧から選んだファイルを開き選ばなければ何も開かない()
        Using f = 開いて起動()
            呼出(f, "指定動画ファイル処理", 長い動画)
            Dim 一覧 As ListBox = Nothing
            画面応答(Sub() f.BTN_履歴参照.PerformClick(), Sub(fm) DirectCast(fm, FSUB10_履歴照会).BTN_閉じる.PerformClick())
            Assert.Equal(長い動画, f.LAB_対象ファイルパス.Text)

            画面応答(Sub() f.BTN_履歴参照.PerformClick(),
                     Sub(fm)
                         Dim d = DirectCast(fm, FSUB10_履歴照会)
                         一覧 = d.LST_参照履歴
                         Assert.Equal(履歴(f), 一覧.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("ファイルパス"))))
                         一覧.SelectedIndex = Array.IndexOf(履歴(f), 動画)
                         d.BTN_選択.PerformClick()
                     End Sub)
            Assert.NotNull(一覧)
            Assert.Equal(動画, f.LAB_対象ファイルパス.Text)
            Assert.Equal("4.0秒", f.LAB_録画時間.Text)
        End Using
    End Sub

    <Fact>
    Sub 履歴は重複なしで新しい20件を残す()
        Using f = 起動()
            DirectCast(取得(f, "DT_ファイル履歴"), DataTable).Clear()
            ' Paths p1 to p22 and then p10 again: the oldest two drop out and the repeated p10 is
            ' neither added nor moved, so p3 to p22 remain in order.
            For Each i In Enumerable.Range(1, 22).Concat({10})
                f.LAB_対象ファイルパス.Text = "p" & i
                呼出(f, "ファイルパス設定")
            Next
            Assert.Equal(Enumerable.Range(3, 20).Select(Function(i) "p" & i), 履歴(f))
        End Using
    End Sub

    <Fact>
    Sub 履歴は閉じるときに保存され次の起動で読まれる()
        File.Delete(Path.Combine(My.Application.Info.DirectoryPath, "RIREKI.DT"))
        Using f = 開いて起動()
            f.Close()
        End Using
        Using f = 起動()
            Assert.Equal({動画}, 履歴(f))
        End Using
    End Sub
End Class
