''' <summary>
''' Checks that clicking a symbol on the symmetry-operation stereogram applies that operation to the
''' poles shown. ClickSymOp sends a left click to MillerSymOp_MouseDown at an offset from the
''' stereogram centre. Poles turns the shown poles into a sorted list of scaled, rounded strings, so
''' an orbit can be compared whatever order it was built in. OpenWith ticks ProjectionCheck5 and
''' chooses the system, point group and hkl before each case.
''' </summary>
Public Class SymOpTests
    ''' <summary>Clicks the symmetry-operation stereogram at an offset from its centre, as a user does.</summary>
    Private Shared Sub ClickSymOp(ByVal f As Form1, ByVal dx As Double, ByVal dy As Double)
        TestForm.CallPrivate(f, "MillerSymOp_MouseDown", f.MillerSymOp,
            New MouseEventArgs(MouseButtons.Left, 1, CInt(SuDeclar.MillerSymOpCx + dx), CInt(SuDeclar.MillerSymOpCy + dy), 0))
    End Sub

    ''' <summary>The poles shown, each scaled so its largest component is 4, rounded.</summary>
    Private Shared Function Poles() As List(Of String)
        Dim r As New List(Of String)
        For i = 1 To SuDeclar.NoSymOp
            Dim v = {SuDeclar.xYzSymOp(i, 1, 1), SuDeclar.xYzSymOp(i, 1, 2), SuDeclar.xYzSymOp(i, 1, 3)}
            ' Scaling by the largest magnitude makes the string independent of the pole's length:
            ' (0.8, 0.6, 0.4) gives m = 0.2 and "4,3,2".
            Dim m = v.Max(Function(c) Math.Abs(c)) / 4
            r.Add(String.Join(",", v.Select(Function(c) Math.Round(c / m).ToString())))
        Next
        ' Ordinal sort puts "-" before the digits, which matches the order of the expected arrays.
        r.Sort(StringComparer.Ordinal)
        Return r
    End Function

    Private Shared Function OpenWith(ByVal system As String, ByVal group As String) As Form1
        Dim f = TestForm.Open()
        f.ProjectionCheck5.Checked = True
        TestForm.ChooseForm(f, system, group, "hkl")
        Return f
    End Function

    <Fact>
    Public Sub FourFoldAtTheCentreBuildsTheOrbit()
        Dim f = OpenWith("Cubic", "43*2*")
        Try
            Assert.Equal({"4,3,2"}, Poles())
            ' Four clicks on the centre four-fold carry the pole through its four images, giving
            ' four distinct poles.
            For i = 1 To 4
                ClickSymOp(f, 0, 0)
            Next
            Assert.Equal({"-3,4,2", "-4,-3,2", "3,-4,2", "4,3,2"}, Poles())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EachSymbolAppliesItsOwnAxis()
        ' The -3 symbol drawn at (1,-1,1).
        Dim f = OpenWith("Cubic", "43*2*")
        Try
            ClickSymOp(f, -33, 33)
            Assert.Equal({"-2,4,3", "-3,-2,4", "-4,-3,-2", "2,-4,-3", "3,2,-4", "4,3,2"}, Poles())
        Finally
            f.Close()
        End Try
        ' The 2-fold drawn at [101].
        f = OpenWith("Cubic", "43*2*")
        Try
            ClickSymOp(f, 0, 38)
            Assert.Equal({"2,-3,4", "4,3,2"}, Poles())
        Finally
            f.Close()
        End Try
        ' A hexagonal 2-fold at 60 degrees.
        f = OpenWith("Hexagonal", "622")
        Try
            ' An offset of length 90 at 30 degrees: 90·cos 30° ≈ 77.9 across and 90·sin 30° = 45
            ' down.
            ClickSymOp(f, 90 * Math.Cos(Math.PI / 6), 45)
            ' One click adds a single image to the starting pole, so two poles are shown.
            Assert.Equal(2, SuDeclar.NoSymOp)
        Finally
            f.Close()
        End Try
        ' The -3 at the centre of -3m.
        f = OpenWith("Trigonal", "3*22*")
        Try
            ClickSymOp(f, 0, 0)
            Assert.Equal(6, SuDeclar.NoSymOp)
        Finally
            f.Close()
        End Try
    End Sub
End Class
