Imports WindowsApplication1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class GraphTests

    ''' <summary>The corner-point table, a row a line, "blue" after the optimum.</summary>
    Function Table(form As graphout) As String()
        Return form.Problem.Rows.Cast(Of DataGridViewRow).Select(Function(r) $"{r.Cells(0).Value} {r.Cells(1).Value} {r.Cells(2).Value}" &
            If(r.Cells(2).Style.ForeColor.ToArgb = Color.Blue.ToArgb, " blue", "")).ToArray()
    End Function

    ''' <summary>Pixels of the drawn graph, left of the options, that are plainly red.</summary>
    Function RedPixels(form As graphout) As Integer
        Dim graph As New Rectangle(0, form.controlPanel.Bottom, form.Panel1.Left, form.ClientSize.Height - form.controlPanel.Bottom)
        Return Pixels.Count(form, graph, Function(c) c.R > 200 AndAlso c.G < 80 AndAlso c.B < 80)
    End Function

    ''' <summary>
    ''' The result label after Redraw Graph. setExtraFrame labels the frame before aaa_lpgraph finds
    ''' the result, so the label shows it from the next drawing on.
    ''' </summary>
    Function LabelAfterRedraw(form As graphout) As String
        form.Button1.PerformClick()
        Return form.Label2.Text
    End Function

    ''' <summary>
    ''' Dark pixels of the title line, between two fractions of the plot's width, which graphout takes
    ''' as the window's width less the options panel.
    ''' </summary>
    Function TitlePixels(form As graphout, from As Double, [to] As Double) As Integer
        Dim width = form.Width - form.Panel1.Width
        Dim band As New Rectangle(CInt(width * from), form.controlPanel.Bottom, CInt(width * ([to] - from)), 25)
        Return Pixels.Count(form, band, Function(c) c.R < 80 AndAlso c.G < 80 AndAlso c.B < 80)
    End Function

    <Fact>
    Public Sub LoadsAndDrawsTheExportedModel()
        Dim form = ShowGraph(File.ReadAllText("example.lin"))
        Assert.Equal({"Max 3X1+5X2", "1X1<=4", "2X2<=12", "3X1+2X2<=18", "none"},
                     {form.option3d10.Text, form.option3d11.Text, form.option3d12.Text, form.option3d13.Text, form.option3d14.Text})
        Assert.Equal({"0 0 0", "4 0 12", "0 6 30", "4 3 27", "2 6 36 blue"}, Table(form))
        Assert.True(form.Problem.Visible)
        ' A teal circle marks the optimum.
        Assert.True(Pixels.Count(form, form.ClientRectangle, Function(c) c.ToArgb = Color.Teal.ToArgb) > 20)
        form.Close()
    End Sub

    <Fact>
    Public Sub ModelWithNoFeasiblePointSaysSo()
        Dim form = ShowGraph(Lin("Maximize", "3,5", "1,1,1,2", "1,1,3,5"))
        Assert.Equal("No feasible solution", LabelAfterRedraw(form))
        Assert.Empty(Table(form))
        ' The title is centred over the plot wherever the window stands, and shrinks to fit a narrow one.
        For Each bounds In {New Rectangle(300, 0, form.Width, form.Height), New Rectangle(0, 0, 340, form.Height)}
            form.Bounds = bounds
            form.Button1.PerformClick()
            Assert.Equal(0, TitlePixels(form, 0, 0.04))
            Assert.InRange(TitlePixels(form, 0, 0.5) / TitlePixels(form, 0.5, 1), 0.6, 1.6)
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub UnboundedMaximumSaysSo()
        Dim form = ShowGraph(Lin("Maximize", "3,5", "1,1,3,2", "1,0,3,1"))
        Assert.Equal("Unbounded", LabelAfterRedraw(form))
        Assert.False(form.Problem.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub MinimizePicksTheSmallestZ()
        Dim form = ShowGraph(Lin("Minimize", "2,3", "1,1,3,4", "1,0,1,3", "0,1,1,5"))
        Assert.Equal("Min 2X1+3X2", form.option3d10.Text)
        Assert.Equal({"3 1 9 blue"}, Table(form).Where(Function(r) r.EndsWith("blue")))
        form.Close()
    End Sub

    <Fact>
    Public Sub ChoosingAnOptionHighlightsItsRow()
        Dim form = ShowGraph(File.ReadAllText("example.lin"))
        Assert.Equal(0, RedPixels(form))
        form.option3d13.PerformClick()
        Assert.True(RedPixels(form) > 100)
        form.option3d14.PerformClick()
        Assert.Equal(0, RedPixels(form))
        ' The objective's option draws its isoprofit line; a second click clears and draws it again.
        form.option3d10.PerformClick()
        Assert.True(RedPixels(form) > 100)
        form.option3d10.PerformClick()
        Assert.True(RedPixels(form) > 100)
        form.option3d14.PerformClick()
        Assert.Equal(0, RedPixels(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub ZoomAndRedrawRebuildTheTable()
        Dim form = ShowGraph(File.ReadAllText("example.lin"))
        form.Problem.Rows.Clear()
        form.grZoom.Value = 110
        Assert.Equal(5, form.Problem.RowCount)
        form.Problem.Rows.Clear()
        form.Button1.PerformClick()
        Assert.Equal(5, form.Problem.RowCount)
        form.Close()
    End Sub

    <Fact>
    Public Sub ClosingDeletesTheModelFile()
        Dim form = ShowGraph(File.ReadAllText("example.lin"))
        Assert.True(File.Exists(FileName()))
        form.Close()
        Assert.False(File.Exists(FileName()))
    End Sub
End Class
