''' <summary>
''' Checks how a chosen crystal form is turned into faces and how those faces are laid out as a flat
''' net. Each test opens a form through TestForm and closes it in its Finally block. AssertSolid
''' checks the face arrays against the unit normals left in NormXYZ. The last test skips form
''' selection: it writes two faces straight into jface and jpoint and calls FlatGetOriginData
''' itself.
''' </summary>
Public Class FormTests
    ''' <summary>
    ''' Every face has the given corner count (closing copy not counted), one face per plane, each
    ''' corner on its own plane n̂·x = 1 and inside every other plane, wound anticlockwise about
    ''' the outward normal.
    ''' </summary>
    Private Shared Sub AssertSolid(ByVal corners As Integer)
        Dim nn = SuDeclar.NormXYZ, jf = SuDeclar.jface
        ' One face per plane: every branch of MakePlaneBoundary must leave NoOfFace equal to the
        ' number of normals.
        Assert.Equal(SuDeclar.NoNorm, SuDeclar.NoOfFace)
        For i = 1 To SuDeclar.NoOfFace
            Assert.Equal(corners + 1, SuDeclar.jpoint(i))
            For k = 1 To corners
                ' The 0.001 tolerance works because MakePlaneBoundary scales each normal to unit
                ' length before building faces, so each plane is n̂·x = 1.
                Assert.InRange(nn(i, 1) * jf(i, k, 1) + nn(i, 2) * jf(i, k, 2) + nn(i, 3) * jf(i, k, 3), 0.999, 1.001)
                For m = 1 To SuDeclar.NoNorm
                    Assert.True(nn(m, 1) * jf(i, k, 1) + nn(m, 2) * jf(i, k, 2) + nn(m, 3) * jf(i, k, 3) < 1.001, "corner outside a face")
                Next
                ' Indices wrap within the real corners and skip the closing copy at corners + 1.
                ' With corners = 4 and k = 4, k2 = 1 and k3 = 2.
                Dim k2 = k Mod corners + 1, k3 = k2 Mod corners + 1
                Dim ax = jf(i, k2, 1) - jf(i, k, 1), ay = jf(i, k2, 2) - jf(i, k, 2), az = jf(i, k2, 3) - jf(i, k, 3)
                Dim bx = jf(i, k3, 1) - jf(i, k2, 1), by = jf(i, k3, 2) - jf(i, k2, 2), bz = jf(i, k3, 3) - jf(i, k2, 3)
                ' The cross product of two consecutive edges, dotted with the face normal, is
                ' positive when the path turns left as seen from outside. A convex face must turn
                ' left at every corner.
                Assert.True((ay * bz - az * by) * nn(i, 1) + (az * bx - ax * bz) * nn(i, 2) + (ax * by - ay * bx) * nn(i, 3) > 0, "corners not anticlockwise")
            Next
        Next
    End Sub

    <Fact>
    Public Sub CubicM3m100GivesSixSquaresAndTheirNet()
        Dim f = TestForm.Open()
        Try
            TestForm.ChooseForm(f, "Cubic", "43*2*", "100")
            Assert.StartsWith("Cube ", SuDeclar.NameOfForm(SuDeclar.NoOfForm))
            AssertSolid(4)
            Assert.Equal(6, SuDeclar.NoOfFace)
            Assert.Equal(6, SuDeclar.Flat已連接面數)
            Dim folds = 0
            For i = 1 To SuDeclar.NoFlatFace
                For j = 1 To SuDeclar.FlatEdge
                    If SuDeclar.FlatNeighbour(i, j, 3) = 2 Then folds += 1
                    ' A NaN coordinate in the net would carry into every face unfolded from it, so
                    ' each corner of each net face is checked.
                    Assert.False(Single.IsNaN(SuDeclar.FlatPP(i, j, 1)) Or Single.IsNaN(SuDeclar.FlatPP(i, j, 2)))
                Next
            Next
            Assert.Equal(10, folds)     ' 5 shared edges, each seen from both faces
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FormsTheNearestNormalsDoNotBoundComeOutWhole()
        Dim f = TestForm.Open()
        Try
            TestForm.ChooseForm(f, "Cubic", "233", "hkl")            ' tetartoid: 12 pentagons
            AssertSolid(5)
            Assert.Equal(12, SuDeclar.NoOfFace)
            TestForm.ChooseForm(f, "Tetragonal", "422/m", "hhL")     ' steep dipyramid: 8 triangles
            AssertSolid(3)
            Assert.Equal(8, SuDeclar.NoOfFace)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OpenPrismHasOneRectanglePerPlane()
        Dim f = TestForm.Open()
        Try
            TestForm.ChooseForm(f, "Tetragonal", "4 ", "hk0")
            ' Form 11 falls in the 9 To 20 branch of MakePlaneBoundary, so this covers
            ' FormOpenCase rather than the closed-solid paths.
            Assert.Equal(11, SuDeclar.NoOfForm)
            AssertSolid(4)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub NetOfAFaceLyingFlatWithItsEdgeAlongMinusXHasNoNaN()
        Dim f = TestForm.Open()
        Try
            ' Face 1 lies face down in z = 0 and its first edge runs along -x; face 2 stands on it.
            Dim p1 = New Single(,) {{1, 0, 0}, {0, 0, 0}, {0, 1, 0}, {1, 1, 0}, {1, 0, 0}}
            Dim p2 = New Single(,) {{0, 0, 0}, {1, 0, 0}, {1, 0, 1}, {0, 0, 1}, {0, 0, 0}}
            SuDeclar.NoOfFace = 2
            For k = 1 To 5
                For c = 1 To 3
                    SuDeclar.jface(1, k, c) = p1(k - 1, c - 1)
                    SuDeclar.jface(2, k, c) = p2(k - 1, c - 1)
                Next
            Next
            SuDeclar.jpoint(1) = 5 : SuDeclar.jpoint(2) = 5
            ' No form is chosen here, so the faces are set by hand in the layout MakePlaneBoundary
            ' leaves: the fifth point repeats the first.
            TestForm.CallPrivate(f, "FlatGetOriginData")
            For i = 1 To 2
                For k = 1 To 5
                    Assert.False(Single.IsNaN(SuDeclar.FlatPP(i, k, 1)) Or Single.IsNaN(SuDeclar.FlatPP(i, k, 2)) Or Single.IsNaN(SuDeclar.FlatPP(i, k, 3)))
                    ' Every unfolded corner must lie in the z = 0 drawing plane.
                    Assert.InRange(SuDeclar.FlatPP(i, k, 3), -0.001, 0.001)
                Next
            Next
        Finally
            f.Close()
        End Try
    End Sub
End Class
