Imports WindowsApplication1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class GraphTests

    <Fact>
    Public Sub LoadsTheExportedModel()
        Dim form = ShowGraph(File.ReadAllText("example.lin"))
        Assert.Equal({"Max 3X1+5X2", "1X1<=4", "2X2<=12", "3X1+2X2<=18", "none"},
                     {form.option3d10.Text, form.option3d11.Text, form.option3d12.Text, form.option3d13.Text, form.option3d14.Text})
        form.Close()
    End Sub
End Class
