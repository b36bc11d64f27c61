Imports System.Reflection
Imports pixelpysics
Imports Xunit

Public Class Form1Tests

    ''' <summary>
    ''' These flags reach the private material arrays and the protected On* event methods used
    ''' below.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Private Shared Function Shown() As Form1
        Dim form As New Form1
        form.Show()
        Application.DoEvents()
        ' The physics timer is stopped right after showing, so pixels move only when a test raises
        ' its tick and the positions can be asserted exactly.
        form.Timer1.Stop()
        Return form
    End Function

    Private Shared Function Pixels(form As Form1, name As String) As Point()
        ' Arrays are reference types, so the array returned here is the form's own, and writing
        ' into it changes the form's state directly.
        Return CType(GetType(Form1).GetField(name, Hidden).GetValue(form), Point())
    End Function

    Private Shared Function Live(form As Form1, name As String) As Point()
        ' Slots equal to Point.Empty, which is (0, 0), are left out as unused, so a material at
        ' the origin would not be counted here.
        Return Pixels(form, name).Where(Function(p) Not p.IsEmpty).ToArray()
    End Function

    Private Shared Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, Hidden).Invoke(target, {e})
    End Sub

    ' Puts the cursor over the form point that emitselected takes it for.
    Private Shared Sub PointAt(form As Form1, x As Integer, y As Integer)
        ' Cursor.Position is in screen coordinates, so this moves the real pointer, which is
        ' shared by every test that emits.
        Cursor.Position = New Point(form.Location.X + 9 + x, form.Location.Y + 32 + y)
    End Sub

    Private Shared Sub Emit(form As Form1, x As Integer, y As Integer)
        PointAt(form, x, y)
        ' emititem is a timer; raising its tick once emits the chosen material a single time at
        ' the cursor.
        Raise(form.emititem, "OnTick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub Start_OpensWithIconAndMaterialPanel_AndTimerRuns()
        Using form As New Form1
            form.Show()
            Assert.StartsWith("Pixel Physics 0.3", form.Text)
            Assert.Equal(New Size(16, 16), form.Icon.Size)
            Assert.True(form.Panel1.Visible)
            Assert.Equal({"Sand", "Metal", "Water", "Delete", "Reset"}, {form.btnsand.Text, form.btnmetal.Text, form.btnwater.Text, form.btndelete.Text, form.btnreset.Text})
            Assert.True(form.Timer1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Pick_ButtonsChooseWhatIsEmitted()
        Using form = Shown()
            ' Nothing has been picked yet, so this first emission lands in the sand array.
            Emit(form, 5, 5)
            form.btnmetal.PerformClick()
            Emit(form, 6, 5)
            form.btnwater.PerformClick()
            Emit(form, 7, 5)
            form.btnsand.PerformClick()
            Emit(form, 8, 5)
            ' Each emission lands in the array of the material picked last; only row 5 is
            ' compared.
            Assert.Equal({New Point(5, 5), New Point(8, 5)}, Live(form, "sand").Where(Function(p) p.Y = 5))
            Assert.Equal({New Point(6, 5)}, Live(form, "metal").Where(Function(p) p.Y = 5))
            Assert.Equal({New Point(7, 5)}, Live(form, "water").Where(Function(p) p.Y = 5))
        End Using
    End Sub

    <Fact>
    Public Sub Draw_HoldingTheButtonEmitsEveryPixelToTheCursor_ReleasingStops()
        Using form = Shown()
            form.btnmetal.PerformClick()
            ' A left mouse-down enables the emit timer, which is what keeps emitting while the
            ' button is held.
            Raise(form, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            Assert.True(form.emititem.Enabled)
            Emit(form, 10, 5)
            ' As these points show, with the button held one emit steps both coordinates one pixel
            ' toward the cursor until an axis matches, so the run to (10, 5) goes diagonally to
            ' (5, 5) and then along y = 5.
            Assert.Equal({New Point(1, 1), New Point(2, 2), New Point(3, 3), New Point(4, 4), New Point(5, 5),
                          New Point(6, 5), New Point(7, 5), New Point(8, 5), New Point(9, 5), New Point(10, 5)}, Live(form, "metal"))
            Raise(form, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            ' Releasing the button disables the emit timer again.
            Assert.False(form.emititem.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Move_SandFallsAndSinksThroughWater_WaterFallsAndSpreads_MetalStays()
        Using form = Shown()
            ' bottom is the last pixel row of the client area, where falling stops.
            Dim bottom = form.ClientSize.Height - 1
            Dim sand = Pixels(form, "sand"), metal = Pixels(form, "metal"), water = Pixels(form, "water")
            sand(0) = New Point(10, 10)
            ' Sand sits directly on top of water here, so one tick should swap them.
            sand(1) = New Point(50, 20) : water(0) = New Point(50, 21)
            water(1) = New Point(80, 10)
            water(2) = New Point(100, bottom)
            metal(0) = New Point(120, 10)
            Raise(form.Timer1, "OnTick", EventArgs.Empty)
            Assert.Equal(New Point(10, 11), sand(0))
            Assert.Equal(New Point(50, 21), sand(1))
            ' The displaced water rises one row, to where the sand was, and may land one pixel to
            ' either side.
            Assert.Equal(20, water(0).Y)
            Assert.InRange(water(0).X, 49, 51)
            Assert.Equal(New Point(80, 11), water(1))
            Assert.Equal(bottom, water(2).Y)
            ' Water on the bottom row cannot fall, so it moves exactly one pixel sideways instead.
            Assert.Equal(1, Math.Abs(water(2).X - 100))
            Assert.Equal(New Point(120, 10), metal(0))
        End Using
    End Sub

    <Fact>
    Public Sub Move_SandRestsOnMetalSandAndTheBottomEdge()
        Using form = Shown()
            Dim bottom = form.ClientSize.Height - 1
            Dim sand = Pixels(form, "sand"), metal = Pixels(form, "metal")
            sand(0) = New Point(10, bottom)
            sand(1) = New Point(10, bottom - 1)
            sand(2) = New Point(30, 40) : metal(0) = New Point(30, 41)
            ' Three ticks give any unsupported sand time to move, so its staying put shows it is
            ' held.
            For n = 1 To 3
                Raise(form.Timer1, "OnTick", EventArgs.Empty)
            Next
            ' Sand on the bottom row, sand on that sand and sand on metal all keep their places,
            ' in array order.
            Assert.Equal({New Point(10, bottom), New Point(10, bottom - 1), New Point(30, 40)}, Live(form, "sand"))
        End Using
    End Sub

    <Fact>
    Public Sub Move_WaterBlockedBelowAndOnBothSidesStays()
        Using form = Shown()
            Dim metal = Pixels(form, "metal"), water = Pixels(form, "water")
            water(0) = New Point(20, 20)
            ' Metal below and on both sides leaves this water nowhere to go.
            metal(0) = New Point(20, 21) : metal(1) = New Point(19, 20) : metal(2) = New Point(21, 20)
            ' At x = 0 the left edge takes the place of a metal wall on that side.
            water(1) = New Point(0, 30) : metal(3) = New Point(0, 31) : metal(4) = New Point(1, 30)
            For n = 1 To 10
                Raise(form.Timer1, "OnTick", EventArgs.Empty)
            Next
            Assert.Equal({New Point(20, 20), New Point(0, 30)}, Live(form, "water"))
        End Using
    End Sub

    <Fact>
    Public Sub Delete_RemovesEveryPixelUnderTheCursor()
        Using form = Shown()
            Dim sand = Pixels(form, "sand"), metal = Pixels(form, "metal"), water = Pixels(form, "water")
            ' Four entries from three arrays share one point, two of them in the sand array.
            sand(0) = New Point(15, 15) : sand(1) = New Point(15, 15) : metal(0) = New Point(15, 15) : water(0) = New Point(15, 15)
            sand(2) = New Point(16, 15)
            form.btndelete.PerformClick()
            Emit(form, 15, 15)
            ' Delete clears every entry exactly at the cursor point, in every array, while the
            ' sand one pixel to the right stays.
            Assert.Equal({New Point(16, 15)}, Live(form, "sand"))
            Assert.Empty(Live(form, "metal"))
            Assert.Empty(Live(form, "water"))
        End Using
    End Sub

    <Fact>
    Public Sub Reset_ClearsAllThreeMaterials()
        Using form = Shown()
            ' The far slot at index 1000 shows that reset clears whole arrays, not only the first
            ' slots.
            Pixels(form, "sand")(1000) = New Point(1, 2)
            Pixels(form, "metal")(3) = New Point(3, 4)
            Pixels(form, "water")(0) = New Point(5, 6)
            form.btnreset.PerformClick()
            Assert.Empty(Live(form, "sand").Concat(Live(form, "metal")).Concat(Live(form, "water")))
        End Using
    End Sub

    <Fact>
    Public Sub Emit_AFullArrayTakesNoMore()
        Using form = Shown()
            form.btnmetal.PerformClick()
            Dim metal = Pixels(form, "metal")
            ' Every slot but the last is filled, so exactly one free slot is left.
            For i = 0 To metal.Length - 2
                metal(i) = New Point(200, 1)
            Next
            Emit(form, 1, 1)
            Emit(form, 2, 2)
            ' The first emission takes the last free slot; the second finds none and is dropped.
            Assert.Equal(New Point(1, 1), metal(metal.Length - 1))
            Assert.DoesNotContain(New Point(2, 2), metal)
        End Using
    End Sub
End Class
