' Builds and draws a flat net of a polyhedron and handles several controls of the form.
' FlatGetOriginData copies each face's vertex loop from jface into FlatPP and pairs faces that
' share an edge in FlatNeighbour. It then moves the lowest-z vertex to the origin and turns the
' model so one edge of that vertex's face lies along +x. Only after that does it hand off to the
' unfolding and plotting routines, and that order is required. Flat避免錯誤平面展開圖 adjusts the net
' number just before the connected-face search, and WWMakeFlatPlot redraws the FlatPPMake net on
' NetPlotMake through a double buffer.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports System.Security.Cryptography

Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Graphics target for NetPlotMake, handed to AllocateBuffer together with myBufferMake in
    ''' WWMakeFlatPlot.
    ''' </summary>
    Private myTargetMake As Graphics

#Region " Windows 窗體設計工具產生的程式碼 "


#End Region

    ''' <summary>
    ''' Works from the normals of faces k1 and k2 in NormXYZ. It returns their normalised cross
    ''' product in c1..c3 and a point x1..x3 along their bisector.
    ''' </summary>
    Private Sub Face交點(ByVal k1 As Single, ByVal k2 As Single, ByRef c1 As Single, ByRef c2 As Single, ByRef c3 As Single, ByRef x1 As Single, ByRef x2 As Single, ByRef x3 As Single)
        '夾角
        Dim NetLorderelSave As Single
        'c1 c2 c3為兩法向量外積的單位向量，NetLorderelSave為兩法向量夾角
        VectorCrossNorm(NormXYZ(k1, 1), NormXYZ(k1, 2), NormXYZ(k1, 3), NormXYZ(k2, 1), NormXYZ(k2, 2), NormXYZ(k2, 3), c1, c2, c3, NetLorderelSave)
        'x1 x2 x3 為兩法向量相加(角平分線方向)
        x1 = NormXYZ(k1, 1) + NormXYZ(k2, 1)
        x2 = NormXYZ(k1, 2) + NormXYZ(k2, 2)
        x3 = NormXYZ(k1, 3) + NormXYZ(k2, 3)
        ' Suppose the normals are unit vectors and cosLorderel gives the cosine of the half angle
        ' θ/2. Then |n1+n2| = 2cos(θ/2), so x·n1 = (1+cosθ)/(2cos²(θ/2)) = 1, and likewise x·n2 =
        ' 1. That puts x on both planes n·x = 1, for example at length √2 when θ = 90°.
        Dim LengTemp As Single = Math.Sqrt(x1 * x1 + x2 * x2 + x3 * x3) * cosLorderel(NetLorderelSave / 2)
        '除以長度及半角的餘弦
        x1 = x1 / LengTemp
        x2 = x2 / LengTemp
        x3 = x3 / LengTemp
    End Sub

    Private Sub HScrollPlotFace_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        ' A scroll value of 30 restores StereoPolyhedronScaleTemp, and 60 doubles it.
        StereoPolyhedronScale = StereoPolyhedronScaleTemp * HScrollPlotFace.Value / 30
        AllPlot()
    End Sub

    Private Sub PlotFaceID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Cycles IdPlotFace1 through 1, 2, 3 and back to 1 before the polyhedron is redrawn.
        IdPlotFace1 += 1
        If IdPlotFace1 = 4 Then IdPlotFace1 = 1
        DrawStereoPolyhedron()
    End Sub

    ''' <summary>
    ''' Reads NUDNetNo into NUDNetNoValue and moves listed values to a neighbouring allowed value
    ''' for the current PGselectDetail and MillerSelect pair. Any value that is not listed passes
    ''' through unchanged.
    ''' </summary>
    Private Sub Flat避免錯誤平面展開圖()
        NUDNetNoValue = Convert.ToInt32(NUDNetNo.Value)
        ' The Ifs run one after another, but no replacement value is tested again later in its own
        ' block, so each value is moved at most once.
        If PGselectDetail = "23*3*" Then
            If MillerSelect = "hkl" Then
                If NUDNetNoValue = 8 Then NUDNetNoValue = 9
                If NUDNetNoValue = 12 Then NUDNetNoValue = 13
            End If
            If MillerSelect = "HHl" Then
                If NUDNetNoValue = 9 Then NUDNetNoValue = 10
            End If
            If MillerSelect = "hhL" Then
                If NUDNetNoValue = 8 Then NUDNetNoValue = 9
                If NUDNetNoValue = 10 Then NUDNetNoValue = 11
            End If
        End If

        If PGselectDetail = "432" Then
            If MillerSelect = "hkl" Then
                If NUDNetNoValue = 8 Then NUDNetNoValue = 9
                ' For 432 with hkl, the values 11 through 15 all become 16; a control value of 13,
                ' for example, yields 16.
                If NUDNetNoValue = 11 Then NUDNetNoValue = 16
                If NUDNetNoValue = 12 Then NUDNetNoValue = 16
                If NUDNetNoValue = 13 Then NUDNetNoValue = 16
                If NUDNetNoValue = 14 Then NUDNetNoValue = 16
                If NUDNetNoValue = 15 Then NUDNetNoValue = 16
            End If
            If MillerSelect = "hk0" Then
                If NUDNetNoValue = 10 Then NUDNetNoValue = 11
            End If
        End If

        If PGselectDetail = "4*32*" Then
            If MillerSelect = "hkl" Then
                If NUDNetNoValue >= 14 Then NUDNetNoValue = 13
            End If
            If MillerSelect = "hk0" Then
                If NUDNetNoValue = 10 Then NUDNetNoValue = 11
            End If
        End If

        If PGselectDetail = "43*2*" Then
            If MillerSelect = "hkl" Then
                If NUDNetNoValue = 8 Then NUDNetNoValue = 9
                ' Every value from 10 to 16 collapses to 17 here, while 8 becomes 9 and 20 becomes
                ' 19.
                If NUDNetNoValue >= 10 And NUDNetNoValue <= 16 Then NUDNetNoValue = 17
                If NUDNetNoValue = 20 Then NUDNetNoValue = 19
            End If
            If MillerSelect = "HHl" Then
                If NUDNetNoValue = 10 Then NUDNetNoValue = 11
            End If
            If MillerSelect = "hk0" Then
                If NUDNetNoValue = 10 Then NUDNetNoValue = 11

            End If
        End If
    End Sub

    ''' <summary>
    ''' Must run in this order: neighbours are found on the raw coordinates, the lowest point is
    ''' then moved to the origin, and only then are the model turned, unfolded and plotted.
    ''' </summary>
    Private Sub FlatGetOriginData()
        Dim cx As Single
        Dim cy As Single
        Dim cz As Single
        Dim cnet As Single
        Dim i1 As Int32
        Dim j1 As Int32

        Dim MinK1 As Int32
        Dim MinK2 As Int32
        Dim MinPX As Single
        Dim MinPY As Single
        Dim MinPZ As Single
        Dim sss As Single

        ' Clears all 96×6 slots so unused vertex slots keep the -1000 marker and every edge starts
        ' with no neighbour.
        For i1 = 1 To 96
            For j1 = 1 To 6
                FlatPP(i1, j1, 1) = -1000
                FlatPP(i1, j1, 2) = -1000
                FlatPP(i1, j1, 3) = -1000
                FlatNeighbour(i1, j1, 1) = 0
                FlatNeighbour(i1, j1, 2) = 0
                FlatNeighbour(i1, j1, 3) = -1
            Next j1
        Next i1

        NoFlatFace = NoOfFace
        ' Every face is given the point count of face 1. FlatEdge is one less because edge j runs
        ' from point j to point j+1, so the last point closes the loop.
        FlatPoint = jpoint(1)
        FlatEdge = FlatPoint - 1

        For i1 = 1 To NoFlatFace
            For j1 = 1 To FlatPoint
                FlatPP(i1, j1, 1) = jface(i1, j1, 1)
                FlatPP(i1, j1, 2) = jface(i1, j1, 2)
                FlatPP(i1, j1, 3) = jface(i1, j1, 3)
            Next j1
        Next i1

        Flat有連接Edge = 0

        ' Compares each edge of every face with each edge of every later face. A match needs exact
        ' Single equality of both endpoints and is recorded on both faces.
        For i1 = 1 To NoFlatFace - 1
            For j1 = 1 To FlatEdge
                For k1 = i1 + 1 To NoFlatFace
                    For k2 = 1 To FlatEdge
                        If FlatPP(i1, j1, 1) = FlatPP(k1, k2, 1) And FlatPP(i1, j1, 2) = FlatPP(k1, k2, 2) And FlatPP(i1, j1, 3) = FlatPP(k1, k2, 3) Then
                            If FlatPP(i1, j1 + 1, 1) = FlatPP(k1, k2 + 1, 1) And FlatPP(i1, j1 + 1, 2) = FlatPP(k1, k2 + 1, 2) And FlatPP(i1, j1 + 1, 3) = FlatPP(k1, k2 + 1, 3) Then
                                FlatNeighbour(i1, j1, 1) = k1
                                FlatNeighbour(i1, j1, 2) = k2
                                FlatNeighbour(k1, k2, 1) = i1
                                FlatNeighbour(k1, k2, 2) = j1
                                ' Only edges of face 1 are counted, so this tells whether face 1
                                ' touches any other face.
                                If i1 = 1 Then Flat有連接Edge += 1
                            End If
                        End If

                        ' Catches a shared edge whose endpoints appear in reverse order on the
                        ' other face, which is how adjacent faces usually list a common edge.
                        If FlatPP(i1, j1, 1) = FlatPP(k1, k2 + 1, 1) And FlatPP(i1, j1, 2) = FlatPP(k1, k2 + 1, 2) And FlatPP(i1, j1, 3) = FlatPP(k1, k2 + 1, 3) Then
                            If FlatPP(i1, j1 + 1, 1) = FlatPP(k1, k2, 1) And FlatPP(i1, j1 + 1, 2) = FlatPP(k1, k2, 2) And FlatPP(i1, j1 + 1, 3) = FlatPP(k1, k2, 3) Then

                                FlatNeighbour(i1, j1, 1) = k1
                                FlatNeighbour(i1, j1, 2) = k2
                                FlatNeighbour(k1, k2, 1) = i1
                                FlatNeighbour(k1, k2, 2) = j1
                                If i1 = 1 Then Flat有連接Edge += 1
                            End If
                        End If
                    Next k2
                Next k1
            Next j1
        Next i1

        myBufferNet.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))

        ' With no edge shared with face 1, the net area is left blank and nothing is unfolded.
        If Flat有連接Edge = 0 Then Exit Sub

        Dim ss As String

        For i1 = 1 To NoFlatFace
            ss = Str(i1) & "=="
            For j1 = 1 To FlatEdge
                If FlatNeighbour(i1, j1, 1) <> 0 Then '這象徵連接
                    ss = ss & "(" & Str(FlatNeighbour(i1, j1, 1)) & Str(FlatNeighbour(i1, j1, 2)) & ")"
                End If
            Next j1
        Next i1

        '找到z值最小的點
        Dim JR As Int32
        Dim JC As Int32
        MinK1 = 0
        MinK2 = 0
        MinPZ = 10000
        ' Only edge start points are searched, so -1000 slots are never read. Strict < keeps the
        ' first vertex found when z values tie, and JR/JC name that vertex's face and index.
        For k1 = 1 To NoFlatFace
            For k2 = 1 To FlatEdge
                If FlatPP(k1, k2, 3) < MinPZ Then
                    JR = k1
                    JC = k2
                    MinPX = FlatPP(k1, k2, 1)
                    MinPY = FlatPP(k1, k2, 2)
                    MinPZ = FlatPP(k1, k2, 3)
                End If
            Next k2
        Next k1

        '所有點減掉z值最小的點，讓該點成為原點
        For k1 = 1 To NoFlatFace
            For k2 = 1 To FlatPoint
                FlatPP(k1, k2, 1) = FlatPP(k1, k2, 1) - MinPX
                FlatPP(k1, k2, 2) = FlatPP(k1, k2, 2) - MinPY
                FlatPP(k1, k2, 3) = FlatPP(k1, k2, 3) - MinPZ
            Next k2
        Next k1

        '以下設定全部的面FlatFaceYes為假(尚未與原點面相連接)

        '一完成連接，該面就設定為TRUE
        '原點面設定為一完成連接
        '從原點面開始將它與所有連接的面一一完成連接

        For k1 = 1 To NoFlatFace
            FlatFaceYes(k1) = False
            Flat單向連接面數(k1) = 0
            For k2 = 1 To 5
                Flat單向連接面(k1, k2) = 0
            Next k2
        Next k1

        ' The face holding the lowest vertex is the root of the net and the only face counted as
        ' joined at first.
        FlatFaceYes(JR) = True
        Flat已連接面數 = 1


        ' The net number is corrected before Flat尋找連接面 starts its search from the root face.
        Flat避免錯誤平面展開圖()
        Flat尋找連接面(JR, 1)

        '設JC為邊線的第一點，則JC+1為邊線的第二點，
        '將JC+1點的向量轉到(1,0,0)，所有點依此轉動
        Dim JC2 As Int32
        ' JC is at most FlatEdge, so JC+1 is always a real vertex. Because point JC is now the
        ' origin, the JC+1 coordinates are the edge's direction vector.
        JC2 = JC + 1
        VectorCrossNormFirst(FlatPP(JR, JC2, 1), FlatPP(JR, JC2, 2), FlatPP(JR, JC2, 3), 1, 0, 0, cx, cy, cz, cnet)
        ' An edge already along +x needs no turn and one along -x a half turn; the cross product
        ' then gives no axis, so the z axis is used.
        If cx = 0 And cy = 0 And cz = 0 Then
            cz = 1
            If FlatPP(JR, JC2, 1) < 0 Then cnet = 180
        End If
        FaceRG(cx, cy, cz, cnet)
        ' The same turn set by FaceRG is applied to every vertex of every face, so shared edges
        ' found earlier still coincide.
        For i1 = 1 To NoFlatFace
            For j1 = 1 To FlatPoint
                D3ChangeCoordinateStay1(FlatPP(i1, j1, 1), FlatPP(i1, j1, 2), FlatPP(i1, j1, 3))
            Next j1
        Next i1

        '接著完成面旋轉
        Flat完成面旋轉(JR, JC)

        ' The net is normalised and flattened with a factor of 1 before it is drawn.
        sss = 1
        FlatNorm(sss)

        Flat展平連接(sss)
        FlatPlot(True)
    End Sub

    Private Sub NetPlotClear()
        ' Reallocates the net buffer and clears it to white without drawing any geometry.
        currentContextNet = BufferedGraphicsManager.Current
        AllocateBuffer(currentContextNet, NetPlot, myBufferNet, myTargetNet)
        myBufferNet.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        myBufferNet.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault

        myBufferNet.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))

        ' A NUDNetScale value of 10 gives 80, and 5 gives 40.
        StereoNetScale = 80 * NUDNetScale.Value / 10

        myBufferNet.Render()
        ' Renders to the buffer's own target and also to a fresh Graphics from NetPlot, then
        ' forces the control to repaint.
        Using gNet As Graphics = NetPlot.CreateGraphics
            myBufferNet.Render(gNet)
        End Using
        NetPlot.Update()
    End Sub

    Private Sub FlatpicMake_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NetPlotMake.MouseDoubleClick

        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Left
                ' The click position is kept in FlatpicMakeCx/Cy only when a Miller form is
                ' chosen; a right double-click does nothing.
                If MillerSelect <> "None" Then
                    FlatpicMakeCx = e.X
                    FlatpicMakeCy = e.Y
                    WWMakeFlatPlot()
                End If

            Case System.Windows.Forms.MouseButtons.Right
        End Select
    End Sub

    Private Sub WWMakeFlatPlot()
        currentContextMake = BufferedGraphicsManager.Current
        AllocateBuffer(currentContextPG, NetPlotMake, myBufferMake, myTargetMake)
        myBufferMake.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        myBufferMake.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
        myBufferMake.Graphics.Clear(Color.FromArgb(255, 192, 192, 255))
        ' The label shows the fold mode for values 0, 1 and 2; any other value draws no label.
        If Suindex.般12折 = 0 Then PlotStringScaleMake("Consolas", "FlatpicMake 一般", 12, 2, 2, 1, 255, 0, 0, 0)
        If Suindex.般12折 = 1 Then PlotStringScaleMake("Consolas", "FlatpicMake 一摺", 12, 2, 2, 1, 255, 0, 0, 0)
        If Suindex.般12折 = 2 Then PlotStringScaleMake("Consolas", "FlatpicMake 二摺", 12, 2, 2, 1, 255, 0, 0, 0)

        penSet = New Pen(Color.FromArgb(255, 0, 0, 0), 1)
        ' Draws each face's edge from point j to point j+1 with the shared black penSet, using the
        ' FlatPPMake coordinates.
        For i1 = 1 To NoFlatFaceMake
            For j1 = 1 To FlatEdgeMake
                PlotLineFlatMake(FlatPPMake(i1, j1, 1), FlatPPMake(i1, j1, 2), FlatPPMake(i1, j1 + 1, 1), FlatPPMake(i1, j1 + 1, 2))
            Next j1
        Next i1

        ' After all outlines are drawn, each face gets its small figure, so those figures are
        ' painted over the edges.
        For i1 = 1 To NoFlatFaceMake
            WWSmallFigPlotFlatMake(i1, FlatEdgeMake)
        Next i1

        myBufferMake.Render()
        Using gMake As Graphics = NetPlotMake.CreateGraphics
            myBufferMake.Render(gMake)
        End Using
        NetPlotMake.Update()
    End Sub

End Class
