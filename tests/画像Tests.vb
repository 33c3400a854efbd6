Imports System.Drawing.Imaging

Public Class 画像Tests
    ''' <summary>
    ''' Returns the i-th picture in the output panel, in the order added.
    ''' </summary>
    Shared Function 画像(f As F10_メイン, i As Integer) As Bitmap
        Return DirectCast(DirectCast(f.FLOW_画像表示.Controls(i), PictureBox).Image, Bitmap)
    End Function

    <Fact>
    Sub 画像出力は今のコマを加えモノクロなら灰色にする()
        Using f = 開いて起動()
            f.TrackBar_フレーム番号.Value = 40
            f.BTN_コマ画像.PerformClick()
            f.CHK_モノクロ.Checked = True
            f.BTN_コマ画像.PerformClick()
            Assert.Equal(2, f.FLOW_画像表示.Controls.Count)
            Assert.Equal(39, 番号(画像(f, 0)))
            Dim 灰 = 画像(f, 1).GetPixel(32, 24)
            ' Equal channels confirm grey, and the range excludes black and white, so a real frame
            ' was converted.
            Assert.True(灰.R = 灰.G AndAlso 灰.G = 灰.B)
            Assert.InRange(CInt(灰.G), 60, 200)
        End Using
    End Sub

    <Fact>
    Sub 再生中の画像出力は表示したコマごとに加え枚数で止まる()
        Using f = 開いて起動()
            f.BTN_コマ画像.PerformClick()
            f.CHK_画像作成あり.Checked = True
            ' With 画像作成あり on, playback adds a picture per shown frame and stops at 100 with one
            ' message box; the picture added beforehand counts toward the 100.
            Assert.Equal({"★画像枚数が100枚に達しました。"}, 応答(DialogResult.OK, Sub() f.BTN_再生.PerformClick()))
            Assert.Equal(100, f.FLOW_画像表示.Controls.Count)
            ' Starts at index 1 to skip the picture added before playback; the list must equal its
            ' own distinct sorted form, so frames only increase and none is added twice.
            Dim 番号列 = Enumerable.Range(1, 99).Select(Function(i) 番号(画像(f, i))).ToList()
            Assert.Equal(番号列.Distinct().OrderBy(Function(n) n), 番号列)
            ' The last picture is the frame at the bar, one less because frame numbers are
            ' zero-based.
            Assert.Equal(f.TrackBar_フレーム番号.Value - 1, 番号列.Last())
            Dim 位置 = f.LAB_フレーム位置.Text
            Assert.Equal({"★画像枚数が100枚 作成済です。"}, 応答(DialogResult.OK, Sub() f.BTN_再生.PerformClick()))
            Assert.Equal(位置, f.LAB_フレーム位置.Text)
        End Using
    End Sub

    <Fact>
    Sub 拡大と縮小は全ての画像を揃えて変え上下限で止まり削除ははいで全て消す()
        Using f = 開いて起動()
            f.BTN_コマ画像.PerformClick()
            f.BTN_コマ画像.PerformClick()
            Dim 大きさ = Function() f.FLOW_画像表示.Controls.Cast(Of Control).Select(Function(c) c.Size).Distinct().Single()
            Dim 元 = 大きさ()
            f.BTN_画像拡大.PerformClick()
            ' Each zoom scales by 1.1 or 0.9 with CInt rounding; thirty zooms each way must end
            ' inside the limits checked below.
            Assert.Equal(New Size(CInt(元.Width * 1.1), CInt(元.Height * 1.1)), 大きさ())
            元 = 大きさ()
            f.BTN_画像縮小.PerformClick()
            Assert.Equal(New Size(CInt(元.Width * 0.9), CInt(元.Height * 0.9)), 大きさ())
            For i = 1 To 30
                f.BTN_画像拡大.PerformClick()
            Next
            Assert.InRange(大きさ().Width, 455, 499)
            For i = 1 To 30
                f.BTN_画像縮小.PerformClick()
            Next
            Assert.InRange(大きさ().Width, 51, 56)
            ' The template picture is expected to keep the same size as the shown pictures.
            Assert.Equal(大きさ(), f.PIC_ひな型画像.Size)

            Assert.Equal({"表示画像を全て削除します　実行しますか？"}, 応答(DialogResult.No, Sub() f.BTN_画像一括削除.PerformClick()))
            Assert.Equal(2, f.FLOW_画像表示.Controls.Count)
            応答(DialogResult.Yes, Sub() f.BTN_画像一括削除.PerformClick())
            Assert.Equal(0, f.FLOW_画像表示.Controls.Count)
            Assert.False(f.BTN_画像拡大.Enabled)
            Assert.Equal(64, f.PIC_動画再生用.Image.Width)
        End Using
    End Sub
End Class
