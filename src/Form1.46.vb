' Draws up to ten small flat marks on one figure of a test item, one for each pTestPPSmall entry 0
' to 9 whose Pattern is nonzero. Entry 0 is placed about the centroid of the figure's vertices.
' Entries 1 to 9 each take one cell of a three-by-three grid cut from the parallelogram on
' vertices 1, 2 and 4. Pattern picks the shape, and its points are built around the origin by
' repeated rotation about the z axis, shifted back into place, copied to the shared xx and yy
' arrays, then drawn as segments or filled as PtestFile填滿 selects.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' cx and cy go unchanged to every plotting call. 題號, 選項 and 第幾圖 select the figure in pTestData
    ''' and pTestPPSmall. 幾邊形 is the divisor of both centroid averages, so it must be nonzero.
    ''' </summary>
    Private Sub WWSmallFigPlotFlatTest(ByVal 題號 As Integer, ByVal 選項 As Integer, ByVal 第幾圖 As Integer, ByVal 幾邊形 As Integer, ByVal cx As Single, ByVal cy As Single)
        '作用:矢量圖形多型繪製(PatternN之中指定圖形)
        'cx，cy為顯示比例

        Dim NormFlag, NormFlag2 As Boolean
        Dim SX, SY, SZ As Single
        Dim MaxiRadi, aveSX, aveSY, aveSZ As Single
        Dim Ratio As Single
        Dim Matr(4, 4) As Single
        Dim invert As Single
        Dim i As Integer
        Dim Face As Integer
        Dim Radi As Single
        ' Point buffers span indices 0 to 120, which fits the 121 points of the Pattern 1 circle;
        ' the other shapes use fewer slots.
        Dim RndX(120) As Single, RndY(120) As Single, RndZ(120) As Single
        Dim Xout(120) As Single, Yout(120) As Single, Zout(120) As Single
        Dim Xout2(120) As Single, Yout2(120) As Single, Zout2(120) As Single
        Dim XRout As Single, YRout As Single, ZRout As Single
        Dim RndPointCount As Integer
        Dim SX1, SY1, SZ1 As Single
        Dim KX, KY As Integer
        Dim Months, Months2, Months3 As Integer
        Dim Pattern11, vertice11 As Single

        ' The shared brush is reset to opaque black before anything is drawn.
        Brushset = New SolidBrush(Color.FromArgb(255, 0, 0, 0))

        ' Entries are handled in order 0 to 9, and an entry whose Pattern is 0 is skipped
        ' entirely.
        For RndPointCount = 0 To 9
            If pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).Pattern <> 0 Then
                If RndPointCount = 0 Then
                    aveSX = 0
                    aveSY = 0
                    aveSZ = 0
                    ' Centroid of the whole figure in all three coordinates, taken over vertices 1
                    ' to 幾邊形.
                    For i = 1 To 幾邊形
                        aveSX = aveSX + pTestData(題號, 選項, 第幾圖, i, 1)   'seperate
                        aveSY = aveSY + pTestData(題號, 選項, 第幾圖, i, 2)
                        aveSZ = aveSZ + pTestData(題號, 選項, 第幾圖, i, 3)
                    Next i
                    aveSX = aveSX / 幾邊形
                    aveSY = aveSY / 幾邊形
                    aveSZ = aveSZ / 幾邊形
                    ' MaxiRadi ends up as the mean distance of the vertices from the centroid, not
                    ' the largest; for a square of side 2 centred at the origin each vertex is
                    ' about 1.414 away, so that is the result.
                    MaxiRadi = 0
                    For i = 1 To 幾邊形
                        MaxiRadi = MaxiRadi + Sqrt((pTestData(題號, 選項, 第幾圖, i, 1) - aveSX) ^ 2 + (pTestData(題號, 選項, 第幾圖, i, 2) - aveSY) ^ 2 + (pTestData(題號, 選項, 第幾圖, i, 3) - aveSZ) ^ 2)
                    Next i
                    MaxiRadi = MaxiRadi / 幾邊形
                    ' The offset from the centroid to the entry's chosen vertex sets the direction
                    ' of the shape, and NormRatio is given it with the entry's Rratio and the mean
                    ' radius.
                    SX = pTestData(題號, 選項, 第幾圖, pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).vertice, 1) - aveSX   'seperate
                    SY = pTestData(題號, 選項, 第幾圖, pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).vertice, 2) - aveSY
                    SZ = pTestData(題號, 選項, 第幾圖, pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).vertice, 3) - aveSZ
                    NormRatio(SX, SY, SZ, pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).Rratio, MaxiRadi)
                Else
                    With Suindex
                        ' Steps of one third along edges 1→2 and 1→4 split the parallelogram on
                        ' vertices 1, 2 and 4 into a three-by-three grid of cells.
                        .d12x = (pTestData(題號, 選項, 第幾圖, 2, 1) - pTestData(題號, 選項, 第幾圖, 1, 1)) / 3
                        .d12y = (pTestData(題號, 選項, 第幾圖, 2, 2) - pTestData(題號, 選項, 第幾圖, 1, 2)) / 3
                        .d12z = (pTestData(題號, 選項, 第幾圖, 2, 3) - pTestData(題號, 選項, 第幾圖, 1, 3)) / 3
                        .d14x = (pTestData(題號, 選項, 第幾圖, 4, 1) - pTestData(題號, 選項, 第幾圖, 1, 1)) / 3
                        .d14y = (pTestData(題號, 選項, 第幾圖, 4, 2) - pTestData(題號, 選項, 第幾圖, 1, 2)) / 3
                        .d14z = (pTestData(題號, 選項, 第幾圖, 4, 3) - pTestData(題號, 選項, 第幾圖, 1, 3)) / 3
                    End With
                    aveSX = 0
                    aveSY = 0
                    aveSZ = 0
                    ' Entry n uses grid index n−1: Mod 3 gives the column along edge 1→2, and the
                    ' Case groups give the row along edge 1→4. For entry 6, index 5 is column 2,
                    ' row 1, so corner 1 becomes vertex 1 plus 2·d12 plus d14.
                    Months = (RndPointCount - 1) Mod 3
                    Select Case RndPointCount - 1
                        Case 0, 1, 2
                            Four(1, 1) = pTestData(題號, 選項, 第幾圖, 1, 1) + Months * Suindex.d12x   'seperate
                            Four(1, 2) = pTestData(題號, 選項, 第幾圖, 1, 2) + Months * Suindex.d12y
                            Four(1, 3) = pTestData(題號, 選項, 第幾圖, 1, 3) + Months * Suindex.d12z
                        Case 3, 4, 5
                            Four(1, 1) = pTestData(題號, 選項, 第幾圖, 1, 1) + Months * Suindex.d12x + Suindex.d14x
                            Four(1, 2) = pTestData(題號, 選項, 第幾圖, 1, 2) + Months * Suindex.d12y + Suindex.d14y
                            Four(1, 3) = pTestData(題號, 選項, 第幾圖, 1, 3) + Months * Suindex.d12z + Suindex.d14z
                        Case 6, 7, 8
                            Four(1, 1) = pTestData(題號, 選項, 第幾圖, 1, 1) + Months * Suindex.d12x + 2 * Suindex.d14x
                            Four(1, 2) = pTestData(題號, 選項, 第幾圖, 1, 2) + Months * Suindex.d12y + 2 * Suindex.d14y
                            Four(1, 3) = pTestData(題號, 選項, 第幾圖, 1, 3) + Months * Suindex.d12z + 2 * Suindex.d14z
                    End Select
                    ' Cell corners keep the figure's order: corner 2 is one step along d12, corner
                    ' 4 one step along d14, and corner 3 is diagonally opposite corner 1.
                    Four(2, 1) = Four(1, 1) + Suindex.d12x
                    Four(2, 2) = Four(1, 2) + Suindex.d12y
                    Four(2, 3) = Four(1, 3) + Suindex.d12z
                    Four(4, 1) = Four(1, 1) + Suindex.d14x
                    Four(4, 2) = Four(1, 2) + Suindex.d14y
                    Four(4, 3) = Four(1, 3) + Suindex.d14z
                    Four(3, 1) = Four(4, 1) + Suindex.d12x
                    Four(3, 2) = Four(4, 2) + Suindex.d12y
                    Four(3, 3) = Four(4, 3) + Suindex.d12z
                    ' Only x and y are averaged over the cell corners, so aveSZ stays 0 and the
                    ' cell centre lies in the z = 0 plane; the loop reads Four rows 1 to 幾邊形.
                    For i = 1 To 幾邊形
                        aveSX = aveSX + Four(i, 1)
                        aveSY = aveSY + Four(i, 2)
                    Next i
                    aveSX = aveSX / 幾邊形
                    aveSY = aveSY / 幾邊形
                    MaxiRadi = 0
                    For i = 1 To 幾邊形
                        MaxiRadi = MaxiRadi + Sqrt((Four(i, 1) - aveSX) ^ 2 + (Four(i, 2) - aveSY) ^ 2 + (Four(i, 3) - aveSZ) ^ 2)
                    Next i
                    MaxiRadi = MaxiRadi / 幾邊形
                    ' As for entry 0, the offset from the cell centre to the chosen corner sets
                    ' the shape's direction, and NormRatio gets the cell's mean corner distance.
                    SX = Four(pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).vertice, 1) - aveSX
                    SY = Four(pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).vertice, 2) - aveSY
                    SZ = Four(pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).vertice, 3) - aveSZ
                    NormRatio(SX, SY, SZ, pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).Rratio, MaxiRadi)
                    ' The z part of the cross product of the centre-to-corner-1 and
                    ' centre-to-corner-2 vectors gives the cell's winding. NormFlag is False when
                    ' it is negative, and Patterns 8 and 9 use it to choose the sweep direction.
                    NormFlag = True
                    VectorCrossNorm((Four(1, 1) - aveSX), (Four(1, 2) - aveSY), (Four(1, 3) - aveSZ), (Four(2, 1) - aveSX), (Four(2, 2) - aveSY), (Four(2, 3) - aveSZ), SX1, SY1, SZ1, Radi)
                    If SZ1 < 0 Then NormFlag = False
                End If
                ' Pattern values outside 1 to 9 match no branch and draw nothing.
                Pattern11 = pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).Pattern
                If Pattern11 = 1 Then
                    RndX(0) = SX
                    RndY(0) = SY
                    RndZ(0) = SZ
                    '做Nrml的原始Matrix
                    make一般轉軸(0, 0, 1, 3, Matr)
                    ' Pattern 1 is a circle: 120 rotations of 3 degrees about z, starting from the
                    ' offset vector, give points 1 to 120, so point 120 returns to point 0 after a
                    ' full turn.
                    For i = 1 To 120
                        ChangeCoordinateB(RndX(i - 1), RndY(i - 1), RndZ(i - 1), RndX(i), RndY(i), RndZ(i), Matr)
                    Next i
                    ' Points are moved back by the centre and copied into xx and yy one slot
                    ' higher, so xx(1) holds point 0.
                    For i = 0 To 120
                        xx(i + 1) = RndX(i) + aveSX
                        yy(i + 1) = RndY(i) + aveSY
                        RndX(i) = RndX(i) + aveSX   'seperate
                        RndY(i) = RndY(i) + aveSY
                        RndZ(i) = RndZ(i) + aveSZ
                    Next i
                    ' Outline mode draws each segment on its own, while fill mode draws none of
                    ' them and fills from xx and yy instead.
                    For i = 1 To 120
                        If PtestFile填滿.Checked = False Then PlotLinepTest(RndX(i - 1), RndY(i - 1), RndX(i), RndY(i), cx, cy)
                    Next i
                    If PtestFile填滿.Checked = True Then PlotFillPolygonTest(120, cx, cy)
                ElseIf Pattern11 = 2 Then
                    ' Pattern 2 first turns the offset by the entry's Theda angle. It then builds
                    ' a six-point outline: the tip at the offset, the tail at its negative,
                    ' half-length points turned ±90 degrees and 0.3-length points turned ±30
                    ' degrees.
                    make一般轉軸(0, 0, 1, pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).Theda, Matr)
                    ChangeCoordinateB(SX, SY, SZ, SX1, SY1, SZ1, Matr)
                    SX = SX1
                    SY = SY1
                    SZ = SZ1
                    RndX(1) = SX
                    RndY(1) = SY
                    RndZ(1) = SZ
                    RndX(4) = -SX
                    RndY(4) = -SY
                    RndZ(4) = -SZ
                    XRout = 0.5
                    make一般轉軸(0, 0, 1, 90, Matr)
                    ChangeCoordinateB(SX * XRout, SY * XRout, SZ * XRout, RndX(2), RndY(2), RndZ(2), Matr)
                    make一般轉軸(0, 0, 1, -90, Matr)
                    ChangeCoordinateB(SX * XRout, SY * XRout, SZ * XRout, RndX(6), RndY(6), RndZ(6), Matr)
                    XRout = 0.3
                    make一般轉軸(0, 0, 1, 30, Matr)
                    ChangeCoordinateB(SX * XRout, SY * XRout, SZ * XRout, RndX(3), RndY(3), RndZ(3), Matr)
                    make一般轉軸(0, 0, 1, -30, Matr)
                    ChangeCoordinateB(SX * XRout, SY * XRout, SZ * XRout, RndX(5), RndY(5), RndZ(5), Matr)
                    ' Slot 0 repeats slot 6 so the outline closes in the order −90 side, tip, +90
                    ' side, +30 point, tail, −30 point, and back to the −90 side.
                    RndX(0) = RndX(6)
                    RndY(0) = RndY(6)
                    RndZ(0) = RndZ(6)
                    For i = 0 To 6
                        xx(i) = RndX(i) + aveSX
                        yy(i) = RndY(i) + aveSY
                        RndX(i) = RndX(i) + aveSX
                        RndY(i) = RndY(i) + aveSY
                        RndZ(i) = RndZ(i) + aveSZ
                    Next i
                    For i = 1 To 6
                        If PtestFile填滿.Checked = False Then PlotLinepTest(RndX(i - 1), RndY(i - 1), RndX(i), RndY(i), cx, cy)
                    Next i
                    If PtestFile填滿.Checked = True Then PlotFillPolygonTest(6, cx, cy)
                ElseIf Pattern11 = 3 Or Pattern11 = 4 Or Pattern11 = 5 Or Pattern11 = 6 Then
                    ' Patterns 3 to 6 are regular polygons with that many sides. The offset turned
                    ' by Theda gives point 0, and each next point turns the previous one by
                    ' 360/Pattern degrees, so Pattern 4 steps by 90 and point 4 lands back on
                    ' point 0.
                    make一般轉軸(0, 0, 1, pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).Theda, Matr)
                    ChangeCoordinateB(SX, SY, SZ, RndX(0), RndY(0), RndZ(0), Matr)
                    make一般轉軸(0, 0, 1, 360 / pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).Pattern, Matr)
                    For i = 1 To pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).Pattern
                        ChangeCoordinateB(RndX(i - 1), RndY(i - 1), RndZ(i - 1), RndX(i), RndY(i), RndZ(i), Matr)
                    Next i
                    ' Pattern doubles as the point count here, so points 0 to Pattern go into
                    ' xx(1) to xx(Pattern + 1).
                    For i = 0 To pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).Pattern
                        xx(i + 1) = RndX(i) + aveSX
                        yy(i + 1) = RndY(i) + aveSY
                        RndX(i) = RndX(i) + aveSX
                        RndY(i) = RndY(i) + aveSY
                        RndZ(i) = RndZ(i) + aveSZ
                    Next i
                    For i = 1 To pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).Pattern
                        If PtestFile填滿.Checked = False Then PlotLinepTest(RndX(i - 1), RndY(i - 1), RndX(i), RndY(i), cx, cy)
                    Next i
                    If PtestFile填滿.Checked = True Then PlotFillPolygonTest(pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).Pattern, cx, cy)
                ElseIf Pattern11 = 7 Then
                    ' Pattern 7 draws the triangle at one cell corner from that corner and its two
                    ' neighbours: vertice 1 uses corners 4, 1, 2; vertice 2 uses 1, 2, 3; vertice
                    ' 3 uses 2, 3, 4; vertice 4 uses 1, 3, 4. TriangleSu writes each screen
                    ' position straight into xx and yy, and slot 3 repeats slot 0 to close the
                    ' triangle.
                    vertice11 = pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).vertice
                    If vertice11 = 1 Then
                        TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), aveSX, aveSY, 0, Ratio, xx(0), yy(0), SZ1)
                        TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), aveSX, aveSY, 0, Ratio, xx(1), yy(1), SZ1)
                        TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), aveSX, aveSY, 0, Ratio, xx(2), yy(2), SZ1)
                        TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), aveSX, aveSY, 0, Ratio, xx(3), yy(3), SZ1)
                    ElseIf vertice11 = 2 Then
                        TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), aveSX, aveSY, 0, Ratio, xx(0), yy(0), SZ1)
                        TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), aveSX, aveSY, 0, Ratio, xx(1), yy(1), SZ1)
                        TriangleSu(Four(3, 1), Four(3, 2), Four(3, 3), aveSX, aveSY, 0, Ratio, xx(2), yy(2), SZ1)
                        TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), aveSX, aveSY, 0, Ratio, xx(3), yy(3), SZ1)
                    ElseIf vertice11 = 3 Then
                        TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), aveSX, aveSY, 0, Ratio, xx(0), yy(0), SZ1)
                        TriangleSu(Four(3, 1), Four(3, 2), Four(3, 3), aveSX, aveSY, 0, Ratio, xx(1), yy(1), SZ1)
                        TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), aveSX, aveSY, 0, Ratio, xx(2), yy(2), SZ1)
                        TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), aveSX, aveSY, 0, Ratio, xx(3), yy(3), SZ1)
                    ElseIf vertice11 = 4 Then
                        TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), aveSX, aveSY, 0, Ratio, xx(0), yy(0), SZ1)
                        TriangleSu(Four(3, 1), Four(3, 2), Four(3, 3), aveSX, aveSY, 0, Ratio, xx(1), yy(1), SZ1)
                        TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), aveSX, aveSY, 0, Ratio, xx(2), yy(2), SZ1)
                        TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), aveSX, aveSY, 0, Ratio, xx(3), yy(3), SZ1)
                    End If
                    ' The three segments join slots 0 to 3 and are drawn from xx and yy directly,
                    ' not from RndX and RndY.
                    For i = 1 To 3
                        If PtestFile填滿.Checked = False Then PlotLinepTest(xx(i - 1), yy(i - 1), xx(i), yy(i), cx, cy)
                    Next i
                    If PtestFile填滿.Checked = True Then PlotFillPolygonTest(3, cx, cy)
                ElseIf Pattern11 = 8 Then
                    ' Pattern 8 draws a quarter disc at a cell corner. The corner number is held
                    ' in SX1 and used as an array index, and the radius vector is the edge from
                    ' that corner to the next one, with corner 4 wrapping to corner 1.
                    SX1 = pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).vertice
                    Select Case SX1
                        Case 4
                            SX = Four(1, 1) - Four((SX1), 1)
                            SY = Four(1, 2) - Four((SX1), 2)
                            SZ = Four(1, 3) - Four((SX1), 3)
                        Case Else
                            SX = Four((SX1) + 1, 1) - Four((SX1), 1)   'seperate
                            SY = Four((SX1) + 1, 2) - Four((SX1), 2)
                            SZ = Four((SX1) + 1, 3) - Four((SX1), 3)
                    End Select
                    RndX(0) = 0
                    RndY(0) = 0
                    RndZ(0) = 0
                    RndX(1) = SX
                    RndY(1) = SY
                    RndZ(1) = SZ
                    ' The 3-degree step takes its sign from NormFlag, so the sweep direction flips
                    ' with the cell's winding.
                    If NormFlag = True Then
                        make一般轉軸(0, 0, 1, 3, Matr)
                    Else
                        make一般轉軸(0, 0, 1, -3, Matr)
                    End If
                    ' Thirty steps of 3 degrees carry the edge vector through 90 degrees into
                    ' points 2 to 31, and point 32 returns to the corner to close the slice.
                    For i = 2 To 31
                        ChangeCoordinateB(RndX(i - 1), RndY(i - 1), RndZ(i - 1), RndX(i), RndY(i), RndZ(i), Matr)
                    Next i
                    RndX(32) = 0
                    RndY(32) = 0
                    RndZ(32) = 0
                    ' Points are shifted by the corner's own position, not the cell centre,
                    ' because the slice is centred on that corner.
                    For i = 0 To 32
                        xx(i + 1) = RndX(i) + Four(SX1, 1)
                        yy(i + 1) = RndY(i) + Four(SX1, 2)
                        RndX(i) = RndX(i) + Four(SX1, 1)   'seperate
                        RndY(i) = RndY(i) + Four(SX1, 2)
                        RndZ(i) = RndZ(i) + Four(SX1, 3)
                    Next i
                    For i = 1 To 32
                        If PtestFile填滿.Checked = False Then PlotLinepTest(RndX(i - 1), RndY(i - 1), RndX(i), RndY(i), cx, cy)
                    Next i
                    If PtestFile填滿.Checked = True Then PlotFillPolygonTest(32, cx, cy)
                ElseIf Pattern11 = 9 Then
                    ' Pattern 9 is a quarter ring on the same corner and edge as Pattern 8, with
                    ' an inner radius of half the edge length.
                    SX1 = pTestPPSmall(題號, 選項, 第幾圖, RndPointCount).vertice
                    Select Case SX1
                        Case 4
                            SX = Four(1, 1) - Four((SX1), 1)
                            SY = Four(1, 2) - Four((SX1), 2)
                            SZ = Four(1, 3) - Four((SX1), 3)
                        Case Else
                            SX = Four((SX1) + 1, 1) - Four((SX1), 1)   'seperate
                            SY = Four((SX1) + 1, 2) - Four((SX1), 2)
                            SZ = Four((SX1) + 1, 3) - Four((SX1), 3)
                    End Select
                    ' Point 0 starts the inner arc at half length, and point 1 starts the outer
                    ' arc at full length.
                    RndX(0) = SX / 2
                    RndY(0) = SY / 2
                    RndZ(0) = SZ / 2
                    RndX(1) = SX
                    RndY(1) = SY
                    RndZ(1) = SZ
                    If NormFlag = True Then
                        make一般轉軸(0, 0, 1, 3, Matr)
                    Else
                        make一般轉軸(0, 0, 1, -3, Matr)
                    End If
                    For i = 2 To 31
                        ChangeCoordinateB(RndX(i - 1), RndY(i - 1), RndZ(i - 1), RndX(i), RndY(i), RndZ(i), Matr)
                    Next i
                    ' Point 32 drops from the end of the outer arc to half length. The reversed
                    ' step then walks the inner arc back over 30 steps, so point 62 lands on point
                    ' 0 and the ring closes.
                    RndX(32) = RndX(31) / 2
                    RndY(32) = RndY(31) / 2
                    RndZ(32) = RndZ(31) / 2
                    If NormFlag = True Then
                        make一般轉軸(0, 0, 1, -3, Matr)
                    Else
                        make一般轉軸(0, 0, 1, 3, Matr)
                    End If
                    For i = 33 To 62
                        ChangeCoordinateB(RndX(i - 1), RndY(i - 1), RndZ(i - 1), RndX(i), RndY(i), RndZ(i), Matr)
                    Next
                    ' As in Pattern 8, the 63 points are placed relative to the chosen corner and
                    ' stored one slot higher in xx and yy.
                    For i = 0 To 62
                        xx(i + 1) = RndX(i) + Four(SX1, 1)
                        yy(i + 1) = RndY(i) + Four(SX1, 2)
                        RndX(i) = RndX(i) + Four(SX1, 1)   'seperate
                        RndY(i) = RndY(i) + Four(SX1, 2)
                        RndZ(i) = RndZ(i) + Four(SX1, 3)
                    Next i
                    For i = 1 To 62
                        If PtestFile填滿.Checked = False Then PlotLinepTest(RndX(i - 1), RndY(i - 1), RndX(i), RndY(i), cx, cy)
                    Next i
                    If PtestFile填滿.Checked = True Then PlotFillPolygonTest(62, cx, cy)
                End If
            End If
        Next RndPointCount

    End Sub

End Class
