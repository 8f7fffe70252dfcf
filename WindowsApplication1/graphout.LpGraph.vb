' Draws a two-variable linear program as a chart and, for linear problems, a table of corner
' points. Axis ranges come from the constraints' intercepts, and candidate corners come from each
' constraint's endpoints and from every pairwise intersection. Each candidate passes through
' lpCheckFeasible, which reports through the shared feasible flag, and feasible points collect in
' cornersXY. The feasible corners are ordered into a polygon in howard and filled. For "LIN" the
' objective is then scored at each distinct corner, the best is kept in xxxx, and one point is
' probed for unboundedness. Constraints, the isoprofit line, solution guides and a legend are
' drawn last, and some of them depend on the sol_unbounded and sol_notfeasible flags set earlier.
Partial Public Class graphout

    Public Sub aaa_lpgraph()
        Dim i As Object
        Dim int_grph_chr As String
        Dim m, jj As Object
        Dim xny, r2, blank, yqty, j, n As Object
        Dim xname, yname As String
        Dim nrowao, xx1, yy1, temp, mrg, tana, swp, r1, x As Object
        Dim xcol As Integer = 1
        Dim xcmin, xcmax, xCoord, y As Object
        Dim ycol As Integer = 2
        nnCols = ncols - 2
        nrowao = nrows
        Dim yyl, ys, ycmin, ycmax, yCoord, Z, aa, bb, dx, cc, elmn2, dy As Object
        Dim big_minmax As Single
        Dim ls(,) As Object
        Dim ls2(,) As Object
        Dim rowcnt As Integer
        Dim x1, y1 As Object
        ' big_minmax starts at the worst possible value for the chosen direction, so the first
        ' corner scored always replaces it.
        If yrname(0) = "Maximize" Then
            minmaxtog = 1
            big_minmax = -INFINITY
        Else
            minmaxtog = 2
            big_minmax = INFINITY
        End If
        xxmax = 0
        yymax = 0
        xxmin = 0
        yymin = 0
        ' For each row with a positive coefficient, the axis intercept is right-hand side divided
        ' by that coefficient. The largest intercepts set the axis extents; for example, 2x + 4y
        ' with right-hand side 8 gives xxmax 4 and yymax 2.
        For i = 1 To nrows
            xny = a(i, nnCols + 2)
            If a(i, xcol) > 0 Then
                If xny / a(i, xcol) > xxmax Then xxmax = xny / a(i, xcol)
            End If
            If a(i, ycol) > 0 Then
                If xny / a(i, ycol) > yymax Then yymax = xny / a(i, ycol)
            End If
        Next i
        blank = 0.3
        xname = ycname(xcol)
        yname = ycname(ycol)
        ' Only the x extent picks the scale, and both axes use it; for example, xxmax 4 becomes
        ' 400 drawing units, while xxmax 150 stays 150.
        If xxmax < 100 Then
            lPmult = 100
        Else
            lPmult = 1
        End If
        xxmax = xxmax * lPmult
        yymax = yymax * lPmult
        drawaxes(xname, yname, blank, 0)
        numFeasible = 0 ' initial number of feasible points found so far to define the polygon
        ' Sizes the corner buffer as a triangular count of the constraint rows plus spare rows.
        temp = (nrows + 2) * (nrows + 1) / 2 '- up to 3 decision variables, no more than 3 constraints in the optimal basis.
        ' With 3 rows, temp is (5*4)/2 = 10, so cornersXY gets rows 0 to 20. Column 3 flags a
        ' point: -1 means it is scored later and 0 means it is not.
        ReDim cornersXY(temp + 10, 3)
        ReDim corner(nrows + 2)
        ' Row 0 of corner holds the origin and the far corner (xxmax, yymax), divided by lPmult to
        ' return to problem units.
        corner(0).x1 = 0 : corner(0).y1 = 0 ' x=0 and y=0 lines
        i = 0
        With corner(i)
            x = .x1 : y = .y1
            lpCheckFeasible(x, y)
            If feasible Then cornersXY(numFeasible, 3) = -1 'Not an original corner
            corner(0).x2 = xxmax / lPmult
            corner(0).y2 = yymax / lPmult
        End With
        i = 0
        With corner(i)
            x = .x2 : y = .y2
            lpCheckFeasible(x, y)
            If feasible Then cornersXY(numFeasible, 3) = 0 'Original corner
        End With
        nEnd = nrows
        ' For "MIX" the last row is left out of the corner building, drawing and labelling below,
        ' but the pairwise loop still runs m up to nrows.
        If yext = "MIX" Then nEnd = nEnd - 1
        For i = 1 To nEnd  'program fails in a few locations when a[i, 2] = 0
            xny = a(i, nnCols + 2)
            ' A row with a zero right-hand side is a line through the origin. Its end is stored as
            ' (-1, ratio of coefficients), and neither end goes through the feasibility check.
            If xny = 0 And Not a(i, ycol) = 0 Then
                corner(i).y1 = 0
                corner(i).x1 = 0
                corner(i).x2 = -1
                corner(i).y2 = a(i, xcol) / a(i, ycol)
            ElseIf Not a(i, ycol) = 0 And Not a(i, xcol) = 0 Then
                corner(i).i_con_type = 1
                yCoord = xny / a(i, ycol)
                corner(i).y1 = CSng(yCoord)
                corner(i).x1 = 0
                With corner(i)
                    x = .x1 : y = .y1
                    lpCheckFeasible(x, y)
                    If feasible Then cornersXY(numFeasible, 3) = -1 'Not an original corner
                    xCoord = xny / a(i, xcol)
                    corner(i).x2 = CSng(xCoord)
                    corner(i).y2 = 0
                    x = .x2 : y = .y2
                    lpCheckFeasible(x, y)
                    If feasible Then cornersXY(numFeasible, 3) = -1 'Not an original corner
                End With
            ElseIf a(i, ycol) > 0 And a(i, xcol) = 0 Then
                'if a(i,1)=0 then constraint is restricting variable 2; x not limited
                corner(i).i_con_type = 2
                ' A horizontal line runs from the y axis out to the x extent. Its right end is
                ' flagged 0, so that border point is drawn but never scored as an optimum.
                yCoord = xny / a(i, ycol)
                corner(i).y1 = CSng(yCoord)
                corner(i).x1 = 0
                With corner(i)
                    x = .x1 : y = .y1
                    lpCheckFeasible(x, y)
                    If feasible Then cornersXY(numFeasible, 3) = -1 'Not an original corner
                    corner(i).y2 = y
                    corner(i).x2 = xxmax / lPmult
                    x = .x2 : y = .y2
                    lpCheckFeasible(x, y)
                    If feasible Then cornersXY(numFeasible, 3) = 0 'Original corner
                End With
            ElseIf a(i, ycol) = 0 And a(i, xcol) > 0 Then
                'if a(i,2)=0 then constraint is restricting variable 1; y not limited
                corner(i).i_con_type = 3
                ' A vertical line runs from the x axis up to the y extent, and its top end is
                ' likewise flagged 0. Rows that match none of the branches add no endpoints.
                xCoord = xny / a(i, xcol)
                corner(i).x1 = CSng(xCoord)
                corner(i).y1 = 0
                With corner(i)
                    x = .x1 : y = .y1
                    lpCheckFeasible(x, y)
                    If feasible Then cornersXY(numFeasible, 3) = -1 'Not an original corner
                    corner(i).x2 = x
                    corner(i).y2 = yymax / lPmult
                    x = .x2 : y = .y2
                    lpCheckFeasible(x, y)
                    If feasible Then cornersXY(numFeasible, 3) = 0 'Original corner
                End With
            End If
        Next i
        ' The flag uses -1 because that is VB's True, so Not on it works in the tests further
        ' down.
        If numFeasible = 0 Then sol_notfeasible = -1
        For i = 1 To nEnd
            lpDrawconstraint(i)
        Next i
        ' only draw corners when not MPS external file..
        If yext = "LIN" Or yext = "INT" Or yext = "MIX" Then
            For i = 1 To nEnd
                aa = a(i, 1) : bb = a(i, 2)
                dx = a(i, 4)
                ' Solves aa*x + bb*y = dx and cc*x + elmn2*y = dy by elimination. For x + y = 4
                ' and x - y = 0, the denominator is -1 - 1 = -2, y = (0 - 4)/-2 = 2 and x = -(2 -
                ' 4) = 2.
                For m = i + 1 To nrowao 'for every i pair combination with m...
                    ' INFINITY is a sentinel: parallel lines leave x and y unchanged, so the test
                    ' further down fails and the pair adds no point.
                    y = INFINITY : x = INFINITY
                    cc = a(m, 1) : elmn2 = a(m, 2)
                    dy = a(m, 4)
                    If aa <> 0 Then
                        If elmn2 - cc * bb / aa <> 0 Then
                            y = (dy - cc * dx / aa) / (elmn2 - cc * bb / aa)
                            x = -(y * bb / aa - dx / aa)
                        End If
                    ElseIf cc <> 0 Then
                        ' Here aa is 0, so the expression reduces to bb, and a nonzero value
                        ' counts as True. Then y = dx/bb and x = (dy - elmn2*y)/cc; pairs where
                        ' both x coefficients are zero are skipped.
                        If aa * (dy / cc - elmn2 / cc) + bb Then
                            y = dx / (aa * (dy / cc - elmn2 / cc) + bb)
                            x = -(y * elmn2 / cc - dy / cc)
                        End If
                    Else : GoTo nextm
                    End If
                    feasible = False
                    ' feasible is reset first so that a pair failing the range test cannot inherit
                    ' the previous pair's result.
                    If x >= 0 And y >= 0 And x < INFINITY And y < INFINITY Then
                        lpCheckFeasible(x, y) 'feasible determined in subroutine.
                    End If
                    If feasible Then
                        numFeasible = numFeasible + 1
                        cornersXY(numFeasible, 1) = CSng(x)
                        cornersXY(numFeasible, 2) = CSng(y)
                        cornersXY(numFeasible, 3) = -1
                    End If
nextm:
                Next m
            Next i
            ' After this loop xcmin,ycmin is the point with the smallest x (ties: smallest y) and
            ' xcmax,ycmax the one with the largest x (ties: largest y). These two points split the
            ' corners into an upper and a lower chain.
            xcmin = INFINITY : xcmax = 0 : ycmin = INFINITY : ycmax = 0
            'Order the corner points...
            For i = 1 To numFeasible
                If cornersXY(i, 1) < xcmin Then
                    xcmin = cornersXY(i, 1) : ycmin = cornersXY(i, 2)
                ElseIf cornersXY(i, 1) = xcmin Then
                    If cornersXY(i, 2) < ycmin Then
                        xcmin = cornersXY(i, 1) : ycmin = cornersXY(i, 2)
                    End If
                End If
                If cornersXY(i, 1) > xcmax Then
                    xcmax = cornersXY(i, 1) : ycmax = cornersXY(i, 2)
                ElseIf cornersXY(i, 1) = xcmax Then
                    If cornersXY(i, 2) > ycmax Then
                        xcmax = cornersXY(i, 1) : ycmax = cornersXY(i, 2)
                    End If
                End If
            Next i
            ' tana is the slope of the chord between the extreme points; when the extremes share
            ' an x, the chord is treated as horizontal.
            If xcmax - xcmin <> 0 Then tana = (ycmax - ycmin) / (xcmax - xcmin) Else tana = 0
            ReDim ls(numFeasible, 2)
            ReDim ls2(numFeasible, 2)
            xx1 = 0 : yy1 = 0
            For i = 1 To numFeasible
                x = cornersXY(i, 1)
                y = cornersXY(i, 2)
                ' Points on or above the chord go to ls and points below it go to ls2. For the
                ' square (0,0),(4,0),(4,4),(0,4), the chord runs from (0,0) to (4,4), so only
                ' (4,0) lands in ls2.
                yyl = ycmin + tana * (x - xcmin) 'line connecting point 1 at(xcmin,ycmin) w/ point 2 at (xcmax,ycmax)
                If y >= yyl Then
                    xx1 = xx1 + 1 : ls(xx1, 1) = x : ls(xx1, 2) = y 'draw all corner(feasible) points above and on line connecting point 1 and 2 to form polygon
                Else
                    yy1 = yy1 + 1 : ls2(yy1, 1) = x : ls2(yy1, 2) = y
                End If
            Next i
            'sort ls just above line connecting point 1 to point 2 in increasing x,y order
            For i = 1 To xx1 - 1
                For m = i + 1 To xx1
                    If ls(i, 1) > ls(m, 1) Or (ls(i, 1) = ls(m, 1) And ls(i, 2) > ls(m, 2)) Then
                        For jj = 1 To 2
                            swp = ls(i, jj) : ls(i, jj) = ls(m, jj) : ls(m, jj) = swp
                        Next jj
                    End If
                Next m
            Next i
            'sort ls2 below line connecting point 1 to point 2 in decreasing x,y order
            For i = 1 To yy1 - 1
                For m = i + 1 To yy1
                    If ls2(i, 1) < ls2(m, 1) Or (ls2(i, 1) = ls2(m, 1) And ls2(i, 2) < ls2(m, 2)) Then
                        For jj = 1 To 2
                            swp = ls2(i, jj) : ls2(i, jj) = ls2(m, jj) : ls2(m, jj) = swp
                        Next jj
                    End If
                Next m
            Next i
            ' The upper chain in ascending order followed by the lower chain in descending order
            ' walks the polygon boundary; the square comes out as (0,0),(0,4),(4,4),(4,0). Only
            ' adjacent duplicates are dropped, and n counts the vertices kept.
            ReDim howard(numFeasible)
            n = 0
            For i = 1 To xx1
                If n = 0 Or ls(i, 1) <> howard(n).x Or ls(i, 2) <> howard(n).y Then
                    n = n + 1 : howard(n).x = ls(i, 1) : howard(n).y = ls(i, 2)
                End If
            Next i
            For i = 1 To yy1
                If n = 0 Or ls2(i, 1) <> howard(n).x Or ls2(i, 2) <> howard(n).y Then
                    n = n + 1 : howard(n).x = ls2(i, 1) : howard(n).y = ls2(i, 2)
                End If
            Next i
            ' Fewer than three feasible points cannot form an area, so nothing is filled.
            ' Otherwise the axes are redrawn so they sit on top of the fill.
            If numFeasible < 3 Then
            Else
                hPolygon(n)
                drawaxes(xname, yname, blank, 0)
            End If
            If yext = "LIN" Then
                ' howard is reused to hold distinct scorable corners. Each candidate is compared
                ' with every corner kept so far, and row 0 of a holds the objective coefficients.
                ReDim howard(numFeasible) : j = 0
                For i = 1 To numFeasible
                    If Not cornersXY(i, 3) = 0 Then
                        For m = 1 To j
                            If howard(m).x = cornersXY(i, 1) And howard(m).y = cornersXY(i, 2) Then GoTo skipcorner
                        Next m
                        j = j + 1 : howard(j).x = cornersXY(i, 1) : howard(j).y = cornersXY(i, 2)
                        Z = howard(j).x * a(0, 1) + howard(j).y * a(0, 2)
                        If minmaxtog = 1 Then             'isoprofit shifted till it hits the last corner in the direction of increasing (max) z
                            ' The comparison is strict, so among tied corners the first one found
                            ' stays in xxxx.
                            If Z > big_minmax Then
                                big_minmax = Z
                                xxxx(1) = howard(j).x : xxxx(2) = howard(j).y
                            End If
                        Else
                            If Z < big_minmax Then
                                big_minmax = Z
                                xxxx(1) = howard(j).x : xxxx(2) = howard(j).y
                            End If
                        End If
skipcorner:
                    End If
                Next i
                ' Unboundedness probe: if the point one unit further along both axes from the best
                ' corner is feasible and scores higher, the problem is marked unbounded and
                ' big_minmax is raised.
                If yext = "LIN" And Not sol_notfeasible Then
                    If (yrname(0) = "Maximize") And Not sol_unbounded Then
                        x1 = xxxx(1) + 1 : y1 = xxxx(2) + 1
                        For i = 1 To nrows
                            lpCheckFeasible(x1, y1)
                            If feasible Then
                                Z = x1 * a(0, 1) + y1 * a(0, 2)
                                If Z > big_minmax Then
                                    sol_unbounded = -1
                                    big_minmax = Z
                                    Exit For
                                End If
                            End If
                        Next i
                    End If
                    ' One grid row per distinct corner, with three columns x, y and Z.
                    grNum = j : ssCreate(Problem, j, 3) : ssColumnBackColor(Problem, 0, WHITE)
                    ' The grid is built either way but is shown only when the problem is bounded.
                    If Not sol_unbounded Then Problem.Visible = True
                    For m = 0 To 2
                        Problem.Columns(m).width = Problem.Width / 3
                    Next
                    Problem.Columns(0).Name = ycname(1)
                    Problem.Columns(1).Name = ycname(2)
                    Problem.Columns(2).Name = "Z"
                    For rowcnt = 0 To Problem.RowCount - 1
                        ' Grid rows are 0-based and howard is 1-based, so grid row 0 shows
                        ' howard(1).
                        i = rowcnt + 1
                        Z = howard(i).x * a(0, 1) + howard(i).y * a(0, 2)
                        For m = 0 To 2
                            ssRowCellBackColor(Problem, rowcnt, m, Color.White)
                            ssRowCellForeColor(Problem, rowcnt, m, BLACK)
                        Next m
                        Problem(0, rowcnt).Value = howard(i).x
                        Problem(1, rowcnt).Value = howard(i).y
                        Problem(2, rowcnt).Value = howard(i).x * a(0, 1) + howard(i).y * a(0, 2)
                        ' Every corner that ties the best Z is highlighted. After an unbounded
                        ' probe, big_minmax is above every corner, so none is highlighted.
                        If Z = big_minmax Then
                            For m = 0 To 2
                                ssRowCellForeColor(Problem, rowcnt, m, solClranswer)
                            Next m
                        End If

                    Next rowcnt
                End If
            End If
        End If
        ' Constraints are drawn again after the fill so the lines and their labels appear over the
        ' polygon.
        For i = 1 To nEnd
            lplabelconstraint(i)
            lpDrawconstraint(i)
        Next i
        hforecolor(solClranswer2)
        If yext = "LIN" Or yext = "MIX" Or yext = "INT" Then 'plot isoprofit cost mimimization line passing through (xxxx(1),xxxx(2))
            If (Not (sol_unbounded) And Not (sol_notfeasible)) Then
                lpDrawIsoprofit()
            End If
            hDrawStyle(0)
        End If
            If (Not (sol_unbounded) And Not (sol_notfeasible)) Then
                hDrawStyle(2)
                ForeColor = graphForeGround
                ' For "MIX" and "INT" the marked point comes from variables rather than from the
                ' corner search.
                If yext = "MIX" Or yext = "INT" Then
                    xxxx(1) = variables(0, 1) * lPmult
                    xxxx(2) = variables(0, 2) * lPmult
                End If
                ' xxxx is scaled to drawing units only for drawing and is divided back afterwards,
                ' so later code sees the same units as before.
                xxxx(1) = xxxx(1) * lPmult
                xxxx(2) = xxxx(2) * lPmult
                ' Draws two guide lines from the solution point, one down to the x axis and one
                ' across to the y axis.
                hline(xxxx(1), 0, xxxx(1), xxxx(2))
                hline(0, xxxx(2), xxxx(1), xxxx(2))
                xxxx(1) = xxxx(1) / lPmult
                xxxx(2) = xxxx(2) / lPmult
            End If
            If (Not (sol_unbounded) And Not (sol_notfeasible)) Then
                hfillstyle(1)
                hforecolor(RGB(0, 128, 128))
                If yext = "MIX" Or yext = "INT" Then
                    xxxx(1) = variables(0, 1) * lPmult
                    xxxx(2) = variables(0, 2) * lPmult
                End If
                xxxx(1) = xxxx(1) * lPmult
                xxxx(2) = xxxx(2) * lPmult
                ' The marker radius follows the scaled x extent; for example, xxmax 400 gives a
                ' radius of about 13.3.
                hCircle(xxxx(1), xxxx(2), xxmax / 30)
                xxxx(1) = xxxx(1) / lPmult
                xxxx(2) = xxxx(2) / lPmult
            End If
            'print the original equation constraints 
            hforecolor(solClranswer)
            ' The legend sits right of the plot. Each sample line runs from 5% past the x extent
            ' to 95% of gxmax, scaled by the zoom setting.
            ys = gymax * 0.67
            print_on_axis(4, 0, ys, "Constraints")
            ys = gymax * 0.67 * grZoom.Value / 100
            yqty = hTextHeight("A")
            ys = ys + 2 * yqty
            mrg = 0.05 : r1 = 1 + mrg : r2 = 1 - mrg
            hDrawStyle(0)
            hline(xxmax * r1, ys, gxmax * r2 * grZoom.Value / 100, ys)
            hforecolor(solClranswer2)
            ys = gymax * 0.33 * grZoom.Value / 100
            ' "GOA" problems get no isoprofit entry in the legend.
            If Not yext = "GOA" Then
                print_on_axis(4, 0, ys, "Isoprofit Line")
                hDrawStyle(2)
                ys = ys + 2 * yqty
                ys = ys * grZoom.Value / 100
                hline(xxmax * r1, ys, gxmax * r2 * grZoom.Value / 100, ys)
            End If
            ' Only "INT" problems get the integer-point entry in the legend.
            If yext = "INT" Then
                hforecolor(RGB(0, 128, 128))
                ys = gymax * 0.01
                print_on_axis(4, 0, ys, "Integer points")
                hDrawStyle(1)
                ys = ys + 1.5 * yqty
                hCurrentX(xxmax * r1)
                hCurrentY(ys)
                hPrint(int_grph_chr + int_grph_chr + int_grph_chr)
            End If
            'reset back to original colors.
            hforecolor(graph_forecolor)
            Problem.Refresh()
    End Sub
End Class
