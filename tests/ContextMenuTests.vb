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

    ''' <summary>
    ''' Clicks Print Image and, while its preview covers the window, prints the pages again, as its
    ''' print button would, then closes the preview.
    ''' </summary>
    Function PrintImagePages(item As ToolStripItem, document As PrintDocument) As Image()
        Dim pages As Image() = Nothing
        Dim timer As New Timer With {.Interval = 500}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   pages = PreviewPages(document)
                                   Application.OpenForms.OfType(Of PrintPreviewDialog).Single().Close()
                               End Sub
        timer.Start()
        item.PerformClick()
        Return pages
    End Function

    Function PixelsOf(page As Bitmap, color As Color) As Integer
        Return Pixels.Count(page, Function(c) c.ToArgb = color.ToArgb)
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
        Dim pages = PrintImagePages(graph.PrintImageToolStripMenuItem, graph.PrintDocument1)
        Assert.Single(pages)
        Assert.True(PixelsOf(pages(0), Color.Bisque) > 100000)
        ' The shaded region, drawn on the window before the preview covered it.
        Assert.True(PixelsOf(pages(0), Color.Aqua) > 10000)
        graph.Close()
        Dim normal = NormalTests.ShowNormal()
        normal.command10.PerformClick()
        pages = PrintImagePages(normal.PrintTSM, normal.PrintDocument1)
        Assert.Single(pages)
        Assert.True(PixelsOf(pages(0), Color.Bisque) > 100000)
        Assert.True(PixelsOf(pages(0), Color.FromArgb(153, 255, 153)) > 1000)
    End Sub
End Class
