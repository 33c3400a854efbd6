''' <summary>
''' Checks playback through a ValueChanged hook on the position bar that records each new position
''' with the frame number decoded from the shown image, asserting on every step that 再生 is disabled
''' and 停止 enabled. The tests cover timing from a chosen start position, skipping frames when each
''' step is slowed, and ending early by the stop button or by closing the form.
''' </summary>
Public Class 再生Tests
    ''' <summary>位置が変わるたびに（位置, 表示中のコマ番号）を残す</summary>
    Shared Function 記録(f As F10_メイン, Optional 毎回 As Action = Nothing) As List(Of Integer())
        Dim 残り As New List(Of Integer())
        AddHandler f.TrackBar_フレーム番号.ValueChanged,
            Sub()
                残り.Add({f.TrackBar_フレーム番号.Value, 番号(f.PIC_動画再生用.Image)})
                Assert.False(f.BTN_再生.Enabled)
                Assert.True(f.BTN_停止.Enabled)
                毎回?.Invoke()
            End Sub
        Return 残り
    End Function

    <Fact>
    Sub 再生はバーのコマから速度どおりに進み最後のコマで終わる()
        Using f = 開いて起動()
            f.TrackBar_フレーム番号.Value = 91
            Dim 残り = 記録(f)
            Dim sw = Stopwatch.StartNew()
            f.BTN_再生.PerformClick()
            ' 91〜120 コマ目は 30 / 30 fps = 1 秒
            Assert.InRange(sw.ElapsedMilliseconds, 950, 2000)
            ' The first record {92, 91} shows the bar is one-based while decoded frames are
            ' zero-based: position 92 displays frame 91.
            Assert.Equal({92, 91}, 残り.First())
            Assert.Equal("120/120", f.LAB_フレーム位置.Text)
            Assert.True(f.BTN_再生.Enabled)
            Assert.False(f.BTN_停止.Enabled)
        End Using
    End Sub

    <Fact>
    Sub 遅れたときはコマを飛ばし位置と表示のコマがずれない()
        Using f = 開いて起動()
            f.CMB_再生速度.Text = "20.0"
            Dim 残り = 記録(f, Sub() Threading.Thread.Sleep(5))
            f.BTN_再生.PerformClick()
            Dim 飛び = 0
            For i = 1 To 残り.Count - 1
                ' 飛ばした直後の記録は前と同じコマを出している
                If 残り(i)(1) = 残り(i - 1)(1) Then
                    飛び += 1
                Else
                    ' Apart from skips, the shown frame stays one behind the position; a repeat of
                    ' the previous frame marks where the 5 ms delay at speed 20.0 forced a skip.
                    Assert.Equal(残り(i)(0) - 1, 残り(i)(1))
                End If
            Next
            Assert.True(飛び > 0)
        End Using
    End Sub

    <Fact>
    Sub 停止や画面を閉じると再生が途中で終わる()
        Using f = 開いて起動()
            Dim 残り = 記録(f, Sub()
                               If f.TrackBar_フレーム番号.Value = 10 Then f.BTN_停止.PerformClick()
                               If f.TrackBar_フレーム番号.Value = 20 Then f.BeginInvoke(New Action(AddressOf f.Close))
                           End Sub)
            f.BTN_再生.PerformClick()
            Assert.Equal(10, 残り.Last()(0))
            Assert.True(f.BTN_再生.Enabled)
            f.BTN_再生.PerformClick()
            Assert.True(f.IsDisposed)
            Assert.Equal(20, 残り.Last()(0))
        End Using
    End Sub
End Class
