' Draws the flattened net of faces into the off-screen buffer for NetPlot. It first finds the
' bounding box of every face vertex in FlatPP and shifts the drawing by the negative of that box's
' scaled centre. It then draws each face's outline in black with the face number, and redraws
' edges in green or blue according to the code in FlatNeighbour's third slot. Next it draws each
' face's small figure. When NetConnect is checked, it adds red polylines through the Flat插點
' points.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private myTargetNet As Graphics


    Private Sub FlatPlot(ByVal FlagPlotFlatMake As Boolean)


        Dim Transx As Single
        Dim Transy As Single
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim sumx As Single
        Dim sumy As Single
        currentContextNet = BufferedGraphicsManager.Current
        AllocateBuffer(currentContextNet, NetPlot, myBufferNet, myTargetNet)
        '設定平滑
        myBufferNet.Graphics.SmoothingMode = _
       Drawing.Drawing2D.SmoothingMode.AntiAlias
        '設定字方向不變形
        myBufferNet.Graphics.TextRenderingHint = _
       Drawing.Text.TextRenderingHint.SystemDefault
        myBufferNet.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))
        ' This is the NUDNetScale value times 8, so a setting of 10 gives 80.
        StereoNetScale = NUDNetScale.Value * 80 / 10 '控制球面投影半徑
        '移動,再比大小移顯示在網路紙中間
        Dim Xtmax As Single = FlatPP(1, 1, 1)
        Dim Xtmin As Single = FlatPP(1, 1, 1)
        Dim Ytmax As Single = FlatPP(1, 1, 2)
        Dim Ytmin As Single = FlatPP(1, 1, 2)
        For I = 1 To NoFlatFace
            For J = 1 To FlatEdge
                If FlatPP(I, J, 1) > Xtmax Then Xtmax = FlatPP(I, J, 1)
                If FlatPP(I, J, 1) < Xtmin Then Xtmin = FlatPP(I, J, 1)
                If FlatPP(I, J, 2) > Ytmax Then Ytmax = FlatPP(I, J, 2)
                If FlatPP(I, J, 2) < Ytmin Then Ytmin = FlatPP(I, J, 2)
            Next J
        Next I
        ' For example, Xtmin = -2, Xtmax = 4 and a scale of 80 give Transx = -(2) * 80 / 2 = -80.
        Transx = -(Xtmin + Xtmax) * StereoNetScale / 2 '取顯示區中央為原點
        Transy = -(Ytmin + Ytmax) * StereoNetScale / 2
        myBufferNet.Graphics.TranslateTransform(Transx, Transy)
        ' The two axis ranges are merged into one range and rounded outward. For example, 3.2
        ' becomes 4, and Int floors -1.5 to -2.
        If Ytmax > Xtmax Then Xtmax = Ytmax
        If Ytmin < Xtmin Then Xtmin = Ytmin

        Xtmax = 1 + Int(Xtmax)
        Xtmin = Int(Xtmin)

        myBufferNet.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))
        ' Point FlatEdge + 1 is also copied, because each edge J runs to point J + 1, which closes
        ' the outline.
        For J = 1 To FlatEdge + 1
            MakeFirstPP(J, 1) = FlatPP(1, J, 1)
            MakeFirstPP(J, 2) = FlatPP(1, J, 2)
        Next J
        ' MakeFirstPP is filled just above, before WWMakeFlatPlotFirst runs.
        If FlagPlotFlatMake = True Then WWMakeFlatPlotFirst()

        '先畫好邊線
        For I = 1 To NoFlatFace
            sumx = 0
            sumy = 0
            ' The old pen is disposed before penSet is replaced, so no pen object is left behind.
            If penSet IsNot Nothing Then penSet.Dispose()
            penSet = New Pen(Color.FromArgb(255, 0, 0, 0), 1) '繪線工具筆
            For J = 1 To FlatEdge
                PlotLineFlat(FlatPP(I, J, 1), FlatPP(I, J, 2), FlatPP(I, J + 1, 1), FlatPP(I, J + 1, 2))
                sumx = FlatPP(I, J, 1) + sumx
                sumy = FlatPP(I, J, 2) + sumy
            Next J
            ' The label sits at the mean of the face's vertices. For example, a square at (0,0),
            ' (2,0), (2,2) and (0,2) is labelled at (1,1).
            PlotStringScaleNet("新細明體", Str(I), 12, sumx / FlatEdge, sumy / FlatEdge, _
                               1, 255, 255, 0, 0)
        Next I
        '先畫插點間的線
        For I = 1 To NoFlatFace
            For J = 1 To FlatEdge
                ' Edges with code 2 are skipped. Codes 3 and 4 draw in green and code 1 in blue.
                ' Any other code reuses the pen that was set last.
                If Not FlatNeighbour(I, J, 3) = 2 Then
                    If FlatNeighbour(I, J, 3) = 3 Or FlatNeighbour(I, J, 3) = 4 Then
                        If penSet IsNot Nothing Then penSet.Dispose()
                        penSet = New Pen(Color.FromArgb(255, 0, 200, 0), 1) '綠色線
                    End If
                    If FlatNeighbour(I, J, 3) = 1 Then
                        If penSet IsNot Nothing Then penSet.Dispose()
                        penSet = New Pen(Color.FromArgb(255, 0, 0, 200), 1)
                    End If
                    PlotLineFlat(FlatPP(I, J, 1), FlatPP(I, J, 2), FlatPP(I, J + 1, 1), FlatPP(I, J + 1, 2))
                End If
            Next J
        Next I

        '畫小圖
        For I = 1 To NoFlatFace
            WWSmallFigPlotFlat(I, jpoint)
        Next I
        '畫不連續線條
        If NetConnect.Checked = False Then Exit Sub

        If penSet IsNot Nothing Then penSet.Dispose()
        penSet = New Pen(Color.FromArgb(255, 200, 0, 0), 1)
        For I = 1 To NoFlatFace
            For J = 1 To FlatEdge
                If FlatNeighbour(I, J, 3) = 4 Then '插點數為4個的
                    ' Edges with four points get two polylines: K 1 to 3 joins points 1 to 4, and
                    ' K 5 to 7 joins points 5 to 8. Points 4 and 5 are never joined.
                    For K = 1 To 3
                        PlotLineFlat(Flat插點(I, J, K, 1), Flat插點(I, J, K, 2), Flat插點(I, J, K + 1, 1), Flat插點(I, J, K + 1, 2))
                    Next K
                End If
            Next J
        Next I
        For I = 1 To NoFlatFace
            For J = 1 To FlatEdge
                If FlatNeighbour(I, J, 3) = 4 Then '插點數為4個的
                    For K = 5 To 7
                        PlotLineFlat(Flat插點(I, J, K, 1), Flat插點(I, J, K, 2), Flat插點(I, J, K + 1, 1), Flat插點(I, J, K + 1, 2))
                    Next K
                End If
            Next J
        Next I
        For I = 1 To NoFlatFace
            For J = 1 To FlatEdge
                If FlatNeighbour(I, J, 3) = 3 Then '插點數為3個的
                    ' Edges with three points get one polyline of five segments through points 1
                    ' to 6.
                    For K = 1 To 5
                        PlotLineFlat(Flat插點(I, J, K, 1), Flat插點(I, J, K, 2), Flat插點(I, J, K + 1, 1), Flat插點(I, J, K + 1, 2))
                    Next K
                End If
            Next J
        Next I
    End Sub


End Class
