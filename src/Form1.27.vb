' Draws markers and polylines on three stereographic plots, builds the figures of the 2D point
' groups, lists the plane groups for the chosen point group, and turns the 3D view from buttons.
' DrawOneLineS reads shared point arrays xx/yy and per-line attributes AttriF, and PlotFlag sends
' each draw to one plot. PGSelectNow2D fills working buffers through the Uadd* routines, using U*
' and UR globals set just before each call, then moves the result to the final arrays. The
' rotation handlers combine the shared Tmatrix with one small rotation and redraw through AllPlot,
' and Rcontiune repeats the last button turn using YN連續模擬No. MeUpdate pushes eight off-screen
' buffers to their controls.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Either draws one circle marker at (xx(1), yy(1)) and returns, or joins points 1..Idata with
    ''' straight segments. A marker is drawn when AttriF(iline,0) is -100 (style picked by iicolor),
    ''' or, on the PG plot only, when AttriF(iline,0) is any other value &lt;= 0 (radius taken from
    ''' that value). Every other case draws the polyline with pen color iicolor and width
    ''' IDrawWidth.
    ''' </summary>
    Private Sub DrawOneLineS(ByVal Idata As Integer, ByVal iicolor As Integer, ByVal IDrawWidth As Integer, ByVal IDrawStyle As Integer, ByVal iline As Integer) '畫直線
        '        注意iDrawstyle 是以虛擬一點代表線的某一段(交點)來劃線
        ' AttriF(Trial, 0) = TrialType、1=color , 2=width , 3=style，TrialType=-1~-2 代表 點軸面 ，3= 依序為 vertice, edge , face , _
        ' 0~100	如果 iline＝100,畫未完成的線 (key data capture) 
        '如果 iline＝0~99 iDrawstyle=-100 代表 點男性標 ，ET =-1~-255 代表 , 將線結束 , 代表 , 將線結束 , 結點需加半徑cir 變大,color ,iDrawstyle 數值為 半徑 cir *240

        Dim i, j, M, N As Integer
        Dim RR, cir As Single
        ' Radius used by every filled marker. Outline markers use fixed radii 0.05 and 0.1
        ' instead.
        cir = 0.03
        ' When iline is 100, both marker checks are skipped and the points are always drawn as a
        ' polyline.
        If (iline <> 100) Then
            If (AttriF(iline, 0) = -100) Then
                ' Only codes 9, 0, 12 (filled, radius cir), 13 (outline, pen width 1, radius 0.05)
                ' and 2 (outline, pen width 2, radius 0.1) draw anything. Any other iicolor
                ' reaches Exit Sub and draws nothing.
                Select Case iicolor
                    Case 9 '實心
                        ' The previous shared brush is disposed before it is replaced, so each
                        ' marker does not leave a GDI brush behind.
                        If Brushset IsNot Nothing Then Brushset.Dispose()
                        Brushset = New SolidBrush(SuQBcolor(iicolor))
                        ' PlotFlag picks the target: 1 gives the *MI routine, 2 *SymOp and 0 *PG.
                        ' Any other value draws nothing here.
                        If PlotFlag = 1 Then PlotFillCircleMI(xx(1), yy(1), cir)
                        If PlotFlag = 2 Then PlotFillCircleSymOp(xx(1), yy(1), cir)
                        If PlotFlag = 0 Then PlotFillCirclePG(xx(1), yy(1), cir)
                    Case 0  '黑
                        If Brushset IsNot Nothing Then Brushset.Dispose()
                        Brushset = New SolidBrush(SuQBcolor(iicolor))
                        If PlotFlag = 1 Then PlotFillCircleMI(xx(1), yy(1), cir)
                        If PlotFlag = 2 Then PlotFillCircleSymOp(xx(1), yy(1), cir)
                        If PlotFlag = 0 Then PlotFillCirclePG(xx(1), yy(1), cir)
                    Case 13 '空心
                        If penSet IsNot Nothing Then penSet.Dispose()
                        penSet = New Pen(SuQBcolor(iicolor), 1)
                        If PlotFlag = 1 Then PlotCircleMI(xx(1), yy(1), 0.05)
                        If PlotFlag = 2 Then PlotCircleSymOp(xx(1), yy(1), 0.05)
                        If PlotFlag = 0 Then PlotCirclePG(xx(1), yy(1), 0.05)
                    Case 12 '實心紅
                        If Brushset IsNot Nothing Then Brushset.Dispose()
                        Brushset = New SolidBrush(SuQBcolor(iicolor))
                        If PlotFlag = 1 Then PlotFillCircleMI(xx(1), yy(1), cir)
                        If PlotFlag = 2 Then PlotFillCircleSymOp(xx(1), yy(1), cir)
                        If PlotFlag = 0 Then PlotFillCirclePG(xx(1), yy(1), cir)
                    Case 2  '空心大
                        If penSet IsNot Nothing Then penSet.Dispose()
                        penSet = New Pen(SuQBcolor(iicolor), 2)
                        If PlotFlag = 1 Then PlotCircleMI(xx(1), yy(1), 0.1)
                        If PlotFlag = 2 Then PlotCircleSymOp(xx(1), yy(1), 0.1)
                        If PlotFlag = 0 Then PlotCirclePG(xx(1), yy(1), 0.1)
                End Select
                ' Leaving here keeps a -100 marker line from also being drawn as a polyline below.
                Exit Sub
            Else
                ' Only the PG plot (PlotFlag 0) turns non-positive AttriF(iline,0) values into
                ' circles. The other plots fall through to the polyline.
                If PlotFlag = 0 Then '用Layer 回放現有動作時，有關多邊形時，多過一個不劃最後一個 PolygonCount(iline) 紀錄頂點數目
                    If AttriF(iline, 0) <= 0 Then
                        ' AttriF(iline,3) equal to 9 gives a filled disc of fixed radius cir. Any
                        ' other value gives an outline whose size comes from AttriF(iline,0).
                        If AttriF(iline, 3) = 9 Then
                            If Brushset IsNot Nothing Then Brushset.Dispose()
                            Brushset = New SolidBrush(SuQBcolor(9))
                            PlotFillCirclePG(xx(1), yy(1), cir)
                        Else
                            If penSet IsNot Nothing Then penSet.Dispose()
                            penSet = New Pen(SuQBcolor(12), 2)
                            ' The radius is -AttriF(iline,0)/240. For example, -24 gives 0.1 and
                            ' -240 gives 1, while 0 gives a zero-radius circle.
                            PlotCirclePG(xx(1), yy(1), -AttriF(iline, 0) / 240) ' caution 表 ET =  -1~-255 
                        End If
                        Exit Sub ' 劃完此圖就回
                    End If
                End If
            End If
        End If
        ' Polyline path. The pen is rebuilt on every call from iicolor and IDrawWidth.
        If penSet IsNot Nothing Then penSet.Dispose()
        penSet = New Pen(SuQBcolor(iicolor), IDrawWidth)
        ' Points are 1-based. Idata points give Idata-1 segments, so an Idata of 0 or 1 draws
        ' nothing.
        For j = 1 To Idata - 1
            If PlotFlag = 0 Then PlotLinePG(xx(j), yy(j), xx(j + 1), yy(j + 1))
            If PlotFlag = 1 Then PlotLineMI(xx(j), yy(j), xx(j + 1), yy(j + 1))
            If PlotFlag = 2 Then PlotLineSymOp(xx(j), yy(j), xx(j + 1), yy(j + 1))
        Next
    End Sub
    ''' <summary>
    ''' Turns a direction (x east, y north, z down) into strike and dip. Dip comes from Atnwei of
    ''' |z| over the horizontal length R, so the sign of z does not matter. Strike is 180 minus the
    ''' angle XY2theda returns for (X, Y).
    ''' </summary>
    Public Sub XYZ2Angle(ByVal X!, ByVal Y!, ByVal z!, ByRef strike As Single, ByRef dip As Single)
        '給X,Y,Z 座標，求傾角dip 轉為＋ ，求方向角 strike% 座標為 N z 軸垂直向下 , x 東 , y 北
        Dim R!, poin!, pi2
        Dim i%
        ' A vertical vector has R = 0, which would divide by zero, so fixed values of 90 and 90
        ' are returned instead.
        If X = 0 And Y = 0 Then  '點為中心時量不到
            dip = 90
            strike = 90
            Exit Sub
        End If
        R = Math.Sqrt(X * X + Y * Y)
        dip = Atnwei(Math.Abs(z / R))
        Call XY2theda(X, Y, poin)
        strike = 180 - poin

    End Sub
    ''' <summary>
    ''' Projects a unit-sphere point from the pole z = 1 by scaling x and y by 1/(1-z). (0,0,-1)
    ''' maps to (0,0) and the equator point (1,0,0) stays at (1,0). At z = 1 the Single division
    ''' gives infinity or NaN.
    ''' </summary>
    Private Sub StereoProjection(ByVal X!, ByVal Y!, ByVal z!, ByRef xp!, ByRef yp!)
        '由一個球心在(0,0,0)半徑=1 上一點 P(x,y,z) 投影到 Y-Z 面上

        xp = X / (1 - z)
        yp = Y / (1 - z)
    End Sub
    ''' <summary>
    ''' Applies the 2x2 matrix [c s; -s c], where c = cosLorderel(angle) and s = sinLorderel(angle).
    ''' With c = 0 and s = 1, the point (1,0) goes to (0,-1).
    ''' </summary>
    Private Sub Rotation(ByVal X!, ByVal Y!, ByVal rotationaphi!, ByRef xr!, ByRef yr!) '旋轉
        '旋轉一個角度rotationaphi

        xr = X * cosLorderel(rotationaphi) + Y * sinLorderel(rotationaphi)
        yr = -X * sinLorderel(rotationaphi) + Y * cosLorderel(rotationaphi)
    End Sub
    ''' <summary>
    ''' Builds the figure for the 2D point group in PGselectDetail. Pure rotation groups only copy
    ''' the motif with Uadd1To2Rxyz and the matching cN code. Mirror groups first mirror the motif
    ''' (Uadd1To1Mxyz), add mirror lines with Uadd1TR and then make the rotated copies. Any other
    ''' code, "3" included, goes straight to the final move.
    ''' </summary>
    Private Sub PGSelectNow2D() '根據 PGCode 來畫 2 度元素
        Dim i, j, N, trialn, ET, Idata, UAdd() As Integer
        '        軸面點 1 2 4 6
        Select Case PGselectDetail
            Case "1"
                Call Uadd1To2Rxyz("c1")
            Case "2"
                Call Uadd1To2Rxyz("c2")
            Case "3"
                Call Uadd1To2Rxyz("c3")
            Case "4"
                Call Uadd1To2Rxyz("c4")
            Case "6"
                Call Uadd1To2Rxyz("c6")
                '        二次面 m ,mm2

            Case "m"
                ' For "m", the mirrored motif in buffer 1 is copied into buffer 2 without any
                ' rotation.
                Call Uadd1To1Mxyz("x")
                Call Uadd1To2()

            Case "2mm"
                Call Uadd1To1Mxyz("y")
                ' Uadd1TR takes its line from these globals, so every field is set again before
                ' each call. The entries differ only in color and in the UR(1) rotation string.
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Call Uadd1TR()
                UR(1) = "Z90"
                UR(2) = ""
                UR(3) = ""
                ' 把完成的圖轉於Rxyz 位置

                Call D3RxyzStay(No1, Attri1, xYz1)
                Call Uadd1To2Rxyz("c2")
                ' Buffer 1 is emptied, so the extra mirror line drawn in color 9 is the only thing
                ' Uadd1To2 appends.
                No1 = 0
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 9
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Call Uadd1TR()
                Call Uadd1To2()

            ' "3m" and "3m1" share this branch. After one mirror line is added, the three-fold
            ' copy repeats it.
            Case "3m", "3m1"
                Call Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Call Uadd1TR()
                UR(1) = "0"
                UR(2) = ""
                UR(3) = ""
                ' 把完成的圖轉於Rxyz 位置
                Call D3RxyzStay(No1, Attri1, xYz1)
                Call Uadd1To2Rxyz("c3")

            ' Unlike "3m", "31m" first sends the motif through Uadd1To2RxyzI("G2") about the
            ' direction in RGx/RGy/RGz. It then moves the result back into buffer 1 before adding
            ' the mirror line.
            Case "31m"
                ' With an angle of 0 the direction is (1, 0, 0).
                RGx = Math.Cos(0 * Deg2pi)
                RGy = Math.Sin(0 * Deg2pi)
                RGz = 0
                Call Uadd1To2RxyzI("G2")
                ' No1 is cleared before Uadd2To1 so that buffer 1 holds only the moved copy. No2
                ' is cleared afterward so that the later three-fold copy starts buffer 2 empty.
                No1 = 0
                Call Uadd2To1()
                No2 = 0
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Call Uadd1TR()
                UR(1) = "0"
                UR(2) = ""
                UR(3) = ""
                '把完成的圖轉於Rxyz 位置
                Call D3RxyzStay(No1, Attri1, xYz1)
                Call Uadd1To2Rxyz("c3")

            ' Mirror lines at Z0 and Z45 are both added before the four-fold copy, which then
            ' repeats each of them.
            Case "4mm"
                Call Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Call Uadd1TR()
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z45"
                UR(2) = ""
                UR(3) = ""
                Call Uadd1TR()
                Call Uadd1To2Rxyz("c4")

            ' Same pattern as "4mm", with lines at Z0 and Z30, color 13 and a six-fold copy.
            Case "6mm"
                Call Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 13
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Call Uadd1TR()
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 13
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z30"
                UR(2) = ""
                UR(3) = ""
                Call Uadd1TR()
                Call Uadd1To2Rxyz("c6")
        End Select
        ' Every branch ends here: buffer 2 goes to the final arrays and PGNO records their count,
        ' NoF.
        Call Uadd2ToFWithDelete()
        PGNO = NoF
    End Sub
    ''' <summary>
    ''' Refills the list with the numbered plane-group symbols (1 to 17) that belong to point group
    ''' PGselect. PGselect is read here, not PGselectDetail. "3m" lists both P3m1 and P31m, and a
    ''' value with no case leaves the list empty.
    ''' </summary>
    Private Sub list17()
        List空間群.Items.Clear()

        Select Case PGselect
            Case "1"
                List空間群.Items.Add(" 1: P1   =P 1   ")

            Case "2"
                List空間群.Items.Add(" 2: P2   =P 2 1 1    ")

            Case "m"
                List空間群.Items.Add(" 3: P1m1    =P 1 m 1 ")
                List空間群.Items.Add(" 4: P1g1    =P 1 g 1 ")
                List空間群.Items.Add(" 5: C1m1    =C 1 m 1 ")

            Case "2mm"
                List空間群.Items.Add(" 6: P2mm  =P 2 m m ")
                List空間群.Items.Add(" 7: P2mg  =P 2 m g ")
                List空間群.Items.Add(" 8: P2gg  =P 2 g g ")
                List空間群.Items.Add(" 9: C2mm  =C 2 m m  ")
            Case "4"
                List空間群.Items.Add("10: P4     =P 4")

            Case "4mm"
                List空間群.Items.Add("11: P4mm   =P 4 m m ")
                List空間群.Items.Add("12: p4gm   =P 4 g m ")

            Case "3"
                List空間群.Items.Add("13: P3     =P 3 ")
            Case "3m"
                List空間群.Items.Add("14: P3m1   =P 3 m 1 ")
                List空間群.Items.Add("15: P31m   =P 3 1 m ")
            Case "6"
                List空間群.Items.Add("16: P6     =P 6  ")
            Case "6mm"
                List空間群.Items.Add("17: P6mm   =P 6 m m ")
        End Select
    End Sub

    Private Sub MeUpdate()
        ' Each buffer is rendered twice: first to its own target, then to a new Graphics of its
        ' control. Update then forces any pending paint of the control at once.
        myBufferPG.Render()
        ' The Using block disposes each Graphics created here, so repeated redraws do not leak
        ' handles.
        Using gPG As Graphics = StereoPG.CreateGraphics()
            myBufferPG.Render(gPG)
        End Using
        StereoPG.Update()

        myBufferMI.Render()
        Using gMI As Graphics = StereoMiller.CreateGraphics()
            myBufferMI.Render(gMI)
        End Using
        StereoMiller.Update()

        myBufferSymOp.Render()
        Using gSymOp As Graphics = MillerSymOp.CreateGraphics()
            myBufferSymOp.Render(gSymOp)
        End Using
        MillerSymOp.Update()

        myBuffer3.Render()
        Using g3 As Graphics = StereoPolyhedron.CreateGraphics()
            myBuffer3.Render(g3)
        End Using
        StereoPolyhedron.Update()

        myBufferNet.Render() ' Net
        Using gNet As Graphics = NetPlot.CreateGraphics()
            myBufferNet.Render(gNet)
        End Using
        NetPlot.Update()

        myBufferMake.Render()
        Using gMake As Graphics = NetPlotMake.CreateGraphics()
            myBufferMake.Render(gMake)
        End Using
        NetPlotMake.Update()

        myBufferTest.Render()
        Using gTest As Graphics = Ptest.CreateGraphics()
            myBufferTest.Render(gTest)
        End Using
        Ptest.Update()

        myBuffer.Render()
        Using gMe As Graphics = Me.CreateGraphics()
            myBuffer.Render(gMe)
        End Using
        Me.Update()
    End Sub

    ''' <summary>
    ''' Moving, focusing or showing the form redraws only while YNPlotMotif is True. Paint, below,
    ''' always redraws.
    ''' </summary>
    Private Sub Form1_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LocationChanged, Me.GotFocus, Me.VisibleChanged
        If YNPlotMotif = False Then Exit Sub
        AllPlot()
    End Sub
    Private Sub Form1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        AllPlot()
    End Sub

	''' <summary>
	''' Turns the view by RotationTheda about X, Y or Z (negated for the minus buttons) and saves
	''' the choice as 1–6 in YN連續模擬No for Rcontiune. Tmatrix is first copied to DA so AcrossB reads
	''' a separate matrix while writing RD. RD is then copied back, and only indices 1..4 are used.
	''' </summary>
	Private Sub Xplus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zminus.Click, Zplus.Click, Yminus.Click, YPlus.Click, Xminus.Click, Xplus.Click
        '        點小按鈕時，轉小角度
        Dim DA(4, 4) As Single
        Dim In_Renamed, JN As Integer
		Dim R!
        Dim Rmatrix(4, 4) As Single
        Dim RD(4, 4) As Single
        Dim Dx!, DY!
        For In_Renamed = 1 To 4
            For JN = 1 To 4
                DA(In_Renamed, JN) = Tmatrix(In_Renamed, JN)
            Next JN
        Next In_Renamed

        If sender.[Equals](Xplus) = True Then
            makeX(RotationTheda, Rmatrix)
            YN連續模擬No = 1
        End If
        If sender.[Equals](Xminus) = True Then
            Call makeX(-RotationTheda, Rmatrix)
            YN連續模擬No = 2
        End If
        If sender.[Equals](YPlus) = True Then
            Call makeY(RotationTheda, Rmatrix)
            YN連續模擬No = 3
        End If
        If sender.[Equals](Yminus) = True Then
            Call makeY(-RotationTheda, Rmatrix)
            YN連續模擬No = 4
        End If
        If sender.[Equals](Zplus) = True Then
            Call makeZ(RotationTheda, Rmatrix)
            YN連續模擬No = 5
        End If
        If sender.[Equals](Zminus) = True Then
            Call makeZ(-RotationTheda, Rmatrix)
            YN連續模擬No = 6
        End If
        ' The current view DA comes first and the step second, and the result is written back to
        ' Tmatrix.
        Call AcrossB(DA, Rmatrix, RD)
        For In_Renamed = 1 To 4
            For JN = 1 To 4
                Tmatrix(In_Renamed, JN) = RD(In_Renamed, JN)
            Next JN
        Next In_Renamed
        Call AllPlot()
    End Sub
    ''' <summary>
    ''' Repeats one turn using the code stored by Xplus_Click, with the same 1–6 mapping. The copy,
    ''' combine and write-back steps match that handler.
    ''' </summary>
    Private Sub Rcontiune()
        'YN連續模擬No
        Dim R!
        Dim DA(4, 4) As Single
        Dim In_Renamed, JN As Integer
        Dim Rmatrix(4, 4) As Single
        Dim RD(4, 4) As Single
        Dim Dx!, DY!
        For In_Renamed = 1 To 4
            For JN = 1 To 4
                DA(In_Renamed, JN) = Tmatrix(In_Renamed, JN)
            Next JN
        Next In_Renamed
        If YN連續模擬No = 1 Then
            makeX(RotationTheda, Rmatrix)
        End If
        If YN連續模擬No = 2 Then
            Call makeX(-RotationTheda, Rmatrix)
        End If
        If YN連續模擬No = 3 Then Call makeY(RotationTheda, Rmatrix)
        If YN連續模擬No = 4 Then Call makeY(-RotationTheda, Rmatrix)
        If YN連續模擬No = 5 Then Call makeZ(RotationTheda, Rmatrix)
        If YN連續模擬No = 6 Then Call makeZ(-RotationTheda, Rmatrix)
        Call AcrossB(DA, Rmatrix, RD)
        For In_Renamed = 1 To 4
            For JN = 1 To 4
                Tmatrix(In_Renamed, JN) = RD(In_Renamed, JN)
            Next JN
        Next In_Renamed
        Call AllPlot()
    End Sub

	''' <summary>
	''' Turns about an axis read from the pressed corner button's caption. checkxyz maps each of the
	''' first three characters to an axis component. NORM normalizes the vector, ChangeCoordinate
	''' converts it into the (X0, YO, C) form that make一般轉軸 needs, and the step is combined with
	''' Tmatrix as in Xplus_Click.
	''' </summary>
	Private Sub RCorner0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RCorner7.Click, RCorner5.Click, RCorner3.Click, RCorner1.Click, RCorner6.Click, RCorner4.Click, RCorner2.Click, RCorner0.Click
        Dim DA(4, 4) As Single
        Dim In_Renamed, JN As Integer
        Dim Rmatrix(4, 4) As Single
        Dim RD(4, 4) As Single
		Dim R!, XD!, YD!, zD!
		Dim R00, R11, R22 As Single
		Dim X0, YO, C As Single
		Dim CC$
		' 讀矩陣值入 DA 放於中間


        For In_Renamed = 1 To 4
            For JN = 1 To 4
                DA(In_Renamed, JN) = Tmatrix(In_Renamed, JN)
            Next JN
        Next In_Renamed
		CC = ""
        If sender.[Equals](RCorner0) = True Then CC = RCorner0.Text
        If sender.[Equals](RCorner1) = True Then CC = RCorner1.Text
        If sender.[Equals](RCorner2) = True Then CC = RCorner2.Text
        If sender.[Equals](RCorner3) = True Then CC = RCorner3.Text
        If sender.[Equals](RCorner4) = True Then CC = RCorner4.Text
        If sender.[Equals](RCorner5) = True Then CC = RCorner5.Text
        If sender.[Equals](RCorner6) = True Then CC = RCorner6.Text
        If sender.[Equals](RCorner7) = True Then CC = RCorner7.Text
        '        按鈕轉軸
        Call checkxyz(Mid(CC, 1, 1), XD)
        Call checkxyz(Mid(CC, 2, 1), YD)
        Call checkxyz(Mid(CC, 3, 1), zD)
        R = RotationTheda
        ' Only axes whose z component is -1 reverse the angle. The edge handler below has no such
        ' flip.
        If zD = -1 Then R = -R
        Call NORM(XD, YD, zD, R00, R11, R22)
        Call ChangeCoordinate(R00, R11, R22, X0, YO, C)
        Call make一般轉軸(X0, YO, C, R, Rmatrix)
        Call AcrossB(DA, Rmatrix, RD)
        For In_Renamed = 1 To 4
            For JN = 1 To 4
                Tmatrix(In_Renamed, JN) = RD(In_Renamed, JN)
            Next JN
        Next In_Renamed
        Call AllPlot()
    End Sub

	''' <summary>
	''' Same steps as the corner handler, for twelve edge buttons, except the angle is never negated
	''' whatever the z component.
	''' </summary>
	Private Sub Redge0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Redge7.Click, Redge5.Click, Redge3.Click, Redge1.Click, Redge6.Click, Redge4.Click, Redge2.Click, Redge0.Click, Redge11.Click, Redge9.Click, Redge10.Click, Redge8.Click
        Dim DA(4, 4) As Single
        Dim In_Renamed, JN As Integer
        Dim Rmatrix(4, 4) As Single
        Dim RD(4, 4) As Single
		Dim R!, XD!, YD!, zD!
		Dim R00, R11, R22 As Single
		Dim X0, YO, C As Single
		Dim CC$

		CC = ""
        For In_Renamed = 1 To 4
            For JN = 1 To 4
                DA(In_Renamed, JN) = Tmatrix(In_Renamed, JN)
            Next JN
        Next In_Renamed
        If sender.[Equals](Redge0) = True Then CC = Redge0.Text
        If sender.[Equals](Redge1) = True Then CC = Redge1.Text
        If sender.[Equals](Redge2) = True Then CC = Redge2.Text
        If sender.[Equals](Redge3) = True Then CC = Redge3.Text
        If sender.[Equals](Redge4) = True Then CC = Redge4.Text
        If sender.[Equals](Redge5) = True Then CC = Redge5.Text
        If sender.[Equals](Redge6) = True Then CC = Redge6.Text
        If sender.[Equals](Redge7) = True Then CC = Redge7.Text
        If sender.[Equals](Redge8) = True Then CC = Redge8.Text
        If sender.[Equals](Redge9) = True Then CC = Redge9.Text
        If sender.[Equals](Redge10) = True Then CC = Redge10.Text
        If sender.[Equals](Redge11) = True Then CC = Redge11.Text
        '        按鈕轉軸
        Call checkxyz(Mid(CC, 1, 1), XD)
        Call checkxyz(Mid(CC, 2, 1), YD)
        Call checkxyz(Mid(CC, 3, 1), zD)
        R = RotationTheda
        Call NORM(XD, YD, zD, R00, R11, R22)
        Call ChangeCoordinate(R00, R11, R22, X0, YO, C)
        Call make一般轉軸(X0, YO, C, R, Rmatrix)
        Call AcrossB(DA, Rmatrix, RD)
        For In_Renamed = 1 To 4
            For JN = 1 To 4
                Tmatrix(In_Renamed, JN) = RD(In_Renamed, JN)
            Next JN
        Next In_Renamed

        Call AllPlot()
    End Sub

End Class
