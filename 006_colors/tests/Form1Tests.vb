Imports System.Reflection
Imports colors
Imports Xunit

Public Class Form1Tests

    Private Shared Sub Click(square As PictureBox)
        ' PictureBox has no PerformClick, so the protected OnClick is invoked through reflection.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(square, {EventArgs.Empty})
    End Sub

    Private Shared Function Shown() As Form1
        Dim form As New Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub Start_LabelsShowEachSquaresRgb()
        Using form = Shown()
            Assert.Equal("Colour Mixer", form.Text)
            Assert.Equal("255, 0, 0", form.rgb1.Text)
            Assert.Equal("255, 255, 255", form.rgb6.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Mix_ThirdSquareTakesTheAverageOfTheFirstTwo()
        Using form = Shown()
            ' The first two clicks pick the source squares, each marked with a Fixed3D border; the
            ' third click picks the target.
            Click(form.color1)
            Click(form.color2)
            Assert.Equal(BorderStyle.Fixed3D, form.color1.BorderStyle)
            Assert.Equal(BorderStyle.Fixed3D, form.color2.BorderStyle)
            Click(form.color6)
            ' Red (255, 0, 0) mixed with blue (0, 0, 255) gives 127.5 in the red and blue
            ' channels, which rounds to 128.
            Assert.Equal(Color.FromArgb(128, 0, 128).ToArgb(), form.color6.BackColor.ToArgb())
            Assert.Equal("128, 0, 128", form.rgb6.Text)
            Assert.Equal(BorderStyle.None, form.color1.BorderStyle)
            Assert.Equal(BorderStyle.None, form.color2.BorderStyle)
            ' The selection is cleared: the next click starts a new pair.
            Click(form.color3)
            Assert.Equal(BorderStyle.Fixed3D, form.color3.BorderStyle)
            Assert.Equal(Color.Yellow.ToArgb(), form.color3.BackColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub Mix_RoundsHalvesToEven()
        Using form = Shown()
            ' Mixing these gives 2.5, 7 and 2.5, and both halves round to the even 2, so the
            ' result is 2, 7, 2 and not 3, 7, 3.
            form.color4.BackColor = Color.FromArgb(2, 7, 3)
            form.color5.BackColor = Color.FromArgb(3, 7, 2)
            Click(form.color4)
            Click(form.color5)
            Click(form.color3)
            Assert.Equal("2, 7, 2", form.rgb3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Mix_SquareClickedTwiceKeepsItsColour_AndTargetMayBeASource()
        Using form = Shown()
            Click(form.color1)
            ' Picking the same square twice mixes it with itself, so the target gets red
            ' unchanged.
            Click(form.color1)
            Click(form.color3)
            Assert.Equal("255, 0, 0", form.rgb3.Text)
            Click(form.color1)
            Click(form.color2)
            Click(form.color1)
            ' The target may also be a source: color1 takes the mix and color2 keeps blue.
            Assert.Equal("128, 0, 128", form.rgb1.Text)
            Assert.Equal("0, 0, 255", form.rgb2.Text)
        End Using
    End Sub
End Class
