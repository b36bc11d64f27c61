Imports System.Reflection
Imports Xunit

Public Class Form1Tests

    ''' <summary>
    ''' cells is a private array, so the returned reference lets tests set and read each cell's
    ''' fields in place.
    ''' </summary>
    Private Shared Function Cells(form As Form1) As Form1.cell()
        Return CType(GetType(Form1).GetField("cells", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), Form1.cell())
    End Function

    Private Shared Sub Tick(timer As Timer)
        ' Invoking the protected OnTick runs the handlers at once, even while the timer is
        ' stopped.
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
    End Sub

    Private Shared Function Shown() As Form1
        Dim form As New Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub Start_OpensOverlayWithOnlyCellZeroPlaced()
        Using form As New Form1
            ' Without a window manager X keeps the window at its normal size once shown.
            Assert.Equal(FormWindowState.Maximized, form.WindowState)
            form.Show()
            Assert.Equal(FormBorderStyle.None, form.FormBorderStyle)
            Assert.True(form.TopMost)
            ' Timer2 runs first; the animation timer, Timer1, is not started yet.
            Assert.True(form.Timer2.Enabled)
            Assert.False(form.Timer1.Enabled)
            Dim c = Cells(form)
            ' Only cell 0 has a place and a speed; every other cell sits at xloc -50, which the
            ' tests treat as an unused slot.
            Assert.Equal(New Integer() {50, 200, 2, 1}, New Integer() {c(0).xloc, c(0).yloc, c(0).xspeed, c(0).yspeed})
            For I = 1 To c.Length - 1
                Assert.Equal(-50, c(I).xloc)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Timer2_StartsAnimation_AndTicksMoveLiveDotsOnly()
        Using form = Shown()
            ' One Timer2 tick starts Timer1 and stops Timer2 itself; Timer1 is then stopped so
            ' only the ticks raised by hand move the dots.
            Tick(form.Timer2)
            Assert.True(form.Timer1.Enabled)
            Assert.False(form.Timer2.Enabled)
            form.Timer1.Stop()
            Dim c = Cells(form)
            Tick(form.Timer1)
            ' One tick adds the speed to the position: 50 + 2 = 52 and 200 + 1 = 201, while unused
            ' cell 1 stays at -50.
            Assert.Equal(52, c(0).xloc)
            Assert.Equal(201, c(0).yloc)
            Assert.Equal(-50, c(1).xloc)
            ' After one tick the colour channels together are still 0 or 1.
            Assert.InRange(c(0).red + c(0).green + c(0).blue, 0, 1)
        End Using
    End Sub

    <Fact>
    Public Sub Tick_TurnsDotsBackAtEveryEdge()
        Using form = Shown()
            Dim c = Cells(form)
            ' Cell 0 is past the right and bottom edges and still moving out; cell 1 is past the
            ' left and top edges and still moving out.
            c(0).xloc = form.Width + 5 : c(0).yloc = form.Height + 5 : c(0).xspeed = 3 : c(0).yspeed = 3
            c(1).xloc = -3 : c(1).yloc = -3 : c(1).xspeed = -3 : c(1).yspeed = -3
            Tick(form.Timer1)
            Assert.True(c(0).xspeed < 0 AndAlso c(0).yspeed < 0)
            Assert.True(c(1).xspeed > 0 AndAlso c(1).yspeed > 0)
        End Using
    End Sub

    <Fact>
    Public Sub Tick_KeepsColourChannelsWithin0To255()
        Using form = Shown()
            Dim c = Cells(form)
            c(0).red = 255 : c(0).green = 255 : c(0).blue = 255
            c(0).redup = True : c(0).greenup = True : c(0).blueup = True
            ' The asserts on c(0) after the tick need this to be a separate copy of c(0) and not
            ' the same cell.
            c(1) = c(0)
            c(1).red = 0 : c(1).green = 0 : c(1).blue = 0
            c(1).redup = False : c(1).greenup = False : c(1).blueup = False
            Tick(form.Timer1)
            ' At 255 and rising, the channels stay within range; their sum of 764 or 765 means at
            ' most one channel fell by 1.
            Assert.InRange(c(0).red + c(0).green + c(0).blue, 255 * 3 - 1, 255 * 3)
            Assert.Equal(0, c(1).red + c(1).green + c(1).blue)
            ' At 0 and falling, the channels stay at 0, and exactly one of them turns to rising.
            Assert.Equal(1, {c(1).redup, c(1).greenup, c(1).blueup}.Count(Function(up) up))
        End Using
    End Sub

    <Fact>
    Public Sub Tick_SplitsLargeDotIntoFirstFreeSlot()
        Using form = Shown()
            Dim c = Cells(form)
            c(0).size = 50000
            Dim ticks = 0
            ' Ticks run until slot 1 gets a place, capped at 200 so the loop cannot run forever.
            Do While c(1).xloc = -50 AndAlso ticks < 200
                Tick(form.Timer1)
                ticks += 1
            Loop
            ' The 50000 size splits into two halves of 25000 or 25001, and the two halves get
            ' nearly the same red.
            Assert.InRange(c(0).size, 25000, 25001)
            Assert.InRange(c(1).size, 25000, 25001)
            Assert.InRange(c(1).red - c(0).red, -1, 1)
            ' Only the first free slot is used, so slot 2 stays parked.
            Assert.Equal(-50, c(2).xloc)
        End Using
    End Sub

    <Fact>
    Public Sub F10_ClosesTheWindow()
        ' No Using block is needed, as F10 closes the form, which disposes it.
        Dim form = Shown()
        GetType(Form).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {New KeyEventArgs(Keys.F10)})
        ' Pumping messages lets the close requested by the key handler finish before the check.
        Application.DoEvents()
        Assert.True(form.IsDisposed)
    End Sub
End Class
