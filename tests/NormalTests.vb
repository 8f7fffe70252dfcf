Imports System.Reflection
Imports WindowsApplication2

Public Class NormalTests

    ''' <summary>
    ''' Shows the form modelessly and pumps messages once, so its Load and first paint have run
    ''' before a test clicks anything; ContextMenuTests reuses it for the same reason.
    ''' </summary>
    Shared Function ShowNormal() As frmNormal
        Dim form As New frmNormal
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>A result Compute leaves in the form's fields.</summary>
    Function Result(form As frmNormal, name As String) As Object
        ' Reads a private instance field by its exact name; a misspelt name makes GetField return
        ' Nothing, and the GetValue call then throws.
        Return GetType(frmNormal).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    Function Percent(form As frmNormal, name As String) As Double
        ' Val reads only the leading number, so "97.72%" gives 97.72; the TrimEnd just makes the
        ' percent sign's removal explicit.
        Return Val(CStr(Result(form, name)).TrimEnd("%"c))
    End Function

    ''' <summary>Pixels of the form that are the light green of the shaded middle of the curve.</summary>
    Function GreenPixels(form As frmNormal) As Integer
        ' Matches the whole ARGB value, so only exactly this opaque green counts, not blended edge
        ' pixels.
        Return Pixels.Count(form, form.ClientRectangle, Function(c) c.ToArgb = Color.FromArgb(153, 255, 153).ToArgb)
    End Function

    <Fact>
    Public Sub TwoTailedValuesGivenProbability()
        Dim form = ShowNormal()
        form.command10.PerformClick()
        Assert.Equal(-1.96F, Result(form, "valuel"))
        Assert.Equal(1.96F, Result(form, "valuer"))
        Assert.Equal({"2.5%", "95%", "2.5%"}, {Result(form, "prob_left"), Result(form, "prob_center"), Result(form, "prob_right")})
    End Sub

    <Fact>
    Public Sub OneTailedValueGivenProbability()
        Dim form = ShowNormal()
        form.tail1.Checked = True
        form.command10.PerformClick()
        ' A one-tailed 95% cut-off is about 1.645, so this checks a range rather than an exact
        ' Single.
        Assert.InRange(CDbl(Result(form, "valuer")), 1.644, 1.646)
        Assert.Equal({"95%", "5%"}, {Result(form, "prob_left"), Result(form, "prob_right")})
    End Sub

    <Fact>
    Public Sub ProbabilityGivenOneCutoff()
        Dim form = ShowNormal()
        form.Compute0.PerformClick()
        form.tail1.Checked = True
        ' With 16 as the mean and 3 as the standard deviation, the cut-off 22 is z = (22 - 16) / 3
        ' = 2, about 97.72% below and 2.28% above.
        form.text10.Text = "16" : form.text11.Text = "3" : form.text14.Text = "22"
        form.command10.PerformClick()
        Assert.InRange(Percent(form, "prob_center"), 97.71, 97.73)
        Assert.InRange(Percent(form, "prob_right"), 2.27, 2.29)
    End Sub

    <Fact>
    Public Sub ProbabilityBetweenTwoCutoffsFromTheVariance()
        Dim form = ShowNormal()
        form.Compute0.PerformClick()
        form.text10.Text = "16" : form.text12.Text = "9"
        form.Text13.Text = "10" : form.text14.Text = "15"
        ' Variance 9 gives a standard deviation of 3, so 10 and 15 are z = -2 and z = -1/3: about
        ' 2.28% lies left and 36.94% - 2.28% = 34.66% between.
        form.command10.PerformClick()
        Assert.Equal(3.0F, Result(form, "sd"))
        Assert.InRange(Percent(form, "prob_center"), 34.6, 34.7)
        Assert.InRange(Percent(form, "prob_left"), 2.27, 2.29)
    End Sub

    <Fact>
    Public Sub PercentButtonsSetTheProbability()
        Dim form = ShowNormal()
        For Each b In {form.Button01, form.Button05, form.Button10, form.Button90, form.Button95, form.Button99}
            b.PerformClick()
            ' A caption such as "95%" reads as 95, so the scroll value must be 0.95.
            Assert.Equal(Val(b.Text) / 100, CDbl(form.hScroll1.Value))
        Next
    End Sub

    <Fact>
    Public Sub TableShowsTheComputedTableUntilDataEntry()
        Dim form = ShowNormal()
        form.command13.PerformClick()
        form.Invalidate()
        ' The message pump lets the repaint run before the table's visibility is checked.
        Application.DoEvents()
        Assert.True(form.nTable32.Visible)
        Assert.Equal(0.975F, form.nTable32.Item(7, 19).Value)
        form.command13.PerformClick()
        Assert.True(form.PanelParameters.Visible)
        Assert.False(form.nTable32.Visible)
        Assert.Equal("&Table", form.command13.Text)
    End Sub

    <Fact>
    Public Sub GraphIsDrawnAgainOnRepaint()
        Dim form = ShowNormal()
        form.command10.PerformClick()
        form.Invalidate()
        ' No DoEvents is needed here, because Pixels.Count pumps messages itself before taking its
        ' screenshot.
        Assert.True(GreenPixels(form) > 1000)
    End Sub

    <Fact>
    Public Sub EditDataReturnsToTheInputPanel()
        Dim form = ShowNormal()
        form.command10.PerformClick()
        Assert.False(form.PanelParameters.Visible)
        ' After a computation, the same button acts as Edit Data.
        form.command10.PerformClick()
        Assert.True(form.PanelParameters.Visible And form.PanelParameters.Enabled)
        Assert.Equal("&Compute", form.command10.Text)
    End Sub

    <Fact>
    Public Sub CloseHidesTheForm()
        Dim form = ShowNormal()
        form.Command11.PerformClick()
        Assert.False(form.Visible)
    End Sub
End Class
