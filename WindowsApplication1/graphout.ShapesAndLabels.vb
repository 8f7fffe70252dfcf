' Draws bars, circles and axis ticks with labels onto the shared graphics surface gr, and reacts
' to the form being resized. The drawing routines call scaleMe first when scaled is False, build a
' temporary pen whose width comes from the rescale factors, and dispose it afterwards. LabelAxes
' picks a labelling mode from its argument and nrows, then steps through values, drawing ticks
' with hline and text with print_on_axis. The later modes switch between scaleMe and unscaleMe
' around the text and use the shared variable previous to skip labels that would overlap.
Partial Public Class graphout

    ''' <summary>
    ''' Draws a rectangle from (x1,y1) that is x2-x1 wide and |y2-y1| tall, outlined and optionally
    ''' hatch-filled, with the Single coordinates converted to whole pixels.
    ''' </summary>
    Private Sub hbar(x1 As Single, y1 As Single, x2 As Single, y2 As Single, barcolor As Long, barfill As Boolean, fillStyle As Integer)

        If scaled = False Then scaleMe()
        Dim myRectangle As New Rectangle, linewidth As Object, pen1 As Pen
        ' Pen width is a tenth of gReScaleFactorx (a factor of 20 gives width 2), but "WAI" graphs
        ' use the full y factor instead.
        linewidth = gReScaleFactorx / 10
        If yext = "WAI" Then linewidth = gReScalefactorY
        pen1 = New Pen(currentPen.Color, linewidth)
        ' The shared currentBrush also takes the bar colour, and it keeps that colour after this
        ' call returns.
        currentBrush.Color = ColorTranslator.FromOle(barcolor)
        pen1.Color = ColorTranslator.FromOle(barcolor)
        If barfill Then
            Dim myBrush As System.Drawing.Drawing2D.HatchBrush
            ' fillStyle values 0 to 7 pick fixed hatch patterns, and any other value, negatives
            ' included, gives a large checkerboard; the hatch background is always
            ' graphBackColorv5.
            Select Case fillStyle
                Case 0
                    myBrush = New System.Drawing.Drawing2D.HatchBrush(Drawing2D.HatchStyle.Percent05, ColorTranslator.FromOle(barcolor), graphBackColorv5)
                Case 1
                    myBrush = New System.Drawing.Drawing2D.HatchBrush(Drawing2D.HatchStyle.Horizontal, ColorTranslator.FromOle(barcolor), graphBackColorv5)
                Case 2
                    myBrush = New System.Drawing.Drawing2D.HatchBrush(Drawing2D.HatchStyle.Percent50, ColorTranslator.FromOle(barcolor), graphBackColorv5)
                Case 3
                    myBrush = New System.Drawing.Drawing2D.HatchBrush(Drawing2D.HatchStyle.Vertical, ColorTranslator.FromOle(barcolor), graphBackColorv5)
                Case 4
                    myBrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.DashedUpwardDiagonal, ColorTranslator.FromOle(barcolor), graphBackColorv5)
                Case 5
                    myBrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.DashedDownwardDiagonal, ColorTranslator.FromOle(barcolor), graphBackColorv5)
                Case 6
                    myBrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.Cross, ColorTranslator.FromOle(barcolor), graphBackColorv5)
                Case 7
                    myBrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.DiagonalCross, ColorTranslator.FromOle(barcolor), graphBackColorv5)
                Case Else
                    myBrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.LargeCheckerBoard, ColorTranslator.FromOle(barcolor), graphBackColorv5)
            End Select
            ' Only the height is made absolute, so y1 and y2 may come in either order, while x1 is
            ' taken as the left edge.
            myRectangle = New Rectangle(x1, y1, x2 - x1, Math.Abs(y2 - y1))
            gr.FillRectangle(myBrush, myRectangle)
            ' The outline is drawn after the fill so the border stays visible on top of the hatch.
            gr.DrawRectangle(pen1, myRectangle)
            myBrush.Dispose()
        Else
            myRectangle = New Rectangle(x1, y1, x2 - x1, Math.Abs(y2 - y1))
            gr.DrawRectangle(pen1, myRectangle)
        End If
        pen1.Dispose()

    End Sub
    Public Sub hfillcolor(c)

    End Sub

    ''' <summary>
    ''' Draws a circle centred on (x,y), with the centre and radius truncated to Integer, using a
    ''' pen as wide as gReScaleFactorx.
    ''' </summary>
    Private Sub hCircle(x, y, radius)
        Dim pen1 As Pen
        If scaled = False Then scaleMe()
        pen1 = New Pen(currentPen.Color, gReScaleFactorx)

        Dim gx As Integer, gy As Integer, gradius As Integer
        gx = x
        gy = y
        gradius = radius
        ' A zero radius is raised to 1 so a visible dot is still drawn.
        If gradius = 0 Then gradius = 1

        gr.DrawEllipse(pen1, gx - gradius, gy - gradius, 2 * gradius, 2 * gradius)
        pen1.Dispose()


    End Sub

    ''' <summary>
    ''' The xlabeltype modes are 1 for a numeric value axis, 2 for row names, above 10 for widely
    ''' spaced row names, 3 for row indexes, 4 for values from column 1 of a, and negative for years
    ''' running up to -xlabeltype.
    ''' </summary>
    Private Sub LabelAxes(xlabeltype)
        Dim tlen, yy, ksign, j, xloc, yloc
        Dim ymax, xx, scale, values As Object, k, result As String
        Dim iaxis, ia, i, ibalance, ddiv, kyrx As Object, nrows2 As Integer
        hforecolor(graph_forecolor)
        Dim labeltype = xlabeltype
        ' More than ten named rows fall back to index labels (mode 3), which can thin themselves
        ' out.
        If nrows > 10 And xlabeltype = 2 Then labeltype = 3

        Select Case labeltype
            Case 1
                xx = (gxmax - gxmin) / 100
                ymax = yymax
                ' iaxis ends as the digit count of yymax. For 4500 the loop gives 450, 45, 4.5 and
                ' 0.45, so iaxis is 4, scale is 1000, and since 4.5 < 5 scale halves to 500,
                ' giving ticks 0, 500 … 4500.
                Do
                    iaxis = iaxis + 1
                    ymax = ymax / 10
                Loop While ymax > 1
                ' find y scale factor
                scale = 10 ^ (iaxis - 1)
                ' calculate the number of axis values
                values = yymax / scale
                If values < 5 Then scale = scale / 2
                For i = 0 To Fix(yymax / scale)
                    yy = i * scale
                    ' Ticks are placed at yy, but their text shows yy divided by graphScale, and
                    ' values from a million upward are grouped.
                    If yy >= 1000000 Then
                        result = "########,#"
                        print_on_axis(0, 0, yy, Format(yy / graphScale, result))
                    Else
                        print_on_axis(0, 0, yy, Format((yy / graphScale), ""))
                    End If
                    ' Full-width grid lines appear only for this FOR model with gridLines1
                    ' checked; otherwise each tick is 1% of the x range.
                    If yext = "FOR" And submodel = 1 And method = 6 And gridLines1.Checked = True Then
                        hline(xxmin, yy, xxmax, yy)
                    Else
                        hline(0, yy, xx, yy)
                    End If
                Next
                ' Negative ticks continue below zero with the same step down to yymin.
                If yymin < 0 Then
                    For i = 1 To -yymin / scale
                        yy = -i * scale
                        print_on_axis(0, 0, yy, Format(yy / graphScale, ""))
                        hline(0, yy, xx, yy)
                    Next
                End If
            Case 2
                ' Here ymax is reused as the tick length, a fiftieth of the y range.
                ymax = (gymax - gymin) / 50
                previous = -1000
                For i = 1 To nrows
                    k = yrname(i)
                    tlen = hTextwidth(k)
                    yloc = i * graphScale
                    hline(yloc, 0, yloc, ymax)
                    print_on_axis(0, yloc, 0, k)
                Next
            Case Is > 10
                ymax = (gymax - gymin) / 50
                previous = -1000
                For i = 1 To nrows
                    k = yrname(i)
                    tlen = hTextwidth(k)
                    ' Row spacing is multiplied by xlabeltype-2, so a mode of 12 puts one row
                    ' every 10*graphScale units.
                    yloc = i * graphScale * (xlabeltype - 2)
                    hline(yloc, 0, yloc, ymax)
                    print_on_axis(0, yloc, 0, k)
                Next
            Case 3 ' annual
                ymax = (gymax - gymin) / 50
                previous = -1000
                ddiv = 100
                ' The step grows by one per hundred rows: 99 rows label each row, while 250 rows
                ' label every third.
                nrows2 = nrows \ ddiv + 1
                ia = 1
                ibalance = nrows
                ' LEA skips the first and last rows, and a single-row QUA graph makes the loop
                ' empty.
                If yext = "LEA" Then
                    ia = 2
                    ibalance = nrows - 1
                End If
                If yext = "QUA" Then
                    If nrows = 1 Then ibalance = 0
                End If
                For i = ia To ibalance Step nrows2
                    k = Str(i)
                    tlen = hTextwidth(k)
                    yloc = (i)
                    hline(yloc, 0, yloc, ymax)
                    ' previous marks where the last label ended, with its width converted to axis
                    ' units. A tick whose label would overlap that area stays short, and printed
                    ' labels get a double-length tick.
                    If yloc > previous Then
                        print_on_axis(0, yloc, 0, k)
                        previous = yloc + tlen / gScaleFactorx
                        hline(yloc, 0, yloc, ymax * 2)
                    End If

                Next
            Case 4 ' quarterly
                ymax = (gymax - gymin) / 50
                previous = -1000
                ddiv = 100
                nrows2 = nrows \ ddiv + 1
                ia = 1
                ibalance = nrows
                For i = ia To ibalance Step nrows2
                    k = Str(a(i, 1))
                    tlen = hTextwidth(k)
                    yloc = i
                    ' The tick is drawn scaled, and unscaleMe runs only before the text is
                    ' printed.
                    hCurrentX(yloc)
                    scaleMe()
                    hline(yloc, 0, yloc, ymax)
                    If yloc > previous Then
                        unscaleMe()
                        print_on_axis(0, yloc, 0, k)
                        previous = yloc + tlen
                        hline(yloc, 0, yloc, ymax * 2)
                    End If

                Next
            Case Is < 0
                ymax = (gymax - gymin) / 50
                previous = -1000
                ksign = 1
                kyrx = 1

                ' Larger final years use coarser steps and start at 0. For -2500 the labels are 0,
                ' 100 … 2500, and above 10000 the step becomes 1000.
                If -xlabeltype > 1000 Then
                    kyrx = 100
                    ksign = 0
                End If
                If -xlabeltype > 10000 Then kyrx = 1000
                If -xlabeltype > 100000 Then kyrx = 10000
                If -xlabeltype > 1000000 Then kyrx = 100000

                ' WAI starts one year earlier and shifts the text one unit to the right.
                If yext = "WAI" Then
                    j = 1
                Else
                    j = 0
                End If

                For kyr = ksign - j To -xlabeltype Step kyrx
                    xloc = kyr * xScale
                    k = Str(kyr)
                    tlen = hTextwidth(k)
                    yloc = kyr * xScale + j
                    hCurrentX(yloc)
                    scaleMe()
                    hline(xloc, 0, xloc, ymax)
                    ' Labels need a gap of 10 units past the previous one, except in BAL graphs,
                    ' where every label is printed.
                    If yloc > previous + 10 Or yext = "BAL" Then
                        unscaleMe()
                        print_on_axis(0, yloc, 0, k)
                        scaleMe()
                        previous = yloc + tlen
                        If yext = "FOR" And submodel = 1 And method = 6 Then
                            ' In this FOR model only years between xxmin and xxmax get a line:
                            ' full height with gridLines0 checked, otherwise a tick at yymin.
                            If kyr >= xxmin And kyr <= xxmax Then
                                If gridLines0.Checked Then
                                    hline(xloc, yymin, xloc, yymax)
                                Else
                                    hline(xloc, yymin, xloc, yymin + ymax * 2)
                                End If
                            End If
                        Else
                            hline(xloc, 0, xloc, ymax * 2)
                        End If
                    End If
                Next

        End Select

    End Sub

    Private Sub graphout_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Layout is rebuilt only once solving has started, and a repaint is flagged on every
        ' resize.
        If startSolving Then graphsetup()
        startPaint = True
    End Sub

    Private Sub graphout_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' When a resize ends in the minimized state, the form is hidden.
        If Me.WindowState = FormWindowState.Minimized Then Me.Hide()

    End Sub
End Class
