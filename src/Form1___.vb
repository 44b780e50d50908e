' Draws and saves the form's 3D polyhedron and test-figure views, and keeps their settings in step
' with the controls. PlotFaceMake splits faces by the sign of a normal component and paints one
' group first, then the axes, then the other group on top. The Splane/SplaneF handlers share the
' SuFlag guard, so values they write back into their own controls do not re-enter. The fold menu
' items reset the shared transform Tmatrix through xplusE before redrawing. The test-figure scroll
' handlers keep per-question sizes in pTestS and rebuild the frame and scale before each redraw.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " 視窗設定 視窗功能表 "
#End Region

    ''' <summary>
    ''' Draws every face k1 of figure (題號, 選項) around the centre (cx, cy). IdPlotFace1 = 2 fills
    ''' faces with styles 10 and 11 and adds WWSmallFigPlotStereoTest detail. IdPlotFace1 = 1 fills
    ''' only the second group, in white. Any other value draws outlines only. Vertices come from
    ''' pTestData(題號, 選項, face, vertex, axis), with axis 1..3 for x, y, z.
    ''' </summary>
    Private Sub PlotFaceMake(ByVal 題號 As Integer, ByVal 選項 As Integer, ByVal cx As Single, ByVal cy As Single, ByVal IdPlotFace1 As Integer)
        Dim k1 As Integer, i As Integer, J As Integer, k As Integer, d As Single, c As Single, a As Single, b As Single, x1 As Single, y1 As Single
        Dim z1 As Single, x2 As Single, y2 As Single, z2 As Single
        Dim BaseCalculate As Integer
        ' A figure with no faces draws nothing, not even the axes.
        If pTestPP(題號, 選項).第幾圖 = 0 Then Exit Sub

        For k1 = 1 To pTestPP(題號, 選項).第幾圖
            ' The first edge vector runs from vertex 1 to vertex 2. The second runs from vertex
            ' 幾邊形+1 to vertex 幾邊形. Both edges meet the ends of the vertex list, so their cross
            ' product gives the face's facing.
            x1 = pTestData(題號, 選項, k1, 2, 1) - pTestData(題號, 選項, k1, 1, 1)
            y1 = pTestData(題號, 選項, k1, 2, 2) - pTestData(題號, 選項, k1, 1, 2)
            z1 = pTestData(題號, 選項, k1, 2, 3) - pTestData(題號, 選項, k1, 1, 3)
            x2 = pTestData(題號, 選項, k1, pTestPP(題號, 選項).幾邊形, 1) - pTestData(題號, 選項, k1, pTestPP(題號, 選項).幾邊形 + 1, 1)
            y2 = pTestData(題號, 選項, k1, pTestPP(題號, 選項).幾邊形, 2) - pTestData(題號, 選項, k1, pTestPP(題號, 選項).幾邊形 + 1, 2)
            z2 = pTestData(題號, 選項, k1, pTestPP(題號, 選項).幾邊形, 3) - pTestData(題號, 選項, k1, pTestPP(題號, 選項).幾邊形 + 1, 3)
            VectorCrossNorm(x1, y1, z1, x2, y2, z2, c, d, a, b)
            ' Only three of the four outputs are kept, in the shared arrays cc1/cc2/cc3 indexed by
            ' face. b is dropped. The two drawing passes below test only cc3.
            cc1(k1) = c : cc2(k1) = d : cc3(k1) = a
        Next

        ' First pass: draws only faces with cc3 < 0, so the later pass paints over them.
        For k1 = 1 To pTestPP(題號, 選項).第幾圖
            If cc3(k1) >= 0 Then '----------------------------正面
            Else '----------------------------------------------反面

                BaseCalculate = 0
                If IdPlotFace1 = 2 Or IdPlotFace1 = 1 Then
                    Select Case NoOfForm - 1
                        Case 0 To 5, 8 To 19
                            ' Loads the shared polygon buffers xx/yy, indices 1..幾邊形+1. After the
                            ' loop, i is 幾邊形 + 2, and that count is what is passed on. For a
                            ' square (幾邊形 = 4), five points are loaded and 6 is passed.
                            For i = 1 To (pTestPP(題號, 選項).幾邊形 + 1)
                                xx(i) = pTestData(題號, 選項, k1, i, 1)
                                yy(i) = pTestData(題號, 選項, k1, i, 2)
                            Next
                            If IdPlotFace1 = 2 Then
                                PlotFillPolygonPtest(i, 10, cx, cy)

                            End If

                        ' This branch does the same work as the branch above.
                        Case Else
                            For i = 1 To (pTestPP(題號, 選項).幾邊形 + 1)
                                xx(i) = pTestData(題號, 選項, k1, i, 1)
                                yy(i) = pTestData(題號, 選項, k1, i, 2)
                            Next
                            If IdPlotFace1 = 2 Then
                                PlotFillPolygonPtest(i, 10, cx, cy)

                            End If
                    End Select
                End If


                ' The pen goes into the shared penSet field rather than being passed to
                ' PlotLinepTest. Here it is a near-black grey.
                penSet = New Pen(Color.FromArgb(255, 10, 10, 10), 1)
                ' Edge J joins vertex J to vertex J+1, so 幾邊形 edges use vertices 1..幾邊形+1.
                For J = 1 To (pTestPP(題號, 選項).幾邊形)
                    PlotLinepTest(pTestData(題號, 選項, k1, J, 1), pTestData(題號, 選項, k1, J, 2), pTestData(題號, 選項, k1, J + 1, 1), pTestData(題號, 選項, k1, J + 1, 2), cx, cy)
                Next
                If IdPlotFace1 = 2 Then
                    WWSmallFigPlotStereoTest(題號, 選項, k1, pTestPP(題號, 選項).幾邊形, cx, cy)

                End If
            End If
        Next

        ' Axes are drawn between the two passes, so faces with cc3 >= 0 can cover them while the
        ' other faces stay behind them.
        If RAxisFace0.Checked Then
            If IdPlotFace1 = 2 Then
                PlotAxisStereoPolyhedronTrans(2)
            Else
                PlotAxisStereoPolyhedron()

            End If
        End If

        ' Second pass: draws only faces with cc3 >= 0, the complement of the first pass. Each face
        ' is drawn exactly once.
        For k1 = 1 To pTestPP(題號, 選項).第幾圖
            If cc3(k1) < 0 Then '----------------------------正面
            Else '----------------------------------------------反面
                BaseCalculate = 0
                If IdPlotFace1 = 2 Or IdPlotFace1 = 1 Then
                    Select Case NoOfForm - 1
                        Case 0 To 5, 8 To 19
                            For i = 1 To (pTestPP(題號, 選項).幾邊形 + 1)
                                xx(i) = pTestData(題號, 選項, k1, i, 1)
                                yy(i) = pTestData(題號, 選項, k1, i, 2)
                            Next
                            If IdPlotFace1 = 2 Then
                                PlotFillPolygonPtest(i, 11, cx, cy)
                            Else
                                ' When IdPlotFace1 = 1, this white fill hides whatever the first
                                ' pass and the axes drew beneath the face.
                                PlotFillPolygonPtest(i, cx, cy, 255, 255, 255)
                            End If

                        Case Else
                            For i = 1 To (pTestPP(題號, 選項).幾邊形 + 1)
                                xx(i) = pTestData(題號, 選項, k1, i, 1)
                                yy(i) = pTestData(題號, 選項, k1, i, 2)
                            Next
                            If IdPlotFace1 = 2 Then
                                PlotFillPolygonPtest(i, 11, cx, cy)
                            Else
                                PlotFillPolygonPtest(i, cx, cy, 255, 255, 255)
                            End If

                    End Select
                End If

                ' Pure black solid pen, so edges in this pass differ slightly from the (10,10,10)
                ' edges drawn first.
                penSet = New Pen(Color.FromArgb(255, 0, 0, 0), 1)
                penSet.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

                For J = 1 To (pTestPP(題號, 選項).幾邊形)
                    PlotLinepTest(pTestData(題號, 選項, k1, J, 1), pTestData(題號, 選項, k1, J, 2), pTestData(題號, 選項, k1, J + 1, 1), pTestData(題號, 選項, k1, J + 1, 2), cx, cy)
                Next
                ' Unlike the first pass, the detail figure here is drawn for every IdPlotFace1
                ' value.
                WWSmallFigPlotStereoTest(題號, 選項, k1, pTestPP(題號, 選項).幾邊形, cx, cy)

            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes one block of text per installed GDI+ image encoder onto the paint surface.
    ''' </summary>
    Private Sub GetImageEncodersExample(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim j, DescriptionLength As Integer

        ' Get image encoders.
        Dim codecs() As Imaging.ImageCodecInfo = Imaging.ImageCodecInfo.GetImageEncoders()
        ' Number of encoders. When it is 0, the Else branch prints a single line instead.
        Dim len As Integer = codecs.GetLength(0)

        ' Write all image encoders.
        Dim myBrush As Color = Color.Black
        Dim myFont As New Font("Arial", 8)
        Dim textBrush As New SolidBrush(myBrush)
        Dim i As Integer = 0
        If (len > 0) Then
            ' Create strings to draw. Prepare the DrawData string array.
            Dim DrawData(len * 10) As String
            For i = 0 To len - 1
                DrawData(i * 10) = "Codec Name = " & codecs(i).CodecName
                DrawData(i * 10 + 1) = "Class ID = " & codecs(i).Clsid.ToString()
                DrawData(i * 10 + 2) = "DLL Name = " & codecs(i).DllName
                DrawData(i * 10 + 3) = "Filename Ext. = " & codecs(i).FilenameExtension
                DrawData(i * 10 + 4) = "Flags = " & (CType(codecs(i).Flags, Imaging.ImageCodecFlags)).ToString()
                DrawData(i * 10 + 5) = "Format Descrip. = " & codecs(i).FormatDescription
                DrawData(i * 10 + 6) = "Format ID = " & codecs(i).FormatID.ToString()
                DrawData(i * 10 + 7) = "MimeType = " & codecs(i).MimeType
                DrawData(i * 10 + 8) = "Version = " & codecs(i).Version.ToString()
                DrawData(i * 10 + 9) = " "
            Next

            ' Draw user-data strings.
            DescriptionLength = DrawData.GetLength(0)
            ' Rows start at y = 20 and advance 12 pixels each. Each codec takes 10 rows, 120
            ' pixels, so codec i begins at y = 20 + 120*i. For example, codec 2 begins at y = 260.
            Dim Position As Integer = 20
            For j = 0 To DescriptionLength - 1
                e.Graphics.DrawString(DrawData(j), myFont, textBrush, 20, Position)
                Position = Position + 12
            Next
        Else 'if no codecs are found, simply write a string indicating this fact.
            e.Graphics.DrawString("No Codecs Found", myFont, textBrush, 20, 20)
        End If
        ' The font and brush are created in this method, so they are released here after drawing.
        textBrush.Dispose()
        myFont.Dispose()
    End Sub
    ''' <summary>
    ''' Loads Button.bmp as a manifest resource from the assembly that holds RadioButton, using the
    ''' Bitmap(Type, String) constructor, and writes it to disk in JPEG format.
    ''' </summary>
    Private Sub SaveBmpAsPNG()
        ' Import Button.bmp and save as button.JPEG
        Dim bmp As New Bitmap(GetType(RadioButton), "Button.bmp")
        bmp.Save("c:\button.JPEG", ImageFormat.Jpeg)
    End Sub

#Region " 視窗設定 按鈕 TEXTBOX CHECKED 視窗初始字串 取值 RRATIO 實體 "

#End Region

#Region "視窗功能表 儲存圖形"


    Private Sub PtestFile影像_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtestFile影像.Click
        ' Clearing FileName first means a cancelled dialog leaves it empty, and the exit check
        ' below then skips saving.
        SuSaveFile.FileName = ""

        Me.SuSaveFile.Filter = "Text files(*.bmp)|*.bmp"
        Me.SuSaveFile.FilterIndex = 2
        Me.SuSaveFile.CreatePrompt = True

        Me.SuSaveFile.InitialDirectory = CurDir() & "\展開圖"

        If SuSaveFile.ShowDialog = DialogResult.OK Then
            Me.Text = SuSaveFile.FileName
        End If


        If SuSaveFile.FileName = "" Then Exit Sub
        ' The bitmap takes the size of the Ptest control. Rendering the buffered graphics
        ' myBufferTest into it captures what is currently on screen for that panel.
        Dim b As Bitmap = New Bitmap(Ptest.Width, Ptest.Height)
        Dim g As Graphics = Graphics.FromImage(b)

        myBufferTest.Render(g)
        b.Save(SuSaveFile.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
        ' The Graphics is released before the bitmap it draws on.
        g.Dispose()
        b.Dispose()

        MeUpdate()  ' ----------------------------------------- 刷新

    End Sub

#End Region

#Region "平面"

    ''' <summary>
    ''' One handler for all six flat-layout controls. Changing the plane or grid selects a record of
    ''' SmallFlatMake(plane, grid) and loads its fields into the other four controls. Changing any
    ''' other control writes its value back into that record. Either way, the flat layout is then
    ''' rebuilt.
    ''' </summary>
    Private Sub SplaneF_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplaneF.ValueChanged, SthedaF.ValueChanged, SratioF.ValueChanged, SpatternF.ValueChanged, SverticeF.ValueChanged, SGRIDF.ValueChanged
        ' SuFlag blocks re-entry. Setting SverticeF, SpatternF, SthedaF or SratioF below raises
        ' this same handler. Without the guard, those loads would be written straight back into
        ' the record.
        If SuFlag = False Then Exit Sub
        SuFlag = False
        If sender.Equals(SplaneF) Or sender.Equals(SGRIDF) Then
            SverticeF.Value = SmallFlatMake(SplaneF.Value, SGRIDF.Value).vertice
            SpatternF.Value = SmallFlatMake(SplaneF.Value, SGRIDF.Value).Pattern
            SthedaF.Value = SmallFlatMake(SplaneF.Value, SGRIDF.Value).Theda
            ' The ratio is kept at a tenth of the control value. A stored Rratio of 1.5 shows as
            ' 15, and a control value of 15 is stored back as 1.5.
            SratioF.Value = SmallFlatMake(SplaneF.Value, SGRIDF.Value).Rratio * 10
        Else
            SmallFlatMake(SplaneF.Value, SGRIDF.Value).Rratio = SratioF.Value / 10
            SmallFlatMake(SplaneF.Value, SGRIDF.Value).vertice = SverticeF.Value
            SmallFlatMake(SplaneF.Value, SGRIDF.Value).Pattern = SpatternF.Value
            SmallFlatMake(SplaneF.Value, SGRIDF.Value).Theda = SthedaF.Value
        End If

        WWMakeFlatPlot()
        SuFlag = True
    End Sub
    Private Sub SGRID_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SGRID.MouseWheel
    End Sub
    ''' <summary>
    ''' Same load-or-store scheme as the flat handler, applied to SmallStereo(plane, grid). It then
    ''' redraws the polyhedron, flat plot 0 and the screen.
    ''' </summary>
    Private Sub Splane_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sratio.ValueChanged, Spattern.ValueChanged, Svertice.ValueChanged, Stheda.ValueChanged, Splane.ValueChanged, SGRID.ValueChanged
        If SuFlag = False Then Exit Sub
        SuFlag = False
        If sender.Equals(Splane) Or sender.Equals(SGRID) Then
            Svertice.Value = SmallStereo(Splane.Value, SGRID.Value).vertice
            Spattern.Value = SmallStereo(Splane.Value, SGRID.Value).Pattern
            Stheda.Value = SmallStereo(Splane.Value, SGRID.Value).Theda
            Sratio.Value = SmallStereo(Splane.Value, SGRID.Value).Rratio * 10
        Else
            SmallStereo(Splane.Value, SGRID.Value).Rratio = Sratio.Value / 10
            SmallStereo(Splane.Value, SGRID.Value).vertice = Svertice.Value
            SmallStereo(Splane.Value, SGRID.Value).Pattern = Spattern.Value
            SmallStereo(Splane.Value, SGRID.Value).Theda = Stheda.Value
        End If
        DrawStereoPolyhedron()
        FlatPlot(0)
        Me.MeUpdate()  ' ----------------------------------------- 刷新
        SuFlag = True
    End Sub
#End Region

#Region "一二摺"

    ''' <summary>
    ''' Resets the figure to a fixed monoclinic setup, then records whether the one-fold or two-fold
    ''' item was chosen in Suindex.般12折.
    ''' </summary>
    Private Sub PtestFile一摺_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtestFile一摺.Click, PtestFile二摺.Click
        ' Handles lists only these two menu items, so this block runs on every click.
        If sender.Equals(PtestFile一摺) Or sender.Equals(PtestFile二摺) Then
            WWSmallFigInitial()
            ListBL.SelectedItem = "Monoclinic"
            List點群.SelectedItem = "2         "
            List空間群.SelectedItem = "   3:P 1 1 2"
            List米勒指數.SelectedItem = "hkl (432)                              立正六菱斜單三"
            List米勒指數Su()
            ' Resets the view before the fixed turns below. The turns build on whatever transform
            ' this leaves in Tmatrix.
            origincoordinate(0)
            Dim i As Integer

            ' Thirty steps of rotationtheda about Z, then fourteen about X. Matrix products do not
            ' commute, so swapping the two loops would give a different view.
            For i = 1 To 30
                xplusE(5)
            Next

            For i = 1 To 14
                xplusE(1)
            Next
        End If
        ' Set after List米勒指數 is chosen above, whose handler lowers the Maximums to 0. Value is
        ' set to 0 before Maximum is changed to 9, so the value is inside the new range.
        SGRID.Value = 0
        SGRID.Maximum = 9
        SGRIDF.Value = 0
        SGRIDF.Maximum = 9

        If sender.Equals(PtestFile一摺) Then
            Suindex.般12折 = 1
        End If

        If sender.Equals(PtestFile二摺) Then
            Suindex.般12折 = 2
        End If

        WWMakeFlatPlot()
        AllPlot()
    End Sub
    ''' <summary>
    ''' Applies one rotation step to the shared 4×4 transform Tmatrix, indices 1..4. id 1 builds an
    ''' X rotation and id 5 a Z rotation, both by rotationtheda. Any other id leaves t2 all zeros.
    ''' </summary>
    Private Sub xplusE(ByVal id As Integer)
        Dim i, j As Integer
        Dim t1(4, 4) As Single, t2(4, 4) As Single, t3(4, 4) As Single
        Dim c As Single
        For i = 1 To 4
            For j = 1 To 4
                ' Copies Tmatrix to t1 first, so AcrossB reads a stable input while the result is
                ' built in t3.
                t1(i, j) = Tmatrix(i, j)
            Next
        Next
        If id = 1 Then
            c = rotationtheda
            makeX(c, t2)
            ' The angle handed to makeX is copied back into rotationtheda after the call.
            rotationtheda = c
            ' Records which axis was turned last.
            YN連續模擬No = 1
        End If

        If id = 5 Then
            makeZ(rotationtheda, t2)
            YN連續模擬No = 5
        End If
        AcrossB(t1, t2, t3)


        For i = 1 To 4
            For j = 1 To 4
                Tmatrix(i, j) = t3(i, j)
            Next
        Next
    End Sub

#End Region

#Region "類似圖"

    ''' <summary>
    ''' pTestS(question, column) holds per-question state: column 0 is this on/off flag, 1 the
    ''' frame-size slider, 2 the figure-size slider. Any value other than 1 turns the flag on.
    ''' </summary>
    Private Sub PtestFilePattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtestFilePattern.Click
        If pTestS(Val(VTest題號.Value), 0) = 1 Then
            pTestS(Val(VTest題號.Value), 0) = 0
        Else
            pTestS(Val(VTest題號.Value), 0) = 1
        End If
        ' The frame size is the base width scaled by the slider percent. With a slider value of
        ' 20, the frame becomes 1.2 × pTestWidth.
        WWpTestFrame(CSng(pTestWidth * (1 + Vptest框大小.Value / 100)))
        pTestS(VTest題號.Value, 1) = Vptest框大小.Value
        WWMakeFlatTestPlot(Val(VTest題號.Value))
        MeUpdate()  ' ----------------------------------------- 刷新

    End Sub
    Private Sub VTest選項_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VTest選項.Scroll
        PtestLabel.Text = Str(VTest題號.Value) & " - " & Str(VTest選項.Value)
        WWMakeFlatTestPlot(VTest題號.Value)
        MeUpdate()  ' ----------------------------------------- 刷新

    End Sub
    Private Sub VTest題號_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VTest題號.Scroll
        VTest題號b()
    End Sub
    ''' <summary>
    ''' Restores the saved slider values for the newly chosen question, then recomputes the frame
    ''' and scale from them. Setting a scroll bar's Value in code does not raise its Scroll event,
    ''' so that work is repeated here.
    ''' </summary>
    Private Sub VTest題號b()
        PtestLabel.Text = Str(VTest題號.Value) & " - " & Str(VTest選項.Value)
        Vptest框大小.Value = pTestS(VTest題號.Value, 1)
        WWpTestFrame(CSng(pTestWidth * (1 + Vptest框大小.Value / 100)))
        Vptest圖大小.Value = pTestS(VTest題號.Value, 2)
        ' Figure scale follows the same percent rule as the frame. A slider value of -10 gives 0.9
        ' × StereoMillerScale.
        pTestScale = CSng(StereoMillerScale * (1 + Vptest圖大小.Value / 100))
        pTestLabela.Text = Str(Vptest框大小.Value) & " : " & Str(Vptest圖大小.Value)
        WWMakeFlatTestPlot(VTest題號.Value)
        MeUpdate()  ' ----------------------------------------- 刷新
    End Sub
    ''' <summary>
    ''' Resizes the frame and saves the new size under the current question. Switching questions
    ''' later restores it.
    ''' </summary>
    Private Sub Vptest框大小_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Vptest框大小.Scroll
        pTestLabela.Text = Str(Vptest框大小.Value) & " : " & Str(Vptest圖大小.Value)

        WWpTestFrame(CSng(pTestWidth * (1 + Vptest框大小.Value / 100)))
        pTestS(VTest題號.Value, 1) = Vptest框大小.Value
        WWMakeFlatTestPlot(Val(VTest題號.Value))
        MeUpdate()  ' ----------------------------------------- 刷新

    End Sub
    ''' <summary>
    ''' Rescales the figure and saves the size under the current question, so VTest題號b can restore
    ''' it.
    ''' </summary>
    Private Sub Vptest圖大小_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Vptest圖大小.Scroll
        pTestLabela.Text = Str(Vptest框大小.Value) & " : " & Str(Vptest圖大小.Value)
        pTestScale = CSng(StereoMillerScale * (1 + Vptest圖大小.Value / 100))
        pTestS(VTest題號.Value, 2) = Vptest圖大小.Value
        WWMakeFlatTestPlot(Val(VTest題號.Value))
        MeUpdate()  ' ----------------------------------------- 刷新

    End Sub
#End Region

#Region "選項勾選"

    Private Sub GroupTest_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupTest.Enter


    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Clears the selection of entry index 5 in LBFunction, leaving other entries as they are.
        LBFunction.SetSelected(5, False)

    End Sub


#End Region




    Private Sub HScrollPlotFace_Scroll_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollPlotFace.Scroll
        ' 30 is the neutral slider position. A value of 30 keeps StereoPolyhedronScaleTemp
        ' unchanged, and 60 doubles it.
        StereoPolyhedronScale = StereoPolyhedronScaleTemp * HScrollPlotFace.Value / 30
        AllPlot()
    End Sub

    Private Sub StereoPG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StereoPG.Click
    End Sub

    Private Sub StereoMiller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StereoMiller.Click
    End Sub

    Private Sub MillerSymOp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MillerSymOp.Click

    End Sub
    Private Sub StereoPolyhedron_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StereoPolyhedron.Click
    End Sub

    Private Sub FlatSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

End Class
