Module Pixels

    ''' <summary>Counts the pixels of a picture that match.</summary>
    Function Count(picture As Bitmap, match As Func(Of Color, Boolean)) As Integer
        For x = 0 To picture.Width - 1
            For y = 0 To picture.Height - 1
                If match(picture.GetPixel(x, y)) Then Count += 1
            Next
        Next
    End Function

    ''' <summary>Counts the pixels of an area of a form's client, as the screen shows it, that match.</summary>
    Function Count(form As Form, area As Rectangle, match As Func(Of Color, Boolean)) As Integer
        Application.DoEvents()
        Dim onScreen = form.RectangleToScreen(area)
        Using shot As New Bitmap(onScreen.Width, onScreen.Height), g = Graphics.FromImage(shot)
            g.CopyFromScreen(onScreen.Location, Point.Empty, onScreen.Size)
            Return Count(shot, match)
        End Using
    End Function
End Module
