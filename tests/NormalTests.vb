Imports WindowsApplication2

Public Class NormalTests

    <Fact>
    Public Sub TableShowsTheComputedTable()
        Dim form As New frmNormal
        form.Show()
        form.command13.PerformClick()
        Assert.True(form.nTable32.Visible)
        Assert.Equal(0.975F, form.nTable32.Item(7, 19).Value)
    End Sub
End Class
