Public Class StructuresTests
    ''' <summary>Chooses the structure in the C-Structure list and presses Enter.</summary>
    Private Shared Sub EnterStructure(ByVal f As Form1, ByVal name As String)
        f.LBFunction.SetSelected(f.LBFunction.Items.IndexOf("C-Structure"), True)
        f.晶體結構.ClearSelected()
        TestForm.Pick(f.晶體結構, name)
        TestForm.CallPrivate(f, "晶體結構cmd_Click", f.晶體結構cmd, EventArgs.Empty)
    End Sub

    ''' <summary>Presses the step button until it offers "Again" (symmetry codes, trim, added points, distances).</summary>
    Private Shared Sub StepToEnd(ByVal f As Form1)
        For n = 1 To 30
            If LCase(f.OneStepSu.Text) = "again" Then Exit Sub
            TestForm.CallPrivate(f, "OneStepSu_Click", f.OneStepSu, EventArgs.Empty)
        Next
        Throw New Exception("no end of the steps")
    End Sub

    ''' <summary>True when an atom of the element lies at the fractional position x, y, z of the cell.</summary>
    Private Shared Function HasAtom(ByVal symbol As String, ByVal x As Single, ByVal y As Single, ByVal z As Single) As Boolean
        Dim p(3) As Single
        For k = 1 To 3
            p(k) = SuDeclar.RRR3(1, k) * x + SuDeclar.RRR3(2, k) * y + SuDeclar.RRR3(3, k) * z
        Next
        For i = 1 To SuDeclar.NoFp
            If SuDeclar.AttriFp(i, 0) < 0 AndAlso SuDeclar.AtomS(SuDeclar.AttriFp(i, 2), 1) = symbol AndAlso
               Math.Abs(SuDeclar.xYzFp(i, 1, 1) - p(1)) < 0.01 AndAlso Math.Abs(SuDeclar.xYzFp(i, 1, 2) - p(2)) < 0.01 AndAlso
               Math.Abs(SuDeclar.xYzFp(i, 1, 3) - p(3)) < 0.01 Then Return True
        Next
        Return False
    End Function

    Private Shared Function HasDistance(ByVal d As Single) As Boolean
        For i = 1 To SuDeclar.DistanceNo
            If Math.Abs(SuDeclar.DisData(i) - d) < 0.002 Then Return True
        Next
        Return False
    End Function

    <Fact>
    Public Sub SphaleriteEnteredAndSteppedToTheEnd()
        Dim f = TestForm.Open()
        Try
            EnterStructure(f, "Sphalerite")
            Assert.True(f.GBStructurePlot.Visible)
            Assert.Equal("F 4* 3 m", SuDeclar.SGselect)
            StepToEnd(f)
            For Each t In {New Single() {0, 0, 0}, New Single() {0.5, 0.5, 0}, New Single() {0.5, 0, 0.5}, New Single() {0, 0.5, 0.5}, New Single() {1, 1, 1}}
                Assert.True(HasAtom("Zn", t(0), t(1), t(2)), "Zn " & String.Join(" ", t))
            Next
            For Each t In {New Single() {0.25, 0.25, 0.25}, New Single() {0.75, 0.75, 0.25}, New Single() {0.75, 0.25, 0.75}, New Single() {0.25, 0.75, 0.75}}
                Assert.True(HasAtom("S", t(0), t(1), t(2)), "S " & String.Join(" ", t))
            Next
            Assert.True(HasDistance(5.409 * Math.Sqrt(3) / 4))
            Assert.False(HasDistance(5.409 * Math.Sqrt(2)))     ' a Zn at the face centre lies between

            ' PlotAtom at AtomScale 100: each ball's radius is its bond-end trim, Zn's 0.61 cell
            ' units, times PlotScale in pixels, so the outlines change
            ' more than r bytes a ball.
            f.SAttribute1.Checked = True : f.SAttribute2.Checked = False
            f.HScroll3.Value = 0
            TestForm.CallPrivate(f, "AllPlot")
            Dim dots = TestForm.Pixels(f, 0, f.ClientSize.Height)
            f.HScroll3.Value = 100
            TestForm.CallPrivate(f, "AllPlot")
            Dim balls = TestForm.Pixels(f, 0, f.ClientSize.Height)
            Dim atoms = Enumerable.Range(1, SuDeclar.NoFp).Count(Function(i) SuDeclar.AttriFp(i, 0) < 0)
            Dim r = 0.61 * f.HScrollScale.Value
            Assert.True(Enumerable.Range(0, dots.Length).Count(Function(i) dots(i) <> balls(i)) > atoms * r, "balls of radius " & r)
        Finally
            f.Close()
        End Try
    End Sub

    ' Rutile's O is given by x y z, Niccolite by Wyckoff letters (2a and 2c of ppSGSu), Wurtzite by
    ' fractions in a hexagonal cell; all three are entered one after another in the same form, and
    ' Wurtzite after a flag motif still gets its distances.
    <Fact>
    Public Sub PositionsByXyzByLetterAndHexagonal()
        Dim f = TestForm.Open()
        Try
            EnterStructure(f, "Rutile")
            StepToEnd(f)
            Assert.True(HasAtom("Ti", 0, 0, 0))
            Assert.True(HasAtom("Ti", 0.5, 0.5, 0.5))
            Assert.True(HasAtom("O", 0.3048, 0.3048, 0))
            Assert.True(HasAtom("O", 0.8048, 0.1952, 0.5))

            EnterStructure(f, "Niccolite")
            StepToEnd(f)
            Assert.True(HasAtom("Ni", 0, 0, 0))
            Assert.True(HasAtom("Ni", 0, 0, 0.5))
            Assert.True(HasAtom("As", 1 / 3, 2 / 3, 0.25))
            Assert.True(HasAtom("As", 2 / 3, 1 / 3, 0.75))

            ' A hexagonal space group chosen before leaves a flag motif.
            SuDeclar.MotifSelectId = "LFlagXY-xy-H"
            EnterStructure(f, "Wurtzite")
            StepToEnd(f)
            Assert.True(HasAtom("Zn", 1 / 3, 2 / 3, 0))
            Assert.True(HasAtom("Zn", 2 / 3, 1 / 3, 0.5))
            Assert.True(HasAtom("S", 1 / 3, 2 / 3, 0.375))
            Assert.True(HasAtom("S", 2 / 3, 1 / 3, 0.875))
            Assert.True(HasDistance(6.257 * 0.375))
        Finally
            f.Close()
        End Try
    End Sub

    ' An element without an AtomS row, even after a known one, stops the structure with the
    ' program's message.
    <Fact>
    Public Sub UnknownElementGivesTheProgramsMessage()
        Dim f = TestForm.Open()
        Try
            SuDeclar.cryAtom(6, 2, 1) = "Xx"
            Assert.Equal("Xx's raius is zero ?", TestForm.MessageOf(Sub() EnterStructure(f, "Wurtzite")))
        Finally
            SuDeclar.cryAtom(6, 2, 1) = "S"
            f.Close()
        End Try
    End Sub
End Class
