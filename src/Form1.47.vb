' Draws a question's test sheet and lets the user build a net of faces by right-clicking on the
' net picture. WWMakeFlatTestPlot places up to five figure groups in a framed grid on an
' off-screen buffer, then copies the buffer to Ptest. In the net builder, every face lives in the
' shared FlatPPMake array as FlatEdgeMake vertices plus a closing copy of the first vertex, and
' NoFlatFaceMake counts the faces. WWMakeFlatPlotFirst seeds face 1 from MakeFirstPP. A
' right-click on an edge that only one face owns appends a mirrored copy of that face through
' MakeAddmYX. A right-click inside the newest face arms the context menu instead. Each geometry
' change ends by redrawing through WWMakeFlatPlot.
Option Strict Off
Option Explicit On
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to AllocateBuffer together with myBufferTest when the buffer for the Ptest box is set
    ''' up.
    ''' </summary>
    Private myTargetTest As Graphics

    ''' <summary>
    ''' Renders question 題號 for printing: frames its cells, numbers them, and draws each group's
    ''' figures or faces centred on its cell.
    ''' </summary>
    Private Sub WWMakeFlatTestPlot(題號 As Integer)
        Dim Xstart, Ystart As Single
        Dim gapY As Single
        Dim kt As Integer
        ' Wstart is half a cell's side, grown by the percentage on Vptest框大小. For example,
        ' pTestWidth 100 and value 20 give 100*1.2/2 = 60, so each cell is 120 wide.
        Dim Wstart As Single = pTestWidth * (1 + Vptest框大小.Value / 100) / 2
        Dim Lx1, Ly1, Lx2, Ly2, tx, ty As Single
        Dim Pstring As String
        Dim Nmin, Nmax As Integer

        With Me
            currentContextTest = BufferedGraphicsManager.Current
            AllocateBuffer(currentContextPG, Ptest, myBufferTest, myTargetTest)
            myBufferTest.Graphics.SmoothingMode = SmoothingMode.[AntiAlias]
            myBufferTest.Graphics.TextRenderingHint = TextRenderingHint.SystemDefault
            ' The buffer is cleared to opaque white so that nothing from the previous question
            ' stays on the sheet.
            myBufferTest.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))

            ' penSet is the shared pen used by the line helpers, and it starts here as solid black
            ' at width 1.
            penSet = New Pen(Color.FromArgb(255, 0, 0, 0), 1)

            For Nmin = 0 To 4   '大組圖
                ' A group with no figures leaves its cell empty.
                If pTestPP(題號, Nmin).第幾圖 > 0 Then

                    ' Cell centres sit at odd multiples of Wstart. With pTestS(題號,0) = 0, group 0
                    ' owns the tall left column and groups 1 to 4 fill a 2x2 block to its right.
                    ' Otherwise all five groups sit in a single row.
                    If pTestS(題號, 0) = 0 Then
                        Select Case Nmin
                            Case 0
                                Xstart = Wstart
                                Ystart = Wstart
                            Case 1
                                Xstart = 3 * Wstart
                                Ystart = Wstart
                            Case 2
                                Xstart = 5 * Wstart
                                Ystart = Wstart
                            Case 3
                                Xstart = 3 * Wstart
                                Ystart = 3 * Wstart
                            Case 4
                                Xstart = 5 * Wstart
                                Ystart = 3 * Wstart
                        End Select
                    Else
                        Select Case Nmin
                            Case 0
                                Xstart = Wstart
                                Ystart = Wstart
                            Case 1
                                Xstart = 3 * Wstart
                                Ystart = Wstart
                            Case 2
                                Xstart = 5 * Wstart
                                Ystart = Wstart
                            Case 3
                                Xstart = 7 * Wstart
                                Ystart = Wstart
                            Case 4
                                Xstart = 9 * Wstart
                                Ystart = Wstart
                        End Select
                    End If


                    ' Flat groups use 般12折 to choose between plain polygon outlines ("0") and a
                    ' bounding box with one or two dashed fold lines ("1" or "2").
                    If pTestPP(題號, Nmin).來自立體平面 = "平面" Then
                        Pstring = pTestPP(題號, Nmin).般12折
                        If Pstring = "0" Then '一般          
                            For Nmax = 1 To pTestPP(題號, Nmin).第幾圖
                                ' Edge kt runs to vertex kt+1, so pTestData must hold a closing
                                ' vertex at index 幾邊形+1.
                                For kt = 1 To pTestPP(題號, Nmin).幾邊形
                                    Lx1 = pTestData(題號, Nmin, Nmax, kt, 1)
                                    Ly1 = pTestData(題號, Nmin, Nmax, kt, 2)
                                    Lx2 = pTestData(題號, Nmin, Nmax, kt + 1, 1)
                                    Ly2 = pTestData(題號, Nmin, Nmax, kt + 1, 2)
                                    PlotLinepTest(Lx1, Ly1, Lx2, Ly2, Xstart, Ystart)
                                Next kt
                            Next Nmax

                        ElseIf Pstring = "1" OrElse Pstring = "2" Then '屋頂
                            ' The values start as sentinels. After the scan over every figure in
                            ' the group, Lx1 holds the minimum x, Ly1 the maximum x, tx the
                            ' minimum y and ty the maximum y.
                            Lx1 = 10000
                            Ly1 = -10000
                            tx = 10000
                            ty = -10000
                            For Nmax = 1 To pTestPP(題號, Nmin).第幾圖
                                For kt = 1 To pTestPP(題號, Nmin).幾邊形
                                    If Lx1 > pTestData(題號, Nmin, Nmax, kt, 1) Then Lx1 = pTestData(題號, Nmin, Nmax, kt, 1)
                                    If Lx1 > pTestData(題號, Nmin, Nmax, kt + 1, 1) Then Lx1 = pTestData(題號, Nmin, Nmax, kt + 1, 1)
                                    If Ly1 < pTestData(題號, Nmin, Nmax, kt, 1) Then Ly1 = pTestData(題號, Nmin, Nmax, kt, 1)
                                    If Ly1 < pTestData(題號, Nmin, Nmax, kt + 1, 1) Then Ly1 = pTestData(題號, Nmin, Nmax, kt + 1, 1)
                                    If tx > pTestData(題號, Nmin, Nmax, kt, 2) Then tx = pTestData(題號, Nmin, Nmax, kt, 2)
                                    If tx > pTestData(題號, Nmin, Nmax, kt + 1, 2) Then tx = pTestData(題號, Nmin, Nmax, kt + 1, 2)
                                    If ty < pTestData(題號, Nmin, Nmax, kt, 2) Then ty = pTestData(題號, Nmin, Nmax, kt, 2)
                                    If ty < pTestData(題號, Nmin, Nmax, kt + 1, 2) Then ty = pTestData(題號, Nmin, Nmax, kt + 1, 2)

                                Next kt
                            Next Nmax
                            ' These four lines trace the bounding rectangle.
                            PlotLinepTest(Lx1, tx, Ly1, tx, Xstart, Ystart)
                            PlotLinepTest(Ly1, ty, Ly1, tx, Xstart, Ystart)
                            PlotLinepTest(Ly1, ty, Lx1, ty, Xstart, Ystart)
                            PlotLinepTest(Lx1, tx, Lx1, ty, Xstart, Ystart)
                            penSet.DashOffset = 8
                            ' A grey dashed pen replaces penSet for the fold lines.
                            penSet = New Pen(Color.FromArgb(255, 50, 50, 50), 1)

                            penSet.DashStyle = DashStyle.Dash

                            If pTestPP(題號, Nmin).般12折 = 1 Then
                                ' Mode 1 draws one midline that halves the longer side. For
                                ' example, x spanning -4..4 and y spanning -2..2 gives a vertical
                                ' dashed line at x = 0 from y = -2 to 2.
                                If (Ly1 - Lx1) > (ty - tx) Then
                                    PlotLinepTest((Lx1 + Ly1) / 2, tx, (Lx1 + Ly1) / 2, ty, Xstart, Ystart)
                                Else
                                    PlotLinepTest(Lx1, (tx + ty) / 2, Ly1, (tx + ty) / 2, Xstart, Ystart)
                                End If
                            End If

                            ' Mode 2 draws both midlines, which splits the box into quarters.
                            If pTestPP(題號, Nmin).般12折 = 2 Then
                                PlotLinepTest((Lx1 + Ly1) / 2, tx, (Lx1 + Ly1) / 2, ty, Xstart, Ystart)
                                PlotLinepTest(Lx1, (tx + ty) / 2, Ly1, (tx + ty) / 2, Xstart, Ystart)
                            End If

                            ' The pen goes back to solid black before the small-figure pass and
                            ' the frame.
                            penSet = New Pen(Color.FromArgb(255, 0, 0, 0), 1)
                            penSet.DashStyle = DashStyle.Solid
                        End If
                        ' This pass runs for every flat group, whatever the value of 般12折.
                        For Nmax = 1 To pTestPP(題號, Nmin).第幾圖
                            WWSmallFigPlotFlatTest(題號, Nmin, Nmax, pTestPP(題號, Nmin).幾邊形, Xstart, Ystart)
                        Next Nmax

                    Else
                        ' Non-flat groups are drawn with mode 1 at their own cell. Group 0 also
                        ' gets a mode 3 drawing centred at (Wstart, 3*Wstart), which is the lower
                        ' half of the tall left column.
                        PlotFaceMake(題號, Nmin, Xstart, Ystart, 1)
                        Xstart = Wstart
                        Ystart = 3 * Wstart

                        If Nmin = 0 Then PlotFaceMake(題號, Nmin, Xstart, Ystart, 3)

                    End If

                End If
            Next Nmin

            ' gapY is the margin used both to inset the frame and to offset the labels.
            gapY = 3
            If pTestS(題號, 0) = 0 Then

                ' The labels 1 to 4 mark the cells of groups 1 to 4. Cell 0 carries the title
                ' instead, and Str puts a leading space before a non-negative question number.
                PlotStringScaleTest("Consolas", "1", 14, 2 * (Wstart + gapY), gapY * 2, 1, 255, 0, 0, 0)
                PlotStringScaleTest("Consolas", "2", 14, 4 * (Wstart + gapY), gapY * 2, 1, 255, 0, 0, 0)
                PlotStringScaleTest("Consolas", "3", 14, 2 * (Wstart + gapY), 2 * (Wstart + gapY), 1, 255, 0, 0, 0)
                PlotStringScaleTest("Consolas", "4", 14, 4 * (Wstart + gapY), 2 * (Wstart + gapY), 1, 255, 0, 0, 0)

                PlotStringScaleTest("新細明體", "第" & Str(VTest題號.Value) & " 題 (     )", 16, gapY * 1, gapY * 1, 2, 255, 0, 0, 0)
                penSet = New Pen(Color.FromArgb(255, 0, 0, 0), 2)
                ' The frame is an outer rectangle 6*Wstart by 4*Wstart, inset by gapY. A
                ' horizontal divider at y = 2*Wstart spans only the 2x2 block, and verticals at
                ' 2*Wstart and 4*Wstart separate the columns.
                PlotLineTest(gapY, gapY, 6 * Wstart - gapY, gapY)
                PlotLineTest(6 * Wstart - gapY, gapY, 6 * Wstart - gapY, 4 * Wstart - gapY)
                PlotLineTest(6 * Wstart - gapY, 4 * Wstart - gapY, gapY, 4 * Wstart - gapY)
                PlotLineTest(gapY, 4 * Wstart - gapY, gapY, gapY)
                PlotLineTest(2 * Wstart, 2 * Wstart, 6 * Wstart - gapY, 2 * Wstart)
                PlotLineTest(2 * Wstart, gapY, 2 * Wstart, 4 * Wstart - gapY)
                PlotLineTest(4 * Wstart, gapY, 4 * Wstart, 4 * Wstart - gapY)
            Else
                PlotStringScaleTest("Consolas", "1", 14, 2 * (Wstart + gapY), gapY * 2, 1, 255, 0, 0, 0)
                PlotStringScaleTest("Consolas", "2", 14, 4 * (Wstart + gapY), gapY * 2, 1, 255, 0, 0, 0)
                PlotStringScaleTest("Consolas", "3", 14, 6 * (Wstart + gapY), gapY * 2, 1, 255, 0, 0, 0)
                PlotStringScaleTest("Consolas", "4", 14, 8 * (Wstart + gapY), gapY * 2, 1, 255, 0, 0, 0)

                PlotStringScaleTest("新細明體", "第" & Str(VTest題號.Value) & " 題 (     )", 16, gapY * 1, gapY * 1, 2, 255, 0, 0, 0)
                penSet = New Pen(Color.FromArgb(255, 0, 0, 0), 2)
                ' In single-row mode the frame is a 10*Wstart by 2*Wstart strip with a divider
                ' every 2*Wstart.
                PlotLineTest(0 * Wstart, gapY, 10 * Wstart, gapY)
                PlotLineTest(0 * Wstart, 2 * Wstart - gapY, 10 * Wstart, 2 * Wstart - gapY)
                PlotLineTest(0 * Wstart, gapY, 0 * Wstart, 2 * Wstart - gapY)
                PlotLineTest(2 * Wstart, gapY, 2 * Wstart, 2 * Wstart - gapY)
                PlotLineTest(4 * Wstart, gapY, 4 * Wstart, 2 * Wstart - gapY)
                PlotLineTest(6 * Wstart, gapY, 6 * Wstart, 2 * Wstart - gapY)
                PlotLineTest(8 * Wstart, gapY, 8 * Wstart, 2 * Wstart - gapY)
                PlotLineTest(10 * Wstart, gapY, 10 * Wstart, 2 * Wstart - gapY)

            End If


            ' The buffer is rendered to its own target and then to a fresh Ptest Graphics, which
            ' Using disposes. Update then repaints the box at once.
            myBufferTest.Render()
            Using renderGraphics As Graphics = Ptest.CreateGraphics
                myBufferTest.Render(renderGraphics)
            End Using
            Ptest.Update()

        End With

    End Sub




    ''' <summary>
    ''' Any invalidation of the menu triggers MeUpdate.
    ''' </summary>
    Private Sub ContextMenuStrip1_Invalidated(sender As Object, e As System.Windows.Forms.InvalidateEventArgs) Handles ContextMenuStrip1.Invalidated
        MeUpdate()
    End Sub

    ''' <summary>
    ''' The menu is rebuilt on every opening. It gets its four edit items only when the last
    ''' right-click set FlatContextMenuStrip to "Appear"; otherwise it stays empty.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim item As String
        ContextMenuStrip1.Items.Clear()
        If FlatContextMenuStrip = "Appear" Then
            item = "左右互換"
            ContextMenuStrip1.Items.Add(item)
            item = "輪換"
            ContextMenuStrip1.Items.Add(item)
            item = "刪除"
            ContextMenuStrip1.Items.Add(item)
            item = "取消"
            ContextMenuStrip1.Items.Add(item)
        End If
        ContextMenuStrip1.Refresh()

        MeUpdate()
    End Sub

    ''' <summary>
    ''' Turns a right-click on the net into either a new mirrored face or a request to show the face
    ''' menu.
    ''' </summary>
    Private Sub FlatpicMake_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles NetPlotMake.MouseDown
        Dim FaceNow, EdgeNow As Integer
        Dim MakeFlatPoint(96, 2) As Single
        Dim PiX, PiY As Single
        Dim j, kk, k As Integer
        Dim Lx1, Ly1, Lx2, Ly2 As Single
        ' The flag is cleared on every press, including left clicks, so an "Appear" from an
        ' earlier click never carries over.
        FlatContextMenuStrip = "None"

        With Me

            If e.Button <> Windows.Forms.MouseButtons.Right Then Return

            kk = 0
            ' Pixels become net coordinates. For example, e.X = 250, FlatpicMakeCx = 200 and
            ' FlatpicMakeScale = 10 give PiX = 5.
            PiX = (e.X - FlatpicMakeCx) / FlatpicMakeScale
            PiY = (e.Y - FlatpicMakeCy) / FlatpicMakeScale

            ' kk counts the edges under the pointer, and the last hit's face and edge are kept. An
            ' edge shared by two faces gives kk = 2.
            For j = 1 To NoFlatFaceMake

                For k = 1 To FlatEdgeMake
                    Lx1 = FlatPPMake(j, k, 1)
                    Ly1 = FlatPPMake(j, k, 2)
                    Lx2 = FlatPPMake(j, k + 1, 1)
                    Ly2 = FlatPPMake(j, k + 1, 2)

                    If PointInLine(PiX, PiY, Lx1, Ly1, Lx2, Ly2) = True Then
                        FaceNow = j
                        EdgeNow = k
                        kk = kk + 1
                    End If

                Next k
            Next j

            If kk = 0 Then

                ' The inside test runs only after at least one face has been added by clicking.
                If NoFlatFaceMake = 1 Or FlatContexAppear = False Then Return

                ' Only the newest face is tested, and its FlatEdgeMake+1 points are copied into
                ' MakeFlatPoint (rows 0 to 96).
                For j = NoFlatFaceMake To NoFlatFaceMake
                    For k = 1 To FlatEdgeMake + 1
                        MakeFlatPoint(k, 1) = FlatPPMake(j, k, 1)
                        MakeFlatPoint(k, 2) = FlatPPMake(j, k, 2)
                    Next k
                    If PointInArea(PiX, PiY, FlatEdgeMake, MakeFlatPoint) = True Then
                        FlatContextMenuStrip = "Appear"
                        Return
                    End If
                Next j

            End If

            ' Nothing happens for a miss or for an ambiguous hit on a shared edge.
            If kk <> 1 Then Return

            FlatContextMenuStrip = "None"
            MakeTempjj = EdgeNow

            ' The face count grows first, so the new index gets fresh pattern slots and
            ' MakeTempjjj records which edge produced it.
            NoFlatFaceMake = NoFlatFaceMake + 1
            WWSmallFigFlat("new", NoFlatFaceMake)
            MakeTempjjj(NoFlatFaceMake) = MakeTempjj

            ' The copy includes the closing vertex, which MakeAddmYX also transforms.
            For k = 1 To FlatEdgeMake + 1
                FlatPPMake(NoFlatFaceMake, k, 1) = FlatPPMake(FaceNow, k, 1)
                FlatPPMake(NoFlatFaceMake, k, 2) = FlatPPMake(FaceNow, k, 2)
            Next k

            ' The copy is mirrored across the clicked edge. FlatContexAppear then enables the
            ' inside-face menu check.
            MakeAddmYX(NoFlatFaceMake, EdgeNow, "Y")
            FlatContexAppear = True
        End With

    End Sub


    ''' <summary>
    ''' Resets or trims the per-face pattern settings and keeps the face selector SplaneF in range.
    ''' </summary>
    Private Sub WWSmallFigFlat(id As String, No As Integer)
        Dim j As Integer

        Select Case UCase(id)
            Case "NEW"
                ' Slots 0 to 9 of face No get the defaults pattern 0, ratio 0.3, angle 0 and
                ' vertice 1.
                For j = 0 To 9
                    SmallFlatMake(No, j).Pattern = 0
                    SmallFlatMake(No, j).Rratio = 0.3
                    SmallFlatMake(No, j).Theda = 0
                    SmallFlatMake(No, j).vertice = 1
                Next j
                SplaneF.Maximum = No
                SmallFlatMakeNo = No
            Case "DELETE"
                ' DELETE moves the selection back when it points past face No, then reloads the
                ' controls from that face's slot 0. SratioF shows Rratio times ten, so 0.3 appears
                ' as 3.
                If SplaneF.Value > No Then
                    SplaneF.Value = No
                    SGRIDF.Value = 0
                    SverticeF.Value = SmallFlatMake(No, SGRIDF.Value).vertice
                    SpatternF.Value = SmallFlatMake(No, SGRIDF.Value).Pattern
                    SratioF.Value = SmallFlatMake(No, SGRIDF.Value).Rratio * 10
                    SthedaF.Value = SmallFlatMake(No, SGRIDF.Value).Theda
                End If
                SplaneF.Maximum = No
                SmallFlatMakeNo = No
        End Select

    End Sub

    ''' <summary>
    ''' Looks for another edge of face ii whose length matches edge jj, then rotates and shifts the
    ''' whole face so that the matching edge takes edge jj's place.
    ''' </summary>
    Private Sub MakeAddmZ(ii As Integer, jj As Integer)
        Dim DD, DD2 As Single
        Dim x1, y1, x2, y2 As Single
        Dim j, k As Integer
        Dim AA1(2, 2) As Single
        Dim LL As Single
        Dim Ln As Double = 0.001

        x1 = FlatPPMake(ii, jj, 1)
        y1 = FlatPPMake(ii, jj, 2)
        x2 = FlatPPMake(ii, jj + 1, 1)
        y2 = FlatPPMake(ii, jj + 1, 2)

        ' LL is the length of edge jj, from vertex jj to jj+1.
        LL = Sqrt((FlatPPMake(ii, jj, 1) - FlatPPMake(ii, jj + 1, 1)) ^ 2 + (FlatPPMake(ii, jj, 2) - FlatPPMake(ii, jj + 1, 2)) ^ 2)
        ' Edges after jj are checked in order, wrapping past the last one. For example, with
        ' FlatEdgeMake = 4 and jj = 3, j = 2 gives k = 5, which wraps to edge 1. Lengths within
        ' 0.001 count as equal.
        For j = 1 To FlatEdgeMake - 1
            k = jj + j
            If k > FlatEdgeMake Then k = k - FlatEdgeMake
            If Abs(LL - Sqrt((FlatPPMake(ii, k, 1) - FlatPPMake(ii, k + 1, 1)) ^ 2 + (FlatPPMake(ii, k, 2) - FlatPPMake(ii, k + 1, 2)) ^ 2)) < Ln Then Exit For
        Next j
        ' If no edge matched, the loop ran out with j = FlatEdgeMake and the face is left
        ' unchanged.
        If j > FlatEdgeMake - 1 Then Exit Sub

        x1 = FlatPPMake(ii, jj + 1, 1) - FlatPPMake(ii, jj, 1)
        y1 = FlatPPMake(ii, jj + 1, 2) - FlatPPMake(ii, jj, 2)
        XY2theda(x1, y1, DD)

        x2 = FlatPPMake(ii, k + 1, 1) - FlatPPMake(ii, k, 1)
        y2 = FlatPPMake(ii, k + 1, 2) - FlatPPMake(ii, k, 2)
        XY2theda(x2, y2, DD2)
        x1 = FlatPPMake(ii, jj, 1)
        y1 = FlatPPMake(ii, jj, 2)
        x2 = FlatPPMake(ii, k, 1)
        y2 = FlatPPMake(ii, k, 2)

        ' The rotation angle is the difference between the direction angles of the two edges.
        makeZ2D(-DD + DD2, AA1)

        ' Each vertex, including the closing one, is moved so that edge k's start is the origin,
        ' then rotated, then moved so that the origin lands on edge jj's start.
        For j = 1 To FlatEdgeMake + 1
            FlatPPMake(ii, j, 1) = FlatPPMake(ii, j, 1) - x2
            FlatPPMake(ii, j, 2) = FlatPPMake(ii, j, 2) - y2
            RotateZ2D(FlatPPMake(ii, j, 1), FlatPPMake(ii, j, 2), AA1, FlatPPMake(ii, j, 1), FlatPPMake(ii, j, 2))
            FlatPPMake(ii, j, 1) = FlatPPMake(ii, j, 1) + x1
            FlatPPMake(ii, j, 2) = FlatPPMake(ii, j, 2) + y1

        Next j
        ' Storing k lets the next call start its search after it, so repeated calls cycle through
        ' the equal-length edges.
        MakeTempjj = k

        WWMakeFlatPlot()
    End Sub

    ''' <summary>
    ''' Transforms face ii through the midpoint g of edge jj: rotate by -DD, negate Y ("Y") or X
    ''' ("X"), then rotate back by DD. This yields a reflection about a line through g.
    ''' </summary>
    Private Sub MakeAddmYX(ii As Integer, jj As Integer, xyString As String)
        Dim i As Integer
        Dim DD As Single
        Dim AA1(2, 2) As Single
        Dim AAA(10, 2), BBB(10, 2) As Single
        Dim x1, y1, x2, y2, gx, gy As Single

        x1 = FlatPPMake(ii, jj, 1)
        y1 = FlatPPMake(ii, jj, 2)
        x2 = FlatPPMake(ii, jj + 1, 1)
        y2 = FlatPPMake(ii, jj + 1, 2)
        ' g is the midpoint of edge jj, and all points are taken relative to it.
        gx = (x1 + x2) / 2
        gy = (y1 + y2) / 2

        For i = 1 To FlatEdgeMake + 1
            AAA(i, 1) = FlatPPMake(ii, i, 1) - gx
            AAA(i, 2) = FlatPPMake(ii, i, 2) - gy
        Next i

        ' Vertex jj+1 relative to g is half of edge jj's vector, so DD is the edge's direction
        ' angle.
        XY2theda(AAA(jj + 1, 1), AAA(jj + 1, 2), DD)
        makeZ2D(-DD, AA1)
        For i = 1 To FlatEdgeMake + 1
            RotateZ2D(AAA(i, 1), AAA(i, 2), AA1, BBB(i, 1), BBB(i, 2))
            If xyString = "Y" Then BBB(i, 2) = -BBB(i, 2)
            If xyString = "X" Then BBB(i, 1) = -BBB(i, 1)
        Next i

        makeZ2D(DD, AA1)
        For i = 1 To FlatEdgeMake + 1
            RotateZ2D(BBB(i, 1), BBB(i, 2), AA1, AAA(i, 1), AAA(i, 2))
        Next i

        For i = 1 To FlatEdgeMake + 1
            ' Every vertex is written back, shifted by g again.
            If i <> jj Or i <> jj + 1 Then
                FlatPPMake(ii, i, 1) = AAA(i, 1) + gx
                FlatPPMake(ii, i, 2) = AAA(i, 2) + gy
            End If
        Next
        ' The closing vertex is kept identical to vertex 1, whichever of the two sits on edge jj.
        If jj = 1 Then
            FlatPPMake(ii, FlatEdgeMake + 1, 1) = FlatPPMake(ii, 1, 1)
            FlatPPMake(ii, FlatEdgeMake + 1, 2) = FlatPPMake(ii, 1, 2)
        End If
        If jj = FlatEdgeMake Then
            FlatPPMake(ii, 1, 1) = FlatPPMake(ii, FlatEdgeMake + 1, 1)
            FlatPPMake(ii, 1, 2) = FlatPPMake(ii, FlatEdgeMake + 1, 2)
        End If
        WWMakeFlatPlot()
    End Sub

    ''' <summary>
    ''' Starts a new net with face 1 built from MakeFirstPP and its controls reset.
    ''' </summary>
    Private Sub WWMakeFlatPlotFirst()
        Dim j As Integer

        NoFlatFaceMake = 1
        FlatEdgeMake = FlatEdge
        WWSmallFigFlat("new", NoFlatFaceMake)
        SverticeF.Maximum = FlatEdge
        SpatternF.Value = 0

        ' Vertices are shifted so that vertex 1 is at the origin, then halved. For example,
        ' MakeFirstPP(1) = (4,6) and MakeFirstPP(2) = (10,6) give (3,0).
        For j = 1 To FlatEdgeMake + 1
            If j = 1 Then
                FlatPPMake(1, 1, 1) = 0
                FlatPPMake(1, 1, 2) = 0
            Else
                FlatPPMake(1, j, 1) = (MakeFirstPP(j, 1) - MakeFirstPP(1, 1)) / 2
                FlatPPMake(1, j, 2) = (MakeFirstPP(j, 2) - MakeFirstPP(1, 2)) / 2
            End If
        Next j

        ' MakeFirstPP then holds the shifted, halved points, so a second call halves them again.
        For j = 1 To FlatEdgeMake + 1
            MakeFirstPP(j, 1) = FlatPPMake(1, j, 1)
            MakeFirstPP(j, 2) = FlatPPMake(1, j, 2)
        Next j

        WWMakeFlatPlot()
    End Sub

End Class
