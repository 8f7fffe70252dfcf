Module Pixels

    ''' <summary>Counts the pixels of an area of a form's client, as the screen shows it, that match.</summary>
    Function Count(form As Form, area As Rectangle, match As Func(Of Color, Boolean)) As Integer
        Application.DoEvents()
        Dim onScreen = form.RectangleToScreen(area)
        Using shot As New Bitmap(onScreen.Width, onScreen.Height), g = Graphics.FromImage(shot)
            g.CopyFromScreen(onScreen.Location, Point.Empty, onScreen.Size)
            For x = 0 To shot.Width - 1
                For y = 0 To shot.Height - 1
                    If match(shot.GetPixel(x, y)) Then Count += 1
                Next
            Next
        End Using
    End Function
End Module
