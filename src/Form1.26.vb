' Draws a stereographic diagram of the symmetry elements of the crystal class named in
' PGselectDetail, and also plots Miller-index poles and planes. Mirror planes follow one path: a
' normal vector goes through XYZ2Angle to pole strike/dip, pole2plan turns that into the plane's
' strike/dip, and ProjectionLongitude fills the shared xx/yy arrays and draws them at once.
' Because every projection routine writes the same xx/yy buffers, each fill must be followed
' directly by its draw call. Mirrors drawn at width 3 are also recorded in SymOpIDs/SymOpData when
' SymOpDataStoreYN is set.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub DrawSymmetryOperator3D()
        ' Radius of the small filled circle drawn at the projection centre in the cases that end
        ' by calling one of the PlotFillCircle routines.
        Dim rcm0 As Single = 0.04
        ' Both calls pass dip 0, so each takes ProjectionLongitude's dip-0 branch and draws the
        ' full 361-point unit circle that bounds the projection.
        Call ProjectionLongitude(0, 0, 7, 1, 1)
        Call ProjectionLongitude(180, 0, 7, 1, 1)
        ' Each case combines axis symbols (plotA2346, plotAc routines) with mirror great circles.
        ' Mirrors passed color 10 and width 3 are stored as symmetry data by plotA鏡; mirrors
        ' passed color 7 and width 1 are only drawn. An unmatched code leaves just the bounding
        ' circle.
        Select Case PGselectDetail
            Case "1*"
                Call plotA2346(0, "逆射中心", 0.0, 0.0, 1.0, "", 3, 2)
                Call plotA鏡(0, 0, 1, 7, 1)

            Case "2*"
                ' Leaves after the bounding circle; nothing else is drawn for this code.
                Exit Sub

            Case "3*"
                Call plotA2346(0, "三角形逆", 0.0, 0.0, 1.0, "", 3, 2)
                Call plotA2346(2, "逆射中心", 0.0, 0.0, 1.0, "", 3, 2)

            Case "4*"
                Call plotA2346(1, "四角形逆", 0.0, 0.0, 1.0, "z45", 2, 1)
                Call plotA2346(2, "二圓弧", 0.0, 0.0, 1.0, "", 0, 1)

            Case "6*"
                Call plotA2346(1, "六角形逆", 0.0, 0.0, 1.0, "", 6, 1)
                Call plotA2346(2, "三角形", 0.0, 0.0, 1.0, "", 3, 1)
                Call plotA鏡(0, 0, 1, 10, 3)

            Case "1"
                Call plotA鏡(0, 0, 1, 7, 1)
            Case "2"
                ' 單斜晶系bc picks the orientation. With "c" the two-fold symbol sits at the centre
                ' (0,0,1). Otherwise two symbols go at (0,±1,0) on the rim, and the plane with
                ' normal (1,0,0) is drawn as a line.
                If 單斜晶系bc = "c" Then
                    Call plotA2346(0, "二圓弧", 0.0, 0.0, 1.0, "", 0, 1)
                    Call plotA鏡(0, 0, 1, 7, 1)
                Else
                    Call plotA2346(0, "二圓弧", 0.0, 1.0, 0.0, "", 0, 1)
                    Call plotA2346(0, "二圓弧", 0.0, -1.0, 0.0, "", 0, 1)
                    Call plotA鏡(1, 0, 0, 7, 1)
                    Call plotA鏡(0, 0, 1, 7, 1)
                End If

            Case "3"
                Call plotA2346(0, "三角形", 0.0, 0.0, 1.0, "", 3, 1)
            Case "4"
                Call plotA2346(0, "四角形", 0.0, 0.0, 1.0, "z45", 2, 1)
            Case "6"
                Call plotA2346(0, "六角形", 0.0, 0.0, 1.0, "", 6, 1)

            Case "1m"
                If 單斜晶系bc = "c" Then
                    Call plotA鏡(0, 0, 1, 10, 3)
                Else
                    Call plotA鏡(0, 1, 0, 10, 3)
                    Call plotA鏡(0, 0, 1, 7, 1)
                End If
            Case "2m"
                Call plotA鏡2(10, 3)
                Call plotA2346(0, "二圓弧", 0.0, 0.0, 1.0, "", 0, 1)
            Case "3m", "3m1"
                Call plotA鏡6(10, 3)
                Call plotA2346(0, "三角形", 0.0, 0.0, 1.0, "", 3, 1)
            Case "31m"
                Call plotA鏡6轉(10, 3)
                Call plotA2346(0, "三角形", 0.0, 0.0, 1.0, "", 3, 1)
            Case "4m"
                Call plotA鏡4(10, 3)
                Call plotA2346(0, "四角形", 0.0, 0.0, 1.0, "z45", 2, 1)
            Case "6m"
                Call plotA鏡6(10, 3)
                Call plotA鏡6轉(10, 3)
                Call plotA2346(0, "六角形", 0.0, 0.0, 1.0, "", 6, 1)

            Case "222"
                Call plotA鏡2(7, 1)
                Call plotA2346(0, "二圓弧", 0.0, 0.0, 1.0, "", 0, 1)
                Call plotAc24(0)

            Case "322", "312"
                Call plotA鏡6(7, 1)
                Call plotAc26()
                Call plotA2346(0, "三角形", 0.0, 0.0, 1.0, "", 3, 1)
            Case "321"
                Call plotAc26轉()
                Call plotA鏡6轉(7, 1)
                Call plotA2346(0, "三角形", 0.0, 0.0, 1.0, "", 3, 1)
            Case "422"
                Call plotA鏡4(7, 1)
                Call plotA2346(0, "四角形", 0.0, 0.0, 1.0, "z45", 2, 1)
                Call plotAc24(0)
                Call plotAc24轉()

            Case "622"
                Call plotA鏡6(7, 1)
                Call plotA鏡6轉(7, 1)
                Call plotAc26()
                Call plotAc26轉()
                Call plotA2346(0, "六角形", 0.0, 0.0, 1.0, "", 6, 1)
            Case "233"
                Call plotA鏡4(7, 1)
                Call plotA鏡4z(7, 1)
                Call plotAc34轉s() '233

                Call plotAc24(0)
                Call plotA2346(0, "二圓弧", 0.0, 0.0, 1.0, "", 0, 1)

            Case "432"
                Call plotA鏡4z(7, 1)
                Call plotA鏡4(7, 1)
                Call plotAc24s() '234
                Call plotAc44(0, "四角形")
                Call plotA2346(0, "四角形", 0.0, 0.0, 1.0, "z45", 2, 1)
                Call plotAc34轉s() '233
                Call plotAc24轉()

            Case "23*3*"
                Call plotA鏡2(10, 3)
                Call plotA鏡(0, 0, 1, 10, 3)
                Call plotA鏡4z(7, 1)
                Call plotA鏡2轉(7, 1)
                Call plotAc34轉sI() '233
                Call plotAc24(0)
                Call plotA2346(0, "二圓弧", 0.0, 0.0, 1.0, "", 0, 1)

            Case "43*2*"
                Call plotA鏡4z(10, 3)
                Call plotA鏡4(10, 3)
                Call plotA鏡(0, 0, 1, 10, 3)
                Call plotAc34轉sI() '233
                Call plotAc24s() '234
                Call plotAc24轉()
                Call plotAc44(0, "四角形")
                Call plotA2346(0, "四角形", 0.0, 0.0, 1.0, "z45", 2, 1)
                Brushset = New SolidBrush(SuQBcolor(0))

            Case "3*22*", "3*m1"
                Call plotA鏡6轉(7, 1)
                Call plotAc26轉()

                Call plotA鏡6(10, 3)

                Call plotA2346(0, "三角形逆", 0.0, 0.0, 1.0, "", 3, 2)

                Brushset = New SolidBrush(SuQBcolor(0))
                ' PlotFlag 0, 1 or 2 picks which fill routine marks the centre. Any other value
                ' draws no centre mark.
                If PlotFlag = 0 Then Call PlotFillCirclePG(0, 0, rcm0)

                If PlotFlag = 1 Then Call PlotFillCircleMI(0, 0, rcm0)

                If PlotFlag = 2 Then Call PlotFillCircleSymOp(0, 0, rcm0)

            Case "3*1m"
                Call plotA鏡6轉(10, 3)
                Call plotA2346(0, "三角形逆", 0.0, 0.0, 1.0, "", 3, 2)
                Call plotAc26()
                Call plotA鏡6(7, 1)

                Brushset = New SolidBrush(SuQBcolor(0))
                If PlotFlag = 0 Then Call PlotFillCirclePG(0, 0, rcm0)

                If PlotFlag = 1 Then Call PlotFillCircleMI(0, 0, rcm0)

                If PlotFlag = 2 Then Call PlotFillCircleSymOp(0, 0, rcm0)

            Case "4*22*", "4*2m"
                Call plotA鏡2轉(10, 3)
                Call plotA鏡2(7, 1)
                Call plotAc24(0)

                Call plotA2346(1, "四角形逆", 0.0, 0.0, 1.0, "z45", 2, 1)
                Call plotA2346(2, "二圓弧", 0.0, 0.0, 1.0, "", 0, 1)

            Case "4*m2"
                Call plotA鏡2(10, 3)
                Call plotA鏡2轉(7, 1)
                Call plotAc24轉()

                Call plotA2346(0, "四角形", 0.0, 0.0, 1.0, "z45", 2, 1)
                Call plotA2346(0, "二圓弧", 0.0, 0.0, 1.0, "", 0, 1)

            Case "6*22*", "6*m2"
                Call plotA鏡6(10, 3)

                Call plotAc26()
                Call plotA2346(1, "六角形逆", 0.0, 0.0, 1.0, "", 6, 1)
                Call plotA2346(2, "三角形", 0.0, 0.0, 1.0, "", 3, 1)


            Case "6*2m"
                Call plotA鏡6轉(10, 3)
                Call plotAc26轉()

                Call plotA2346(0, "六角形", 0.0, 0.0, 1.0, "", 6, 1)
                Call plotA2346(0, "三角形", 0.0, 0.0, 1.0, "", 3, 1)

            Case "4*32*"
                Call plotA鏡4z(10, 3)
                Call plotA鏡4(10, 3)

                Call plotAc34轉s()
                Call plotAc44(1, "四角形逆")
                Call plotAc24(2)

                Call plotA2346(1, "四角形逆", 0.0, 0.0, 1.0, "z45", 2, 1)
                Call plotA2346(2, "二圓弧", 0.0, 0.0, 1.0, "", 0, 1)

            Case "2/m"
                If 單斜晶系bc = "c" Then
                    Call plotA鏡(0, 0, 1, 10, 3)
                    Call plotA2346(0, "二圓弧", 0.0, 0.0, 1.0, "", 0, 1)
                    Brushset = New SolidBrush(SuQBcolor(0))
                    If PlotFlag = 0 Then Call PlotFillCirclePG(0, 0, rcm0)

                    If PlotFlag = 1 Then Call PlotFillCircleMI(0, 0, rcm0)

                    If PlotFlag = 2 Then Call PlotFillCircleSymOp(0, 0, rcm0)
                Else
                    Call plotA2346(0, "二圓弧", 0.0, 1.0, 0.0, "", 0, 1)
                    Call plotA2346(0, "二圓弧", 0.0, -1.0, 0.0, "", 0, 1)
                    Call plotA鏡(0, 1, 0, 10, 3)
                    Call plotA鏡(1, 0, 0, 7, 1)
                    Call plotA鏡(0, 0, 1, 7, 1)
                    Brushset = New SolidBrush(SuQBcolor(0))
                    If PlotFlag = 0 Then Call PlotFillCirclePG(0, 0, rcm0)

                    If PlotFlag = 1 Then Call PlotFillCircleMI(0, 0, rcm0)

                    If PlotFlag = 2 Then Call PlotFillCircleSymOp(0, 0, rcm0)
                End If

            Case "4/m"
                Call plotA鏡(0, 0, 1, 10, 3)
                Call plotA2346(0, "四角形", 0.0, 0.0, 1.0, "z45", 2, 1)

            Case "6/m"
                Call plotA鏡(0, 0, 1, 10, 3)
                Call plotA2346(0, "六角形", 0.0, 0.0, 1.0, "", 6, 1)

            Case "222/m"
                Call plotA鏡(0, 1, 0, 10, 3)
                Call plotA鏡(1, 0, 0, 10, 3)
                Call plotA鏡(0, 0, 1, 10, 3)
                Call plotA2346(0, "二圓弧", 0.0, 0.0, 1.0, "", 0, 1)
                Call plotAc24(0)

                Brushset = New SolidBrush(SuQBcolor(0))
                If PlotFlag = 0 Then Call PlotFillCirclePG(0, 0, rcm0)

                If PlotFlag = 1 Then Call PlotFillCircleMI(0, 0, rcm0)

                If PlotFlag = 2 Then Call PlotFillCircleSymOp(0, 0, rcm0)

            Case "422/m"
                Call plotA鏡4(10, 3)
                Call plotA鏡(0, 0, 1, 10, 3)
                Call plotAc24(0)
                Call plotAc24轉()
                Call plotA2346(0, "四角形", 0.0, 0.0, 1.0, "z45", 2, 1)

            Case "622/m"
                Call plotA鏡6(10, 3)
                Call plotA鏡6轉(10, 3)
                Call plotA鏡(0, 0, 1, 10, 3)
                Call plotAc26()
                Call plotAc26轉()
                Call plotA2346(0, "六角形", 0.0, 0.0, 1.0, "", 6, 1)
        End Select


    End Sub

    ''' <summary>
    ''' Index 0 plots the pole of (h,k,l) as a dot, 1 draws its plane as a great circle, and 2 does
    ''' both; other values draw nothing. A zero vector is skipped because it gives no direction.
    ''' </summary>
    Private Sub PlotMiller(ByVal Index As Integer, ByVal xh As Single, ByVal xk As Single, ByVal xl As Single, ByVal icolor As Integer, ByVal iline As Integer) '1=point,2=cell
        Dim xfx, xfy As Single
        Dim Strike, Dip As Single

        If xh = 0 And xk = 0 And xl = 0 Then Exit Sub
        Select Case Index
            Case 0
                Call XYZ2Angle(xh, xk, xl, Strike, Dip)
                Debug.Print("hkl=" & xh & " " & xk & " " & xl & " strike= " & Strike & " " & Dip)
                Call ProjectionPoint(Strike, Dip, icolor, iline)
            Case 1
                Call XYZ2Angle(xh, xk, xl, Strike, Dip)
                Call pole2plan(Strike, Dip, xfx, xfy)
                ' Drawn at width 2, against the width-1 reference circles.
                Call ProjectionLongitude(xfx, xfy, icolor, 2, 1)
            Case 2
                Call XYZ2Angle(xh, xk, xl, Strike, Dip)
                Call ProjectionPoint(Strike, Dip, icolor, iline)
                Call pole2plan(Strike, Dip, xfx, xfy)
                Call ProjectionLongitude(xfx, xfy, icolor, 2, 1)
        End Select
    End Sub

    ''' <summary>
    ''' Builds a unit vector from strike and dip: cos(dip) horizontally and -sin(dip) vertically.
    ''' Angle48 = 90 - strike turns the compass bearing into an angle from the x axis. For example,
    ''' strike 90, dip 0 gives Angle48 0 and the vector (1, 0, 0), a point on the right of the
    ''' circle.
    ''' </summary>
    Private Sub ProjectionPoint(ByVal strike As Single, ByVal dip As Single, ByVal icolor As Integer, ByVal iline As Integer)
        Dim iline0 As Integer
        Dim r2 As Single
        Dim xp, yp, zp As Single
        Dim Angle48 As Single

        'icolor, 顏色CODE，iline=線條CODE，
        Angle48 = 90 - strike
        r2 = cosLorderel(dip) : zp = -sinLorderel(dip)
        xp = r2 * cosLorderel(Angle48) : yp = r2 * sinLorderel(Angle48)

        ' The same projected point is stored in slots 1 and 2. The two-point "line" therefore has
        ' coinciding ends and, drawn at width 9, shows as a dot.
        Call StereoProjection(xp, yp, zp, xx(1), yy(1))
        Call StereoProjection(xp, yp, zp, xx(2), yy(2))
        Call DrawOneLineS(2, icolor, 9, 1, iline)

    End Sub
    ''' <summary>
    ''' Same pole computation as ProjectionPoint, but output goes through DrawOneLineForm, which
    ''' checks the line's AttriF entry before drawing.
    ''' </summary>
    Private Sub Formprojectionpoint(ByVal strike As Single, ByVal dip As Single, ByVal icolor As Integer, ByVal iline As Integer)
        Dim iline0 As Integer
        Dim r2 As Single
        Dim xp, yp, zp As Single
        Dim Angle48 As Single
        'icolor, 顏色CODE，iline=線條CODE，
        Angle48 = 90 - strike
        r2 = cosLorderel(dip) : zp = -sinLorderel(dip)
        xp = r2 * cosLorderel(Angle48) : yp = r2 * sinLorderel(Angle48)

        Call StereoProjection(xp, yp, zp, xx(1), yy(1))
        Call StereoProjection(xp, yp, zp, xx(2), yy(2))
        Call DrawOneLineForm(2, icolor, 9, 1, iline)

    End Sub
    ''' <summary>
    ''' Joins points 1..Idata of xx/yy with Idata-1 segments through PlotLineMI; Idata below 2 draws
    ''' nothing. iline 100 bypasses the attribute check. For any other iline with AttriF(iline,0)
    ''' &lt;= 0, only penSet is replaced and the routine returns without drawing.
    ''' </summary>
    Private Sub DrawOneLineForm(ByVal Idata As Integer, ByVal iicolor As Integer, ByVal IDrawWidth As Integer, ByVal IDrawStyle As Integer, ByVal iline As Integer)
        Dim i As Integer

        If iline = 100 Then '玫瑰圖邊緣圓弦直線
        Else
            If AttriF(iline, 0) <= 0 Then
                If AttriF(iline, 3) = 9 Then
                    penSet = New Pen(SuQBcolor(9), 3)
                Else
                    penSet = New Pen(SuQBcolor(12), 2)
                End If

                Exit Sub
            End If
        End If
        ' Reached only when the line is enabled or iline is 100; the chosen color and width
        ' override any pen set above.
        penSet = New Pen(SuQBcolor(iicolor), IDrawWidth)
        For i = 1 To Idata - 1
            Call PlotLineMI(xx(i), yy(i), xx(i + 1), yy(i + 1))
        Next
    End Sub

    ''' <summary>
    ''' Three vertical mirrors. 1.732 approximates √3, so the normals point at 90°, 150° and 210°
    ''' from the x axis, and the planes sit 60° apart.
    ''' </summary>
    Private Sub plotA鏡6(ByVal icolor As Integer, ByVal iwidth As Integer)
        Call plotA鏡(0, 1, 0, icolor, iwidth)
        Call plotA鏡(-1.732, 1, 0, icolor, iwidth)
        Call plotA鏡(-1.732, -1, 0, icolor, iwidth)

    End Sub

    ''' <summary>
    ''' The same three-mirror set turned by 30°, with normals at 0°, 60° and 120°.
    ''' </summary>
    Private Sub plotA鏡6轉(ByVal icolor As Integer, ByVal iwidth As Integer)
        Call plotA鏡(1, 0, 0, icolor, iwidth)
        Call plotA鏡(1, 1.732, 0, icolor, iwidth)
        Call plotA鏡(-1, 1.732, 0, icolor, iwidth)

    End Sub
    ''' <summary>
    ''' Four vertical mirrors 45° apart: normals along x, along y and along both diagonals.
    ''' </summary>
    Private Sub plotA鏡4(ByVal icolor As Integer, ByVal iwidth As Integer)
        Call plotA鏡(0, 1, 0, icolor, iwidth)
        Call plotA鏡(1, 0, 0, icolor, iwidth)
        Call plotA鏡(1, 1, 0, icolor, iwidth)
        Call plotA鏡(1, -1, 0, icolor, iwidth)

    End Sub
    ''' <summary>
    ''' Four inclined mirrors. Each normal is tilted 45° from z toward ±x or ±y, so each plane
    ''' passes through the z axis only in projection, as a great circle off the centre.
    ''' </summary>
    Private Sub plotA鏡4z(ByVal icolor As Integer, ByVal iwidth As Integer)
        Call plotA鏡(0, 1, 1, icolor, iwidth)
        Call plotA鏡(1, 0, 1, icolor, iwidth)
        Call plotA鏡(0, -1, 1, icolor, iwidth)
        Call plotA鏡(-1, 0, 1, icolor, iwidth)

    End Sub

    ''' <summary>
    ''' Two perpendicular vertical mirrors with normals along y and x; plotA鏡2轉 draws the diagonal
    ''' pair 45° from these.
    ''' </summary>
    Private Sub plotA鏡2(ByVal icolor As Integer, ByVal iwidth As Integer)
        Call plotA鏡(0, 1, 0, icolor, iwidth)
        Call plotA鏡(1, 0, 0, icolor, iwidth)

    End Sub
    Private Sub plotA鏡2轉(ByVal icolor As Integer, ByVal iwidth As Integer)
        Call plotA鏡(1, 1, 0, icolor, iwidth)
        Call plotA鏡(1, -1, 0, icolor, iwidth)

    End Sub

    ''' <summary>
    ''' The normal (xh,xk,xl) need not be unit length; only its direction matters to the angle
    ''' conversion. Storage is tied to iwidth = 3, so changing a caller's width also changes whether
    ''' the mirror is recorded.
    ''' </summary>
    Private Sub plotA鏡(ByVal xh As Single, ByVal xk As Single, ByVal xl As Single, ByVal icolor As Integer, ByVal iwidth As Integer)
        Dim xfx, xfy As Single
        Dim Strike, Dip As Single

        Call XYZ2Angle(xh, xk, xl, Strike, Dip)
        Call pole2plan(Strike, Dip, xfx, xfy)
        Call ProjectionLongitude(xfx, xfy, icolor, iwidth, 1)
        If SymOpDataStoreYN And iwidth = 3 Then '第三層
            ' The counter is incremented before writing, so stored mirrors start at index 1. Each
            ' record holds the raw, unnormalized normal components.
            SymOpTotal += 1
            SymOpIDs(SymOpTotal).ID = SymOpID.鏡面
            SymOpIDs(SymOpTotal).NoOfData = 1
            SymOpData(SymOpTotal, 0, 0) = xh
            SymOpData(SymOpTotal, 0, 1) = xk
            SymOpData(SymOpTotal, 0, 2) = xl
        End If

    End Sub
    ''' <summary>
    ''' A plane is perpendicular to its pole, so its dip is the pole dip's complement and its strike
    ''' is turned 180°. Pole dip 90 gives plane dip 0, which ProjectionLongitude draws as the
    ''' bounding circle. Pole dip 0 gives a vertical plane, drawn as a line through the centre.
    ''' Strike is not wrapped and can exceed 360.
    ''' </summary>
    Private Sub pole2plan(ByVal polestrike As Single, ByVal poledip As Single, ByRef planstrike As Single, ByRef plandip As Single) 'deg
        plandip = 90 - poledip
        planstrike = 180 + polestrike
    End Sub

    ''' <summary>
    ''' Inverse of pole2plan for dip. The strike adds 180 again, so a round trip yields strike +
    ''' 360, which is the same direction.
    ''' </summary>
    Private Sub plan2pole(ByVal planstrike As Single, ByVal plandip As Single, ByRef polestrike As Single, ByRef poledip As Single) 'deg
        poledip = 90 - plandip
        polestrike = 180 + planstrike

    End Sub
    ''' <summary>
    ''' Computes the same points as ProjectionLongitude but draws nothing. The caller gets 361
    ''' points in xx/yy for dip 0, or 181 points in slots 1..181 otherwise.
    ''' </summary>
    Private Sub ProjectionLongitudeForSymOpMirror(ByVal strike As Single, ByVal dip As Single)
        'Parameters:
        'strike, dip in deg.
        'xx(j), yy(j) j=1~181; single precision
        'long   degree="經度"
        Dim longitude As Single
        Dim i As Integer
        Dim sinx, cosx, radius2, u2, v2, zb As Single
        Dim xfx, yfy, AngleXY As Single

        ' A horizontal plane projects onto the bounding circle. The points for i = 1 to 361 run
        ' once around it, and point 361 coincides with point 1.
        If dip = 0 Then
            For i = 1 To 361
                xx(i) = Cos(i * Deg2pi)
                yy(i) = Sin(i * Deg2pi)
            Next

        Else
            ' The great circle is built as if the plane's strike ran along the y axis, and each
            ' projected point is then rotated into place by strike - 90.
            AngleXY = strike - 90
            For i = -90 To 90          'reset 2023/8/30
                sinx = i / 90
                ' The point (cos t·cos dip, sin t, -cos t·sin dip), with sin t = i/90, is a unit
                ' vector in the dipping plane. i = 0 gives the dip-direction point (cos dip, 0,
                ' -sin dip), and i = ±90 give the strike ends (0, ±1, 0) on the rim. The samples
                ' are evenly spaced in sine, so steps in angle widen toward the ends.
                zb = -Sqrt(1 - sinx * sinx) * sinLorderel(dip)
                cosx = Sqrt(1 - sinx * sinx) * cosLorderel(dip)
                Call StereoProjection(cosx, sinx, zb, radius2, u2)
                ' i + 91 maps i = -90..90 onto array slots 1..181.
                Call Rotation(radius2, u2, AngleXY, xx(i + 91), yy(i + 91))
            Next
        End If

    End Sub
    ''' <summary>
    ''' Fills xx/yy as ProjectionLongitudeForSymOpMirror does and then draws them. A dip of 0 gives
    ''' the closed 361-point bounding circle; any other dip gives the 181-point arc. Both draws pass
    ''' iline 100, so DrawOneLineS receives the value that DrawOneLineForm treats as bypassing its
    ''' attribute check.
    ''' </summary>
    Private Sub ProjectionLongitude(ByVal strike As Single, ByVal dip As Single, ByVal icolor As Integer, ByVal IDrawWidth As Integer, ByVal IDrawStyle As Integer)
        'Parameters:
        'icolor---color index;
        'strike, dip in deg.
        'xx(j), yy(j) j=1~181; single precision
        'long   degree="經度"
        Dim longitude As Single
        Dim i As Integer
        Dim sinx, cosx, radius2, u2, v2, zb As Single
        Dim xfx, yfy, AngleXY As Single

        If dip = 0 Then
            For i = 1 To 361
                xx(i) = Cos(i * Deg2pi)
                yy(i) = Sin(i * Deg2pi)
            Next

            Call DrawOneLineS(361, icolor, IDrawWidth, IDrawStyle, 100)
        Else
            AngleXY = strike - 90
            ' Steps in sine, not in angle: sinx runs from -1 to 1. Each point's horizontal part is
            ' scaled by cos(dip) and its depth by -sin(dip), which keeps every sample on the unit
            ' sphere before projection.
            For i = -90 To 90          'reset 2023/8/30
                sinx = i / 90
                zb = -Sqrt(1 - sinx * sinx) * sinLorderel(dip)
                cosx = Sqrt(1 - sinx * sinx) * cosLorderel(dip)
                Call StereoProjection(cosx, sinx, zb, radius2, u2)
                Call Rotation(radius2, u2, AngleXY, xx(i + 91), yy(i + 91))
            Next
            ' Draws 180 segments along the arc, from one strike end on the rim through the
            ' dip-direction point to the other end.
            Call DrawOneLineS(181, icolor, IDrawWidth, IDrawStyle, 100)
        End If

    End Sub

End Class
