Module Program

    ''' <summary>
    ''' ShowDialog returns when the form hides, which is what its Close button does, so the
    ''' program ends then.
    ''' </summary>
    Sub Main()
        Dim form As New frmNormal
        form.ShowDialog()
    End Sub
End Module
