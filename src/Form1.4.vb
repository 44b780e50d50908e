' Lays out the form's drawing area and its right-hand control column, then sizes the stereographic
' projection boxes and stores each box's centre and scale in shared SuDeclar fields for the
' drawing code. The full layout stacks panels by setting each panel's Top from the previous
' panel's Top + Height, so the order of those lines decides the layout. The setup routines assign
' shared constants and model state, build their tables, and only then call the plot and list
' routines. The polygon routines read 1-based vertex arrays SuDeclar.xx/yy, write a 0-based
' SuDeclar.ppF and paint it into an off-screen buffer with the current shared brush or pen.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Composes setup folder paths from fixed folder names, the user's desktop special folder and
    ''' the process's current directory; the results stay in local variables.
    ''' </summary>
    Private Sub ALLInstall1()
        Dim FileOutLocation, SOURCEFOLDER, FolderNameCD, FolderNameProgram, FolderNameLaw As String
        Dim LawCD, ProgramCD As String
        FolderNameProgram = "空間群"
        FileOutLocation = "C:\Documents and Settings\user\桌面\MiteRen\CYVOLIO-空間群\CYVOLIO-空間群-SetUp\"
        FolderNameCD = "CYVOLIO-空間群"
        FolderNameLaw = "Demo展開圖"
        ProgramCD = "CYVOLIO-空間群-SetUp"
        ' For example, this yields <Desktop>\CYVOLIO-空間群-SetUp\Demo展開圖.
        LawCD = My.Computer.FileSystem.SpecialDirectories.Desktop & "\" & ProgramCD & "\" & FolderNameLaw
        ' The current directory depends on how the process was launched, so this path is not tied
        ' to the executable's folder.
        SOURCEFOLDER = My.Computer.FileSystem.CurrentDirectory & "\" & FolderNameLaw
    End Sub
    ''' <summary>
    ''' Compact layout: an 870×740 drawing area on the left, a 154-wide column at x = 870, and most
    ''' option panels hidden.
    ''' </summary>
    Private Sub All控制盤初始設定()
        SuDeclar.PicOutWidth = 870
        SuDeclar.PicOutHeight = 740
        ContainerSu.Left = SuDeclar.PicOutWidth
        ContainerSu.Top = 0
        ContainerSu.Width = 154
        ContainerSu.Height = SuDeclar.PicOutHeight
        ' Form width = 154 + 870 + 17 = 1041.
        Me.Width = ContainerSu.Width + SuDeclar.PicOutWidth + 17
        Me.Height = SuDeclar.PicOutHeight

        ' Right-aligns the panel against the column's left edge: Left = 870 − panel width.
        GBAxisRotation.Top = 0 : GBAxisRotation.Left = ContainerSu.Left - GBAxisRotation.Width : GBAxisRotation.Visible = False
        GBOneStep.Top = 0 : GBOneStep.Left = 0 : GBOneStep.Visible = False
        GBAxisAbc.Top = 0 : GBAxisAbc.Left = ContainerSu.Left - GBAxisAbc.Width
        GB晶體結構.Top = GBAxisAbc.Top + GBAxisAbc.Height : GB晶體結構.Left = ContainerSu.Left - GB晶體結構.Width
        GBGeneralPosition.Top = 0 : GBGeneralPosition.Left = 0
        GBMotifType.Top = 0 : GBMotifType.Left = GBGeneralPosition.Left + GBGeneralPosition.Width
        GBGeneralPosition.Visible = False : GBMotifType.Visible = False
        GB晶體結構.Visible = False
        GBAxisAbc.Visible = True
        GBStructurePlot.Visible = False
        ' Deselects every item, then selects any item whose value equals "Lattice", so the list
        ' always starts on that entry when it exists.
        For ii = LBFunction.Items.Count - 1 To 0 Step -1
            LBFunction.SetSelected(ii, False)
            If "Lattice" = LBFunction.Items(ii) Then LBFunction.SetSelected(ii, True)
        Next ii

        ProjectionCheck4.Visible = False
        ProjectionCheck3.Visible = False
        ProjectionCheck9.Visible = False
        GBNoName.Visible = False
        GBSpaceGroup.Visible = False

        GB視角調整.Left = 0
        GB視角調整.Top = 0
        GBFunction.Visible = False

        GBStartConditionA.Visible = False
        GBGroupA.Visible = False

        ' The next four panels stack vertically, each starting at the bottom edge of the one above
        ' it.
        GBCrystalSystem.Left = 0
        GBCrystalSystem.Top = GB視角調整.Top + GB視角調整.Height

        GBPointGroup.Left = 0
        GBPointGroup.Top = GBCrystalSystem.Top + GBCrystalSystem.Height

        GBMillerIndex.Left = 0
        GBMillerIndex.Top = GBPointGroup.Top + GBPointGroup.Height

        GBSpaceGroup.Left = 0
        GBSpaceGroup.Top = GBMillerIndex.Top + GBMillerIndex.Height

        ' Each projection box is 222 wide and a + 14 = 236 high.
        Dim a As Integer = 222
        ' Uses NetPlot's size before it is resized below; the later assignment after the resize
        ' overwrites these values.
        SuDeclar.StereoNetCx = (NetPlot.Width / 2)
        SuDeclar.StereoNetCy = (NetPlot.Height / 2)

        StereoPG.Left = 0
        StereoPG.Top = 0
        StereoPG.Width = 222
        StereoPG.Height = a + 14
        ' Radius = ((222 − 22) / 2) × 0.9 = 90 px, centre (111, 118 + 7 = 125); the +7 moves the
        ' centre 7 px down.
        SuDeclar.StereoPGScale = ((StereoPG.Width - 22) / 2) * 0.9
        SuDeclar.StereoPGCx = (StereoPG.Width / 2)
        SuDeclar.StereoPGCy = (StereoPG.Height / 2) + 7
        StereoMiller.Left = 0
        StereoMiller.Top = StereoPG.Height
        StereoMiller.Width = 222
        StereoMiller.Height = a + 14
        SuDeclar.StereoMillerScale = ((StereoMiller.Width - 22) / 2) * 0.9
        SuDeclar.StereoMillerCx = (StereoMiller.Width / 2)
        SuDeclar.StereoMillerCy = (StereoMiller.Height / 2) + 7
        MillerSymOp.Left = StereoMiller.Width
        MillerSymOp.Top = StereoPG.Height
        MillerSymOp.Width = 222
        MillerSymOp.Height = a + 14
        SuDeclar.MillerSymOpScale = ((MillerSymOp.Width - 22) / 2) * 0.9
        SuDeclar.MillerSymOpCx = (MillerSymOp.Width / 2)
        SuDeclar.MillerSymOpCy = (MillerSymOp.Height / 2) + 7

        StereoPolyhedron.Left = 0
        StereoPolyhedron.Top = 0
        StereoPolyhedron.Width = 222
        StereoPolyhedron.Height = a + 14
        ' Divides by 8 instead of 2: (200 / 8) × 0.9 = 22.5. ScaleTemp keeps this base value
        ' beside the working Scale.
        SuDeclar.StereoPolyhedronScaleTemp = ((StereoPolyhedron.Width - 22) / 8) * 0.9
        SuDeclar.StereoPolyhedronScale = SuDeclar.StereoPolyhedronScaleTemp
        SuDeclar.StereoPolyhedronCx = (StereoPolyhedron.Width / 2)
        SuDeclar.StereoPolyhedronCy = (StereoPolyhedron.Height / 2) + 7
        ' Puts the mode control flush with the top-right corner of the polyhedron box, with the
        ' face scroll bar directly under it.
        PlotPolyhedronMode.Left = StereoPolyhedron.Left + StereoPolyhedron.Width - PlotPolyhedronMode.Width
        PlotPolyhedronMode.Top = StereoPolyhedron.Top
        HScrollPlotFace.Left = PlotPolyhedronMode.Left
        HScrollPlotFace.Top = PlotPolyhedronMode.Top + PlotPolyhedronMode.Height

        NetPlotMake.Left = 0
        NetPlotMake.Top = 0
        NetPlotMake.Width = 222
        NetPlotMake.Height = a + 14
        SuDeclar.FlatpicMakeScale = ((NetPlotMake.Width - 22) / 2) * 0.9
        SuDeclar.FlatpicMakeCx = (NetPlotMake.Width / 2)
        SuDeclar.FlatpicMakeCy = (NetPlotMake.Height / 2) + 7
        NetPlot.Left = 0
        NetPlot.Top = 0
        ' NetPlot is 236 × 3 = 708 high and 870 wide, so its centre below is (435, 354).
        NetPlot.Height = (a + 14) * 3
        NetPlot.Width = ContainerSu.Left
        SuDeclar.StereoNetCx = (NetPlot.Width / 2)
        SuDeclar.StereoNetCy = (NetPlot.Height / 2)
        NetPlot.BackColor = Color.FromArgb(255, 255, 255, 255)
        ' The net panel's visibility follows the PlotMode2 radio button.
        If PlotMode2.Checked = True Then GBNet.Visible = True Else GBNet.Visible = False
        GBNet.Left = StereoPolyhedron.Width
        GBNet.Top = 0
        ' Each projection box is shown only when its check box is ticked; MillerSymOp and
        ' NetPlotMake both follow ProjectionCheck9.
        If ProjectionCheck0.Checked = True Then
            StereoPG.Visible = True
        Else
            StereoPG.Visible = False
        End If
        If ProjectionCheck1.Checked = True Then
            StereoMiller.Visible = True
        Else
            StereoMiller.Visible = False
        End If
        If ProjectionCheck9.Checked = True Then
            MillerSymOp.Visible = True
        Else
            MillerSymOp.Visible = False
        End If
        If ProjectionCheck9.Checked = True Then
            NetPlotMake.Visible = True
        Else
            NetPlotMake.Visible = False
        End If
        If ProjectionCheck2.Checked = True Then
            StereoPolyhedron.Visible = True
            PlotPolyhedronMode.Visible = True
            HScrollPlotFace.Visible = True
        Else
            StereoPolyhedron.Visible = False
            PlotPolyhedronMode.Visible = False
            HScrollPlotFace.Visible = False
        End If
        ' The test group sits to the right of NetPlotMake at x = 222, using width 222 and scale 90
        ' as its base unit.
        GroupTest.Left = NetPlotMake.Width
        SuDeclar.pTestWidth = NetPlotMake.Width
        SuDeclar.pTestScale = SuDeclar.FlatpicMakeScale
        WWpTestFrame(SuDeclar.pTestWidth)
        GroupTest.Visible = False
        SmallFig.Visible = False
        SmallFigF.Visible = False
    End Sub
    Private Sub All控制盤初始設定原始設定()
        ' The column and the panels below are placed in the designer's pixels (6×12 font); where the font measures larger (Mono) they were scaled up (the column past 154×740), so scale them back.
        ' GBStructurePlot keeps its scale, or its taller labels would cover its scroll bars; it is placed under GB晶體結構.
        For Each c As Control In Me.Controls
            ' For example, if the font measures 7×14, each control is scaled by 6/7 horizontally
            ' and 12/14 vertically. Scaling a control also scales its children. The scaling runs
            ' first so the fixed pixel positions set below are not shrunk afterwards.
            If c IsNot GBStructurePlot Then c.Scale(New SizeF(6 / Me.CurrentAutoScaleDimensions.Width, 12 / Me.CurrentAutoScaleDimensions.Height))
        Next
        SuDeclar.PicOutWidth = 870
        SuDeclar.PicOutHeight = 740
        ContainerSu.Left = SuDeclar.PicOutWidth
        ContainerSu.Top = 0
        ContainerSu.Width = 154
        ContainerSu.Height = SuDeclar.PicOutHeight
        Me.Width = ContainerSu.Width + SuDeclar.PicOutWidth + 17
        Me.Height = SuDeclar.PicOutHeight

        GBAxisRotation.Top = 0 : GBAxisRotation.Left = ContainerSu.Left - GBAxisRotation.Width : GBAxisRotation.Visible = False
        GBOneStep.Top = 0 : GBOneStep.Left = 0 : GBOneStep.Visible = False
        GBAxisAbc.Top = 0 : GBAxisAbc.Left = ContainerSu.Left - GBAxisAbc.Width
        GB晶體結構.Top = GBAxisAbc.Top + GBAxisAbc.Height : GB晶體結構.Left = ContainerSu.Left - GB晶體結構.Width
        ' Stacked under GB晶體結構 and right-aligned to the column edge, as the existing comment
        ' requires.
        GBStructurePlot.Top = GB晶體結構.Top + GB晶體結構.Height : GBStructurePlot.Left = ContainerSu.Left - GBStructurePlot.Width
        GBGeneralPosition.Top = 0 : GBGeneralPosition.Left = 0
        GBMotifType.Top = 0 : GBMotifType.Left = GBGeneralPosition.Left + GBGeneralPosition.Width
        GBGeneralPosition.Visible = False : GBMotifType.Visible = False
        GB晶體結構.Visible = False
        GBAxisAbc.Visible = True
        GBStructurePlot.Visible = False
        For ii = LBFunction.Items.Count - 1 To 0 Step -1
            LBFunction.SetSelected(ii, False)
            If "Lattice" = LBFunction.Items(ii) Then LBFunction.SetSelected(ii, True)
        Next ii

        ' Left-column order from top to bottom: PlotMode, 視角調整, Function, StartConditionA,
        ' ProjectionA, GroupA, CrystalSystem, PointGroup, MillerIndex, SpaceGroup. To insert a
        ' panel, also repoint the Top of the panel that follows it.
        GBPlotMode.Left = 0 : GBPlotMode.Top = 0
        GB視角調整.Left = 0 : GB視角調整.Top = GBPlotMode.Top + GBPlotMode.Height
        GBFunction.Left = 0 : GBFunction.Top = GB視角調整.Top + GB視角調整.Height
        GBStartConditionA.Left = 0 : GBStartConditionA.Top = GBFunction.Top + GBFunction.Height
        GBProjectionA.Left = 0 : GBProjectionA.Top = GBStartConditionA.Top + GBStartConditionA.Height
        GBGroupA.Left = 0 : GBGroupA.Top = GBProjectionA.Top + GBProjectionA.Height
        GBCrystalSystem.Left = 0 : GBCrystalSystem.Top = GBGroupA.Top + GBGroupA.Height
        GBPointGroup.Left = 0 : GBPointGroup.Top = GBCrystalSystem.Top + GBCrystalSystem.Height
        GBMillerIndex.Left = 0 : GBMillerIndex.Top = GBPointGroup.Top + GBPointGroup.Height
        GBSpaceGroup.Left = 0 : GBSpaceGroup.Top = GBMillerIndex.Top + GBMillerIndex.Height
        ' When False, GBNoName follows SpaceGroup and the scale row goes under GBNoName. When
        ' True, the scale row moves up under SpaceGroup, GBNoName is hidden and net plotting is
        ' forced on.
        If SuDeclar.OffTempForStudent = False Then
            GBNoName.Left = 0 : GBNoName.Top = GBSpaceGroup.Top + GBSpaceGroup.Height
            Lscale.Left = 0 : Lscale.Top = GBNoName.Top + GBNoName.Height
            ' The scroll bar sits on the same row as its label, starting where the label ends.
            HScrollScale.Left = Lscale.Width : HScrollScale.Top = GBNoName.Top + GBNoName.Height
        Else
            Lscale.Left = 0 : Lscale.Top = GBSpaceGroup.Top + GBSpaceGroup.Height
            HScrollScale.Left = Lscale.Width : HScrollScale.Top = GBSpaceGroup.Top + GBSpaceGroup.Height
            GBNoName.Visible = False
            ' Setting Checked can raise that radio button's change handlers before layout
            ' finishes.
            PlotMode2.Checked = True
            GBNet.Visible = True
        End If

        Dim a As Integer = 222
        SuDeclar.StereoNetCx = (NetPlot.Width / 2)
        SuDeclar.StereoNetCy = (NetPlot.Height / 2)

        StereoPG.Left = 0
        StereoPG.Top = 0
        StereoPG.Width = 222
        StereoPG.Height = a + 14
        SuDeclar.StereoPGScale = ((StereoPG.Width - 22) / 2) * 0.9
        SuDeclar.StereoPGCx = (StereoPG.Width / 2)
        SuDeclar.StereoPGCy = (StereoPG.Height / 2) + 7
        StereoMiller.Left = 0
        StereoMiller.Top = StereoPG.Height
        StereoMiller.Width = 222
        StereoMiller.Height = a + 14
        SuDeclar.StereoMillerScale = ((StereoMiller.Width - 22) / 2) * 0.9
        SuDeclar.StereoMillerCx = (StereoMiller.Width / 2)
        SuDeclar.StereoMillerCy = (StereoMiller.Height / 2) + 7
        MillerSymOp.Left = StereoMiller.Width
        MillerSymOp.Top = StereoPG.Height
        MillerSymOp.Width = 222
        MillerSymOp.Height = a + 14
        SuDeclar.MillerSymOpScale = ((MillerSymOp.Width - 22) / 2) * 0.9
        SuDeclar.MillerSymOpCx = (MillerSymOp.Width / 2)
        SuDeclar.MillerSymOpCy = (MillerSymOp.Height / 2) + 7

        StereoPolyhedron.Left = 0
        ' Unlike the compact layout, the polyhedron box here sits below StereoMiller, at y = 236 +
        ' 236 = 472.
        StereoPolyhedron.Top = StereoMiller.Top + StereoMiller.Height
        StereoPolyhedron.Width = 222
        StereoPolyhedron.Height = a + 14
        SuDeclar.StereoPolyhedronScaleTemp = ((StereoPolyhedron.Width - 22) / 8) * 0.9
        SuDeclar.StereoPolyhedronScale = SuDeclar.StereoPolyhedronScaleTemp
        SuDeclar.StereoPolyhedronCx = (StereoPolyhedron.Width / 2)
        SuDeclar.StereoPolyhedronCy = (StereoPolyhedron.Height / 2) + 7
        PlotPolyhedronMode.Left = StereoPolyhedron.Left + StereoPolyhedron.Width - PlotPolyhedronMode.Width
        ' Matches the polyhedron box's top so the mode control stays in its top-right corner.
        PlotPolyhedronMode.Top = StereoMiller.Top + StereoMiller.Height
        HScrollPlotFace.Left = PlotPolyhedronMode.Left
        HScrollPlotFace.Top = PlotPolyhedronMode.Top + PlotPolyhedronMode.Height

        NetPlotMake.Left = 0
        NetPlotMake.Top = 0
        NetPlotMake.Width = 222
        NetPlotMake.Height = a + 14
        SuDeclar.FlatpicMakeScale = ((NetPlotMake.Width - 22) / 2) * 0.9
        SuDeclar.FlatpicMakeCx = (NetPlotMake.Width / 2)
        SuDeclar.FlatpicMakeCy = (NetPlotMake.Height / 2) + 7
        NetPlot.Left = 0
        NetPlot.Top = 0
        NetPlot.Height = (a + 14) * 3
        NetPlot.Width = ContainerSu.Left
        SuDeclar.StereoNetCx = (NetPlot.Width / 2)
        SuDeclar.StereoNetCy = (NetPlot.Height / 2)
        NetPlot.BackColor = Color.FromArgb(255, 255, 255, 255)
        If PlotMode2.Checked = True Then GBNet.Visible = True Else GBNet.Visible = False
        GBNet.Left = StereoPolyhedron.Width
        GBNet.Top = 0
        If ProjectionCheck0.Checked = True Then
            StereoPG.Visible = True
        Else
            StereoPG.Visible = False
        End If
        If ProjectionCheck1.Checked = True Then
            StereoMiller.Visible = True
        Else
            StereoMiller.Visible = False
        End If
        If ProjectionCheck9.Checked = True Then
            MillerSymOp.Visible = True
        Else
            MillerSymOp.Visible = False
        End If
        If ProjectionCheck9.Checked = True Then
            NetPlotMake.Visible = True
        Else
            NetPlotMake.Visible = False
        End If
        If ProjectionCheck2.Checked = True Then
            StereoPolyhedron.Visible = True
            PlotPolyhedronMode.Visible = True
            HScrollPlotFace.Visible = True
        Else
            StereoPolyhedron.Visible = False
            PlotPolyhedronMode.Visible = False
            HScrollPlotFace.Visible = False
        End If
        GroupTest.Left = NetPlotMake.Width
        SuDeclar.pTestWidth = NetPlotMake.Width
        SuDeclar.pTestScale = SuDeclar.FlatpicMakeScale
        WWpTestFrame(SuDeclar.pTestWidth)
        ' Aligns the test frame with NetPlotMake's top; SmallFig goes under it and SmallFigF to
        ' the right of SmallFig.
        GroupTest.Top = NetPlotMake.Top
        SmallFig.Left = GroupTest.Left : SmallFig.Top = GroupTest.Top + GroupTest.Height
        SmallFigF.Left = SmallFig.Left + SmallFig.Width : SmallFigF.Top = SmallFig.Top
        GroupTest.Visible = False
        SmallFig.Visible = False
        SmallFigF.Visible = False
    End Sub
    ''' <summary>
    ''' Sizes the test picture and its group from a unit width: a 3×2 grid when pTestS for the
    ''' current question is 0, otherwise a 5×1 strip, with a 2 px margin on each side and a 70 px
    ''' header. With width 222, the grid gives Ptest 666×444 and GroupTest 670×516, while the strip
    ''' gives Ptest 1110×222 and GroupTest 1114×294. VTest題號.Value must be a valid first index of
    ''' pTestS.
    ''' </summary>
    Private Sub WWpTestFrame(ByVal Width As Single)
        If SuDeclar.pTestS(VTest題號.Value, 0) = 0 Then
            Ptest.Top = 70
            GroupTest.Width = Width * 3 + 2 * 2
            GroupTest.Height = Width * 2 + Ptest.Top + 2
            Ptest.Left = 2 : Ptest.Width = Width * 3 : Ptest.Height = Width * 2
        Else
            Ptest.Top = 70
            GroupTest.Width = Width * 5 + 2 * 2
            GroupTest.Height = Width + Ptest.Top + 2
            Ptest.Left = 2 : Ptest.Width = Width * 5 : Ptest.Height = Width
        End If
    End Sub
    ''' <summary>
    ''' Double-click toggles NotesChange only while note display is on (YNDisplayNotes = 1);
    ''' otherwise it does nothing.
    ''' </summary>
    Private Sub Form1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        If SuDeclar.YNDisplayNotes = 1 Then
            If SuDeclar.NotesChange = True Then
                SuDeclar.NotesChange = False
            Else
                SuDeclar.NotesChange = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Activated fires every time the form regains focus, so these flags are reset and the three
    ''' projections redrawn on each activation. The flags are set before the draw calls run.
    ''' </summary>
    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        SuDeclar.YNPlotMotif = True
        SuDeclar.SymOpDataStoreYN = False
        SuDeclar.SymOpMirrorSortYN = False
        DrawStereoPG()
        DrawStereoMI()
        DrawMillerSymOp()
        ALLInstall1()
    End Sub
    Private Sub AllInitialConstants()
        Me.Text = "  晶形與平面展開   selvofen   lorbetec    "
        ' Factor that converts degrees to radians: multiply an angle in degrees by π/180.
        SuDeclar.Deg2pi = Math.PI / 180
        SuSubFun.InitialSinCos()
        SuDeclar.rotationtheda = 5
        SuDeclar.iWidthL = 2
        SuDeclar.iWidthH = 3
        SuDeclar.Arrowd1 = 0.24 : SuDeclar.Arrowd2 = 0.64 : SuDeclar.Arrowlength = 0.3
        SuDeclar.MaxPoints = 5000
        SuDeclar.Suindex.FlatPlotPatternTest = 0
        SuDeclar.OffTempForStudent = False

        ' When True, ticks three projection boxes and replaces the function list with four
        ' entries. "Lattice" is among them, so the layout's selection loop still finds it.
        If SuDeclar.OffTempForStudent = True Then
            ProjectionCheck0.Checked = True
            ProjectionCheck1.Checked = True
            ProjectionCheck2.Checked = True
            LBFunction.Items.Clear()
            LBFunction.Items.Add("Rotation Axis")
            LBFunction.Items.Add("Coord. Information")
            LBFunction.Items.Add("Symmetry Operation")
            LBFunction.Items.Add("Lattice")
        End If
        SuDeclar.YN連續模擬No = 1
    End Sub

    ''' <summary>
    ''' Builds the lookup tables first, then assigns the shared model state, and calls the plot and
    ''' list routines last, after every field above is set.
    ''' </summary>
    Public Sub AllInitialSetUp()
        SuDeclar.pTest已有題數 = 1
        SuDeclar.pTest題數最多 = 99
        SuDeclar.單斜晶系bc = "c"
        SuMakeStep.Find2DGPini()
        SuMakeStep.InitialXYZ()
        SuMakeStep.Name230()
        FindGPNumIni()
        SuMakeStep.MakeAlternativeStepCommand()
        SuMakeStep.InitialPositionOtherType()
        SuDeclar.CubicScale = 0.45
        SuDeclar.YNplotReciprocal = 0
        SuDeclar.YN晶體結構 = 0
        SuDeclar.YNplotFace = 1
        SuDeclar.NoOfFace = 0
        SuDeclar.IdPlotFace1 = 2 : SuDeclar.IdPlotFace2 = 1 : SuDeclar.IdPlotFace3 = 1
        SoFindNum2SValue()
        ' Both layout routines later set this width to 154, so the width the column ends up with
        ' depends on which runs last.
        ContainerSu.Width = 2415
        SuDeclar.單斜晶系bc = "c"
        SuDeclar.ColorXYZIndex = "Z"
        SuDeclar.MotifSelectId = "Ball-xyz-C"
        SuDeclar.PlotBL = 0
        SuMakeStep.NameOfFormG()
        SuDeclar.點線面體 = 0
        SuDeclar.BLselect = "立方晶"
        ' Ra, Rb and Rc start as the identity: rows (1,0,0), (0,1,0) and (0,0,1).
        SuDeclar.Ra1 = 1 : SuDeclar.Ra2 = 0 : SuDeclar.Ra3 = 0
        SuDeclar.Rb1 = 0 : SuDeclar.Rb2 = 1 : SuDeclar.Rb3 = 0
        SuDeclar.Rc1 = 0 : SuDeclar.Rc2 = 0 : SuDeclar.Rc3 = 1
        SuDeclar.SYM1 = 0.2
        SuDeclar.YN連續模擬 = 0
        SuDeclar.rotationtheda = 5
        SuDeclar.IPlot = 1
        SuDeclar.axisLength = 5
        origincoordinate(0)
        ListBLattice()
        AllPlot()
        ListT3()
        MotifSelectSu()
        晶體結構SelectSu()
    End Sub


    ''' <summary>
    ''' Copies Nosu vertices from 1-based xx/yy into 0-based ppF, scaled by PlotScale. Y is negated
    ''' because screen y grows downward. For example, Nosu = 4 fills ppF(0..3) from xx(1..4). Fewer
    ''' than 2 points draws nothing. The fill uses whatever Brushset currently holds.
    ''' </summary>
    Public Sub PlotFillPolygon(ByVal Nosu As Single)
        Dim l As Integer
        If Nosu < 2 Then Exit Sub '單一點不填色
        ReDim SuDeclar.ppF(Nosu - 1)
        For l = 1 To Nosu
            SuDeclar.ppF(l - 1).X = SuDeclar.xx(l) * PlotScale
            SuDeclar.ppF(l - 1).Y = -SuDeclar.yy(l) * PlotScale
        Next l
        SuDeclar.myBuffer.Graphics.FillPolygon(SuDeclar.Brushset, SuDeclar.ppF)
    End Sub
    ''' <summary>
    ''' Replaces the shared brush before the point-count check, so even a call with fewer than 2
    ''' points changes the colour later calls use. The old brush is disposed first. Color.FromArgb
    ''' needs each value in 0–255, or it throws.
    ''' </summary>
    Public Sub PlotFillPolygon(ByVal Nosu As Single, ByVal A As Single, ByVal RR As Single, ByVal GG As Single, ByVal BB As Single)
        Dim l As Integer
        If SuDeclar.Brushset IsNot Nothing Then SuDeclar.Brushset.Dispose()
        SuDeclar.Brushset = New SolidBrush(Color.FromArgb(A, RR, GG, BB))
        If Nosu < 2 Then Exit Sub '單一點不填色
        ReDim SuDeclar.ppF(Nosu - 1)
        For l = 1 To Nosu
            SuDeclar.ppF(l - 1).X = SuDeclar.xx(l) * PlotScale
            SuDeclar.ppF(l - 1).Y = -SuDeclar.yy(l) * PlotScale
        Next l
        SuDeclar.myBuffer.Graphics.FillPolygon(SuDeclar.Brushset, SuDeclar.ppF)
    End Sub
    ''' <summary>
    ''' Returns at once unless MillerSelect is "None", leaving the shared brush and pen unchanged.
    ''' Points map into the StereoPG box without negating y: xx = 1, yy = 0.5 gives (111 + 90, 125 +
    ''' 45) = (201, 170). Fill = 1 paints the polygon in the box's background colour and then
    ''' outlines it in the given colour. Any other Fill value gives a solid fill.
    ''' </summary>
    Public Sub PlotFillPolygonPG(ByVal Fill As Integer, ByVal Nosu As Single, ByVal RR As Integer, ByVal GG As Integer, ByVal BB As Integer)
        Dim l As Integer
        If SuDeclar.MillerSelect <> "None" Then Exit Sub
        If SuDeclar.Brushset IsNot Nothing Then SuDeclar.Brushset.Dispose()
        SuDeclar.Brushset = New SolidBrush(Color.FromArgb(255, RR, GG, BB))
        If SuDeclar.penSet IsNot Nothing Then SuDeclar.penSet.Dispose()
        SuDeclar.penSet = New Pen(Color.FromArgb(255, RR, GG, BB), 1)
        If Nosu < 2 Then Exit Sub '單一點不填色
        ReDim SuDeclar.ppF(Nosu - 1)
        For l = 1 To Nosu
            SuDeclar.ppF(l - 1).X = SuDeclar.StereoPGCx + SuDeclar.xx(l) * SuDeclar.StereoPGScale
            SuDeclar.ppF(l - 1).Y = SuDeclar.StereoPGCy + SuDeclar.yy(l) * SuDeclar.StereoPGScale
        Next l
        If Fill <> 1 Then
            SuDeclar.myBufferPG.Graphics.FillPolygon(SuDeclar.Brushset, SuDeclar.ppF)
        End If
        If Fill = 1 Then
            SuDeclar.Brushset.Dispose()
            SuDeclar.Brushset = New SolidBrush(Me.StereoPG.BackColor)
            SuDeclar.myBufferPG.Graphics.FillPolygon(SuDeclar.Brushset, SuDeclar.ppF)
            SuDeclar.myBufferPG.Graphics.DrawPolygon(SuDeclar.penSet, SuDeclar.ppF)
        End If
    End Sub

End Class
