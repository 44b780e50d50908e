' Draws filled polygons into off-screen buffers for several picture boxes, sets up the shared
' color table and those buffers, and handles a few menu events. Callers first load vertex
' coordinates into xx(1..n) and yy(1..n). A PlotFillPolygon variant then scales them about that
' view's center into the shared ppF array and fills. The shared Brushset, penSet and ppF are
' overwritten on every call. AllInitialPenBrushG1 must run before any drawing because it builds
' SuQBcolor and allocates every buffer. The orientation buttons reset Tmatrix and the function
' list toggles panels and flags; both then redraw through AllPlot.
Imports System.String
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports Crystal結晶.SuDeclar
Imports Crystal結晶.SuFunction
Imports Crystal結晶.SuSubFun


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private f As Integer


    ''' <summary>
    ''' Palette-index overload for the polyhedron view; Y is added, so yy grows downward here,
    ''' unlike the RGB overload below. The brush is replaced even when fewer than two vertices cause
    ''' an early exit. Example: Cx=200, Scale=100, xx(1)=0.5 gives X=250.
    ''' </summary>
    Public Sub PlotFillPolygon3(ByVal Nosu As Single, ByVal IICOLOR As Integer)
        Dim II As Integer
        Brushset = New SolidBrush(SuQBcolor(IICOLOR))
        If Nosu < 2 Then Exit Sub
        ' ppF gets exactly Nosu elements (0..Nosu-1), filled from the 1-based xx/yy entries.
        ReDim ppF(Nosu - 1)

        For II = 1 To Nosu
            ppF(II - 1).X = StereoPolyhedronCx + xx(II) * StereoPolyhedronScale
            ppF(II - 1).Y = StereoPolyhedronCy + yy(II) * StereoPolyhedronScale
        Next

        myBuffer3.Graphics.FillPolygon(Brushset, ppF)
    End Sub

    ''' <summary>
    ''' Uses whatever penSet the caller last assigned, and FlatpicMakeScale rather than pTestScale,
    ''' although it draws into the test buffer.
    ''' </summary>
    Private Sub PlotLineMake(ByVal x1!, ByVal y1!, ByVal x2!, ByVal y2!, ByVal cx!, ByVal cy!)
        myBufferTest.Graphics.DrawLine(penSet, cx + x1 * FlatpicMakeScale, cy + y1 * FlatpicMakeScale, cx + x2 * FlatpicMakeScale, cy + y2 * FlatpicMakeScale)
    End Sub


    ''' <summary>
    ''' Same fill as PlotFillPolygon3, but into the test buffer with a caller-given center and the
    ''' shared pTestScale, Y added.
    ''' </summary>
    Public Sub PlotFillPolygonPtest(ByVal Nosu As Single, ByVal IICOLOR As Integer, ByVal cx As Single, ByVal cy As Single)
        Dim II As Integer
        Brushset = New SolidBrush(SuQBcolor(IICOLOR))
        If Nosu < 2 Then Exit Sub
        ReDim ppF(Nosu - 1)

        For II = 1 To Nosu
            ppF(II - 1).X = cx + xx(II) * pTestScale
            ppF(II - 1).Y = cy + yy(II) * pTestScale
        Next

        myBufferTest.Graphics.FillPolygon(Brushset, ppF)
    End Sub

    ''' <summary>
    ''' RGB overload of the test-buffer fill; the brush is always fully opaque (alpha 255).
    ''' </summary>
    Public Sub PlotFillPolygonPtest(ByVal Nosu As Single, ByVal cx As Single, ByVal cy As Single, ByVal RR As Integer, ByVal GG As Integer, ByVal BB As Integer)
        Dim II As Integer
        Brushset = New SolidBrush(Color.FromArgb(255, RR, GG, BB))
        If Nosu < 2 Then Exit Sub
        ReDim ppF(Nosu - 1)

        For II = 1 To Nosu
            ppF(II - 1).X = cx + xx(II) * pTestScale
            ppF(II - 1).Y = cy + yy(II) * pTestScale
        Next

        myBufferTest.Graphics.FillPolygon(Brushset, ppF)
    End Sub
    ''' <summary>
    ''' Y is subtracted here, so positive yy points up on screen. Example: Cy=200, Scale=100,
    ''' yy(1)=0.5 gives Y=150.
    ''' </summary>
    Public Sub PlotFillPolygon3(ByVal Nosu As Single, ByVal RR As Integer, ByVal GG As Integer, ByVal BB As Integer)
        Dim II As Integer
        Brushset = New SolidBrush(Color.FromArgb(255, RR, GG, BB))
        If Nosu < 2 Then Exit Sub
        ReDim ppF(Nosu - 1)

        For II = 1 To Nosu
            ppF(II - 1).X = StereoPolyhedronCx + xx(II) * StereoPolyhedronScale
            ppF(II - 1).Y = StereoPolyhedronCy - yy(II) * StereoPolyhedronScale
        Next

        myBuffer3.Graphics.FillPolygon(Brushset, ppF)
    End Sub
    ''' <summary>
    ''' With Fill=1 the polygon is painted in the StereoMiller background color and then outlined in
    ''' the given color, which hides anything beneath it. Any other Fill value gives a solid fill. Y
    ''' is flipped as in the RGB polyhedron overload.
    ''' </summary>
    Public Sub PlotFillPolygonMI(ByVal Fill As Integer, ByVal Nosu As Single, ByVal RR As Integer, ByVal GG As Integer, ByVal BB As Integer)
        Dim j As Integer

        Brushset = New SolidBrush(Color.FromArgb(255, RR, GG, BB))
        penSet = New Pen(Color.FromArgb(255, RR, GG, BB), 1)

        If Nosu < 2 Then
            Exit Sub
        Else
            ReDim ppF(Nosu - 1)

            For j = 1 To Nosu
                ppF(j - 1).X = StereoMillerCx + xx(j) * StereoMillerScale
                ppF(j - 1).Y = StereoMillerCy - yy(j) * StereoMillerScale
            Next

            If Fill <> 1 Then
                myBufferMI.Graphics.FillPolygon(Brushset, ppF)

            End If
            If Fill = 1 Then
                Brushset = New SolidBrush(StereoMiller.BackColor)
                myBufferMI.Graphics.FillPolygon(Brushset, ppF)
                myBufferMI.Graphics.DrawPolygon(penSet, ppF)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws like PlotFillPolygonMI but for the symmetry-operation view. While SymOpDataStoreYN is
    ''' True it also records the polygon in row SymOpTotal, unless Fill=2, which draws without
    ''' recording. SymOpTotal is not advanced here, so a caller that does not step it between
    ''' polygons overwrites the same row.
    ''' </summary>
    Public Sub PlotFillPolygonSymOp(ByVal Fill As Integer, ByVal Nosu As Single, ByVal RR As Integer, ByVal GG As Integer, ByVal BB As Integer)
        Dim j As Integer, k As Integer

        Brushset = New SolidBrush(Color.FromArgb(255, RR, GG, BB))
        penSet = New Pen(Color.FromArgb(255, RR, GG, BB), 1)

        If Nosu < 2 Then
            Exit Sub
        Else
            ReDim ppF(Nosu - 1)

            For j = 1 To Nosu
                ppF(j - 1).X = MillerSymOpCx + xx(j) * MillerSymOpScale
                ppF(j - 1).Y = MillerSymOpCy - yy(j) * MillerSymOpScale
            Next

            If SymOpDataStoreYN = True And Fill <> 2 Then
                SymOpIDs(SymOpTotal).NoOfData = Nosu
                For k = 1 To Nosu
                    ' Stored values are pixel offsets from the view center, taken after scaling
                    ' and after the Y flip, not the original xx/yy values.
                    SymOpData(SymOpTotal, k - 1, 0) = ppF(k - 1).X - MillerSymOpCx
                    SymOpData(SymOpTotal, k - 1, 1) = ppF(k - 1).Y - MillerSymOpCy
                Next
            End If

            If Fill <> 1 Then
                myBufferSymOp.Graphics.FillPolygon(Brushset, ppF)
            End If
            If Fill = 1 Then
                Brushset = New SolidBrush(MillerSymOp.BackColor)
                myBufferSymOp.Graphics.FillPolygon(Brushset, ppF)
                myBufferSymOp.Graphics.DrawPolygon(penSet, ppF)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Main-form polygon fill using the picGP center and scale, Y flipped; it draws into myBuffer.
    ''' </summary>
    Public Sub PlotFillPolygonPP(ByVal Nosu As Single, ByVal RR As Integer, ByVal GG As Integer, ByVal BB As Integer)
        Dim II As Integer
        Brushset = New SolidBrush(Color.FromArgb(255, RR, GG, BB))
        If Nosu < 2 Then Exit Sub
        ReDim ppF(Nosu - 1)

        For II = 1 To Nosu
            ppF(II - 1).X = picGP.Cx + xx(II) * picGP.Scale
            ppF(II - 1).Y = picGP.Cy - yy(II) * picGP.Scale
        Next

        myBuffer.Graphics.FillPolygon(Brushset, ppF)

    End Sub

    ''' <summary>
    ''' Palette overload with the same geometry, but it draws through gStereop instead of myBuffer.
    ''' </summary>
    Public Sub PlotFillPolygonPP(ByVal Nosu As Single, ByVal iicolor As Integer)
        Dim II As Integer
        Brushset = New SolidBrush(SuQBcolor(iicolor))
        If Nosu < 2 Then Exit Sub
        ReDim ppF(Nosu - 1)

        For II = 1 To Nosu
            ppF(II - 1).X = picGP.Cx + xx(II) * picGP.Scale
            ppF(II - 1).Y = picGP.Cy - yy(II) * picGP.Scale
        Next

        gStereop.FillPolygon(Brushset, ppF)

    End Sub


    ''' <summary>
    ''' Overwrites xx(1..5) and yy(1..5) with a closed rectangle whose fifth point repeats the
    ''' first. It then passes the count 5, A and the color values on to PlotFillPolygon.
    ''' </summary>
    Private Sub PlotSquare(ByVal x0!, ByVal y0!, ByVal dx!, ByVal dy!, ByVal A!, ByVal RR!, ByVal GG!, ByVal BB!)
        xx(1) = x0
        yy(1) = y0
        xx(2) = x0 + dx
        yy(2) = y0
        xx(3) = x0 + dx
        yy(3) = y0 + dy
        xx(4) = x0
        yy(4) = y0 + dy
        xx(5) = x0
        yy(5) = y0
        PlotFillPolygon(5, A, RR, GG, BB)
    End Sub
    ''' <summary>
    ''' Fills paired lookup tables of fractional coordinates and their text. Eighths go into
    ''' GPNum/GPString and thirds and sixths into GPNumTH/GPStringTH, matched by index. Value 0
    ''' pairs with an empty label. The TH table is not in ascending order (entry 3 is 1/2).
    ''' </summary>
    Private Sub FindGPNumIni()
        GPNum(0) = 0
        GPNum(1) = 1 / 2
        GPNum(2) = 1 / 4
        GPNum(3) = 3 / 4
        GPNum(4) = 1 / 8
        GPNum(5) = 3 / 8
        GPNum(6) = 5 / 8
        GPNum(7) = 7 / 8

        GPString(0) = ""
        GPString(1) = "1/2"
        GPString(2) = "1/4"
        GPString(3) = "3/4"
        GPString(4) = "1/8"
        GPString(5) = "3/8"
        GPString(6) = "5/8"
        GPString(7) = "7/8"
        GPNumTH(0) = 0
        GPNumTH(1) = 1 / 3
        GPNumTH(2) = 2 / 3
        GPNumTH(3) = 1 / 2
        GPNumTH(4) = 1 / 6
        GPNumTH(5) = 5 / 6

        GPStringTH(0) = ""
        GPStringTH(1) = "1/3"
        GPStringTH(2) = "2/3"
        GPStringTH(3) = "1/2"
        GPStringTH(4) = "1/6"
        GPStringTH(5) = "5/6"

        GPtorr = 0.0001
    End Sub

    ''' <summary>
    ''' Builds the 16-color palette as brushes and colors, then allocates one BufferedGraphics per
    ''' drawing surface. Each buffer is sized to its control's DisplayRectangle at the moment of the
    ''' call. It must therefore run after the controls exist and before any plotting.
    ''' </summary>
    Public Sub AllInitialPenBrushG1()

        Dim R1 As Integer
        Dim Gbcolor As Integer
        Dim BBcolor As Integer
        Dim RBcolor As Integer
        Dim Rcc As Integer
        Dim M3 As Integer
        R1 = 256 * 256
        For M3 = 0 To 15
            ' QBColor returns a packed integer with blue in the high byte and red in the low byte.
            ' Example: QBColor(4)=128 gives blue 128\65536=0, remainder 128, green 128\256=0, red
            ' 128 Mod 256=128.
            BBcolor = QBColor(M3) \ (R1)
            RBcolor = QBColor(M3) - (BBcolor * R1)
            Gbcolor = RBcolor \ (256)
            Rcc = RBcolor Mod 256
            QBBrush(M3) = New SolidBrush(Color.FromArgb(255, Rcc, Gbcolor, BBcolor))
            SuQBcolor(M3) = Color.FromArgb(255, Rcc, Gbcolor, BBcolor)
        Next
        fontFamily = New FontFamily("Times New Roman")

        currentContext3 = BufferedGraphicsManager.Current

        myBuffer3 = currentContext3.Allocate(StereoPolyhedron.CreateGraphics, StereoPolyhedron.DisplayRectangle)

        currentContextMake = BufferedGraphicsManager.Current
        myBufferMake = currentContextMake.Allocate(NetPlotMake.CreateGraphics, NetPlotMake.DisplayRectangle)

        currentContextMI = BufferedGraphicsManager.Current
        myBufferMI = currentContextMI.Allocate(StereoMiller.CreateGraphics, StereoMiller.DisplayRectangle)

        currentContextSymOp = BufferedGraphicsManager.Current
        myBufferSymOp = currentContextSymOp.Allocate(MillerSymOp.CreateGraphics, MillerSymOp.DisplayRectangle)

        currentContextPG = BufferedGraphicsManager.Current
        myBufferPG = currentContextPG.Allocate(StereoPG.CreateGraphics, StereoPG.DisplayRectangle)
        currentContext = BufferedGraphicsManager.Current
        myBuffer = currentContext.Allocate(CreateGraphics, DisplayRectangle)

        currentContextNet = BufferedGraphicsManager.Current
        myBufferNet = currentContextNet.Allocate(NetPlot.CreateGraphics, NetPlot.DisplayRectangle)

        currentContextTest = BufferedGraphicsManager.Current
        myBufferTest = currentContextPG.Allocate(Ptest.CreateGraphics, Ptest.DisplayRectangle)
        ' Only the test buffer gets antialiasing and is cleared here; the other buffers keep
        ' default settings.
        myBufferTest.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        myBufferTest.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault

        ' Cleared to opaque white before MeUpdate, so the test surface starts blank.
        myBufferTest.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))

        MeUpdate()

    End Sub


    ' --- clicking
    Private Sub 初始設定0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 初始設定3.Click, 初始設定2.Click, 初始設定1.Click, 初始設定0.Click
        ' A sender that matches none of the four buttons leaves SenderIndex at 0. The new
        ' orientation is written to Tmatrix before AllPlot redraws with it.
        Dim SenderIndex As Integer
        If sender.Equals(初始設定0) Then SenderIndex = 0
        If sender.Equals(初始設定1) Then SenderIndex = 1
        If sender.Equals(初始設定2) Then SenderIndex = 2
        If sender.Equals(初始設定3) Then SenderIndex = 3
        origincoordinate(SenderIndex)
        AllPlot()

    End Sub

    ''' <summary>
    ''' Builds a preset view orientation from two elementary rotations. makeZ/makeY/makeX fill A and
    ''' B, AcrossB combines them into C, and C2A copies the result back into A. VB names are
    ''' case-insensitive, so A and a are the same local array. Case 3 combines Z -135 with X -45;
    ''' case 0 uses Z -90 on both lattice branches with an identity X(0).
    ''' </summary>
    Private Sub origincoordinate(ByVal Index As Integer)
        Dim a(4, 4) As Single
        Dim B(4, 4) As Single
        Dim c(4, 4) As Single

        Select Case Index
            Case 0
                If BLselect = "六方晶" Or BLselect = "菱形晶" Then
                    makeZ(-90, A)
                Else
                    makeZ(-90, A)
                End If
                makeX(0, B)
                AcrossB(A, B, C)
                C2A(A, C)
            Case 1
                makeZ(180, A)
                makeY(90, B)
                AcrossB(A, B, C)
                C2A(A, C)
            Case 2
                makeX(90, A)
                makeX(0, B)
                AcrossB(A, B, C)
                C2A(A, C)
            Case 3
                makeZ(-135, A)
                makeX(-45, B)
                AcrossB(A, B, C)
                C2A(A, C)
        End Select

        ' Only indices 1..4 are copied; row and column 0 of the 0..4 arrays are not carried into
        ' Tmatrix.
        Dim I As Integer, J As Integer
        For I = 1 To 4
            For J = 1 To 4
                Tmatrix(I, J) = A(I, J)
            Next J
        Next I

    End Sub

    ''' <summary>
    ''' Walks every list item on each change, so each panel's visibility and each flag follow that
    ''' item's current selection state in a multi-select list. "PointCase" and "Pen" change nothing.
    ''' </summary>
    Private Sub GBFunctionB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBFunction.SelectedIndexChanged
        Dim I As Integer

        For I = 0 To LBFunction.Items.Count - 1
            Select Case LBFunction.Items(I)
                Case "Rotation Axis"
                    If LBFunction.GetSelected(I) = True Then
                        GBAxisRotation.Visible = True
                    Else
                        GBAxisRotation.Visible = False
                    End If
                Case "Symmetry Operation"
                    If LBFunction.GetSelected(I) = True Then
                        GBOneStep.Visible = True
                    Else
                        GBOneStep.Visible = False
                    End If
                Case "Coord. Information"
                    If LBFunction.GetSelected(I) = True Then
                        GBAxisAbc.Visible = True
                    Else
                        GBAxisAbc.Visible = False
                    End If
                Case "C-Structure"
                    If LBFunction.GetSelected(I) = True Then
                        GB晶體結構.Visible = True
                    Else
                        GB晶體結構.Visible = False
                    End If
                Case "Motif-Type"
                    If LBFunction.GetSelected(I) = True Then
                        GBMotifType.Visible = True
                    Else
                        GBMotifType.Visible = False
                    End If
                Case "List GP SO"
                    If LBFunction.GetSelected(I) = True Then
                        GBGeneralPosition.Visible = True
                    Else
                        GBGeneralPosition.Visible = False
                    End If
                Case "PointCase"

                Case "Lattice"
                    If LBFunction.GetSelected(I) = True Then
                        YNPlotLattice = True
                    Else
                        YNPlotLattice = False
                    End If

                Case "Notes"

                    If LBFunction.GetSelected(I) = True Then
                        ' Label text and layout are reset each time Notes is selected, before
                        ' YNDisplayNotes turns the legend on.
                        Call NotesInitial()
                        YNDisplayNotes = 1

                    Else
                        YNDisplayNotes = 0
                    End If
                Case "Flat"
                    If LBFunction.GetSelected(I) = True Then
                        Call NotesInitial()
                        YNPlotFlatFigure = True
                        NetPlot.BackColor = Color.White
                        currentContextNet = BufferedGraphicsManager.Current
                        ' Reallocates the net buffer for the current NetPlot size, then clears it
                        ' to white with antialiasing on.
                        AllocateBuffer(currentContextNet, NetPlot, myBufferNet, myTargetNet)
                        myBufferNet.Graphics.SmoothingMode = SmoothingMode.AntiAlias
                        myBufferNet.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault

                        myBufferNet.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))
                        ' Returning here skips every later list item and the AllPlot call, so
                        ' items after "Flat" keep their previous visibility and flag state.
                        Exit Sub
                    Else
                        YNPlotFlatFigure = False
                    End If
                Case "Pen"

            End Select


        Next
        AllPlot()
    End Sub
    ''' <summary>
    ''' Sets the legend grid origin (300,640) and cell size (110 by 20), and fills label slots 0..4
    ''' and 7..11; other slots keep whatever they already held.
    ''' </summary>
    Private Sub NotesInitial()
        ExpconstY = 640
        ExpconstX = 300
        ExpDconstX = 110
        ExpDconstY = 20
        OtherW(0) = "C-axis Color"
        OtherW(1) = "Classification"
        OtherW(2) = "Cell"
        OtherW(3) = "Lattice sym."
        OtherW(4) = "Polyhedron"
        OtherW(7) = "Operator Symbol"
        OtherW(8) = "H-M Symbol"
        OtherW(9) = "名詞"
        OtherW(10) = "Patterson"
        OtherW(11) = "Choice"

    End Sub

    ''' <summary>
    ''' Draws the legend as a 4-row by 7-column grid, so OtherW must hold at least 28 entries (K
    ''' runs 0..27). Each non-empty label gets its text and a four-edge box in palette color 12.
    ''' Example: K=8 means I=1, J=1, giving the box corner (410,660), the far corner (520,680) and
    ''' text at (416,662).
    ''' </summary>
    Private Sub NotesLabel()
        Dim DConstTransX As Single, DConstTransY As Single
        Dim I As Integer, J As Integer, K As Integer

        myBuffer.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault

        For I = 0 To 3
            For J = 0 To 6

                BrushString = New SolidBrush(SuQBcolor(1))
                K = I * 7 + J
                ' VB string equality treats Nothing as "", so unset slots are skipped along with
                ' empty ones.
                If OtherW(K) = "" Then
                Else
                    DConstTransX = ExpDconstX * J + ExpconstX
                    DConstTransY = ExpDconstY * I + ExpconstY
                    Call PlotStringScale(OtherW(K), 12, DConstTransX + 6, DConstTransY + 2, 1)

                    penSet = New Pen(SuQBcolor(12), 1)
                    Call PlotLineScale(DConstTransX, DConstTransY, DConstTransX + ExpDconstX, DConstTransY, 1)
                    Call PlotLineScale(DConstTransX + ExpDconstX, DConstTransY, DConstTransX + ExpDconstX, DConstTransY + ExpDconstY, 1)
                    Call PlotLineScale(DConstTransX + ExpDconstX, DConstTransY + ExpDconstY, DConstTransX, DConstTransY + ExpDconstY, 1)
                    Call PlotLineScale(DConstTransX, DConstTransY + ExpDconstY, DConstTransX, DConstTransY, 1)

                End If
            Next J
        Next I

        ' Text rendering goes back to antialiasing after the labels, which are drawn with the
        ' system default.
        myBuffer.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

    End Sub

End Class
