' Builds symmetry copies of the shared coordinate sets. The symmetries are rotation axes read from
' short text codes, mirror planes whose normal is RGx/RGy/RGz, and lattice translations taken from
' rows of RRR3. Each transform is first accumulated into the shared Cmatrix, starting from
' D3Origin, and then applied to a set, so Cmatrix has to be rebuilt before each use. A set is a
' count (No1, No3, NoBLp, NoBLline), an attribute table whose column 1 holds the vertex count, and
' a coordinate table with four components per vertex. Copies are appended after the existing
' entries, and the old count is captured first so the new entries are not processed again.
Partial Module SuDataTransfer
    ''' <summary>
    ''' Reads a rotation code, builds one rotation step of 360/order degrees in Cmatrix, and then
    ''' calls Uadd1To2 once per step. Between those calls it applies the step to set 1 through
    ''' D3ChangeCoordinateStay. For example, "c4" gives axis c, R = 90 and J = 4 passes.
    ''' </summary>
    Sub Uadd1To2Rxyz(ByVal Rxfold As String)

        Dim I As Integer
        Dim BLChar As String

        ' A two-character code is an axis letter, lowercased, followed by the order digit.
        If Len(Rxfold) = 2 Then 'single
            BLChar = LCase(Mid(Rxfold, 1, 1))
            I = Val(Mid(Rxfold, 2, 1))
        ElseIf Mid(Rxfold, 1, 1) = "+" Or Mid(Rxfold, 1, 1) = "-" Or Mid(Rxfold, 2, 1) = "+" Or Mid(Rxfold, 2, 1) = "-" _
            Or Mid(Rxfold, 3, 1) = "+" Or Mid(Rxfold, 3, 1) = "-" Then  'general

            ' Each sign character sets one direction component to +1, -1 or 0; any other character
            ' leaves that component as it was.
            checkxyz(Mid(Rxfold, 1, 1), RGx)
            checkxyz(Mid(Rxfold, 2, 1), RGy)
            checkxyz(Mid(Rxfold, 3, 1), RGz)
            BLChar = "g"
            I = 3
            ' A body-diagonal direction such as "+-+" gets order 3, while a direction with a zero
            ' component such as "+0-" gets order 2.
            If Mid(Rxfold, 1, 1) = "0" Or Mid(Rxfold, 2, 1) = "0" Or Mid(Rxfold, 3, 1) = "0" Then I = 2

        Else '旋轉Z軸
            Dim TheaX As Single

            BLChar = "g"
            I = 2
            ' Otherwise the first three characters are an angle for an axis lying in the plane
            ' with RGz = 0, measured relative to aTheda. For example, "045" with aTheda = 0 gives
            ' TheaX = 45.
            TheaX = Val(Mid(Rxfold, 1, 3)) - aTheda
            RGx = cosLorderel(TheaX)
            RGy = sinLorderel(TheaX)
            RGz = 0
        End If

        Dim R, J As Integer
        ' Only orders 1, 2, 3, 4 and 6 assign R, the step angle in degrees.
        If I = 1 Then R = 360
        If I = 2 Then R = 180
        If I = 3 Then R = 120
        If I = 4 Then R = 90
        If I = 6 Then R = 60

        ' J is the number of copies to make. For example, I = 3 gives R = 120 and J = 3.
        J = 360 / R
        Call D3Origin(Cmatrix)
        ' In the monoclinic b setting the axes map differently: c is tilted by bTheda and turned
        ' about X, b turns about Z, and a turns about Y. In the other setting a is tilted by
        ' aTheda, b turns about Y and c turns about Z.
        If 單斜晶系bc = "b" And BLselect = "單斜晶" Then
            If BLChar = "c" Then
                ' Rotating to the tilted frame, turning, and rotating back makes the turn happen
                ' about the tilted axis instead of the frame axis.
                D3RZ(bTheda)
                D3RX(R)
                D3RZ(-bTheda)
            End If
            If BLChar = "b" Then
                D3RZ(R)
            End If
            If BLChar = "a" Then
                D3RY(R)
            End If
        Else
            If BLChar = "a" Then
                D3RZ(aTheda)
                D3RX(R)
                D3RZ(-aTheda)
            End If
            If BLChar = "b" Then
                D3RY(R)
            End If
            If BLChar = "c" Then
                D3RZ(R)
            End If
        End If

        ' General axes go through D3RG, which uses the direction or in-plane angle left in RGx,
        ' RGy and RGz by the branches above.
        If BLChar = "g" Then D3RG(R)

        Dim A As Integer
        ' The first pass copies set 1 as it stands. Each later pass applies the step to set 1
        ' before copying, so the copies are taken after 0, 1, 2 and more steps.
        For A = 1 To J
            If A = 1 Then
                Uadd1To2()
            Else
                D3ChangeCoordinateStay(No1, Attri1, xYz1)
                Uadd1To2()
            End If
        Next
    End Sub

    '旋轉對稱/*rxyz  ur(I) *//////////////////////////////////////////////////// 
    Sub D3RxyzStay(ByVal NoX As Integer, ByVal AttriX(,) As Integer, ByVal xYzX(,,) As Single)

        ' Composes up to three rotations from UR(1) to UR(3), in that order, each written as an
        ' axis letter and an angle such as "z90". Empty entries are skipped and other letters are
        ' ignored. The result is then applied to the given set.
        Call D3Origin(Cmatrix)

        Dim p As Integer
        Dim g As Integer
        Dim xyz As String
        Dim L As Single
        For p = 1 To 3
            g = Len(UR(p))
            If g <> 0 Then
                xyz = LCase(Mid(UR(p), 1, 1))
                L = Val(Mid(UR(p), 2, g - 1))
                If xyz = "x" Then D3RX(L)
                If xyz = "y" Then D3RY(L)
                If xyz = "z" Then D3RZ(L)
            End If
        Next

        Call D3ChangeCoordinateStay(NoX, AttriX, xYzX)

    End Sub

    ''' <summary>
    ''' Maps "+", "-" and "0" to 1, -1 and 0; any other character leaves v unchanged.
    ''' </summary>
    Sub checkxyz(ByVal u As String, ByRef v As Integer)
        Dim Var As String
        Var = u
        Select Case Var
            Case "+"
                v = 1
            Case "-"
                v = -1
            Case "0"
                v = 0
        End Select
    End Sub

    ''' <summary>
    ''' Scales the vector to unit length. For example, (3, 0, 4) gives (0.6, 0, 0.8). A zero vector
    ''' divides by zero in Single arithmetic, which gives NaN components rather than an error.
    ''' </summary>
    Sub NORM(ByVal x1 As Single, ByVal x2 As Single, ByVal x3 As Single, ByRef n1 As Single, ByRef n2 As Single, ByRef n3 As Single)
        Dim L As Single
        L = Math.Sqrt(x1 * x1 + x2 * x2 + x3 * x3)
        n1 = x1 / L : n2 = x2 / L : n3 = x3 / L
    End Sub

    '鏡面對稱 ----2-----*
    Sub UMirrorGADD3To3()
        ' Appends a mirror image of every set 3 entry to set 3, using the unit normal of
        ' RGx/RGy/RGz.
        Dim n1, n2, n3 As Single
        Call NORM(RGx, RGy, RGz, n1, n2, n3)

        Dim I, J, A As Integer
        ' The loop bound is fixed when the loop starts, so only the original entries are mirrored
        ' and No3 doubles, for example from 5 to 10.
        For I = 1 To No3
            No3 += 1
            For A = 0 To 5
                Attri3(No3, A) = Attri3(I, A)
            Next
            For J = 1 To Attri3(I, 1)
                Call MirrorG(xYz3(I, J, 1), xYz3(I, J, 2), xYz3(I, J, 3), xYz3(No3, J, 1), xYz3(No3, J, 2), xYz3(No3, J, 3), n1, n2, n3)
                ' Only the first three components are mirrored; the fourth is copied unchanged.
                xYz3(No3, J, 4) = xYz3(I, J, 4)
            Next
        Next
    End Sub

    '鏡面對稱 1-----2
    Sub UMirrorGADD1To1()
        ' Same as the set 3 version, but set 1 is doubled in place.
        Dim n1, n2, n3 As Single
        Call NORM(RGx, RGy, RGz, n1, n2, n3)

        Dim I, J, A As Integer
        For I = 1 To No1
            No1 += 1
            For A = 0 To 5
                Attri1(No1, A) = Attri1(I, A)
            Next
            For J = 1 To Attri1(I, 1)
                Call MirrorG(xYz1(I, J, 1), xYz1(I, J, 2), xYz1(I, J, 3), xYz1(No1, J, 1), xYz1(No1, J, 2), xYz1(No1, J, 3), n1, n2, n3)
                xYz1(No1, J, 4) = xYz1(I, J, 4)
            Next
        Next
    End Sub

    '鏡面對稱 1------*
    Sub UMirrorGADD1To3()
        ' Appends mirror images of set 1 onto set 3; set 1 itself is left as it was, and the
        ' attributes are taken from set 1.
        Dim n1, n2, n3 As Single
        Call NORM(RGx, RGy, RGz, n1, n2, n3)

        Dim I, J, A As Integer
        For I = 1 To No1
            No3 += 1
            For A = 0 To 5
                Attri3(No3, A) = Attri1(I, A)
            Next
            For J = 1 To Attri1(I, 1)
                Call MirrorG(xYz1(I, J, 1), xYz1(I, J, 2), xYz1(I, J, 3), xYz3(No3, J, 1), xYz3(No3, J, 2), xYz3(No3, J, 3), n1, n2, n3)
                xYz3(No3, J, 4) = xYz1(I, J, 4)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Appends one translated copy of every line and point, recoloring the new lines in a cycle. It
    ''' adds no connecting lines.
    ''' </summary>
    Sub D3ChangeCoordinateAddPointAndLineWithoutLine()

        '先做pattren
        Dim X, Y, Z As Single
        ' The row vector (t3x, t3y, t3z) is multiplied by RRR3. For example, t3 = (1, 0, 0) gives
        ' row 1 of RRR3.
        X = RRR3(1, 1) * t3x + RRR3(2, 1) * t3y + RRR3(3, 1) * t3z
        Y = RRR3(1, 2) * t3x + RRR3(2, 2) * t3y + RRR3(3, 2) * t3z
        Z = RRR3(1, 3) * t3x + RRR3(2, 3) * t3y + RRR3(3, 3) * t3z

        ' ColorChange keeps its value between calls and cycles through 0, 1 and 2, so successive
        ' calls color their new lines differently.
        ColorChange += 1
        If ColorChange = 3 Then ColorChange = 0

        '做座標變換
        D3Origin(Cmatrix)
        D3Translation(X, Y, Z)

        Dim I, J, K, L As Integer
        '先做線段
        If NoBLline <> 0 Then
            ' The count is captured so the loop covers only the lines that existed before the
            ' call.
            L = NoBLline
            For J = 1 To L
                NoBLline += 1
                For I = 1 To AttriBLline(J, 1)
                    ' Each vertex is treated as a four-component row vector and multiplied by the
                    ' 4x4 Cmatrix.
                    xYzBLline(NoBLline, I, 1) = xYzBLline(J, I, 1) * Cmatrix(1, 1) + xYzBLline(J, I, 2) * Cmatrix(2, 1) + xYzBLline(J, I, 3) * Cmatrix(3, 1) + xYzBLline(J, I, 4) * Cmatrix(4, 1)
                    xYzBLline(NoBLline, I, 2) = xYzBLline(J, I, 1) * Cmatrix(1, 2) + xYzBLline(J, I, 2) * Cmatrix(2, 2) + xYzBLline(J, I, 3) * Cmatrix(3, 2) + xYzBLline(J, I, 4) * Cmatrix(4, 2)
                    xYzBLline(NoBLline, I, 3) = xYzBLline(J, I, 1) * Cmatrix(1, 3) + xYzBLline(J, I, 2) * Cmatrix(2, 3) + xYzBLline(J, I, 3) * Cmatrix(3, 3) + xYzBLline(J, I, 4) * Cmatrix(4, 3)
                    xYzBLline(NoBLline, I, 4) = xYzBLline(J, I, 1) * Cmatrix(1, 4) + xYzBLline(J, I, 2) * Cmatrix(2, 4) + xYzBLline(J, I, 3) * Cmatrix(3, 4) + xYzBLline(J, I, 4) * Cmatrix(4, 4)
                Next
                For K = 0 To 5
                    AttriBLline(NoBLline, K) = AttriBLline(J, K)
                Next
                ' Only line copies get slot 3 overwritten, with 12, 9 or 0 chosen by ColorChange;
                ' point copies keep their attributes.
                If ColorChange = 0 Then AttriBLline(NoBLline, 3) = 12
                If ColorChange = 1 Then AttriBLline(NoBLline, 3) = 9
                If ColorChange = 2 Then AttriBLline(NoBLline, 3) = 0
            Next
        End If

        L = NoBLp
        For J = 1 To L
            NoBLp += 1
            For I = 1 To AttriBLp(J, 1)
                xYzBLp(NoBLp, I, 1) = xYzBLp(J, I, 1) * Cmatrix(1, 1) + xYzBLp(J, I, 2) * Cmatrix(2, 1) + xYzBLp(J, I, 3) * Cmatrix(3, 1) + xYzBLp(J, I, 4) * Cmatrix(4, 1)
                xYzBLp(NoBLp, I, 2) = xYzBLp(J, I, 1) * Cmatrix(1, 2) + xYzBLp(J, I, 2) * Cmatrix(2, 2) + xYzBLp(J, I, 3) * Cmatrix(3, 2) + xYzBLp(J, I, 4) * Cmatrix(4, 2)
                xYzBLp(NoBLp, I, 3) = xYzBLp(J, I, 1) * Cmatrix(1, 3) + xYzBLp(J, I, 2) * Cmatrix(2, 3) + xYzBLp(J, I, 3) * Cmatrix(3, 3) + xYzBLp(J, I, 4) * Cmatrix(4, 3)
                xYzBLp(NoBLp, I, 4) = xYzBLp(J, I, 1) * Cmatrix(1, 4) + xYzBLp(J, I, 2) * Cmatrix(2, 4) + xYzBLp(J, I, 3) * Cmatrix(3, 4) + xYzBLp(J, I, 4) * Cmatrix(4, 4)
            Next
            For K = 0 To 5
                AttriBLp(NoBLp, K) = AttriBLp(J, K)
            Next
        Next

        ' After appending, each set is passed to UaddxToxDelete.
        Call UaddxToxDelete(NoBLp, AttriBLp, xYzBLp)
        Call UaddxToxDelete(NoBLline, AttriBLline, xYzBLline)

    End Sub

    ''' <summary>
    ''' Translates by row |id| of RRR3, negated when id is negative; for example, id = -2 moves by
    ''' minus row 2. It appends copies of all lines and points, plus a line joining each point to
    ''' its copy.
    ''' </summary>
    Sub D3ChangeCoordinateAddPointAndLine(ByVal id As Integer)

        Dim X As Single = 1
        Dim P As Integer
        If id < 0 Then
            X = -1
            id = Math.Abs(id)
        End If

        Dim I, J, K, L As Integer
        Dim X1, Y1, Z1 As Single
        X1 = RRR3(id, 1) * X : Y1 = RRR3(id, 2) * X : Z1 = RRR3(id, 3) * X
        Call D3Origin(Cmatrix)
        Call D3Translation(X1, Y1, Z1)

        '先做線段

        If NoBLline <> 0 Then
            ' Lines are copied before points, so the joining lines added in the point loop are not
            ' copied again.
            L = NoBLline
            For J = 1 To L
                NoBLline += 1
                For I = 1 To AttriBLline(J, 1)
                    xYzBLline(NoBLline, I, 1) = xYzBLline(J, I, 1) * Cmatrix(1, 1) + xYzBLline(J, I, 2) * Cmatrix(2, 1) + xYzBLline(J, I, 3) * Cmatrix(3, 1) + xYzBLline(J, I, 4) * Cmatrix(4, 1)
                    xYzBLline(NoBLline, I, 2) = xYzBLline(J, I, 1) * Cmatrix(1, 2) + xYzBLline(J, I, 2) * Cmatrix(2, 2) + xYzBLline(J, I, 3) * Cmatrix(3, 2) + xYzBLline(J, I, 4) * Cmatrix(4, 2)
                    xYzBLline(NoBLline, I, 3) = xYzBLline(J, I, 1) * Cmatrix(1, 3) + xYzBLline(J, I, 2) * Cmatrix(2, 3) + xYzBLline(J, I, 3) * Cmatrix(3, 3) + xYzBLline(J, I, 4) * Cmatrix(4, 3)
                    xYzBLline(NoBLline, I, 4) = xYzBLline(J, I, 1) * Cmatrix(1, 4) + xYzBLline(J, I, 2) * Cmatrix(2, 4) + xYzBLline(J, I, 3) * Cmatrix(3, 4) + xYzBLline(J, I, 4) * Cmatrix(4, 4)
                Next
                For K = 0 To 5
                    AttriBLline(NoBLline, K) = AttriBLline(J, K)
                Next
            Next
        End If

        P = NoBLp
        For J = 1 To P
            NoBLp += 1
            For I = 1 To AttriBLp(J, 1)
                xYzBLp(NoBLp, I, 1) = xYzBLp(J, I, 1) * Cmatrix(1, 1) + xYzBLp(J, I, 2) * Cmatrix(2, 1) + xYzBLp(J, I, 3) * Cmatrix(3, 1) + xYzBLp(J, I, 4) * Cmatrix(4, 1)
                xYzBLp(NoBLp, I, 2) = xYzBLp(J, I, 1) * Cmatrix(1, 2) + xYzBLp(J, I, 2) * Cmatrix(2, 2) + xYzBLp(J, I, 3) * Cmatrix(3, 2) + xYzBLp(J, I, 4) * Cmatrix(4, 2)
                xYzBLp(NoBLp, I, 3) = xYzBLp(J, I, 1) * Cmatrix(1, 3) + xYzBLp(J, I, 2) * Cmatrix(2, 3) + xYzBLp(J, I, 3) * Cmatrix(3, 3) + xYzBLp(J, I, 4) * Cmatrix(4, 3)
                xYzBLp(NoBLp, I, 4) = xYzBLp(J, I, 1) * Cmatrix(1, 4) + xYzBLp(J, I, 2) * Cmatrix(2, 4) + xYzBLp(J, I, 3) * Cmatrix(3, 4) + xYzBLp(J, I, 4) * Cmatrix(4, 4)
            Next
            For K = 0 To 5
                AttriBLp(NoBLp, K) = AttriBLp(J, K)
            Next
            ' Points with slot 5 other than 6 get a two-vertex line from the original's first
            ' vertex to the copy's first vertex. Its attributes come from the point, except that
            ' slots 0 and 1 are set to 2.
            If AttriBLp(J, 5) <> 6 Then
                NoBLline = NoBLline + 1
                xYzBLline(NoBLline, 1, 1) = xYzBLp(J, 1, 1)
                xYzBLline(NoBLline, 1, 2) = xYzBLp(J, 1, 2)
                xYzBLline(NoBLline, 1, 3) = xYzBLp(J, 1, 3)
                xYzBLline(NoBLline, 1, 4) = xYzBLp(J, 1, 4)
                xYzBLline(NoBLline, 2, 1) = xYzBLp(NoBLp, 1, 1)
                xYzBLline(NoBLline, 2, 2) = xYzBLp(NoBLp, 1, 2)
                xYzBLline(NoBLline, 2, 3) = xYzBLp(NoBLp, 1, 3)
                xYzBLline(NoBLline, 2, 4) = xYzBLp(NoBLp, 1, 4)
                For K = 0 To 5
                    AttriBLline(NoBLline, K) = AttriBLp(J, K)
                    If K = 1 Then AttriBLline(NoBLline, 1) = 2
                    If K = 0 Then AttriBLline(NoBLline, 0) = 2
                Next
            End If
        Next
        ' The same UaddxToxDelete pass as in the variant without joining lines runs on both sets.
        Call UaddxToxDelete(NoBLp, AttriBLp, xYzBLp)
        Call UaddxToxDelete(NoBLline, AttriBLline, xYzBLline)
    End Sub
End Module
