' Helpers for the graphout class that turn numbers into display text and set up DataGridView
' grids. hFrmt picks a format string from how close the value is to a whole number, then returns
' the trimmed formatted text. The ss routines address cells column first, then row, matching
' DataGridView.Item, and ssCreate rebuilds a grid before the colour routines style its cells.
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class graphout

    ''' <summary>
    ''' Integer format with digit grouping, which hFrmt uses only when its intsep flag is set.
    ''' </summary>
    Public Const frmt_int As String = "####,0"

    Private highlightedRow As Object

    ''' <summary>
    ''' Returns xx as trimmed text, for example 3 gives "3", 2.5 gives "####0.0#" and so "2.5", 0.25
    ''' gives ".0#" and so ".25", and 2.0004 gives "2" because its fraction is below 0.001. On Error
    ''' Resume Next lets a failing step be skipped rather than raised.
    ''' </summary>
    Function hFrmt(ByVal xx As Single) As String
        On Error Resume Next

        'return a format for formatting this value as string

        Dim intsep As Boolean   ' separate every third digit
        Dim neg As Boolean      ' allow for negative numbers
        Dim fmat As String      ' return value
        Dim decc As Boolean     ' use decimal "." or decimal ","
        Dim xdecimals As Integer = 2   ' number of decimals expected

        neg = False
        intsep = False
        decc = False

        Dim x As Object = abs(xx)
        If neg Then x = 1 + 0.1

        ' Whole values get an integer format with no decimal point.
        If x = Fix(x) Then
            If intsep Then
                fmat = frmt_int
            Else
                fmat = "####0"
            End If
        ElseIf x > Fix(x) And (x - (Fix(x + 1 / 10 ^ xdecimals))) < 1 / 10 ^ (xdecimals + 1) Then
            'Number is very close to an integer, only one decimal.
            If intsep Then
                fmat = frmt_int
            Else
                fmat = "####0"
            End If

        ElseIf x < Fix(x) And ((x + 1) - Fix(x)) < 1 / 10 ^ (xdecimals + 1) Then
            'Number is very close to an integer, only one decimal.
            If intsep Then
                fmat = frmt_int
            Else
                fmat = "####0"
            End If
        ElseIf abs(x - Fix(x)) < 1 / 10 ^ (xdecimals + 1) Then
            If intsep Then
                fmat = frmt_int
            Else
                fmat = "####0"
            End If

        Else
            ' Values below 1 in magnitude use ".0", so no leading zero is printed.
            If abs(xx) < 1 Then
                If decc Then
                    fmat = "0.0"
                Else
                    fmat = ".0"
                End If

            Else
                If intsep Then
                    fmat = "####,0.0"
                Else
                    fmat = "####0.0"
                End If
            End If

            If Not neg Then
                ' With xdecimals at 2 this appends one optional "#", so a trailing zero in the
                ' second decimal is dropped.
                fmat = fmat + StrDup(xdecimals - 1, "#")
            Else
                fmat = fmat + StrDup(xdecimals - 1, "0")
            End If
        End If

        Return Trim(Format(xx, fmat))

    End Function

    Function abs(ByVal x As Single) As Single
        Return Math.Abs(x)
    End Function

    Sub ssRowCellBackColor(x As DataGridView, row As Integer, col As Integer, colorx As Color)
        x.Item(col, row).Style.BackColor = colorx
    End Sub

    Sub ssRowCellForeColor(x As DataGridView, row As Integer, col As Integer, colorx As Long)
        ' colorx is an OLE colour value, narrowed to Integer before ColorTranslator.FromOle
        ' converts it.
        x.Item(col, row).Style.ForeColor = ColorTranslator.FromOle(CInt(colorx))
    End Sub

    Sub ssColumnBackColor(x As DataGridView, col As Integer, colorx As Long)

        ' Colours every current row, so rows added later keep their default style.
        For I As Integer = 0 To x.RowCount - 1
            x.Item(col, I).Style.BackColor = ColorTranslator.FromOle(CInt(colorx))
        Next I

    End Sub


    ''' <summary>
    ''' Empties the grid and sizes it to nRows by nCols, adding an extra row or column in the cases
    ''' tested below.
    ''' </summary>
    Sub ssCreate(DGV As DataGridView, nRows As Integer, nCols As Integer)
        iStartEdit = False
        DGV.CancelEdit()
        ' Any exception from clearing is ignored, so resizing still runs.
        Try
            DGV.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            DGV.Rows.Clear()
            DGV.Columns.Clear()
        Catch ex As Exception

        End Try

        DGV.RowCount = nRows
        'Central form level-subtitles are rows

        ' This row stores the 3 cross section codes
        If DGV.Tag = "data" And yext <> "WAI" Then DGV.RowCount = nRows + 1

        ' Grids in the form named dataform get one extra column when yext is "LIN".
        If yext = "LIN" And DGV.Parent.Name = "dataform" Then
            DGV.ColumnCount = nCols + 1
        Else
            DGV.ColumnCount = nCols
        End If

        Dim CI As Integer

        ' Sorting is turned off so the row order set by the code is kept.
        For CI = 0 To DGV.ColumnCount - 1
            DGV.Columns(CI).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

End Class
