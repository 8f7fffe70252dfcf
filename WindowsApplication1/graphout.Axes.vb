' Lays out a graph's axes and axis text on the form's Graphics object. drawaxes turns the data
' extents (xxmin..yymax), a margin multiplier and the zoom control into a world window
' (gxmin..gymax). hScale turns that window into scale factors and applies them through scaleMe.
' Lines are drawn in world units by hline, which scales first, while print_on_axis removes the
' transform through unscaleMe and places text in device units. The scaled flag keeps the transform
' from being applied twice, and hScale must run before gReScaleFactorx/Y are used for text fitting
' or pen widths.
Partial Public Class graphout

    ''' <summary>
    ''' paxis_type selects the layout: 0 tick labels, 1 title plus grSubtitle, 2 y-axis name, 3
    ''' x-axis name, 4 a label past the right end of the data; 5 draws nothing. Height and width are
    ''' measured with the font current at entry.
    ''' </summary>
    Private Sub print_on_axis(ByVal paxis_type As Integer, ByVal x As Single, ByVal Y As Single, ByVal mystr As String)
        Dim find_fit As Object
        Dim textHeight As Object, textWidth As Object, currentFontsize As Object, k As Object
        Dim mySize As Object
        Dim fontMult As Object
        Dim zoomF As Single
        ' Text is positioned in device units, so the world transform is dropped first; otherwise
        ' the glyphs would be stretched by the scale factors.
        unscaleMe()
        textHeight = hTextHeight(mystr)
        textWidth = hTextwidth(mystr)
        Select Case paxis_type

            Case 0
                ' A y-axis label is centred vertically on Y and right-aligned so that it ends at x
                ' = 0.
                If x = 0 Then 'y axis
                    hCurrentY(Y)
                    currentPoint.Y -= textHeight / 2
                    ' At the top value, the half-height shift is undone so the label is not pushed
                    ' above the window.
                    If Y = gymax Then hCurrentY(Y)
                    hCurrentX(0)
                    currentPoint.X -= textWidth
                    hPrint(mystr)
                ElseIf x > 0 And Y = 0 Then 'x Axis
                    hCurrentX(x)
                    currentPoint.X -= textWidth / 2
                    previous = currentPoint.X
                    ' The label row sits on y = 0 when zero is inside the window, and otherwise on
                    ' the bottom edge gymin.
                    If gymin <= 0 Then hCurrentY(0) Else hCurrentY(gymin)
                    ' In this mode a label is printed only when x lies within xxmin..xxmax; it is
                    ' right-aligned at x and raised one text height above yymin.
                    If yext = "FOR" And submodel = 1 And method = 6 Then
                        hCurrentX(xxmin - textWidth)
                        If x >= xxmin And x <= xxmax Then hCurrentX(x) : currentPoint.X -= textWidth : hCurrentY(yymin) : currentPoint.Y -= textHeight : hPrint(mystr)
                    Else
                        hPrint(mystr)
                    End If
                    Exit Sub
                ElseIf x > 0 And Y = 999 Then 'x Axis
                    hCurrentX(x - textWidth / 2)
                    hCurrentY(-textHeight)
                    hPrint(mystr)
                    Exit Sub
                ElseIf x = gxmax Then
                    hCurrentY(Y + textHeight / 2)
                    If Y = gymax Then hCurrentY(Y)
                    hCurrentX(gxmax - textWidth)
                    hPrint(mystr)
                    Exit Sub
                ElseIf Y = gymax Then
                    hCurrentY(Y)
                    currentPoint.Y -= textHeight / 2
                    hCurrentX(x)
                    hPrint(mystr)
                    Exit Sub
                Else
                    hCurrentY(Y)
                    currentPoint.Y -= textHeight / 2
                    hCurrentX(x)
                    hPrint(mystr)
                End If
            ' The title starts at 1.5 times the font and shrinks by 10% per pass.
            ' (gxmax-gxmin)/gReScaleFactorx equals MeWidth, so with MeWidth 800 the title must fit
            ' in 720 pixels.
            Case 1
                currentFontsize = hFontSize()
                fontMult = 1.5
                hFontSizeSET(currentFontsize * fontMult)
                textWidth = hTextwidth(mystr)
                Do While textWidth > 0.9 * (gxmax - gxmin) / gReScaleFactorx
                    fontMult = fontMult * 0.9
                    hFontSizeSET(fontMult * currentFontsize)
                    textWidth = hTextwidth(mystr)
                    ' If shrinking no longer changes the width, the loop stops instead of spinning
                    ' forever. find_fit keeps its value into the subtitle loop.
                    If find_fit = textWidth Then Exit Do
                    find_fit = textWidth
                Loop

                hforecolor(graph_forecolor)
                hFontSizeSET(currentFontsize * fontMult)
                textWidth = hTextwidth(mystr)
                ' Text still wider than the window is left-aligned at gxmin. Otherwise it is
                ' centred on the window when printing, or on the form width on screen.
                If textWidth > (gxmax - gxmin) / gReScaleFactorx Then
                    hCurrentX(gxmin)
                ElseIf grprintnow Then
                    currentPoint.X = gxmin + (gxmax - gxmin) / 2 - textWidth / 2

                Else
                    currentPoint.X = MeWidth / 2 - textWidth / 2
                End If

                currentPoint.X = currentPoint.X * Convert.ToSingle(grZoom.Value) / 100
                ' The title height is 30 pixels divided by the cube of the zoom ratio: zoom 100
                ' gives 30, zoom 200 gives 3.75.
                currentPoint.Y = 30 * ((100 / grZoom.Value) ^ 3)
                ' This keeps the title below the tab strip.
                If gTab.Visible Then
                    currentPoint.Y += gTab.Height
                End If

                hPrint(mystr)
                fontMult = 1.25
                hFontSizeSET(currentFontsize * 1.25)
                textWidth = hTextwidth(grSubtitle)
                ' mySize is measured at 1.25 times the font before any shrinking, and it sets the
                ' gap between title and subtitle.
                mySize = hTextHeight(grSubtitle)

                Do While textWidth > 0.9 * (gxmax - gxmin) / gReScaleFactorx
                    fontMult = fontMult * 0.9
                    hFontSizeSET(fontMult * currentFontsize)
                    textWidth = hTextwidth(grSubtitle)
                    If find_fit = textWidth Then Exit Do
                    find_fit = textWidth
                Loop
                textHeight = hTextHeight(grSubtitle)
                If textWidth > (gxmax - gxmin) / gReScaleFactorx Then
                    hCurrentX(gxmin)
                ElseIf grprintnow Then
                    currentPoint.X = gxmin + (gxmax - gxmin) / 2 - textWidth / 2

                Else
                    currentPoint.X = MeWidth / 2 - textWidth / 2
                End If

                currentPoint.X = currentPoint.X * Convert.ToSingle(grZoom.Value) / 100
                currentPoint.Y += mySize
                hPrint(grSubtitle)

                ' The size from entry is restored so that later text is unaffected.
                hFontSizeSET(currentFontsize)
            Case 2
                ' The y-axis name is drawn directly with DrawString at 1.2 times the font, not
                ' through hPrint.
                currentFontsize = hFontSize()
                hFontSizeSET(currentFontsize * 1.2)
                StringSize = gr.MeasureString(mystr, currentFont)

                zoomF = Convert.ToSingle(grZoom.Value / 100)
                ' The name ends left of the world gxmin converted to pixels, and sits two
                ' entry-font heights up, offset by the yymin-to-gymin gap in pixels divided by the
                ' zoom ratio.
                Dim myloc As New PointF((-StringSize.Width - gxmin / gReScaleFactorx), (-2 * textHeight - ((yymin - gymin) / gReScalefactorY) / zoomF))
                gr.DrawString(mystr, currentFont, currentBrush, myloc)

                hFontSizeSET(currentFontsize)
            Case 3
                currentFontsize = hFontSize()
                hFontSizeSET(currentFontsize * 1.2)
                ' k is the midpoint of the x range: 2..10 gives 6.
                k = (xxmax + xxmin) / 2
                hCurrentX(k)
                ' textWidth was measured before the font grew to 1.2 times, so centring uses the
                ' smaller width.
                currentPoint.X -= textWidth / 2
                hCurrentY(Y)
                currentPoint.Y += textHeight
                If Y = gymax Then hCurrentY(Y)
                hPrint(mystr)
                hFontSizeSET(currentFontsize)
            Case 4
                textHeight = hTextHeight(mystr)
                textWidth = hTextwidth(mystr)
                ' Only this case scales Y by the zoom before positioning.
                hCurrentY(Y * Convert.ToSingle(grZoom.Value) / 100)
                currentPoint.Y -= textHeight
                If Y = gymax Then hCurrentY(Y)
                ' The label starts 2% of the window width past xxmax.
                hCurrentX(xxmax + 0.02 * (gxmax - gxmin))
                hPrint(mystr)

            Case 5

        End Select

    End Sub

    ''' <summary>
    ''' Returns Font.Size of currentFont, in that font's own unit.
    ''' </summary>
    Private Function hFontSize()
        hFontSize = currentFont.Size
    End Function

    ''' <summary>
    ''' Style and family always become Arial Regular. The old font is disposed first, so any other
    ''' reference to it must not be drawn with afterwards.
    ''' </summary>
    Private Sub hFontSizeSET(ByVal Value)
        currentFont.Dispose()
        currentFont = New Font("Arial", Value, FontStyle.Regular)
    End Sub

    Private Sub drawaxes(ByVal xn As String, ByVal yn As String, ByRef xmult As Single, ByVal fourquadrant As Integer)
        Dim k As String
        Dim miny As Object, minx As Object
        Dim zoomF As Decimal

        hdrawwidth(1)
        ' A zero-width range is widened by 1, so hScale never divides by zero.
        If xxmin = xxmax Then xxmax = xxmin + 1
        If yymin = yymax Then yymax = yymin + 1
        ' Example: xxmax = 10 with xmult 0.1 gives gxmin = -1 and gxmax = 11.
        If xmult > 0 Then 'centers and puts the graph inside of the current one and recenters
            gxmin = 0 - xxmax * xmult
            gxmax = xxmax * (1 + xmult)
            gymin = yymin - yymax * xmult
            gymax = yymax * (1 + xmult)
        ElseIf xmult < 0 Then ' TURNS THE GRAPH OUTSIDE IN RETAINS ORIENTATION
            xmult = -xmult
            If xxmax > 0 Then gxmax = xxmax + xmult * (xxmax - xxmin)
            If yymax > 0 Then gymax = yymax + xmult * (yymax - yymin)
            If xxmin >= 0 Then gxmin = xxmin - xmult * (xxmax - xxmin)
            If xxmin < 0 Then gxmin = xxmin - xmult * (xxmax - xxmin)
            If yymin >= 0 Then gymin = yymin - xmult * (yymax - yymin)
            If yymin < 0 Then gymin = yymin - xmult * (yymax - yymin)
            xmult = -xmult
        Else
            'center as specified
            gxmin = xxmin
            gxmax = xxmax
            gymin = yymin
            gymax = yymax
        End If
        ' Dividing the window by the zoom ratio shrinks it at zoom 200, which doubles the drawn
        ' size.
        zoomF = grZoom.Value / 100D
        gxmin = gxmin / zoomF
        gxmax = gxmax / zoomF
        gymin = gymin / zoomF
        gymax = gymax / zoomF

        If yext = "LIN" And gxmax - gxmin < 100 Then lPmult = 100

        ' The window must be final before this call, because it fixes the scale factors that hline
        ' and the text fitting use.
        hScale()
        'Make Axis
        miny = yymin
        minx = xxmin

        If Not fourquadrant Then
            miny = 0
            minx = 0
        End If
        ' In JOB mode the scaling is set but no axes or names are drawn.
        If yext = "JOB" Then Exit Sub
        If yext = "FOR" And submodel = 1 And method = 6 Then
            ' This mode draws an L-shaped frame along the left and bottom of the data range
            ' instead of axes through the origin.
            hline(xxmin, yymax, xxmin, yymin)
            hline(xxmin, yymin, xxmax, yymin)
        Else
            ' For other modes the axes cross at the origin; LOC gets them only when submodel is 4.
            If yext <> "LOC" Or submodel = 4 Then
                hline(0, yymax, 0, miny)
                hline(minx, 0, xxmax, 0)
            End If
            If yext = "FOR" Then
                hline(0, 0, 0, miny)
            End If
            unscaleMe()
            k = xn
            If k <> "" Then
                print_on_axis(3, 0, 0, k)
            End If
            k = yn
            If k <> "" Then
                print_on_axis(2, 0, 0, k)
            End If
        End If
    End Sub

    Private Sub hScale()
        MeWidth = Me.Width
        If Panel1.Visible Then MeWidth -= Panel1.Width
        MeHeight = Me.Height
        If gTab.Visible Then MeHeight -= gTab.Height

        gScaleFactorx = MeWidth / (gxmax - gxmin)
        ' gymin - gymax is negative, so the y axis flips and larger values draw higher. Example:
        ' MeHeight 400 over 0..10 gives -40.
        gScaleFactorY = MeHeight / (gymin - gymax)

        scaleMe()

        gReScaleFactorx = 1 / gScaleFactorx
        gReScalefactorY = 1 / gScaleFactorY
    End Sub

    Private Sub scaleMe()
        If Not scaled Then
            ' With the default prepend order, the translation acts first: gxmin maps to the left
            ' edge and gymax to the top.
            gr.ScaleTransform(gScaleFactorx, gScaleFactorY)
            gr.TranslateTransform(-gxmin, -gymax)
            scaled = True
        End If


    End Sub

    Private Sub unscaleMe()

        If scaled Then
            gr.ResetTransform()
            scaled = False
        End If
    End Sub

    Private Sub hline(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        Dim myvar As Object
        Dim newPen As Drawing.Pen

        myvar = gReScaleFactorx
        If yext = "WAI" Then myvar = gReScalefactorY
        ' The pen width is a tenth of one device unit expressed in world units, horizontally
        ' (vertically for WAI), so lines stay thin at any scale.
        newPen = New Drawing.Pen(currentPen.Color, myvar / 10)
        newPen.DashStyle = currentPen.DashStyle
        If Not scaled Then scaleMe()
        gr.DrawLine(newPen, x1, y1, x2, y2)
        newPen.Dispose()

    End Sub

    Private Sub setTabs()
        ' gTab is always made visible here, so MeHeight always loses the tab height.
        gTab.TabPages.Clear()
        MeHeight = Me.Height
        gTab.Visible = True
        If gTab.Visible Then
            MeHeight = Me.Height - gTab.Height
        End If
    End Sub

    Private Sub addGraphtomenu(ByVal menuitem As String, ByVal graphNumber As Integer)
        Dim newtab As TabPage

        ' graphNumber is zero-based; a tab that already exists is skipped. Tabs are only appended,
        ' so the numbers must arrive in order to match their text.
        If graphNumber + 1 <= gTab.TabPages.Count Then
            Exit Sub
        End If
        newtab = New TabPage
        newtab.Text = menuitem
        newtab.BackColor = Drawing.Color.Bisque
        gTab.TabPages.Add(newtab)
        If Not tabWasSelected Then gTab.SelectedIndex = 0

    End Sub


    Private Sub graphout_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub


    Private Sub graphout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        iWasHere = False
        yext = "LIN"
        ioRead("C:\Quanenor\Develop\Winv5\Examples\example1.basic.lin") 'must read in the correct model
        graphsetup()
        Application.DoEvents()


        ' sender is the form itself, accessed late-bound.
        If sender.WindowState = FormWindowState.Minimized Then sender.Hide()

    End Sub

    'The context menu

    Private Sub graphout_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' Only a right click opens the context menu, at the click point.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip1.Show(Me, e.Location)
        End If

    End Sub

    Private Sub graphout_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' startPaint gates the work so that one request drives one pass. iWasHere alternates, so
        ' graphsetup runs on every other triggered paint, starting with the first after Load.
        If Not startPaint Then Exit Sub
        startPaint = False
        If Not iWasHere Then
            graphsetup()
            iWasHere = True
        Else
            iWasHere = False
        End If


    End Sub

End Class
