' Lays out a side panel of option buttons that spell out a linear, integer, mixed or goal
' programming problem, redraws the graph, highlights a chosen constraint, and exports the form's
' image. graphsetup is the central redraw: it calls setExtraFrame to rebuild the panel, replaces
' the font, pen and drawing surface, runs aaa_lpgraph and then prints a status message, and many
' control events simply call it again. The option buttons carry Tags that the click handler maps
' to constraint rows, and highlightedRow carries the last highlight from one click to the next.
' GetFormImage copies the client area with BitBlt; saving, copying and printing all use it, and
' printGraph stores it in printBitmap for PrintPage to read.
Imports System.Drawing.Imaging
Partial Public Class graphout

    ' Extra stuff for 3d in !

    Public Sub setExtraFrame()
        Dim gtext1 As String
        Dim yoperator As Integer
        Dim gxloc As Object
        Dim yosign As String
        Dim i As Integer
        Dim ctl As Object

        ' Index 0 is left unused so that a sign code of 1, 2 or 3 read from the sign column picks
        ' its operator text directly.
        signs(1) = "<="
        signs(2) = "="
        signs(3) = ">="

        ' Every frame is hidden and docked first, so only the frame chosen below becomes visible;
        ' any yext value not in the Case list leaves them all hidden.
        Panel1.Visible = False

        frameLearn.Visible = False
        frameLearn.Dock = DockStyle.Fill

        frameAxes.Visible = False
        frameAxes.Dock = DockStyle.Fill

        frameFore.Visible = False
        frameFore.Dock = DockStyle.Fill

        frame3d1.Visible = False
        frame3d1.Dock = DockStyle.Fill

        frameTrend.Visible = False
        frameTrend.Dock = DockStyle.Fill

        frameStat.Visible = False
        frameStat.Dock = DockStyle.Fill

        frameOC.Visible = False
        frameOC.Dock = DockStyle.Fill

        Select Case yext
            Case "LIN", "INT", "MIX", "GOA"
                ' goal programming - goal constraint - allow layout for 4 cols
                ' cols 1 - 4 are for the goal constraint, 5-8 for the objective function
                gxloc = 5

                Panel1.Visible = True

                frame3d1.Dock = DockStyle.Fill
                Problem.Width = Panel1.Width * 0.9 ' 90% seems nice..
                frame3d1.Visible = True

                ' Row 0 is the objective and rows 1 to nEnd are constraints, so the loop below
                ' covers nEnd + 1 rows.
                nEnd = nrows 'number of rows in sol grid (incl header row)

                If yext = "MIX" Then nEnd = nEnd - 1

                xcol = 1
                ycol = 2
                signcol = 3
                rhscol = 4

                ' Goal programming reads its coefficients, sign and right-hand side from columns 5
                ' to 8 instead of 1 to 4.
                If yext = "GOA" Then
                    xcol = 5
                    ycol = 6
                    signcol = 7
                    rhscol = 8
                End If

                ' Every control in the frame is hidden first, so buttons for rows beyond nEnd stay
                ' hidden; the one whose Tag is nEnd + 1 becomes the "none" choice.
                For Each ctl In frame3d1.Controls
                    ctl.visible = False
                    If ctl.tag = nEnd + 1 Then optNend = ctl 'assuming none always available
                Next

                ' make them the correct labels too!
                For i = 0 To nEnd
                    gtext1 = ""
                    ' Trim strips the leading space Str gives positive numbers. For example,
                    ' coefficients 3 and -2 with names x and y give "3x-2y"; a zero x coefficient
                    ' gives just "-2y".
                    If a(i, xcol) <> 0 Then
                        gtext1 = Trim(Str(a(i, xcol))) + ycname(xcol)
                    End If

                    If gtext1 <> "" Then
                        If a(i, ycol) < 0 Then
                            gtext1 = gtext1 & "-" & Trim(Str(-a(i, ycol))) & ycname(ycol)
                        ElseIf a(i, ycol) > 0 Then
                            gtext1 = gtext1 & "+" & Trim(Str(a(i, ycol))) & ycname(ycol)
                        End If
                    Else
                        If a(i, ycol) <> 0 Then gtext1 = Trim(Str(a(i, ycol))) & ycname(ycol)
                    End If

                    ' Constraint rows get the operator and right-hand side, e.g. sign code 1 with
                    ' 10 gives "3x-2y<=10". Row 0 instead gets a "Max" or "Min" prefix.
                    If i > 0 Then
                        yoperator = a(i, signcol)
                        gtext1 = gtext1 & signs(yoperator)
                        gtext1 = gtext1 & Trim(Str(a(i, rhscol)))
                    Else
                        If yrname(0) = "Maximize" Then
                            yosign = "Max"
                        Else
                            yosign = "Min"
                        End If
                        gtext1 = yosign & " " & gtext1
                    End If

                    ' Maps the row index onto one of the eleven fixed buttons, rows 0 to 10.
                    Select Case i
                        Case 0
                            optTemp = option3d10
                        Case 1
                            optTemp = option3d11
                        Case 2
                            optTemp = option3d12
                        Case 3
                            optTemp = option3d13
                        Case 4
                            optTemp = option3d14
                        Case 5
                            optTemp = option3d15
                        Case 6
                            optTemp = option3d16
                        Case 7
                            optTemp = option3d17
                        Case 8
                            optTemp = option3d18
                        Case 9
                            optTemp = option3d19
                        Case 10
                            optTemp = option3d110
                    End Select

                    optTemp.Text = gtext1
                    optTemp.visible = True
                    optTemp.Left = gxloc
                    optTemp.Width = 0.95 * frame3d1.Width
                    optTemp.Height = option3d10.Height
                    ' Vertical position comes from the button's Tag, not from i. For example, Tag
                    ' 3 with height 20 gives Top = 25 + 60 = 85.
                    optTemp.Top = 25 + optTemp.Tag * optTemp.Height
                Next i

                optNend.Left = gxloc
                optNend.Width = 0.95 * frame3d1.Width
                optNend.Height = option3d10.Height
                optNend.Text = "none"
                optNend.visible = True
                optNend.checked = True
                optNend.Top = 25 + optNend.Tag * optNend.Height

                ' Problem starts just under the "none" button and fills the rest of the panel
                ' height.
                Problem.Top = optNend.Top + optNend.Height
                Problem.Height = Panel1.Height - Problem.Top
                Problem.ScrollBars = ScrollBars.None

                Label2.Top = optNend.Top + 1 * Label2.Height

                ' For an unbounded or infeasible result, Label2 shows the message at the top of
                ' the frame.
                If sol_unbounded Then
                    Label2.Text = "Unbounded"
                    Label2.Top = 0
                Else
                    If sol_notfeasible Then
                        Label2.Text = "No feasible solution"
                        Label2.Top = 0
                    Else
                        ' Puts xcol and ycol back to 1 and 2, which the goal programming case had
                        ' set to 5 and 6.
                        xcol = 1
                        ycol = 2
                    End If
                End If
                frame3d1.visible = True
        End Select
    End Sub

    Public Sub graphsetup()
        ' called by lp_graph or from here itself (result of User click)
        ' see if minimized, if so ignore
        Dim gMsg1 As String

        ' A minimized form has no usable client area to draw on, so the redraw is skipped.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        ' Any error jumps to gh, which ends the sub quietly and leaves the rest of the drawing
        ' undone.
        On Error GoTo gh

        setExtraFrame()

        ' The old font and pen are disposed before being replaced, so each redraw does not leave
        ' graphics objects behind.
        currentFont.Dispose()
        currentFont = New Font(graphFontName, 8.25!, FontStyle.Regular)

        currentPen.Dispose()
        currentPen = New System.Drawing.Pen(System.Drawing.Brushes.Black)

        grSubtitle = ""
        ' While printing, the existing gr is kept; only an on-screen redraw takes a new Graphics
        ' from the form and clears it to the background colour.
        If Not grprintnow Then
            gr.Dispose()
            gr = Me.CreateGraphics

            graphBackground = System.Drawing.Color.Bisque
            graphForeGround = System.Drawing.Color.Black

            gr.Clear(graphBackground)
            hforecolor(graph_forecolor)
            ' A black background switches the foreground to white.
            If graph_backcolor = BLACK Then hforecolor(WHITE)
        End If

        setTabs()
        hDrawStyle(0)
        graphScale = 1

        currentPen.Color = graphForeGround
        currentBrush.Color = graphForeGround


        ' The drawing runs only after the tabs, draw style, scale, pen and brush have been set
        ' above.
        aaa_lpgraph()

        hforecolor(solClranswer)

        hforecolor(graph_forecolor)
        ' gMsg1 stays empty when neither flag is set; if both are set, the unbounded message wins
        ' because it is assigned last.
        If sol_notfeasible Then gMsg1 = "No feasible solution" '*include in all graph titles
        If sol_unbounded Then gMsg1 = "Unbounded solution" '*include in all graph titles
        print_on_axis(1, gxmax, gymax, gMsg1)

        hforecolor(graph_forecolor)
        hDrawStyle(0)
        hdrawwidth(1) 'reset to the normal 1 pixel width
        Exit Sub
gh:
    End Sub

    Private Sub hfillstyle(Value As Integer)

    End Sub

    Private Sub hScrollLearn_ValueChanged(sender As Object, e As EventArgs) Handles hScrollLearn.ValueChanged
        ' The flag is cleared before the redraw so that graphsetup runs with it off.
        resetLearnCoef = False
        graphsetup()
    End Sub

    Private Sub graphout_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        iWasHere = False
    End Sub

    Private Sub gTab_Click(sender As Object, e As EventArgs) Handles gTab.Click
        ' The selected index is saved first and set again afterwards, because setTabs runs inside
        ' graphsetup.
        currentGraphNumber = sender.selectedindex
        tabWasSelected = True
        graphsetup()
        gTab.SelectedIndex = currentGraphNumber
    End Sub

    ''' <summary>
    ''' Only one item is highlighted at a time. highlightedRow holds the row drawn last (0 when
    ''' none), and it is redrawn in the normal answer colour before the new one is drawn in red.
    ''' </summary>
    Private Sub option3d10_Click(sender As Object, e As EventArgs) Handles option3d12.Click, option3d11.Click, option3d10.Click, option3d13.Click, option3d14.Click, option3d15.Click, option3d16.Click, option3d17.Click, option3d18.Click, option3d19.Click, option3d110.Click
        ' goal constraint selected
        ' see which constraint selected for goal programming extra frame visibles
        If highlightedRow > 0 Then
            ' The previous highlight is drawn over in the answer colour; row nrows + 1 is the
            ' isoprofit line, which uses draw style 2 and the second answer colour.
            hforecolor(solClranswer)
            hDrawStyle(0)
            hforecolor(solClranswer)
            If highlightedRow = nrows + 1 Then
                hDrawStyle(2)
                hforecolor(solClranswer2)
                lpDrawIsoprofit()
            Else
                lpDrawconstraint(highlightedRow)
                lplabelconstraint(highlightedRow)
            End If
        End If
        hforecolor(RED)
        highlightedRow = 0

        ' Tag 0 (the objective button) maps to nrows + 1, the isoprofit line, and the "none"
        ' button's Tag maps to 0, so nothing is highlighted. For example, with nrows = 4, Tag 0
        ' gives 5, Tag 5 gives 0 and Tag 2 gives 2.
        chosenRow = sender.tag
        If sender.Tag = 0 Then chosenRow = nrows + 1
        If sender.Tag = nrows + 1 Then chosenRow = 0


        If chosenRow > 0 Then
            hDrawStyle(0)
            If chosenRow = nrows + 1 Then
                lpDrawIsoprofit()
            Else
                lpDrawconstraint(chosenRow)
                lplabelconstraint(chosenRow)
            End If
            ' Remembered so that the next click can redraw this row in the normal colour.
            highlightedRow = chosenRow
        End If
    End Sub

    Private Sub hScrollFore_ValueChanged(sender As Object, e As EventArgs) Handles hScrollFore.ValueChanged
        ' Method 1 labels the scroll value "n"; every other method labels it "Alpha".
        If method = 1 Then LabelFore.Text = "n" Else LabelFore.Text = "Alpha"
        ' Only the surface is cleared and the title reprinted; unlike graphsetup, no graph is
        ' redrawn here.
        gr.Clear(Color.Bisque)
        Call print_on_axis(1, gxmax, gymax, yptitle)
    End Sub

    Private Sub hScrollTrendInt_ValueChanged(sender As Object, e As EventArgs) Handles hScrollTrendInt.ValueChanged
        Labeltrendint.Text = "Intercept"
        gr.Clear(Color.Bisque)
        Call print_on_axis(1, gxmax, gymax, yptitle)
    End Sub
    Private Sub hScrollTrendSlope_ValueChanged(sender As Object, e As EventArgs) Handles hScrollTrendSlope.ValueChanged
        LabelTrendSlope.Text = "Slope"
        gr.Clear(Color.Bisque)
        Call print_on_axis(1, gxmax, gymax, yptitle)
    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Dim ar As String = e.ClickedItem.Text
        If ar = "Snipping Tool" Then
            ' A 32-bit process on 64-bit Windows is redirected away from System32, so the
            ' sysnative alias is used to reach the real folder.
            If Environment.Is64BitProcess = False Then
                Process.Start("C:\Windows\sysnative\SnippingTool.exe")
            Else
                Process.Start("C:\Windows\system32\SnippingTool.exe")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Double-clicking the form saves the image just as the menu item does.
    ''' </summary>
    Private Sub SaveAsBMP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DoubleClick, SaveAsBMP.Click
        Dim bmp As Bitmap = GetFormImage()
        SaveFileDialog1.Filter = "bmp|*.bmp"
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim strFileName As String = SaveFileDialog1.FileName
            bmp.Save(strFileName, Imaging.ImageFormat.Bmp)
        End If
    End Sub

    Private Function GetFormImage() As Bitmap
        ' BitBlt copies the pixels currently on screen in the client area into a bitmap of the
        ' same size.
        Dim _g As Graphics = Me.CreateGraphics
        Dim _image As New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height, _g)
        Dim _gImage As Graphics = Graphics.FromImage(_image)
        Dim _dc1 As IntPtr = _gImage.GetHdc()
        Dim _dc2 As IntPtr = _g.GetHdc
        BitBlt(_dc1, 0, 0, Me.ClientSize.Width, Me.ClientSize.Height, _dc2, 0, 0, SRCCOPY)
        ' Both device contexts are released before their Graphics objects are disposed.
        _g.ReleaseHdc(_dc2)
        _gImage.ReleaseHdc(_dc1)
        _g.Dispose()
        _gImage.Dispose()
        Return _image
    End Function

    Private Sub CopyImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyImageToolStripMenuItem.Click
        Dim _image As Bitmap = GetFormImage()
        ' The same screen capture is placed on the clipboard instead of being written to a file.
        Clipboard.SetDataObject(_image)
    End Sub
    Private Sub PrintImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintImageToolStripMenuItem.Click
        printGraph()
    End Sub

    Public Sub printGraph()
        ' The form is captured before the preview opens and covers it.
        printBitmap = GetFormImage()
        Dim objForm As New PrintPreviewDialog
        objForm.Width = 900
        objForm.Height = 700
        objForm.Document = PrintDocument1
        objForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The form image is centred on the paper. PaperSize is in hundredths of an inch, e.g. width
    ''' 850 and image width 600 give a left margin of 125. When the image is larger than the paper
    ''' the margin is 0.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim bm As Bitmap = printBitmap
        Dim _bmHeight As Integer = bm.Height
        Dim _bmWidth As Integer = bm.Width
        Dim _marginTop As Integer
        Dim _marginLeft As Integer
        With PrintDocument1.DefaultPageSettings.PaperSize
            If _bmWidth < .Width Then
                ' The "/" operator gives a Double, and Convert.ToInt32 rounds halves to the
                ' nearest even number, e.g. (851 - 600) / 2 = 125.5 becomes 126.
                _marginLeft = Convert.ToInt32((.Width - _bmWidth) / 2)
            Else
                _marginLeft = 0
            End If

            If _bmHeight < .Height Then
                _marginTop = Convert.ToInt32((.Height - _bmHeight) / 2)
            Else
                _marginTop = 0
            End If

        End With
        Dim myRectangle As New Rectangle(_marginLeft, _marginTop, _bmWidth, _bmHeight)
        ' The image is drawn at its own width and height, starting from the computed margins.
        e.Graphics.DrawImage(bm, myRectangle)
    End Sub

    Private Sub CheckStatBar_CheckedChanged(sender As Object, e As EventArgs) Handles CheckStatFreqChart.CheckedChanged, CheckStatLineOnBar.CheckedChanged, CheckStatBar.CheckedChanged
        graphsetup()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        graphsetup()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs)
        graphsetup()
    End Sub

    Private Sub grZoom_ValueChanged(sender As Object, e As EventArgs) Handles grZoom.ValueChanged
        graphsetup()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        graphsetup()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        ' Set background color
        colorBackGraphR = 0
        colorBackGraphG = 0
        colorBackGraphB = 0
        graphsetup()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        colorForeGraphR = 0
        colorForeGraphG = 0
        colorForeGraphB = 0

        ' Rebuilds the foreground colour from the three zeroed components before the redraw.
        graph_forecolor = RGB(colorForeGraphR, colorForeGraphG, colorForeGraphB)
        graphsetup()
        ' For LIN, pending events are processed first and then the graph is drawn a second time.
        Application.DoEvents()
        If yext = "LIN" Then graphsetup()
    End Sub

    Private Sub graphout_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' A minimized form is hidden altogether; graphsetup also skips drawing while the form is
        ' minimized.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Hide()
        End If
    End Sub
End Class
