' Partial Form1 code that rotates a polyhedron's face vertices about z by an angle picked from the
' point group and Miller setting, then draws the faces as a stereo figure. PlotFace is the entry
' point: it calls ChangeCoordinateFace2P before ChangeCoordinatePositiveandNegative, because the
' rotation reads and rewrites the vertices held in xYzP. Face normals go into the shared arrays
' cc1, cc2 and cc3. The sign of cc3 decides whether a face is drawn in the dashed back-face pass
' or the solid front-face pass. The form-level penSet, Brushset, xx and yy are reused and
' overwritten face by face.
Option Strict Off
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Visits every vertex of faces 1..NoOfFace, with jpoint(j) vertices on face j and indices
    ''' starting at 1. For each vertex it copies the coordinates from xYzP, rebuilds zMatrix from
    ''' PGselect and MillerSelect, and passes the copies to zRotation.
    ''' </summary>
    Private Sub ChangeCoordinatePositiveandNegative(ByVal NoOfFace As Integer, ByVal jpoint() As Integer)
        Dim j, ii As Integer
        Dim xppp, yppp, zppp As Single

        ' Default angle: when no Case or MillerSelect test below matches, for example PGselect
        ' "4m" or "222" with "hk0", zMatrix keeps this 180 setting.
        makeZ(180, zMatrix)

        For j = 1 To NoOfFace
            For ii = 1 To jpoint(j)
                xppp = xYzP(j, ii, 1)
                yppp = xYzP(j, ii, 2)
                zppp = xYzP(j, ii, 3)
                ' The angle depends only on PGselect and MillerSelect, not on the vertex. Each
                ' vertex therefore rebuilds the same matrix.
                Select Case PGselect
                    Case "1"
                        makeZ(2 * (90 - Atnwei(3 / 4)), zMatrix)
                    ' For "1*" only, y is negated before the 180 turn, so the point is mirrored
                    ' across the x–z plane first.
                    Case "1*" : yppp = -yppp : makeZ(180, zMatrix)
                    Case "2"
                        If MillerSelect = "hkl" Then makeZ(-2 * Atnwei(3 / 4), zMatrix)
                        If MillerSelect = "hk0" Then makeZ(-2 * Atnwei(1 / 2), zMatrix)
                    Case "1m"
                        If MillerSelect = "hkl" Then makeZ(2 * (90 - Atnwei(3 / 4)), zMatrix)
                        If MillerSelect = "hk0" Then makeZ(2 * (90 - Atnwei(1 / 2)), zMatrix)
                    Case "2/m"
                        If MillerSelect = "hkl" Then makeZ(-2 * Atnwei(3 / 4), zMatrix)
                        If MillerSelect = "hk0" Then makeZ(-2 * Atnwei(1 / 2), zMatrix)
                    Case "222"
                        If MillerSelect = "hkl" Then makeZ(-2 * Atnwei(3 / 4), zMatrix)
                    Case "4"
                        If MillerSelect = "hkl" Then makeZ(-2 * Atnwei(3 / 4), zMatrix)
                        If MillerSelect = "hk0" Then makeZ(-2 * Atnwei(1 / 2), zMatrix)
                    Case "4*"
                        If MillerSelect = "hkl" Then makeZ(-2 * Atnwei(3 / 4), zMatrix)
                        If MillerSelect = "HHl" Then makeZ(-90, zMatrix)
                        If MillerSelect = "hhL" Then makeZ(-90, zMatrix)
                        If MillerSelect = "hk0" Then makeZ(-2 * Atnwei(1 / 2), zMatrix)
                    Case "4/m"
                        If MillerSelect = "hkl" Then makeZ(-2 * Atnwei(3 / 4), zMatrix)
                        If MillerSelect = "HHl" Then makeZ(-90, zMatrix)
                        If MillerSelect = "hhL" Then makeZ(-90, zMatrix)
                        If MillerSelect = "hk0" Then makeZ(-2 * Atnwei(1 / 2), zMatrix)
                    Case "422"
                        If MillerSelect = "hkl" Then makeZ(-2 * Atnwei(3 / 4), zMatrix)
                        If MillerSelect = "HHl" Then makeZ(-90, zMatrix)
                        If MillerSelect = "hhL" Then makeZ(-90, zMatrix)
                    Case "4m"
                    Case "4*22*"
                        If MillerSelect = "HHl" Then makeZ(-90, zMatrix)
                        If MillerSelect = "hhL" Then makeZ(-90, zMatrix)
                    Case "3"
                        If MillerSelect = "hkl" Then makeZ(90, zMatrix)
                        If MillerSelect = "hk0" Then makeZ(2 * (90 - Atnwei(cosLorderel(1 * 30) / 2)), zMatrix)
                    Case "3*"
                        If MillerSelect = "hkl" Then makeZ(90, zMatrix)
                        If MillerSelect = "hk0" Then makeZ(-2 * Atnwei(1 / 3), zMatrix)
                    Case "322"
                        If MillerSelect = "hkl" Then makeZ(90, zMatrix)
                    Case "6"
                        If MillerSelect = "hkl" Then makeZ(90, zMatrix)
                        If MillerSelect = "hk0" Then makeZ(-2 * Atnwei(1 / 3), zMatrix)
                    Case "6*"
                        If MillerSelect = "hkl" Then makeZ(90, zMatrix)
                        If MillerSelect = "hk0" Then makeZ(2 * Atnwei(1 / 3), zMatrix)
                    Case "6/m"
                        If MillerSelect = "hkl" Then makeZ(90, zMatrix)
                        If MillerSelect = "hk0" Then makeZ(2 * Atnwei(1 / 3), zMatrix)
                    Case "622"
                        If MillerSelect = "hkl" Then makeZ(90, zMatrix)
                    Case "233"
                        If MillerSelect = "hkl" Then makeZ(-90, zMatrix)
                        If MillerSelect = "HHl" Then makeZ(-90, zMatrix)
                        If MillerSelect = "hhL" Then makeZ(-90, zMatrix)
                        If MillerSelect = "111" Then makeZ(-90, zMatrix)
                    Case "4*32*"
                        If MillerSelect = "hkl" Then makeZ(-90, zMatrix)
                        If MillerSelect = "HHl" Then makeZ(-90, zMatrix)
                        If MillerSelect = "hhL" Then makeZ(-90, zMatrix)
                        If MillerSelect = "111" Then makeZ(-90, zMatrix)
                End Select
                ' zRotation gets the face and vertex indices plus the copied coordinates. Only y
                ' (in the "1*" case) differs from the stored value.
                zRotation(j, ii, xppp, yppp, zppp)
            Next ii
        Next j
    End Sub
    ''' <summary>
    ''' Draws faces 1..NoOfFace in colour SuQBcolor(iicolor). When Id12 is 1, plotface1YN(j) records
    ''' whether face j was drawn as a front face. The form field IdPlotFace1 controls the back-face
    ''' pass and the fills.
    ''' </summary>
    Private Sub PlotFace(ByVal NoOfFace As Integer, ByVal jpoint() As Integer, ByVal jface(,,) As Single, ByVal Id12 As Integer, ByVal iicolor As Integer, ByVal plotface1YN() As Integer)
        Dim i, j, h As Integer
        Dim domi, i1 As Single
        Dim unn, vnn, wnn, uno, vno, wno, dotnn0, dotnn1, dotnn2 As Single
        Dim ux, uy, uz As Single
        Dim um(4, 4) As Single
        ' With no faces, no transform runs and no axes are drawn.
        If NoOfFace = 0 Then Exit Sub

        ' Order matters: the sign rotation works on what the first conversion leaves in xYzP.
        ChangeCoordinateFace2P(NoOfFace, jpoint, jface)
        ChangeCoordinatePositiveandNegative(NoOfFace, jpoint)

        ' Special mode: builds faces 3 and 4 by rotating face 1 about its first edge, then draws
        ' all four faces.
        If pTestS(VTest題號.Value, 0) = 2 Then
            unn = xYzP(1, 2, 1) - xYzP(1, 1, 1)
            vnn = xYzP(1, 2, 2) - xYzP(1, 1, 2)
            wnn = xYzP(1, 2, 3) - xYzP(1, 1, 3)

            ' jpoint is an array, so these writes reach the caller despite ByVal. Faces 3 and 4
            ' take face 1's vertex count.
            jpoint(3) = jpoint(1)
            jpoint(4) = jpoint(1)
            NormVector(unn, vnn, wnn)
            ' Only the local NoOfFace becomes 4; the caller's value is unchanged.
            NoOfFace = 4

            ' Face 3 is face 1 turned by -25 and face 4 by -20, about the unit axis along edge
            ' 1→2.
            For j = 3 To 4
                If j = 4 Then make一般轉軸(unn, vnn, wnn, -20, um)
                If j = 3 Then make一般轉軸(unn, vnn, wnn, -25, um)
                For h = 1 To jpoint(j)
                    ux = (xYzP(1, h, 1) - xYzP(1, 1, 1))
                    uy = (xYzP(1, h, 2) - xYzP(1, 1, 2))
                    uz = (xYzP(1, h, 3) - xYzP(1, 1, 3))
                    ' Vertices are stored in reverse: with jpoint(1)=5, h=1 fills slot 5 and h=5
                    ' fills slot 1, which reverses the winding relative to face 1. i1 is a Single
                    ' used as an index, which Option Strict Off allows.
                    i1 = jpoint(j) - h + 1
                    ' Each vertex is taken relative to vertex 1 so the turn pivots there. Vertex 1
                    ' is added back afterwards.
                    ChangeCoordinateB(ux, uy, uz, xYzP(j, i1, 1), xYzP(j, i1, 2), xYzP(j, i1, 3), um)
                    xYzP(j, i1, 1) = xYzP(j, i1, 1) + xYzP(1, 1, 1)
                    xYzP(j, i1, 2) = xYzP(j, i1, 2) + xYzP(1, 1, 2)
                    xYzP(j, i1, 3) = xYzP(j, i1, 3) + xYzP(1, 1, 3)
                Next h
            Next j

            ' Copies shared corners so adjacent faces meet exactly: face 3 vertex 4 from face 4
            ' vertex 4, face 3 vertex 2 from face 2 vertex 3, and face 4 vertex 2 from face 1
            ' vertex 4.
            xYzP(3, 4, 1) = xYzP(4, 4, 1)
            xYzP(3, 4, 2) = xYzP(4, 4, 2)
            xYzP(3, 4, 3) = xYzP(4, 4, 3)
            xYzP(3, 2, 1) = xYzP(2, 3, 1)
            xYzP(3, 2, 2) = xYzP(2, 3, 2)
            xYzP(3, 2, 3) = xYzP(2, 3, 3)
            xYzP(4, 2, 1) = xYzP(1, 4, 1)
            xYzP(4, 2, 2) = xYzP(1, 4, 2)
            xYzP(4, 2, 3) = xYzP(1, 4, 3)
        End If

        ' Each face's normal is the cross product of edge 1→2 and the reversed last edge n→n-1.
        ' Its z part cc3 is the visibility test for both passes.
        For j = 1 To NoOfFace
            unn = xYzP(j, 2, 1) - xYzP(j, 1, 1)
            vnn = xYzP(j, 2, 2) - xYzP(j, 1, 2)
            wnn = xYzP(j, 2, 3) - xYzP(j, 1, 3)
            uno = (xYzP(j, jpoint(j) - 1, 1) - xYzP(j, jpoint(j), 1))
            vno = (xYzP(j, jpoint(j) - 1, 2) - xYzP(j, jpoint(j), 2))
            wno = (xYzP(j, jpoint(j) - 1, 3) - xYzP(j, jpoint(j), 3))
            VectorCrossNorm(unn, vnn, wnn, uno, vno, wno, dotnn0, dotnn1, dotnn2, domi)
            cc1(j) = dotnn0 : cc2(j) = dotnn1 : cc3(j) = dotnn2
        Next j
        ' Back-face pass, skipped when IdPlotFace1 is 1.
        If IdPlotFace1 <> 1 Then
            PlotAxisStereoPolyhedronTrans(1)

            For j = 1 To NoOfFace
                ' Written as Not (>= 0), so this pass takes exactly the faces that the front pass
                ' skips.
                If Not (cc3(j) >= 0) Then
                    If Id12 = 1 Then
                        plotface1YN(j) = 0
                    End If
                    If IdPlotFace1 = 2 Then
                        Select Case NoOfForm
                            Case 1, 2, 3, 4, 5, 6, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20  '黑色
                                For i = 1 To jpoint(j)
                                    xx(i) = xYzP(j, i, 1)
                                    yy(i) = xYzP(j, i, 2)
                                Next i
                                ' After the loop, i equals jpoint(j)+1, and that is the count
                                ' passed on: 5 vertices pass 6. Back faces use fill mode 10 and
                                ' front faces use 11.
                                PlotFillPolygon3(i, 10)
                            Case Else  '紫色
                                For i = 1 To jpoint(j)
                                    xx(i) = xYzP(j, i, 1)
                                    yy(i) = xYzP(j, i, 2)
                                Next i
                                PlotFillPolygon3(i, 10)
                        End Select
                    End If

                    ' penSet is a shared field, so the old pen is disposed before it is replaced.
                    ' Back faces get a thin dash-dot-dot outline.
                    If penSet IsNot Nothing Then penSet.Dispose()
                    penSet = New Pen(SuQBcolor(iicolor), 1)
                    penSet.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot
                    ' Only consecutive stored vertices are joined: jpoint(j)-1 segments, with none
                    ' from the last vertex back to the first.
                    For h = 1 To jpoint(j) - 1
                        PlotLine3(xYzP(j, h, 1), xYzP(j, h, 2), xYzP(j, h + 1, 1), xYzP(j, h + 1, 2))
                    Next h

                    WWSmallFigPlotStereoMake(j, jpoint)
                End If
            Next j
        End If
        ' Axes are drawn between the passes, over back faces and under front faces. With
        ' IdPlotFace1 = 2, stage 2 of the transformed variant is used.
        If RAxisFace0.Checked Then
            If IdPlotFace1 = 2 Then
                PlotAxisStereoPolyhedronTrans(2)
            Else
                PlotAxisStereoPolyhedron()
            End If
        End If
        ' Front-face pass; it runs whatever the value of IdPlotFace1.
        For j = 1 To NoOfFace
            If Id12 = 1 Then
                plotface1YN(j) = 0
            End If
            If cc3(j) < 0 Then
                Continue For  '沒上半球的面
            End If

            ' With Id12 = 1, plotface1YN(j) ends as 1 when cc3 >= 0 and 0 otherwise, replacing the
            ' first pass's marks.
            If Id12 = 1 Then plotface1YN(j) = 1
            If IdPlotFace1 = 2 Then
                Select Case NoOfForm
                    Case 1, 2, 3, 4, 5, 6, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20  '黑色
                        For i = 1 To jpoint(j)
                            xx(i) = xYzP(j, i, 1)
                            yy(i) = xYzP(j, i, 2)
                        Next i
                        PlotFillPolygon3(i, 11)
                    Case Else  '紫色
                        For i = 1 To jpoint(j)
                            xx(i) = xYzP(j, i, 1)
                            yy(i) = xYzP(j, i, 2)
                        Next i
                        PlotFillPolygon3(i, 11)
                End Select
            End If

            ' Front faces get a solid outline of width 2.
            If penSet IsNot Nothing Then penSet.Dispose()
            penSet = New Pen(SuQBcolor(iicolor), 2)
            penSet.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
            ' Brushset becomes a fully opaque brush of the face colour and stays in the shared
            ' field after this method.
            If Brushset IsNot Nothing Then Brushset.Dispose()
            Brushset = New SolidBrush(Color.FromArgb(255, SuQBcolor(iicolor).R, SuQBcolor(iicolor).G, SuQBcolor(iicolor).B))
            For h = 1 To jpoint(j) - 1
                PlotLine3(xYzP(j, h, 1), xYzP(j, h, 2), xYzP(j, h + 1, 1), xYzP(j, h + 1, 2))
            Next h
            WWSmallFigPlotStereoMake(j, jpoint)
        Next j
        ' Axis stage 3 runs last, after every front face, even when RAxisFace0 is unchecked.
        PlotAxisStereoPolyhedronTrans(3)

    End Sub 'PlotFace
End Class
