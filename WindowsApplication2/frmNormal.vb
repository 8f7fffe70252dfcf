' Computes normal-distribution probabilities and draws them on the form. A standard normal curve
' table and a cumulative table are built once at load. compute_answer looks values up in them,
' either to turn cutoffs into tail and middle probabilities or to turn a probability into cutoffs,
' and stores the z cutoffs, cutoff values and three probability strings in form fields.
' normalgraph reads those fields and paints a shaded curve with labels straight onto the form,
' using helpers that switch one shared Graphics between world units for lines and pixels for text,
' tracked by the scaled flag. The same five buttons drive either the direct form or a paged
' step-by-step mode selected by wizard_on, and the painted form can be captured with BitBlt for
' saving, copying and printing.
Imports System.Drawing.Printing
Public Class frmNormal
    ''' <summary>
    ''' Created when the form object is constructed; normalgraph disposes and replaces it on every
    ''' redraw, and every drawing helper uses whichever instance is current.
    ''' </summary>
    Dim gr As Drawing.Graphics = Me.CreateGraphics

    Dim prob_right As String
    Dim prob_left As String
    Dim prob_center As String
    ''' <summary>
    ''' Cutoff values in data units shown under the axis; compute_answer resets them to the same
    ''' ±2E+30 marker as zl and zr before filling in the sides it uses.
    ''' </summary>
    Dim valuel As Single
    Dim valuer As Single
    Dim xmean As Single
    Dim sd As Single
    Dim var As Single
    ''' <summary>
    ''' z-scores of the left and right cutoffs. ±2E+30 means that side has no cutoff: normalgraph
    ''' labels only cutoffs inside (-3.1, 3.1) and shades by comparing each curve point with both.
    ''' </summary>
    Dim zl As Single
    Dim zr As Single
    Dim startload As Integer
    ''' <summary>
    ''' Both are late-bound; Command1 takes the direct branch when wizard_on equals False, and
    ''' window_number is the current page that change_display reads.
    ''' </summary>
    Dim wizard_on, window_number As Object
    Dim temphelp As String
    Dim currentPen As New Drawing.Pen(Drawing.Color.Black)
    Dim currentFont As New Drawing.Font("Arial", 8.25, Drawing.FontStyle.Regular)
    Dim currentBrush As New Drawing.SolidBrush(Drawing.Color.Black)
    Dim currentPoint As New PointF
    Dim StringSize As SizeF = gr.MeasureString("Hello", currentFont)
    ''' <summary>
    ''' World bounds of the plot, set in normalgraph, and the form size captured by hScale;
    ''' hCurrentX and hCurrentY reuse MeWidth and Meheight, so hScale must run before them.
    ''' </summary>
    Dim gxmin, gxmax, gymin, gymax, graphScale, MeWidth, Meheight As Object
    Dim grprintnow As Boolean
    ''' <summary>
    ''' Pixels per world unit and world units per pixel; the Y factors are negative, so larger world
    ''' y is drawn higher on the form.
    ''' </summary>
    Dim gScaleFactorx, gScaleFactorY, gReScaleFactorx, gReScalefactorY As Object
    ''' <summary>
    ''' True while gr carries the world transform; only scaleMe and unscaleMe change it.
    ''' </summary>
    Dim scaled As Boolean
    Dim grSubtitle As String
    Dim printBitmap As Bitmap
    Public appPath As String
    ''' <summary>
    ''' Both arrays are indexed by 4000 + 1000·z for z from -4 to 4 in steps of 0.001: NormalHgt2
    ''' holds exp(-z²/2), which peaks at 1 at index 4000, and NormalCumtab2 holds the cumulative
    ''' probability Φ(z) rounded to four decimals.
    ''' </summary>
    Public NormalHgt2(8000) As Single
    Public NormalCumtab2(8000) As Single
    Public tableAllZeroes As Boolean
    Public Normal_mean As Single
    Public normal_stddev As Single
    Public solClranswer As Long = &HFF0000
    Public solClranswer2 As Long = &HFF00FF
    Public solClranswerbad As Long = RGB(255, 0, 0)
    ''' <summary>
    ''' Win32 pixel copy between device contexts; GetFormImage uses it with SRCCOPY, the raster
    ''' operation that copies source pixels unchanged.
    ''' </summary>
    Private Declare Auto Function BitBlt Lib "gdi32.dll" ( _
        ByVal hdcDest As System.IntPtr, ByVal nXDest As Integer, _
        ByVal nYDest As Integer, ByVal nWidth As Integer, _
        ByVal nHeight As Integer, ByVal hdcSrc As System.IntPtr, _
        ByVal nXSrc As Integer, ByVal nYSrc As Integer, _
        ByVal dwRop As Integer) As Boolean
    Private Const SRCCOPY As Integer = &HCC0020
    Public Function rightx(ByVal myString As String, ByVal myLength As Integer)
        Return Microsoft.VisualBasic.Right(myString, myLength)
    End Function

    Function sqr(ByVal x As Single)
        Return (Math.Sqrt(x))
    End Function

    ''' <summary>
    ''' colorx is an OLE/Win32 color such as the value RGB returns, converted with
    ''' ColorTranslator.FromOle for every row of the column.
    ''' </summary>
    Sub ssColumnBackColor(ByVal x As DataGridView, ByVal col As Integer, ByVal colorx As Long)
        Dim i As Integer
        For i = 0 To x.RowCount - 1
            x.Item(col, i).Style.BackColor = ColorTranslator.FromOle(colorx)
        Next

    End Sub

    ''' <summary>
    ''' Scales a proportion to a percent string, so 0.5 becomes "50%".
    ''' </summary>
    Function probform(ByVal x) As String
        Return (hFrmt(100 * x)) + "%"
    End Function

    ''' <summary>
    ''' Str puts a leading space before non-negative numbers and always uses a period for decimals;
    ''' Trim removes the space.
    ''' </summary>
    Function hFrmt(ByVal xx As Single) As String
        On Error Resume Next
        Return (Trim(Str(xx)))
    End Function
    ''' <summary>
    ''' Draws in world coordinates. The pen width is gReScaleFactorx world units, which the
    ''' transform maps back to about one pixel across, so strokes stay thin at any plot scale. If a
    ''' text helper has dropped the transform, scaleMe restores it first.
    ''' </summary>
    Private Sub hline(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        Dim newLine As Drawing.Pen = New Drawing.Pen(currentPen.Color, gReScaleFactorx)
        newLine.DashStyle = currentPen.DashStyle

        If scaled = False Then
            scaleMe()
        End If
        gr.DrawLine(newLine, x1, y1, x2, y2)
        newLine.Dispose()
    End Sub
    Private Sub scaleMe()
        ' GDI+ prepends each new transform, so points are translated first and scaled second: (x,
        ' y) lands at ((x - gxmin)·sx, (y - gymax)·sy). With a negative sy, y = gymax maps to
        ' pixel row 0 and y = gymin to the bottom edge.
        If scaled = False Then
            gr.ScaleTransform(gScaleFactorx, gScaleFactorY)
            gr.TranslateTransform(-gxmin, -gymax)
            scaled = True
        End If
    End Sub
    ''' <summary>
    ''' Reads the current form size, so a resize takes effect at the next normalgraph. Example: a
    ''' 700 by 400 form with x from -350 to 350 and y from -30 to 170 gives sx = 1 and sy = 400 /
    ''' -200 = -2, so world (0, 0) lands at pixel (350, 340). The inverse factors serve the pen
    ''' width.
    ''' </summary>
    Private Sub hScale()
        MeWidth = Me.Width
        Meheight = Me.Height
        gScaleFactorx = MeWidth / (gxmax - gxmin)
        gScaleFactorY = Meheight / (gymin - gymax)
        scaleMe()
        gReScaleFactorx = (gxmax - gxmin) / MeWidth
        gReScalefactorY = (gymin - gymax) / Me.Height
    End Sub
    ''' <summary>
    ''' Measures with the current gr and overwrites the shared StringSize; normalgraph uses these
    ''' results to centre or right-align labels.
    ''' </summary>
    Private Function hTextHeight(ByVal s As String)
        StringSize = gr.MeasureString(s, currentFont)
        hTextHeight = Math.Abs(StringSize.Height)
    End Function
    Private Function hTextwidth(ByVal s As String)
        StringSize = gr.MeasureString(s, currentFont)
        hTextwidth = Math.Abs(StringSize.Width)
    End Function

    ''' <summary>
    ''' Text is drawn with no transform, so the font is neither scaled nor flipped by the negative y
    ''' factor. currentPoint must already be in pixels, set through hCurrentX and hCurrentY, and it
    ''' anchors the string's top-left corner.
    ''' </summary>
    Sub hPrint(ByVal s As String)
        If scaled = True Then
            unscaleMe()
        End If

        gr.DrawString(s, currentFont, currentBrush, currentPoint)
    End Sub

    ''' <summary>
    ''' Replaces both pen and brush with new ones in the given OLE color. The new pen is solid, so a
    ''' dash style set by hDrawStyle is lost, and normalgraph sets the color before the dash style
    ''' for that reason.
    ''' </summary>
    Private Sub hforecolor(ByVal c As Long)
        Dim newColor As Drawing.Color
        currentPen.Dispose()
        newColor = ColorTranslator.FromOle(c)
        currentPen = New Pen(Color.Black)
        currentBrush.Dispose()
        currentBrush = New SolidBrush(Color.Black)
        currentPen.Color = newColor
        currentBrush.Color = newColor

    End Sub
    ''' <summary>
    ''' ResetTransform clears the whole world mapping; scaleMe rebuilds it from the stored factors
    ''' the next time a line is drawn.
    ''' </summary>
    Private Sub unscaleMe()
        If scaled = True Then
            gr.ResetTransform()
            scaled = False
        End If

    End Sub
    Private Sub hCurrentY(ByVal value)
        ' Set the current y coordinate for printing, with scaling undone (the y coordinate of the current point is not translated as a result)
        If scaled = True Then
            unscaleMe()
        End If

        ' Same mapping as the transform, done by hand: y = gymax gives 0 and y = gymin gives
        ' Meheight. With normalgraph's bounds, y = 0 lands at 170/200 = 0.85 of Meheight.
        currentPoint.Y = (Meheight * (gymax - value)) / (gymax - gymin)
    End Sub
    ''' <summary>
    ''' One handler serves five buttons. The last character of the sender's name is the index passed
    ''' to Command1, so command10 to command14 map to 0 to 4, and renaming a button changes its
    ''' action.
    ''' </summary>
    Private Sub command10_Click(sender As Object, e As EventArgs) Handles command10.Click, Command11.Click, command14.Click, command13.Click, command12.Click
        Dim oCommand As Double = Val(rightx(sender.name, 1))
        Call Command1(oCommand)
        ' Column 0 holds the z row labels and is greyed after every click.
        ssColumnBackColor(nTable32, 0, RGB(224, 224, 224))
        ' This runs after Command1, so it decides the table's final visibility for every button:
        ' only Table shows it, and only when it has switched to the table.
        nTable32.Visible = False
        Select Case LCase(sender.name)
            Case "command13"
                nTable32.Visible = (command13.Text = "&Data Entry")
        End Select

    End Sub

    ''' <summary>
    ''' In the direct mode, index 0 toggles compute and edit through uncompute, 1 closes, 2 opens
    ''' help, 3 toggles the z table and 4 shows a message. In the step-by-step mode, 0 and 3 move
    ''' back and forward a page, 1 closes, and the page is then rebuilt by change_display.
    ''' </summary>
    Private Sub Command1(ByVal Index As Integer)
        Dim tvalue As Object
        Dim nRow As Object
        Dim column2 As Object
        If wizard_on = False Then
            Label2.Visible = False
            If Index = 1 Then
                'close
                PanelParameters.Visible = False
                Call uncompute()
                Me.Hide()
            ElseIf Index = 2 Then
                Dim mydir As String
                mydir = appPath + "\pomqmv5.chm"
                ' Opens the compiled help file in appPath at a fixed topic id.
                Help.ShowHelp(Me, mydir, HelpNavigator.TopicId, "1490")
            ElseIf Index = 4 Then
                MsgBox("Print has not been implemented yet")
            ElseIf Index = 0 Then
                ' Clearing first wipes the old graph when returning to editing; when uncompute
                ' computes instead, normalgraph repaints everything.
                gr.Clear(Drawing.Color.Bisque)
                Call uncompute()
            ElseIf Index = 3 Then
                ' Switching to the table sets command10 to "&Compute", which also makes the Paint
                ' handler skip the graph while the table fills the form.
                If command13.Text = "&Table" Then
                    command13.Text = "&Data Entry"
                    command10.Text = "&Compute"
                    nTable32.RowCount = 40
                    nTable32.ColumnCount = 11
                    nTable32.Dock = DockStyle.Fill
                    ' Row r covers z = r/10, and grid column c + 1 adds c/100, read from index
                    ' 4000 + 100r + 10c. Row 19 with c = 6 reads index 5960, the cumulative
                    ' probability at z = 1.96. The last cell reads index 7990, which is inside the
                    ' table.
                    For nRow = 0 To 39
                        nTable32.Item(0, nRow).Value = nRow * 0.1
                        For column2 = 0 To 9
                            tvalue = (4000 + nRow * 100 + column2 * 10)

                            ' A failed cell assignment is ignored, and the cell keeps whatever it
                            ' held.
                            Try
                                nTable32.Item(column2 + 1, nRow).Value() = NormalCumtab2(tvalue)
                            Catch
                            End Try
                        Next
                    Next nRow

                    nTable32.Visible = True
                    PanelParameters.Visible = False

                    ' Compute is disabled while the table is shown, so no graph is drawn under it.
                    command10.Enabled = False
                    command14.Enabled = True

                Else
                    command13.Text = "&Table"
                    nTable32.Visible = False
                    PanelParameters.Visible = True
                    command10.Enabled = True
                    command14.Enabled = False
                End If

            End If

            '###############################################################################
            ' Stuff for the Wizard

        ElseIf wizard_on = True Then
            Select Case Index
                Case 0
                    'Back up on the wizard
                    window_number = window_number - 1
                    If window_number = 1 Then
                        command10.Enabled = False
                    End If

                Case 3
                    'The next button
                    If window_number = 2 Then
                        ' Make sure that sd is >0
                        If spread0.Checked = True Then
                            sd = Val(text11.Text)
                            If sd <= 0 Then
                                MsgBox("The standard deviation must be strictly greater than 0")
                                Exit Sub
                            End If
                            text12.Text = Str(sd * sd)
                        Else
                            var = Val(text12.Text)
                            If var <= 0 Then
                                MsgBox("The variance must be strictly greater than 0")
                                Exit Sub
                            End If
                            sd = sqr(var)
                            text11.Text = Str(sd)
                        End If

                    End If
                    window_number = window_number + 1
                    command10.Enabled = True


                Case 4

                Case 2

                Case 1
                    PanelParameters.Visible = False
                    Call uncompute()
                    Me.Hide()
                    Exit Sub
            End Select

            ' Reached after every index except Close, which exits first, so Back and Next redraw
            ' the page they moved to.
            Call change_display()

        End If

    End Sub
    ''' <summary>
    ''' Shows the frame and instructions for window_number: page 1 the problem type, 2 the mean and
    ''' spread, 3 the tails, and 4 either the probability or the cutoff inputs, chosen by Compute1
    ''' and Tail2. Pages 5 and 6 leave the step-by-step mode and restore the normal captions; only
    ''' page 5 computes.
    ''' </summary>
    Private Sub change_display()
        Dim message As String
        ' All four frames are hidden first, so only the current page's frame is left showing.
        frame3d11.Visible = False
        frame3d12.Visible = False
        frame3d13.Visible = False
        frame3d15.Visible = False
        Select Case window_number
            Case 1
                command10.Text = "<- &Back"
                command10.Enabled = False
                command13.Text = "&Next ->"
                command12.Text = "&End"
                Label5.Visible = True
                message = "There are two manners in which the calculations can be performed."
                message = message & vbCr & vbCr & "1. You can specify a percentage and have the program compute the cutoff points. For example you can compute a 95% confidence interval or find the value that yields 1% in the tail."
                message = message & vbCr & vbCr & " 2. Given cutoff points you can find the probability to the left or right or between the points. For example, find the probability between 10 and 15 for a distribution with a mean of 16 and a standard deviation of 3"
                Label5.Top = 100
                Label5.Left = frame3d11.Left + frame3d11.Width + 100
                Label5.Width = PanelParameters.Width - Label5.Left - 100
                frame3d11.Visible = True
            Case 2
                message = "Enter the mean." & vbCr & vbCr & " In addition you must enter either the standard deviation or the variance (but not both)."
                Label5.Top = 100
                Label5.Left = 100
                Label5.Width = frame3d12.Left - 100
                frame3d12.Visible = True
            Case 3
                message = "Calculations can be based on either one tail or two tail."
                Label5.Top = 100
                Label5.Left = 100
                frame3d13.Visible = True
            Case 4
                If Compute1.Checked = True Then
                    If Tail2.Checked = True Then
                        message = "Enter the desired probability (say, p) for the middle. The program will place the probability (1-p)/2 in each tail."
                    Else
                        message = "Enter the desired probability for the tail."
                    End If
                    frame3d15.Visible = True
                    frame3d15.Enabled = True
                    Label5.Top = 100
                    Label5.Left = 100
                Else
                    If Tail2.Checked = True Then
                        message = "Enter the two cutoff values. The program will compute the probability on the left, in the middle and on the right."
                    Else
                        message = "Enter the cutoff value. The program will compute the probability on the left of the cutoff value and on the right of this value."
                    End If
                    frame3d14.Visible = True
                    frame3d14.Enabled = True
                    ' xmean is kept current by text10_TextChanged, so the mean typed on page 2
                    ' appears here.
                    message = message + vbCr + "(Mean =" + Str(xmean) + ")"
                    Label5.Top = 100
                    Label5.Left = 100
                End If
            Case 5, 6
                wizard_on = False
                command10.Enabled = True
                Command11.Enabled = True
                command12.Enabled = True
                command13.Enabled = True
                command10.Text = "&Compute"
                command13.Text = "&Table"
                command12.Text = "&Help"
                Label5.Visible = False
                frame3d11.Visible = True
                frame3d12.Visible = True
                frame3d13.Visible = True
                frame3d14.Visible = True
                frame3d15.Visible = True
                If window_number = 5 Then
                    Call compute_pushed()
                End If
        End Select
        Label5.Text = message
    End Sub
    ''' <summary>
    ''' Both input frames are re-enabled before computing; uncompute disables the one for the unused
    ''' mode the next time the panel opens.
    ''' </summary>
    Private Sub compute_pushed()
        PanelParameters.Visible = False
        frame3d14.Enabled = True
        frame3d15.Enabled = True
        Call compute_answer()
        Label5.Text = "Press the Edit Data button to enter new data."
        Label5.Visible = True

        command14.Enabled = True
    End Sub
    ''' <summary>
    ''' The graph is painted straight onto the form, so any repaint erases it and this handler
    ''' redraws it. While command10 reads "&amp;Compute", the form is in edit or table mode and
    ''' nothing is drawn. Load also calls this handler directly.
    ''' </summary>
    Private Sub frmNormal_Paint() Handles Me.Paint
        If Me.WindowState <> FormWindowState.Minimized Then
            If command10.Text = "&Compute" Then Exit Sub
            Call normalgraph()
        End If
    End Sub

    Public Function leftx(ByVal myString As String, ByVal myLength As Integer)
        Return Microsoft.VisualBasic.Left(myString, myLength)
    End Function
    ''' <summary>
    ''' Resets the grid to an empty nRows by nCols shape; the selection mode is switched before the
    ''' columns are cleared, and errors from clearing are ignored.
    ''' </summary>
    Public Sub ssCreate(ByVal DGV As DataGridView, ByVal nRows As Integer, ByVal nCols As Integer)
        DGV.CancelEdit()

        Try
            DGV.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            DGV.Rows.Clear()
            DGV.Columns.Clear()
        Catch

        End Try

        DGV.RowCount = nRows
        DGV.ColumnCount = nCols
    End Sub
    ''' <summary>
    ''' Fills both tables by trapezoid integration of exp(-x²/2) from 0 to 4 in steps of 0.001,
    ''' mirrored for negative z. The running area divided by √(2π), plus 0.5, gives Φ(x). At x = 0
    ''' the first trapezoid pairs 1 with the starting value 0 and adds 0.0005/√(2π) ≈ 0.0002, which
    ''' the correction cancels, so index 4000 holds 0.5.
    ''' </summary>
    Sub computeNormaldist()
        Dim temp
        Dim innert
        Dim temp2
        Dim sum As Object = 0
        Dim val1 As Object = 0.001

        Dim t
        Dim x
        Dim c As Integer

        For x = 0 To 4 Step val1
            temp = sum
            sum = Math.Exp(-x ^ 2 / 2)

            ' x advances by a floating 0.001 step, so the Integer conversion rounds c to the
            ' nearest whole index; both mirrored indexes stay within 0 to 8000.
            c = 1000 * x
            NormalHgt2(c + 4000) = sum
            NormalHgt2(-c + 4000) = sum

            innert = (val1 * (sum + temp)) / 2
            temp2 = temp2 + innert

            t = temp2 / sqr(2 * Math.PI) - 0.0002 '.0002 correction is done because of numerical approximation errors.

            t = Int((t + 0.5) * 10000 + 0.5)
            t = t / 10000
            NormalCumtab2(c + 4000) = t
            NormalCumtab2(-c + 4000) = 1 - t

        Next x

    End Sub
    ''' <summary>
    ''' Sets zl, zr, valuel, valuer and the three probability strings, then calls normalgraph.
    ''' Cutoff mode turns z into the table index 1000·z + 4000 and reads Φ there. Probability mode
    ''' searches the table for the z whose Φ reaches the target.
    ''' </summary>
    Private Sub compute_answer()
        Dim xl, xr, prob, pl, pr, nleft, nright, rv2, a
        Dim i As Integer

        Label5.Text = "Computing"
        xmean = Val(text10.Text)
        Normal_mean = xmean
        command10.Text = "&Edit data"

        PanelParameters.Enabled = False
        ' Both sides start with no cutoff, and each branch below overwrites only the sides it
        ' uses.
        zl = -2.0E+30 'zend
        valuel = zl
        zr = 2.0E+30 'zend
        valuer = zr


        If spread0.Checked = True Then

            sd = Val(text11.Text)
            If sd <= 0 Then
                MsgBox("The standard deviation must be strictly greater than 0")
                Call uncompute()
                Exit Sub
            End If
            ' Writing the derived variance raises text12_TextChanged, which checks spread1;
            ' writing text11 further down likewise checks spread0.
            text12.Text = Str(sd * sd)
        Else
            var = Val(text12.Text)
            If var <= 0 Then
                MsgBox("The variance must be strictly greater than 0")
                Exit Sub
            End If
            sd = sqr(var)
            text11.Text = Str(sd)
        End If
        normal_stddev = sd

        prob_center = ""
        If Compute0.Checked = True Then
            If tail1.Checked = True Then
                xr = Val(text14.Text)
                ' A single cutoff above the mean becomes a right cutoff, and one at or below the
                ' mean becomes a left cutoff; the tail beyond it is drawn pink. Example: mean 16,
                ' sd 3 and cutoff 19 give z = 1 and index 5000, where Φ ≈ 0.8413, so 15.87% is
                ' shown on the right.
                If xr > xmean Then
                    valuer = Val(text14.Text)
                    rv2 = (xr - xmean) / sd

                    zr = rv2
                    nright = (1000 * rv2) + 4000
                    ' The index is fractional and is rounded when the array is read. Indexes
                    ' outside 0 to 8000 are clamped to probability 0 or 1 instead of being looked
                    ' up.
                    If nright < 0 Then
                        prob = 0
                    Else
                        If nright > 8000 Then
                            prob = 1
                        Else
                            prob = NormalCumtab2(nright)
                        End If
                    End If
                    ' prob_center holds the area on the mean's side of the cutoff, which
                    ' normalgraph prints mid-curve.
                    prob_right = probform(1 - prob)
                    prob_left = ""
                    prob_center = probform(prob)
                Else
                    valuel = Val(text14.Text)
                    rv2 = (xr - xmean) / sd
                    zl = rv2
                    nleft = (1000 * rv2) + 4000
                    If nleft < 0 Then
                        prob = 0
                    Else
                        If nleft > 8000 Then
                            prob = 1
                        Else
                            prob = NormalCumtab2(nleft)
                        End If
                    End If
                    prob_right = ""
                    prob_left = probform(prob)
                    prob_center = probform(1 - prob)
                End If
            Else
                xl = Val(Text13.Text)
                xr = Val(text14.Text)
                ' Reorders the cutoffs so that xl is the smaller one.
                If xl > xr Then
                    MsgBox("Left cutoff is less than right cutoff. They will be switched.")
                    xl = Val(text14.Text)
                    xr = Val(Text13.Text)
                End If
                valuel = xl
                rv2 = (xl - xmean) / sd
                zl = (rv2)
                ' Here the index is kept relative to 4000 and clamped at ±4000 before the offset
                ' is added. Example: mean 16, sd 3 and cutoffs 10 and 15 give z = -2 and z ≈
                ' -0.333, where Φ ≈ 0.0228 and ≈ 0.3696, so the middle is about 34.68%.
                nleft = (1000 * rv2)
                If nleft < -4000 Then
                    pl = 0
                Else
                    If nleft > 4000 Then
                        pl = 1
                    Else
                        pl = NormalCumtab2(nleft + 4000)
                    End If
                End If
                a = pl
                prob_left = probform(pl)
                valuer = xr
                rv2 = (xr - xmean) / sd
                zr = (rv2)
                nright = (1000 * rv2)
                If nright < -4000 Then
                    pr = 0
                Else
                    If nright > 4000 Then
                        pr = 1
                    Else
                        pr = NormalCumtab2(nright + 4000)
                    End If
                End If

                ' The middle is what remains after both tails: 1 minus the right area minus the
                ' left area, with a holding the left area.
                prob = 1 - pr
                prob_right = probform(prob)
                prob_center = probform(1 - prob - a)

            End If

        Else 'so compute1.checked = True
            ' Probability mode takes its target from hScroll1's value, which the percentage
            ' buttons set.
            pl = hScroll1.Value
            If tail1.Checked = True Then
                prob = pl
                i = 1
                ' Linear search for the first index whose Φ reaches prob. Φ at i - 1 is still
                ' below prob, so the two entries differ and the interpolation below cannot divide
                ' by zero. Example: 0.95 stops at index 5645, giving z ≈ 1.645 plus the
                ' interpolated fraction of a 0.001 step.
                While NormalCumtab2(i) < prob
                    i = i + 1
                End While

                nleft = (prob - NormalCumtab2(i - 1)) / (NormalCumtab2(i) - NormalCumtab2(i - 1))
                rv2 = (i - 1 - 4000) / 1000 + (nleft * 0.001)

                valuer = xmean + (sd * rv2)
                zr = rv2

                prob_left = probform(pl)
                prob_right = probform(1 - pl)
                ' A probability below 0.5 gives a negative z. The cutoff then moves to the left
                ' side, so its label and shading follow the left tail, and the right side becomes
                ' the no-cutoff marker.
                If zr < 0 Then
                    zl = rv2
                    zr = 2.0E+30 'zend
                    valuel = valuer

                    valuer = 2.0E+30 'zend
                End If

                ' The middle label shows the larger of the two areas.
                If prob > 0.5 Then
                    prob_center = probform(pl)
                Else
                    prob_center = probform(1 - pl)
                End If

            Else 'two tailed
                ' Each tail gets half of the remainder, found by searching from z = -3.999 in
                ' whole 0.001 steps with no interpolation; the right cutoff mirrors the left.
                ' Example: 0.95 gives tails of 0.025 and z = -1.96, so mean 16 and sd 3 give
                ' cutoffs of 10.12 and 21.88.
                prob = (1 - pl) / 2
                i = -3999
                While NormalCumtab2(i + 4000) < prob
                    i = i + 1
                End While

                rv2 = i / 1000

                valuel = xmean + (sd * rv2)
                valuer = xmean - (sd * rv2)

                zl = rv2
                zr = -rv2
                prob_left = probform(((1 - pl) / 2))
                prob_right = prob_left


                prob_center = probform(pl)
            End If

        End If

        Call normalgraph()

    End Sub
    ''' <summary>
    ''' Paints the stored result: shading strokes under the curve, the axis, a dotted line at the
    ''' mean, the cutoff values, the probability labels and a subtitle in Label2. Lines use world
    ''' units, where x = 100·z and the peak of the curve is 100 high; text positions are converted
    ''' to pixels by hand.
    ''' </summary>
    Private Sub normalgraph()
        Dim bump
        PanelParameters.Visible = False
        nTable32.Visible = False
        ' A fresh Graphics has no transform, while scaleMe trusts the scaled flag. The flag is
        ' False here because each redraw ends with text calls, which unscale.
        gr.Dispose()
        gr = Me.CreateGraphics()
        gr.Clear(Drawing.Color.Bisque)


        graphScale = 100
        hDrawStyle(0)

        ' x from -350 to 350 covers z from -3.5 to 3.5, and y from -30 to 170 leaves room below
        ' the axis for value labels and above the peak for probability labels.
        gxmax = 3.5 * graphScale
        gxmin = -3.5 * graphScale
        gymax = 1.7 * graphScale
        gymin = -0.3 * graphScale
        hScale()

        ' bump is the gap, in thousandths of z, between shading strokes.
        If grprintnow = True Then
            bump = 2
        Else
            bump = 5
        End If

        Dim txth As Object
        Dim TXTW As Object
        Dim S As String
        Dim fstep As Integer
        ' Each stroke runs from the axis at z = fstep/1000 up to the curve one step further on, so
        ' together the strokes fill the area under the curve; they are pink outside zl..zr and
        ' green inside it. Example: fstep = 1000 draws from (100, 0) to (100.5, about 60.4).
        For fstep = -3000 To 2990 Step bump
            If grprintnow = False Then
                If (fstep / 1000) < zl Then
                    hforecolor(RGB(255, 153, 153))
                ElseIf (fstep / 1000) > zr Then
                    hforecolor(RGB(255, 153, 153))
                Else
                    hforecolor(RGB(153, 255, 153))
                End If
                hline(fstep / 10, 0, (fstep + bump) / 10, 100 * NormalHgt2(4000 + fstep + bump))
            End If

        Next 'fstep
        '##################################################################

        hforecolor(0)        'Black
        hline(-3.5 * graphScale, 0 * graphScale, 3.5 * graphScale, 0 * graphScale)
        ' The dotted style must come after hforecolor, which would otherwise reset the pen to
        ' solid.
        hDrawStyle(2)
        hline(0 * graphScale, 0 * graphScale, 0 * graphScale, 1 * graphScale)
        S = Str(xmean)
        TXTW = hTextwidth(S)
        txth = hTextHeight(S)
        ' With y at the axis, the text's top edge sits on the axis, so the label appears just
        ' below it; half the measured width is subtracted to centre it.
        hCurrentY(0)
        hCurrentX(-TXTW / 2)
        hPrint(hFrmt(xmean))


        ' write the left endpoint if it is between -3.1 and 3.1
        If zl > -3.1 And zl < 3.1 Then
            ' The cutoff value is centred under its point on the axis. The tail probability is
            ' raised three text heights above the curve at the cutoff and right-aligned to end
            ' there, so it sits over the left tail.
            S = Format(valuel, "####.####")
            TXTW = hTextwidth(S)

            hCurrentY(0)
            hCurrentX(zl * graphScale)
            currentPoint.X = currentPoint.X - TXTW / 2
            hPrint(S)
            S = prob_left
            hCurrentY(100 * NormalHgt2(4000 + zl * 1000))
            currentPoint.Y = currentPoint.Y - 3 * txth
            TXTW = hTextwidth(S)

            hCurrentX(zl * graphScale)
            currentPoint.X = currentPoint.X - TXTW

            hPrint(S)
        End If


        ' The ±2E+30 marker fails this range test, so a side with no cutoff gets no labels. The
        ' right probability starts at the cutoff and runs to the right, over the right tail.
        If zr > -3.1 And zr < 3.1 Then
            txth = hTextHeight("Q")

            S = Format(valuer, "####.####")
            TXTW = hTextwidth(S)
            hCurrentY(0)
            hCurrentX(zr * graphScale)
            currentPoint.X = currentPoint.X - TXTW / 2
            hPrint(S)
            S = prob_right
            hCurrentY(100 * NormalHgt2(4000 + zr * 1000))
            currentPoint.Y = currentPoint.Y - 3 * txth
            TXTW = hTextwidth(S)
            hCurrentX(zr * graphScale)
            hPrint(S)

        End If
        ' The middle label is centred at mid-height between the visible ends, taking z = -3 as the
        ' left end when there is no left cutoff and z = 3 as the right end when there is no right
        ' one. Example: no left cutoff and zr = 1 put it at z = -1.
        If prob_center <> "" Then
            S = prob_center
            hCurrentY(0.5 * graphScale)
            TXTW = hTextwidth(S)
            If zl < -3.1 And zr < 3.1 Then
                hCurrentX((-3 + zr) * graphScale / 2)
                currentPoint.X = currentPoint.X - TXTW / 2
            ElseIf zr > 3.1 And zl > -3.1 Then
                hCurrentX((3 + zl) * graphScale / 2)
                currentPoint.X = currentPoint.X - TXTW / 2
            ElseIf zl > -3.1 And zr < 3.1 Then
                hCurrentX((zl + zr) * graphScale / 2)
                currentPoint.X = currentPoint.X - TXTW / 2

            End If

            hPrint(S)

        End If
        S = "Given: Mean =" + hFrmt(xmean)
        On Error Resume Next
        S = S + ": Standard deviation = " + hFrmt(sd) + ": (Variance =" + hFrmt(sd * sd) + ")"
        ' grSubtitle keeps the same text that Label2 shows.
        grSubtitle = S
        Label2.Text = S
        Label2.Visible = True

    End Sub


    ''' <summary>
    ''' Uses the panel's visibility as the state. A hidden panel means a result is showing, so the
    ''' panel returns for editing, command10 reads "&amp;Compute", and the frame of the inactive
    ''' mode is disabled. A visible panel means Compute was pressed, so compute_pushed runs.
    ''' </summary>
    Private Sub uncompute()
        If PanelParameters.Visible = False Then
            PanelParameters.Visible = True
            PanelParameters.Enabled = True
            command10.Text = "&Compute"
            If Compute1.Checked = True Then
                frame3d14.Enabled = False
            Else
                frame3d15.Enabled = False
            End If
            command14.Enabled = False
        Else
            compute_pushed()
        End If
    End Sub


    Private Sub hCurrentX(ByVal value)
        If scaled = True Then
            unscaleMe()
        End If

        ' Mirrors hCurrentY for x: gxmin maps to pixel 0 and gxmax to MeWidth, so x = 100 (z = 1)
        ' on a 700-pixel-wide form lands at 450.
        currentPoint.X = (MeWidth * (value - gxmin)) / (gxmax - gxmin)
    End Sub

    ''' <summary>
    ''' Replaces the pen but keeps its color: index 0 gives a solid line, since DashStyle 0 is
    ''' Solid, and any other index gives a dotted one.
    ''' </summary>
    Private Sub hDrawStyle(ByVal index)
        Dim cColor As Object = currentPen.Color
        currentPen.Dispose()
        currentPen = New Pen(Color.Green)
        currentPen.Width = 1
        currentPen.Color = cColor
        If index = 0 Then
            currentPen.DashStyle = index
        Else
            currentPen.DashStyle = Drawing2D.DashStyle.Dot
        End If
    End Sub

    ''' <summary>
    ''' Each activation copies the public mean and standard deviation, which compute_answer stores,
    ''' back into the boxes when they are positive, then recomputes the dependent spread box. The
    ''' assignments raise the TextChanged handlers, which check spread0 or spread1.
    ''' </summary>
    Private Sub frmNormal_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If Str(Normal_mean) > 0 Then
            text10.Text = Str(Normal_mean)
        End If
        If normal_stddev > 0 Then
            text11.Text = Str(normal_stddev)
        End If
        If spread0.Checked = True Then
            text12.Text = Str(Val(text11.Text) * Val(text11.Text))
        ElseIf spread1.Checked = True Then
            text11.Text = Str(sqr(Val(text12.Text)))
        End If
    End Sub

    Private Sub frmNormal_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        ' sender is the form, so the menu opens at the form's screen position, as it does for a
        ' right click.
        ContextMenuStrip1.Show(sender.location)
    End Sub

    Private Sub frmNormal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frame3d14.Visible = False
        ' The tables must be filled before anything reads them. The grid is shaped 40 by 11 to
        ' match the table layout, and column c is headed ".0" followed by c - 1, the second
        ' decimal of z.
        computeNormaldist()
        ssCreate(nTable32, 40, 11)
        nTable32.Columns(0).HeaderText = "  "
        Dim headercolum
        For headercolum = 1 To 10
            nTable32.Columns.Item(headercolum).headertext = ".0" + Trim(Str(headercolum - 1))
        Next
        Label5.Text = "Click on the happy face for step by step instructions."


        startload = -1
        Call frmNormal_Paint()
        ' Centres the form on the primary screen's working area.
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        If command13.Text = "&Table" Then
            nTable32.Visible = False
        End If

        If Normal_mean > 0 Then
            text10.Text = Str(Normal_mean)
        End If
        If normal_stddev > 0 Then
            text11.Text = Str(normal_stddev)
        End If
        ' Derives the variance box from the standard deviation box, which raises
        ' text12_TextChanged.
        text12.Text = Str(Val(text11.Text) * Val(text11.Text))

        Command11.Text = "&Close"
        Label5.Text = "Select the type of problem; enter the mean and standard deviation; select the number of tails. Enter either the cutoff(s) or the probability in the center for 2-tailed problems or the probability to the LEFT of the cutoff for one tailed problems"


        Dim [cstr] As String = ""
        Dim strlen As Object
        Dim commapos As Object
        Dim fieldvalue As String
        Dim fieldvalue2 As String
        If [cstr] = "" Then
            Exit Sub
        End If
        strlen = Len([cstr])
        commapos = InStr([cstr], ",")
        If commapos = 0 Then
            text10.Text = Str(Val([cstr]))
            Exit Sub
        End If
        fieldvalue = leftx([cstr], commapos)
        fieldvalue2 = rightx([cstr], strlen - commapos - 1)

        text10.Text = Str(Val(fieldvalue))
        text11.Text = Str(Val(fieldvalue2))


    End Sub

    Private Sub text10_TextChanged(sender As Object, e As EventArgs) Handles text10.TextChanged
        ' Keeps xmean in step with the mean box as it is typed, so the page 4 message shows the
        ' current mean; compute_answer reads the box again before computing.
        xmean = Val(sender.Text)


    End Sub

    Private Sub Compute0_Click(sender As Object, e As EventArgs) Handles Compute0.Click
        ' Cutoff mode enables the cutoff inputs and disables the probability ones; in step-by-step
        ' mode frame3d14 stays disabled until change_display enables it on page 4. The tail
        ' options are relabelled as cutoff counts.
        frame3d15.Enabled = False
        If Not wizard_on Then frame3d14.Enabled = True
        hScroll1.Enabled = False
        label12.Enabled = True
        Text13.Enabled = True
        text14.Enabled = True
        frame3d13.Text = "Number of cutoffs"
        tail1.Text = "1 cutoff"
        Tail2.Text = "2 cutoffs"
    End Sub

    Private Sub Compute1_Click(sender As Object, e As EventArgs) Handles Compute1.Click
        ' Probability mode, the mirror image of Compute0_Click.
        If Not wizard_on Then frame3d15.Enabled = True
        frame3d14.Enabled = False
        hScroll1.Enabled = True
        label12.Enabled = False
        Text13.Enabled = False
        text14.Enabled = False
        frame3d13.Text = "Tail"
        tail1.Text = "One-tailed"
        Tail2.Text = "Two-tailed"
    End Sub

    Private Sub instruction_panel_Paint(sender As Object, e As PaintEventArgs) Handles instruction_panel.Paint

    End Sub

    Private Sub tail1_CheckedChanged(sender As Object, e As EventArgs) Handles tail1.CheckedChanged
        ' One cutoff uses only text14; in probability mode the value is the cumulative area to the
        ' left of the cutoff.
        label11.Visible = False
        Text13.Visible = False
        label12.Visible = True
        label12.Text = "Cutoff"
        frame3d15.Text = "Cumulative probability to the LEFT of the cutoff"
    End Sub

    Private Sub Tail2_CheckedChanged(sender As Object, e As EventArgs) Handles Tail2.CheckedChanged
        ' Two cutoffs use Text13 as the left one and text14 as the right one; in probability mode
        ' the value is the middle area.
        label11.Visible = True
        Text13.Visible = True
        label12.Text = "Right"
        frame3d15.Text = "Probability between the tails"
    End Sub

    Private Sub SaveAsBMP_Click(sender As Object, e As EventArgs) Handles SaveAsBMP.Click
        ' Captures what is on screen now and saves it as a BMP if the dialog is confirmed; the
        ' bitmap is disposed either way.
        Dim formImage As Bitmap = Me.GetFormImage
        Me.SaveFileDialog1.Filter = "bmp|*.bmp"
        If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim newfilename As String
            newfilename = Me.SaveFileDialog1.FileName
            formImage.Save(newfilename, System.Drawing.Imaging.ImageFormat.Bmp)
        End If
        formImage.Dispose()
    End Sub


    ''' <summary>
    ''' Copies the client area's on-screen pixels into a bitmap of the same size, so anything
    ''' covering the form is captured as well. Each HDC from GetHdc is released before its Graphics
    ''' is disposed, because a Graphics cannot be used while its HDC is held.
    ''' </summary>
    Private Function GetFormImage() As Bitmap
        Dim formBitmap As Bitmap
        Dim bitmapGraphics As Graphics
        Dim hdcBitmap As System.IntPtr
        Dim graphicsFromForm As Graphics
        Dim hdcScreen As System.IntPtr
        graphicsFromForm = CreateGraphics()
        formBitmap = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height, graphicsFromForm)
        bitmapGraphics = Graphics.FromImage(formBitmap)
        hdcBitmap = bitmapGraphics.GetHdc
        hdcScreen = graphicsFromForm.GetHdc
        BitBlt(hdcBitmap, 0, 0, Me.ClientSize.Width, _
            Me.ClientSize.Height, hdcScreen, 0, 0, SRCCOPY)
        graphicsFromForm.ReleaseHdc(hdcScreen)
        bitmapGraphics.ReleaseHdc(hdcBitmap)
        graphicsFromForm.Dispose()
        bitmapGraphics.Dispose()
        Return formBitmap
    End Function

    Private Sub CopyTSM_Click(sender As Object, e As EventArgs) Handles CopyTSM.Click
        Dim b As Bitmap
        b = Me.GetFormImage
        ' The bitmap goes to the clipboard and is not disposed here.
        Windows.Forms.Clipboard.SetDataObject(b)
    End Sub

    Private Sub PrintTSM_Click(sender As Object, e As EventArgs) Handles PrintTSM.Click
        ' The form is captured before the preview opens and covers it.
        printBitmap = Me.GetFormImage()
        Dim PrePrev As New PrintPreviewDialog 'use a preview dialog
        PrePrev.Width = 900
        PrePrev.Height = 700
        PrePrev.Document = PrintDocument1
        PrePrev.ShowDialog() 'show the dialog
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' printBitmap is set by PrintTSM_Click before the preview requests any pages.
        Dim bmp As Bitmap = printBitmap
        Dim x As Integer
        Dim y As Integer
        Dim iWidth As Integer = bmp.Width
        Dim iHeight As Integer = bmp.Height
        ' PaperSize is in hundredths of an inch, and the page Graphics uses the same unit by
        ' default. The image's pixel size is printed as that many hundredths and centered: 600 wide
        ' on 850 paper gives x = 125.
        With PrintDocument1.DefaultPageSettings.PaperSize
            If iWidth < .Width Then
                x = Convert.ToInt32((.Width - iWidth) / 2)
            Else
                x = 0
            End If
            If iHeight < .Height Then
                y = Convert.ToInt32((.Height - iHeight) / 2)
            Else
                y = 0
            End If
        End With
        Dim rect As New Rectangle(x, y, iWidth, iHeight)
        e.Graphics.DrawImage(bmp, rect)
    End Sub


    Private Sub frmNormal_MouseClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseClick
        If e.Button = MouseButtons.Right Then
            ' Opens the menu at the form's screen position rather than at the pointer.
            ContextMenuStrip1.Show(Me.Location)


        End If
    End Sub

    Private Sub text12_TextChanged(sender As Object, e As EventArgs) Handles text12.TextChanged
        ' Typing in either spread box selects it as the input: the variance box checks spread1 and
        ' the standard deviation box checks spread0.
        spread1.Checked = True
    End Sub

    Private Sub text11_TextChanged(sender As Object, e As EventArgs) Handles text11.TextChanged
        spread0.Checked = True
    End Sub

    Private Sub Compute1_CheckedChanged(sender As Object, e As EventArgs) Handles Compute1.CheckedChanged
        ' The mode options swap which input frame is visible: frame3d14 holds the cutoffs and
        ' frame3d15 holds the probability.
        frame3d14.Visible = False
        frame3d15.Visible = True
    End Sub

    Private Sub Compute0_CheckedChanged(sender As Object, e As EventArgs) Handles Compute0.CheckedChanged
        frame3d14.Visible = True
        frame3d15.Visible = False
    End Sub

    Private Sub Button01_Click(sender As Object, e As EventArgs) Handles Button10.Click, Button01.Click, Button05.Click, Button90.Click, Button95.Click, Button99.Click
        ' The last two characters of the button name are a percentage; Button95 gives "95" / 100 =
        ' 0.95, with the string converted during the division.
        hScroll1.Value = Val(rightx(sender.name, 2) / 100)
    End Sub
End Class
