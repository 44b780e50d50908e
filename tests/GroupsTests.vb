''' <summary>
''' Space and plane groups built step by step in Motif mode (PlotMode0), as a user does it: choose a
''' crystal system, a point group and a group, then press OneStepSu until the general positions are
''' listed in LBGeneralPoition.
''' </summary>
Public Class GroupsTests
    ' The control column may be hidden, so buttons are raised through OnClick, as a click does.
    Private Shared Sub Click(ByVal b As Button)
        ' Reflection reaches the protected OnClick. DoEvents lets queued messages run before the
        ' test reads shared state.
        TestForm.CallPrivate(b, "OnClick", EventArgs.Empty)
        Application.DoEvents()
    End Sub

    Private Shared Function OpenMotif(Optional ByVal plane As Boolean = False) As Form1
        Dim f = TestForm.Open()
        ' The plane flag picks Op群0 for plane groups and Op群1 otherwise. Both are set before
        ' PickGroup, so the system list matches the group kind.
        If plane Then f.Op群0.Checked = True Else f.Op群1.Checked = True
        f.PlotMode0.Checked = True
        Application.DoEvents()
        Return f
    End Function

    ' Goes through the point groups of the system until List空間群 shows the group number.
    Private Shared Sub PickGroup(ByVal f As Form1, ByVal system As String, ByVal no As Integer)
        TestForm.Pick(f.ListBL, system)
        For p = 0 To f.List點群.Items.Count - 1
            ' Selecting a point group refills List空間群. DoEvents lets that refill finish before the
            ' items are scanned.
            f.List點群.SelectedIndex = p
            Application.DoEvents()
            For i = 0 To f.List空間群.Items.Count - 1
                ' Val reads the leading number from up to four characters starting at the second,
                ' and stops at the first character that is not part of a number.
                If Val(Mid(f.List空間群.Items(i).ToString(), 2, 4)) = no Then
                    f.List空間群.SelectedIndex = i
                    Application.DoEvents()
                    Exit Sub
                End If
            Next
        Next
        ' No point group of the system lists the number, so a wrong system fails at once instead
        ' of stepping the wrong group.
        Throw New ArgumentException("group " & no & " is not under " & system)
    End Sub

    ' Presses OneStepSu through the group's steps, "ReArrange", "Copy" and "Trim" (which lists the
    ' general positions) and returns the number of positions listed.
    Private Shared Function StepToEnd(ByVal f As Form1) As Integer
        Dim k As Integer
        ' NoStep + 3 covers the group's own steps plus the three closing ones. k < 40 caps the
        ' presses, so a counter that never advances ends the loop instead of hanging. Both
        ' conditions are evaluated each time, since And does not short-circuit.
        While SuDeclar.NoStepCount < SuDeclar.NoStep + 3 And k < 40
            Click(f.OneStepSu)
            k += 1
        End While
        Return f.LBGeneralPoition.Items.Count
    End Function

    <Fact>
    Public Sub PmMinus3mSteppedToTheEndListsItsGeneralPositions()
        Dim f = OpenMotif()
        Try
            PickGroup(f, "Cubic", 221)
            Assert.Equal(48, StepToEnd(f))
            ' The button stays enabled after the last step, because the next press replots.
            Assert.True(f.OneStepSu.Enabled)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ShortInversionCodesComplete()
        Dim f = OpenMotif()
        Try
            PickGroup(f, "Monoclinic", 14)      ' starts with "1*"
            Assert.Equal(4, StepToEnd(f))
            PickGroup(f, "Tetragonal", 113)     ' uses "4*"
            Assert.Equal(8, StepToEnd(f))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ScrewAxisLinesKeepTheirFractionalOffsets()
        Dim f = OpenMotif()
        Try
            PickGroup(f, "Cubic", 198)
            Assert.Equal(12, StepToEnd(f))
            ' The listed positions must keep fractional offsets such as 1/2 in their text, not
            ' lose them along the screw axis steps.
            Assert.Contains(f.LBGeneralPoition.Items.Cast(Of String)(), Function(s) s.EndsWith("x,-x+1/2,x-1/2"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AgainGivesTheSameCountEachPass()
        Dim f = OpenMotif()
        Try
            PickGroup(f, "Cubic", 221)
            ' Three full passes show that Again resets NoStepCount to 0 and that the listed count
            ' does not grow from pass to pass.
            For pass = 1 To 3
                Assert.Equal(48, StepToEnd(f))
                Click(f.OneStepSu)                  ' replot
                Assert.Equal("Again", f.OneStepSu.Text)
                Click(f.OneStepSu)                  ' Again
                Assert.Equal(0, CInt(SuDeclar.NoStepCount))
            Next
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OneMotifRestartsTheManualOperations()
        Dim f = OpenMotif()
        Try
            PickGroup(f, "Cubic", 221)
            ' Ten manual operations pile up copies. OneStepOneMotif must bring NoF back to 1, and
            ' the next operation gives 2.
            For i = 1 To 10
                Click(f.OneStepInverse0)
            Next
            Click(f.OneStepOneMotif)
            Assert.Equal(1, SuDeclar.NoF)
            Click(f.OneStepInverse0)
            Assert.Equal(2, SuDeclar.NoF)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EachRotationButtonTurnsAboutItsOwnAxis()
        Dim f = OpenMotif()
        Try
            PickGroup(f, "Cubic", 221)
            Dim copies = Function(b As Button)
                             Click(f.OneStepOneMotif)
                             Click(b)
                             ' Rounding to three places keeps float noise out of the comparison.
                             ' Only x and z of each copy's first point are joined into the string.
                             Return String.Join(" ", Enumerable.Range(1, SuDeclar.NoF).Select(Function(i) Math.Round(SuDeclar.xYzF(i, 1, 1), 3) & "," & Math.Round(SuDeclar.xYzF(i, 1, 3), 3)))
                         End Function
            ' Each call starts from one motif, so differing strings mean the two buttons turn the
            ' motif about different axes.
            Assert.NotEqual(copies(f.OneStepSRotation73), copies(f.OneStepSRotation74))   ' R+0+ and R-0+
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BSettingKeepsItsNamesAndSteps()
        Dim f = OpenMotif()
        Try
            f.Option單斜晶1.Checked = True
            Application.DoEvents()
            PickGroup(f, "Cubic", 195)          ' no AlternativeStep string: normal steps
            Assert.Equal(12, StepToEnd(f))
            Assert.Equal("b", SuDeclar.單斜晶系bc)
            Assert.True(f.Option單斜晶1.Checked)
            PickGroup(f, "Monoclinic", 14)      ' its AlternativeStep string
            ' In the b setting, No. 14 takes its AlternativeStep string: the b-unique name, and a
            ' first step code of "1*".
            Assert.Equal("P 1 21/c 1", SuDeclar.SGselect)
            Assert.Equal("1*", SuDeclar.OneStepCode(1))
            Assert.Equal(4, StepToEnd(f))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FCentredFm3cKeepsAllCopies()
        Dim f = OpenMotif()
        Try
            PickGroup(f, "Cubic", 226)
            ' Fm-3c has 48 point operations and 4 F-centring translations, giving 48 × 4 = 192
            ' copies.
            Assert.Equal(192, StepToEnd(f))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PlaneGroupP4mmCompletes()
        Dim f = OpenMotif(True)
        Try
            TestForm.Pick(f.ListBL, "Square")
            TestForm.Pick(f.List點群, "4m")
            ' The item is picked by its "11:" prefix, which is plane group 11, p4mm.
            TestForm.Pick(f.List空間群, "11:")
            Assert.Equal(8, StepToEnd(f))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MotifSelectRedrawsWithTheChosenMotif()
        Dim f = OpenMotif()
        Try
            PickGroup(f, "Cubic", 221)
            Click(f.OneStepSu)
            ' The first point of the first motif copy is read after one step, so a new motif shows
            ' as a changed coordinate.
            Dim before = SuDeclar.xYzFp(1, 1, 1)
            TestForm.Pick(f.MotifSelect, "Ball-xyz-T")
            Assert.Equal("Ball-xyz-T", SuDeclar.MotifSelectId)
            Assert.Equal(0, CInt(SuDeclar.NoStepCount))
            Assert.Equal(1, SuDeclar.NoFp)
            Assert.NotEqual(before, SuDeclar.xYzFp(1, 1, 1))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AddRButtonAddsACellAlongItsAxis()
        Dim f = OpenMotif()
        Try
            PickGroup(f, "Cubic", 221)
            ' The lowest z among the lattice points; z is the third coordinate of xYzBLp.
            Dim lowest = Function() Enumerable.Range(1, SuDeclar.NoBLp).Min(Function(i) SuDeclar.xYzBLp(i, 1, 3))
            Dim before = lowest()
            For i = 1 To 3
                Click(f.cmdAddR5)               ' -c
            Next
            ' Each press lowers the lowest point by one c length, RRR3(3, 3), checked to three
            ' decimal places.
            Assert.Equal(before - 3 * SuDeclar.RRR3(3, 3), lowest(), 3)
            ' A row of 4 cells: 5 x 4 corners, 4 x 4 edges along c and 5 x 4 across it.
            Assert.Equal(20, SuDeclar.NoBLp)
            Assert.Equal(36, SuDeclar.NoBLline)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TriclinicAxisSettingSetsTheDrawnBAndCAxes()
        Dim f = OpenMotif()
        Try
            TestForm.ChooseForm(f, "Triclinic", "1", "hkl")
            ' Only Rbb1 and Rbb2 enter the drawn b length. With r3(2) = 1.4 the expected length is
            ' (1.4 + 0.8) / 1.1 = 2.0.
            Assert.Equal((SuDeclar.r3(2) + 0.8) / 1.1, Math.Sqrt(SuDeclar.Rbb1 ^ 2 + SuDeclar.Rbb2 ^ 2), 3)
            Dim c = Math.Sqrt(SuDeclar.Rcc1 ^ 2 + SuDeclar.Rcc2 ^ 2 + SuDeclar.Rcc3 ^ 2)
            Dim rc = Math.Sqrt(SuDeclar.Rc1 ^ 2 + SuDeclar.Rc2 ^ 2 + SuDeclar.Rc3 ^ 2)
            ' With r3(3) = 1.4, the drawn c must be 2.0 long and the Rc axis 2.1.
            Assert.Equal((SuDeclar.r3(3) + 0.8) / 1.1, c, 3)
            Assert.Equal(SuDeclar.r3(3) + 0.7, rc, 3)    ' MakeAxisABC's axis is left as it was
        Finally
            f.Close()
        End Try
    End Sub
End Class
