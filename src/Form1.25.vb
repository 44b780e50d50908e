' Draws symmetry-element symbols and shapes into picture boxes. Each routine builds a point
' outline in the shared SuDeclar arrays (xYz1, then the 2D lists xx/yy) and hands it to fill or
' line writers. OSsymbolPlot orients and moves a motif in 3D before projecting it through Tmatrix.
' plotA2346 builds a flat shape and offsets it by an angle-derived position. DrawStereoPG clears a
' buffered image and redraws the picture box StereoPG from these pieces. Because all stages share
' xx, yy, xYz1, NoPoint and No1, each outline must be written into them before the plot call that
' reads it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private stateValue As Integer

    ''' <summary>
    ''' cMotif picks the motif, (x1,y1,z1) and (x2,y2,z2) feed the orientation set by D3RGForOS, and
    ''' (x2,y2,z2) is also added to every transformed point. Motifs beginning with "P" or "I" are
    ''' handed to OperationSymmetryDataP and nothing else is drawn here.
    ''' </summary>
    Public Sub OSsymbolPlot(ByVal cMotif As String, ByVal x1 As Single, ByVal y1 As Single, ByVal z1 As Single _
                            , ByVal x2 As Single, ByVal y2 As Single, ByVal z2 As Single)


        ' cc scales the motif outline and the ring radius (R = cc * 0.4). It stays 1 except for
        ' "N1b", which skips the outline, so there it only shrinks the ring to 0.2 * 0.4 = 0.08.
        SuDeclar.No1 = 0 : Dim L As Integer, B, M As Integer, R As Single, N As Integer, cc As Single = 1

        ' The motif is stored and the shared fill, color, width and style are reset to 0 before
        ' any drawing.
        SuDeclar.UMotif選擇 = cMotif : SuDeclar.Ufill = 0 : SuDeclar.Ucolor = 0 : SuDeclar.Uwidth = 0 : SuDeclar.Ustyle = 0

        If Mid(UMotif選擇, 1, 1) = "P" Or Mid(UMotif選擇, 1, 1) = "I" Then
            OperationSymmetryDataP(x1, y1, z1, x2, y2, z2)
            Return
        End If
        ' Both projection loops read slot 1 of xYz1 directly, so they depend on No1 being 1 from
        ' here on.
        SuDeclar.No1 = 1

        Dim w1, z11, z12, w2, w3 As Single, Ico, J, KK, G As String, NN, I, N1, N2 As Integer

        ' "N1b" builds no outline; it sets only the orientation and falls through to the ring
        ' below.
        If UMotif選擇 = "N1b" Then  'Wigner seuzのみ
            cc = 0.2
            SuSubFun.D3Origin(SuDeclar.Cmatrix)
            SuSubFun.D3RGForOS(x1, y1, z1, x2, y2, z2)

        Else
            ' OperationSymmetryData fills ObjectC with NoPoint + 2 points. Each is copied scaled
            ' by cc into xYz1 with a fourth coordinate of 1, so Tmatrix row 4 acts as a
            ' translation.
            SuDataTransfer.OperationSymmetryData(cc) '操作の設定  xYzをObjectC()に変換 座標0へ^
            For I = 1 To SuDeclar.NoPoint + 2
                SuDeclar.xYz1(SuDeclar.No1, I, 1) = SuDeclar.ObjectC(I, 1) * cc
                SuDeclar.xYz1(SuDeclar.No1, I, 2) = SuDeclar.ObjectC(I, 2) * cc
                SuDeclar.xYz1(SuDeclar.No1, I, 3) = SuDeclar.ObjectC(I, 3) * cc
                SuDeclar.xYz1(SuDeclar.No1, I, 4) = 1
            Next
            ' The orientation is set up in this order: D3Origin on Cmatrix, D3RGForOS from the two
            ' points, then at most one Z-axis turn chosen by motif.
            SuSubFun.D3Origin(SuDeclar.Cmatrix)
            SuSubFun.D3RGForOS(x1, y1, z1, x2, y2, z2)
            ' Turns: N2/N21 family 90, N4 family 135, N3 family 90, N6/N61/N62/N64/N65 45, N63
            ' -15, N6b 180. Any other motif gets no extra turn.
            If UMotif選擇 = "N2" Or UMotif選擇 = "N21" Or UMotif選擇 = "N2*" Or UMotif選擇 = "N21*" Then SuSubFun.D3RGForOSZaxis(90)
            If UMotif選擇 = "N4" Or UMotif選擇 = "N41" Or UMotif選擇 = "N42" Or UMotif選擇 = "N43" Or UMotif選擇 = "N4b" Or UMotif選擇 = "N4*" Or UMotif選擇 = "N41*" Or UMotif選擇 = "N42*" Or UMotif選擇 = "N43*" Then SuSubFun.D3RGForOSZaxis(135)
            'taiheiyoudetuketa回転
            If UMotif選擇 = "N3" Or UMotif選擇 = "N31" Or UMotif選擇 = "N32" Or UMotif選擇 = "N3*" Then SuSubFun.D3RGForOSZaxis(90)
            If UMotif選擇 = "N61" Or UMotif選擇 = "N62" Or UMotif選擇 = "N6" Or UMotif選擇 = "N64" Or UMotif選擇 = "N65" Then SuSubFun.D3RGForOSZaxis(45)
            If UMotif選擇 = "N63" Then SuSubFun.D3RGForOSZaxis(-15)
            If UMotif選擇 = "N6b" Then SuSubFun.D3RGForOSZaxis(180)


            ' Each point goes through D3ChangeCoordinateStay1 and is then shifted by (x2,y2,z2),
            ' which places the motif at that position.
            For I = 1 To SuDeclar.NoPoint + 2
                SuSubFun.D3ChangeCoordinateStay1(SuDeclar.xYz1(SuDeclar.No1, I, 1), SuDeclar.xYz1(SuDeclar.No1, I, 2), SuDeclar.xYz1(SuDeclar.No1, I, 3))

                SuDeclar.xYz1(SuDeclar.No1, I, 1) = SuDeclar.xYz1(SuDeclar.No1, I, 1) + x2 'xYz1はCall D3ChangeCoordinateStay1で使われた為、初期化
                SuDeclar.xYz1(SuDeclar.No1, I, 2) = SuDeclar.xYz1(SuDeclar.No1, I, 2) + y2
                SuDeclar.xYz1(SuDeclar.No1, I, 3) = SuDeclar.xYz1(SuDeclar.No1, I, 3) + z2
            Next
            'パレート平面への射影 XY に平行光線を当てたと考える
            For M = 1 To SuDeclar.NoPoint + 2
                ' Projection multiplies the row [x y z 1] by columns 1 and 2 of Tmatrix; depth is
                ' dropped. With Tmatrix as identity, xx = x and yy = y.
                SuDeclar.xx(M) = SuDeclar.xYz1(1, M, 1) * SuDeclar.Tmatrix(1, 1) + SuDeclar.xYz1(1, M, 2) * SuDeclar.Tmatrix(2, 1) + SuDeclar.xYz1(1, M, 3) * SuDeclar.Tmatrix(3, 1) + SuDeclar.xYz1(1, M, 4) * SuDeclar.Tmatrix(4, 1)
                SuDeclar.yy(M) = SuDeclar.xYz1(1, M, 1) * SuDeclar.Tmatrix(1, 2) + SuDeclar.xYz1(1, M, 2) * SuDeclar.Tmatrix(2, 2) + SuDeclar.xYz1(1, M, 3) * SuDeclar.Tmatrix(3, 2) + SuDeclar.xYz1(1, M, 4) * SuDeclar.Tmatrix(4, 2)
            Next

            ' Handled starred motifs draw the outline and then a radius-3 dot at a centroid or
            ' midpoint of chosen points, and leave without a ring. For "N3*", the dot sits at the
            ' mean of points 1 to 3.
            Select Case UMotif選擇


                Case "N3*"
                    PlotFillPolygon(SuDeclar.NoPoint, 255, 0, 0, 0)
                    w1 = (SuDeclar.xx(1) + SuDeclar.xx(2) + SuDeclar.xx(3)) / 3 : w2 = (SuDeclar.yy(1) + SuDeclar.yy(2) + SuDeclar.yy(3)) / 3
                    ' The brush is switched only when PointColor is non-empty; otherwise the dot
                    ' uses whatever brush is current.
                    If SuDeclar.PointColor <> "" Then SuDataTransfer.HeightColroBrushSet(SuDeclar.PointColor)
                    PlotFillCircle(w1, w2, 3)
                    Exit Sub
                Case "N6b"
                    PlotFillPolygon(SuDeclar.NoPoint, 255, 0, 0, 0)
                    ' Points 2 and 3 are overwritten with 3 and 5 so that the first five entries
                    ' form a smaller second polygon. Points 1, 4 and 5 keep their values.
                    SuDeclar.xx(2) = SuDeclar.xx(3) : SuDeclar.yy(2) = SuDeclar.yy(3)
                    SuDeclar.xx(3) = SuDeclar.xx(5) : SuDeclar.yy(3) = SuDeclar.yy(5)
                    If SuDeclar.PointColor <> "" Then SuDataTransfer.HeightColroBrushSet(SuDeclar.PointColor)
                    PlotFillPolygon(5)
                    Exit Sub
                Case "N4b"
                    PlotFillPolygon(SuDeclar.NoPoint, 255, 0, 0, 0)
                    ' Points 2 and 4 are replaced by 6 and 7 before the five-point fill.
                    SuDeclar.xx(2) = SuDeclar.xx(6) : SuDeclar.yy(2) = SuDeclar.yy(6)
                    SuDeclar.xx(4) = SuDeclar.xx(7) : SuDeclar.yy(4) = SuDeclar.yy(7)
                    If SuDeclar.PointColor <> "" Then SuDataTransfer.HeightColroBrushSet(SuDeclar.PointColor)
                    PlotFillPolygon(5)
                    Exit Sub
                Case "N4*"
                    PlotFillPolygon(SuDeclar.NoPoint, 255, 0, 0, 0)
                    ' The dot goes at the midpoint of points 6 and 7.
                    w1 = (SuDeclar.xx(6) + SuDeclar.xx(7)) / 2 : w2 = (SuDeclar.yy(6) + SuDeclar.yy(7)) / 2
                    If SuDeclar.PointColor <> "" Then SuDataTransfer.HeightColroBrushSet(SuDeclar.PointColor)
                    PlotFillCircle(w1, w2, 3)
                    Exit Sub
                Case "N42*"
                    PlotFillPolygon(SuDeclar.NoPoint, 255, 0, 0, 0)
                    w1 = (SuDeclar.xx(1) + SuDeclar.xx(4)) / 2 : w2 = (SuDeclar.yy(1) + SuDeclar.yy(4)) / 2
                    If SuDeclar.PointColor <> "" Then SuDataTransfer.HeightColroBrushSet(SuDeclar.PointColor)
                    PlotFillCircle(w1, w2, 3)
                    Exit Sub
                Case "N2*"
                    PlotFillPolygon(SuDeclar.NoPoint, 255, 0, 0, 0)
                    w1 = (SuDeclar.xx(1) + SuDeclar.xx(9)) / 2 : w2 = (SuDeclar.yy(1) + SuDeclar.yy(9)) / 2
                    If SuDeclar.PointColor <> "" Then SuDataTransfer.HeightColroBrushSet(SuDeclar.PointColor)
                    PlotFillCircle(w1, w2, 3)
                    Exit Sub
                Case "N21*"
                    PlotFillPolygon(SuDeclar.NoPoint, 255, 0, 0, 0)
                    w1 = (SuDeclar.xx(1) + SuDeclar.xx(11)) / 2 : w2 = (SuDeclar.yy(1) + SuDeclar.yy(11)) / 2
                    If SuDeclar.PointColor <> "" Then SuDataTransfer.HeightColroBrushSet(SuDeclar.PointColor)
                    PlotFillCircle(w1, w2, 3)
                    Exit Sub
                ' Other motifs are filled with different color arguments. Only those whose last
                ' character is "*" go on to the ring: "N41*" has length 4, and Mid gives "*", so
                ' it continues.
                Case Else
                    PlotFillPolygon(SuDeclar.NoPoint, 255, 20, 0, 0)

                    N = Len(UMotif選擇)

                    If Mid(UMotif選擇, N, 1) <> "*" Then Exit Sub
            End Select
        End If

        ' NoPoint is overwritten to 19, which later readers of NoPoint will see. The ring uses
        ' angles 20, 40, … 380 in steps of 20.
        SuDeclar.NoPoint = 19 : R = cc * 0.4

        For I = 1 To SuDeclar.NoPoint
            ' The ring lies at z = 0 in the motif's local plane and gets the same transform and
            ' shift as the outline, so it shares the motif's orientation.
            SuDeclar.xYz1(SuDeclar.No1, I, 3) = 0
            SuDeclar.xYz1(SuDeclar.No1, I, 1) = SuSubFun.cosLorderel(I * 20) * R
            SuDeclar.xYz1(SuDeclar.No1, I, 2) = SuSubFun.sinLorderel(I * 20) * R
            SuDeclar.xYz1(SuDeclar.No1, I, 4) = 1
        Next
        'd3changecoordinateの前の座標を用い計算
        For I = 1 To SuDeclar.NoPoint
            SuSubFun.D3ChangeCoordinateStay1(SuDeclar.xYz1(SuDeclar.No1, I, 1), SuDeclar.xYz1(SuDeclar.No1, I, 2), SuDeclar.xYz1(SuDeclar.No1, I, 3))
            SuDeclar.xYz1(SuDeclar.No1, I, 1) = SuDeclar.xYz1(SuDeclar.No1, I, 1) + x2 'xYz1はCall D3ChangeCoordinateStay1で使われた為、初期化
            SuDeclar.xYz1(SuDeclar.No1, I, 2) = SuDeclar.xYz1(SuDeclar.No1, I, 2) + y2
            SuDeclar.xYz1(SuDeclar.No1, I, 3) = SuDeclar.xYz1(SuDeclar.No1, I, 3) + z2
        Next

        '### ↓透視投象する UMotif選択
        'zaxisを原点にもっていく
        For M = 1 To SuDeclar.NoPoint
            ' Same Tmatrix projection as the outline, over the 19 ring points.
            SuDeclar.xx(M) = SuDeclar.xYz1(1, M, 1) * SuDeclar.Tmatrix(1, 1) + SuDeclar.xYz1(1, M, 2) * SuDeclar.Tmatrix(2, 1) + SuDeclar.xYz1(1, M, 3) * SuDeclar.Tmatrix(3, 1) + SuDeclar.xYz1(1, M, 4) * SuDeclar.Tmatrix(4, 1)
            SuDeclar.yy(M) = SuDeclar.xYz1(1, M, 1) * SuDeclar.Tmatrix(1, 2) + SuDeclar.xYz1(1, M, 2) * SuDeclar.Tmatrix(2, 2) + SuDeclar.xYz1(1, M, 3) * SuDeclar.Tmatrix(3, 2) + SuDeclar.xYz1(1, M, 4) * SuDeclar.Tmatrix(4, 2)
        Next

        ' The ring is filled on top of the already drawn outline.
        PlotFillPolygon(SuDeclar.NoPoint, 255, 255, 50, 50)


    End Sub
    ''' <summary>
    ''' XYZ2Angle turns (xh,xk,xl) into two angles. The shape is offset by (X0, Z0) / (1 - PY). For
    ''' example, xxtate = 0 gives PX = 1 and PY = 0, so XX0 = cos(xxk) and zz0 = sin(xxk). zOffset
    ''' and tateAngle are never set, so both pass as 0.
    ''' </summary>
    Private Sub plotA2346(ByVal Fill As Integer, ByVal 形狀 As String, ByVal xh As Single, ByVal xk As Single, ByVal xl As Single, ByVal zangle As String, ByVal icolor As Integer, ByVal id As Integer)
        Dim xxtate As Single, I As Integer, R As Single, XX0 As Single, zz0 As Single, X0 As Single, Z0 As Single, PY As Single, PX As Single, xxh As Single, xxk As Single
        Dim zOffset As Single, tateAngle As Single
        SuDeclar.No1 = 0
        XYZ2Angle(xh, xk, xl, xxh, xxtate)
        xxk = 90 - xxh : PX = SuSubFun.cosLorderel(xxtate) : PY = -SuSubFun.sinLorderel(xxtate) : X0 = PX * SuSubFun.cosLorderel(xxk) : Z0 = PX * SuSubFun.sinLorderel(xxk) : XX0 = X0 / (1 - PY) : zz0 = Z0 / (1 - PY)

        ' Each "逆" variant builds the same outline as its plain shape, with its own size (0.03 to
        ' 0.13). An unmatched 形狀 builds nothing, so the points already in xYz1 are reused.
        Select Case 形狀
            Case "逆射中心"
                SuDataTransfer.comUadd1TRA("逆射中心", 0.03, 0, 0, 0, zOffset, 0, 0, 2, 0, tateAngle, zangle, "", "")  '2.5
            Case "四角形", "四角形逆"
                SuDataTransfer.comUadd1TRA("四角形", 0.1, 0, 0, 0, zOffset, 0, 0, 2, 0, tateAngle, zangle, "", "")  '2.5
            Case "三角形", "三角形逆"
                SuDataTransfer.comUadd1TRA("三角形", 0.1, 0, 0, 0, zOffset, 0, 0, 2, 0, tateAngle, zangle, "", "")
            Case "六角形", "六角形逆"
                SuDataTransfer.comUadd1TRA("六角形", 0.11, 0, 0, 0, zOffset, 0, 0, 2, 0, tateAngle, zangle, "", "")
            Case "二圓弧"
                SuDataTransfer.comUadd1TRA("二圓弧", 0.13, 0, 0, 0, zOffset, 0, 0, 2, 0, tateAngle, zangle, "", "")

        End Select

        ' Attri1(1,1) is read as the point count. Only x and y are used, each shifted by the
        ' offset.
        For I = 1 To SuDeclar.Attri1(1, 1)
            SuDeclar.xx(I) = SuDeclar.xYz1(1, I, 1) + XX0
            SuDeclar.yy(I) = SuDeclar.xYz1(1, I, 2) + zz0
        Next
        ' PlotFlag chooses the target: 0 for the PG writers, 1 for MI, 2 for SymOp. "逆射中心" always
        ' gets the 0,0,0 color arguments.
        If SuDeclar.PlotFlag = 0 Then
            If 形狀 = "逆射中心" Then PlotFillPolygonPG(Fill, SuDeclar.Attri1(1, 1), 0, 0, 0) Else PlotFillPolygonPG(Fill, SuDeclar.Attri1(1, 1), 100, 255, 255)
        End If
        If SuDeclar.MillerSelect <> "None" Then
            If SuDeclar.PlotFlag = 1 Then
                If 形狀 = "逆射中心" Then PlotFillPolygonMI(Fill, SuDeclar.Attri1(1, 1), 0, 0, 0) Else PlotFillPolygonMI(Fill, SuDeclar.Attri1(1, 1), 100, 255, 200)
            End If
            ' Recording depends on SymOpDataStoreYN and Fill only, not on PlotFlag. SymOpTotal is
            ' advanced first, so a count starting at 0 writes its first ID at index 1.
            If SuDeclar.SymOpDataStoreYN = True And Fill <> 2 Then
                SuDeclar.SymOpTotal = SuDeclar.SymOpTotal + 1
                Select Case 形狀
                    Case "逆射中心"
                        SuDeclar.SymOpIDs(SuDeclar.SymOpTotal).ID = SuDeclar.SymOpID.逆射中心
                    Case "四角形"
                        SuDeclar.SymOpIDs(SuDeclar.SymOpTotal).ID = SuDeclar.SymOpID.四角形
                    Case "三角形"
                        SuDeclar.SymOpIDs(SuDeclar.SymOpTotal).ID = SuDeclar.SymOpID.三角形
                    Case "六角形"
                        SuDeclar.SymOpIDs(SuDeclar.SymOpTotal).ID = SuDeclar.SymOpID.六角形
                    Case "二圓弧"
                        SuDeclar.SymOpIDs(SuDeclar.SymOpTotal).ID = SuDeclar.SymOpID.二圓弧
                    Case "四角形逆"
                        SuDeclar.SymOpIDs(SuDeclar.SymOpTotal).ID = SuDeclar.SymOpID.四角形逆
                    Case "三角形逆"
                        SuDeclar.SymOpIDs(SuDeclar.SymOpTotal).ID = SuDeclar.SymOpID.三角形逆
                    Case "六角形逆"
                        SuDeclar.SymOpIDs(SuDeclar.SymOpTotal).ID = SuDeclar.SymOpID.六角形逆
                End Select
            End If
            If SuDeclar.PlotFlag = 2 Then
                If 形狀 = "逆射中心" Then PlotFillPolygonSymOp(Fill, SuDeclar.Attri1(1, 1), 0, 0, 0) Else PlotFillPolygonSymOp(Fill, SuDeclar.Attri1(1, 1), 100, 255, 255)
            End If
        End If

        ' Only a "三角形" with id = 2 gets a radius-0.05 dot at the centroid of points 1 to 3. xxtate
        ' and zz0 are reused to hold that centroid.
        If 形狀 = "三角形" And id = 2 Then
            xxtate = (SuDeclar.xx(1) + SuDeclar.xx(2) + SuDeclar.xx(3)) / 3 : zz0 = (SuDeclar.yy(1) + SuDeclar.yy(2) + SuDeclar.yy(3)) / 3
            R = 0.05
            If SuDeclar.PlotFlag = 0 Then PlotFillCirclePG(xxtate, zz0, R)
            If SuDeclar.MillerSelect <> "None" Then
                If SuDeclar.PlotFlag = 1 Then PlotFillCircleMI(xxtate, zz0, R)
                If SuDeclar.PlotFlag = 2 Then PlotFillCircleSymOp(xxtate, zz0, R)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Joins xx/yy points 1 to Idata with Idata - 1 segments, so Idata of 1 or less draws nothing.
    ''' The MI copy is drawn only when IchoiceSu = 1.
    ''' </summary>
    Private Sub DrawOneLineSP(ByVal Idata As Integer, ByVal iicolor As Integer, ByVal IDrawWidth As Integer, ByVal IDrawStyle As Integer)

        ' penSet is shared, so the old pen is disposed before it is replaced rather than left
        ' holding its GDI handle.
        If SuDeclar.penSet IsNot Nothing Then SuDeclar.penSet.Dispose()
        SuDeclar.penSet = New System.Drawing.Pen(SuDeclar.SuQBcolor(iicolor), IDrawWidth)
        Dim M As Integer
        For M = 1 To Idata - 1
            PlotLinePG(SuDeclar.xx(M), SuDeclar.yy(M), SuDeclar.xx(M + 1), SuDeclar.yy(M + 1))
        Next
        If SuDeclar.IchoiceSu = 1 Then
            For M = 1 To Idata - 1
                '3    lineが切れる
                PlotLineMI(SuDeclar.xx(M), SuDeclar.yy(M), SuDeclar.xx(M + 1), SuDeclar.yy(M + 1))
            Next

        End If

    End Sub
    Private Sub DrawStereoPG()

        ' While YNDrawStereoPG is True, or once a form is chosen (the PG writers then draw
        ' nothing), the picture box keeps its last image.
        If YNDrawStereoPG = True Or MillerSelect <> "None" Then Exit Sub

        Dim i As Integer, strStringItem1 As String
        ' Drawing goes into an off-screen buffer for StereoPG, allocated from the current
        ' BufferedGraphicsManager context, and is shown only at the end.
        currentContextPG = BufferedGraphicsManager.Current
        AllocateBuffer(currentContextPG, StereoPG, myBufferPG, myTargetPG)

        With myBufferPG.Graphics
            '品質を高くする
            myBufferPG.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            myBufferPG.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
            '背景をフィルする 
            myBufferPG.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))
        End With
        'stereoPGplot
        PlotStereoPGLine()

        ' With PGselectDetail set, the title becomes "Point Group", four spaces, "PG:", then the
        ' detail.
        If PGselectDetail <> "" Then strStringItem1 = "Point Group" & Space(4) & "PG:" & PGselectDetail Else strStringItem1 = "Point Group"

        PlotStringScalePG("Consolas", strStringItem1, 12, 2, 2, 1, 255, 0, 0, 0)

        ' PlotFlag is set to 0 first so the symmetry drawing targets the PG writers. 空間點平面群 = 1
        ' selects the 3D operators and any other value selects 2D.
        If PGselectDetail <> "" Then
            If 空間點平面群 = 1 Then
                PlotFlag = 0 : DrawSymmetryOperator3D()
            Else
                PlotFlag = 0 : DrawSymmetry2D()
            End If
            ' Each of the NoFS points gets style 12 when its z is 0 or more and 13 otherwise.
            ' Points whose AttriFS(i,0) is 3 are not plotted.
            For i = 1 To NoFS
                AttriFS(i, 3) = 13
                If xYzFS(i, 1, 3) >= 0 Then AttriFS(i, 3) = 12
                If AttriFS(i, 0) = 3 Then
                Else
                    PlotMiller(0, xYzFS(i, 1, 1), xYzFS(i, 1, 2), xYzFS(i, 1, 3), AttriFS(i, 3), i)
                End If
            Next
        End If

        ' The buffer is rendered to its own target and again to a fresh StereoPG Graphics, which
        ' the Using block disposes. Update then repaints at once.
        myBufferPG.Render() '連想配列バッファーをPBコントロールに描画

        Using renderTargetPG As System.Drawing.Graphics = StereoPG.CreateGraphics()
            myBufferPG.Render(renderTargetPG)
        End Using
        StereoPG.Update()
        '最小化後、ステレオ図元に戻るにはSTEREOはPB=-1 windows関数　不可

    End Sub

End Class
