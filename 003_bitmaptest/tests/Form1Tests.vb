Imports bitmap_test
Imports System.Reflection
Imports Xunit

Public Class Form1Tests

    ''' <summary>
    ''' Timer.OnTick is protected; invoking it runs the Tick handlers at once on this thread, with
    ''' no wait for the interval and even while the timer is stopped.
    ''' </summary>
    Private Shared Sub Tick(timer As Timer)
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
    End Sub

    Private Shared Function Shown() As Form1
        Dim form As New Form1
        form.Show()
        ' Pumping messages lets the form's load and first layout finish before any assert reads
        ' the picture box.
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub Start_ShowsBitmapAndButtons()
        Using form = Shown()
            Assert.IsType(Of Bitmap)(form.PictureBox1.Image)
            Assert.Equal("Start", form.btnstart.Text)
            Assert.Equal("Stop", form.btnstop.Text)
            Assert.False(form.Timer1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub StartButton_TicksPaintBlackAndWhiteBlocksInsideTheBitmap()
        Using form = Shown()
            form.btnstart.PerformClick()
            Assert.True(form.Timer1.Enabled)
            ' The timer is stopped so that only the 20 ticks raised below paint, and the count
            ' stays within its bounds.
            form.Timer1.Stop()
            For n = 1 To 20
                Tick(form.Timer1)
            Next
            Dim bmp = CType(form.PictureBox1.Image, Bitmap)
            Dim painted = 0
            For x = 0 To bmp.Width - 1
                For y = 0 To bmp.Height - 1
                    Dim p = bmp.GetPixel(x, y).ToArgb()
                    ' A pixel whose ARGB value is 0 is counted as unpainted; every other pixel
                    ' must be pure white or pure black.
                    If p <> 0 Then
                        Assert.True(p = Color.White.ToArgb() OrElse p = Color.Black.ToArgb())
                        painted += 1
                    End If
                Next
            Next
            ' The painted count must be at least 121 and at most 20 × 101 × 121 = 244,420 pixels.
            Assert.InRange(painted, 121, 20 * 101 * 121)
        End Using
    End Sub

    <Fact>
    Public Sub StopButton_StopsTheTimer()
        Using form = Shown()
            form.btnstart.PerformClick()
            form.btnstop.PerformClick()
            Assert.False(form.Timer1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Resize_MakesFreshBitmapShownFromNextTick()
        Using form = Shown()
            Dim before = form.PictureBox1.Image
            form.ClientSize = New Size(300, 200)
            Application.DoEvents()
            ' A resize alone does not replace the image; the new bitmap appears only on the next
            ' tick.
            Assert.Same(before, form.PictureBox1.Image)
            Tick(form.Timer1)
            Assert.NotSame(before, form.PictureBox1.Image)
            ' The new bitmap is sized to the picture box as it is after the resize.
            Assert.Equal(form.PictureBox1.Size, form.PictureBox1.Image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub Resize_TooSmallForABlock_KeepsTheBitmapAndTicks()
        Using form = Shown()
            Dim before = form.PictureBox1.Image
            ' No room at all, as when the window is minimized, then room for less than one block.
            For Each client In {New Size(20, 20), New Size(31, 53)}
                form.ClientSize = client
                ' Pumping messages applies the new client size before the tick runs against it.
                Application.DoEvents()
                Tick(form.Timer1)
                ' Neither size gets a fresh bitmap, so the image from before the resize is still
                ' the one shown.
                Assert.Same(before, form.PictureBox1.Image)
            Next
            form.ClientSize = New Size(300, 200)
            Tick(form.Timer1)
            ' At 300 × 200 the next tick builds a bitmap that matches the picture box again.
            Assert.Equal(form.PictureBox1.Size, form.PictureBox1.Image.Size)
        End Using
    End Sub
End Class
