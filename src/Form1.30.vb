' Draws small stereo marks for one line's cell onto a shared drawing buffer, and draws the a, b
' and c axes. WWSmallFigPlotStereoMake goes through the ten SmallStereo slots of a line. For each
' slot it finds a centre, a mean radius and a vertex offset, either for the whole cell (slot 0) or
' for one of nine third-sized sub-cells (slots 1 to 9). It then builds an outline by chaining
' coordinate changes and writes the shifted x and y into the shared SuDeclar.xx and SuDeclar.yy
' arrays. Depending on PtestFile填滿 it strokes the outline with PlotLine3 or calls
' PlotFillPolygon3F, which reads xx and yy from index 1 upward.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Imports System.Drawing.Imaging
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' A slot whose Pattern is 0 is skipped. The slot index picks which cell supplies the centre
	''' and vertex, and Pattern picks the outline shape. Points stay as offsets through every
	''' ChangeCoordinateB call. They are shifted by the centre only afterwards, or by a Four corner
	''' for patterns 8 and 9.
	''' </summary>
	Private Sub WWSmallFigPlotStereoMake(ByVal iline As Integer, ByVal jpoint() As Integer)
        Dim n, j, k As Integer
        Dim aa, bb, cc As Single
        Dim px, py, pz As Single
        Dim leftV, tempX, tempY, tempZ As Single
        Dim Rt(4, 4) As Single
        Dim rr As Single
        ' Scratch outline buffers with indices 0 to 120. Pattern 1 uses all 121 entries, so a
        ' larger point count would need a larger bound here.
        Dim x(120), y(120), z(120) As Single
        Dim xz As Single
        Dim pnumber As Single


        'Bravais Lattice cc1-cc3,for  2013/010/5
        'small cell
        'small cell o


        For j = 0 To 9 Step 1
            If SuDeclar.SmallStereo(iline, j).Pattern <> 0 Then
                If j = 0 Then


                    aa = 0
                    bb = 0
                    cc = 0

                    ' Averages points 1 to jpoint(iline) - 1 of this line, which leaves the last
                    ' stored point out of the centroid. A jpoint of 1 makes the divisor zero, and
                    ' the Single averages then become NaN instead of raising an error.
                    For n = 1 To jpoint(iline) - 1 Step 1
                        aa = aa + SuDeclar.xYzP(iline, n, 1)
                        bb = bb + SuDeclar.xYzP(iline, n, 2)
                        cc = cc + SuDeclar.xYzP(iline, n, 3)
                    Next n
                    aa = aa / (jpoint(iline) - 1)
                    bb = bb / (jpoint(iline) - 1)
                    cc = cc / (jpoint(iline) - 1)
                    ' rr is the mean distance of those points from the centroid. For a square with
                    ' corners (±1, ±1, 0), the centroid is the origin and rr is Sqrt(2), about
                    ' 1.414.
                    rr = 0
                    For n = 1 To jpoint(iline) - 1 Step 1
                        rr = rr + Sqrt((SuDeclar.xYzP(iline, n, 1) - aa) ^ 2 + _
                        (SuDeclar.xYzP(iline, n, 2) - bb) ^ 2 + _
                        (SuDeclar.xYzP(iline, n, 3) - cc) ^ 2)
                    Next n
                    rr = rr / (jpoint(iline) - 1)

                    ' This is the offset of the chosen vertex from the centroid. Because vertice
                    ' indexes xYzP directly, it must lie within the line's stored points. The
                    ' offset is passed to NormRatio together with Rratio and rr before it is used
                    ' as the outline's seed.
                    px = SuDeclar.xYzP(iline, SuDeclar.SmallStereo(iline, j).vertice, 1) - aa
                    py = SuDeclar.xYzP(iline, SuDeclar.SmallStereo(iline, j).vertice, 2) - bb
                    pz = SuDeclar.xYzP(iline, SuDeclar.SmallStereo(iline, j).vertice, 3) - cc
                    SuSubFun.NormRatio(px, py, pz, SuDeclar.SmallStereo(iline, j).Rratio, rr)

                Else
                    ' The sides from point 1 to point 2 and from point 1 to point 4 are cut into
                    ' thirds, giving a three-by-three grid of sub-cells. Slots 1 to 9 each pick
                    ' one sub-cell.
                    SuDeclar.Suindex.d12x = (SuDeclar.xYzP(iline, 2, 1) - SuDeclar.xYzP(iline, 1, 1)) / 3
                    SuDeclar.Suindex.d12y = (SuDeclar.xYzP(iline, 2, 2) - SuDeclar.xYzP(iline, 1, 2)) / 3
                    SuDeclar.Suindex.d12z = (SuDeclar.xYzP(iline, 2, 3) - SuDeclar.xYzP(iline, 1, 3)) / 3

                    SuDeclar.Suindex.d14x = (SuDeclar.xYzP(iline, 4, 1) - SuDeclar.xYzP(iline, 1, 1)) / 3
                    SuDeclar.Suindex.d14y = (SuDeclar.xYzP(iline, 4, 2) - SuDeclar.xYzP(iline, 1, 2)) / 3
                    SuDeclar.Suindex.d14z = (SuDeclar.xYzP(iline, 4, 3) - SuDeclar.xYzP(iline, 1, 3)) / 3

                    aa = 0
                    bb = 0
                    cc = 0

                    ' n is the column and the Case picks the row. For j = 5, j - 1 is 4, so n = 1
                    ' and the row is 3 To 5; corner 1 is then point 1 plus one d12 step plus one
                    ' d14 step.
                    n = (j - 1) Mod 3
                    Select Case j - 1
                        Case 0 To 2
                            SuDeclar.Four(1, 1) = SuDeclar.xYzP(iline, 1, 1) + n * SuDeclar.Suindex.d12x
                            SuDeclar.Four(1, 2) = SuDeclar.xYzP(iline, 1, 2) + n * SuDeclar.Suindex.d12y
                            SuDeclar.Four(1, 3) = SuDeclar.xYzP(iline, 1, 3) + n * SuDeclar.Suindex.d12z
                        Case 3 To 5
                            SuDeclar.Four(1, 1) = SuDeclar.xYzP(iline, 1, 1) + n * SuDeclar.Suindex.d12x + SuDeclar.Suindex.d14x
                            SuDeclar.Four(1, 2) = SuDeclar.xYzP(iline, 1, 2) + n * SuDeclar.Suindex.d12y + SuDeclar.Suindex.d14y
                            SuDeclar.Four(1, 3) = SuDeclar.xYzP(iline, 1, 3) + n * SuDeclar.Suindex.d12z + SuDeclar.Suindex.d14z
                        Case 6 To 8
                            SuDeclar.Four(1, 1) = SuDeclar.xYzP(iline, 1, 1) + n * SuDeclar.Suindex.d12x + 2 * SuDeclar.Suindex.d14x
                            SuDeclar.Four(1, 2) = SuDeclar.xYzP(iline, 1, 2) + n * SuDeclar.Suindex.d12y + 2 * SuDeclar.Suindex.d14y
                            SuDeclar.Four(1, 3) = SuDeclar.xYzP(iline, 1, 3) + n * SuDeclar.Suindex.d12z + 2 * SuDeclar.Suindex.d14z
                    End Select

                    ' Corners go round the sub-cell in the order 1, 2, 3, 4. Corner 2 steps along
                    ' d12, corner 4 along d14, and corner 3 along both. Consecutive indices
                    ' therefore share an edge, and 4 wraps back to 1, which patterns 8 and 9 rely
                    ' on.
                    SuDeclar.Four(2, 1) = SuDeclar.Four(1, 1) + SuDeclar.Suindex.d12x
                    SuDeclar.Four(2, 2) = SuDeclar.Four(1, 2) + SuDeclar.Suindex.d12y
                    SuDeclar.Four(2, 3) = SuDeclar.Four(1, 3) + SuDeclar.Suindex.d12z

                    SuDeclar.Four(4, 1) = SuDeclar.Four(1, 1) + SuDeclar.Suindex.d14x
                    SuDeclar.Four(4, 2) = SuDeclar.Four(1, 2) + SuDeclar.Suindex.d14y
                    SuDeclar.Four(4, 3) = SuDeclar.Four(1, 3) + SuDeclar.Suindex.d14z

                    SuDeclar.Four(3, 1) = SuDeclar.Four(4, 1) + SuDeclar.Suindex.d12x
                    SuDeclar.Four(3, 2) = SuDeclar.Four(4, 2) + SuDeclar.Suindex.d12y
                    SuDeclar.Four(3, 3) = SuDeclar.Four(4, 3) + SuDeclar.Suindex.d12z

                    ' Uses the same centroid and mean-radius rule as slot 0, applied to the four
                    ' sub-cell corners, so vertice must be 1 to 4 here.
                    For n = 1 To 4 Step 1
                        aa = aa + SuDeclar.Four(n, 1)
                        bb = bb + SuDeclar.Four(n, 2)
                        cc = cc + SuDeclar.Four(n, 3)
                    Next n
                    aa = aa / 4
                    bb = bb / 4
                    cc = cc / 4
                    rr = 0
                    For n = 1 To 4 Step 1
                        rr = rr + Sqrt((SuDeclar.Four(n, 1) - aa) ^ 2 + _
                        (SuDeclar.Four(n, 2) - bb) ^ 2 + _
                        (SuDeclar.Four(n, 3) - cc) ^ 2)
                    Next n
                    rr = rr / 4

                    px = SuDeclar.Four(SuDeclar.SmallStereo(iline, j).vertice, 1) - aa
                    py = SuDeclar.Four(SuDeclar.SmallStereo(iline, j).vertice, 2) - bb
                    pz = SuDeclar.Four(SuDeclar.SmallStereo(iline, j).vertice, 3) - cc
                    SuSubFun.NormRatio(px, py, pz, SuDeclar.SmallStereo(iline, j).Rratio, rr)
                End If

                ' The shifted x and y go both to the local arrays, which are used for stroking,
                ' and to xx and yy, which are used for filling.
                Select Case SuDeclar.SmallStereo(iline, j).Pattern
                    Case 1
                        x(0) = px
                        y(0) = py
                        z(0) = pz

                        ' One matrix built from the line's cc1 to cc3 with angle 3 is applied 120
                        ' times in a chain, each point from the one before. Patterns 3 to 6 use
                        ' 360 / Pattern to close a polygon, so 120 steps of 3 make a full turn and
                        ' point 120 comes back near point 0.
                        SuSubFun.make一般轉軸(SuDeclar.cc1(iline), SuDeclar.cc2(iline), SuDeclar.cc3(iline), 3, Rt)
                        For n = 1 To 120 Step 1
                            SuSubFun.ChangeCoordinateB(x(n - 1), y(n - 1), z(n - 1), x(n), y(n), z(n), Rt)
                        Next n

                        ' xx is filled from index 1 because PlotFillPolygon3F reads xx(1) to
                        ' xx(Nosu). The fill uses 120 of the 121 points; the last point nearly
                        ' repeats the first.
                        For k = 0 To 120 Step 1
                            SuDeclar.xx(k + 1) = x(k) + aa
                            SuDeclar.yy(k + 1) = y(k) + bb

                            x(k) = x(k) + aa
                            y(k) = y(k) + bb
                            z(k) = z(k) + cc
                        Next k

                        ' The check box is tested inside the loop, so with filling on the loop
                        ' draws nothing and only the fill below runs.
                        For n = 1 To 120 Step 1
                            If PtestFile填滿.Checked = False Then
                                PlotLine3(x(n - 1), y(n - 1), x(n), y(n))
                            End If
                        Next

                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygon3F(120)
                        End If

                    Case 2
                        ' The vertex offset is first turned by the slot's Theda, and the result
                        ' becomes the seed for all six points.
                        SuSubFun.make一般轉軸(SuDeclar.cc1(iline), SuDeclar.cc2(iline), SuDeclar.cc3(iline), SuDeclar.SmallStereo(iline, j).Theda, Rt)
                        SuSubFun.ChangeCoordinateB(px, py, pz, tempX, tempY, tempZ, Rt)
                        px = tempX
                        py = tempY
                        pz = tempZ
                        ' Point 1 is the seed and point 4 is its mirror through the centre. Points
                        ' 2 and 6 are the seed at half length changed by +90 and -90, and points 3
                        ' and 5 are the seed at 0.3 length changed by +30 and -30. This gives the
                        ' outline order 1, 2, 3, 4, 5, 6.
                        x(1) = px
                        y(1) = py
                        z(1) = pz
                        x(4) = -px
                        y(4) = -py
                        z(4) = -pz

                        xz = 0.5
                        SuSubFun.make一般轉軸(SuDeclar.cc1(iline), SuDeclar.cc2(iline), SuDeclar.cc3(iline), 90, Rt)
                        SuSubFun.ChangeCoordinateB(px * xz, py * xz, pz * xz, x(2), y(2), z(2), Rt)

                        SuSubFun.make一般轉軸(SuDeclar.cc1(iline), SuDeclar.cc2(iline), SuDeclar.cc3(iline), -90, Rt)
                        SuSubFun.ChangeCoordinateB(px * xz, py * xz, pz * xz, x(6), y(6), z(6), Rt)

                        xz = 0.3
                        SuSubFun.make一般轉軸(SuDeclar.cc1(iline), SuDeclar.cc2(iline), SuDeclar.cc3(iline), 30, Rt)
                        SuSubFun.ChangeCoordinateB(px * xz, py * xz, pz * xz, x(3), y(3), z(3), Rt)

                        SuSubFun.make一般轉軸(SuDeclar.cc1(iline), SuDeclar.cc2(iline), SuDeclar.cc3(iline), -30, Rt)
                        SuSubFun.ChangeCoordinateB(px * xz, py * xz, pz * xz, x(5), y(5), z(5), Rt)

                        '暫時改11/08/2013
                        x(0) = x(6)
                        ' Point 0 copies point 6, so the first stroked segment closes the outline
                        ' from 6 back to 1.
                        y(0) = y(6)
                        z(0) = z(6)
                        ' Unlike the other patterns, this writes xx(k) rather than xx(k + 1). As a
                        ' result xx(1) to xx(6) hold points 1 to 6, and the fill of 6 gets the six
                        ' distinct points without the duplicate.
                        For k = 0 To 6 Step 1
                            SuDeclar.xx(k) = x(k) + aa
                            SuDeclar.yy(k) = y(k) + bb

                            x(k) = x(k) + aa
                            y(k) = y(k) + bb
                            z(k) = z(k) + cc
                        Next k

                        For n = 1 To 6 Step 1
                            If PtestFile填滿.Checked = False Then
                                PlotLine3(x(n - 1), y(n - 1), x(n), y(n))
                            End If
                        Next

                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygon3F(6)
                        End If

                    Case 3, 4, 5, 6
                        ' Patterns 3 to 6 are regular polygons with Pattern corners. The seed is
                        ' turned by Theda, then a matrix with angle 360 / Pattern is chained
                        ' Pattern times. For Pattern 4 the angle is 90, and x(4) returns near
                        ' x(0).
                        SuSubFun.make一般轉軸(SuDeclar.cc1(iline), SuDeclar.cc2(iline), SuDeclar.cc3(iline), SuDeclar.SmallStereo(iline, j).Theda, Rt)
                        SuSubFun.ChangeCoordinateB(px, py, pz, x(0), y(0), z(0), Rt)

                        SuSubFun.make一般轉軸(SuDeclar.cc1(iline), SuDeclar.cc2(iline), SuDeclar.cc3(iline), (360 / SuDeclar.SmallStereo(iline, j).Pattern), Rt)

                        For n = 1 To SuDeclar.SmallStereo(iline, j).Pattern Step 1
                            SuSubFun.ChangeCoordinateB(x(n - 1), y(n - 1), z(n - 1), x(n), y(n), z(n), Rt)
                        Next n

                        ' Writes Pattern + 1 points into xx(1) onward, and the fill uses the first
                        ' Pattern of them.
                        For k = 0 To SuDeclar.SmallStereo(iline, j).Pattern Step 1
                            SuDeclar.xx(k + 1) = x(k) + aa
                            SuDeclar.yy(k + 1) = y(k) + bb

                            x(k) = x(k) + aa
                            y(k) = y(k) + bb
                            z(k) = z(k) + cc
                        Next k

                        For n = 1 To SuDeclar.SmallStereo(iline, j).Pattern Step 1
                            If PtestFile填滿.Checked = False Then
                                PlotLine3(x(n - 1), y(n - 1), x(n), y(n))
                            End If
                        Next

                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygon3F(SuDeclar.SmallStereo(iline, j).Pattern)
                        End If

                    ' Draws a triangle from three of the sub-cell's Four corners, chosen by
                    ' vertice: 1 leaves out corner 3, 2 leaves out 4, 3 leaves out 1, and 4 leaves
                    ' out 2. TriangleSu gets each corner with the centre aa, bb and writes into
                    ' xx(i), yy(i).
                    Case 7

                        '點形式 7=triangle  ,8=43333 ,9 =33444
                        Select Case SuDeclar.SmallStereo(iline, j).vertice
                            Case 1

                                TriangleSu(SuDeclar.Four(4, 1), SuDeclar.Four(4, 2), SuDeclar.Four(4, 3), aa, bb, 0, leftV, SuDeclar.xx(0), SuDeclar.yy(0), tempZ)
                                TriangleSu(SuDeclar.Four(1, 1), SuDeclar.Four(1, 2), SuDeclar.Four(1, 3), aa, bb, 0, leftV, SuDeclar.xx(1), SuDeclar.yy(1), tempZ)
                                TriangleSu(SuDeclar.Four(2, 1), SuDeclar.Four(2, 2), SuDeclar.Four(2, 3), aa, bb, 0, leftV, SuDeclar.xx(2), SuDeclar.yy(2), tempZ)
                                TriangleSu(SuDeclar.Four(4, 1), SuDeclar.Four(4, 2), SuDeclar.Four(4, 3), aa, bb, 0, leftV, SuDeclar.xx(3), SuDeclar.yy(3), tempZ)
                            Case 2

                                TriangleSu(SuDeclar.Four(1, 1), SuDeclar.Four(1, 2), SuDeclar.Four(1, 3), aa, bb, 0, leftV, SuDeclar.xx(0), SuDeclar.yy(0), tempZ)
                                TriangleSu(SuDeclar.Four(2, 1), SuDeclar.Four(2, 2), SuDeclar.Four(2, 3), aa, bb, 0, leftV, SuDeclar.xx(1), SuDeclar.yy(1), tempZ)
                                TriangleSu(SuDeclar.Four(3, 1), SuDeclar.Four(3, 2), SuDeclar.Four(3, 3), aa, bb, 0, leftV, SuDeclar.xx(2), SuDeclar.yy(2), tempZ)
                                TriangleSu(SuDeclar.Four(1, 1), SuDeclar.Four(1, 2), SuDeclar.Four(1, 3), aa, bb, 0, leftV, SuDeclar.xx(3), SuDeclar.yy(3), tempZ)
                            Case 3

                                TriangleSu(SuDeclar.Four(2, 1), SuDeclar.Four(2, 2), SuDeclar.Four(2, 3), aa, bb, 0, leftV, SuDeclar.xx(0), SuDeclar.yy(0), tempZ)
                                TriangleSu(SuDeclar.Four(3, 1), SuDeclar.Four(3, 2), SuDeclar.Four(3, 3), aa, bb, 0, leftV, SuDeclar.xx(1), SuDeclar.yy(1), tempZ)
                                TriangleSu(SuDeclar.Four(4, 1), SuDeclar.Four(4, 2), SuDeclar.Four(4, 3), aa, bb, 0, leftV, SuDeclar.xx(2), SuDeclar.yy(2), tempZ)
                                TriangleSu(SuDeclar.Four(2, 1), SuDeclar.Four(2, 2), SuDeclar.Four(2, 3), aa, bb, 0, leftV, SuDeclar.xx(3), SuDeclar.yy(3), tempZ)
                            Case 4

                                TriangleSu(SuDeclar.Four(1, 1), SuDeclar.Four(1, 2), SuDeclar.Four(1, 3), aa, bb, 0, leftV, SuDeclar.xx(0), SuDeclar.yy(0), tempZ)
                                TriangleSu(SuDeclar.Four(3, 1), SuDeclar.Four(3, 2), SuDeclar.Four(3, 3), aa, bb, 0, leftV, SuDeclar.xx(1), SuDeclar.yy(1), tempZ)
                                TriangleSu(SuDeclar.Four(4, 1), SuDeclar.Four(4, 2), SuDeclar.Four(4, 3), aa, bb, 0, leftV, SuDeclar.xx(2), SuDeclar.yy(2), tempZ)
                                TriangleSu(SuDeclar.Four(1, 1), SuDeclar.Four(1, 2), SuDeclar.Four(1, 3), aa, bb, 0, leftV, SuDeclar.xx(3), SuDeclar.yy(3), tempZ)
                        End Select

                        ' Strokes xx(0) to xx(3) directly from the shared arrays. The corner
                        ' passed for xx(3) is the same one passed for xx(0), so the strokes close,
                        ' while the fill reads xx(1) to xx(3), the three distinct corners.
                        For n = 1 To 3 Step 1
                            If PtestFile填滿.Checked = False Then
                                PlotLine3(SuDeclar.xx(n - 1), SuDeclar.yy(n - 1), SuDeclar.xx(n), SuDeclar.yy(n))
                            End If
                        Next

                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygon3F(3)
                        End If
                    Case 8

                        ' Pattern 8 draws a sector at corner vertice of the sub-cell. The seed is
                        ' the edge from that corner to the next one round the cell, with corner 4
                        ' wrapping to corner 1; for vertice 2, the edge runs from Four(2) to
                        ' Four(3).
                        pnumber = SuDeclar.SmallStereo(iline, j).vertice

                        Select Case (pnumber)
                            Case 4
                                px = SuDeclar.Four(1, 1) - SuDeclar.Four(pnumber, 1)
                                py = SuDeclar.Four(1, 2) - SuDeclar.Four(pnumber, 2)
                                pz = SuDeclar.Four(1, 3) - SuDeclar.Four(pnumber, 3)
                            Case Else
                                px = SuDeclar.Four(pnumber + 1, 1) - SuDeclar.Four(pnumber, 1)
                                py = SuDeclar.Four(pnumber + 1, 2) - SuDeclar.Four(pnumber, 2)
                                pz = SuDeclar.Four(pnumber + 1, 3) - SuDeclar.Four(pnumber, 3)
                        End Select

                        ' Point 0 is the corner itself and point 1 is the edge end. Points 2 to 31
                        ' chain a matrix about axis (0, 0, 1) with angle 3, so thirty steps total
                        ' 90. Point 32 returns to the corner, closing the pie shape.
                        x(0) = 0
                        y(0) = 0
                        z(0) = 0
                        x(1) = px
                        y(1) = py
                        z(1) = pz
                        SuSubFun.make一般轉軸(0, 0, 1, 3, Rt)
                        For n = 2 To 31 Step 1
                            SuSubFun.ChangeCoordinateB(x(n - 1), y(n - 1), z(n - 1), x(n), y(n), z(n), Rt)
                        Next n
                        x(32) = 0
                        y(32) = 0
                        z(32) = 0

                        ' These points are shifted by the corner, not by the centroid aa, bb, cc
                        ' that the other patterns use.
                        For k = 0 To 32 Step 1
                            SuDeclar.xx(k + 1) = x(k) + SuDeclar.Four(pnumber, 1)
                            SuDeclar.yy(k + 1) = y(k) + SuDeclar.Four(pnumber, 2)

                            x(k) = x(k) + SuDeclar.Four(pnumber, 1)
                            y(k) = y(k) + SuDeclar.Four(pnumber, 2)
                            z(k) = z(k) + SuDeclar.Four(pnumber, 3)
                        Next k

                        For n = 1 To 32 Step 1
                            If PtestFile填滿.Checked = False Then
                                PlotLine3(x(n - 1), y(n - 1), x(n), y(n))
                            End If

                        Next

                        ' The fill of 32 reads xx(1) to xx(32), which are points 0 to 31. Point 32
                        ' is the corner again and is not needed to close a filled polygon.
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygon3F(32)
                        End If
                    Case 9
                        ' Pattern 9 takes the same corner and edge seed as pattern 8, but draws a
                        ' band between two arcs instead of a sector.
                        pnumber = SuDeclar.SmallStereo(iline, j).vertice

                        Select Case (pnumber)
                            Case 4
                                px = SuDeclar.Four(1, 1) - SuDeclar.Four(pnumber, 1)
                                py = SuDeclar.Four(1, 2) - SuDeclar.Four(pnumber, 2)
                                pz = SuDeclar.Four(1, 3) - SuDeclar.Four(pnumber, 3)
                            Case Else
                                px = SuDeclar.Four(pnumber + 1, 1) - SuDeclar.Four(pnumber, 1)
                                py = SuDeclar.Four(pnumber + 1, 2) - SuDeclar.Four(pnumber, 2)
                                pz = SuDeclar.Four(pnumber + 1, 3) - SuDeclar.Four(pnumber, 3)
                        End Select

                        ' The outer arc runs at the full edge length, starting from point 1. The
                        ' inner arc runs at half that length, starting at point 32 and stepping
                        ' back by -3 degrees for 30 steps, ending on point 0.
                        x(0) = px / 2
                        ' Point 0 at half the edge is also where the inner arc ends, so the
                        ' outline closes from point 62 back to point 0 without an extra point.
                        y(0) = py / 2
                        z(0) = pz / 2
                        x(1) = px
                        y(1) = py
                        z(1) = pz
                        SuSubFun.make一般轉軸(0, 0, 1, 3, Rt)
                        For n = 2 To 31 Step 1
                            SuSubFun.ChangeCoordinateB(x(n - 1), y(n - 1), z(n - 1), x(n), y(n), z(n), Rt)
                        Next n
                        x(32) = x(31) / 2
                        y(32) = y(31) / 2
                        z(32) = z(31) / 2
                        ' Rt must be rebuilt with -3 before the inner loop. Keeping the +3 matrix
                        ' would carry the inner arc further round instead of back.
                        SuSubFun.make一般轉軸(0, 0, 1, -3, Rt)
                        For n = 33 To 62 Step 1
                            SuSubFun.ChangeCoordinateB(x(n - 1), y(n - 1), z(n - 1), x(n), y(n), z(n), Rt)
                        Next n

                        ' Writes 63 points, indices 0 to 62, which stay within the 0 to 120 bound
                        ' of the scratch arrays.
                        For k = 0 To 62 Step 1
                            SuDeclar.xx(k + 1) = x(k) + SuDeclar.Four(pnumber, 1)
                            SuDeclar.yy(k + 1) = y(k) + SuDeclar.Four(pnumber, 2)

                            x(k) = x(k) + SuDeclar.Four(pnumber, 1)
                            y(k) = y(k) + SuDeclar.Four(pnumber, 2)
                            z(k) = z(k) + SuDeclar.Four(pnumber, 3)
                        Next k

                        For n = 1 To 62 Step 1
                            If PtestFile填滿.Checked = False Then
                                PlotLine3(x(n - 1), y(n - 1), x(n), y(n))
                            End If

                        Next

                        ' Point 62 lands back on point 0's position, so filling xx(1) to xx(62),
                        ' which are points 0 to 61, already gives the closed band.
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygon3F(62)
                        End If

                End Select
            End If
        Next j


    End Sub
    ''' <summary>
    ''' Maps xx(1..Nosu) and yy(1..Nosu) to screen points by scaling with StereoPolyhedronScale and
    ''' adding StereoPolyhedronCx and StereoPolyhedronCy, then fills them with Brushset on
    ''' myBuffer3. Callers must fill xx and yy from index 1, because index 0 is ignored. For Cx =
    ''' 200, scale 50 and xx(1) = 1.2, the first X is 260.
    ''' </summary>
    Public Sub PlotFillPolygon3F(ByVal Nosu As Single)
        Dim j As Integer
        ' Fewer than two points draw nothing. Otherwise ppF is redimensioned to exactly Nosu
        ' entries, discarding its previous contents.
        If Nosu < 2 Then Exit Sub
        ReDim SuDeclar.ppF(Nosu - 1)
        For j = 1 To Nosu
            SuDeclar.ppF(j - 1).X = SuDeclar.StereoPolyhedronCx + SuDeclar.xx(j) * SuDeclar.StereoPolyhedronScale
            SuDeclar.ppF(j - 1).Y = SuDeclar.StereoPolyhedronCy + SuDeclar.yy(j) * SuDeclar.StereoPolyhedronScale
        Next j
        SuDeclar.myBuffer3.Graphics.FillPolygon(SuDeclar.Brushset, SuDeclar.ppF)
    End Sub
    ''' <summary>
    ''' Draws the a, b and c axes. The origin is converted once into xx(1), yy(1), and each axis end
    ''' from Raa, Rbb or Rcc is converted into xx(2), yy(2) just before its
    ''' DrawOneLineStereoPolyhedron call. Because xx(2) is overwritten three times, each conversion
    ''' must stay right before its own draw call. The three calls differ only in their sixth value
    ''' and their label.
    ''' </summary>
    Private Sub PlotAxisStereoPolyhedron()
        Dim z As Single
        Dim z2 As Single

        SuSubFun.ChangeCoordinate(0, 0, 0, SuDeclar.xx(1), SuDeclar.yy(1), z)

        SuSubFun.ChangeCoordinate(SuDeclar.Raa1, SuDeclar.Raa2, SuDeclar.Raa3, SuDeclar.xx(2), SuDeclar.yy(2), z2)
        DrawOneLineStereoPolyhedron(2, 2, 0, 100, 0, 190, "a")

        SuSubFun.ChangeCoordinate(SuDeclar.Rbb1, SuDeclar.Rbb2, SuDeclar.Rbb3, SuDeclar.xx(2), SuDeclar.yy(2), z2)
        DrawOneLineStereoPolyhedron(2, 2, 0, 100, 0, 220, "b")

        SuSubFun.ChangeCoordinate(SuDeclar.Rcc1, SuDeclar.Rcc2, SuDeclar.Rcc3, SuDeclar.xx(2), SuDeclar.yy(2), z2)
        DrawOneLineStereoPolyhedron(2, 2, 0, 100, 0, 250, "c")
    End Sub
End Class
