' Lets the user drag panels around the form and choose between plane-group mode (Op群0) and
' space-group mode. It also turns a lattice picked in ListBL into default cell parameters, a
' point-group list and a fresh stereographic drawing. Picking a lattice goes through ListBLSU,
' which translates the English list text into the BLselect key. CSParameter and ListPG then both
' match on that key, so they must run after the translation. Switching mode sets 空間點平面群 to 3 or 1
' and refills ListBL, and ListPG reads that value later to choose between the 2D and 3D
' point-group tables.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Drawing
Imports System

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Graphics handed to AllocateBuffer together with StereoPG and myBufferPG each time a lattice
    ''' is selected while ProjectionCheck0 is on.
    ''' </summary>
    Private myTargetPG As Graphics

    ''' <summary>
    ''' One drag handler serves every listed control, and the sender checks pick the one to move.
    ''' The new location is the cursor in form client coordinates minus MovePoint: a cursor at
    ''' (300,200) with MovePoint (20,10) puts the control's top-left corner at (280,190).
    ''' </summary>
    Private Sub GBOneStep_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GBOneStep.MouseMove, GBAxisRotation.MouseMove, GBGeneralPosition.MouseMove, GB晶體結構.MouseMove, GBMotifType.MouseMove, GBAxisAbc.MouseMove, GBStructurePlot.MouseMove, StereoPG.MouseMove, StereoMiller.MouseMove, StereoPolyhedron.MouseMove, NetPlotMake.MouseMove, GroupTest.MouseMove, SmallFig.MouseMove, SmallFigF.MouseMove, MillerSymOp.MouseMove
        ' Moving the mouse with no button or another button pressed returns here, so neither a
        ' move nor MeUpdate happens.
        If e.Button <> MouseButtons.Left Then
            Exit Sub
        End If
        If sender.Equals(SmallFigF) Then SmallFigF.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        If sender.Equals(SmallFig) Then SmallFig.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        If sender.Equals(GBOneStep) Then GBOneStep.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        If sender.Equals(GBAxisRotation) Then GBAxisRotation.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        If sender.Equals(GBStructurePlot) Then GBStructurePlot.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        If sender.Equals(GBAxisAbc) Then GBAxisAbc.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        If sender.Equals(GB晶體結構) Then GB晶體結構.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        If sender.Equals(GBGeneralPosition) Then GBGeneralPosition.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        If sender.Equals(GBMotifType) Then GBMotifType.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        ' StereoPolyhedron carries two companion controls. PlotPolyhedronMode is pinned to its
        ' top-right corner and HScrollPlotFace sits directly below that. With Left 100, Width 300
        ' and a mode control 80 wide, the mode control lands at Left 320.
        If sender.Equals(StereoPolyhedron) Then
            StereoPolyhedron.Location = Me.PointToClient(Control.MousePosition) - MovePoint
            PlotPolyhedronMode.Left = StereoPolyhedron.Left + StereoPolyhedron.Width - PlotPolyhedronMode.Width
            PlotPolyhedronMode.Top = StereoPolyhedron.Top
            HScrollPlotFace.Left = PlotPolyhedronMode.Left
            HScrollPlotFace.Top = PlotPolyhedronMode.Top + PlotPolyhedronMode.Height
        End If
        If sender.Equals(StereoPG) Then StereoPG.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        If sender.Equals(NetPlotMake) Then NetPlotMake.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        If sender.Equals(GroupTest) Then GroupTest.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        If sender.Equals(StereoMiller) Then StereoMiller.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        If sender.Equals(MillerSymOp) Then MillerSymOp.Location = Me.PointToClient(Control.MousePosition) - MovePoint
        ' Runs after every left-button move, once the sender's location has been updated.
        MeUpdate()
    End Sub

    ''' <summary>
    ''' Mode switch shared by both radio buttons. Cell lengths, angles, the rrrr fields and the
    ''' result lists are emptied first so values from the other dimension do not survive into the
    ''' new mode.
    ''' </summary>
    Private Sub Op群0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Op群0.CheckedChanged, Op群1.CheckedChanged
        AngleABC0.Text = "" : AngleABC1.Text = "" : AngleABC2.Text = ""
        LengthABC0.Text = "" : LengthABC1.Text = "" : LengthABC2.Text = ""
        rrrr0.Text = "" : rrrr1.Text = "" : rrrr2.Text = "" : rrrr3.Text = "" : rrrr4.Text = ""
        rrrr5.Text = "" : rrrr6.Text = "" : rrrr7.Text = "" : rrrr8.Text = ""
        List點群.Items.Clear() : List米勒指數.Items.Clear() : List空間群.Items.Clear()
        ListBL.Items.Clear()
        ' Refills ListBL with the lattice names of the newly active mode.
        ListBLattice()
        ' In plane mode 空間點平面群 = 3 makes ListPG use the 2D tables. Projection checks 1, 2 and 5
        ' are cleared, 1 and 2 are locked, and OpPPC2 is forced while OpPPC0 is locked. The Else
        ' branch reverses these restrictions and selects OpPPC0.
        If Op群0.Checked = True Then
            空間點平面群 = 3 : 點線面體 = 2
            If ProjectionCheck1.Checked = True Then ProjectionCheck1.Checked = False
            If ProjectionCheck2.Checked = True Then ProjectionCheck2.Checked = False
            If ProjectionCheck5.Checked = True Then ProjectionCheck5.Checked = False
            ProjectionCheck1.Enabled = False : ProjectionCheck2.Enabled = False
            OpPPC2.Checked = True : OpPPC0.Enabled = False
        Else
            空間點平面群 = 1 : 點線面體 = 0
            ProjectionCheck1.Enabled = True : ProjectionCheck2.Enabled = True
            OpPPC0.Checked = True : OpPPC0.Enabled = True
        End If
        ' Redraws with the new mode after all lists and fields are reset.
        AllPlot()
    End Sub
    ''' <summary>
    ''' The item texts added here are compared verbatim in ListBLSU, so renaming an item also means
    ''' changing the matching test there.
    ''' </summary>
    Private Sub ListBLattice()
        ListBL.Items.Clear()
        If Op群0.Checked = True Then
            ListBL.Items.Add("Oblique")
            ListBL.Items.Add("Rectangular")
            ListBL.Items.Add("Square")
            ListBL.Items.Add("Hexagonal")
        Else
            ListBL.Items.Add("Triclinic")
            ListBL.Items.Add("Monoclinic")
            ListBL.Items.Add("Orthorhomic")
            ListBL.Items.Add("Tetragonal")
            ListBL.Items.Add("Trigonal")
            ListBL.Items.Add("Hexagonal")
            ListBL.Items.Add("Cubic")
        End If
    End Sub
    ''' <summary>
    ''' Resets the group, Miller and point-group selections, reads the chosen lattice and translates
    ''' it to the internal key. It then rebuilds the point-group list, cell parameters and lattice
    ''' before redrawing the projections.
    ''' </summary>
    Private Sub ListBLSU()
        YNPlotErase = True : SgNo = -1 : MillerSelect = "None" : PGselectDetail = ""
        ' Takes the first selected index and stops. If nothing is selected, BLselect keeps its
        ' previous value and the rest of the method still runs with it.
        For i = 0 To ListBL.Items.Count - 1
            If ListBL.GetSelected(i) Then
                BLselect = Trim(ListBL.SelectedItem) : BLPIFC = "P" : Exit For
            End If
        Next
        YN晶體結構 = 0
        ' The box caption gets the English name before BLselect is overwritten by the translated
        ' key.
        GBAxisAbc.Text = BLselect
        If BLselect = "Oblique" Then BLselect = "平行四邊形"
        If BLselect = "Rectangular" Then BLselect = "長方形"
        If BLselect = "Square" Then BLselect = "正方形"
        ' "Hexagonal" appears in both lattice lists, so the current mode decides which key it
        ' becomes; CSParameter and ListPG treat the two keys differently.
        If BLselect = "Hexagonal" Then
            If Op群0.Checked = True Then
                BLselect = "六邊形"
            Else
                BLselect = "六方晶"
            End If
        End If

        If BLselect = "Triclinic" Then BLselect = "三斜晶"
        If BLselect = "Monoclinic" Then BLselect = "單斜晶"
        If BLselect = "Orthorhomic" Then BLselect = "斜方晶"
        If BLselect = "Tetragonal" Then BLselect = "正方晶"
        ' "Trigonal" becomes 菱形晶, which CSParameter gives equal a and c and ListPG gives the
        ' 3-fold point groups.
        If BLselect = "Trigonal" Then BLselect = "菱形晶"
        If BLselect = "Cubic" Then BLselect = "立方晶"
        List空間群.Items.Clear()
        ' Clears the space-group list and resets IchoiceSu and NoFp for the new lattice.
        IchoiceSu = 3 : NoFp = 0
        PGselect = "None"
        MillerSelect = "None"
        List米勒指數.Items.Clear()
        ' Disables the one-step entry and sets YN單步操作 back to 1, so a new lattice starts outside
        ' stepwise operation.
        OneStepSu.Text = "" : OneStepSu.Enabled = False : YN單步操作 = 1
        ' Must come after the translation above, because ListPG matches only the translated keys.
        ListPG()
        PlotBL = 1
        ' Sets the default cell lengths and angles, then builds the lattice through MakeBLSU.
        CSParameter()
        ColorChange = 0
        ColorXYZIndex = BLselect
        ' YNPlotErase was set True at the start of the method and is cleared only here, just
        ' before the net and stereo drawings are redone.
        YNPlotErase = False
        NetPlotClear()
        DrawStereoMI()
        DrawMillerSymOp()
        ' The point-group stereogram is drawn only when ProjectionCheck0 is on. A new buffer is
        ' allocated for StereoPG, cleared to opaque white, and given the projection lines and a
        ' "PointGroup" label before being shown.
        If ProjectionCheck0.Checked = True Then
            StereoPG.Visible = True
            currentContextPG = BufferedGraphicsManager.Current
            AllocateBuffer(currentContextPG, StereoPG, myBufferPG, myTargetPG)
            myBufferPG.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            myBufferPG.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
            myBufferPG.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))
            PlotStereoPGLine()
            PlotStringScalePG("Consolas", "PointGroup", 12, 2, 2, 1, 255, 0, 0, 0)
            myBufferPG.Render()
            ' Renders the buffer a second time onto a Graphics created for StereoPG; Using
            ' disposes that Graphics afterwards.
            Using gPG As Graphics = StereoPG.CreateGraphics
                myBufferPG.Render(gPG)
            End Using
            StereoPG.Update()
        End If
    End Sub
    Private Sub ListBL_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBL.SelectedIndexChanged
        ListBLSU()
    End Sub
    ''' <summary>
    ''' Chooses relative cell lengths and angles per lattice key. Fields that a case does not assign
    ''' keep whatever values they already held.
    ''' </summary>
    Private Sub CSParameter()
        Select Case BLselect
            Case "平行四邊形"
                cspA = 0.8 : cspB = 1 : cspγ = 100
            Case "長方形"
                cspA = 0.8 : cspB = 1
            Case "正方形"
                cspA = 1
            Case "六邊形"
                cspA = 1
            Case "三斜晶"
                cspA = 0.8 : cspB = 1 : cspC = 0.7 : cspα = 75 : cspβ = 80 : cspγ = 100
            Case "單斜晶"
                ' 單斜晶系bc picks the setting. With "c", γ becomes 100 and c is the shortest length;
                ' otherwise β becomes 100 and b is the shortest.
                If 單斜晶系bc = "c" Then
                    cspA = 0.8 : cspB = 1 : cspC = 0.6
                    cspγ = 100
                Else
                    cspA = 1 : cspB = 0.6 : cspC = 0.8
                    cspβ = 100
                End If
            Case "斜方晶"
                cspA = 1 : cspB = 1.2 : cspC = 1.1
            Case "立方晶"
                cspA = 1
            Case "正方晶"
                cspA = 1 : cspC = 0.8
            Case "六方晶", "三角晶"
                cspA = 1 : cspC = 0.8
            Case "菱形晶"
                cspA = 1 : cspC = 1
        End Select
        ' Scales all three lengths by 4 before MakeBLSU uses them; for example, 斜方晶 ends with a =
        ' 4, b = 4.8 and c = 4.4.
        cspA = cspA * 4 : cspB = cspB * 4 : cspC = cspC * 4
        MakeBLSU()
    End Sub
    ''' <summary>
    ''' Appends ten axis positions without clearing the list first, so a second call duplicates
    ''' every entry.
    ''' </summary>
    Private Sub ListT3()
        ListT3axis.Items.Add("x   y   z")
        ListT3axis.Items.Add("0   0   z")
        ListT3axis.Items.Add("1/2 1/2 z")
        ListT3axis.Items.Add("0   1/2 z")
        ListT3axis.Items.Add("0   0   1")
        ListT3axis.Items.Add("1   0   0")
        ListT3axis.Items.Add("0   1   0")
        ListT3axis.Items.Add("1/2 1/2 1/2")
        ListT3axis.Items.Add("0   1/2 1/2")
        ListT3axis.Items.Add("1/3 1/3 z")
    End Sub
    ''' <summary>
    ''' Clears and refills the space-group list with seventeen plane-group symbols, each padded and
    ''' followed by its lattice name.
    ''' </summary>
    Private Sub List平面群()
        List空間群.Items.Clear()
        List空間群.Items.Add("P1        Parallelogram")
        List空間群.Items.Add("P2        Parallelogram")
        List空間群.Items.Add("P3        Trigonal")
        List空間群.Items.Add("P4        Square")
        List空間群.Items.Add("P6        Hexagonal")
        List空間群.Items.Add("Pm        Rectangular")
        List空間群.Items.Add("P2mm      Rectangular")
        List空間群.Items.Add("Cm        Centered")
        List空間群.Items.Add("C2mm      Centered")
        List空間群.Items.Add("P3m1      Trigonal")
        List空間群.Items.Add("P31m      Trigonal")
        List空間群.Items.Add("P6mm      Hexagonal")
        List空間群.Items.Add("P4mm      Square")
        List空間群.Items.Add("P2mg      Rectangular")
        List空間群.Items.Add("P2gg      Rectangular")
        List空間群.Items.Add("Pg        Rectangular")
        List空間群.Items.Add("p4gm      Square")
    End Sub
    ''' <summary>
    ''' A value of 3 in 空間點平面群 selects the 2D table keyed by the plane-lattice names; any other
    ''' value selects the 3D table. A BLselect that matches no case, such as the initial
    ''' "None"-style state or a 3D key in 2D mode, leaves the list empty.
    ''' </summary>
    Private Sub ListPG()
        List點群.Items.Clear()
        If 空間點平面群 = 3 Then
            Select Case BLselect
                Case "正方形"
                    List點群.Items.Add("4")
                    List點群.Items.Add("4mm")
                Case "六邊形"
                    List點群.Items.Add("3")
                    List點群.Items.Add("3m")
                    List點群.Items.Add("6")
                    List點群.Items.Add("6mm")
                Case "長方形"
                    List點群.Items.Add("m")
                    List點群.Items.Add("2mm")
                Case "平行四邊形"
                    List點群.Items.Add("1")
                    List點群.Items.Add("2")
            End Select
        Else
            Select Case BLselect
                Case "立方晶"
                    ' Each 3D item carries alternate notations, and its trailing spaces are part
                    ' of the item text.
                    List點群.Items.Add("233   (23)")
                    List點群.Items.Add("23*3*   =2/m3*=m3=2*3*3 ")
                    List點群.Items.Add("432         ")
                    List點群.Items.Add("4*32*   =4*3m  ")
                    List點群.Items.Add("43*2*   =m3m=4/mE2/m  ")
                Case "正方晶"
                    List點群.Items.Add("4       ")
                    List點群.Items.Add("4*    (4I)")
                    List點群.Items.Add("4/m   =4/F ")
                    List點群.Items.Add("422   ")
                    List點群.Items.Add("4m    (4mm)=4TT  ")
                    List點群.Items.Add("4*22* [4*2m,4*m2]=F2m =4m ")
                    List點群.Items.Add("422/m (4/mmm)  ")
                Case "六方晶"
                    List點群.Items.Add("6         ")
                    List點群.Items.Add("6*    (6I)=3/m ")
                    List點群.Items.Add("6/m   =6/S    ")
                    List點群.Items.Add("622     ")
                    List點群.Items.Add("6m    (6mm)=6TT    ")
                    List點群.Items.Add("6*22* [6*m2,6*2m] =S2m     ")
                    List點群.Items.Add("622/m (6/mmm)  ")
                Case "菱形晶"
                    List點群.Items.Add("3         ")
                    List點群.Items.Add("3*    (3I) =3/E    ")
                    List點群.Items.Add("322   [312,321]=32    ")
                    List點群.Items.Add("3m    [3m1,31m]=3TT=T3E  ")
                    List點群.Items.Add("3*22* [3*m1,3*1m] =E2m (E2/m)  ")
                Case "斜方晶"
                    List點群.Items.Add("222")
                    List點群.Items.Add("2m    (2mm)={2TT}   ")
                    List點群.Items.Add("222/m (mmm)  ")
                Case "單斜晶"
                    List點群.Items.Add("2         ")
                    List點群.Items.Add("1m    (m)=T=1/m ")
                    List點群.Items.Add("2/m   =2/T    ")
                Case "三斜晶"
                    List點群.Items.Add("1         ")
                    List點群.Items.Add("1*     (1I) =1/O   ")
            End Select
        End If
    End Sub

End Class
