''' <summary>
''' A falling-pixel sandbox in which sand, metal and water grains are points stored in three fixed
''' arrays, and Point.Empty marks a free slot. A repeating timer repaints the form and steps sand,
''' then metal, then water each tick. Holding the mouse runs a second timer that places the selected
''' material, or deletes grains, along a path walked pixel by pixel toward the cursor. The occupancy
''' flags filled by checkfree and checkfree2 are shared state: those methods only ever set flags
''' True, so the matching clear routine must run before each check.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Last point emitted in client coordinates; emitselected walks it one pixel at a time toward
    ''' the cursor.
    ''' </summary>
    Dim mouseloc As Point
    Dim rand As New Random
    ''' <summary>
    ''' Holds 0 or 1 from rand.Next(0, 2), which picks the side water tries when it can't fall.
    ''' </summary>
    Dim randomnumber As Integer
    ''' <summary>
    ''' Set by the four material buttons to "sand", "metal", "water" or "delete".
    ''' </summary>
    Dim curitem As String = "sand" 'original item
    ''' <summary>
    ''' Results of checkfree; they accumulate until clearcontains resets them.
    ''' </summary>
    Dim csand As Boolean
    Dim cmetal As Boolean
    Dim cwater As Boolean
    Dim cnothing As Boolean

    ''' <summary>
    ''' Separate flags for the sideways test in dealwithwater, filled by checkfree2 and reset by
    ''' clearcontains2.
    ''' </summary>
    Dim csand2 As Boolean
    Dim cmetal2 As Boolean
    Dim cwater2 As Boolean
    Dim cnothing2 As Boolean

    ''' <summary>
    ''' Bounds 0 To 1000 give each material 1001 slots; emit ignores new points once every slot is
    ''' used.
    ''' </summary>
    Dim sand(1000) As Point
    Dim metal(1000) As Point
    Dim water(1000) As Point

    ''' <summary>
    ''' MouseUp, the emit timer and the reset button are wired here; the other handlers use Handles
    ''' clauses.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Me.MouseUp, AddressOf Me_MouseUp
        AddHandler emititem.Tick, AddressOf emititem_Tick
        AddHandler btnreset.Click, AddressOf btnreset_Click
    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Timer1.Start()
        ' The whole form is invalidated every tick, so double buffering keeps the redraw from
        ' flickering.
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)

    End Sub 'start timerOn

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' The queued paint runs after this handler returns, so it draws the positions produced by
        ' the updates below.
        Invalidate() 'performs frame update
        ' Sand runs before water, so a grain can swap into water before that water gets its own
        ' move this tick.
        dealwithsand()
        dealwithmetal()
        dealwithwater()

    End Sub 'Main physics loop

    Private Sub checkfree(point As Point) 'searches for pixel types at specific location, called by sink code
        ' Array Contains is a linear scan of all 1001 slots, so each grain step costs up to three
        ' full scans.
        If sand.Contains(point) Then
            csand = True
        End If
        If metal.Contains(point) Then
            cmetal = True
        End If
        If water.Contains(point) Then
            cwater = True
        End If
        ' cnothing turns True only when no array matched; a flag left True from an earlier check
        ' would hide a free pixel.
        If csand = False And cmetal = False And cwater = False Then
            cnothing = True
        End If

    End Sub 'searches for specific pixel-types
    Private Sub checkfree2(point As Point)
        If sand.Contains(point) Then
            csand2 = True
        End If
        If metal.Contains(point) Then
            cmetal2 = True
        End If
        If water.Contains(point) Then
            cwater2 = True
        End If
        If csand2 = False And cmetal2 = False And cwater2 = False Then
            cnothing2 = True
        End If
    End Sub 'searches for specific pixel-types
    Private Sub clearcontains()
        csand = False
        cmetal = False
        cwater = False
        cnothing = False
    End Sub 'clears mostly deprecated data
    Private Sub clearcontains2()
        csand2 = False
        cmetal2 = False
        cwater2 = False
        cnothing2 = False
    End Sub 'clears mostly deprecated data

    Private Sub dealwithsand()
        ' Grains are scanned in index order, so a column falls together only when lower grains
        ' have lower indices. With index 0 at (5,10) and index 1 at (5,9), both move down in one
        ' tick. With the indices reversed, the upper grain stays blocked until the next tick.
        For i = 0 To sand.Length - 1
            If sand(i).IsEmpty = False Then
                Dim below As New Point(sand(i).X, sand(i).Y + 1)
                ' ClientRectangle excludes its bottom edge, so sand comes to rest at Y =
                ' ClientSize.Height - 1.
                If ClientRectangle.Contains(below) Then
                    clearcontains()
                    checkfree(below)
                    If cnothing = True Then
                        sand(i) = below
                    ElseIf cwater = True Then
                        ' Sand is heavier than water, so the grain and the water below it swap places.
                        For j = 0 To water.Length - 1
                            ' Worked swap: sand at (3,4) above water at (3,5) ends as sand at
                            ' (3,5) and water at (3,4).
                            If water(j) = below Then
                                water(j) = sand(i)
                                Exit For
                            End If
                        Next
                        sand(i) = below
                    End If
                End If
            End If
        Next
    End Sub 'sand falls, sinks through water and rests on anything else

    Private Sub dealwithmetal()

    End Sub

    Private Sub dealwithwater()
        For i = 0 To water.Length - 1
            If water(i).IsEmpty = False Then
                Dim below As New Point(water(i).X, water(i).Y + 1)
                clearcontains()
                checkfree(below)
                ' The bounds test comes after the occupancy scan, but a point outside the form
                ' still blocks the fall.
                If cnothing = True And ClientRectangle.Contains(below) Then
                    water(i) = below
                Else
                    ' Blocked below, the water spreads one pixel to a side picked at random.
                    randomnumber = rand.Next(0, 2)
                    ' A value of 0 keeps the left neighbour and 1 switches to the right one.
                    Dim side As New Point(water(i).X - 1, water(i).Y)
                    If randomnumber = 1 Then
                        side.X = water(i).X + 1
                    End If
                    clearcontains2()
                    checkfree2(side)
                    ' A blocked or off-form side leaves the water where it is this tick; the other
                    ' side is not tried.
                    If cnothing2 = True And ClientRectangle.Contains(side) Then
                        water(i) = side
                    End If
                End If
            End If
        Next
    End Sub 'water falls, else flows sideways

    Private Sub Me_MouseDown(sender As System.Object, e As System.EventArgs) Handles MyBase.MouseDown
        ' The emit timer keeps calling emitselected until MouseUp stops it.
        emititem.Start()

    End Sub

    Private Sub Me_MouseUp(sender As System.Object, e As System.EventArgs)
        emititem.Stop()
    End Sub

    Private Sub emititem_Tick(sender As System.Object, e As System.EventArgs)
        emitselected()
    End Sub

    Private Sub emitsand(point As Point)
        emit(sand, point)
    End Sub

    Private Sub emitmetal(point As Point)
        emit(metal, point)
    End Sub

    Private Sub emitwater(point As Point)
        emit(water, point)
    End Sub

    ''' <summary>
    ''' The array is passed by reference, so writing a slot changes the field array that the caller
    ''' named.
    ''' </summary>
    Private Sub emit(pixels() As Point, point As Point)
        For i = 0 To pixels.Length - 1
            If pixels(i).IsEmpty = True Then
                pixels(i) = point
                Exit Sub
            End If
        Next
    End Sub 'stores the point in the first free slot, a full array takes no more

    Private Sub emitselected()

        ' The cursor is converted by subtracting the form's location and the fixed offsets 9 and
        ' 32. If it hasn't moved since the last tick, one grain is placed at the same point.
        If mouseloc.X = MousePosition.X - Me.Location.X - 9 And mouseloc.Y = MousePosition.Y - Me.Location.Y - 32 Then
            Select Case curitem
                Case "sand"
                    emitsand(mouseloc)
                Case "metal"
                    emitmetal(mouseloc)
                Case "water"
                    emitwater(mouseloc)
                Case "delete"
                    delete(mouseloc)
            End Select
        Else
            ' Each pass moves at most one pixel on each axis and emits there, so fast drags leave
            ' an unbroken line. From (10,10) to (13,11), it emits at (11,11), (12,11) and (13,11),
            ' and not at the starting point.
            Do While mouseloc.X <> MousePosition.X - Me.Location.X - 9 Or mouseloc.Y <> MousePosition.Y - Me.Location.Y - 32
                If mouseloc.X > MousePosition.X - Me.Location.X - 9 Then
                    mouseloc.X -= 1
                End If
                If mouseloc.X < MousePosition.X - Me.Location.X - 9 Then
                    mouseloc.X += 1
                End If
                If mouseloc.Y > MousePosition.Y - Me.Location.Y - 32 Then
                    mouseloc.Y -= 1
                End If
                If mouseloc.Y < MousePosition.Y - Me.Location.Y - 32 Then
                    mouseloc.Y += 1
                End If
                Select Case curitem
                    Case "sand"
                        emitsand(mouseloc)
                    Case "metal"
                        emitmetal(mouseloc)
                    Case "water"
                        emitwater(mouseloc)
                    Case "delete"
                        delete(mouseloc)
                End Select
            Loop
        End If
    End Sub


    Private Sub delete(point As Point)
        checkfree(point)

        If csand = True Then
            For i = 0 To sand.Length - 1
                If sand(i) = point Then
                    ' Zeroing both coordinates turns the slot back into Point.Empty, freeing it;
                    ' every slot holding that point is cleared.
                    sand(i).X = Nothing
                    sand(i).Y = Nothing
                End If
            Next
        End If
        If cmetal = True Then
            For counterb = 0 To metal.Length - 1
                If metal(counterb) = point Then
                    metal(counterb).X = Nothing
                    metal(counterb).Y = Nothing
                End If
            Next
        End If
        If cwater = True Then
            For counter = 0 To water.Length - 1
                If water(counter) = point Then
                    water(counter).X = Nothing
                    water(counter).Y = Nothing
                End If
            Next
        End If
        If cnothing = True Then
        End If

        ' Resets the flags that checkfree set above for this point.
        clearcontains()

    End Sub
    Private Sub btndelete_Click(sender As System.Object, e As System.EventArgs) Handles btndelete.Click
        curitem = "delete"
    End Sub

    Private Sub btnsand_Click(sender As System.Object, e As System.EventArgs) Handles btnsand.Click
        curitem = "sand"
    End Sub

    Private Sub btnmetal_Click(sender As System.Object, e As System.EventArgs) Handles btnmetal.Click
        curitem = "metal"
    End Sub

    Private Sub btnwater_Click(sender As System.Object, e As System.EventArgs) Handles btnwater.Click
        curitem = "water"
    End Sub

    Private Sub btnreset_Click(sender As System.Object, e As System.EventArgs)
        ' The three arrays share one length, so a single loop frees every slot.
        For i = 0 To sand.Length - 1
            sand(i) = Point.Empty
            metal(i) = Point.Empty
            water(i) = Point.Empty
        Next
    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)

        For i = 0 To sand.Length - 1
            If sand(i).IsEmpty = True Then
            Else
                ' DrawRectangle with width and height 1 outlines a 2 by 2 pixel block, so grains
                ' look larger than the one-pixel grid they move on.
                e.Graphics.DrawRectangle(Pens.Gold, sand(i).X, sand(i).Y, 1, 1)
            End If
        Next
        For o = 0 To metal.Length - 1
            If metal(o).IsEmpty = True Then
            Else
                e.Graphics.DrawRectangle(Pens.Gray, metal(o).X, metal(o).Y, 1, 1)
            End If
        Next
        For p = 0 To water.Length - 1
            If water(p).IsEmpty = True Then
            Else
                e.Graphics.DrawRectangle(Pens.Blue, water(p).X, water(p).Y, 1, 1)
            End If
        Next


    End Sub

End Class
