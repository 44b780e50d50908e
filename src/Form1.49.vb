' Draws the small figures attached to one line of a flat layout. For each of ten slots in
' SmallStereo(iline, ·) with a nonzero Pattern, it picks an anchor area and builds the figure's
' outline around the origin. It then shifts the outline into place and either strokes it with
' PlotLineFlat or, when PtestFile填滿 is checked, passes only a point count to
' PlotFillPolygonLineFlat. Slot 0 is anchored on the whole shape in FlatPP. Slots 1 to 9 are
' anchored on cells of a 3 by 3 grid over that shape, whose corners are written into the shared
' Four array. Outline points go both into the local am/bm/cm arrays and into the shared xx/yy
' arrays.
Imports System.Math
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' iline selects the row of FlatPP, SmallStereo and jpoint, and jpoint(iline) - 1 is taken as
    ''' the number of outline points. A value of 1 there makes every average below divide by zero.
    ''' </summary>
    Private Sub WWSmallFigPlotFlat(ByVal iline As Integer, ByVal jpoint() As Integer)
        Dim Pattern As Single
        Dim gx, gy, gz As Single
        Dim a As Integer
        Dim i, j As Integer
        Dim pdeg, R As Single
        Dim R1 As Single, angle As Single
        Dim nx, ny, nz As Single
        Dim am(120) As Single        'am(0~120) of 120度
        Dim ax As Single
        Dim bm(120) As Single        'bm(0~120) of Dirac
        Dim ay As Single
        Dim cm(120) As Single        'cm(0~120) of Normal
        Dim az As Single

        ' gg receives the 4 by 4 transform built by make一般轉軸 and is reused by every following
        ' ChangeCoordinateB call until the next make一般轉軸 rebuilds it.
        Dim gg(4, 4) As Single
        ' Slot 0 belongs to the whole shape, and slots 1 to 9 belong to the nine grid cells.
        For i = 0 To 9
            If SmallStereo(iline, i).Pattern <> 0 Then
                If i = 0 Then
                    gx = 0
                    gy = 0
                    gz = 0
                    ' Centroid of the shape's points 1 to jpoint(iline)-1; corners (0,0), (6,0),
                    ' (6,3) and (0,3) give (3, 1.5).
                    For j = 1 To jpoint(iline) - 1
                        gx = gx + FlatPP(iline, j, 1)
                        gy = gy + FlatPP(iline, j, 2)
                    Next
                    gx = gx / (jpoint(iline) - 1)
                    gy = gy / (jpoint(iline) - 1)
                    ' R is the mean distance from the centroid to those points, handed to
                    ' NormRatio together with the slot's Rratio.
                    R = 0
                    For j = 1 To jpoint(iline) - 1
                        R = R + Sqrt((FlatPP(iline, j, 1) - gx) ^ 2 + (FlatPP(iline, j, 2) - gy) ^ 2)
                    Next
                    R = R / (jpoint(iline) - 1)
                    ' The start vector runs from the centroid to the point numbered by vertice,
                    ' and z stays 0 on the flat layout.
                    ax = FlatPP(iline, SmallStereo(iline, i).vertice, 1) - gx
                    ay = FlatPP(iline, SmallStereo(iline, i).vertice, 2) - gy
                    az = 0
                    NormRatio(ax, ay, az, SmallStereo(iline, i).Rratio, R)
                Else
                    ' Thirds of the edges from point 1 to 2 and from point 1 to 4 span a 3 by 3
                    ' grid, laid out from point 1 as a parallelogram.
                    Suindex.d12x = (FlatPP(iline, 2, 1) - FlatPP(iline, 1, 1)) / 3
                    Suindex.d12y = (FlatPP(iline, 2, 2) - FlatPP(iline, 1, 2)) / 3
                    Suindex.d14x = (FlatPP(iline, 4, 1) - FlatPP(iline, 1, 1)) / 3
                    Suindex.d14y = (FlatPP(iline, 4, 2) - FlatPP(iline, 1, 2)) / 3
                    gx = 0
                    gy = 0
                    gz = 0
                    ' Slot i maps to column (i-1) Mod 3, and the Select below picks the row. Slot
                    ' 5 gives column 1, row 1, so Four(1) = P1 + d12 + d14, the first corner of
                    ' the middle cell.
                    a = (i - 1) Mod 3
                    Select Case i - 1
                        Case 0, 1, 2
                            Four(1, 1) = FlatPP(iline, 1, 1) + a * Suindex.d12x
                            Four(1, 2) = FlatPP(iline, 1, 2) + a * Suindex.d12y
                        Case 3, 4, 5
                            Four(1, 1) = FlatPP(iline, 1, 1) + a * Suindex.d12x + Suindex.d14x
                            Four(1, 2) = FlatPP(iline, 1, 2) + a * Suindex.d12y + Suindex.d14y
                        Case 6, 7, 8
                            Four(1, 1) = FlatPP(iline, 1, 1) + a * Suindex.d12x + 2 * Suindex.d14x
                            Four(1, 2) = FlatPP(iline, 1, 2) + a * Suindex.d12y + 2 * Suindex.d14y
                    End Select
                    ' The cell's corners keep the shape's order: 2 along d12, 4 along d14, 3
                    ' opposite 1. Only x and y are written, so the z column Four(·,3) used by
                    ' patterns 7 to 9 keeps whatever it already held.
                    Four(2, 1) = Four(1, 1) + Suindex.d12x
                    Four(2, 2) = Four(1, 2) + Suindex.d12y
                    Four(4, 1) = Four(1, 1) + Suindex.d14x
                    Four(4, 2) = Four(1, 2) + Suindex.d14y
                    Four(3, 1) = Four(4, 1) + Suindex.d12x
                    Four(3, 2) = Four(4, 2) + Suindex.d12y
                    ' These averages run over Four rows 1 to jpoint(iline)-1, the same count as
                    ' for the whole shape. With four corners, they give the cell's centre and its
                    ' mean corner distance.
                    For j = 1 To jpoint(iline) - 1
                        gx = gx + Four(j, 1)
                        gy = gy + Four(j, 2)
                    Next
                    gx = gx / (jpoint(iline) - 1)
                    gy = gy / (jpoint(iline) - 1)
                    R = 0
                    For j = 1 To jpoint(iline) - 1
                        R = R + Sqrt((Four(j, 1) - gx) ^ 2 + (Four(j, 2) - gy) ^ 2)
                    Next
                    R = R / (jpoint(iline) - 1)
                    ' As for slot 0, the vector runs from the cell centre to the cell corner named
                    ' by vertice.
                    ax = Four(SmallStereo(iline, i).vertice, 1) - gx
                    ay = Four(SmallStereo(iline, i).vertice, 2) - gy
                    az = 0
                    NormRatio(ax, ay, az, SmallStereo(iline, i).Rratio, R)
                End If
                Pattern = SmallStereo(iline, i).Pattern
                ' Every branch builds points around the origin first and adds the anchor
                ' afterwards. gz is 0 throughout, so cm is never actually shifted.
                Select Case Pattern
                    Case 1
                        am(0) = ax
                        bm(0) = ay
                        cm(0) = az
                        ' A z-axis step of 3 applied 120 times sums to 360, so am(120) lands back
                        ' on am(0) and the 121 points close a circle.
                        make一般轉軸(0, 0, 1, 3, gg)
                        For j = 1 To 120
                            ChangeCoordinateB(am(j - 1), bm(j - 1), cm(j - 1), am(j), bm(j), cm(j), gg)
                        Next
                        ' xx/yy are filled from index 0 here, while patterns 3 to 6, 8 and 9 start
                        ' at index 1.
                        For j = 0 To 120
                            xx(j) = am(j) + gx
                            yy(j) = bm(j) + gy
                            am(j) = am(j) + gx
                            bm(j) = bm(j) + gy
                            cm(j) = cm(j) + gz
                        Next
                        ' Each of the 120 segments is stroked only when fill is unchecked;
                        ' otherwise only the fill call runs.
                        For j = 1 To 120
                            If PtestFile填滿.Checked = False Then
                                PlotLineFlat(am(j - 1), bm(j - 1), am(j), bm(j))
                            End If
                        Next
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygonLineFlat(120)
                        End If

                    Case 2                     '畫二次對稱線段(正負的二點)
                        ' The start vector is first turned by the slot's Theda, and that turned
                        ' vector is the base for all six points.
                        make一般轉軸(0, 0, 1, SmallStereo(iline, i).Theda, gg)
                        ChangeCoordinateB(ax, ay, az, nx, ny, nz, gg)
                        ax = nx
                        ay = ny
                        az = nz
                        ' Index 1 is the tip and index 4 its mirror through the centre, the two
                        ' opposite points.
                        am(1) = ax
                        bm(1) = ay
                        cm(1) = az
                        am(4) = -ax
                        bm(4) = -ay
                        cm(4) = -az

                        ' Half-length copies turned +90 and -90 go to indices 2 and 6, and
                        ' 0.3-length copies turned +30 and -30 go to 3 and 5. Walking 1 to 6 then
                        ' visits tip, +90 side, +30 inner point, opposite tip, -30 inner point and
                        ' -90 side.
                        R1 = 0.5
                        make一般轉軸(0, 0, 1, 90, gg)
                        ChangeCoordinateB(ax * R1, ay * R1, az * R1, am(2), bm(2), cm(2), gg)
                        make一般轉軸(0, 0, 1, -90, gg)
                        ChangeCoordinateB(ax * R1, ay * R1, az * R1, am(6), bm(6), cm(6), gg)

                        R1 = 0.3
                        make一般轉軸(0, 0, 1, 30, gg)
                        ChangeCoordinateB(ax * R1, ay * R1, az * R1, am(3), bm(3), cm(3), gg)
                        make一般轉軸(0, 0, 1, -30, gg)
                        ChangeCoordinateB(ax * R1, ay * R1, az * R1, am(5), bm(5), cm(5), gg)

                        ' Index 0 repeats index 6, so segment 0-1 closes the six-segment outline.
                        am(0) = am(6)
                        bm(0) = bm(6)
                        cm(0) = cm(6)

                        For j = 0 To 6
                            xx(j) = am(j) + gx
                            yy(j) = bm(j) + gy
                            am(j) = am(j) + gx
                            bm(j) = bm(j) + gy
                            cm(j) = cm(j) + gz
                        Next
                        ' Unlike the other patterns, this outline is stroked even when fill is
                        ' checked.
                        For j = 1 To 6
                            PlotLineFlat(am(j - 1), bm(j - 1), am(j), bm(j))
                        Next
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygonLineFlat(6)
                        End If
                    Case 3, 4, 5, 6       '畫云形
                        ' Index 0 is the start vector turned by Theda, and each further step turns
                        ' by 360/Pattern. Pattern 4 gives 90-degree steps and five points, with
                        ' am(4) back on am(0), forming a square.
                        make一般轉軸(0, 0, 1, SmallStereo(iline, i).Theda, gg)
                        ChangeCoordinateB(ax, ay, az, am(0), bm(0), cm(0), gg)
                        make一般轉軸(0, 0, 1, 360 / (SmallStereo(iline, i).Pattern), gg)
                        For j = 1 To SmallStereo(iline, i).Pattern
                            ChangeCoordinateB(am(j - 1), bm(j - 1), cm(j - 1), am(j), bm(j), cm(j), gg)
                        Next
                        ' xx/yy are offset by one, holding the Pattern+1 points at indices 1 to
                        ' Pattern+1.
                        For j = 0 To SmallStereo(iline, i).Pattern
                            xx(j + 1) = am(j) + gx
                            yy(j + 1) = bm(j) + gy
                            am(j) = am(j) + gx
                            bm(j) = bm(j) + gy
                            cm(j) = cm(j) + gz
                        Next
                        For j = 1 To SmallStereo(iline, i).Pattern
                            If PtestFile填滿.Checked = False Then
                                PlotLineFlat(am(j - 1), bm(j - 1), am(j), bm(j))
                            End If
                        Next
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygonLineFlat(SmallStereo(iline, i).Pattern)
                        End If
                    Case 7
                        ' The triangle is the cell corner named by vertice plus its two
                        ' neighbours; vertice 1 uses corners 4, 1 and 2 and leaves out 3. The
                        ' fourth entry repeats the first to close the outline.
                        Select Case SmallStereo(iline, i).vertice
                            Case 1
                                ' TriangleSu takes each corner together with the centre (gx, gy,
                                ' 0) and pdeg and writes straight into xx/yy, so this pattern
                                ' never uses am/bm.
                                TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), gx, gy, 0, pdeg, xx(0), yy(0), nz)
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), gx, gy, 0, pdeg, xx(1), yy(1), nz)
                                TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), gx, gy, 0, pdeg, xx(2), yy(2), nz)
                                TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), gx, gy, 0, pdeg, xx(3), yy(3), nz)
                            Case 2
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), gx, gy, 0, pdeg, xx(0), yy(0), nz)
                                TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), gx, gy, 0, pdeg, xx(1), yy(1), nz)
                                TriangleSu(Four(3, 1), Four(3, 2), Four(3, 3), gx, gy, 0, pdeg, xx(2), yy(2), nz)
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), gx, gy, 0, pdeg, xx(3), yy(3), nz)
                            Case 3
                                TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), gx, gy, 0, pdeg, xx(0), yy(0), nz)
                                TriangleSu(Four(3, 1), Four(3, 2), Four(3, 3), gx, gy, 0, pdeg, xx(1), yy(1), nz)
                                TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), gx, gy, 0, pdeg, xx(2), yy(2), nz)
                                TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), gx, gy, 0, pdeg, xx(3), yy(3), nz)
                            Case 4
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), gx, gy, 0, pdeg, xx(0), yy(0), nz)
                                TriangleSu(Four(3, 1), Four(3, 2), Four(3, 3), gx, gy, 0, pdeg, xx(1), yy(1), nz)
                                TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), gx, gy, 0, pdeg, xx(2), yy(2), nz)
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), gx, gy, 0, pdeg, xx(3), yy(3), nz)
                        End Select
                        ' Segments 0-1, 1-2 and 2-3 are the triangle's three sides.
                        For j = 1 To 3
                            If PtestFile填滿.Checked = False Then
                                PlotLineFlat(xx(j - 1), yy(j - 1), xx(j), yy(j))
                            End If
                        Next
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygonLineFlat(3)
                        End If
                    Case 8                   '亦折線一
                        ' vertice is held in a Single here and names the cell corner the figure
                        ' grows from.
                        angle = SmallStereo(iline, i).vertice
                        ' The edge runs from that corner to the next one around the cell, with
                        ' corner 4 wrapping to 1; vertice 2 uses Four(3) - Four(2).
                        Select Case angle
                            Case 4
                                ax = Four(1, 1) - Four(SmallStereo(iline, i).vertice, 1)
                                ay = Four(1, 2) - Four(SmallStereo(iline, i).vertice, 2)
                                az = Four(1, 3) - Four(SmallStereo(iline, i).vertice, 3)
                            Case Else
                                ax = Four(SmallStereo(iline, i).vertice + 1, 1) - Four(SmallStereo(iline, i).vertice, 1)
                                ay = Four(SmallStereo(iline, i).vertice + 1, 2) - Four(SmallStereo(iline, i).vertice, 2)
                                az = Four(SmallStereo(iline, i).vertice + 1, 3) - Four(SmallStereo(iline, i).vertice, 3)
                        End Select
                        ' Index 0 is the corner and index 1 the edge tip. Indices 2 to 31 are 30
                        ' turns of 3, sweeping 90 degrees, and index 32 returns to the corner.
                        am(0) = 0
                        bm(0) = 0
                        cm(0) = 0
                        am(1) = ax
                        bm(1) = ay
                        cm(1) = az

                        make一般轉軸(0, 0, 1, 3, gg)
                        For j = 2 To 31
                            ChangeCoordinateB(am(j - 1), bm(j - 1), cm(j - 1), am(j), bm(j), cm(j), gg)
                        Next
                        am(32) = 0
                        bm(32) = 0
                        cm(32) = 0
                        ' All 33 points are shifted onto the chosen corner, not the cell centre,
                        ' and xx/yy again start at index 1.
                        For j = 0 To 32
                            xx(j + 1) = am(j) + Four(SmallStereo(iline, i).vertice, 1)
                            yy(j + 1) = bm(j) + Four(SmallStereo(iline, i).vertice, 2)
                            am(j) = am(j) + Four(SmallStereo(iline, i).vertice, 1)
                            bm(j) = bm(j) + Four(SmallStereo(iline, i).vertice, 2)
                            cm(j) = cm(j) + Four(SmallStereo(iline, i).vertice, 3)
                        Next
                        ' The 32 segments close the quarter-disc back at the corner.
                        For j = 1 To 32
                            If PtestFile填滿.Checked = False Then
                                PlotLineFlat(am(j - 1), bm(j - 1), am(j), bm(j))
                            End If
                        Next
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygonLineFlat(32)
                        End If
                    Case 9                 '亦折線二
                        angle = SmallStereo(iline, i).vertice
                        Select Case angle
                            Case 4
                                ax = Four(1, 1) - Four(SmallStereo(iline, i).vertice, 1)
                                ay = Four(1, 2) - Four(SmallStereo(iline, i).vertice, 2)
                                az = Four(1, 3) - Four(SmallStereo(iline, i).vertice, 3)
                            Case Else
                                ax = Four(SmallStereo(iline, i).vertice + 1, 1) - Four(SmallStereo(iline, i).vertice, 1)
                                ay = Four(SmallStereo(iline, i).vertice + 1, 2) - Four(SmallStereo(iline, i).vertice, 2)
                                az = Four(SmallStereo(iline, i).vertice + 1, 3) - Four(SmallStereo(iline, i).vertice, 3)
                        End Select
                        ' The outline starts at the edge midpoint and moves out to the edge tip.
                        ' Indices 2 to 31 then sweep 90 degrees at full length, and index 32 drops
                        ' to half length at that end.
                        am(0) = ax / 2
                        bm(0) = ay / 2
                        cm(0) = az / 2
                        am(1) = ax
                        bm(1) = ay
                        cm(1) = az

                        make一般轉軸(0, 0, 1, 3, gg)
                        For j = 2 To 31
                            ChangeCoordinateB(am(j - 1), bm(j - 1), cm(j - 1), am(j), bm(j), cm(j), gg)
                        Next
                        am(32) = am(31) / 2
                        bm(32) = bm(31) / 2
                        cm(32) = cm(31) / 2

                        ' Turning by -3 thirty times brings index 62 back to 0 degrees at half
                        ' length, the same point as index 0. The 62 segments therefore close a
                        ' quarter-ring between half and full edge length.
                        make一般轉軸(0, 0, 1, -3, gg)
                        For j = 33 To 62
                            ChangeCoordinateB(am(j - 1), bm(j - 1), cm(j - 1), am(j), bm(j), cm(j), gg)
                        Next
                        ' As in pattern 8, points are shifted onto the corner and xx/yy start at
                        ' index 1.
                        For j = 0 To 62
                            xx(j + 1) = am(j) + Four(SmallStereo(iline, i).vertice, 1)
                            yy(j + 1) = bm(j) + Four(SmallStereo(iline, i).vertice, 2)
                            am(j) = am(j) + Four(SmallStereo(iline, i).vertice, 1)
                            bm(j) = bm(j) + Four(SmallStereo(iline, i).vertice, 2)
                            cm(j) = cm(j) + Four(SmallStereo(iline, i).vertice, 3)
                        Next
                        For j = 1 To 62
                            If PtestFile填滿.Checked = False Then
                                PlotLineFlat(am(j - 1), bm(j - 1), am(j), bm(j))
                            End If
                        Next
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygonLineFlat(62)
                        End If
                End Select

            End If


        Next
    End Sub

End Class
