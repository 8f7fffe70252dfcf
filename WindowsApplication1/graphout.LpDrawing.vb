Imports System.Drawing.Printing
Partial Public Class graphout
    Private jalmetec() As pointapiREAL

    ''' <summary>
    ''' Adds (x,y) to cornersXY only if it is non-negative and meets every row from 1 to nEnd.
    ''' numFeasible is not reset here, so callers clear it before collecting a new set.
    ''' </summary>
    Public Sub lpCheckFeasible(x, y)
        Dim NewRHS As Single
        Dim lowerBound As Boolean
        Dim count As Integer
        Dim relRHS As Single
        Dim epsilon As Single
        Dim lpRelation As Single

        feasible = False

        If x < 0 Or y < 0 Then

        Else
            ' A relation code other than 0 to 3 leaves lowerBound False, so the point counts as
            ' infeasible.
            For count = 1 To nEnd
                NewRHS = x * a(count, 1) + y * a(count, 2)
                lowerBound = False
                relRHS = a(count, nnCols + 2)
                ' Both an absolute and a relative margin are tried, and the wider one decides.
                ' With RHS 100 they allow 100.00001 and 100.001.
                epsilon = 0.00001 ' changed for 4 decimal point accuracy in real (non-integer) pivot values 09-Mar-97.
                ' With RHS 0 the relative test becomes an exact comparison, so only this absolute
                ' margin gives slack.
                If relRHS = 0 Then epsilon = 0.002 'added for improved accuracy 01-JUL-95
                lpRelation = a(count, nnCols + 1)

                'conditions if <,<=,>,>=, exclude equality check
                'delta in inequality range
                If lpRelation = 0 Or lpRelation = 1 Then
                    If NewRHS <= relRHS + epsilon Then lowerBound = True
                    If NewRHS <= relRHS * (1 + epsilon) Then lowerBound = True ' for rule 302
                Else
                    'condition for =
                    If lpRelation = 2 Then
                        If Math.Abs(NewRHS - relRHS) <= epsilon Then lowerBound = True
                        If NewRHS >= relRHS * (1 - epsilon) And NewRHS <= relRHS * (1 + epsilon) Then lowerBound = True
                    Else
                        'condition if >= check with greater
                        If lpRelation = 3 Then
                            If NewRHS >= relRHS - epsilon Then lowerBound = True
                            If NewRHS >= relRHS * (1 - epsilon) Then lowerBound = True
                        End If
                    End If
                End If

                'end conditions if <,<=,>,>=

                If lowerBound = False Then GoTo exitThis  ' 10-Apr-2014 replace exit for causing exit do loop

        Next count 'for count = 1 To nEnd 

        feasible = True
        numFeasible = numFeasible + 1
        cornersXY(numFeasible, 1) = x
        cornersXY(numFeasible, 2) = y

exitThis:
        End If 'if x<0

    End Sub
    Private Sub lpDrawconstraint(ByVal i)
        Dim grad As Object
        Dim x10 As Object = corner(i).x1
        Dim y10 As Object = corner(i).y1
        Dim x20 As Object = corner(i).x2
        Dim y20 As Object = corner(i).y2

        If (x20 < 0) And (y20 < 0) Then
            'negative x20 and y20 normally found in Ax"<=" constraint
            grad = (y20 - y10) / (x20 - x10)
            y20 = y10 + (grad * xxmax) / lPmult
            x20 = xxmax / lPmult
        Else
            'Calculate new positive x1 or y1 if x1 and y1 in negative x,y quadrant
            If x20 < 0 Then
                ' This slope, like the one in the y10 branch, holds only when (x1,y1) is the
                ' y-axis crossing and (x2,y2) is the x-axis crossing.
                grad = y10 / -x20
                y20 = y10 + (grad * xxmax) / lPmult
                x20 = xxmax / lPmult
            Else
                If y10 < 0 Then
                    grad = -y10 / x20
                    'reverse calculation so that x1,y1 positive instead of negative
                    x10 = xxmax / lPmult
                    y10 = y20 + grad * (xxmax / lPmult - x20)
                    If y10 > yymax / lPmult Then
                        y10 = yymax / lPmult
                        x10 = x20 + (y10 - y20) / grad
                    End If
                End If
            End If
        End If
        'end x1 or y1 negative
        hDrawStyle(0)

        ' corner values are in problem units, and lPmult turns them into plot units.
        hline(x10 * lPmult, y10 * lPmult, x20 * lPmult, y20 * lPmult)

    End Sub

    Private Sub hPolygon(ByVal Number As Integer)
        Dim count As Object
        Dim holder(Number) As PointF
        scaleMe()

        If grprintnow = True Then Exit Sub  'changed 1-OCT-2001

        ReDim holder(Number - 1)

        ' howard is 1-based and the fill array is 0-based.
        For count = 1 To Number
            holder(count - 1).X = howard(count).x * lPmult
            holder(count - 1).Y = howard(count).Y * lPmult
        Next count

        Dim brush As New Drawing.SolidBrush(Drawing.Color.Aqua)

        gr.FillPolygon(brush, holder)
        brush.Dispose()

    End Sub


    Private Sub lplabelconstraint(ByVal cnstr As Integer)

        Dim count As Object
        Dim x1, y1 As Object

        For count = 1 To 2
            If count = 1 Then
                x1 = corner(cnstr).x1 * lPmult
                y1 = corner(cnstr).y1 * lPmult
            Else
                x1 = corner(cnstr).x2 * lPmult
                y1 = corner(cnstr).y2 * lPmult
            End If
            ' The origin is never labelled. Shown values are divided back into problem units.
            If y1 > 0 And x1 = 0 Then
                print_on_axis(0, x1, y1, hFrmt(y1 / lPmult))
            Else
                If x1 > 0 And y1 = 0 Then

                    print_on_axis(0, x1, y1, hFrmt(x1 / lPmult))

                End If
            End If
        Next count

    End Sub

    Public Sub lpDrawIsoprofit()
        Dim grad As Single
        Dim x2, y2 As Single
        ' xxxx holds the optimum in problem units; lPmult turns it into plot units, as xxmax and
        ' yymax are.
        Dim x1 As Single = xxxx(1) * lPmult, y1 As Single = xxxx(2) * lPmult

        hDrawStyle(2)
        ' A zero coefficient would make the slope zero or infinite, so no line is drawn.
        If a(0, 2) <> 0 And a(0, 1) <> 0 Then

            ' The line passes through the optimum (x1,y1). For 3x + 2y with optimum (2,4), grad is
            ' -1.5, and the line crosses the y-axis at 7 and the x-axis at about 4.67.
            grad = (-a(0, 1)) / a(0, 2)
            x2 = 0
            y2 = y1 - grad * (x1) 'New iso profit line
            If y2 > yymax Then
                y2 = yymax
                x2 = x1 + (y2 - y1) / grad
            End If
            hline(x1, y1, x2, y2)

            ' Slot nrows+1 of corner holds the iso-profit endpoints, so corner needs one slot past
            ' the constraints.
            corner(nrows + 1).y1 = y2
            corner(nrows + 1).x1 = 0

            x2 = x1 - y1 / grad
            y2 = 0
            If x2 > xxmax Then
                x2 = xxmax
                y2 = y1 + grad * (xxmax - x1)
            End If
            hline(x1, y1, x2, y2)

            corner(nrows + 1).x2 = x2
            corner(nrows + 1).y2 = y2

        End If

    End Sub
    Private Sub hCurrentX(ByVal value)

        If scaled = True Then unscaleMe()
        ' With gxmin 0, gxmax 10 and MeWidth 500, a value of 4 maps to pixel 200.
        currentPoint.X = (MeWidth * ((value) - gxmin)) / (gxmax - gxmin)

    End Sub
    Private Sub hCurrentY(ByVal value)

        If scaled = True Then unscaleMe()
        ' Screen y grows downward, so gymax maps to 0 and gymin maps to MeHeight.
        currentPoint.Y = (MeHeight * (gymax - (value))) / (gymax - gymin)

    End Sub

    Private Function hTextHeight(ByVal s As String) As Object
        'returns height of current font in current units
        StringSize = gr.MeasureString(s, currentFont)
        Return Math.Abs(StringSize.Height)

    End Function

    Private Function hTextwidth(ByVal s As String) As Object
        StringSize = gr.MeasureString(s, currentFont)
        Return Math.Abs(StringSize.Width)

    End Function

    Private Sub hforecolor(ByVal c As Long)
        Dim rgbCol As System.Drawing.Color

        currentPen.Dispose()
        ' c is an OLE colour. Pen and brush both take it, so lines and text match.
        rgbCol = System.Drawing.ColorTranslator.FromOle(c)

        ' A new pen starts solid and one unit wide, so the earlier dash style and width are not
        ' kept.
        currentPen = New System.Drawing.Pen(System.Drawing.Color.Black)

        currentBrush.Dispose()
        currentBrush = New Drawing.SolidBrush(System.Drawing.Color.Black)

        currentPen.Color = rgbCol
        currentBrush.Color = rgbCol

    End Sub


    Private Sub hDrawStyle(ByVal index)
        Dim oldcolor As Object

        oldcolor = currentPen.Color
        currentPen.Dispose()
        currentPen = New System.Drawing.Pen(Color.Green)
        currentPen.Width = 1

        currentPen.Color = oldcolor
        ' DashStyle 0 is Solid and any other index gives dots. The colour is kept and the width
        ' goes back to 1.
        If index = 0 Then
            currentPen.DashStyle = index
        Else
            currentPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        End If

    End Sub

    Private Sub hdrawwidth(ByVal iSize)

        Dim oldcolor As Object

        oldcolor = currentPen.Color
        currentPen.Dispose()
        ' The colour is kept and the dash style goes back to solid.
        currentPen = New System.Drawing.Pen(Color.Black, iSize)
        currentPen.Color = oldcolor

    End Sub
    Public Sub hPrint(ByVal s As String)

        If scaled = True Then unscaleMe()
        ' Text is drawn at the point set by hCurrentX and hCurrentY.
        gr.DrawString(s, currentFont, currentBrush, currentPoint)

    End Sub


End Class
