''' <summary>
''' Animates up to 1001 coloured circles that start from one seed cell, then drift, bounce off the
''' form's edges, slowly grow, shift colour and split in two. Form1_Load marks every slot free and
''' seeds slot 0. Timer2 fires once to start Timer1, whose tick updates every live cell and requests
''' a repaint, and OnPaint draws each live cell. All routines share the cells array, where an xloc
''' of -50 marks a free slot.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' xup and yup choose whether random speed nudges add or subtract; redup, greenup and blueup
    ''' choose whether each colour channel rises or falls.
    ''' </summary>
    Public Structure cell
        Dim xloc As Integer
        Dim yloc As Integer
        Dim size As Single
        Dim xspeed As Integer
        Dim yspeed As Integer
        Dim xup As Boolean
        Dim yup As Boolean
        Dim red As Integer
        Dim green As Integer
        Dim blue As Integer
        Dim redup As Boolean
        Dim greenup As Boolean
        Dim blueup As Boolean


    End Structure

    ''' <summary>
    ''' Upper bound 1000 gives 1001 slots; only splits fill slots, and nothing here frees them.
    ''' </summary>
    Dim cells(1000) As cell
    ''' <summary>
    ''' Cleared only after the whole tick loop, so at most one split happens per tick.
    ''' </summary>
    Dim done As Boolean
    Dim cellspeed As Integer = 1

    Dim colorchangespeed As Integer = 1
    Dim rand As New Random
    Dim num As Integer
    Dim mousepower As Integer
    Dim started As Boolean

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F10 Then Me.Close()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Dim I As Integer
        ' Live slots are recognised only by xloc differing from -50.
        For I = 0 To cells.Length - 1

            cells(I).xloc = -50

        Next
        ' The seed starts at size 0 and black, so it is invisible until it grows; redup True makes
        ' red the first channel able to climb.
        cells(0).xloc = 50
        cells(0).yloc = 200
        cells(0).size = 0

        cells(0).xspeed = 2
        cells(0).yspeed = 1

        cells(0).red = 0
        cells(0).green = 0
        cells(0).blue = 0
        cells(0).redup = True


    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Only queues a repaint, so OnPaint draws the positions computed below.
        Me.Invalidate()
        Dim I, J As Integer
        For I = 0 To cells.Length - 1
            If cells(I).xloc <> -50 Then

                ' Bounce checks run before the move, so a cell can overshoot an edge by one step;
                ' outside the maximized state an extra 16 is taken off the outer width and 38 off
                ' the height. The speed is set negative rather than sign-flipped, so a cell
                ' already past the edge keeps heading back, and each bounce toggles xup or yup.
                If Me.WindowState = FormWindowState.Maximized Then

                    If cells(I).xloc > Me.Width - cells(I).size Then
                        cells(I).xspeed = Math.Abs(cells(I).xspeed) * -1
                        If cells(I).xup Then
                            cells(I).xup = False
                        Else
                            cells(I).xup = True
                        End If
                    End If
                Else
                    If cells(I).xloc > Me.Width - (cells(I).size + 16) Then
                        cells(I).xspeed = Math.Abs(cells(I).xspeed) * -1
                        If cells(I).xup Then
                            cells(I).xup = False
                        Else
                            cells(I).xup = True
                        End If
                    End If
                End If


                If cells(I).xloc < 0 Then
                    cells(I).xspeed = Math.Abs(cells(I).xspeed)
                    If cells(I).xup Then
                        cells(I).xup = False
                    Else
                        cells(I).xup = True
                    End If
                End If
                If cells(I).yloc < 0 Then
                    cells(I).yspeed = Math.Abs(cells(I).yspeed)
                    If cells(I).yup Then
                        cells(I).yup = False
                    Else
                        cells(I).yup = True
                    End If
                End If
                If Me.WindowState = FormWindowState.Maximized Then

                    If cells(I).yloc > Me.Height - cells(I).size Then
                        cells(I).yspeed = Math.Abs(cells(I).yspeed) * -1
                        If cells(I).yup Then
                            cells(I).yup = False
                        Else
                            cells(I).yup = True
                        End If
                    End If
                Else


                    If cells(I).yloc > Me.Height - (cells(I).size + 38) Then
                        cells(I).yspeed = Math.Abs(cells(I).yspeed) * -1
                        If cells(I).yup Then
                            cells(I).yup = False
                        Else
                            cells(I).yup = True
                        End If
                    End If
                End If


                cells(I).xloc = cells(I).xloc + cells(I).xspeed
                cells(I).yloc = cells(I).yloc + cells(I).yspeed
                ' rand.Next(0, 5) yields 0 to 4, so growth of 0.1 happens on about one tick in
                ' five; from size 0 about 100 steps, roughly 500 ticks, pass the split threshold
                ' of 10.
                num = rand.Next(0, 5)
                If num = 1 Then cells(I).size = cells(I).size + 0.1

                num = rand.Next(1, 4)

                Select Case num
                    Case 1
                        ' One chance in 1000 reverses the chosen channel; the clamps keep it
                        ' within 0 to 255 as Color.FromArgb needs. Example: green starts at 0 with
                        ' greenup False, drops to -1, is clamped to 0 and starts rising.
                        num = rand.Next(0, 1000)
                        If num = 1 Then
                            If cells(I).redup = True Then cells(I).redup = False Else cells(I).redup = True

                        End If
                        If cells(I).redup = False Then cells(I).red -= colorchangespeed
                        If cells(I).redup Then cells(I).red += colorchangespeed
                        If cells(I).red >= 255 Then cells(I).redup = False : cells(I).red = 255
                        If cells(I).red <= 0 Then cells(I).redup = True : cells(I).red = 0

                    Case 2
                        num = rand.Next(0, 1000)
                        If num = 1 Then
                            If cells(I).greenup = True Then cells(I).greenup = False Else cells(I).greenup = True

                        End If
                        If cells(I).greenup = False Then cells(I).green -= colorchangespeed
                        If cells(I).greenup Then cells(I).green += colorchangespeed
                        If cells(I).green >= 255 Then cells(I).greenup = False : cells(I).green = 255
                        If cells(I).green <= 0 Then cells(I).greenup = True : cells(I).green = 0

                    Case 3
                        num = rand.Next(0, 1000)
                        If num = 1 Then
                            If cells(I).blueup = True Then cells(I).blueup = False Else cells(I).blueup = True

                        End If
                        If cells(I).blueup = False Then cells(I).blue -= colorchangespeed
                        If cells(I).blueup Then cells(I).blue += colorchangespeed
                        If cells(I).blue >= 255 Then cells(I).blueup = False : cells(I).blue = 255
                        If cells(I).blue <= 0 Then cells(I).blueup = True : cells(I).blue = 0

                End Select
                ' Runs before the random nudge below: once xspeed reaches 3, xup is forced False
                ' so nudges only lower it, and yspeed at -3 forces yup True so nudges only raise
                ' it. A cell at xspeed 2 with xup True can climb to 3 but no further this way.
                If cells(I).xspeed >= 3 Then cells(I).xup = False
                If cells(I).yspeed <= -3 Then cells(I).yup = True
                ' rand.Next(1, 100) gives 1 to 99, so each flag is cleared, and each speed nudged,
                ' on about one tick in 99.
                num = rand.Next(1, 100)


                Select Case num
                    Case 1
                        If cells(I).xup = True Then cells(I).xup = False
                    Case 2
                        If cells(I).yup = True Then cells(I).yup = False

                End Select
                num = rand.Next(1, 100)
                Select Case num
                    Case 1
                        If cells(I).xup Then
                            cells(I).xspeed += 1

                        ElseIf cells(I).xup = False Then

                            cells(I).xspeed -= 1

                        End If

                    Case 2
                        If cells(I).yup Then
                            cells(I).yspeed += 1
                        ElseIf cells(I).yup = False Then
                            cells(I).yspeed -= 1

                        End If


                End Select

                If cells(I).size > 10 Then
                    ' The bound shrinks as the cell grows, so larger cells split sooner; at size
                    ' 10.1, 100001 / 10.1 is about 9901, about one chance in 9901 per tick.
                    num = rand.Next(0, 100001 / cells(I).size)

                    If num = 1 Then
                        ' Takes the first free slot; if none is free the cell does not split.
                        For J = 0 To cells.Length - 1
                            If Not done AndAlso cells(J).xloc = -50 Then

                                cells(J).yloc = cells(I).yloc
                                cells(J).xloc = cells(I).xloc
                                ' Both halves get half the size, and the child swaps the parent's
                                ' speeds so it leaves at a different angle; its xup and yup keep
                                ' the slot's existing values.
                                cells(J).size = cells(I).size / 2
                                cells(I).size = cells(I).size / 2
                                cells(J).xspeed = cells(I).yspeed
                                cells(J).yspeed = cells(I).xspeed
                                cells(J).red = cells(I).red
                                cells(J).green = cells(I).green
                                cells(J).blue = cells(I).blue
                                cells(J).redup = cells(I).redup
                                cells(J).greenup = cells(I).greenup
                                cells(J).blueup = cells(I).blueup
                                done = True
                            End If
                        Next

                    End If
                End If

            End If

        Next
        done = False
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim I As Integer
        Dim myBrush As Drawing.SolidBrush
        For I = 0 To cells.Length - 1
            If cells(I).xloc <> -50 Then
                ' A brush is made per cell and disposed after drawing; xloc and yloc are the
                ' top-left corner and size is both width and height.
                myBrush = New Drawing.SolidBrush(Drawing.Color.FromArgb(cells(I).red, cells(I).green, cells(I).blue))
                e.Graphics.FillEllipse(myBrush, cells(I).xloc, cells(I).yloc, cells(I).size, cells(I).size)
                myBrush.Dispose()


            End If
        Next
        ' Reasserted on each paint, keeping the form above other windows.
        Me.TopMost = True

    End Sub


    ''' <summary>
    ''' Fires once, delaying the first animation tick until Timer2's interval has elapsed.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer1.Start()
        Timer2.Stop()

    End Sub
End Class
