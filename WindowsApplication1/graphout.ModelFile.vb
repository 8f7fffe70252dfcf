' Reads a model export file, delimited by commas or double spaces, from the user's desktop into
' graphout's class-level fields, and deletes that file when the form closes. ioRead takes lines in
' a fixed order: a version header, a line of method values, a line of ranges, the sizes, then
' column and row names (which are read depends on the three-letter extension), and finally the
' coefficient matrix, which goes into a. The version number decides which lines exist, so reads
' must stay in file order. Fields such as nrows, ncols, a, ycname, yrname, method and value1 are
' shared with the rest of graphout. Any read or conversion error sends control to a handler that
' shows a message and returns False.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Reflection
Imports System.IO.File


Partial Public Class graphout

    ''' <summary>
    ''' Pairs an integer type code with two coordinate pairs in single precision.
    ''' </summary>
    Public Structure constraintpoints
        Public i_con_type As Integer
        Public x1 As Single
        Public y1 As Single
        Public x2 As Single
        Public y2 As Single
    End Structure
    Public Structure pointapiREAL
        Public x As Single
        Public Y As Single
    End Structure

    Public Function ioRead(ByVal fData As String) As Boolean ' Read data from disk
        Dim stuff() As String
        Dim i As Integer
        Dim j As Integer
        Dim p As Integer
        Dim temp As String
        Dim k As Integer
        Dim title As String
        Dim centernote As Integer
        Dim k1 As Integer
        Dim tstring As Object
        Dim ncols As Integer
        Dim nrows As Integer
        Dim versionnumber As Single
        Dim rowNames As String
        Dim graphtype As Object
        Dim titlex As Object
        Dim value3 As Single
        Dim min_nprobss As Integer
        Dim max_nprobss As Integer
        Dim r0 As Object
        Dim r1 As Object
        Dim r2 As Integer
        Dim fstart As Single
        Dim fstop As Single
        Dim num_con As Integer
        Dim j_end As Integer
        Dim Ynote As Integer
        yext = "LIN"

        ' The argument is replaced by the fixed desktop export path, the same one
        ' graphout_FormClosed deletes, so the caller's value is never read.
        fData = "C:\Users\" & Environ("Username") + "\" + "Desktop\ExcelOMQMv5Graph.lin" ' for when we debug

        fData = Trim(fData)
        If System.IO.File.Exists(fData) = False Then
            MsgBox("The file the Grapher is expecting, " + fData + " does not seem to exist")

            Return False
        End If
        ' From here on, any error jumps to problem and the function returns False. Examples are a
        ' missing field, a name index above 100, or a non-numeric text assigned to a numeric
        ' variable.
        On Error GoTo problem
        Using lstData As New FileIO.TextFieldParser(fData) ' We are reading a string
            lstData.TextFieldType = FileIO.FieldType.Delimited ' It is delimited
            lstData.SetDelimiters(",", "  ") ' by commas or 2 spaces
            stuff = lstData.ReadFields() ' First line has the version number
            'version number
            versionnumber = stuff(0)

            'graph type from problem e.g. decision tree:
            graphtype = stuff(1)

            submodel = stuff(2)
            centernote = stuff(3)
            yptitle = stuff(4)
            If yptitle = "" Then yptitle = "(untitled)"


            j = 2
            ' Files newer than version 5.1 carry an extra line whose first field holds the row
            ' names. Older files go straight to the method line.
            If versionnumber > 5.1 Then stuff = lstData.ReadFields()
            If versionnumber > 5.1 Then
                rowNames = stuff(0)
            End If

            stuff = lstData.ReadFields()
            method = stuff(0)
            minmaxtog = stuff(1)
            value1 = stuff(2)
            value2 = stuff(3)
            timeunit = stuff(4)
            titlex = stuff(5)
            value3 = stuff(6)

            stuff = lstData.ReadFields()
            min_nprobss = stuff(0)
            max_nprobss = stuff(1)
            r0 = stuff(2)
            r1 = stuff(3)
            r2 = stuff(4)
            fstart = stuff(5)
            fstop = stuff(6)

            ' The first of these reads discards a line; the second holds the row and column
            ' counts.
            stuff = lstData.ReadFields()
            stuff = lstData.ReadFields()
            nrows = stuff(0)
            ncols = stuff(1)
            Me.nrows = nrows
            ' The extension chooses which name lists follow. With the fixed path above it is
            ' always LIN.
            yext = UCase(Strings.Right(fData, 3))
            ' Both name arrays hold indices 0 to 100. The loops below read ncols+1 and nrows+1
            ' lines, one name per line.
            ReDim ycname(100), yrname(100)
            Select Case yext
                Case "FAC", "PRD", "WOR", "DEC", "BRE", "FOR", "LOC", "TRA", "LAY", "JOB", "LIN", "INT", "MIX", "GOA", "ASS", "LAY", "SIM", "GAM"
                    For j = 0 To ncols
                        stuff = lstData.ReadFields()
                        ycname(j) = stuff(0)
                    Next j
            End Select
            Select Case yext
                Case "FAC", "PRD", "WOR", "STA", "CAP", "DEC", "BRE", "FOR", "LOC", "TRA", "BAL", "LAY", "AGG", "MAT", "JOB", "LIN", "INT", "MIX", "GOA", "ASS", "PRO", "LOT", "LAY", "SIM", "INV", "GAM", "MAR", "NET", "PRO", "QUA"
                    ' Old QUA files, and INV files with submodel below 5 or version below 5.486,
                    ' have no row-name lines, so reading skips straight to the matrix.
                    If versionnumber < 5! And yext = "QUA" Then GoTo five
                    If yext = "INV" And (submodel < 5 Or versionnumber < 5.486) Then GoTo five
                    For j = 0 To nrows
                        stuff = lstData.ReadFields()
                        yrname(j) = stuff(0)
                    Next j
            End Select
five:
            stuff = lstData.ReadFields()
            num_con = stuff(0)
            j_end = nrows
            ReDim a(100, 100)
            For j = 0 To j_end
                If versionnumber > 3.9 Then
                    stuff = lstData.ReadFields()
                    p = 0
                    ' Leading empty fields are skipped to reach the row's first field.
                    Do While stuff(p) = ""
                        p = p + 1
                    Loop
                    If j > 0 Then
                        ' The two-space delimiter splits a row name that contains two spaces into
                        ' an extra field, so one more field is skipped.
                        If InStr(yrname(j), "  ") > 0 Then
                            p = p + 1
                        End If
                    End If
                    For i = 0 To num_con
                        temp = stuff(p + 1)
                        p = p + 1
                        ' One field may pack several values where a minus follows a space, and
                        ' each piece fills the next column. For example, '3 -2' gives k=2 and
                        ' stores Val('3'). It keeps '-2', advances i, and stores -2 in the
                        ' following column.
                        Do
                            k = InStr(temp, " -")
                            If k = 0 Then
                                a(j, i) = Val(temp)
                                Exit Do
                            Else
                                a(j, i) = Val(temp.Substring(0, k - 1))
                            End If
                            k1 = Len(temp)
                            temp = Strings.Right(temp, k1 - k)
                            i = i + 1
                        Loop
                    Next i
                End If
            Next j
            stuff = lstData.ReadFields()
            j = stuff(0)
            i = stuff(1)
            ' When centernote is 1000 or more, two more lines follow, and the title is the first
            ' field of the second one.
            If centernote >= 1000 Then
                stuff = lstData.ReadFields()
                stuff = lstData.ReadFields()
                title = stuff(0)
            End If
        End Using ' Stream is closed
        Me.nrows = nrows
        Me.ncols = ncols
        ' For SIM files that use method 4, from version 7.1 on, value1+1 rows are dropped from the
        ' count: nrows 20 with value1 5 gives 14.
        If yext = "SIM" And method = 4 And versionnumber >= 7.1 Then
            Me.nrows = nrows - value1 - 1
            tstring = Me.nrows
        Else
            tstring = Me.nrows
        End If
        ' Files before version 5 take the min/max toggle from the matrix's first cell, replacing
        ' the value read from the method line.
        If versionnumber < 5 Then minmaxtog = a(0, 0)
        Return True
problem:
        ' Whatever the user answers, the function returns False.
        temp = "We are unable to read this file. Please make certain that it is a POM-QM file. If you open the file in Notepad then the second line in the file should indicate 'POM for Windows' or 'QM for Windows'. Would you like to open the file in Notepad?"
        Ynote = MsgBox(temp, MsgBoxStyle.YesNo, "Trying to read bad file")
        ioRead = False
        On Error Resume Next
    End Function

    Private Sub graphout_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' This path matches the one ioRead reads.
        Dim fileName = "C:\Users\" & Environ("Username") + "\" + "Desktop\ExcelOMQMv5Graph.lin"
        ' The export is removed each time the window closes, unless it is already gone.
        If File.Exists(fileName) Then My.Computer.FileSystem.DeleteFile(fileName)
    End Sub

End Class
