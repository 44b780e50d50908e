' Draws crystallographic symmetry symbols onto a projection: point-group symbols for a
' stereographic-style view, and operation symbols (axes, screw axes, inversion marks) placed
' between two 3D points. DrawSymmetry2D and the plotAc… helpers call plotA2346 and the plotA鏡
' family with direction, shape and rotation arguments. OperationSymmetryDataP builds motif
' outlines and marker vertices in xYz1, projects them through Tmatrix into the shared xx/yy
' buffers, and draws them. It relies on xx/yy slots 21+ and 41+ to keep projected points across
' later overwrites. PicOSsymboltest first maps fractional coordinates to Cartesian through
' LatticeCoordinate, then hands them to OSsymbolPlot.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The two longitude calls at 0 and 180 draw first, so every point-group branch below draws
    ''' over the same pair of reference lines.
    ''' </summary>
    Private Sub DrawSymmetry2D()
        ProjectionLongitude(0, 0, 7, 1, 1)
        ProjectionLongitude(180, 0, 7, 1, 1)
        ' PGselectDetail holds a point-group symbol. "3m" and "3m1" share one branch, and an
        ' unmatched symbol draws only the two longitudes.
        Select Case PGselectDetail
            Case "1"
                plotA鏡(0, 0, 1, 7, 1)
            Case "2"
                ' For "2", the 單斜晶系bc setting picks between one symbol along z with one plotA鏡
                ' call, and a pair of symbols at ±y with plotA鏡 calls along x and z.
                If 單斜晶系bc = "c" Then
                    plotA2346(0, "二圓弧", 0, 0, 1, "", 0, 1)
                    plotA鏡(0, 0, 1, 7, 1)
                Else
                    plotA2346(0, "二圓弧", 0, 1, 0, "", 0, 1)
                    plotA2346(0, "二圓弧", 0, -1, 0, "", 0, 1)
                    plotA鏡(1, 0, 0, 7, 1)
                    plotA鏡(0, 0, 1, 7, 1)
                End If
            Case "3"
                plotA2346(0, "三角形", 0, 0, 1, "", 3, 1)
            Case "4"
                plotA2346(0, "四角形", 0, 0, 1, "z45", 2, 1)
            Case "6"
                plotA2346(0, "六角形", 0, 0, 1, "", 6, 1)
            Case "m"
                plotA鏡(0, 0, 1, 7, 1)
                plotA鏡(1, 0, 0, 10, 3)
            Case "2mm"
                plotA鏡2(10, 3)
                plotA2346(0, "二圓弧", 0, 0, 1, "", 0, 1)
            Case "3m", "3m1"
                plotA鏡6(10, 3)
                plotA2346(0, "三角形", 0, 0, 1, "", 3, 1)
            Case "31m"
                plotA鏡6轉(10, 3)
                plotA2346(0, "三角形", 0, 0, 1, "", 3, 1)
            Case "4mm"
                plotA鏡4(10, 3)
                plotA2346(0, "四角形", 0, 0, 1, "z45", 2, 1)
            Case "6mm"
                plotA鏡6(10, 3)
                plotA鏡6轉(10, 3)
                plotA2346(0, "六角形", 0, 0, 1, "", 6, 1)
        End Select
    End Sub

    ''' <summary>
    ''' Places the same shape at the four in-plane directions ±x and ±y, all with the same "z45"
    ''' string. The fill mode and shape come from the caller.
    ''' </summary>
    Private Sub plotAc44(ByVal Fill As Int32, ByVal 形狀 As String)
        plotA2346(Fill, 形狀, 1, 0, 0, "z45", 2, 1)
        plotA2346(Fill, 形狀, -1, 0, 0, "z45", 2, 1)
        plotA2346(Fill, 形狀, 0, 1, 0, "z45", 2, 1)
        plotA2346(Fill, 形狀, 0, -1, 0, "z45", 2, 1)
    End Sub
    ''' <summary>
    ''' In these helpers the number in each z-string equals the direction's angle minus 90, modulo
    ''' 180. For example, +x (0°) gets "z90" (−90 ≡ 90), and +y (90°) gets "" (0).
    ''' </summary>
    Private Sub plotAc24(ByVal Fill As Int32)
        plotA2346(Fill, "二圓弧", 1, 0, 0, "z90", 0, 1)
        plotA2346(Fill, "二圓弧", -1, 0, 0, "z90", 0, 1)
        plotA2346(Fill, "二圓弧", 0, 1, 0, "", 0, 1)
        plotA2346(Fill, "二圓弧", 0, -1, 0, "", 0, 1)
    End Sub
    ''' <summary>
    ''' Same four directions as plotAc24, but the third coordinate is 1 instead of 0.
    ''' </summary>
    Private Sub plotAc24s()
        plotA2346(0, "二圓弧", 1, 0, 1, "z90", 0, 1)
        plotA2346(0, "二圓弧", -1, 0, 1, "z90", 0, 1)
        plotA2346(0, "二圓弧", 0, 1, 1, "", 0, 1)
        plotA2346(0, "二圓弧", 0, -1, 1, "", 0, 1)
    End Sub
    ''' <summary>
    ''' Diagonal directions. Example: (1,1) is at 45°, and 45−90 gives "z-45"; (−1,−1) is at 225°,
    ''' and 225−90 gives "z135".
    ''' </summary>
    Private Sub plotAc24轉()
        plotA2346(0, "二圓弧", 1, 1, 0, "z-45", 0, 1)
        plotA2346(0, "二圓弧", 1, -1, 0, "z45", 0, 1)
        plotA2346(0, "二圓弧", -1, 1, 0, "z45", 0, 1)
        plotA2346(0, "二圓弧", -1, -1, 0, "z135", 0, 1)
    End Sub
    Private Sub plotAc34轉s()
        plotA2346(0, "三角形", 1, 1, 1, "z-15", 3, 1)
        plotA2346(0, "三角形", 1, -1, 1, "z15", 3, 1)
        plotA2346(0, "三角形", -1, 1, 1, "z75", 3, 1)
        plotA2346(0, "三角形", -1, -1, 1, "z-75", 3, 1)
    End Sub
    ''' <summary>
    ''' Draws the same four triangles as plotAc34轉s, using the "三角形逆" shape and last argument 2. It
    ''' then adds a "逆射中心" mark with fill 2 at each of the four positions.
    ''' </summary>
    Private Sub plotAc34轉sI()
        plotA2346(0, "三角形逆", 1, 1, 1, "z-15", 3, 2)
        plotA2346(0, "三角形逆", 1, -1, 1, "z15", 3, 2)
        plotA2346(0, "三角形逆", -1, 1, 1, "z75", 3, 2)
        plotA2346(0, "三角形逆", -1, -1, 1, "z-75", 3, 2)
        plotA2346(2, "逆射中心", 1, 1, 1, "", 3, 2)
        plotA2346(2, "逆射中心", 1, -1, 1, "", 3, 2)
        plotA2346(2, "逆射中心", -1, 1, 1, "", 3, 2)
        plotA2346(2, "逆射中心", -1, -1, 1, "", 3, 2)
    End Sub

    ''' <summary>
    ''' 1.732 ≈ √3, so (±1.732, ±1) and (0, ±1) lie at 30°, 90°, 150°, 210°, 270° and 330°. Example:
    ''' (1.732, 1) is at 30°, so it gets "z-60".
    ''' </summary>
    Private Sub plotAc26轉()
        plotA2346(0, "二圓弧", 1.732, 1, 0, "z-60", 0, 1)
        plotA2346(0, "二圓弧", 0, 1, 0, "", 0, 1)
        plotA2346(0, "二圓弧", -1.732, 1, 0, "z60", 0, 1)
        plotA2346(0, "二圓弧", -1.732, -1, 0, "z-60", 0, 1)
        plotA2346(0, "二圓弧", 0, -1, 0, "", 0, 1)
        plotA2346(0, "二圓弧", 1.732, -1, 0, "z60", 0, 1)
    End Sub
    ''' <summary>
    ''' The six directions here lie at 0°, 60°, …, 300°, offset by 30° from plotAc26轉. Example: (1,
    ''' 1.732) is at 60°, and 60−90 gives "z-30".
    ''' </summary>
    Private Sub plotAc26()
        plotA2346(0, "二圓弧", 1, 0, 0, "z90", 0, 1)
        plotA2346(0, "二圓弧", 1, 1.732, 0, "z-30", 0, 1)
        plotA2346(0, "二圓弧", -1, 1.732, 0, "z30", 0, 1)
        plotA2346(0, "二圓弧", -1, 0, 0, "z90", 0, 1)
        plotA2346(0, "二圓弧", -1, -1.732, 0, "z-30", 0, 1)
        plotA2346(0, "二圓弧", 1, -1.732, 0, "z30", 0, 1)
    End Sub

    Private Sub PicTest()

    End Sub

    ''' <summary>
    ''' p1 = (x1,y1,z1) sets the marker direction, and p2 = (x2,y2,z2) is where symbols are
    ''' anchored. No1 and NoPoint are reset because later calls read them as shared state.
    ''' </summary>
    Public Sub OperationSymmetryDataP(ByVal x1 As Single, ByVal y1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal z2 As Single)
        Dim k As Int32, L As Int32, wx1 As Single, wy1 As Single, wz1 As Single, wx2 As Single, wy2 As Single, wz2 As Single _
            , K1 As Single, K2 As Single, K3 As Single, 回転行列3x3(4, 4) As Single, dはん径 As Single _
            , 分割数 As Single, 単位長 As Single, Normal定数a As Single, Normal定数b As Single, Normal定数c As Single, 方向定数a As Single, 方向定数b As Single, 方向定数c As Single
        Dim No As Single, Kei22 As String = ""
        Dim m As Int32

        No1 = 1
        NoPoint = 0
        Dim sec As Single

        ' For these motifs, the leading letter is swapped for "N" (e.g. "P41" → "N41", "I3b" →
        ' "N3b") so OperationSymmetryData builds the shape. The original is kept in Kei22 and
        ' restored at the end.
        If UMotif選擇 = "P4" Or UMotif選擇 = "P41" Or UMotif選擇 = "P42" Or UMotif選擇 = "P43" Or UMotif選擇 = "P4b" _
            Or UMotif選擇 = "I2" Or UMotif選擇 = "I21" Or UMotif選擇 = "I3" Or UMotif選擇 = "I31" Or UMotif選擇 = "I32" Or UMotif選擇 = "I3b" Then
            Kei22 = UMotif選擇
            UMotif選擇 = "N" & Mid(UMotif選擇, 2, Len(UMotif選擇) - 1)
            OperationSymmetryData(sec)
            ' Copies NoPoint+2 outline points, scaled by sec, into homogeneous form with w = 1.
            ' The w = 1 lets row 4 of Tmatrix add its translation later.
            For k = 1 To NoPoint + 2
                xYz1(No1, k, 1) = ObjectC(k, 1) * sec
                xYz1(No1, k, 2) = ObjectC(k, 2) * sec
                xYz1(No1, k, 3) = ObjectC(k, 3) * sec
                xYz1(No1, k, 4) = 1
            Next k
            D3Origin(Cmatrix)

            Select Case Kei22
                Case "P4", "P41", "P42", "P43", "P4b"
                    D3RGForOS(0, 0, 0, 1, 1, 1)
                Case "I2", "I21"
                    D3RGForOSP(x1, y1, x2, y2)
                Case "I3", "I31", "I32", "I3b"
                    D3RGForOSP(x1, y1, x2, y2)
            End Select
            ' m saves the outline count, because NoPoint is overwritten in the marker section
            ' below.
            m = NoPoint
            For k = 1 To NoPoint + 2
                D3ChangeCoordinateStay1(xYz1(No1, k, 1), xYz1(No1, k, 2), xYz1(No1, k, 3))
                xYz1(No1, k, 1) = xYz1(No1, k, 1) + x2
                xYz1(No1, k, 2) = xYz1(No1, k, 2) + y2
                ' Every point is pinned to the plane z = z2 after the in-plane offset.
                xYz1(No1, k, 3) = z2
            Next k

            For L = 1 To NoPoint + 2
                xx(L) = CSng(xYz1(1, L, 1) * Tmatrix(1, 1) + xYz1(1, L, 2) * Tmatrix(2, 1) + xYz1(1, L, 3) * Tmatrix(3, 1) + xYz1(1, L, 4) * Tmatrix(4, 1))
                yy(L) = CSng(xYz1(1, L, 1) * Tmatrix(1, 2) + xYz1(1, L, 2) * Tmatrix(2, 2) + xYz1(1, L, 3) * Tmatrix(3, 2) + xYz1(1, L, 4) * Tmatrix(4, 2))
                ' xx/yy 21+ keep the projected outline, because slots 1–6 are reused for the
                ' marker.
                xx(20 + L) = xx(L)
                yy(20 + L) = yy(L)
            Next L
            Select Case Kei22
                Case "P4", "P41", "P42", "P43", "P4b"
                    PlotFillPolygon(NoPoint, 255, 0, 0, 255)
                Case "I2", "I21"
                Case "I3", "I31", "I32", "I3b"
                    PlotLines(NoPoint, 0, 255, 0, 0, 255, 1)
            End Select
            UMotif選擇 = Kei22
        End If

        '鏡面対象(幾何対象）位置指定
        If UMotif選擇 = "P4b" Then 'beep0401
            PlotFillPolygon(NoPoint, 255, 255, 0, 255) 'beep0401
            xx(2) = xx(6)
            yy(2) = yy(6)
            xx(4) = xx(7)
            yy(4) = yy(7)
            PlotFillPolygon(5, 255, 255, 255, 0)
        Else
            dはん径 = 15
            単位長 = 0.15
            分割数 = 0.5
            ' "P2" leaves NoPoint unchanged, "P21" sets it to 3, and any other motif (including
            ' restored P4/I names) sets it to 2.
            Select Case UMotif選擇
                Case "P2"
                Case "P21"
                    NoPoint = 3
                Case Else
                    NoPoint = 2
            End Select
            wx1 = x1 - x2
            wy1 = y1 - y2
            wz1 = z1 - z2
            ' When p1 − p2 lies purely along x, crossing it with the x helper axis would give a
            ' zero vector. The y axis is used instead.
            If wx1 <> 0 And wy1 = 0 And wz1 = 0 Then
                方向定数a = 0
                方向定数b = 1
                方向定数c = 0
            Else
                方向定数a = 1
                方向定数b = 0
                方向定数c = 0
            End If
            NORM(wx1, wy1, wz1, Normal定数a, Normal定数b, Normal定数c)
            wx2 = Normal定数a * 分割数
            wy2 = Normal定数b * 分割数
            wz2 = Normal定数c * 分割数
            Normal定数a = Normal定数a * 単位長
            Normal定数b = Normal定数b * 単位長
            Normal定数c = Normal定数c * 単位長
            ' Points 1 and 6 lie on either side of p2 along the scaled direction, and point 2 (and
            ' later 4) is p2 itself.
            xYz1(No1, 1, 1) = x2 + wx2
            xYz1(No1, 1, 2) = y2 + wy2
            xYz1(No1, 1, 3) = z2 + wz2
            xYz1(No1, 2, 1) = x2
            xYz1(No1, 2, 2) = y2
            xYz1(No1, 2, 3) = z2
            xYz1(No1, 6, 1) = x2 - wx2
            xYz1(No1, 6, 2) = y2 - wy2
            xYz1(No1, 6, 3) = z2 - wz2
            ' The cross product gives an axis perpendicular to the direction. Rotating the short
            ' 単位長-scaled vector by +dはん径 and −dはん径 about it yields points 3 and 5, which flank p2.
            VectorCrossNormFirst(wx1, wy1, wz1, 方向定数a, 方向定数b, 方向定数c, K1, K2, K3, No)
            make一般轉軸(K1, K2, K3, dはん径, 回転行列3x3)
            xYz1(No1, 3, 1) = Normal定数a * 回転行列3x3(1, 1) + Normal定数b * 回転行列3x3(2, 1) + Normal定数c * 回転行列3x3(3, 1) + xYz1(No1, 2, 1)
            xYz1(No1, 3, 2) = Normal定数a * 回転行列3x3(1, 2) + Normal定数b * 回転行列3x3(2, 2) + Normal定数c * 回転行列3x3(3, 2) + xYz1(No1, 2, 2)
            xYz1(No1, 3, 3) = Normal定数a * 回転行列3x3(1, 3) + Normal定数b * 回転行列3x3(2, 3) + Normal定数c * 回転行列3x3(3, 3) + xYz1(No1, 2, 3)
            xYz1(No1, 4, 1) = xYz1(No1, 2, 1)
            xYz1(No1, 4, 2) = xYz1(No1, 2, 2)
            xYz1(No1, 4, 3) = xYz1(No1, 2, 3)
            make一般轉軸(K1, K2, K3, -dはん径, 回転行列3x3)
            xYz1(No1, 5, 1) = Normal定数a * 回転行列3x3(1, 1) + Normal定数b * 回転行列3x3(2, 1) + Normal定数c * 回転行列3x3(3, 1) + xYz1(No1, 2, 1)
            xYz1(No1, 5, 2) = Normal定数a * 回転行列3x3(1, 2) + Normal定数b * 回転行列3x3(2, 2) + Normal定数c * 回転行列3x3(3, 2) + xYz1(No1, 2, 2)
            xYz1(No1, 5, 3) = Normal定数a * 回転行列3x3(1, 3) + Normal定数b * 回転行列3x3(2, 3) + Normal定数c * 回転行列3x3(3, 3) + xYz1(No1, 2, 3)
            For L = 1 To 6
                ' Unlike the outline projection, only the first three rows of Tmatrix are applied
                ' here. xx/yy 41–46 keep copies of the six marker points.
                xx(L) = CSng(xYz1(1, L, 1) * Tmatrix(1, 1) + xYz1(1, L, 2) * Tmatrix(2, 1) + xYz1(1, L, 3) * Tmatrix(3, 1))
                yy(L) = CSng(xYz1(1, L, 1) * Tmatrix(1, 2) + xYz1(1, L, 2) * Tmatrix(2, 2) + xYz1(1, L, 3) * Tmatrix(3, 2))
                xx(40 + L) = xx(L)
                yy(40 + L) = yy(L)
            Next L
            ' Kei22 is set only in the first branch, so motifs outside the P4/I lists draw nothing
            ' in this Select.
            Select Case Kei22
                Case "P4", "P41", "P42", "P43", "P4b"
                    PlotLines(NoPoint, 0, 255, 0, 0, 255, 1)
                Case "I2", "I21"
                Case "I3", "I31", "I32", "I3b"
                    ' For the I3 family, a line from point 1 to point 6 is drawn with a circle at
                    ' point 6; the circle is filled except for "I3b". The saved outline is then
                    ' refilled and outlined over them. Finally, the 41–42 segment is redrawn on
                    ' top of the outline, using the copies because slots 1..m now hold the
                    ' outline.
                    PlotLine(xx(1), yy(1), xx(6), yy(6), 255, 0, 0, 255, 1)
                    PlotCircle(xx(6), yy(6), 2)
                    If Kei22 = "I3b" Then
                        PlotCircle(xx(6), yy(6), 2)
                    Else
                        PlotFillCircle(xx(6), yy(6), 2, 0, 0, 255)
                    End If
                    For L = 1 To m
                        xx(L) = xx(20 + L)
                        yy(L) = yy(20 + L)
                    Next L
                    PlotFillPolygon(m, 255, 255, 255, 255)
                    PlotLines(m, 0, 255, 0, 0, 255, 1)
                    PlotLine(xx(41), yy(41), xx(42), yy(42), 255, 0, 0, 255, 1)
            End Select
        End If
    End Sub
    Public Sub LatticeCoordinate(ByVal xp1 As Single, ByVal yp1 As Single, ByVal zp1 As Single _
    , ByVal xp2 As Single, ByVal yp2 As Single, ByVal zp2 As Single, ByRef x1 As Single, ByRef y1 As Single, ByRef z1 As Single _
    , ByRef x2 As Single, ByRef y2 As Single, ByRef z2 As Single)

        ' Treats rrrr0–rrrr8 as a 3×3 matrix filled by columns: x = r0·xp + r3·yp + r6·zp. With r0
        ' = r4 = r8 = 1 and the rest 0, the points pass through unchanged. Val returns 0 for text
        ' without a leading number.
        x1 = CSng(Val(rrrr0.Text) * xp1 + Val(rrrr3.Text) * yp1 + Val(rrrr6.Text) * zp1)
        y1 = CSng(Val(rrrr1.Text) * xp1 + Val(rrrr4.Text) * yp1 + Val(rrrr7.Text) * zp1)
        z1 = CSng(Val(rrrr2.Text) * xp1 + Val(rrrr5.Text) * yp1 + Val(rrrr8.Text) * zp1)
        x2 = CSng(Val(rrrr0.Text) * xp2 + Val(rrrr3.Text) * yp2 + Val(rrrr6.Text) * zp2)
        y2 = CSng(Val(rrrr1.Text) * xp2 + Val(rrrr4.Text) * yp2 + Val(rrrr7.Text) * zp2)
        z2 = CSng(Val(rrrr2.Text) * xp2 + Val(rrrr5.Text) * yp2 + Val(rrrr8.Text) * zp2)

    End Sub

    Public Sub PicOSsymboltest(ByVal cMotif As String, ByVal xp1 As Single, ByVal yp1 As Single, ByVal zp1 As Single, ByVal xp2 As Single, ByVal yp2 As Single, ByVal zp2 As Single)
        Dim x1 As Single, y1 As Single, z1 As Single _
            , x2 As Single, y2 As Single, z2 As Single
        ' Both points are converted to Cartesian with the same matrix before OSsymbolPlot draws
        ' the symbol for cMotif.
        Call LatticeCoordinate(xp1, yp1, zp1, xp2, yp2, zp2, x1, y1, z1, x2, y2, z2)
        Call OSsymbolPlot(cMotif, x1, y1, z1, x2, y2, z2)
    End Sub


End Class
