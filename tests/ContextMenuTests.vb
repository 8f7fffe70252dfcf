Imports System.Drawing.Printing
Imports System.Reflection
Imports WindowsApplication1
Imports WindowsApplication2

Public Class ContextMenuTests

    ''' <summary>
    ''' The image on the clipboard. Mono's X11 clipboard offers an image to other programs but hands
    ''' none back, not even to its own process, so this reads the one it keeps.
    ''' </summary>
    Function ClipboardImage() As Image
        Dim x11 = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")
        Dim store = x11.GetField("Clipboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return store.GetType().GetField("image_source", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(store)
    End Function

    ''' <summary>The pages a form's PrintDocument1 prints into a preview, as Print Image shows them.</summary>
    Function PreviewPages(document As PrintDocument) As Image()
        Dim controller As New PreviewPrintController
        document.PrintController = controller
        document.Print()
        Return controller.GetPreviewPageInfo().Select(Function(p) p.Image).ToArray()
    End Function

    Function BisquePixels(page As Bitmap) As Integer
        Return Pixels.Count(page, Function(c) c.ToArgb = Color.Bisque.ToArgb)
    End Function

    <Fact>
    Public Sub CopyImagePutsTheWindowOnTheClipboard()
        Dim graph = ShowGraph(File.ReadAllText("example.lin"))
        graph.CopyImageToolStripMenuItem.PerformClick()
        Assert.Equal(graph.ClientSize, ClipboardImage().Size)
        graph.Close()
        Dim normal = NormalTests.ShowNormal()
        normal.CopyTSM.PerformClick()
        Assert.Equal(normal.ClientSize, ClipboardImage().Size)
    End Sub

    <Fact>
    Public Sub PrintImagePrintsOnePageWithTheWindow()
        Dim graph = ShowGraph(File.ReadAllText("example.lin"))
        Dim pages = PreviewPages(graph.PrintDocument1)
        Assert.Single(pages)
        Assert.True(BisquePixels(pages(0)) > 100000)
        graph.Close()
        Dim normal = NormalTests.ShowNormal()
        normal.command10.PerformClick()
        pages = PreviewPages(normal.PrintDocument1)
        Assert.Single(pages)
        Assert.True(BisquePixels(pages(0)) > 100000)
    End Sub
End Class
