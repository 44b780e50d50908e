' Builds the outline polygons of crystal faces from the unit face normals in NormXYZ, writing each
' face's corner points into jface, its point count into jpoint and the number of built faces into
' NoOfFace. For a closed form, Face距離排序 first sorts the other normals by angle into SIndex and
' SAngle. Face交點 then gives each neighbour's intersection line, and the lines are put in one
' rotational order around the outward normal using cross-product signs. TwoLinesFindIntersection,
' fed through the shared Pt array, turns consecutive lines into corners. FormOpenCase handles open
' forms, and PlotFacePointAdjust snaps nearly equal corners of different faces together.
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recursively orders edge lines. From the lines still marked 0 in LNote, it picks the one that
    ''' turns from the previous line 前m with the smallest Angle2, with a cross product along normal
    ''' jNormXYZ. That line is copied into slot 第j條線 and marked used, then the sort recurses. Arrays
    ''' are reference types, so element writes reach the caller even though they are passed ByVal.
    ''' </summary>
    Private Sub 線排序(ByVal Faceline排序前(,,) As Single, ByVal Faceline排序後(,,) As Single, ByVal LVector(,) As Single, ByVal LNote() As Integer, ByVal jNormXYZ As Integer, ByVal 第j條線 As Integer, ByVal 前m As Integer, ByVal 共j條線 As Integer)
        '  變數 i, j 為排序前Faceline 序號(第i面), JN為排序後之指針, Angle1與Angle2為兩線之交角
        '
        If 第j條線 = 共j條線 Then
            '最後一條線
            For i = 1 To 共j條線
                ' At the last slot no angle test is made: the first line still unused is taken as
                ' the final edge.
                If LNote(i) = 0 Then
                    Call FaceLine轉移(Faceline排序前, i, Faceline排序後, 共j條線)
                    Exit Sub
                End If
            Next i
        End If
        Dim Angle1, Angle2, Dij, dx, dy, dz As Single
        Dim 下個j As Integer
        ' Angle1 is an upper bound that the first qualifying candidate replaces.
        Angle1 = 180
        For j = 1 To 共j條線
            If LNote(j) = 0 Then
                ' For unit directions this dot product is the cosine between the lines. (1,0,0)
                ' with (0,1,0) gives 0 and is tested; (1,0,0) with (-1,0,0) gives -1 and is
                ' skipped, because parallel lines have no intersection.
                Dij = LVector(前m, 1) * LVector(j, 1) + LVector(前m, 2) * LVector(j, 2) + LVector(前m, 3) * LVector(j, 3)
                '  1<Abs(Dij)時表示兩線已平行, 須繼續找其他線
                If Abs(Dij) < 0.999 Then
                    Call VectorCrossNorm(LVector(前m, 1), LVector(前m, 2), LVector(前m, 3), LVector(j, 1), LVector(j, 2), LVector(j, 3), dx, dy, dz, Angle2)
                    ' The cross product must point along the face normal, which keeps one
                    ' rotational sense. Among the lines that pass, the smallest turning angle
                    ' wins.
                    If NormXYZ(jNormXYZ, 1) * dx + NormXYZ(jNormXYZ, 2) * dy + NormXYZ(jNormXYZ, 3) * dz > 0.99 And Angle2 < Angle1 Then
                        Angle1 = Angle2
                        下個j = j
                    End If
                End If
            End If
        Next j
        ' The chosen line fills this slot and is marked used, so later calls cannot pick it again.
        ' It then becomes 前m for the next step.
        Call FaceLine轉移(Faceline排序前, 下個j, Faceline排序後, 第j條線)
        LNote(下個j) = 1
        第j條線 = 第j條線 + 1
        前m = 下個j
        Call 線排序(Faceline排序前, Faceline排序後, LVector, LNote, jNormXYZ, 第j條線, 前m, 共j條線)
    End Sub
    ''' <summary>
    ''' Bounds each face by the lines where it meets its three nearest neighbour faces. Consecutive
    ''' lines are intersected into a closed triangle.
    ''' </summary>
    Private Sub Face三角面體()
        '   單位法向量構成三角錐面
        '
        If NoNorm < 2 Then
            Exit Sub
        End If
        Dim dx, dy, dz, Angle1, tpx, tpy, tpz As Single
        Dim FaceLine1(3, 2, 3), FaceLine2(3, 2, 3) As Single, k As Integer
        Dim FacePoint(3, 3), Ipx, Ipy, Ipz As Single
        Dim fin, m, i, J As Integer
        For i = 1 To NoNorm
            Call Face距離排序(i, 0)
            ' For these form settings the third and sixth nearest neighbours trade places, so the
            ' third edge comes from the sixth-ranked face. This needs at least six entries in
            ' SIndex.
            If NoOfForm = 28 And PGselectDetail = "4*22*" Then
                Dim tip As Single
                tip = SIndex(3)
                SIndex(3) = SIndex(6)
                SIndex(6) = tip
            End If
            If NoOfForm = 48 Or NoOfForm = 41 Then
                Dim tip As Single
                tip = SIndex(3)
                SIndex(3) = SIndex(6)
                SIndex(6) = tip
            End If
            '
            '  1.地20.85, 2.地(3,9) or (6,9) or (4,7), 3.地14.(4,5)or (2,12)(需更改),
            '   4.地14.(4,6) or (2,11)(需更改, 3.地14.(4,5)or (2,12), 6.地15.(3,5)or (4,6)
            '
            For k = 1 To 3
                ' SIndex is sorted by angle, so k = 1..3 are the three faces whose normals are
                ' closest to face i.
                J = SIndex(k)
                Call Face交點(i, J, dx, dy, dz, tpx, tpy, tpz)
                ' Each edge is stored as two points, one step before and one after the returned
                ' point along the returned direction. This is the two-point line form that Pt
                ' expects.
                FaceLine1(k, 1, 1) = tpx - dx
                FaceLine1(k, 1, 2) = tpy - dy
                FaceLine1(k, 1, 3) = tpz - dz
                FaceLine1(k, 2, 1) = tpx + dx
                FaceLine1(k, 2, 2) = tpy + dy
                FaceLine1(k, 2, 3) = tpz + dz
                ' Only the direction is kept here, for the orientation test below.
                FacePoint(k, 1) = dx
                FacePoint(k, 2) = dy
                FacePoint(k, 3) = dz
            Next k
            Call FaceLine轉移(FaceLine1, 1, FaceLine2, 1)
            Call VectorCrossNorm(FacePoint(1, 1), FacePoint(1, 2), FacePoint(1, 3), FacePoint(2, 1), FacePoint(2, 2), FacePoint(2, 3), dx, dy, dz, Angle1)
            ' If edges 1 and 2 turn positively about the outward normal, the order 1,2,3 is kept.
            ' Otherwise 2 and 3 swap, so the corners always run in the same sense around the face.
            If NormXYZ(i, 1) * dx + NormXYZ(i, 2) * dy + NormXYZ(i, 3) * dz > 0.99 Then
                Call FaceLine轉移(FaceLine1, 2, FaceLine2, 2)
                Call FaceLine轉移(FaceLine1, 3, FaceLine2, 3)
            Else
                Call FaceLine轉移(FaceLine1, 3, FaceLine2, 2)
                Call FaceLine轉移(FaceLine1, 2, FaceLine2, 3)
            End If
            ' Corner k is the meeting point of edge k and edge m; m wraps from 3 back to 1 to
            ' close the triangle.
            For k = 1 To 3
                m = k + 1
                If k = 3 Then m = 1
                Pt(1, 1) = FaceLine2(k, 1, 1) : Pt(1, 2) = FaceLine2(k, 1, 2) : Pt(1, 3) = FaceLine2(k, 1, 3)   '兩線求交點(k, k+1)
                Pt(2, 1) = FaceLine2(k, 2, 1) : Pt(2, 2) = FaceLine2(k, 2, 2) : Pt(2, 3) = FaceLine2(k, 2, 3)  ' k+1
                Pt(3, 1) = FaceLine2(m, 1, 1) : Pt(3, 2) = FaceLine2(m, 1, 2) : Pt(3, 3) = FaceLine2(m, 1, 3)
                Pt(4, 1) = FaceLine2(m, 2, 1) : Pt(4, 2) = FaceLine2(m, 2, 2) : Pt(4, 3) = FaceLine2(m, 2, 3)
                Call TwoLinesFindIntersection(fin, Ipx, Ipy, Ipz)
                jface(i, k, 1) = Ipx : jface(i, k, 2) = Ipy : jface(i, k, 3) = Ipz
            Next k
            ' The first corner is repeated as a fourth point so the plot closes the outline;
            ' jpoint counts this copy.
            jface(i, 4, 1) = jface(i, 1, 1) : jface(i, 4, 2) = jface(i, 1, 2) : jface(i, 4, 3) = jface(i, 1, 3)   'for plot
            jpoint(i) = 4
            NoOfFace = i
        Next i
    End Sub
    ''' <summary>
    ''' Same method as the triangle case with four neighbour lines. The edge next to edge 1 is
    ''' chosen by the smallest positive turning angle, and the last two are ordered by their cross
    ''' product.
    ''' </summary>
    Private Sub Face四角面體()
        If NoNorm < 2 Then Exit Sub
        Dim dx, dy, dz, Dij, Angle1, Angle2, tpx, tpy, tpz As Single
        Dim FaceLine1(4, 2, 3), FaceLine2(4, 2, 3) As Single, k As Integer
        Dim FacePoint(4, 3), Ipx, Ipy, Ipz As Single
        Dim fin, m, Jn, i, j, a1, a2 As Integer
        Dim mlink As Integer
        For i = 1 To NoNorm
            Call Face距離排序(i, 0)
            ' For this form the fourth and sixth nearest neighbours swap, which needs at least six
            ' entries in SIndex.
            If NoOfForm = 35 Then
                Dim tip As Single
                tip = SIndex(4)
                SIndex(4) = SIndex(6)
                SIndex(6) = tip
            End If
            '   兩外向單位法向量之內積達到最大時法向量接近平行
            For k = 1 To 4
                j = SIndex(k)
                Call Face交點(i, j, dx, dy, dz, tpx, tpy, tpz)
                FaceLine1(k, 1, 1) = tpx - dx
                FaceLine1(k, 1, 2) = tpy - dy
                FaceLine1(k, 1, 3) = tpz - dz
                FaceLine1(k, 2, 1) = tpx + dx
                FaceLine1(k, 2, 2) = tpy + dy
                FaceLine1(k, 2, 3) = tpz + dz
                FacePoint(k, 1) = dx
                FacePoint(k, 2) = dy
                FacePoint(k, 3) = dz
            Next k
            Call FaceLine轉移(FaceLine1, 1, FaceLine2, 1)
            Angle1 = 180
            ' Nearly parallel edges (|cos| ≥ 0.999) are skipped. Of the rest, the one turning from
            ' edge 1 about the normal with the smallest angle becomes edge 2.
            For k = 2 To 4
                Dij = FacePoint(1, 1) * FacePoint(k, 1) + FacePoint(1, 2) * FacePoint(k, 2) + FacePoint(1, 3) * FacePoint(k, 3)
                If Abs(Dij) < 0.999 Then
                    Call VectorCrossNorm(FacePoint(1, 1), FacePoint(1, 2), FacePoint(1, 3), FacePoint(k, 1), FacePoint(k, 2), FacePoint(k, 3), dx, dy, dz, Angle2)
                    If NormXYZ(i, 1) * dx + NormXYZ(i, 2) * dy + NormXYZ(i, 3) * dz > 0.99 And Angle2 < Angle1 Then
                        Angle1 = Angle2
                        Jn = k
                    End If
                End If
            Next k
            Call FaceLine轉移(FaceLine1, Jn, FaceLine2, 2)
            ' The two edges not chosen become a1 and a2 in index order.
            If Jn = 2 Then
                a1 = 3 : a2 = 4
            End If
            If Jn = 3 Then
                a1 = 2 : a2 = 4
            End If
            If Jn = 4 Then
                a1 = 2 : a2 = 3
            End If
            Call VectorCrossNorm(FacePoint(a1, 1), FacePoint(a1, 2), FacePoint(a1, 3), FacePoint(a2, 1), FacePoint(a2, 2), FacePoint(a2, 3), dx, dy, dz, Angle2)
            ' If a1 to a2 turns against the normal, they swap. Example: Jn = 3 gives a1 = 2, a2 =
            ' 4; a reversed cross product makes the order 1,3,4,2.
            If NormXYZ(i, 1) * dx + NormXYZ(i, 2) * dy + NormXYZ(i, 3) * dz < -0.9 Then
                mlink = a1 : a1 = a2 : a2 = mlink
            End If
            Call FaceLine轉移(FaceLine1, a1, FaceLine2, 3)
            Call FaceLine轉移(FaceLine1, a2, FaceLine2, 4)
            For k = 1 To 4
                m = k + 1
                If k = 4 Then m = 1
                Pt(1, 1) = FaceLine2(k, 1, 1) : Pt(1, 2) = FaceLine2(k, 1, 2) : Pt(1, 3) = FaceLine2(k, 1, 3)   '兩線求交點(k, k+1)
                Pt(2, 1) = FaceLine2(k, 2, 1) : Pt(2, 2) = FaceLine2(k, 2, 2) : Pt(2, 3) = FaceLine2(k, 2, 3)
                Pt(3, 1) = FaceLine2(m, 1, 1) : Pt(3, 2) = FaceLine2(m, 1, 2) : Pt(3, 3) = FaceLine2(m, 1, 3)
                Pt(4, 1) = FaceLine2(m, 2, 1) : Pt(4, 2) = FaceLine2(m, 2, 2) : Pt(4, 3) = FaceLine2(m, 2, 3)
                Call TwoLinesFindIntersection(fin, Ipx, Ipy, Ipz)
                ' A failed intersection is only reported to debug output; the corner values
                ' returned are still stored.
                If fin = 0 Then
                    Debug.Print("problem", fin, k)
                End If
                jface(i, k, 1) = Ipx : jface(i, k, 2) = Ipy : jface(i, k, 3) = Ipz
            Next k
            ' The first corner is repeated as point 5 to close the quadrilateral for plotting.
            jface(i, 5, 1) = jface(i, 1, 1) : jface(i, 5, 2) = jface(i, 1, 2) : jface(i, 5, 3) = jface(i, 1, 3)    'for plot
            jpoint(i) = 5
            NoOfFace = i
        Next i
    End Sub

    ''' <summary>
    ''' Copies both endpoints of line i in the source array into slot J of the destination.
    ''' </summary>
    Private Sub FaceLine轉移(ByVal Faceline排序前(,,) As Single, ByVal i As Integer, ByRef Faceline排序後(,,) As Single, ByVal J As Integer)
        Faceline排序後(J, 1, 1) = Faceline排序前(i, 1, 1)
        Faceline排序後(J, 1, 2) = Faceline排序前(i, 1, 2)
        Faceline排序後(J, 1, 3) = Faceline排序前(i, 1, 3)
        Faceline排序後(J, 2, 1) = Faceline排序前(i, 2, 1)
        Faceline排序後(J, 2, 2) = Faceline排序前(i, 2, 2)
        Faceline排序後(J, 2, 3) = Faceline排序前(i, 2, 3)
    End Sub

    ''' <summary>
    ''' Compares each corner of every face after the first with the corners of all earlier faces.
    ''' Sums of absolute coordinate differences up to 0.001 count as the same point, and that
    ''' earlier face's values are copied over. This keeps shared corners from drawing as slightly
    ''' separate points.
    ''' </summary>
    Private Sub PlotFacePointAdjust()
        '   調整(前後面或失縱之面)Face外型座標值PLOT上線接合處加0.5誤差之問題
        Dim Dis As Single
        For jF = 2 To NoOfFace
            ' The closing copy at jpoint is left out here and updated together with corner 1.
            For ip = 1 To jpoint(jF) - 1
                For [iF] = 1 To jF - 1
                    For i = 1 To jpoint(jF) - 1
                        Dis = Abs(jface(jF, ip, 1) - jface([iF], i, 1)) + Abs(jface(jF, ip, 2) - jface([iF], i, 2)) + Abs(jface(jF, ip, 3) - jface([iF], i, 3))
                        ' Example: (1.0004, 0, 0) against (1, 0, 0) gives Dis 0.0004, so the
                        ' corner becomes exactly (1, 0, 0).
                        If Dis <= 0.001 Then
                            jface(jF, ip, 1) = jface([iF], i, 1)
                            jface(jF, ip, 2) = jface([iF], i, 2)
                            jface(jF, ip, 3) = jface([iF], i, 3)
                            If ip = 1 Then
                                jface(jF, jpoint(jF), 1) = jface(jF, ip, 1)
                                jface(jF, jpoint(jF), 2) = jface(jF, ip, 2)
                                jface(jF, jpoint(jF), 3) = jface(jF, ip, 3)
                            End If
                            ' Once a corner has been snapped it is not compared again, so the
                            ' first matching earlier face decides its value.
                            GoTo ToNext_ip
                        End If
                    Next i
                Next [iF]
ToNext_ip:
            Next ip
        Next jF
    End Sub
    ''' <summary>
    ''' Builds faces for open forms chosen by NoOfForm: a single square face or a face with its
    ''' inverse, two wedge faces, a prism or a pyramid. Form numbers not listed leave the face data
    ''' unchanged.
    ''' </summary>
    Private Sub FormOpenCase()
        Dim tpx, tpy, tpz, EquationNo As Single
        Dim j As Integer
        Dim Fp(10, 4) As Single
        Dim n As Integer

        Select Case NoOfForm    'SpaceGroup 值為整數 0, 1,......268
            Case 1, 2
                ' Fp holds a 2 × 2 square in the plane x = 1. The fifth point repeats the first to
                ' close it, and the fourth column is the homogeneous 1.
                n = 5
                Fp(1, 1) = 1 : Fp(1, 2) = 1 : Fp(1, 3) = -1 : Fp(1, 4) = 1   '+
                Fp(2, 1) = 1 : Fp(2, 2) = 1 : Fp(2, 3) = 1 : Fp(2, 4) = 1
                Fp(3, 1) = 1 : Fp(3, 2) = -1 : Fp(3, 3) = 1 : Fp(3, 4) = 1
                Fp(4, 1) = 1 : Fp(4, 2) = -1 : Fp(4, 3) = -1 : Fp(4, 4) = 1     '-
                Fp(5, 1) = 1 : Fp(5, 2) = 1 : Fp(5, 3) = -1 : Fp(5, 4) = 1     '+
                ' An exact (1,0,0) normal already matches the square's plane, so the points are
                ' copied without turning.
                If NormXYZ(1, 1) = 1 And NormXYZ(1, 2) = 0 And NormXYZ(1, 3) = 0 Then
                    For j = 1 To n
                        jface(1, j, 1) = Fp(j, 1) : jface(1, j, 2) = Fp(j, 2) : jface(1, j, 3) = Fp(j, 3) : jface(1, j, 4) = Fp(j, 4)
                    Next j
                Else
                    ' Otherwise the rotation axis comes from crossing the x axis with the face
                    ' normal. Its returned angle goes to FaceRG, and each point is then mapped
                    ' through D3ChangeCoordinate.
                    Call VectorCrossNorm(1, 0, 0, NormXYZ(1, 1), NormXYZ(1, 2), NormXYZ(1, 3), tpx, tpy, tpz, EquationNo)
                    Call FaceRG(tpx, tpy, tpz, EquationNo)
                    For j = 1 To n
                        Call D3ChangeCoordinate(Fp(j, 1), Fp(j, 2), Fp(j, 3), jface(1, j, 1), jface(1, j, 2), jface(1, j, 3))
                        jface(1, j, 4) = 1
                    Next j
                End If
                jpoint(1) = n
                NoOfFace = 1
                If NoOfForm = 2 Then
                    For j = 1 To n                  'n=5=以轉中心側面
                        ' The second face is the first one with every coordinate negated, listed
                        ' in reverse point order.
                        jface(2, j, 1) = -jface(1, (n - j + 1), 1) : jface(2, j, 2) = -jface(1, (n - j + 1), 2) : jface(2, j, 3) = -jface(1, (n - j + 1), 3) : jface(2, j, 4) = 1
                    Next j
                    jpoint(2) = n
                    NoOfFace = 2
                End If
            Case 3, 4
                ' Each wedge face is built from a normal and its partner: face 1 from normals 1
                ' and 2, face 2 from normals 2 and 1.
                Call Face楔面(1, 2, 1)
                Call Face楔面(2, 1, 2)
                NoOfFace = 2
            Case 5, 9, 10, 11, 12, 13, 14                                     '角柱
                Call FacePrism()
            Case 6, 15, 16, 17, 18, 19, 20
                Call FacePyramid()   '單一方程式
        End Select

    End Sub

    ''' <summary>
    ''' D3Origin first resets Cmatrix, so no earlier rotation carries over. The product of the copy
    ''' C2 with the axis rotation rGm from make一般轉軸 is formed in rotx and copied back into Cmatrix.
    ''' </summary>
    Private Sub FaceRG(ByVal n1 As Single, ByVal n2 As Single, ByVal n3 As Single, ByVal angle As Single)
        Dim rotx(4, 4) As Single, C2(4, 4) As Single, i, j As Integer
        Dim rGm(4, 4) As Single  '  求轉座標旋轉矩陣Cmatrix或轉座標旋轉矩陣Cmatrix
        Call D3Origin(Cmatrix)  '  設定轉軸旋轉矩陣Cmatrix為Origin矩陣
        For i = 1 To 4
            For j = 1 To 4
                C2(i, j) = Cmatrix(i, j)
            Next j
        Next i
        Call make一般轉軸(n1, n2, n3, angle, rGm)
        Call AcrossB(C2, rGm, rotx)
        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = rotx(i, j)
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Makes face J1 a rectangle. One side is the intersection line of faces k1 and k2; the
    ''' opposite side is that line shifted within face k1 along the cross product of its normal with
    ''' the line direction.
    ''' </summary>
    Private Sub Face楔面(ByVal k1 As Integer, ByVal k2 As Integer, ByVal J1 As Integer)
        Dim dx, dy, dz, mn As Single
        Dim normx, normy, normz, Angle2, nx1, ny1, nz1 As Single
        Call Face交點(k1, k2, dx, dy, dz, nx1, ny1, nz1)
        jface(J1, 1, 1) = nx1 - dx : jface(J1, 1, 2) = ny1 - dy : jface(J1, 1, 3) = nz1 - dz
        jface(J1, 2, 1) = nx1 + dx : jface(J1, 2, 2) = ny1 + dy : jface(J1, 2, 3) = nz1 + dz
        Call VectorCrossNorm(NormXYZ(k1, 1), NormXYZ(k1, 2), NormXYZ(k1, 3), dx, dy, dz, normx, normy, normz, Angle2)
        '  求法平面上之另一點為3
        If Abs(nx1) > 0.01 Then mn = -jface(J1, 2, 1) / normx
        If Abs(ny1) > 0.01 Then mn = -jface(J1, 2, 2) / normy
        If Abs(nz1) > 0.01 Then mn = -jface(J1, 2, 3) / normz
        ' The shift along that in-plane direction is set to 2 before points 3 and 4 are placed.
        mn = 2
        jface(J1, 3, 1) = jface(J1, 2, 1) + normx * mn : jface(J1, 3, 2) = jface(J1, 2, 2) + normy * mn : jface(J1, 3, 3) = jface(J1, 2, 3) + normz * mn
        jface(J1, 4, 1) = jface(J1, 1, 1) + normx * mn : jface(J1, 4, 2) = jface(J1, 1, 2) + normy * mn : jface(J1, 4, 3) = jface(J1, 1, 3) + normz * mn
        jface(J1, 5, 1) = jface(J1, 1, 1) : jface(J1, 5, 2) = jface(J1, 1, 2) : jface(J1, 5, 3) = jface(J1, 1, 3)
        jpoint(J1) = 5
    End Sub
    ''' <summary>
    ''' Fills SIndex with the other faces, ordered by the angle between their normals and face i's
    ''' normal, smallest first, with the angles in SAngle. ZID = 1 keeps only faces whose normal z
    ''' component has the same sign as face i's. A face with z = 0 therefore gets no neighbours.
    ''' </summary>
    Private Sub Face距離排序(ByVal i As Integer, ByVal ZID As Integer)
        '    求i面之法向量與所有面向量之夾角, 進行小至大排列
        Dim Dij As Single
        Dim Ljcount As Integer
        Ljcount = 0
        For j = 1 To NoNorm
            '  角錐不求兩平行面之間分角線 Ljcount增加遞加1, 表示它與平行面相連只求外分角線
            If ZID = 1 Then    '  ZID=1=角錐 只求上下面之分角線
                If i <> j And NormXYZ(i, 3) * NormXYZ(j, 3) > 0 Then
                    Ljcount = Ljcount + 1
                    Dij = NormXYZ(i, 1) * NormXYZ(j, 1) + NormXYZ(i, 2) * NormXYZ(j, 2) + NormXYZ(i, 3) * NormXYZ(j, 3)
                    ' Rounding can push the dot product of unit vectors just past ±1, outside the
                    ' arccosine's domain; clamping keeps it in range.
                    If Dij > 1 Then Dij = 1
                    If Dij < -1 Then Dij = -1
                    SAngle(Ljcount) = ArcCosLorderel(Dij)
                    SIndex(Ljcount) = j
                End If
            Else
                If i <> j Then
                    Ljcount = Ljcount + 1
                    Dij = NormXYZ(i, 1) * NormXYZ(j, 1) + NormXYZ(i, 2) * NormXYZ(j, 2) + NormXYZ(i, 3) * NormXYZ(j, 3)
                    If Dij > 1 Then Dij = 1
                    If Dij < -1 Then Dij = -1
                    SAngle(Ljcount) = ArcCosLorderel(Dij)
                    SIndex(Ljcount) = j
                End If
            End If
        Next j
        ' Bubble sort, ascending by angle, that swaps SAngle and SIndex together. Example: for
        ' normal (0,0,1) with others (1,0,0) and (0,0,-1), the angles 90 and 180 give SIndex = 2,
        ' 3.
        If Ljcount > 1 Then
            For lm = 1 To Ljcount - 1
                For m = 1 To Ljcount - lm
                    If SAngle(m) > SAngle(m + 1) Then
                        Dij = SAngle(m)
                        SAngle(m) = SAngle(m + 1)
                        SAngle(m + 1) = Dij
                        Dij = SIndex(m)
                        SIndex(m) = SIndex(m + 1)
                        SIndex(m + 1) = Dij
                    End If
                Next m
            Next lm
        End If

    End Sub
    ''' <summary>
    ''' Bounds each face by the lines it shares with its two nearest neighbours. Each line gives two
    ''' points, so the face is a four-point outline closed by point 5.
    ''' </summary>
    Private Sub FacePrism()
        '  n=4(以上)=4邊(以上)角柱
        If NoNorm < 2 Then Exit Sub
        Dim ck, ba, bb, bc, nx2, ny2, nz2 As Single, Lj1, Ljstart, Ljend As Integer
        For i = 1 To NoNorm
            Call Face距離排序(i, 0)
            Lj1 = SIndex(1)
            Call VectorCrossNorm(NormXYZ(i, 1), NormXYZ(i, 2), NormXYZ(i, 3), NormXYZ(Lj1, 1), NormXYZ(Lj1, 2), NormXYZ(Lj1, 3), bc, bb, ck, ba) '兩單位法向量外積求法向量Norm1及設外積絕對值為1
            ' The z component of the cross product with the nearest normal decides which of the
            ' two neighbours starts the outline, so all faces run the same way round.
            If ck > 0 Then             '挑選Norm1的向量
                Ljstart = SIndex(1)
                Ljend = SIndex(2)
            Else
                Ljstart = SIndex(2)
                Ljend = SIndex(1)
            End If
            Call Face交點(i, Ljstart, bc, bb, ck, nx2, ny2, nz2)
            jface(i, 1, 1) = nx2 - bc : jface(i, 1, 2) = ny2 - bb : jface(i, 1, 3) = nz2 - ck
            jface(i, 2, 1) = nx2 + bc : jface(i, 2, 2) = ny2 + bb : jface(i, 2, 3) = nz2 + ck
            Call Face交點(i, Ljend, bc, bb, ck, nx2, ny2, nz2)
            jface(i, 3, 1) = nx2 - bc : jface(i, 3, 2) = ny2 - bb : jface(i, 3, 3) = nz2 - ck
            jface(i, 4, 1) = nx2 + bc : jface(i, 4, 2) = ny2 + bb : jface(i, 4, 3) = nz2 + ck
            jface(i, 5, 1) = jface(i, 1, 1) : jface(i, 5, 2) = jface(i, 1, 2) : jface(i, 5, 3) = jface(i, 1, 3)    '5個數
            jpoint(i) = 5
            NoOfFace = i
        Next i
    End Sub
    ''' <summary>
    ''' Pyramid faces use only neighbours on the same side of z. Each face becomes a triangle with
    ''' corners on the plane z = 0 and one corner where the first line reaches x = 0 or y = 0.
    ''' </summary>
    Private Sub FacePyramid()
        If NoNorm < 2 Then Exit Sub
        Dim ck, ba, bb, bc, nx2, ny2, nz2, dt As Single, Lj1, Ljstart, Ljend As Integer
        For i = 1 To NoNorm
            Call Face距離排序(i, 1)         '  設定為Pyramid計算
            Lj1 = SIndex(1)
            Call VectorCrossNorm(NormXYZ(i, 1), NormXYZ(i, 2), NormXYZ(i, 3), NormXYZ(Lj1, 1), NormXYZ(Lj1, 2), NormXYZ(Lj1, 3), bc, bb, ck, ba) '兩單位法向量外積求法向量Norm1及設外積絕對值為1
            ' Faces on the lower side use the opposite sign test, which keeps the corner order
            ' consistent when seen from outside.
            If NormXYZ(i, 3) > 0 Then
                If ck > 0 Then
                    Ljstart = SIndex(1)
                    Ljend = SIndex(2)
                Else
                    Ljstart = SIndex(2)
                    Ljend = SIndex(1)
                End If
            Else
                If ck < 0 Then
                    Ljstart = SIndex(1)
                    Ljend = SIndex(2)
                Else
                    Ljstart = SIndex(2)
                    Ljend = SIndex(1)
                End If
            End If
            Call Face交點(i, Ljstart, bc, bb, ck, nx2, ny2, nz2)
            ' dt moves along the line to the point where z becomes 0. Example: nz2 = 1, ck = -0.5
            ' gives dt = 2 and z = 1 - 1 = 0.
            dt = -nz2 / ck
            jface(i, 1, 1) = nx2 + bc * dt : jface(i, 1, 2) = ny2 + bb * dt : jface(i, 1, 3) = nz2 + ck * dt
            ' The step is taken to x = 0, or to y = 0 when the y direction is large enough; the y
            ' test comes later and wins when both apply.
            If Abs(bc) > 0.01 Then dt = -nx2 / bc
            If Abs(bb) > 0.01 Then dt = -ny2 / bb
            jface(i, 2, 1) = nx2 + bc * dt : jface(i, 2, 2) = ny2 + bb * dt : jface(i, 2, 3) = nz2 + ck * dt
            Call Face交點(i, Ljend, bc, bb, ck, nx2, ny2, nz2)
            dt = -nz2 / ck
            jface(i, 3, 1) = nx2 + bc * dt : jface(i, 3, 2) = ny2 + bb * dt : jface(i, 3, 3) = nz2 + ck * dt
            ' Point 4 repeats corner 1 to close the triangle, so jpoint is 4.
            jface(i, 4, 1) = jface(i, 1, 1) : jface(i, 4, 2) = jface(i, 1, 2) : jface(i, 4, 3) = jface(i, 1, 3)
            jpoint(i) = 4
            NoOfFace = i
        Next i
    End Sub
End Class
