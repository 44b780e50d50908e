' Unfolds a set of 3D polygon faces into a flat net, and handles the form's display-mode,
' net-panel and one-step buttons. Flat尋找連接面 walks the face adjacency in FlatNeighbour depth-first
' and records a tree in Flat單向連接面. Flat完成面旋轉 then descends that tree: for each face,
' FlatMakeMatrix sets a rotation that lays the face flat, and Flat面旋轉 with Flat讓面水平 turns that
' face and its whole subtree about one vertex, so joined faces stay hinged. FlatNorm rescales the
' flat x,y coordinates, and Flat展平連接 sorts net edges into joined or separated and fills Flat插點
' with extra points along edges tagged 3 or 4. The rotation set by FaceRG is held until later
' D3ChangeCoordinate calls use it, so each FaceRG must precede the transforms that rely on it.
Imports Crystal結晶.Form1
Imports Crystal結晶.SuSubFun
Imports Crystal結晶.SuDeclar
Imports Crystal結晶.SuDataTransfer

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------
    Private Sub Flat展平連接(ByVal fac As Object)
        ' FlatNeighbour(F,P,1) and (F,P,2) give the neighbouring face and its matching edge, with
        ' face 0 meaning none. Index 3 is the edge state; only entries still at -1 are examined.
        ' The first pass writes a state to both sides of each pair, and the two later passes add
        ' points only for states 4 and 3.
        Dim point2 As Integer
        Dim Length As Single
        '判斷是否為連接邊
        Dim TOL As Single = 0.00001
        ' c alternates which side of a separated pair gets 4. It starts at 1, so the first such
        ' pair gives the current face 4 and its neighbour 3, the next pair the reverse, and so on.
        Dim c As Single = 1
        Dim FlatF, FlatP, FaceNeighbour2 As Integer
        Dim Dif1, Dif1X, Dif2, Dif2X As Integer
        Dim DifX, DifY, DifBase, Dif3X, HX, HY, HL, OX, OY, PX, PY, QX, QY, RY As Single
        Dim NewX, NewY, NewZ As Single
        For FlatF = 1 To NoFlatFace
            For FlatP = 1 To FlatEdge
                ' Both sides are tagged in one go, so the partner edge is no longer -1 when the
                ' loop reaches it, and each pair is handled once.
                If FlatNeighbour(FlatF, FlatP, 3) = -1 And FlatNeighbour(FlatF, FlatP, 1) <> 0 Then
                    Dim dd As Integer
                    FaceNeighbour2 = FlatNeighbour(FlatF, FlatP, 1)
                    point2 = FlatNeighbour(FlatF, FlatP, 2)
                    dd = 0
                    ' Only x and y are compared, since the faces are already flat. The four tests
                    ' match each end of this edge against each end of the neighbour's edge; dd
                    ' counts the matches. On a match, Dif1X and Dif2X keep the index of the other
                    ' endpoint on each side. An edge shared fully in the net gives dd = 2.
                    If Math.Abs(FlatPP(FlatF, FlatP, 1) - FlatPP(FaceNeighbour2, point2, 1)) < TOL And Math.Abs(FlatPP(FlatF, FlatP, 2) - FlatPP(FaceNeighbour2, point2, 2)) < TOL Then
                        dd = dd + 1
                        Dif1 = FlatP
                        Dif1X = FlatP + 1
                        Dif2 = point2
                        Dif2X = point2 + 1
                    End If
                    If Math.Abs(FlatPP(FlatF, FlatP, 1) - FlatPP(FaceNeighbour2, point2 + 1, 1)) < TOL And Math.Abs(FlatPP(FlatF, FlatP, 2) - FlatPP(FaceNeighbour2, point2 + 1, 2)) < TOL Then
                        dd = dd + 1
                        Dif1 = FlatP
                        Dif1X = FlatP + 1
                        Dif2 = point2 + 1
                        Dif2X = point2
                    End If
                    If Math.Abs(FlatPP(FlatF, FlatP + 1, 1) - FlatPP(FaceNeighbour2, point2, 1)) < TOL And Math.Abs(FlatPP(FlatF, FlatP + 1, 2) - FlatPP(FaceNeighbour2, point2, 2)) < TOL Then
                        dd = dd + 1
                        Dif1 = FlatP + 1
                        Dif1X = FlatP
                        Dif2 = point2
                        Dif2X = point2 + 1
                    End If
                    If Math.Abs(FlatPP(FlatF, FlatP + 1, 1) - FlatPP(FaceNeighbour2, point2 + 1, 1)) < TOL And Math.Abs(FlatPP(FlatF, FlatP + 1, 2) - FlatPP(FaceNeighbour2, point2 + 1, 2)) < TOL Then
                        dd = dd + 1
                        Dif1 = FlatP + 1
                        Dif1X = FlatP
                        Dif2 = point2 + 1
                        Dif2X = point2
                    End If
                    ' dd is stored as the state, so a fully joined edge stays at 2 and neither
                    ' later pass adds points to it.
                    FlatNeighbour(FlatF, FlatP, 3) = dd
                    FlatNeighbour(FaceNeighbour2, point2, 3) = dd
                    If dd = 0 Then
                        If c = 1 Then
                            c = 0
                            FlatNeighbour(FlatF, FlatP, 3) = 4
                            FlatNeighbour(FaceNeighbour2, point2, 3) = 3
                        Else
                            c = 1
                            FlatNeighbour(FlatF, FlatP, 3) = 3
                            FlatNeighbour(FaceNeighbour2, point2, 3) = 4
                        End If
                    End If
                    ' One shared endpoint means the faces meet at a corner. If their free ends are
                    ' more than 0.8*fac apart, the pair is tagged 3/4 like a separated pair; with
                    ' fac = 1, ends 0.9 apart are tagged, while ends 0.5 apart keep state 1.
                    If dd = 1 Then
                        Length = Math.Sqrt(Math.Pow((FlatPP(FlatF, Dif1X, 1) - FlatPP(FaceNeighbour2, Dif2X, 1)), 2) + Math.Pow((FlatPP(FlatF, Dif1X, 2) - FlatPP(FaceNeighbour2, Dif2X, 2)), 2))
                        If Length > 0.8 * fac Then
                            FlatNeighbour(FlatF, FlatP, 3) = 3
                            FlatNeighbour(FaceNeighbour2, point2, 3) = 4
                        End If
                    End If
                End If
            Next
        Next
        Dim denomiator As Single
        '連接邊 100=短邊的100%
        Dim CenterX, CenterY, d1, b1, d2, b2, deg As Single   '連接邊
        ' Points 1 and 4 sit at 5% and 95% of the edge. CenterY (0.16) and CenterX (0.03) are
        ' offset lengths in net units, d2 (0.3) is the length of a centred span, and deg is the
        ' turn applied to the offsets.
        denomiator = 5
        b2 = 25
        deg = -60
        CenterY = 0.16
        CenterX = 0.03
        d2 = 0.3
        For FlatF = 1 To NoFlatFace
            For FlatP = 1 To FlatEdge
                If FlatNeighbour(FlatF, FlatP, 3) = 4 Then
                    HX = FlatPP(FlatF, FlatP + 1, 1) - FlatPP(FlatF, FlatP, 1)
                    HY = FlatPP(FlatF, FlatP + 1, 2) - FlatPP(FlatF, FlatP, 2)
                    HL = Math.Sqrt(Math.Pow((HX), 2) + Math.Pow((HY), 2))
                    ' DifX expresses 0.16 as a percent of the edge length, so HX*DifX/100 is a
                    ' vector along the edge of length 0.16 for any HL. With HL = 2, DifX = 8, and
                    ' the offset is 8% of the edge, which is 0.16.
                    DifX = CenterY / HL * 100
                    DifY = CenterX / HL * 100
                    ' b2 is the percent where a centred span of length d2 begins. For HL = 1:
                    ' (100-30)/2 = 35, so points 5 and 8 fall at 35% and 65%, 0.3 apart. An edge
                    ' shorter than 0.3 gives a negative value, and 25 is used instead (25% to
                    ' 75%).
                    b2 = (100 - d2 / HL * 100) / 2
                    If b2 < 0 Then b2 = 25
                    PX = denomiator / 100
                    PY = (100 - denomiator) / 100
                    Flat插點(FlatF, FlatP, 1, 1) = FlatPP(FlatF, FlatP, 1) + HX * PX
                    Flat插點(FlatF, FlatP, 1, 2) = FlatPP(FlatF, FlatP, 2) + HY * PX
                    Flat插點(FlatF, FlatP, 4, 1) = FlatPP(FlatF, FlatP, 1) + HX * PY
                    Flat插點(FlatF, FlatP, 4, 2) = FlatPP(FlatF, FlatP, 2) + HY * PY
                    OX = HX * DifX / 100
                    OY = HY * DifX / 100
                    ' The offset is turned about the z axis (0,0,1): by -60 degrees to make point
                    ' 2 from point 1, and by -120 degrees to make point 3 from point 4. Both turns
                    ' are in the same sense, so the two slanted sides leave the same side of the
                    ' edge and lean toward each other.
                    FaceRG(0, 0, 1, deg)
                    D3ChangeCoordinate(OX, OY, 0, NewX, NewY, NewZ)
                    Flat插點(FlatF, FlatP, 2, 1) = Flat插點(FlatF, FlatP, 1, 1) + NewX
                    Flat插點(FlatF, FlatP, 2, 2) = Flat插點(FlatF, FlatP, 1, 2) + NewY
                    FaceRG(0, 0, 1, deg * 2)
                    D3ChangeCoordinate(OX, OY, 0, NewX, NewY, NewZ)
                    Flat插點(FlatF, FlatP, 3, 1) = Flat插點(FlatF, FlatP, 4, 1) + NewX
                    Flat插點(FlatF, FlatP, 3, 2) = Flat插點(FlatF, FlatP, 4, 2) + NewY

                    ' Points 5 to 8 repeat the pattern on the centred span, with the shorter
                    ' offset CenterX (0.03).
                    QX = b2 / 100
                    QY = (100 - b2) / 100
                    Flat插點(FlatF, FlatP, 5, 1) = FlatPP(FlatF, FlatP, 1) + HX * QX
                    Flat插點(FlatF, FlatP, 5, 2) = FlatPP(FlatF, FlatP, 2) + HY * QX
                    Flat插點(FlatF, FlatP, 8, 1) = FlatPP(FlatF, FlatP, 1) + HX * QY
                    Flat插點(FlatF, FlatP, 8, 2) = FlatPP(FlatF, FlatP, 2) + HY * QY
                    OX = HX * DifY / 100
                    OY = HY * DifY / 100
                    FaceRG(0, 0, 1, deg)
                    D3ChangeCoordinate(OX, OY, 0, NewX, NewY, NewZ)
                    Flat插點(FlatF, FlatP, 6, 1) = Flat插點(FlatF, FlatP, 5, 1) + NewX
                    Flat插點(FlatF, FlatP, 6, 2) = Flat插點(FlatF, FlatP, 5, 2) + NewY
                    FaceRG(0, 0, 1, deg * 2)
                    D3ChangeCoordinate(OX, OY, 0, NewX, NewY, NewZ)
                    Flat插點(FlatF, FlatP, 7, 1) = Flat插點(FlatF, FlatP, 8, 1) + NewX
                    Flat插點(FlatF, FlatP, 7, 2) = Flat插點(FlatF, FlatP, 8, 2) + NewY
                End If
            Next
        Next

        '短邊
        deg = -60
        ' State-3 edges use offset b1 = 0.045 and span d1 = 0.27, which is 0.9 of the 0.3 span
        ' used on state-4 edges.
        b1 = 1.5 * CenterX
        d1 = 0.9 * d2
        For FlatF = 1 To NoFlatFace
            For FlatP = 1 To FlatEdge
                If FlatNeighbour(FlatF, FlatP, 3) = 3 Then
                    HX = FlatPP(FlatF, FlatP + 1, 1) - FlatPP(FlatF, FlatP, 1)
                    HY = FlatPP(FlatF, FlatP + 1, 2) - FlatPP(FlatF, FlatP, 2)
                    HL = Math.Sqrt(Math.Pow((HX), 2) + Math.Pow((HY), 2))
                    ' Worked case for HL = 1: DifX = 4.5 and DifBase = (100-27)/2 = 36.5, so
                    ' points 1 and 6 sit at 36.5% and 63.5%.
                    DifX = b1 / HL * 100
                    DifBase = (100 - d1 / HL * 100) / 2
                    If DifBase < 0 Then DifBase = 25
                    Dif3X = 1.5 * DifX
                    PX = DifBase / 100
                    RY = (100 - DifBase) / 100
                    Flat插點(FlatF, FlatP, 1, 1) = FlatPP(FlatF, FlatP, 1) + HX * PX
                    Flat插點(FlatF, FlatP, 1, 2) = FlatPP(FlatF, FlatP, 2) + HY * PX
                    Flat插點(FlatF, FlatP, 6, 1) = FlatPP(FlatF, FlatP, 1) + HX * RY
                    Flat插點(FlatF, FlatP, 6, 2) = FlatPP(FlatF, FlatP, 2) + HY * RY

                    OX = HX * DifX / 100
                    OY = HY * DifX / 100
                    ' The turns here are swapped compared with state 4. Point 2 leaves point 1 at
                    ' -120 degrees and point 5 leaves point 6 at -60 degrees, so these sides lean
                    ' apart. Points 3 and 4 then step back inward with the longer offset Dif3X
                    ' (1.5 × DifX).
                    FaceRG(0, 0, 1, 2 * deg)
                    D3ChangeCoordinate(OX, OY, 0, NewX, NewY, NewZ)
                    Flat插點(FlatF, FlatP, 2, 1) = Flat插點(FlatF, FlatP, 1, 1) + NewX
                    Flat插點(FlatF, FlatP, 2, 2) = Flat插點(FlatF, FlatP, 1, 2) + NewY
                    FaceRG(0, 0, 1, deg)
                    D3ChangeCoordinate(OX, OY, 0, NewX, NewY, NewZ)
                    Flat插點(FlatF, FlatP, 5, 1) = Flat插點(FlatF, FlatP, 6, 1) + NewX
                    Flat插點(FlatF, FlatP, 5, 2) = Flat插點(FlatF, FlatP, 6, 2) + NewY

                    OX = HX * Dif3X / 100
                    OY = HY * Dif3X / 100
                    FaceRG(0, 0, 1, deg)
                    D3ChangeCoordinate(OX, OY, 0, NewX, NewY, NewZ)
                    Flat插點(FlatF, FlatP, 3, 1) = Flat插點(FlatF, FlatP, 2, 1) + NewX
                    Flat插點(FlatF, FlatP, 3, 2) = Flat插點(FlatF, FlatP, 2, 2) + NewY
                    FaceRG(0, 0, 1, deg * 2)
                    D3ChangeCoordinate(OX, OY, 0, NewX, NewY, NewZ)
                    Flat插點(FlatF, FlatP, 4, 1) = Flat插點(FlatF, FlatP, 5, 1) + NewX
                    Flat插點(FlatF, FlatP, 4, 2) = Flat插點(FlatF, FlatP, 5, 2) + NewY
                End If
            Next
        Next

    End Sub
    '----------------------------------------------------------------------
    Private Sub Flat尋找連接面(ByVal Flat出發面A As Integer, ByVal iNONOA As Integer)
        Dim point, FlatP As Integer
        Dim N As Integer
        ' Depth is passed in by the caller. Recursion stops past depth NUDNetNoValue, or once
        ' every face has been counted.
        If iNONOA > NUDNetNoValue Then Exit Sub  '層數
        If Flat已連接面數 = NoFlatFace Then Exit Sub
        ' Each unmarked neighbour is marked, appended to this face's list and explored fully
        ' before the next edge. A face's list therefore holds only faces first reached through it,
        ' and no face enters two lists. The starting face itself is not marked here.
        For FlatP = 1 To FlatEdge
            If FlatNeighbour(Flat出發面A, FlatP, 1) <> 0 Then
                If FlatFaceYes(FlatNeighbour(Flat出發面A, FlatP, 1)) = False Then
                    point = FlatNeighbour(Flat出發面A, FlatP, 1)
                    FlatFaceYes(point) = True
                    Flat已連接面數 = Flat已連接面數 + 1
                    Flat單向連接面數(Flat出發面A) = Flat單向連接面數(Flat出發面A) + 1     '串接數
                    Flat單向連接面(Flat出發面A, Flat單向連接面數(Flat出發面A)) = point
                    N = iNONOA + 1
                    Flat尋找連接面(point, N)
                End If
            End If
            ' Tested after each recursive call, so a full count ends the loop at every level.
            If Flat已連接面數 = NoFlatFace Then Exit Sub
        Next
    End Sub
    '----------------------------------------------------------------------
    Private Sub FlatMakeMatrix(ByVal Flat出發面 As Integer, ByVal Flat出發點 As Integer)
        Dim point As Integer
        Dim X, Y, Z, XX, YY, ZZ As Single
        Dim Flatx1, Flaty1, Flatz1, Flatx2, Flaty2, Flatz2, Flatas, Flatbx, Flatby, Flatbz, Llength As Single
        ' The first vector runs along the edge to the next vertex. The second runs to the previous
        ' vertex, and vertex 1 wraps to FlatEdge.
        Flatx1 = FlatPP(Flat出發面, Flat出發點 + 1, 1) - FlatPP(Flat出發面, Flat出發點, 1)
        Flaty1 = FlatPP(Flat出發面, Flat出發點 + 1, 2) - FlatPP(Flat出發面, Flat出發點, 2)
        Flatz1 = FlatPP(Flat出發面, Flat出發點 + 1, 3) - FlatPP(Flat出發面, Flat出發點, 3)
        point = Flat出發點 - 1
        If point = 0 Then point = FlatEdge
        Flatx2 = FlatPP(Flat出發面, point, 1) - FlatPP(Flat出發面, Flat出發點, 1)
        Flaty2 = FlatPP(Flat出發面, point, 2) - FlatPP(Flat出發面, Flat出發點, 2)
        Flatz2 = FlatPP(Flat出發面, point, 3) - FlatPP(Flat出發面, Flat出發點, 3)
        ' The cross product of the two edges at the vertex is a normal to the face. Turning the
        ' edge 90 degrees about it gives a direction in the face's plane (X,Y,Z); turning it 90
        ' degrees about z gives a horizontal one (XX,YY,ZZ). The rotation about their cross
        ' product, by the angle between them, carries the first onto the second.
        VectorCrossNormFirst(Flatx1, Flaty1, Flatz1, Flatx2, Flaty2, Flatz2, Flatbx, Flatby, Flatbz, Flatas)
        FaceRG(Flatbx, Flatby, Flatbz, 90)
        D3ChangeCoordinate(Flatx1, Flaty1, Flatz1, X, Y, Z)
        FaceRG(0, 0, 1, 90)
        D3ChangeCoordinate(Flatx1, Flaty1, Flatz1, XX, YY, ZZ)

        VectorCrossNormFirst(X, Y, Z, XX, YY, ZZ, Flatbx, Flatby, Flatbz, Flatas)
        ' Near 180 degrees the two vectors are almost opposite and their cross product gives no
        ' usable axis; when the face already lies flat it gives none at all (angle 0), and the
        ' face needs no turn or, lying face down, a half turn. The edge direction is the axis.
        If Flatas = 0 And X * XX + Y * YY + Z * ZZ < 0 Then Flatas = 180
        If Flatas > 179 Or Flatas = 0 Then
            Llength = Math.Sqrt(Math.Pow(Flatx1, 2) + Math.Pow(Flaty1, 2) + Math.Pow(Flatz1, 2))
            Flatbx = Flatx1 / Llength
            Flatby = Flaty1 / Llength
            Flatbz = Flatz1 / Llength
        End If
        ' The rotation is left set for the D3ChangeCoordinate calls in Flat讓面水平. Any FaceRG call
        ' before those transforms would replace it.
        FaceRG(Flatbx, Flatby, Flatbz, Flatas)
    End Sub
    '----------------------------------------------------------------------
    Private Sub Flat完成面旋轉(ByVal Flat出發面 As Integer, ByVal Flat出發點 As Integer)
        Dim tempFlatF, tempFlatP, tempFlatD, tempFlatS As Integer
        Dim Flatd1, Flatd2, Flatd3 As Single
        ' The order matters: build the matrix, take this vertex as pivot, turn the face with its
        ' whole subtree, then visit the children. The pivot is the start of the edge used for the
        ' axis, so points on that edge keep their place.
        FlatMakeMatrix(Flat出發面, Flat出發點)
        Flatd1 = FlatPP(Flat出發面, Flat出發點, 1)
        Flatd2 = FlatPP(Flat出發面, Flat出發點, 2)
        Flatd3 = FlatPP(Flat出發面, Flat出發點, 3)
        Flat面旋轉(Flat出發面, Flatd1, Flatd2, Flatd3)
        If Flat單向連接面數(Flat出發面) = 0 Then Exit Sub
        ' For each child, the edge of this face that leads to it is found. The child's own edge
        ' index, from FlatNeighbour(...,2), becomes its start vertex, so the child hinges on the
        ' shared edge that is already flat.
        For tempFlatF = 1 To Flat單向連接面數(Flat出發面)
            For tempFlatP = 1 To FlatEdge
                If Flat單向連接面(Flat出發面, tempFlatF) = FlatNeighbour(Flat出發面, tempFlatP, 1) And FlatNeighbour(Flat出發面, tempFlatP, 1) <> 0 Then
                    tempFlatD = FlatNeighbour(Flat出發面, tempFlatP, 1)
                    tempFlatS = FlatNeighbour(Flat出發面, tempFlatP, 2)
                    Flat完成面旋轉(tempFlatD, tempFlatS)
                End If
            Next
        Next
    End Sub
    '----------------------------------------------------------------------
    Private Sub Flat面旋轉(ByVal Flat出發面, ByVal FlatX, ByVal FlatY, ByVal FlatZ)
        ' The face and every descendant in the tree get the same rotation and pivot, so the
        ' subtree moves rigidly with the face. This holds only because nothing in this recursion
        ' calls FaceRG.
        Dim Flatf1 As Integer
        Flat讓面水平(Flat出發面, FlatX, FlatY, FlatZ)

        If Flat單向連接面數(Flat出發面) = 0 Then Exit Sub
        For Flatf1 = 1 To Flat單向連接面數(Flat出發面)
            Flat面旋轉(Flat單向連接面(Flat出發面, Flatf1), FlatX, FlatY, FlatZ)
        Next
    End Sub
    '----------------------------------------------------------------------
    Private Sub Flat讓面水平(ByVal Flat面 As Integer, ByVal FlatX As Single, ByVal FlatY As Single, ByVal FlatZ As Single)
        Dim j3 As Integer
        Dim FlatX1, FlatY1, FlatZ1, DifX1, DifY1, DifZ1 As Single
        ' Every stored point up to FlatPoint is turned, not just FlatEdge points, so entries read
        ' as FlatP + 1 by the edge loops turn too when FlatPoint covers them. A point equal to the
        ' pivot is skipped; the others are shifted to the pivot, rotated, and shifted back.
        For j3 = 1 To FlatPoint
            If FlatX = FlatPP(Flat面, j3, 1) And FlatY = FlatPP(Flat面, j3, 2) And FlatZ = FlatPP(Flat面, j3, 3) Then
            Else
                DifX1 = FlatPP(Flat面, j3, 1) - FlatX
                DifY1 = FlatPP(Flat面, j3, 2) - FlatY
                DifZ1 = FlatPP(Flat面, j3, 3) - FlatZ
                D3ChangeCoordinate(DifX1, DifY1, DifZ1, FlatX1, FlatY1, FlatZ1)
                FlatPP(Flat面, j3, 1) = FlatX1 + FlatX
                FlatPP(Flat面, j3, 2) = FlatY1 + FlatY
                FlatPP(Flat面, j3, 3) = FlatZ1 + FlatZ
            End If
        Next
    End Sub
    '----------------------------------------------------------------------
    Private Sub FlatNorm(ByVal factors As Single)
        ' Only face 1's longest x,y edge sets the scale. Dividing all faces by MaxF/factors makes
        ' that edge exactly factors long: longest 4 and factors 2 give MaxF = 2, so the edge
        ' becomes 2. z is left unchanged, and other faces keep their size relative to face 1.
        Dim Flatf, FlatP As Integer
        Dim MaxF, FlatX, FlatY, FlatL As Single
        MaxF = 0
        For FlatP = 1 To FlatEdge
            FlatX = FlatPP(1, FlatP + 1, 1) - FlatPP(1, FlatP, 1)
            FlatY = FlatPP(1, FlatP + 1, 2) - FlatPP(1, FlatP, 2)
            FlatL = Math.Sqrt(Math.Pow((FlatX), 2) + Math.Pow((FlatY), 2))
            If MaxF < FlatL Then MaxF = FlatL
        Next
        MaxF = MaxF / factors
        For Flatf = 1 To NoFlatFace
            For FlatP = 1 To FlatPoint
                FlatPP(Flatf, FlatP, 1) = FlatPP(Flatf, FlatP, 1) / MaxF
                FlatPP(Flatf, FlatP, 2) = FlatPP(Flatf, FlatP, 2) / MaxF
            Next
        Next
    End Sub
    '----------------------------------------------------------------------
    Private Sub OpPPC0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpPPC0.CheckedChanged, OpPPC1.CheckedChanged, OpPPC2.CheckedChanged
        ' The mapping is not in button order: OpPPC1 gives 2 and OpPPC2 gives 1. Checked is not
        ' tested, so each raised event, from the button being set or the one being cleared, writes
        ' its own value and rebuilds.
        If sender.Equals(OpPPC0) Then 點線面體 = 0
        If sender.Equals(OpPPC1) Then 點線面體 = 2
        If sender.Equals(OpPPC2) Then 點線面體 = 1
        ' ColorChange is reset and IchoiceSu is set to 3 before MAKE晶系 rebuilds the figure.
        ColorChange = 0
        IchoiceSu = 3
        MAKE晶系()
    End Sub
    '----------------------------------------------------------------------
    Private Sub PlotMode0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlotMode0.CheckedChanged, PlotMode1.CheckedChanged, PlotMode2.CheckedChanged
        ' The net panel is hidden on every event, including when PlotMode2 is cleared; only the
        ' PlotMode2-checked branch shows it again.
        GBNet.Visible = False
        NetPlot.Visible = False
        ' This branch does not test Checked, so it resets notes and redraws both when PlotMode0 is
        ' set and when it is cleared.
        If sender.Equals(PlotMode0) Then
            NotesChange = True
            YNDisplayNotes = 0
            YNPlotFlatFigure = False
            AllPlot()
        End If
        If sender.Equals(PlotMode1) Then
            If PlotMode1.Checked Then
                NotesInitial()
                YNDisplayNotes = 1
                AllPlot()
            Else
                YNDisplayNotes = 0
            End If
        End If
        If sender.Equals(PlotMode2) Then
            If PlotMode2.Checked Then
                NotesInitial()
                YNPlotFlatFigure = True
                NetPlot.BackColor = Color.White
                GBNet.Visible = True
                NetPlot.Visible = True


                ' The off-screen buffer is allocated again for NetPlot each time net mode is
                ' entered, antialiased and cleared to white. The one-step button is disabled and
                ' blanked while the net is shown.
                currentContextNet = BufferedGraphicsManager.Current
                AllocateBuffer(currentContextNet, NetPlot, myBufferNet, myTargetNet)
                myBufferNet.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
                myBufferNet.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
                myBufferNet.Graphics.Clear(Drawing.Color.FromArgb(255, 255, 255, 255))
                OneStepSu.Enabled = False
                OneStepSu.Text = ""
            Else
                YNPlotFlatFigure = False
            End If
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub GBFlatInner_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GBNet.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' MovePoint stores where the cursor grabbed the panel, in the panel's own coordinates.
        If sender.Equals(GBNet) Then MovePoint = GBNet.PointToClient(Control.MousePosition)
    End Sub
    '----------------------------------------------------------------------
    Private Sub GBFlatInner_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GBNet.MouseMove
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' The new location is the cursor in form coordinates minus the grab offset, so the grabbed
        ' spot stays under the pointer. This matches only if GBNet's parent is the form itself.
        If sender.Equals(GBNet) Then GBNet.Location = Me.PointToClient(Control.MousePosition) - MovePoint
    End Sub
    '----------------------------------------------------------------------
    Private Sub FlatPic_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NetPlot.MouseDoubleClick
        ' The double-click position is stored as StereoNetCx/Cy before the list is rebuilt.
        ' Nothing happens while MillerSelect is "None".
        If MillerSelect <> "None" Then
            StereoNetCx = e.X
            StereoNetCy = e.Y
            List米勒指數Su()
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub FlatCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This handler, and the similar ones below, only rebuild the Miller index list with the
        ' current settings, and only when a selection other than "None" is active.
        If MillerSelect <> "None" Then
            List米勒指數Su()
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub HScrollFlat_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        If MillerSelect <> "None" Then
            List米勒指數Su()
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub NumericUpDownFlatScale_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDNetScale.ValueChanged
        If MillerSelect <> "None" Then
            List米勒指數Su()
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub FlatCheck_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetConnect.CheckedChanged
        If MillerSelect <> "None" Then
            List米勒指數Su()
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub NumericUpDownFlatNo_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDNetNo.ValueChanged
        If MillerSelect <> "None" Then
            List米勒指數Su()
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub OneStepOneMotif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OneStepOneMotif.Click
        ' Resets MaxSteps, the counter that OneStepInverse0_Click caps at 10.
        IchoiceSu = 3 : MaxSteps = 0
        MakePG()
    End Sub
    '----------------------------------------------------------------------
    Private Sub OneStepLattice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OneStepLattice.Click
        ' Static keeps the toggle between clicks; it starts at 0.
        Static OneMotifValue As Integer
        ' In state 0, lattice copies are added when NoFBL > 1. The button text then names the mode
        ' the next click will give.
        If OneMotifValue = 0 Then
            OneMotifValue = 1
            NoFp = 0
            UaddFToFp()
            If NoFBL > 1 Then UaddFpToFpAddPoint()
            AllPlot()
            OneStepLattice.Text = "OneMotif"
        Else
            OneMotifValue = 0
            NoFp = 0
            UaddFToFp()
            AllPlot()
            OneStepLattice.Text = "AllMotif"
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub OneStepInverse0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OneStepInverse0.Click, OneStepInverse1.Click, OneStepInverse2.Click, OneStepInverse3.Click
        Dim str1 As String
        str1 = ""
        ' The counter rises even past the limit, so from the 11th click on nothing happens until
        ' OneStepOneMotif resets it.
        MaxSteps = MaxSteps + 1
        If MaxSteps > 10 Then Exit Sub
        ' Sets 1 and 2 are emptied and then both filled from F. NoF is then cleared, so F is
        ' rebuilt only from set 2 by Uadd2ToFWithDelete.
        No1 = 0
        No2 = 0
        UaddFTo1()
        UaddFTo2()
        NoF = 0
        ' The button order does not match the suffix order: OneStepInverse1 gives z4 and
        ' OneStepInverse2 gives z3. Any other sender leaves str1 empty, so no case runs.
        If sender.Equals(OneStepInverse0) Then str1 = "000-1*"
        If sender.Equals(OneStepInverse1) Then str1 = "000-4*"
        If sender.Equals(OneStepInverse2) Then str1 = "000-3*"
        If sender.Equals(OneStepInverse3) Then str1 = "000-6*"
        Select Case str1
            Case "000-1*"
                Uadd1To2RxyzI("z1")
            Case "000-3*"
                Uadd1To2RxyzI("z3")
            Case "000-6*"
                Uadd1To2RxyzI("z6")
            Case "000-4*"
                Uadd1To2RxyzI("z4")
        End Select
        Uadd2ToFWithDelete()
        UaddFToFp()
        ' The window title shows the resulting point count NoFp.
        Me.Text = "  晶形與平面展開   範例大學   陳大文    Nopoint=" & NoFp
        AllPlot()
    End Sub
    '----------------------------------------------------------------------
End Class
