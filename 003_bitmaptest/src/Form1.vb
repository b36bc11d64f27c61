''' <summary>
''' Paints random black or white blocks onto an off-screen bitmap while Timer1 runs and shows it in
''' PictureBox1. Each tick draws 101 blocks and calls sync after each one, so the box shows the
''' current bitmap. Resize replaces the bitmap with a blank one sized to the box, and sync then
''' shows it and disposes the old image.
''' </summary>
Public Class Form1
    Dim rand As New Random
    Dim chose1, chose2, chose3 As Integer
    Dim chosecolor As Color
    Dim mybitmap As New Bitmap(755, 335)

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        sync()
    End Sub

    Private Sub btnstart_Click(sender As System.Object, e As System.EventArgs) Handles btnstart.Click
        Timer1.Start()
    End Sub
    Private Sub sync()
        Dim shownbitmap As Image = PictureBox1.Image
        PictureBox1.Image = mybitmap
        ' Only an image that has been replaced is disposed; the bitmap being shown stays alive.
        If shownbitmap IsNot Nothing And shownbitmap IsNot mybitmap Then shownbitmap.Dispose()
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Dim k, j As Integer

        For k = 0 To 100
            ' Exclusive upper bounds keep x at most Width-11 and y at most Height-21, so the whole
            ' slanted block stays inside the bitmap.
            chose1 = rand.Next(1, mybitmap.Width - 10)
            chose2 = rand.Next(1, mybitmap.Height - 20)
            ' Returns 1 or 2, so every block is white or black.
            chose3 = rand.Next(1, 3)

            If chose3 = 1 Then
                chosecolor = Color.White
            End If
            If chose3 = 2 Then
                chosecolor = Color.Black
            End If


            For j = 0 To 10
                mybitmap.SetPixel(chose1, chose2, chosecolor)
                For i = 0 To 10
                    mybitmap.SetPixel(chose1, chose2, chosecolor)
                    chose2 += 1
                Next
                ' Each column starts one row below the one before it: start row 5 fills rows 5-15,
                ' then 6-16, and so on up to 15-25.
                chose2 -= 10

                chose1 += 1
            Next
            Call sync()
        Next

    End Sub

    Private Sub btnstop_Click(sender As System.Object, e As System.EventArgs) Handles btnstop.Click
        Timer1.Stop()
    End Sub

    Private Sub Form1_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' Shown only once the next tick calls sync. A box too small for one block (12 columns, 22
        ' rows), as when the window is minimized, keeps the current bitmap.
        If PictureBox1.Width > 11 And PictureBox1.Height > 21 Then
            If mybitmap IsNot PictureBox1.Image Then mybitmap.Dispose()
            mybitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        End If

    End Sub
End Class
