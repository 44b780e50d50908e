' Orders and draws the pieces of a projected 3D drawing on the form's back buffers. 線前後排序 reorders
' line pairs in 線序 by comparing their heights where they meet, either at a shared endpoint or
' where they cross in the xy plane. 排畫序 builds 畫序 as a figure order sorted by depth. The DrawLine
' routines then render each figure in xYzP as a circle or a polyline, reading kind, colour and
' width from AttriFp or AttriFBL. The Plot routines turn model coordinates into pixels for the
' main, point-group, polyhedron, Miller and symmetry-operation buffers, and they share the penSet,
' Brushset and ppF fields, so a pen or brush set by one call stays in force for the next.
Option Strict Off
Option Explicit On

Imports Crystal結晶.SuDeclar
Imports System.Math
Imports System.Drawing.Drawing2D


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bubble sort over rows 1 to 線序No of 線序. Columns 1 and 2 hold endpoint indices into 線, and
    ''' column 3 travels with them. Each pass compares row k with row k+1 and lets one of the two
    ''' helpers swap them, so lower rows drift toward the front. An endpoint index of 0 cannot be
    ''' told apart from "no shared end", so point indices are expected to start at 1.
    ''' </summary>
    Private Sub 線前後排序()
        Dim iz, k, kk1, kk2 As Int32
        Dim SzLineName, SzLineName1, SzLineName2 As Int32
        For iz = 1 To 線序No - 1
            For k = 1 To 線序No - iz
                SzLineName = 0
                SzLineName1 = 0
                SzLineName2 = 0
                ' The four checks look for a shared endpoint, and when several match, such as two
                ' rows naming the same two points, the last match wins. SzLineName1 and
                ' SzLineName2 become the far ends of row k and row k+1.
                If 線序(k, 1) = 線序(k + 1, 1) Then
                    SzLineName = 線序(k, 1)
                    SzLineName1 = 線序(k, 2)
                    SzLineName2 = 線序(k + 1, 2)
                End If
                If 線序(k, 1) = 線序(k + 1, 2) Then
                    SzLineName = 線序(k, 1)
                    SzLineName1 = 線序(k, 2)
                    SzLineName2 = 線序(k + 1, 1)
                End If
                If 線序(k, 2) = 線序(k + 1, 1) Then
                    SzLineName = 線序(k, 2)
                    SzLineName1 = 線序(k, 1)
                    SzLineName2 = 線序(k + 1, 2)
                End If
                If 線序(k, 2) = 線序(k + 1, 2) Then
                    SzLineName = 線序(k, 2)
                    SzLineName1 = 線序(k, 1)
                    SzLineName2 = 線序(k + 1, 1)
                End If
                If SzLineName <> 0 Then
                    兩線端點相交(k, SzLineName, SzLineName1, SzLineName2)
                Else
                    兩線端點不相交(k)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Orders two segments that meet at point k0 by comparing their slopes, which are the rise in z
    ''' over the run in the xy plane, measured outward from k0. If row J climbs more steeply, the
    ''' rows swap, so the steeper one ends up later. Example: k0=(0,0,0), k1=(3,4,10) and k2=(0,2,1)
    ''' give 10/5=2 against 1/2=0.5, so the rows swap.
    ''' </summary>
    Private Sub 兩線端點相交(ByVal J As Int32, ByVal k0 As Int32, ByVal k1 As Int32, ByVal k2 As Int32)
        ' Declared Object, so with Option Strict Off the arithmetic and comparisons on these
        ' values are late-bound.
        Dim Length1, Length2 As Object
        Dim Zfound As Int32
        Zfound = 0
        ' A zero run means that segment projects to a single point, so no slope can be formed, and
        ' the cases below use only the sign or size of dz.
        If (線(k1, 1) - 線(k0, 1)) ^ 2 + (線(k1, 2) - 線(k0, 2)) ^ 2 = 0 Then
            Length1 = 0
        Else
            Length1 = Math.Sqrt((線(k1, 1) - 線(k0, 1)) ^ 2 + (線(k1, 2) - 線(k0, 2)) ^ 2)
        End If
        If (線(k2, 1) - 線(k0, 1)) ^ 2 + (線(k2, 2) - 線(k0, 2)) ^ 2 = 0 Then
            Length2 = 0
        Else
            Length2 = Math.Sqrt((線(k2, 1) - 線(k0, 1)) ^ 2 + (線(k2, 2) - 線(k0, 2)) ^ 2)
        End If
        Dim DZ1, DZ2 As Object
        DZ1 = 線(k1, 3) - 線(k0, 3)
        DZ2 = 線(k2, 3) - 線(k0, 3)
        If Length1 <> 0 And Length2 <> 0 Then
            If (DZ1 / Length1) > (DZ2 / Length2) Then Zfound = 1
        End If
        ' When row J is vertical in projection, it counts as steeper if it rises. When row J+1 is
        ' vertical, it forces a swap only if it falls. When both are vertical, the raw dz values
        ' decide.
        If Length1 = 0 And Length2 <> 0 Then
            If DZ1 > 0 Then Zfound = 1
        End If
        If Length1 <> 0 And Length2 = 0 Then
            If DZ2 < 0 Then Zfound = 1
        End If
        If Length1 = 0 And Length2 = 0 Then
            If DZ1 > DZ2 Then Zfound = 1
        End If
        If Zfound = 1 Then

            ' All three columns swap together, so each row keeps its endpoints and its column-3
            ' value.
            Call wjChange(線序(J, 1), 線序(J + 1, 1))
            Call wjChange(線序(J, 2), 線序(J + 1, 2))
            Call wjChange(線序(J, 3), 線序(J + 1, 3))
        End If
    End Sub

    ''' <summary>
    ''' Handles rows that share no endpoint. It finds where the two segments cross in the xy plane,
    ''' interpolates each segment's z there, and swaps when row J is higher, so the lower segment
    ''' comes first.
    ''' </summary>
    Private Sub 兩線端點不相交(ByVal J As Int32)
        Dim K01, K02, K11, K12 As Int32
        K01 = 線序(J, 1)
        K02 = 線序(J, 2)
        K11 = 線序(J + 1, 1)
        K12 = 線序(J + 1, 2)
        Dim ZfoundXY As Int32
        Dim ZLine1X1, ZLine1Y1, ZLine1Z1 As Single
        Dim ZLine1X2, ZLine1Y2, ZLine1Z2 As Single
        Dim ZLine2X1, ZLine2Y1, ZLine2Z1 As Single
        Dim ZLine2X2, ZLine2Y2, ZLine2Z2 As Single

        ZLine1X1 = 線(K01, 1)
        ZLine1Y1 = 線(K01, 2)
        ZLine1Z1 = 線(K01, 3)
        ZLine1X2 = 線(K02, 1)
        ZLine1Y2 = 線(K02, 2)
        ZLine1Z2 = 線(K02, 3)
        ZLine2X1 = 線(K11, 1)
        ZLine2Y1 = 線(K11, 2)
        ZLine2Z1 = 線(K11, 3)
        ZLine2X2 = 線(K12, 1)
        ZLine2Y2 = 線(K12, 2)
        ZLine2Z2 = 線(K12, 3)
        Dim ZInterSectionX, ZInterSectionY As Single
        Call wjInterSection(ZLine1X1, ZLine1Y1, ZLine1X2, ZLine1Y2, ZLine2X1, ZLine2Y1, ZLine2X2, ZLine2Y2, ZInterSectionX, ZInterSectionY, ZfoundXY)
        ' When wjInterSection reports 0 in its flag, the pair keeps its current order and only a
        ' debug message is written.
        If ZfoundXY = 0 Then
            Debug.Print("HProblem")
            Exit Sub
        End If
        Dim ZLineZ1, ZLineZ2 As Single
        Call wjFindZdepth(ZLine1X1, ZLine1Y1, ZLine1Z1, ZLine1X2, ZLine1Y2, ZLine1Z2, ZInterSectionX, ZInterSectionY, ZLineZ1)
        Call wjFindZdepth(ZLine2X1, ZLine2Y1, ZLine2Z1, ZLine2X2, ZLine2Y2, ZLine2Z2, ZInterSectionX, ZInterSectionY, ZLineZ2)
        If ZLineZ1 > ZLineZ2 Then
            Call wjChange(線序(J, 1), 線序(J + 1, 1))
            Call wjChange(線序(J, 2), 線序(J + 1, 2))
            Call wjChange(線序(J, 3), 線序(J + 1, 3))
        End If
    End Sub
    ''' <summary>
    ''' Interpolates z at (xsu3, ysu3) along the segment from point 1 to point 2, using planar
    ''' distance from point 1. Example: from (0,0,0) to (4,0,8), the point (1,0) gives s1=4, s3=8
    ''' and s2=1, so z = 0 + 8/4*1 = 2. Because s2 is unsigned, a point on the far side of point 1
    ''' gets the same z as its mirror on the segment.
    ''' </summary>
    Private Sub wjFindZdepth(ByVal xsu1 As Single, ByVal ysu1 As Single, ByVal zsu1 As Single, ByVal xsu2 As Single, ByVal ysu2 As Single, ByVal zsu2 As Single, ByVal xsu3 As Single, ByVal ysu3 As Single, ByRef zsu3 As Single)
        Dim s1, s2, s3 As Single
        s1 = Sqrt((xsu2 - xsu1) ^ 2 + (ysu2 - ysu1) ^ 2)
        s3 = zsu2 - zsu1
        s2 = Sqrt((xsu3 - xsu1) ^ 2 + (ysu3 - ysu1) ^ 2)
        ' A segment that projects to a point has no run, so the result is set to 0 instead of
        ' dividing by zero.
        If s1 = 0 Then
            zsu3 = 0
        Else
            zsu3 = zsu1 + s3 / s1 * s2
        End If
    End Sub

    ''' <summary>
    ''' Draws figure iline of the crystal structure from its projected points in xYzP, either as an
    ''' atom with a light-grey outline or as a polyline.
    ''' </summary>
    Private Sub DrawLine晶體結構(ByVal iline As Object)
        Dim ja, jn As Int32
        ' A non-positive first attribute marks an atom. Its negated value, scaled by
        ' HScroll3.Value / 10000, is the radius in cell units, as the bond ends are trimmed, and
        ' PlotScale turns it into pixels. Example: Zn's -61 with the scroll at 100 and PlotScale 40
        ' gives 0.61 units, 24.4 pixels.
        If AttriFp(iline, 0) <= 0 Then
            penSet = New Pen(Color.FromArgb(255, 220, 220, 220), 1)
            Call PlotCircle(xYzP(iline, 1, 1), xYzP(iline, 1, 2), -AttriFp(iline, 0) * HScroll3.Value / 10000 * PlotScale)
            penSet = New Pen(Color.FromArgb(255, 180, 180, 180), 1)
            ' Labels sit 0.25 units left of and above the atom centre. The element name comes from
            ' AtomS, indexed by attribute 2, and the second label is the figure number itself.
            If SAttribute0.Checked Then Call PlotString(AtomS(AttriFp(iline, 2), 1), 12, xYzP(iline, 1, 1) - 25 / 100, xYzP(iline, 1, 2) + 25 / 100, 255, 180, 180, 180)
            If 晶體結構數字.Checked Then Call PlotString(iline, 12, xYzP(iline, 1, 1), xYzP(iline, 1, 2))
            Exit Sub
        End If
        ' Attribute 3 picks the colour from SuQBcolor and attribute 4 sets the pen width.
        ' Attribute 1 is the point count, so a figure with fewer than two points draws nothing.
        penSet = New Pen(SuQBcolor(AttriFp(iline, 3)), AttriFp(iline, 4))
        For ja = 1 To AttriFp(iline, 1) - 1
            Call PlotLine(xYzP(iline, ja, 1), xYzP(iline, ja, 2), xYzP(iline, ja + 1, 1), xYzP(iline, ja + 1, 2))
        Next
    End Sub


    ''' <summary>
    ''' Uses the same figure layout as DrawLine晶體結構. Here, though, the atom radius is half the
    ''' negated attribute, in pixels, with no PlotScale or scroll factor, and pen colours come from
    ''' HeightColorPenSet.
    ''' </summary>
    Private Sub DrawLineP(ByVal iline As Int32)
        Dim ja, jn As Int32

        If AttriFp(iline, 0) <= 0 Then
            Call HeightColorPenSet(AttriFp(iline, 3), AttriFp(iline, 4))
            Call PlotCircle(xYzP(iline, 1, 1), xYzP(iline, 1, 2), -AttriFp(iline, 0) / 2)
            Exit Sub
        End If
        ' When Op群0 is checked, every line uses colour 0 at width 2. Figures of kind 3 then
        ' override either choice with colour 9 at the default width.
        If Op群0.Checked Then
            penSet = New Pen(SuQBcolor(0), 2)
        Else
            penSet.DashStyle = DashStyle.Solid
            Call HeightColorPenSet(AttriFp(iline, 3), AttriFp(iline, 4))
        End If
        If AttriFp(iline, 0) = 3 Then
            penSet = New Pen(SuQBcolor(9))
        End If
        For ja = 1 To AttriFp(iline, 1) - 1
            Call PlotLine(xYzP(iline, ja, 1), xYzP(iline, ja, 2), xYzP(iline, ja + 1, 1), xYzP(iline, ja + 1, 2))
        Next
    End Sub

    ''' <summary>
    ''' Builds 畫序 as the drawing order of figures 1 to NoFp, sorted by ascending z of one projected
    ''' point. With NoFp below 2, the identity order is kept. The identity fill covers only 1 to
    ''' 8000, so the order holds only while NoFp is at most 8000.
    ''' </summary>
    Private Sub 排畫序()
        Dim ZM, ia, ja As Int32
        For ia = 1 To 8000
            畫序(ia) = ia
        Next ia
        If NoFp < 2 Then Exit Sub
        Dim ZattriFp As Int32
        ZattriFp = 1
        ' Point 2 is the depth key for 立方晶, unless MotifSelectId starts with Ball, in which case
        ' point 1 is used again.
        If BLselect = "立方晶" Then ZattriFp = 2
        If Mid(MotifSelectId, 1, 4) = "Ball" Then ZattriFp = 1
        For ia = 1 To NoFp - 1
            For ja = NoFp To ia + 1 Step -1
                ' Each pass bubbles the smallest remaining depth to the front. The strict
                ' comparison keeps figures of equal depth in their original order. Example: depths
                ' 5, 2 and 7 for figures 1, 2 and 3 give 畫序 = 2, 1, 3.
                If xYzP(畫序(ja), ZattriFp, 3) < xYzP(畫序(ja - 1), ZattriFp, 3) Then
                    ZM = 畫序(ja - 1)
                    畫序(ja - 1) = 畫序(ja)
                    畫序(ja) = ZM
                End If
            Next ja
        Next ia
    End Sub
    ''' <summary>
    ''' Variant for figures described by AttriFBL. Atoms become discs filled with colour 8, with
    ''' attribute 4 as the pixel radius, and lines use attribute 3's colour at width 1.
    ''' </summary>
    Private Sub DrawLinePBL(ByVal iline As Int32)
        Dim ja, jn As Int32

        If AttriFBL(iline, 0) <= 0 Then
            ' Brushset must be set here because the three-argument PlotFillCircle fills with
            ' whatever brush is current.
            Brushset = New SolidBrush(SuQBcolor(8))
            Call PlotFillCircle(xYzP(iline, 1, 1), xYzP(iline, 1, 2), AttriFBL(iline, 4))
            Exit Sub
        End If
        penSet = New Pen(SuQBcolor(AttriFBL(iline, 3)), 1)
        For ja = 1 To AttriFBL(iline, 1) - 1
            Call PlotLine(xYzP(iline, ja, 1), xYzP(iline, ja, 2), xYzP(iline, ja + 1, 1), xYzP(iline, ja + 1, 2))
        Next
    End Sub

    ''' <summary>
    ''' Fills a circle of pixel radius r centred at the scaled point (x, y). y is negated because
    ''' screen y grows downward. The new brush stays in Brushset for later fills. The 361 points
    ''' read cosI and sinI at indices 1 to 361, and FillClosedCurve passes a smooth curve through
    ''' them.
    ''' </summary>
    Public Sub PlotFillCircle(ByVal x As Single, ByVal y As Single, ByVal r As Single, ByVal RR As Int32, ByVal GG As Int32, ByVal BB As Int32)
        Brushset = New SolidBrush(Color.FromArgb(255, RR, GG, BB))
        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = x * PlotScale + cosI(ia) * r
            ppF(ia - 1).Y = -y * PlotScale + sinI(ia) * r
        Next
        myBuffer.Graphics.FillClosedCurve(Brushset, ppF)

    End Sub


    Public Sub PlotFillCircle(ByVal x As Single, ByVal y As Single, ByVal r As Single)
        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = x * PlotScale + cosI(ia) * r
            ppF(ia - 1).Y = -y * PlotScale + sinI(ia) * r
        Next
        myBuffer.Graphics.FillClosedCurve(Brushset, ppF)
    End Sub
    ''' <summary>
    ''' In this point-group variant, r is in model units and is added before scaling, and the centre
    ''' is offset by StereoPGCx and StereoPGCy. Example: with a centre of 200, a scale of 100, x=0.5
    ''' and r=0.1, the point where cosI is 1 lands at 260 pixels. Nothing is drawn unless
    ''' MillerSelect is None.
    ''' </summary>
    Public Sub PlotFillCirclePG(ByVal x As Single, ByVal y As Single, ByVal r As Single)
        If MillerSelect <> "None" Then Exit Sub

        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = StereoPGCx + (x + cosI(ia) * r) * StereoPGScale
            ppF(ia - 1).Y = StereoPGCy - (y + sinI(ia) * r) * StereoPGScale
        Next
        myBufferPG.Graphics.FillClosedCurve(Brushset, ppF)
    End Sub

    ''' <summary>
    ''' Uses the same mapping as PlotFillCirclePG, but for the polyhedron buffer myBuffer3 and
    ''' without the MillerSelect check.
    ''' </summary>
    Public Sub PlotFillCircle3(ByVal x As Single, ByVal y As Single, ByVal r As Single)
        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = StereoPolyhedronCx + (x + cosI(ia) * r) * StereoPolyhedronScale
            ppF(ia - 1).Y = StereoPolyhedronCy - (y + sinI(ia) * r) * StereoPolyhedronScale
        Next
        myBuffer3.Graphics.FillClosedCurve(Brushset, ppF)
    End Sub

    Public Sub PlotFillCircleMI(ByVal x As Single, ByVal y As Single, ByVal r As Single)
        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = StereoMillerCx + (x + cosI(ia) * r) * StereoMillerScale
            ppF(ia - 1).Y = StereoMillerCy - (y + sinI(ia) * r) * StereoMillerScale
        Next
        myBufferMI.Graphics.FillClosedCurve(Brushset, ppF)
    End Sub

    Public Sub PlotFillCircleSymOp(ByVal x As Single, ByVal y As Single, ByVal r As Single)
        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = MillerSymOpCx + (x + cosI(ia) * r) * MillerSymOpScale
            ppF(ia - 1).Y = MillerSymOpCy - (y + sinI(ia) * r) * MillerSymOpScale
        Next
        myBufferSymOp.Graphics.FillClosedCurve(Brushset, ppF)
    End Sub

    ''' <summary>
    ''' Takes picGP's centre and scale but fills on the main myBuffer.
    ''' </summary>
    Public Sub PlotFillCirclePP(ByVal x As Single, ByVal y As Single, ByVal r As Single)
        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = picGP.Cx + (x + cosI(ia) * r) * picGP.Scale
            ppF(ia - 1).Y = picGP.Cy - (y + sinI(ia) * r) * picGP.Scale
        Next
        myBuffer.Graphics.FillClosedCurve(Brushset, ppF)
    End Sub

    ''' <summary>
    ''' Outline counterpart of the three-argument PlotFillCircle. It uses the same pixel radius and
    ''' mapping, draws with the current penSet, and DrawPolygon joins the 361 points with straight
    ''' segments.
    ''' </summary>
    Public Sub PlotCircle(ByVal x As Single, ByVal y As Single, ByVal r As Single)
        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = x * PlotScale + cosI(ia) * r
            ppF(ia - 1).Y = -y * PlotScale + sinI(ia) * r
        Next

        myBuffer.Graphics.DrawPolygon(penSet, ppF)
    End Sub
    Public Sub PlotCirclePP(ByVal x As Single, ByVal y As Single, ByVal r As Single)
        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = picGP.Cx + (x + cosI(ia) * r) * picGP.Scale
            ppF(ia - 1).Y = picGP.Cy - (y + sinI(ia) * r) * picGP.Scale
        Next
        myBuffer.Graphics.DrawPolygon(penSet, ppF)
    End Sub
    ''' <summary>
    ''' Like PlotFillCirclePG, this is skipped unless MillerSelect is None.
    ''' </summary>
    Public Sub PlotCirclePG(ByVal x As Single, ByVal y As Single, ByVal r As Single)
        If MillerSelect <> "None" Then Exit Sub
        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = StereoPGCx + (x + cosI(ia) * r) * StereoPGScale
            ppF(ia - 1).Y = StereoPGCy - (y + sinI(ia) * r) * StereoPGScale
        Next
        myBufferPG.Graphics.DrawPolygon(penSet, ppF)
    End Sub
    Public Sub PlotCircleSymOp(ByVal x As Single, ByVal y As Single, ByVal r As Single)
        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = MillerSymOpCx + (x + cosI(ia) * r) * MillerSymOpScale
            ppF(ia - 1).Y = MillerSymOpCy - (y + sinI(ia) * r) * MillerSymOpScale
        Next
        myBufferSymOp.Graphics.DrawPolygon(penSet, ppF)
    End Sub
    Public Sub PlotCircleMI(ByVal x As Single, ByVal y As Single, ByVal r As Single)
        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = StereoMillerCx + (x + cosI(ia) * r) * StereoMillerScale
            ppF(ia - 1).Y = StereoMillerCy - (y + sinI(ia) * r) * StereoMillerScale
        Next
        myBufferMI.Graphics.DrawPolygon(penSet, ppF)
    End Sub
    Public Sub PlotCircle3(ByVal x As Single, ByVal y As Single, ByVal r As Single)

        ppF = New PointF(360) {}
        For ia = 1 To 361
            ppF(ia - 1).X = StereoPolyhedronCx + (x + cosI(ia) * r) * StereoPolyhedronScale
            ppF(ia - 1).Y = StereoPolyhedronCy - (y + sinI(ia) * r) * StereoPolyhedronScale
        Next
        myBuffer3.Graphics.DrawPolygon(penSet, ppF)
    End Sub


    ''' <summary>
    ''' Frames the polyhedron picture with a black border inset one pixel from each edge, with the
    ''' fifth point repeating the first. penSet is left black, so any later drawing must set its own
    ''' pen.
    ''' </summary>
    Public Sub PlotStereoPolyhedronLine()
        penSet = New Pen(Color.Black)
        ppF = New PointF(4) {}
        ppF(0).X = 1
        ppF(0).Y = 1
        ppF(1).X = StereoPolyhedron.Width - 1
        ppF(1).Y = 1
        ppF(2).X = StereoPolyhedron.Width - 1
        ppF(2).Y = StereoPolyhedron.Height - 1
        ppF(3).X = 1
        ppF(3).Y = StereoPolyhedron.Height - 1
        ppF(4).X = 1
        ppF(4).Y = 1
        myBuffer3.Graphics.DrawPolygon(penSet, ppF)

    End Sub
    ''' <summary>
    ''' Draws the same inset border on the point-group buffer, also leaving penSet black.
    ''' </summary>
    Public Sub PlotStereoPGLine()
        penSet = New Pen(Color.Black)
        ppF = New PointF(4) {}
        ppF(0).X = 1
        ppF(0).Y = 1
        ppF(1).X = StereoPG.Width - 1
        ppF(1).Y = 1
        ppF(2).X = StereoPG.Width - 1
        ppF(2).Y = StereoPG.Height - 1
        ppF(3).X = 1
        ppF(3).Y = StereoPG.Height - 1
        ppF(4).X = 1
        ppF(4).Y = 1
        myBufferPG.Graphics.DrawPolygon(penSet, ppF)

    End Sub

    ''' <summary>
    ''' Draws the same inset border on the Miller buffer, also leaving penSet black.
    ''' </summary>
    Public Sub PlotStereoMillerLine()
        penSet = New Pen(Color.Black)
        ppF = New PointF(4) {}
        ppF(0).X = 1
        ppF(0).Y = 1
        ppF(1).X = StereoMiller.Width - 1
        ppF(1).Y = 1
        ppF(2).X = StereoMiller.Width - 1
        ppF(2).Y = StereoMiller.Height - 1
        ppF(3).X = 1
        ppF(3).Y = StereoMiller.Height - 1
        ppF(4).X = 1
        ppF(4).Y = 1
        myBufferMI.Graphics.DrawPolygon(penSet, ppF)

    End Sub

 End Class
