Imports System.Text.RegularExpressions
Imports WindowsApplication1

''' <summary>
''' Does the host program's part for graphout: writes a model to the file ioRead reads (its fixed
''' Windows path, which under Mono is one file name in the current directory), then shows the form,
''' whose own Load reads and draws it.
''' </summary>
Module Model

    Function FileName() As String
        Environment.SetEnvironmentVariable("Username", "tester")
        Dim code = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "graphout.ModelFile.vb"))
        Return "C:\Users\tester\" & Regex.Match(code, "Desktop\\[^""]*\.lin").Value
    End Function

    Function ShowGraph(model As String) As graphout
        File.WriteAllText(FileName(), model)
        Dim form As New graphout
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' A model in the export format. Each row reads "X1,X2,relation,rhs", relation 1 for &lt;=,
    ''' 2 for = and 3 for &gt;=.
    ''' </summary>
    Function Lin(goal As String, objective As String, ParamArray rows() As String) As String
        Dim s = "5.0,15,0,0,Test" & vbLf & "0,1,0,0,0,0,0" & vbLf & "0,0,0,0,0,0,0" & vbLf & "0" & vbLf &
            rows.Length & ",4" & vbLf & "X0" & vbLf & "X1" & vbLf & "X2" & vbLf & "relation" & vbLf & "RHS" & vbLf & goal & vbLf
        For i = 1 To rows.Length
            s &= "C" & i & vbLf
        Next
        s &= "4" & vbLf & goal & ",0," & objective & ",0,0" & vbLf
        For i = 1 To rows.Length
            s &= "C" & i & ",0," & rows(i - 1) & vbLf
        Next
        Return s & "0,0" & vbLf
    End Function
End Module
