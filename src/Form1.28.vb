' Handles the form's rotation buttons, display check boxes and list selections, all of which end
' by redrawing. The rotation handlers copy the shared Tmatrix into a local array, build a second
' array b with make一般轉軸 from three axis values and an angle, pass both to AcrossB, and write its
' result c back into Tmatrix before calling AllPlot. The projection check boxes show or hide
' drawing panels, give some a freshly allocated double buffer with a caption, and redraw their
' content when MillerSelect is not "None". Choosing a space group parses its number and name from
' the list text, sets PGselectDetail and MotifSelectId, and calls MakePG. Choosing a Miller index
' calls MakePG and clears the space-group selection.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by twelve RVz buttons: the clicked button's text picks the direction of the axis,
    ''' while the size of each step is always the shared rotationtheda.
    ''' </summary>
    Private Sub RVz0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RVz11.Click, RVz9.Click, RVz10.Click, RVz8.Click, RVz7.Click, RVz5.Click, RVz3.Click, RVz1.Click, RVz6.Click, RVz4.Click, RVz2.Click, RVz0.Click

        ' The arrays run 0 To 4 in each dimension, but only indices 1 to 4 are read or written,
        ' matching the Tmatrix copy loops.
        Dim a(4, 4), b(4, 4), c(4, 4) As Single
        Dim i, j As Integer
        Dim CosTT, SinTT, TanTT As Single
        Dim a1, a2, a3 As Single
        Dim n1, n2, n3 As Single
        Dim ThedaA As Single
        Dim Theda As Single
        ' Tmatrix is copied first so that AcrossB reads the current orientation while c takes the
        ' new one; Tmatrix itself is overwritten only after AcrossB returns.
        For i = 1 To 4
            For j = 1 To 4
                a(i, j) = Tmatrix(i, j)
            Next
        Next
        ' Val reads the leading numeric part of the button text and gives 0 if there is none; for
        ' example, a text of "90" with aTheda 30 gives ThedaA = 60.
        If sender.Equals(RVz0) Then
            ThedaA = Val(RVz0.Text) - aTheda
        End If
        If sender.Equals(RVz1) Then
            ThedaA = Val(RVz1.Text) - aTheda
        End If
        If sender.Equals(RVz2) Then
            ThedaA = Val(RVz2.Text) - aTheda
        End If
        If sender.Equals(RVz3) Then
            ThedaA = Val(RVz3.Text) - aTheda
        End If
        If sender.Equals(RVz4) Then
            ThedaA = Val(RVz4.Text) - aTheda
        End If
        If sender.Equals(RVz5) Then
            ThedaA = Val(RVz5.Text) - aTheda
        End If
        If sender.Equals(RVz6) Then
            ThedaA = Val(RVz6.Text) - aTheda
        End If
        If sender.Equals(RVz7) Then
            ThedaA = Val(RVz7.Text) - aTheda
        End If
        If sender.Equals(RVz8) Then
            ThedaA = Val(RVz8.Text) - aTheda
        End If
        If sender.Equals(RVz9) Then
            ThedaA = Val(RVz9.Text) - aTheda
        End If
        If sender.Equals(RVz10) Then
            ThedaA = Val(RVz10.Text) - aTheda
        End If
        If sender.Equals(RVz11) Then
            ThedaA = Val(RVz11.Text) - aTheda
        End If

        ' The cosine and sine of ThedaA, with a third component of 0, form a direction that is
        ' passed through NORM and ChangeCoordinate to give n1, n2 and n3. These fill the same
        ' three argument slots of make一般轉軸 that RplusA_Click fills from the Ra, Rb or Rc triples.
        CosTT = cosLorderel(ThedaA)
        SinTT = sinLorderel(ThedaA)
        TanTT = 0

        Theda = rotationtheda
        Call NORM(CosTT, SinTT, TanTT, a1, a2, a3)
        Call ChangeCoordinate(a1, a2, a3, n1, n2, n3)

        Call make一般轉軸(n1, n2, n3, Theda, b)

        ' Because a holds the current Tmatrix, each click builds on the orientation left by
        ' earlier clicks rather than starting again from the original.
        Call AcrossB(a, b, c)
        For i = 1 To 4
            For j = 1 To 4
                Tmatrix(i, j) = c(i, j)
            Next
        Next
        Call AllPlot()
    End Sub
    ''' <summary>
    ''' Each sender controls one group box: 0 controls GBAxisFace, 1 GBCorner, 2 GBAxisEdge and 3
    ''' GBAxisVz. When checked, the box is enabled with black text; when unchecked, it is disabled
    ''' with white text. AllPlot runs on every event, whichever sender raised it.
    ''' </summary>
    Private Sub RAxisFace0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RAxisFace3.CheckedChanged, RAxisFace2.CheckedChanged, RAxisFace1.CheckedChanged, RAxisFace0.CheckedChanged
        If sender.Equals(RAxisFace0) Then
            If RAxisFace0.Checked = True Then
                Me.GBAxisFace.Enabled = True
                Me.GBAxisFace.ForeColor = System.Drawing.Color.Black
            Else
                ' White text on a disabled box is the same look Form1_Load gives all four boxes at
                ' start.
                Me.GBAxisFace.ForeColor = System.Drawing.Color.White
                Me.GBAxisFace.Enabled = False
            End If
        End If
        If sender.Equals(RAxisFace1) Then
            If RAxisFace1.Checked = True Then
                Me.GBCorner.Enabled = True
                Me.GBCorner.ForeColor = System.Drawing.Color.Black
            Else
                Me.GBCorner.ForeColor = System.Drawing.Color.White
                Me.GBCorner.Enabled = False
            End If
        End If
        If sender.Equals(RAxisFace2) Then
            If RAxisFace2.Checked = True Then
                Me.GBAxisEdge.Enabled = True
                Me.GBAxisEdge.ForeColor = System.Drawing.Color.Black
            Else
                Me.GBAxisEdge.ForeColor = System.Drawing.Color.White
                Me.GBAxisEdge.Enabled = False
            End If
        End If
        If sender.Equals(RAxisFace3) Then
            If RAxisFace3.Checked = True Then
                Me.GBAxisVz.Enabled = True
                Me.GBAxisVz.ForeColor = System.Drawing.Color.Black
            Else
                Me.GBAxisVz.ForeColor = System.Drawing.Color.White
                Me.GBAxisVz.Enabled = False
            End If
        End If
        Call AllPlot()

    End Sub
    ''' <summary>
    ''' Six buttons form three axis pairs; each plus button uses rotationtheda and each minus button
    ''' uses -rotationtheda about the same axis. cosTT, sinTT and TanTT only receive the
    ''' ChangeCoordinate output of the chosen triple here, and are not trig values.
    ''' </summary>
    Private Sub RplusA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RMinusC.Click, RplusC.Click, RMinusB.Click, RplusB.Click, RMinusA.Click, RplusA.Click
        Dim i, j As Integer
        Dim a(4, 4), b(4, 4), c(4, 4) As Single
        Dim cosTT, sinTT, TanTT As Single
        For i = 1 To 4
            For j = 1 To 4
                a(i, j) = Tmatrix(i, j)
            Next
        Next
        If sender.Equals(RplusA) Then
            Call ChangeCoordinate(Ra1n, Ra2n, Ra3n, cosTT, sinTT, TanTT)
            Call make一般轉軸(cosTT, sinTT, TanTT, rotationtheda, b)
        End If
        If sender.Equals(RMinusA) Then
            Call ChangeCoordinate(Ra1n, Ra2n, Ra3n, cosTT, sinTT, TanTT)
            Call make一般轉軸(cosTT, sinTT, TanTT, -rotationtheda, b)
        End If

        If sender.Equals(RplusB) Then
            Call ChangeCoordinate(Rb1n, Rb2n, Rb3n, cosTT, sinTT, TanTT)
            Call make一般轉軸(cosTT, sinTT, TanTT, rotationtheda, b)
        End If
        If sender.Equals(RMinusB) Then
            Call ChangeCoordinate(Rb1n, Rb2n, Rb3n, cosTT, sinTT, TanTT)
            Call make一般轉軸(cosTT, sinTT, TanTT, -rotationtheda, b)
        End If

        If sender.Equals(RplusC) Then
            Call ChangeCoordinate(Rc1n, Rc2n, Rc3n, cosTT, sinTT, TanTT)
            Call make一般轉軸(cosTT, sinTT, TanTT, rotationtheda, b)
        End If
        If sender.Equals(RMinusC) Then
            Call ChangeCoordinate(Rc1n, Rc2n, Rc3n, cosTT, sinTT, TanTT)
            Call make一般轉軸(cosTT, sinTT, TanTT, -rotationtheda, b)
        End If
        ' Same ending as RVz0_Click: c replaces Tmatrix element by element and the view is
        ' redrawn.
        Call AcrossB(a, b, c)
        For i = 1 To 4
            For j = 1 To 4
                Tmatrix(i, j) = c(i, j)
            Next
        Next
        Call AllPlot()

    End Sub

    ''' <summary>
    ''' Each branch acts only when its own box is the sender. ProjectionCheck4 matches no branch, so
    ''' for it only the final AllPlot runs.
    ''' </summary>
    Private Sub ProjectionCheck0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectionCheck2.CheckedChanged, ProjectionCheck1.CheckedChanged, ProjectionCheck0.CheckedChanged, ProjectionCheck4.CheckedChanged, ProjectionCheck9.CheckedChanged, ProjectionCheck3.CheckedChanged, ProjectionCheck5.CheckedChanged
        Dim InsertString As String
        If sender.Equals(ProjectionCheck0) Then
            If ProjectionCheck0.Checked = True Then
                StereoPG.Visible = True
                ' Each time the box is checked, a buffer is set up again for the panel's current
                ' size. Render() draws to the surface the buffer was set up for, and Render(gPG)
                ' draws again to a new Graphics that the Using block disposes.
                currentContextPG = BufferedGraphicsManager.Current
                AllocateBuffer(currentContextPG, StereoPG, myBufferPG, myTargetPG)
                myBufferPG.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
                myBufferPG.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
                myBufferPG.Graphics.Clear(Color.FromArgb(255, 255, 255, 192))

                InsertString = "Point Group"
                Call PlotStringScalePG("Consolas", InsertString, 12, 2, 2, 1, 255, 0, 0, 0)

                myBufferPG.Render()
                Using gPG As Graphics = StereoPG.CreateGraphics
                    myBufferPG.Render(gPG)
                End Using
                StereoPG.Update()
                ' Once a form is chosen the PG writers draw nothing, so the point group is drawn
                ' as at its own choice.
                If MillerSelect <> "None" Then
                    ' InsertString is reused here to hold MillerSelect, which is set to "None"
                    ' only for the DrawStereoPG call and then restored.
                    InsertString = MillerSelect
                    MillerSelect = "None"
                    Call DrawStereoPG()
                    MillerSelect = InsertString
                End If
            Else
                StereoPG.Visible = False
            End If
        End If

        If sender.Equals(ProjectionCheck1) Then
            If ProjectionCheck1.Checked = True Then
                StereoMiller.Visible = True
                currentContextMI = BufferedGraphicsManager.Current
                ' Unlike the point-group panel, this buffer is allocated directly against a new
                ' Graphics of StereoMiller covering its DisplayRectangle.
                myBufferMI = currentContextMI.Allocate(StereoMiller.CreateGraphics(), StereoMiller.DisplayRectangle)
                myBufferMI.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
                myBufferMI.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault

                myBufferMI.Graphics.Clear(Color.FromArgb(255, 245, 255, 255))

                InsertString = "Plane Poles (MillerIndex)"
                Call PlotStringScaleMI("Consolas", InsertString, 12, 2, 2, 1, 255, 0, 0, 0)

                myBufferMI.Render()
                myBufferMI.Render(StereoMiller.CreateGraphics)
                StereoMiller.Update()
                ' The Miller panel redraws with MillerSelect left as it is, unlike the point-group
                ' branch above.
                If MillerSelect <> "None" Then Call DrawStereoMI()
            Else
                StereoMiller.Visible = False
            End If
        End If
        If sender.Equals(ProjectionCheck5) Then
            If ProjectionCheck5.Checked = True Then
                MillerSymOp.Visible = True
                currentContextSymOp = BufferedGraphicsManager.Current
                myBufferSymOp = currentContextSymOp.Allocate(MillerSymOp.CreateGraphics(), MillerSymOp.DisplayRectangle)
                myBufferSymOp.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias

                myBufferSymOp.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault

                myBufferSymOp.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))

                ' The symmetry-operator lines are drawn before the caption, so the caption text
                ' sits on top of them.
                Call PlotMillerSymOpLine()

                InsertString = "Plane Poles (Symmetry Operator)"
                Call PlotStringScaleSymOp("Consolas", InsertString, 12, 2, 2, 1, 255, 0, 0, 0)

                myBufferSymOp.Render()
                myBufferSymOp.Render(MillerSymOp.CreateGraphics)
                MillerSymOp.Update()
                ' Drawn as at the choice, storing the operator data that clicks on the panel read.
                If MillerSelect <> "None" Then
                    ' SymOpTotal restarts at -1 before the redraw, and SymOpDataStoreYN is True
                    ' only while DrawMillerSymOp runs.
                    SymOpTotal = -1
                    SymOpDataStoreYN = True
                    Call DrawMillerSymOp()
                    SymOpDataStoreYN = False
                End If
            Else
                MillerSymOp.Visible = False
            End If
        End If
        ' The polyhedron option only toggles the visibility of three controls; it allocates no
        ' buffer.
        If sender.Equals(ProjectionCheck2) Then
            If ProjectionCheck2.Checked = True Then
                StereoPolyhedron.Visible = True
                PlotPolyhedronMode.Visible = True
                HScrollPlotFace.Visible = True

            Else
                StereoPolyhedron.Visible = False
                PlotPolyhedronMode.Visible = False
                HScrollPlotFace.Visible = False
            End If
        End If
        If sender.Equals(ProjectionCheck9) Then
            If ProjectionCheck9.Checked = True Then

                GroupTest.Visible = True
                NetPlotMake.Visible = True
                ' Setting ProjectionCheck2.Checked raises its CheckedChanged event if the value
                ' changes, which runs the ProjectionCheck2 branch and an AllPlot before this
                ' branch continues. Unchecking ProjectionCheck9 later does not uncheck
                ' ProjectionCheck2.
                PlotMode2.Checked = True
                ProjectionCheck2.Checked = True
                currentContextMake = BufferedGraphicsManager.Current
                myBufferMake = currentContextMake.Allocate(NetPlotMake.CreateGraphics(), NetPlotMake.DisplayRectangle)
                myBufferMake.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
                myBufferMake.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault

                myBufferMake.Graphics.Clear(Color.FromArgb(255, 192, 192, 255))

                Call PlotStringScaleMake("Consolas", "FlatpicMake", 12, 2, 2, 1, 255, 0, 0, 0)

                SmallFig.Visible = True
                SmallFigF.Visible = True

                myBufferMake.Render()
                myBufferMake.Render(NetPlotMake.CreateGraphics)
                NetPlotMake.Update()
            Else
                NetPlotMake.Visible = False
                GroupTest.Visible = False
                SmallFig.Visible = False
                SmallFigF.Visible = False

            End If
        End If

        If sender.Equals(ProjectionCheck3) Then
            If ProjectionCheck3.Checked = True Then
                GBNet.Visible = True
                ' YNPlotFlatFigure follows this box's state in both branches; the single-step
                ' control is disabled and emptied whenever the net is shown.
                YNPlotFlatFigure = True

                NetPlot.BackColor = Color.White
                NetPlot.Visible = True
                currentContextNet = BufferedGraphicsManager.Current
                AllocateBuffer(currentContextNet, NetPlot, myBufferNet, myTargetNet)
                myBufferNet.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
                myBufferNet.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault

                myBufferNet.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))
                OneStepSu.Enabled = False
                OneStepSu.Text = ""
            Else
                Me.GBNet.Visible = False
                YNPlotFlatFigure = False
            End If
        End If

        Call AllPlot()

    End Sub

    ''' <summary>
    ''' Draws directly on a new Graphics of StereoPG, kept in the shared field gStereop, without a
    ''' buffer: it clears to opaque red and then calls PlotStringScalePG with the same caption as
    ''' the buffered path.
    ''' </summary>
    Private Sub sss()
        gStereop = StereoPG.CreateGraphics
        gStereop.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias

        gStereop.Clear(Color.FromArgb(255, 255, 0, 0))

        Call PlotStringScalePG("Consolas", "Point Group", 12, 2, 2, 1, 255, 0, 0, 0)

    End Sub

    ''' <summary>
    ''' Load runs AllInitialConstants, AllInitialSetUp, AllInitialPenBrushG1, the control-panel
    ''' setup and origincoordinate(0) in that order. It also disables the four axis group boxes so
    ''' that they match their unchecked check boxes.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        YNPlotMotif = False
        Call AllInitialConstants()
        Me.GBCorner.ForeColor = System.Drawing.Color.White
        Me.GBCorner.Enabled = False
        Me.GBAxisFace.ForeColor = System.Drawing.Color.White
        Me.GBAxisFace.Enabled = False
        Me.GBAxisEdge.ForeColor = System.Drawing.Color.White
        Me.GBAxisEdge.Enabled = False

        Me.GBAxisVz.ForeColor = System.Drawing.Color.White
        Me.GBAxisVz.Enabled = False

        YNPlotLattice = False
        NotesChange = True
        Call AllInitialSetUp()

        Call AllInitialPenBrushG1()

        Call All控制盤初始設定原始設定()
        Call origincoordinate(0)
        OnOff = True

        Call NetPlotClear()
        Call MeUpdate()

    End Sub


    ''' <summary>
    ''' Finds the first selected list index and parses the item text in one of two layouts. With
    ''' 空間點平面群 = 3, the name is characters 5 to 9 and the number is characters 1 to 2. Otherwise,
    ''' the number is characters 2 to 5 and the name is the rest from character 6; for example, "
    ''' 221Pm-3m" gives SGNo 221 and SGselect "Pm-3m". SGselectNo is set only in the second layout.
    ''' </summary>
    Private Sub List空間群Su()
        Dim i As Integer

        LBGeneralPoition.Items.Clear()
        YN晶體結構 = 0

        GBStructurePlot.Visible = False

        For i = 0 To List空間群.Items.Count - 1
            If List空間群.GetSelected(i) = True Then
                If 空間點平面群 = 3 Then     '因為空間群名稱太長,Text= 168 p63/mmc
                    SGselect = Trim(Mid(List空間群.SelectedItem, 5, 5))
                    SGNo = Val(Trim(Mid(List空間群.SelectedItem, 1, 2)))
                Else
                    SGselectNo = i
                    SGselect = Trim(Mid(List空間群.SelectedItem, 6, Len(List空間群.SelectedItem) - 5))
                    SGNo = Val(Trim(Mid(List空間群.SelectedItem, 2, 4)))
                End If
                Exit For
            End If
        Next
        ' With nothing selected, the loop ends with i equal to Count, so the sub returns here. By
        ' then it has already cleared LBGeneralPoition and hidden GBStructurePlot, but
        ' YNDrawStereoPG and OneStepSu are not touched.
        If i > List空間群.Items.Count - 1 Then Exit Sub
        YNDrawStereoPG = True
        ' Only the listed numbers set PGselectDetail; any other SGNo keeps the previous value. For
        ' example, SGNo 164 gives "3*m1" and SGNo 112 gives "4*2m".
        If 空間點平面群 = 1 Then
            Select Case SGNo
                Case 115 To 120
                    PGselectDetail = "4*m2"
                Case 111 To 114, 121 To 122
                    PGselectDetail = "4*2m"
                Case 150, 152, 154
                    PGselectDetail = "321"
                Case 149, 151, 153
                    PGselectDetail = "312"
                Case 157, 159
                    PGselectDetail = "31m"
                Case 156, 158, 160, 161
                    PGselectDetail = "3m1"
                Case 162 To 163
                    PGselectDetail = "3*1m"
                Case 164 To 167
                    PGselectDetail = "3*m1"
                Case 187 To 188
                    PGselectDetail = "6*m2"
                Case 189 To 190
                    PGselectDetail = "6*2m"
            End Select
        End If
        ' In the second list layout, number 14 gives "3m1" and number 15 gives "31m"; other
        ' numbers leave PGselectDetail unchanged.
        If 空間點平面群 = 3 Then
            If SGNo = 14 Or SGNo = 15 Then
                If SGNo = 14 Then PGselectDetail = "3m1"
                If SGNo = 15 Then PGselectDetail = "31m"
            End If
        End If
        OneStepSu.Enabled = True

        ' 點線面體 changes only for the values 3 and 1 of 空間點平面群.
        If 空間點平面群 = 3 Then 點線面體 = 2
        If 空間點平面群 = 1 Then 點線面體 = 0
        ' BLPIFC is the first character of the parsed name, for example "P" from "Pm-3m".
        BLPIFC = Mid(SGselect, 1, 1)
        Call MAKE晶系()

        ' NoStepCount restarts at 0, so OneStepSu shows OneStepCode(1) further down.
        NoStepCount = 0
        YN單步操作 = 1

        If 空間點平面群 = 3 Then
            PGselect = BLselect
            Select Case BLselect
                Case "正方形"

                    MotifSelectId = "RFlagXY-xy"

                Case "六邊形"

                    MotifSelectId = "LFlagXY-xy-H"


                Case "長方形"

                    MotifSelectId = "RFlagXY-xy"
                Case "平行四邊形"

                    MotifSelectId = "RFlagXY-xy"
            End Select
            Call Make平面群()

        End If
        If 空間點平面群 = 1 Then
            Select Case BLselect
                Case "單斜晶", "三斜晶"

                    MotifSelectId = "RFlagXY0-xyz"

                Case "斜方晶"

                    MotifSelectId = "LFlagXY0-xyz"

                ' Cubic groups default to "Ball-xyz-C". 212, 214 and 230 then change this to
                ' "Ball-xyz-C8" and 213 to "Ball-xyz-C87". When Option單斜晶1 is checked, 201, 222
                ' and 224 change it to "Ball-xyz-C4" and 203, 227 and 228 to "Ball-xyz-C8". The
                ' two sets of numbers do not overlap.
                Case "立方晶"
                    MotifSelectId = "Ball-xyz-C"

                    If SGNo = 212 Then
                        MotifSelectId = "Ball-xyz-C8"
                    End If
                    If SGNo = 213 Then
                        MotifSelectId = "Ball-xyz-C87"
                    End If
                    If SGNo = 214 Then
                        MotifSelectId = "Ball-xyz-C8"
                    End If
                    If SGNo = 230 Then
                        MotifSelectId = "Ball-xyz-C8"
                    End If

                    If Option單斜晶1.Checked = True Then

                        If SGNo = 201 Then '-------------------------原點移位
                            MotifSelectId = "Ball-xyz-C4"
                        End If
                        If SGNo = 222 Then
                            MotifSelectId = "Ball-xyz-C4"
                        End If
                        If SGNo = 224 Then
                            MotifSelectId = "Ball-xyz-C4"
                        End If
                        If SGNo = 203 Then
                            MotifSelectId = "Ball-xyz-C8"
                        End If
                        If SGNo = 227 Then
                            MotifSelectId = "Ball-xyz-C8"
                        End If
                        If SGNo = 228 Then
                            MotifSelectId = "Ball-xyz-C8"
                        End If

                    End If

                Case "正方晶"
                    MotifSelectId = "RFlagXY0-xyz"

                Case "菱形晶", "六方晶"

                    MotifSelectId = "LFlagXY0-xyz-H"

                Case Else
                    MotifSelectId = "LFlagXY0-xyz"
            End Select
        End If
        ' MakePG can run twice: first with IchoiceSu 2 (for value 1) or 4 (for value 3) when the
        ' point-group panel is checked, then always with 3. IchoiceSu is left at 3 afterwards.
        If ProjectionCheck0.Checked = True And 空間點平面群 = 1 Then
            IchoiceSu = 2
            Call MakePG()

        End If
        If ProjectionCheck0.Checked = True And 空間點平面群 = 3 Then
            IchoiceSu = 4
            Call MakePG()
        End If
        IchoiceSu = 3
        Call MakePG()

        ' Only PlotMode0 gets step codes; any other mode leaves the single-step box empty and
        ' disabled, undoing the enable done earlier.
        If PlotMode0.Checked = True Then
            Call MakeStepCode()
            OneStepSu.Text = OneStepCode(NoStepCount + 1)
        Else
            OneStepSu.Text = ""
            OneStepSu.Enabled = False
        End If
        ' YNDrawStereoPG is True only from after the empty-selection exit until this line.
        YNDrawStereoPG = False
    End Sub
    ''' <summary>
    ''' The alternative steps are used only when Option單斜晶1 and Op群1 are both checked and
    ''' AlternativeStep(SgNo) is not empty; VB names ignore case, so SgNo and SGNo are the same
    ''' variable. The caption is set from GBOneStepText after either path.
    ''' </summary>
    Public Sub MakeStepCode()

        If Option單斜晶1.Checked = True And Op群1.Checked = True And AlternativeStep(SgNo) <> "" Then
            Call MakeAlternativeStep()
        Else
            Call MakeStepCodeNormal()
        End If
        GBOneStep.Text = GBOneStepText
    End Sub

    Private Sub List空間群_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List空間群.SelectedIndexChanged
        ' MaxSteps is reset before parsing, including when List米勒指數Su deselects items and
        ' List空間群Su then finds nothing selected.
        MaxSteps = 0
        Call List空間群Su()
        Me.Text = "  點群與晶形     selvofen   lorbetec"
    End Sub


    ''' <summary>
    ''' Index 0 gives "c" and any other index gives "b". The dependent lists are then rebuilt in a
    ''' fixed order, ending with the space-group and Miller-index selections being parsed again.
    ''' </summary>
    Private Sub Option單斜晶(ByVal Index As Integer)
        If Index = 0 Then
            單斜晶系bc = "c"
        Else
            單斜晶系bc = "b"
        End If
        Call SuMakeStep.Name230()
        Call ListMiller()
        Call ListBLSU()
        Call List點群Su()
        Call List空間群Su()
        Call List米勒指數Su()
    End Sub
    Private Sub Option單斜晶1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option單斜晶1.CheckedChanged, Option單斜晶0.CheckedChanged
        If sender.Equals(Option單斜晶1) Then
            Option單斜晶(1)
        End If
        If sender.Equals(Option單斜晶0) Then
            Option單斜晶(0)
        End If
    End Sub

    ''' <summary>
    ''' MillerSelect is the first three characters of the selected item with spaces trimmed; for
    ''' example, an item starting "110" gives "110". If nothing is selected, the sub returns before
    ''' calling MakePG.
    ''' </summary>
    Private Sub List米勒指數Su()
        Dim i As Integer
        For i = 0 To List米勒指數.Items.Count - 1
            If List米勒指數.GetSelected(i) = True Then
                MillerSelect = Trim(Mid(List米勒指數.SelectedItem, 1, 3))
                Exit For
            End If
        Next
        If i > List米勒指數.Items.Count - 1 Then Exit Sub
        Call SuMakeStep.DecideNameOfForm()
        YN單步操作 = 0 '----表示開始
        NoOfFace = 0
        IchoiceSu = 1

        Call MakePG()
        If YNplotFace = 1 Then
            Call WWSmallFigInitial()
            Call DrawStereoPolyhedron()
            Call MeUpdate()
        End If
        ' IchoiceSu goes back to 3, the same value List空間群Su leaves it at.
        IchoiceSu = 3

        YN單步操作 = 0
        OneStepSu.Text = ""
        ' Each deselection raises List空間群.SelectedIndexChanged, whose handler resets MaxSteps and
        ' calls List空間群Su. That call then finds nothing selected and returns early.
        For i = 0 To List空間群.Items.Count - 1
            If List空間群.GetSelected(i) = True Then
                List空間群.SetSelected(i, False)
            End If
        Next
        ' This runs after the deselection loop, and the early return in List空間群Su happens before
        ' that sub enables OneStepSu, so the box stays disabled.
        OneStepSu.Enabled = False

    End Sub
    Private Sub List米勒指數_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List米勒指數.SelectedIndexChanged
        ' Suindex.般12折 and both scroll bars are reset to 0, with Value set before Maximum, before
        ' the new form is built.
        Suindex.般12折 = 0
        SGRID.Value = 0
        SGRID.Maximum = 0

        SGRIDF.Value = 0
        SGRIDF.Maximum = 0

        List米勒指數Su()

    End Sub

    ''' <summary>
    ''' Multiplies the row vector (x, y, z) by the upper 3-by-3 block of zMatrix and stores the
    ''' result in xYzP(k, j, 1..3); row and column 4 are not read. For example, with zMatrix(1,2) =
    ''' 1, zMatrix(2,1) = -1, zMatrix(3,3) = 1 and all other entries 0, the point (1, 0, 0) becomes
    ''' (0, 1, 0).
    ''' </summary>
    Private Sub zRotation(ByVal k As Integer, ByVal j As Integer, ByVal x As Single, ByVal y As Single, ByVal z As Single)

        xYzP(k, j, 1) = x * zMatrix(1, 1) + y * zMatrix(2, 1) + z * zMatrix(3, 1)
        xYzP(k, j, 2) = x * zMatrix(1, 2) + y * zMatrix(2, 2) + z * zMatrix(3, 2)
        xYzP(k, j, 3) = x * zMatrix(1, 3) + y * zMatrix(2, 3) + z * zMatrix(3, 3)
    End Sub
End Class
