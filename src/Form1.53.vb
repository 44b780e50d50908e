' Draws up to ten small markers on one figure of a test option. Slot 0 sits on the whole face in
' pTestData, and slots 1 to 9 each sit on one cell of a three-by-three split of that face. For
' each slot with a nonzero Pattern, the routine finds a center and a vector toward a chosen
' corner, then builds the outline as 3D points by repeated SuSubFun rotations. The points are
' shifted back to the center, copied into xx and yy, and either stroked or filled depending on the
' PtestFile填滿 check box.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Bitmap

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

#End Region

#Region "       結晶小圖"

    '******************************************************************************************
    '**************************  pTest小圖小圖小圖小圖小圖  *****************************************
    '******************************************************************************************

    '**************************  pTest小圖小圖小圖小圖小圖  *****************************************
    ''' <summary>
    ''' PlotSTereoSmall小圖
    ''' </summary>
    Private Sub WWSmallFigPlotStereoTest(ByVal pTest題號 As Integer, ByVal pTest選項 As Integer, ByVal 第幾圖 As Integer, ByVal 幾邊形 As Integer, ByVal cx As Single, ByVal cy As Single)
        ' ra, rb and rc first hold the center of the face or cell. ra0 holds the cell's column (0
        ' to 2) within the three-by-three grid.
        Dim ii, i1, ra0 As Integer
        Dim ra!, rb!, rc!, dd!, ee!, ff!

        Dim rdistance!
        Dim rb0!, rc0!, rd0!, rf0!, rh0!
        ' Each marker's outline is built as 3D points in RecDataA/B/C, indexed from 0 to 120. The
        ' circle in Pattern 1 uses every one of those 121 slots.
        Dim RecDataA(120) As Single, RecDataB(120) As Single, RecDataC(120) As Single, rotateA(4, 4) As Single

        ' Resets the shared brush to opaque black before any marker of this figure is drawn.
        SuDeclar.Brushset = New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))

        ' Slot 0 works on the whole face, and slots 1 to 9 each work on one grid cell. The slots
        ' are handled in order, and each one overwrites dd, ee, ff, the center and Four.
        For i1 = 0 To 9
            ' A zero Pattern counts as False under Option Strict Off, so that slot is skipped. Any
            ' nonzero Pattern is drawn, but only the values 1 to 9 match a case below.
            If pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).Pattern Then
                ' For the whole face, the center is the plain average of its 幾邊形 corners. The
                ' corner coordinates are stored 1-based in pTestData, with components 1 to 3 being
                ' x, y and z.
                If i1 = 0 Then
                    '-----找出此圖的中心點-----
                    ra = 0
                    rb = 0
                    rc = 0
                    For ii = 1 To 幾邊形
                        ra = ra + pTestData(pTest題號, pTest選項, 第幾圖, ii, 1)
                        rb = rb + pTestData(pTest題號, pTest選項, 第幾圖, ii, 2)
                        rc = rc + pTestData(pTest題號, pTest選項, 第幾圖, ii, 3)
                    Next ii
                    ra = ra / 幾邊形
                    rb = rb / 幾邊形
                    rc = rc / 幾邊形

                    ' rdistance becomes the mean distance from the center to the corners.
                    ' NormRatio receives it as the reference length for the marker's size.
                    rdistance = 0
                    '-----找出間隔-----
                    For ii = 1 To 幾邊形
                        rdistance = rdistance + Math.Sqrt((pTestData(pTest題號, pTest選項, 第幾圖, ii, 1) - ra) ^ 2 + (pTestData(pTest題號, pTest選項, 第幾圖, ii, 2) - rb) ^ 2 + (pTestData(pTest題號, pTest選項, 第幾圖, ii, 3) - rc) ^ 2)
                    Next ii
                    rdistance = rdistance / 幾邊形
                    '------找出所要測端點的三度空間面向量-------
                    dd = pTestData(pTest題號, pTest選項, 第幾圖, CInt(pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).vertice), 1) - ra
                    ee = pTestData(pTest題號, pTest選項, 第幾圖, CInt(pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).vertice), 2) - rb
                    ff = pTestData(pTest題號, pTest選項, 第幾圖, CInt(pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).vertice), 3) - rc
                    ' The vector, the slot's Rratio and the mean radius are handed to NormRatio.
                    ' Whatever dd, ee and ff hold afterwards is the start vector that every
                    ' Pattern case below rotates.
                    SuSubFun.NormRatio(dd, ee, ff, pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).Rratio, rdistance)

                Else
                    ' The grid steps are one third of edge 1→2 and one third of edge 1→4. Both
                    ' edges start at corner 1, so they only give a true grid when the face is a
                    ' parallelogram ordered 1-2-3-4.
                    Suindex.d12x = (pTestData(pTest題號, pTest選項, 第幾圖, 2, 1) - pTestData(pTest題號, pTest選項, 第幾圖, 1, 1)) / 3
                    Suindex.d12y = (pTestData(pTest題號, pTest選項, 第幾圖, 2, 2) - pTestData(pTest題號, pTest選項, 第幾圖, 1, 2)) / 3
                    Suindex.d12z = (pTestData(pTest題號, pTest選項, 第幾圖, 2, 3) - pTestData(pTest題號, pTest選項, 第幾圖, 1, 3)) / 3

                    Suindex.d14x = (pTestData(pTest題號, pTest選項, 第幾圖, 4, 1) - pTestData(pTest題號, pTest選項, 第幾圖, 1, 1)) / 3
                    Suindex.d14y = (pTestData(pTest題號, pTest選項, 第幾圖, 4, 2) - pTestData(pTest題號, pTest選項, 第幾圖, 1, 2)) / 3
                    Suindex.d14z = (pTestData(pTest題號, pTest選項, 第幾圖, 4, 3) - pTestData(pTest題號, pTest選項, 第幾圖, 1, 3)) / 3
                    ra = 0
                    rb = 0
                    rc = 0
                    ' The column is (i1-1) Mod 3, and the Select below picks the row. For example,
                    ' i1 = 5 gives i1-1 = 4, so column 1 and row 1, which is the middle cell:
                    ' Four(1) = P1 + d12 + d14.
                    ra0 = (i1 - 1) Mod 3

                    ' Rows 0, 1 and 2 add 0, 1 or 2 steps along edge 1→4 to the cell's first
                    ' corner.
                    Select Case i1 - 1
                        Case 0, 1, 2
                            Four(1, 1) = pTestData(pTest題號, pTest選項, 第幾圖, 1, 1) + ra0 * Suindex.d12x
                            Four(1, 2) = pTestData(pTest題號, pTest選項, 第幾圖, 1, 2) + ra0 * Suindex.d12y
                            Four(1, 3) = pTestData(pTest題號, pTest選項, 第幾圖, 1, 3) + ra0 * Suindex.d12z
                        Case 3, 4, 5
                            Four(1, 1) = pTestData(pTest題號, pTest選項, 第幾圖, 1, 1) + ra0 * Suindex.d12x + Suindex.d14x
                            Four(1, 2) = pTestData(pTest題號, pTest選項, 第幾圖, 1, 2) + ra0 * Suindex.d12y + Suindex.d14y
                            Four(1, 3) = pTestData(pTest題號, pTest選項, 第幾圖, 1, 3) + ra0 * Suindex.d12z + Suindex.d14z
                        Case 6, 7, 8
                            Four(1, 1) = pTestData(pTest題號, pTest選項, 第幾圖, 1, 1) + ra0 * Suindex.d12x + 2 * Suindex.d14x
                            Four(1, 2) = pTestData(pTest題號, pTest選項, 第幾圖, 1, 2) + ra0 * Suindex.d12y + 2 * Suindex.d14y
                            Four(1, 3) = pTestData(pTest題號, pTest選項, 第幾圖, 1, 3) + ra0 * Suindex.d12z + 2 * Suindex.d14z
                    End Select

                    ' The other three cell corners go around the cell in the same order as the
                    ' face: 1, then 1+d12, then 1+d12+d14, then 1+d14.
                    Four(2, 1) = Four(1, 1) + Suindex.d12x
                    Four(2, 2) = Four(1, 2) + Suindex.d12y
                    Four(2, 3) = Four(1, 3) + Suindex.d12z

                    Four(4, 1) = Four(1, 1) + Suindex.d14x
                    Four(4, 2) = Four(1, 2) + Suindex.d14y
                    Four(4, 3) = Four(1, 3) + Suindex.d14z

                    ' Corner 3 is built from corner 4 so that Four(3) equals Four(1) + d12 + d14,
                    ' which keeps the order 1-2-3-4 around the cell.
                    Four(3, 1) = Four(4, 1) + Suindex.d12x
                    Four(3, 2) = Four(4, 2) + Suindex.d12y
                    Four(3, 3) = Four(4, 3) + Suindex.d12z

                    '-----找出此圖的中心點-----
                    For ii = 1 To 4
                        ' For a cell, the center and mean radius come from the four Four corners
                        ' instead of from pTestData. vertice must then be between 1 and 4.
                        ra = ra + Four(ii, 1)
                        rb = rb + Four(ii, 2)
                        rc = rc + Four(ii, 3)
                    Next ii
                    ra = ra / 4
                    rb = rb / 4
                    rc = rc / 4
                    rdistance = 0

                    '-----找出間隔-----
                    For ii = 1 To 4
                        rdistance = rdistance + Math.Sqrt((Four(ii, 1) - ra) ^ 2 + (Four(ii, 2) - rb) ^ 2 + (Four(ii, 3) - rc) ^ 2)
                    Next ii
                    rdistance = rdistance / 4
                    '------找出所要測端點的三度空間面向量-------
                    dd = Four(CInt(pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).vertice), 1) - ra
                    ee = Four(CInt(pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).vertice), 2) - rb
                    ff = Four(CInt(pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).vertice), 3) - rc


                    SuSubFun.NormRatio(dd, ee, ff, pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).Rratio, rdistance)
                End If

                ' Pattern picks the shape. The shapes are: 1 a circle, 2 a seven-point arrow-like
                ' outline, 3 to 6 a regular polygon, 7 a triangle of cell corners, 8 a 90-degree
                ' sector, and 9 a 90-degree ring sector.
                Select Case pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).Pattern
                    Case 1 '一個點                         
                        ' The circle starts at the start vector, relative to the center.
                        RecDataA(0) = dd
                        RecDataB(0) = ee
                        RecDataC(0) = ff
                        'GET rotation matrix
                        SuSubFun.make一般轉軸(cc1(第幾圖), cc2(第幾圖), cc3(第幾圖), 3, rotateA)

                        ' rotateA is built about the figure's cc1/cc2/cc3 axis with a step of 3.
                        ' Applying it 120 times, each time to the previous point, walks 120 × 3 =
                        ' 360 degrees, so point 120 lands back on point 0.
                        For ii = 1 To 120
                            SuSubFun.ChangeCoordinateB(RecDataA(ii - 1), RecDataB(ii - 1), RecDataC(ii - 1), RecDataA(ii), RecDataB(ii), RecDataC(ii), rotateA)
                        Next ii

                        ' Every point is shifted back by the center. The screen copies are stored
                        ' one slot higher, in xx(1) to xx(121).
                        For ii = 0 To 120
                            xx(ii + 1) = RecDataA(ii) + ra
                            yy(ii + 1) = RecDataB(ii) + rb
                            RecDataA(ii) = RecDataA(ii) + ra
                            RecDataB(ii) = RecDataB(ii) + rb
                            RecDataC(ii) = RecDataC(ii) + rc
                        Next ii

                        ' In outline mode, the 120 segments join consecutive points. In fill mode,
                        ' no lines are drawn and the polygon call follows instead.
                        For ii = 1 To 120
                            If Not Me.PtestFile填滿.Checked Then
                                PlotLinepTest(RecDataA(ii - 1), RecDataB(ii - 1), RecDataA(ii), RecDataB(ii), cx, cy)
                            End If
                        Next ii
                        If Me.PtestFile填滿.Checked Then PlotFillPolygonTest(120, cx, cy)

                    Case 2 '二個點
                        '-----取轉軸矩陣-----
                        SuSubFun.make一般轉軸(cc1(第幾圖), cc2(第幾圖), cc3(第幾圖), pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).Theda, rotateA)
                        '-----轉軸-----
                        SuSubFun.ChangeCoordinateB(dd, ee, ff, rb0, rd0, rf0, rotateA)
                        ' The start vector is first turned by the slot's Theda about the figure
                        ' axis. All the remaining points are derived from this turned vector.
                        dd = rb0
                        ee = rd0
                        ff = rf0
                        '----求第二,五個點----
                        RecDataA(1) = dd
                        RecDataB(1) = ee
                        RecDataC(1) = ff
                        RecDataA(4) = -dd
                        RecDataB(4) = -ee
                        RecDataC(4) = -ff

                        '-----求第三,四,六,七個點-----
                        rh0 = 0.5
                        'GET rotation matrix
                        SuSubFun.make一般轉軸(cc1(第幾圖), cc2(第幾圖), cc3(第幾圖), 90, rotateA)
                        ' Points 2 and 6 are half-length copies of the tip, turned +90 and -90
                        ' degrees. Points 3 and 5 are 0.3-length copies, turned +30 and -30
                        ' degrees.
                        SuSubFun.ChangeCoordinateB(dd * rh0, ee * rh0, ff * rh0, RecDataA(2), RecDataB(2), RecDataC(2), rotateA)
                        SuSubFun.make一般轉軸(cc1(第幾圖), cc2(第幾圖), cc3(第幾圖), -90, rotateA)
                        SuSubFun.ChangeCoordinateB(dd * rh0, ee * rh0, ff * rh0, RecDataA(6), RecDataB(6), RecDataC(6), rotateA)

                        rh0 = 0.3

                        SuSubFun.make一般轉軸(cc1(第幾圖), cc2(第幾圖), cc3(第幾圖), 30, rotateA)
                        SuSubFun.ChangeCoordinateB(dd * rh0, ee * rh0, ff * rh0, RecDataA(3), RecDataB(3), RecDataC(3), rotateA)
                        SuSubFun.make一般轉軸(cc1(第幾圖), cc2(第幾圖), cc3(第幾圖), -30, rotateA)
                        SuSubFun.ChangeCoordinateB(dd * rh0, ee * rh0, ff * rh0, RecDataA(5), RecDataB(5), RecDataC(5), rotateA)

                        'GET information
                        RecDataA(0) = RecDataA(6)
                        RecDataB(0) = RecDataB(6)
                        RecDataC(0) = RecDataC(6)

                        ' Points 0 to 6 are shifted back by the center, and the screen copies go
                        ' into xx(0) to xx(6).
                        For ii = 0 To 6
                            xx(ii) = RecDataA(ii) + ra
                            yy(ii) = RecDataB(ii) + rb
                            RecDataA(ii) = RecDataA(ii) + ra
                            RecDataB(ii) = RecDataB(ii) + rb
                            RecDataC(ii) = RecDataC(ii) + rc
                        Next ii

                        ' In outline mode, six segments are drawn. Otherwise six points are
                        ' filled.
                        For ii = 1 To 6
                            If Not Me.PtestFile填滿.Checked Then
                                PlotLinepTest(RecDataA(ii - 1), RecDataB(ii - 1), RecDataA(ii), RecDataB(ii), cx, cy)
                            End If
                        Next ii
                        If Me.PtestFile填滿.Checked Then PlotFillPolygonTest(6, cx, cy)

                    Case 3, 4, 5, 6  '三至六個點
                        '----三角型等----
                        '-----取轉軸矩陣-----
                        SuSubFun.make一般轉軸(cc1(第幾圖), cc2(第幾圖), cc3(第幾圖), pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).Theda, rotateA)
                        '-----轉軸-----
                        SuSubFun.ChangeCoordinateB(dd, ee, ff, RecDataA(0), RecDataB(0), RecDataC(0), rotateA)
                        '-----邊-----
                        SuSubFun.make一般轉軸(cc1(第幾圖), cc2(第幾圖), cc3(第幾圖), 360 / pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).Pattern, rotateA)
                        ' The first vertex is the start vector turned by Theda. Each next vertex
                        ' is the previous one turned by 360/Pattern degrees. For example, Pattern
                        ' = 4 turns by 90 degrees four times, so point 4 returns to point 0.
                        For ii = 1 To pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).Pattern
                            SuSubFun.ChangeCoordinateB(RecDataA(ii - 1), RecDataB(ii - 1), RecDataC(ii - 1), RecDataA(ii), RecDataB(ii), RecDataC(ii), rotateA)
                        Next ii
                        ' Pattern + 1 points are shifted back by the center and copied into xx(0)
                        ' to xx(Pattern).
                        For ii = 0 To pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).Pattern
                            xx(ii) = RecDataA(ii) + ra
                            yy(ii) = RecDataB(ii) + rb
                            RecDataA(ii) = RecDataA(ii) + ra
                            RecDataB(ii) = RecDataB(ii) + rb
                            RecDataC(ii) = RecDataC(ii) + rc
                        Next ii

                        ' Pattern segments close the polygon, because the last point coincides
                        ' with the first.
                        For ii = 1 To pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).Pattern
                            If Not Me.PtestFile填滿.Checked Then
                                PlotLinepTest(RecDataA(ii - 1), RecDataB(ii - 1), RecDataA(ii), RecDataB(ii), cx, cy)
                            End If
                        Next ii
                        If Me.PtestFile填滿.Checked Then PlotFillPolygonTest(pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).Pattern, cx, cy)
                    ' The triangle is made from three corners of the current Four cell, chosen by
                    ' vertice. Each TriangleSu call is given one corner and xx(k), yy(k) to
                    ' receive its screen point.
                    Case 7  '三角錐
                        ' Each vertice value leaves out one corner of the cell. Value 1 uses
                        ' corners 4,1,2, value 2 uses 1,2,3, value 3 uses 2,3,4, and value 4 uses
                        ' 1,3,4. In every case the first corner is repeated as the fourth point.
                        Select Case pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).vertice
                            Case 1
                                TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), ra, rb, 0, rc0, xx(0), yy(0), rf0)
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), ra, rb, 0, rc0, xx(1), yy(1), rf0)
                                TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), ra, rb, 0, rc0, xx(2), yy(2), rf0)
                                TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), ra, rb, 0, rc0, xx(3), yy(3), rf0)

                            Case 2
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), ra, rb, 0, rc0, xx(0), yy(0), rf0)
                                TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), ra, rb, 0, rc0, xx(1), yy(1), rf0)
                                TriangleSu(Four(3, 1), Four(3, 2), Four(3, 3), ra, rb, 0, rc0, xx(2), yy(2), rf0)
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), ra, rb, 0, rc0, xx(3), yy(3), rf0)

                            Case 3
                                TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), ra, rb, 0, rc0, xx(0), yy(0), rf0)
                                TriangleSu(Four(3, 1), Four(3, 2), Four(3, 3), ra, rb, 0, rc0, xx(1), yy(1), rf0)
                                TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), ra, rb, 0, rc0, xx(2), yy(2), rf0)
                                TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), ra, rb, 0, rc0, xx(3), yy(3), rf0)
                            Case 4
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), ra, rb, 0, rc0, xx(0), yy(0), rf0)
                                TriangleSu(Four(3, 1), Four(3, 2), Four(3, 3), ra, rb, 0, rc0, xx(1), yy(1), rf0)
                                TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), ra, rb, 0, rc0, xx(2), yy(2), rf0)
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), ra, rb, 0, rc0, xx(3), yy(3), rf0)
                        End Select

                        'GET information
                        For ii = 1 To 3
                            ' This shape is drawn straight from xx and yy, not from RecData.
                            ' Segments 0→1, 1→2 and 2→3 close the triangle because xx(3) repeats
                            ' xx(0).
                            If Not Me.PtestFile填滿.Checked Then
                                PlotLinepTest(xx(ii - 1), yy(ii - 1), xx(ii), yy(ii), cx, cy)
                            End If
                        Next ii
                        If Me.PtestFile填滿.Checked Then PlotFillPolygonTest(3, cx, cy)
                    Case 8  '四角錐
                        ' rb0 holds the chosen corner number, in the range 1 to 4. It is used
                        ' directly as an index into Four.
                        rb0 = pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).vertice
                        ' The edge runs from the chosen corner to the next one. Corner 4 wraps
                        ' around to corner 1, so vertice 2, for example, uses Four(3) − Four(2).
                        Select Case rb0
                            Case 4
                                '----------------------------
                                dd = Four(1, 1) - Four(rb0, 1)
                                ee = Four(1, 2) - Four(rb0, 2)
                                ff = Four(1, 3) - Four(rb0, 3)
                            Case Else
                                dd = Four(rb0 + 1, 1) - Four(rb0, 1)
                                ee = Four(rb0 + 1, 2) - Four(rb0, 2)
                                ff = Four(rb0 + 1, 3) - Four(rb0, 3)
                        End Select
                        ' The sector starts at its own apex (the origin), then runs out along the
                        ' edge vector.
                        RecDataA(0) = 0
                        RecDataB(0) = 0
                        RecDataC(0) = 0
                        RecDataA(1) = dd
                        RecDataB(1) = ee
                        RecDataC(1) = ff
                        ' This rotation is about the fixed z axis (0,0,1), not the figure axis, in
                        ' steps of 3. Points 2 to 31 therefore sweep 30 × 3 = 90 degrees of arc.
                        SuSubFun.make一般轉軸(0, 0, 1, 3, rotateA)

                        For ii = 2 To 31
                            SuSubFun.ChangeCoordinateB(RecDataA(ii - 1), RecDataB(ii - 1), RecDataC(ii - 1), RecDataA(ii), RecDataB(ii), RecDataC(ii), rotateA)
                        Next ii
                        ' Point 32 returns to the apex, which closes the pie slice.
                        RecDataA(32) = 0
                        RecDataB(32) = 0
                        RecDataC(32) = 0

                        ' All 33 points are shifted to the chosen corner, not to the cell center.
                        ' The screen copies start at xx(1).
                        For ii = 0 To 32
                            xx(ii + 1) = RecDataA(ii) + Four(rb0, 1)
                            yy(ii + 1) = RecDataB(ii) + Four(rb0, 2)
                            RecDataA(ii) = RecDataA(ii) + Four(rb0, 1)
                            RecDataB(ii) = RecDataB(ii) + Four(rb0, 2)
                            RecDataC(ii) = RecDataC(ii) + Four(rb0, 3)
                        Next ii

                        ' 32 segments are drawn, from the apex, out along the edge, around the arc
                        ' and back to the apex.
                        For ii = 1 To 32
                            If Not Me.PtestFile填滿.Checked Then
                                PlotLinepTest(RecDataA(ii - 1), RecDataB(ii - 1), RecDataA(ii), RecDataB(ii), cx, cy)
                            End If
                        Next ii
                        If Me.PtestFile填滿.Checked Then PlotFillPolygonTest(32, cx, cy)
                    ' This case gives the same 90-degree sweep as Pattern 8, but as a ring sector
                    ' whose inner radius is half the edge length.
                    Case 9
                        rb0 = pTestPPSmall(pTest題號, pTest選項, 第幾圖, i1).vertice
                        Select Case rb0
                            Case 4
                                dd = Four(1, 1) - Four(rb0, 1)
                                ee = Four(1, 2) - Four(rb0, 2)
                                ff = Four(1, 3) - Four(rb0, 3)
                            Case Else
                                '----------------------------
                                dd = Four(rb0 + 1, 1) - Four(rb0, 1)
                                ee = Four(rb0 + 1, 2) - Four(rb0, 2)
                                ff = Four(rb0 + 1, 3) - Four(rb0, 3)
                        End Select
                        ' Point 0 is the midpoint of the edge, and point 1 is its far end. The
                        ' outer arc then runs through points 2 to 31.
                        RecDataA(0) = dd / 2
                        RecDataB(0) = ee / 2
                        RecDataC(0) = ff / 2
                        RecDataA(1) = dd
                        RecDataB(1) = ee
                        RecDataC(1) = ff
                        ' Each of the 30 steps of 3 degrees turns the outer edge by 90 degrees in
                        ' total.
                        SuSubFun.make一般轉軸(0, 0, 1, 3, rotateA)
                        For ii = 2 To 31
                            SuSubFun.ChangeCoordinateB(RecDataA(ii - 1), RecDataB(ii - 1), RecDataC(ii - 1), RecDataA(ii), RecDataB(ii), RecDataC(ii), rotateA)
                        Next ii
                        ' The inner edge starts at half of the outer arc's end point. It is then
                        ' walked back in 30 steps of -3 degrees.
                        RecDataA(32) = RecDataA(31) / 2
                        RecDataB(32) = RecDataB(31) / 2
                        RecDataC(32) = RecDataC(31) / 2
                        SuSubFun.make一般轉軸(0, 0, 1, -3, rotateA)
                        For ii = 33 To 62
                            SuSubFun.ChangeCoordinateB(RecDataA(ii - 1), RecDataB(ii - 1), RecDataC(ii - 1), RecDataA(ii), RecDataB(ii), RecDataC(ii), rotateA)
                        Next ii
                        ' Points 0 to 62 are shifted to the chosen corner. Point 62 lands back on
                        ' the edge midpoint, so the shape closes on point 0.
                        For ii = 0 To 62
                            xx(ii + 1) = RecDataA(ii) + Four(rb0, 1)
                            yy(ii + 1) = RecDataB(ii) + Four(rb0, 2)
                            RecDataA(ii) = RecDataA(ii) + Four(rb0, 1)
                            RecDataB(ii) = RecDataB(ii) + Four(rb0, 2)
                            RecDataC(ii) = RecDataC(ii) + Four(rb0, 3)
                        Next ii

                        ' 62 segments trace the outer edge, the outer arc, the inner end and then
                        ' the inner arc, back toward the start.
                        For ii = 1 To 62
                            If Not Me.PtestFile填滿.Checked Then
                                PlotLinepTest(RecDataA(ii - 1), RecDataB(ii - 1), RecDataA(ii), RecDataB(ii), cx, cy)
                            End If
                        Next ii
                        ' In fill mode, the 62 points are filled instead of being stroked.
                        If Me.PtestFile填滿.Checked Then PlotFillPolygonTest(62, cx, cy)
                End Select

            End If
        Next i1

    End Sub

    '******************************************************************************************
    '************************** pTest小圖小圖小圖小圖小圖 *****************************************
    '******************************************************************************************
#End Region

End Class
