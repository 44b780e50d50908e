' Draws small figures onto a flattened face, handles a context menu that edits flattened faces,
' and measures a scale ratio between a 3D line and its flattened copy. WWSmallFigPlotFlatMake
' reads up to ten SmallFlatMake slots per face. It places each figure either on the whole face or
' on one cell of a 3×3 grid built from face points 1, 2 and 4. It builds the outline in the
' Pa1/Pa2/Pa3 arrays with repeated ChangeCoordinateB steps, copies it into the shared xx/yy
' arrays, and then draws segments or fills, depending on PtestFile填滿. The current grid cell is
' held in the shared Four array, which the triangle and corner patterns read afterwards, and the
' menu handler ends every click by redrawing through WWMakeFlatPlot.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' For face iline, draws each SmallFlatMake slot J from 0 to 9 whose Pattern is nonzero. Slot 0
	''' is centred on the whole face of FlatEdgeMake points, and slots 1 to 9 on the cells of a 3×3
	''' grid numbered row by row from face point 1. Pattern picks the figure: 1 a 120-point ring, 2
	''' a six-point outline, 3–6 regular polygons, 7 a triangle, and 8 and 9 shapes swept around a
	''' cell corner.
	''' </summary>
	Private Sub WWSmallFigPlotFlatMake(ByVal iline As Integer, ByVal FlatEdgeMake As Integer)
		
		Dim RTriangle(4, 4) As Single
        Dim x0, y0, z0 As Single
        Dim PointPA, PointPB, Pa1(120) As Single
        Dim plusz0, Pa2(120) As Single
        Dim Pa3(120) As Single
        Dim RRatio As Single
        Dim InnerOuter As Boolean
        Dim A1, A2, A3 As Single
        Dim VectorOP As Single
        Dim J As Integer
        Dim ii As Integer
        Dim total As Single
        Dim ratio As Single
        Dim fold As Single
        ' J is still 0 here, so RRatio comes from slot 0; it is only passed on to TriangleSu,
        ' which does not use it.
        RRatio = SmallFlatMake(iline, J).Rratio
        ' Shared brush, set to opaque black on every call before any figure is drawn.
        Brushset = New SolidBrush(Color.FromArgb(255, 0, 0, 0)) '黑色填滿點
        For J = 0 To 9
            If SmallFlatMake(iline, J).Pattern <> 0 Then
                ' Whole-face slot: the centre is the mean of the face points and total is their
                ' mean distance from it; a square (0,0),(2,0),(2,2),(0,2) gives centre (1,1) and
                ' total √2.
                If J = 0 Then
                    x0 = 0 : y0 = 0 : z0 = 0
                    For ii = 1 To FlatEdgeMake
                        x0 = x0 + FlatPPMake(iline, ii, 1)
                        y0 = y0 + FlatPPMake(iline, ii, 2)
                    Next ii
                    x0 = x0 / FlatEdgeMake
                    y0 = y0 / FlatEdgeMake
                    total = 0
                    For ii = 1 To FlatEdgeMake
                        total = total + Sqrt((FlatPPMake(iline, ii, 1) - x0) ^ 2 + (FlatPPMake(iline, ii, 2) - y0) ^ 2)
                    Next ii
                    total = total / FlatEdgeMake
                    ' Offset from the centre to the face point named by vertice, which must lie in
                    ' 1..FlatEdgeMake; NormRatio then gets this offset with Rratio and the mean
                    ' radius total.
                    PointPA = FlatPPMake(iline, SmallFlatMake(iline, J).vertice, 1) - x0
                    PointPB = FlatPPMake(iline, SmallFlatMake(iline, J).vertice, 2) - y0
                    plusz0 = 0
                    NormRatio(PointPA, PointPB, plusz0, SmallFlatMake(iline, J).Rratio, total)
                Else
                    '//取x,y定中心
                    With Suindex
                        ' One third of edge 1→2 and of edge 1→4; face point 3 is not read, so the
                        ' grid treats the face as the parallelogram spanned from point 1.
                        .d12x = (FlatPPMake(iline, 2, 1) - FlatPPMake(iline, 1, 1)) / 3
                        .d12y = (FlatPPMake(iline, 2, 2) - FlatPPMake(iline, 1, 2)) / 3
                        .d14x = (FlatPPMake(iline, 4, 1) - FlatPPMake(iline, 1, 1)) / 3
                        .d14y = (FlatPPMake(iline, 4, 2) - FlatPPMake(iline, 1, 2)) / 3
                    End With
                    x0 = 0 : y0 = 0 : z0 = 0
                    Dim plusx As Integer
                    ' The cell column is (J−1) Mod 3 and the row comes from the Select below; J =
                    ' 5 gives J−1 = 4, column 1, row 1, so cell corner 1 is face point 1 + d12 +
                    ' d14.
                    plusx = (J - 1) Mod 3
                    Select Case J - 1
                        Case 0, 1, 2
                            Four(1, 1) = FlatPPMake(iline, 1, 1) + plusx * Suindex.d12x
                            Four(1, 2) = FlatPPMake(iline, 1, 2) + plusx * Suindex.d12y
                        Case 3, 4, 5
                            Four(1, 1) = FlatPPMake(iline, 1, 1) + plusx * Suindex.d12x + Suindex.d14x
                            Four(1, 2) = FlatPPMake(iline, 1, 2) + plusx * Suindex.d12y + Suindex.d14y
                        Case 6, 7, 8
                            Four(1, 1) = FlatPPMake(iline, 1, 1) + plusx * Suindex.d12x + 2 * Suindex.d14x
                            Four(1, 2) = FlatPPMake(iline, 1, 2) + plusx * Suindex.d12y + 2 * Suindex.d14y
                    End Select
                    ' Cell corners run 1, 2, 3, 4 around the cell, with corner 3 opposite corner
                    ' 1; the z entries Four(…,3) are not set here and keep what the shared array
                    ' already holds.
                    Four(2, 1) = Four(1, 1) + Suindex.d12x
                    Four(2, 2) = Four(1, 2) + Suindex.d12y
                    Four(4, 1) = Four(1, 1) + Suindex.d14x
                    Four(4, 2) = Four(1, 2) + Suindex.d14y
                    Four(3, 1) = Four(4, 1) + Suindex.d12x
                    Four(3, 2) = Four(4, 2) + Suindex.d12y
                    '錐面内,外切平面,內接平面
                    For ii = 1 To 4
                        x0 = x0 + Four(ii, 1)
                        y0 = y0 + Four(ii, 2)
                    Next ii
                    ' Same centre and mean radius as the whole-face case, now taken over the four
                    ' cell corners.
                    x0 = x0 / 4
                    y0 = y0 / 4
                    total = 0
                    For ii = 1 To 4
                        total = total + Sqrt((Four(ii, 1) - x0) ^ 2 + (Four(ii, 2) - y0) ^ 2)
                    Next ii
                    total = total / 4
                    PointPA = Four(SmallFlatMake(iline, J).vertice, 1) - x0
                    PointPB = Four(SmallFlatMake(iline, J).vertice, 2) - y0
                    plusz0 = 0
                    ' The cross of corners 1 and 2, taken from the cell centre, yields A3; a
                    ' negative A3 sets InnerOuter to False, which flips the sweep direction in
                    ' patterns 8 and 9. Slot 0 comes first in the loop, so InnerOuter is still
                    ' False there.
                    InnerOuter = True
                    VectorCrossNorm(Four(1, 1) - x0, Four(1, 2) - y0, Four(1, 3) - z0, Four(2, 1) - x0, Four(2, 2) - y0, Four(2, 3) - z0, A1, A2, A3, VectorOP)
                    If A3 < 0 Then InnerOuter = False
                    NormRatio(PointPA, PointPB, plusz0, SmallFlatMake(iline, J).Rratio, total)
                End If
                fold = SmallFlatMake(iline, J).Pattern
                Select Case fold
                    Case 1 '通氣孔
                        ' Pattern 1: each step applies RTriangle (axis (0,0,1), angle 3) to the
                        ' previous point; 120 steps of 3 make 360, so point 120 lands back on
                        ' point 0 and the ring closes.
                        Pa1(0) = PointPA : Pa2(0) = PointPB : Pa3(0) = plusz0
                        make一般轉軸(0, 0, 1, 3, RTriangle)
                        For ii = 1 To 120
                            ChangeCoordinateB(Pa1(ii - 1), Pa2(ii - 1), Pa3(ii - 1), Pa1(ii), Pa2(ii), Pa3(ii), RTriangle)
                        Next ii
                        For ii = 0 To 120
                            ' Moves points from centre-relative to face coordinates; xx/yy get the
                            ' same values for the fill call, which receives the segment count, 120
                            ' here.
                            xx(ii) = Pa1(ii) + x0 : yy(ii) = Pa2(ii) + y0 : Pa1(ii) = Pa1(ii) + x0 : Pa2(ii) = Pa2(ii) + y0
                            Pa3(ii) = Pa3(ii) + z0
                        Next ii
                        For ii = 1 To 120
                            If PtestFile填滿.Checked = False Then
                                PlotLineFlatMake(Pa1(ii - 1), Pa2(ii - 1), Pa1(ii), Pa2(ii))
                            End If
                        Next ii
                        '填滿
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygonFlatMake(120)
                        End If
                    Case 2 '通氣孔2
                        ' Pattern 2: the vertex offset is first turned by Theda and becomes point
                        ' 1, the tip; point 4 is its negation on the opposite side.
                        make一般轉軸(0, 0, 1, SmallFlatMake(iline, J).Theda, RTriangle)
                        ChangeCoordinateB(PointPA, PointPB, plusz0, A1, A2, A3, RTriangle)
                        PointPA = A1 : PointPB = A2 : plusz0 = A3
                        Pa1(1) = PointPA : Pa2(1) = PointPB : Pa3(1) = plusz0
                        Pa1(4) = -PointPA : Pa2(4) = -PointPB : Pa3(4) = -plusz0
                        ratio = 0.5
                        ' Points 2 and 6 are the tip turned by +90 and −90 at half length, and
                        ' points 3 and 5 the tip turned by +30 and −30 at 0.3 length, so the
                        ' outline runs tip, +90, +30, opposite, −30, −90.
                        make一般轉軸(0, 0, 1, 90, RTriangle)
                        ChangeCoordinateB(PointPA * ratio, PointPB * ratio, plusz0 * ratio, Pa1(2), Pa2(2), Pa3(2), RTriangle)
                        make一般轉軸(0, 0, 1, -90, RTriangle)
                        ChangeCoordinateB(PointPA * ratio, PointPB * ratio, plusz0 * ratio, Pa1(6), Pa2(6), Pa3(6), RTriangle)
                        ratio = 0.3
                        make一般轉軸(0, 0, 1, 30, RTriangle)
                        ChangeCoordinateB(PointPA * ratio, PointPB * ratio, plusz0 * ratio, Pa1(3), Pa2(3), Pa3(3), RTriangle)
                        make一般轉軸(0, 0, 1, -30, RTriangle)
                        ChangeCoordinateB(PointPA * ratio, PointPB * ratio, plusz0 * ratio, Pa1(5), Pa2(5), Pa3(5), RTriangle)
                        ' Point 0 copies point 6, so the six segments 0→1 through 5→6 form a
                        ' closed outline.
                        Pa1(0) = Pa1(6) : Pa2(0) = Pa2(6) : Pa3(0) = Pa3(6)
                        For ii = 0 To 6
                            xx(ii) = Pa1(ii) + x0 : yy(ii) = Pa2(ii) + y0
                            Pa1(ii) = Pa1(ii) + x0 : Pa2(ii) = Pa2(ii) + y0
                            Pa3(ii) = Pa3(ii) + z0
                        Next ii
                        For ii = 1 To 6
                            If PtestFile填滿.Checked = False Then
                                PlotLineFlatMake(Pa1(ii - 1), Pa2(ii - 1), Pa1(ii), Pa2(ii))
                            End If
                        Next ii
                        '填滿
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygonFlatMake(6)
                        End If
                    Case 3, 4, 5, 6 '3-6
                        ' Patterns 3–6: the first vertex is the offset turned by Theda, and each
                        ' step turns by 360/Pattern; Pattern 4 turns by 90 four times, so point 4
                        ' lands on point 0, giving a closed square of four segments.
                        make一般轉軸(0, 0, 1, SmallFlatMake(iline, J).Theda, RTriangle)
                        ChangeCoordinateB(PointPA, PointPB, plusz0, Pa1(0), Pa2(0), Pa3(0), RTriangle)
                        '先畫X軸X軸然後360/Pattern
                        make一般轉軸(0, 0, 1, 360 / SmallFlatMake(iline, J).Pattern, RTriangle)
                        For ii = 1 To SmallFlatMake(iline, J).Pattern
                            ChangeCoordinateB(Pa1(ii - 1), Pa2(ii - 1), Pa3(ii - 1), Pa1(ii), Pa2(ii), Pa3(ii), RTriangle)
                        Next ii
                        For ii = 0 To SmallFlatMake(iline, J).Pattern
                            xx(ii) = Pa1(ii) + x0 : yy(ii) = Pa2(ii) + y0 : Pa1(ii) = Pa1(ii) + x0 : Pa2(ii) = Pa2(ii) + y0
                            Pa3(ii) = Pa3(ii) + z0
                        Next ii
                        For ii = 1 To SmallFlatMake(iline, J).Pattern
                            If PtestFile填滿.Checked = False Then
                                PlotLineFlatMake(Pa1(ii - 1), Pa2(ii - 1), Pa1(ii), Pa2(ii))
                            End If
                        Next ii
                        '填滿
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygonFlatMake(SmallFlatMake(iline, J).Pattern)
                        End If
                    Case 7 '7箭頭
                        ' Pattern 7: the triangle joins the cell corner named by vertice with its
                        ' two neighbours; vertice 1 uses corners 4, 1, 2 and leaves out corner 3.
                        ' xx(3) repeats xx(0) to close it, and a vertice outside 1..4 leaves xx
                        ' untouched.
                        Select Case SmallFlatMake(iline, J).vertice
                            Case 1
                                TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), x0, y0, 0, RRatio, xx(0), yy(0), A3)
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), x0, y0, 0, RRatio, xx(1), yy(1), A3)
                                TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), x0, y0, 0, RRatio, xx(2), yy(2), A3)
                                TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), x0, y0, 0, RRatio, xx(3), yy(3), A3)
                            Case 2
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), x0, y0, 0, RRatio, xx(0), yy(0), A3)
                                TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), x0, y0, 0, RRatio, xx(1), yy(1), A3)
                                TriangleSu(Four(3, 1), Four(3, 2), Four(3, 3), x0, y0, 0, RRatio, xx(2), yy(2), A3)
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), x0, y0, 0, RRatio, xx(3), yy(3), A3)
                            Case 3
                                TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), x0, y0, 0, RRatio, xx(0), yy(0), A3)
                                TriangleSu(Four(3, 1), Four(3, 2), Four(3, 3), x0, y0, 0, RRatio, xx(1), yy(1), A3)
                                TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), x0, y0, 0, RRatio, xx(2), yy(2), A3)
                                TriangleSu(Four(2, 1), Four(2, 2), Four(2, 3), x0, y0, 0, RRatio, xx(3), yy(3), A3)
                            Case 4
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), x0, y0, 0, RRatio, xx(0), yy(0), A3)
                                TriangleSu(Four(3, 1), Four(3, 2), Four(3, 3), x0, y0, 0, RRatio, xx(1), yy(1), A3)
                                TriangleSu(Four(4, 1), Four(4, 2), Four(4, 3), x0, y0, 0, RRatio, xx(2), yy(2), A3)
                                TriangleSu(Four(1, 1), Four(1, 2), Four(1, 3), x0, y0, 0, RRatio, xx(3), yy(3), A3)
                        End Select
                        ' Pattern 7 draws straight from xx/yy, which already hold face coordinates
                        ' because TriangleSu returns each corner unchanged.
                        For ii = 1 To 3
                            If PtestFile填滿.Checked = False Then
                                PlotLineFlatMake(xx(ii - 1), yy(ii - 1), xx(ii), yy(ii))
                            End If
                        Next ii
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygonFlatMake(3)
                        End If
                    Case 8 'In
                        ' A1 holds vertice and serves as a corner index; the edge runs from corner
                        ' A1 to the next corner, with corner 4 wrapping to corner 1.
                        A1 = SmallFlatMake(iline, J).vertice
                        Select Case A1
                            Case 4
                                PointPA = Four(1, 1) - Four(A1, 1)
                                PointPB = Four(1, 2) - Four(A1, 2)
                                plusz0 = Four(1, 3) - Four(A1, 3)
                            Case Else
                                PointPA = Four(A1 + 1, 1) - Four(A1, 1)
                                PointPB = Four(A1 + 1, 2) - Four(A1, 2)
                                plusz0 = Four(A1 + 1, 3) - Four(A1, 3)
                        End Select
                        ' Pattern 8 outline, relative to corner A1: point 0 is the corner and
                        ' point 1 the far end of the edge. Points 2–31 turn it 30 times by 3 (90
                        ' in all) in the direction set by InnerOuter, and point 32 returns to the
                        ' corner, giving a quarter disc whose radius is the edge length.
                        Pa1(0) = 0 : Pa2(0) = 0 : Pa3(0) = 0
                        Pa1(1) = PointPA : Pa2(1) = PointPB : Pa3(1) = plusz0
                        If InnerOuter = True Then
                            make一般轉軸(0, 0, 1, 3, RTriangle)
                        Else
                            make一般轉軸(0, 0, 1, -3, RTriangle)
                        End If
                        For ii = 2 To 31
                            ChangeCoordinateB(Pa1(ii - 1), Pa2(ii - 1), Pa3(ii - 1), Pa1(ii), Pa2(ii), Pa3(ii), RTriangle)
                        Next ii
                        Pa1(32) = 0 : Pa2(32) = 0 : Pa3(32) = 0
                        For ii = 0 To 32
                            ' Patterns 8 and 9 write xx/yy from index 1, one place later than the
                            ' other patterns.
                            xx(ii + 1) = Pa1(ii) + Four(A1, 1) : yy(ii + 1) = Pa2(ii) + Four(A1, 2)
                            Pa1(ii) = Pa1(ii) + Four(A1, 1) : Pa2(ii) = Pa2(ii) + Four(A1, 2)
                            Pa3(ii) = Pa3(ii) + Four(A1, 3)
                        Next ii
                        For ii = 1 To 32
                            If PtestFile填滿.Checked = False Then
                                PlotLineFlatMake(Pa1(ii - 1), Pa2(ii - 1), Pa1(ii), Pa2(ii))
                            End If
                        Next ii
                        '填滿
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygonFlatMake(32)
                        End If
                    Case 9 'out
                        A1 = SmallFlatMake(iline, J).vertice
                        Select Case A1
                            Case 4
                                PointPA = Four(1, 1) - Four(A1, 1)
                                PointPB = Four(1, 2) - Four(A1, 2)
                                plusz0 = Four(1, 3) - Four(A1, 3)
                            Case Else
                                PointPA = Four(A1 + 1, 1) - Four(A1, 1)
                                PointPB = Four(A1 + 1, 2) - Four(A1, 2)
                                plusz0 = Four(A1 + 1, 3) - Four(A1, 3)
                        End Select
                        ' Pattern 9: point 0 is the edge midpoint and point 1 its end; points 2–31
                        ' sweep the end through 90.
                        Pa1(0) = PointPA / 2 : Pa2(0) = PointPB / 2 : Pa3(0) = plusz0 / 2
                        Pa1(1) = PointPA : Pa2(1) = PointPB : Pa3(1) = plusz0
                        If InnerOuter = True Then
                            make一般轉軸(0, 0, 1, 3, RTriangle)

                        Else
                            make一般轉軸(0, 0, 1, -3, RTriangle)

                        End If
                        For ii = 2 To 31
                            ChangeCoordinateB(Pa1(ii - 1), Pa2(ii - 1), Pa3(ii - 1), Pa1(ii), Pa2(ii), Pa3(ii), RTriangle)
                        Next ii
                        '中點
                        Pa1(32) = Pa1(31) / 2 : Pa2(32) = Pa2(31) / 2 : Pa3(32) = Pa3(31) / 2
                        ' Point 32 is the midpoint of the swept end, and points 33–62 turn back
                        ' the opposite way 30 times by 3. Point 62 therefore returns to point 0,
                        ' and the 62 segments outline a quarter ring between half and full edge
                        ' length.
                        If InnerOuter = True Then
                            make一般轉軸(0, 0, 1, -3, RTriangle)

                        Else
                            make一般轉軸(0, 0, 1, 3, RTriangle)

                        End If
                        For ii = 33 To 62
                            ChangeCoordinateB(Pa1(ii - 1), Pa2(ii - 1), Pa3(ii - 1), Pa1(ii), Pa2(ii), Pa3(ii), RTriangle)
                        Next ii
                        For ii = 0 To 62
                            xx(ii + 1) = Pa1(ii) + Four(A1, 1) : yy(ii + 1) = Pa2(ii) + Four(A1, 2)
                            Pa1(ii) = Pa1(ii) + Four(A1, 1) : Pa2(ii) = Pa2(ii) + Four(A1, 2)
                            Pa3(ii) = Pa3(ii) + Four(A1, 3)
                        Next ii
                        For ii = 1 To 62
                            If PtestFile填滿.Checked = False Then
                                PlotLineFlatMake(Pa1(ii - 1), Pa2(ii - 1), Pa1(ii), Pa2(ii))
                            End If
                        Next ii
                        '填滿
                        If PtestFile填滿.Checked = True Then
                            PlotFillPolygonFlatMake(62)
                        End If
                End Select
            End If
        Next J
    End Sub
    ''' <summary>
    ''' Interpolates from (x0,y0,z0) toward (x,y,z) by Ratio, but Ratio is set to 1 first, so a, b
    ''' and c always equal x, y and z; Ratio is ByVal, so the caller's value is unchanged.
    ''' </summary>
    Private Sub TriangleSu(ByVal x As Single, ByVal y As Single, ByVal z As Single, ByVal x0 As Single, ByVal y0 As Single, ByVal z0 As Single, ByVal Ratio As Single, ByRef a As Single, ByRef b As Single, ByRef c As Single)

        Ratio = 1

        a = x0 + Ratio * (x - x0)
        b = y0 + Ratio * (y - y0)
        c = z0 + Ratio * (z - z0)

    End Sub
	''' <summary>
	''' Acts on the selected item by its text, then redraws through WWMakeFlatPlot whatever was
	''' chosen, including "取消", which changes nothing; if several items report Selected, each runs
	''' in menu order.
	''' </summary>
	Private Sub ContextMenuStrip1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Click
		
		'看那一個是被選到的項目
		Dim TempStr As String
		Dim ii As Integer
		For ii = 0 To ContextMenuStrip1.Items.Count - 1
			If ContextMenuStrip1.Items(ii).Selected = True Then
				TempStr = ContextMenuStrip1.Items(ii).Text
				Select Case TempStr
					Case "左右互換"
                        MakeAddmYX(NoFlatFaceMake, MakeTempjj, "X")
					Case "輪換" 'z翹
                        MakeAddmZ(NoFlatFaceMake, MakeTempjj)
					Case "刪除"
                        ' The count is lowered first, so the new count is the index used both to
                        ' restore MakeTempjj from MakeTempjjj and for the "Delete" call.
                        NoFlatFaceMake = NoFlatFaceMake - 1
                        MakeTempjj = MakeTempjjj(NoFlatFaceMake)
                        WWSmallFigFlat("Delete", NoFlatFaceMake)
                    Case "取消"
				End Select
			End If
		Next ii
		WWMakeFlatPlot()
		
	End Sub
	Private Sub WWFoundTestRatio(ByRef RATIO As Single)
		
        Dim SuTotal1, SuTotal2, d12 As Single
        Dim nLine, ii As Integer
		
		SuTotal1 = 0 : SuTotal2 = 0
		nLine = 1
		For ii = 1 To jpoint(nLine) - 1
			d12 = Sqrt(((xYzP(nLine, ii + 1, 1) - xYzP(nLine, ii, 1)) ^ 2) + ((xYzP(nLine, ii + 1, 2) - xYzP(nLine, ii, 2)) ^ 2) + ((xYzP(nLine, ii + 1, 3) - xYzP(nLine, ii, 3)) ^ 2))
			If d12 > SuTotal1 Then SuTotal1 = d12
		Next ii
		
		nLine = 1
		For ii = 1 To jpoint(nLine) - 1
			d12 = Sqrt(((FlatPPMake(nLine, ii + 1, 1) - FlatPPMake(nLine, ii, 1)) ^ 2) + ((FlatPPMake(nLine, ii + 1, 2) - FlatPPMake(nLine, ii, 2)) ^ 2))
			If d12 > SuTotal2 Then SuTotal2 = d12
		Next ii
		
		' With fewer than two points, or with all flat points coinciding, SuTotal2 stays 0 and
		' RATIO keeps the caller's value.
		If SuTotal2 = 0 Then
			Exit Sub
		Else
			RATIO = SuTotal2 / SuTotal1
		End If
		
	End Sub
	
End Class
