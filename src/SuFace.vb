''' <summary>
''' Runs two geometry passes over face data held in shared module fields. FaceLineIntersection
''' checks, for each of three axis vectors, which plane of the Jface1 faces the segment from the
''' origin to the axis tip crosses, and fills AxisFlag, AxisIPoint and AxisFaceI.
''' ChangeCoordinateFace2P multiplies face vertices by Tmatrix into xYzP, so both need their input
''' fields filled first.
''' </summary>
Module SuFace

    ''' <summary>
    ''' Each face plane comes from its first three vertices; an axis counts as crossing only when
    ''' the origin and the axis tip lie strictly on opposite sides of that plane, and only the
    ''' infinite plane is tested, not the polygon's edges.
    ''' </summary>
    Public Sub FaceLineIntersection()
        Dim d123 As Single, d4r As Single, d5r As Single
        Dim i As Integer, j As Integer

        Dim drx As Single, dry As Single, drz As Single

        Dim dx As Single, dy As Single, dz As Single, NoNorm As Single
        Dim d1234 As Single, dr1234 As Single
        Dim mx0 As Single, my0 As Single, mz0 As Single, xx0 As Single, yy0 As Single, zz0 As Single

        Dim m1 As Single
        Dim m2 As Single
        Dim m3 As Single
        Dim m4 As Single
        Dim m5 As Single
        Dim m6 As Single
        Dim rx As Single, ry As Single, rz As Single

        ' With no faces, clears AxisFlag so that results from an earlier call do not stay in place.
        If NoOfface1 = 0 Then
            For j = 1 To 3
                AxisFlag(j) = 0
            Next
            Exit Sub
        End If

        For j = 1 To 3 ' 3 for j is for a b c each.
            AxisFlag(j) = 0 ' default is no intersection
            '  Assign Ri a* b* and c* vectors as: raa..., Rbb... and rcc ....
            Select Case j
                Case Is = 1 'a
                    rx = CSng(Raa1) : ry = CSng(Raa2) : rz = CSng(Raa3)
                Case Is = 2
                    rx = CSng(Rbb1) : ry = CSng(Rbb2) : rz = CSng(Rbb3)
                Case Is = 3
                    rx = CSng(Rcc1) : ry = CSng(Rcc2) : rz = CSng(Rcc3)
            End Select

            For i = 1 To NoOfface1
                drx = Jface1(i, 1, 1) - Jface1(i, 2, 1)
                dry = Jface1(i, 1, 2) - Jface1(i, 2, 2)
                drz = Jface1(i, 1, 3) - Jface1(i, 2, 3)
                d123 = Jface1(i, 3, 1) - Jface1(i, 2, 1)
                d4r = Jface1(i, 3, 2) - Jface1(i, 2, 2)
                d5r = Jface1(i, 3, 3) - Jface1(i, 2, 3)

                ' The local NoNorm hides the module field of the same name, so this call leaves
                ' that field untouched; dx, dy, dz serve as the plane normal in the tests below.
                VectorCrossNorm(drx, dry, drz, d123, d4r, d5r, dx, dy, dz, NoNorm)

                ' m1 m2 m3 are the translation of x y z, m4 m5 m6 of a b c respectively
                m1 = -Jface1(i, 2, 1)
                m2 = -Jface1(i, 2, 2)
                m3 = -Jface1(i, 2, 3)

                m4 = rx - Jface1(i, 2, 1)
                m5 = ry - Jface1(i, 2, 2)
                m6 = rz - Jface1(i, 2, 3)
                d1234 = m1 * dx + m2 * dy + m3 * dz
                dr1234 = m4 * dx + m5 * dy + m6 * dz

                If dr1234 > 0 And d1234 < 0 Or dr1234 < 0 And d1234 > 0 Then
                    xx0 = rx : yy0 = ry : zz0 = rz
                    ' t = d1234/(d1234 − dr1234) lies between 0 and 1 here, and the point is t
                    ' times the tip; for example, the plane z = 1 with normal (0, 0, 1) and tip
                    ' (0, 0, 2) gives d1234 = −1, dr1234 = 1, t = 0.5 and point (0, 0, 1).
                    mx0 = xx0 * Math.Abs(d1234 / (d1234 - dr1234))
                    my0 = yy0 * Math.Abs(d1234 / (d1234 - dr1234))
                    mz0 = zz0 * Math.Abs(d1234 / (d1234 - dr1234))

                    AxisFlag(j) = 1
                    AxisIPoint(j, 1) = mx0
                    AxisIPoint(j, 2) = my0
                    AxisIPoint(j, 3) = mz0
                    AxisFaceI(j, 1) = -dx
                    AxisFaceI(j, 2) = -dy
                    AxisFaceI(j, 3) = -dz

                    ' The first crossing face in index order is the one recorded; later faces the
                    ' same axis crosses are not checked.
                    Exit For
                End If
            Next

        Next
    End Sub
    ''' <summary>
    ''' Treats each vertex as a row vector (x, y, z, w) times Tmatrix; for example, with Tmatrix the
    ''' identity except row 4 = (5, 0, 0, 1), vertex (1, 2, 3, 1) becomes (6, 2, 3, 1). The
    ''' parameters hide the module's NoOfFace, jpoint and jface, since names are case-insensitive,
    ''' and a vertex count over 30 throws IndexOutOfRangeException in xYzP.
    ''' </summary>
    Sub ChangeCoordinateFace2P(ByVal NoOfFace As Integer, ByVal jpoint() As Integer, ByRef jface(,,) As Single)
        Dim np As Integer, k As Integer
        For np = 1 To NoOfFace
            For k = 1 To jpoint(np)
                xYzP(np, k, 1) = jface(np, k, 1) * Tmatrix(1, 1) + jface(np, k, 2) * Tmatrix(2, 1) + jface(np, k, 3) * Tmatrix(3, 1) + jface(np, k, 4) * Tmatrix(4, 1)
                xYzP(np, k, 2) = jface(np, k, 1) * Tmatrix(1, 2) + jface(np, k, 2) * Tmatrix(2, 2) + jface(np, k, 3) * Tmatrix(3, 2) + jface(np, k, 4) * Tmatrix(4, 2)
                xYzP(np, k, 3) = jface(np, k, 1) * Tmatrix(1, 3) + jface(np, k, 2) * Tmatrix(2, 3) + jface(np, k, 3) * Tmatrix(3, 3) + jface(np, k, 4) * Tmatrix(4, 3)
                xYzP(np, k, 4) = jface(np, k, 1) * Tmatrix(1, 4) + jface(np, k, 2) * Tmatrix(2, 4) + jface(np, k, 3) * Tmatrix(3, 4) + jface(np, k, 4) * Tmatrix(4, 4)
            Next
        Next
    End Sub
End Module
