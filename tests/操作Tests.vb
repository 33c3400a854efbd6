''' <summary>
''' Drives the main form's frame controls and checks the result through the position label and the
''' frame number decoded from the picture. It covers stepping by buttons, keys, bar and the start
''' button; rotation of both the display and image output; remembering and restoring frame numbers
''' through confirmation boxes; and hover help text with colour cues.
''' </summary>
Public Class 操作Tests
    <Fact>
    Sub コマ送りと戻しとキーと先頭とバーで指定のコマを出す()
        Using f = 開いて起動()
            Dim 確認 = Sub(n As Integer)
                         Assert.Equal(n & "/120", f.LAB_フレーム位置.Text)
                         Assert.Equal(n - 1, 番号(f.PIC_動画再生用.Image))
                         ' Back is disabled on the first frame and forward on the last, so
                         ' stepping forward at 120 leaves the position at 120.
                         Assert.Equal(n > 1, f.BTN_コマ戻し.Enabled)
                         Assert.Equal(n < 120, f.BTN_コマ送り.Enabled)
                     End Sub
            確認(1)
            f.BTN_コマ送り.PerformClick()
            確認(2)
            呼出(f.BTN_再生, "OnKeyDown", New KeyEventArgs(Keys.F12))
            確認(3)
            呼出(f.BTN_再生, "OnKeyDown", New KeyEventArgs(Keys.F11))
            確認(2)
            f.TrackBar_フレーム番号.Value = 120
            確認(120)
            f.BTN_コマ送り.PerformClick()
            確認(120)
            f.BTN_先頭.PerformClick()
            確認(1)
        End Using
    End Sub

    <Fact>
    Sub 回転は左で反時計回り右で時計回りに縦横を入れ替えて描き画像出力も同じ向きにする()
        Using f = 開いて起動()
            Dim 色 = Function(x As Integer, y As Integer) DirectCast(f.PIC_動画再生用.Image, Bitmap).GetPixel(x, y)
            f.TrackBar_フレーム番号.Value = 5
            ' 回転の番号, 元の左上の白が移る点 x, y, 元の右端の列が移る点 x, y
            For Each c In {New Integer() {0, 0, 0, 63, 24}, New Integer() {1, 0, 63, 24, 0}, New Integer() {2, 47, 0, 24, 63}}
                f.CMB_回転.SelectedIndex = c(0)
                Dim 横 = If(c(0) = 0, 64, 48)
                ' 112 - 横 gives 48 when the width is 64 and 64 when it is 48, so only the axes
                ' swap.
                Assert.Equal(New Size(横, 112 - 横), f.PIC_動画再生用.Image.Size)
                Assert.Equal(4, 番号(f.PIC_動画再生用.Image))
                Assert.True(色(c(1), c(2)).GetBrightness() > 0.9)
                ' Green was written as 100 in every frame, so a G near 100 shows the sample is
                ' frame colour and not the white corner.
                Assert.InRange(CInt(色(c(3), c(4)).G), 90, 110)
            Next
            f.BTN_コマ画像.PerformClick()
            Dim 出力 = DirectCast(f.FLOW_画像表示.Controls(0), PictureBox).Image
            ' The last setting is rotation 2, so the output is 48×64 with the white corner at the
            ' top right.
            Assert.Equal(New Size(48, 64), 出力.Size)
            Assert.True(DirectCast(出力, Bitmap).GetPixel(47, 0).GetBrightness() > 0.9)
        End Using
    End Sub

    <Fact>
    Sub フレーム記憶ははいで番号を加え重複を断り復元でそのコマに戻る()
        Using f = 開いて起動()
            f.TrackBar_フレーム番号.Value = 10
            Assert.Equal({"現在のフレーム番号を記録します 実行しますか？"}, 応答(DialogResult.No, Sub() f.BTN_記憶.PerformClick()))
            Assert.Empty(f.CMB_フレーム記録.Items)
            応答(DialogResult.Yes, Sub() f.BTN_記憶.PerformClick())
            Assert.Equal({"10"}, f.CMB_フレーム記録.Items.Cast(Of String))
            Assert.Equal({"現在のフレーム位置は登録済です。"}, 応答(DialogResult.OK, Sub() f.BTN_記憶.PerformClick()))
            Assert.Equal({"10"}, f.CMB_フレーム記録.Items.Cast(Of String))
            f.TrackBar_フレーム番号.Value = 30
            f.BTN_記憶復元.PerformClick()
            Assert.Equal("10/120", f.LAB_フレーム位置.Text)
            Assert.Equal(9, 番号(f.PIC_動画再生用.Image))
        End Using
    End Sub

    <Fact>
    Sub 説明を出しボタンは赤くしチェックは黄色にする()
        Using f = 起動()
            呼出(f.BTN_再生, "OnMouseEnter", EventArgs.Empty)
            Assert.Equal("※動画再生を開始します。", f.LAB_メッセージ.Text)
            Assert.Equal(Color.Red, f.BTN_再生.ForeColor)
            呼出(f.BTN_再生, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal("", f.LAB_メッセージ.Text)
            Assert.Equal(Color.Black, f.BTN_再生.ForeColor)
            Dim 元の色 = f.LAB_録画時間.ForeColor
            呼出(f.LAB_録画時間, "OnMouseEnter", EventArgs.Empty)
            Assert.Equal("※動画の記録時間が表示されます。", f.LAB_メッセージ.Text)
            Assert.Equal(元の色, f.LAB_録画時間.ForeColor)
            For Each c In {f.CHK_画像作成あり, f.CHK_モノクロ}
                c.Checked = True
                Assert.Equal(Color.Yellow, c.BackColor)
                c.Checked = False
                Assert.Equal(Color.Transparent, c.BackColor)
            Next
        End Using
    End Sub
End Class
