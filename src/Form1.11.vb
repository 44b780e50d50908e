' Builds lattice-cell symbols by handing points to the plotting helpers: one routine traces line
' patterns such as grids, diagonals, a diamond and arrowed segments inside the cell spanned by two
' lattice vectors, and two routines place two sets of short arrows at the cell's corners or edge
' midpoints. Each routine first fixes the pen (PenSet directly, or through HeightColorPenSet from
' a height code). It then takes the cell vectors from LatticeCoordinate, and only then maps points
' through OSSymbolTmatrix or passes them to PlotLine, PlotArrow and the OSSymbolPlotDline helpers.
' The arrow routines read their settings from fixed character positions in the index string and
' share the class values Arrowd1, Arrowd2 and Arrowlength.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private d As Integer

    ''' <summary>
    ''' The first character of Sindex picks the dash style and the rest picks the pattern; both are
    ''' lower-cased, so "M16R" arrives as pen "m" and pattern "16r". A first character outside m, n
    ''' and a to d leaves the new pen at the Pen default solid style. A pattern that matches no Case
    ''' draws nothing, although PenSet has still been replaced.
    ''' </summary>
    Private Sub OSSymbol3DMab(ByVal Sindex As String)
        Dim Ci As String = LCase(Mid(Sindex, 1, 1)) ' プロットタイプ
        ' An empty Sindex gives a length of -1 here, which Mid rejects with an exception, so
        ' callers must pass at least one character.
        Dim Cj As String = LCase(Mid(Sindex, 2, Len(Sindex) - 1))
        PenSet = New Pen(Color.DarkBlue, 2)
        Dim dj As Integer, dn As Integer
        Select Case Ci
            Case "m"
                PenSet.DashStyle = Drawing2D.DashStyle.Solid
            Case "n"
                PenSet.DashStyle = Drawing2D.DashStyle.DashDot
            Case "a", "b"
                PenSet.DashStyle = Drawing2D.DashStyle.Dash
            Case "c"
                PenSet.DashStyle = Drawing2D.DashStyle.Dot
            Case "d"
                PenSet.DashStyle = Drawing2D.DashStyle.DashDot
        End Select
        Dim a1 As Single, a2 As Single, a3 As Single, b1 As Single, b2 As Single, b3 As Single, n1 As Single, n2 As Single, n3 As Single
        ' Unit steps with height 1 give the two cell vectors used by every pattern below; the
        ' third component a3 is the only one later passed as the z argument.
        LatticeCoordinate(1, 0, 1, 0, 1, 1, a1, a2, a3, b1, b2, b3)
        Dim dd As Integer, di As Integer
        Dim a3i As Single, b2i As Single, a1i As Single
        Dim z3i As Single, z2i As Single
        Dim x As Single, b2i2 As Single
        Dim n1b As Single
        Select Case Cj
            ' The t patterns give each segment as a start pair and an end pair of cell fractions.
            ' The mapping into the cell is left to OSSymbolPlotDlineT, which receives the same six
            ' vector components on every call.
            Case "t8"
                OSSymbolPlotDlineT(0.5, 0, 1, 0.25, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0, 0.25, 1, 0.75, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0, 0.75, 0.5, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0.75, 0, 1, 0.5, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0.25, 0, 0.75, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0, 0.5, 0.25, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0.5, 0, 0, 0.5, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(1, 0.5, 0.5, 1, a1, a2, a3, b1, b2, b3)
            Case "t4"
                OSSymbolPlotDlineT(0.5, 0, 1, 0.5, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0, 0.5, 0.5, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0.5, 0, 0.5, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(1, 0.5, 0, 0.5, a1, a2, a3, b1, b2, b3)
            Case "t5i"
                OSSymbolPlotDlineT(0, 0, 1, 0, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(1, 0, 1, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(1, 1, 0, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0, 1, 0, 0, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0, 0, 1, 1, a1, a2, a3, b1, b2, b3)
            Case "t5j"
                OSSymbolPlotDlineT(0, 0, 1, 0.5, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0, 0.5, 1, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0.5, 0, 1, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0, 0, 0.5, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0, 1, 1, 0, a1, a2, a3, b1, b2, b3)
            Case "t9i"
                ' Negative fractions here and in t9j put some segment ends outside the 0 to 1
                ' range used by the other t patterns.
                OSSymbolPlotDlineT(-0.5, -0.5, 1, 0.25, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(-0.5, 0, 1, 0.75, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0, 0.75, 0.5, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0.75, 0, 1, 0.5, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0, -0.5, 0.75, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(-0.5, -0.5, 0.25, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(-0.5, 0, 0, -0.5, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0.5, 0, 0, 0.5, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(1, 0.5, 0.5, 1, a1, a2, a3, b1, b2, b3)
            Case "t9j"
                OSSymbolPlotDlineT(-2 / 3, -1 / 3, 1, 0.5, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(1 / 3, -1 / 3, 1, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(-1 / 3, 1 / 3, 1, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(-1 / 3, -2 / 3, 0.5, 1, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(-1 / 3, 1 / 3, 1 / 3, -1 / 3, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(-1 / 3, 1 / 3, -2 / 3, -1 / 3, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(1 / 3, -1 / 3, -1 / 3, -2 / 3, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(1 / 3, -1 / 3, -1 / 3, -2 / 3, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(-2 / 3, -1 / 3, -1 / 3, -2 / 3, a1, a2, a3, b1, b2, b3)
                OSSymbolPlotDlineT(0, 1, 1, 0, a1, a2, a3, b1, b2, b3)
            Case "16R", "16L", "16r", "16l"
                ' Fills TestSu rows 1 to 25 with a 5 by 5 grid of quarter-step points, row
                ' di*5+dd+1, columns 1 and 2 holding the two plane components. For example di=2,
                ' dd=4 writes row 15 as a1*0.5+b1 and a2*0.5+b2. The grid is complete before
                ' OSSymbolPlotDlineRL runs, which gets only the side letter and a3.
                dj = 0
                For di = 0 To 4
                    For dd = 0 To 4
                        dj = dj + 1
                        TestSu(dj, 1) = (a1 * di * 0.25 + b1 * dd * 0.25)
                        TestSu(dj, 2) = (a2 * di * 0.25 + b2 * dd * 0.25)
                    Next dd
                Next di
                ' Because Cj is lower-cased, an input of 16R or 16r both reach this test as 16r
                ' and select R; anything else here selects L.
                If Cj = "16R" Or Cj = "16r" Then
                    OSSymbolPlotDlineRL("R", a3)
                Else
                    OSSymbolPlotDlineRL("L", a3)
                End If

            ' Each endpoint (x, y, a3) goes through OSSymbolTmatrix, whose first two outputs
            ' become the drawn point; the third output n3 is not used. Only a1 and b2 feed these
            ' coordinates. a2 draws at 0.25 and 0.75 of b2, the middles of two half-height strips,
            ' while a3 below draws at 0, 0.5 and 1, the two edges and the centre.
            Case "a2"
                a3i = a3
                For dd = 0 To 1
                    z2i = b2 * (0.25 + dd * 0.5)
                    OSSymbolTmatrix(0, z2i, a3i, a1i, b2i, n3)
                    OSSymbolTmatrix(a1, z2i, a3i, n1, n2, n3)
                    PlotLine(a1i, b2i, n1, n2)
                Next
            Case "a3"
                a3i = a3
                For dd = 0 To 2
                    z2i = b2 * (dd * 0.5)
                    OSSymbolTmatrix(0, z2i, a3i, a1i, b2i, n3)
                    OSSymbolTmatrix(a1, z2i, a3i, n1, n2, n3)
                    PlotLine(a1i, b2i, n1, n2)
                Next
            ' Draws a 4 by 4 set of quarter-length segments, first running along a1 and then along
            ' b2, each carrying a short arrow of length 0.07 of the cell side. The arrow's
            ' direction alternates row by row and then column by column.
            Case "ab16"
                a3i = a3
                z3i = a3i
                ' Row dj sits at height (0.125+0.25*dj)*b2, the middle of its quarter strip, and
                ' segment dd runs from a1*dd/4 to a1*(dd+1)/4.
                For dj = 0 To 3
                    For dd = 0 To 3
                        dn = dn + 1
                        x = a1 * (0.25 * dd)
                        n1b = a1 * 0.25 + x
                        z2i = (0.125 + 0.25 * dj) * b2
                        b2i2 = z2i
                        OSSymbolTmatrix(x, z2i, a3i, a1i, b2i, n3)
                        OSSymbolTmatrix(n1b, b2i2, z3i, n1, n2, n3)
                        PlotLine(a1i, b2i, n1, n2)
                        ' Rows 0 and 2 hand PlotArrow the segment end, then the point 0.18 along.
                        ' Rows 1 and 3 hand it the segment start, then the point 0.07 along. For
                        ' dd=1, row 0 gives 0.5*a1 then 0.43*a1, and row 1 gives 0.25*a1 then
                        ' 0.32*a1, so both pieces are 0.07 long but run in opposite directions.
                        If dj = 0 Or dj = 2 Then
                            x = a1 * (0.25 * dd + 0.18)
                        Else
                            n1b = x
                            x = a1 * (0.25 * dd + 0.07)
                        End If
                        PlotArrow(2, n1b, b2i2, z3i, x, z2i, a3i)
                    Next dd
                Next dj
                ' The same scheme turned through a right angle: column dd sits at
                ' (0.25*dd+0.125)*a1 and each segment climbs a quarter of b2. Columns 0 and 2 take
                ' the end-based arrow, while columns 1 and 3 take the start-based one.
                For dd = 0 To 3
                    For dj = 0 To 3
                        dn = dn + 1
                        x = a1 * (0.25 * dd + 0.125)
                        n1b = x
                        z2i = 0.25 * dj * b2
                        b2i2 = z2i + 0.25 * b2
                        OSSymbolTmatrix(x, z2i, a3i, a1i, b2i, n3)
                        OSSymbolTmatrix(n1b, b2i2, z3i, n1, n2, n3)
                        PlotLine(a1i, b2i, n1, n2)
                        If dd = 0 Or dd = 2 Then
                            z2i = b2 * (0.25 * dj + 0.18)
                        Else
                            b2i2 = z2i
                            z2i = b2 * (0.25 * dj + 0.07)
                        End If
                        PlotArrow(2, n1b, b2i2, z3i, x, z2i, a3i)
                    Next dj
                Next dd
            ' Full-height lines from y=0 to y=b2: b3 at 0, 0.5 and 1 of a1, b2 below at 0.25 and
            ' 0.75 of a1.
            Case "b3"
                a3i = a3
                For dd = 0 To 2
                    x = a1 * (0.5 * dd)
                    OSSymbolTmatrix(x, 0, a3i, a1i, b2i, n3)
                    OSSymbolTmatrix(x, b2, a3i, n1, n2, n3)
                    PlotLine(a1i, b2i, n1, n2)
                Next
            Case "b2"
                a3i = a3
                For dd = 0 To 1
                    x = a1 * (0.25 + 0.5 * dd)
                    OSSymbolTmatrix(x, 0, a3i, a1i, b2i, n3)
                    OSSymbolTmatrix(x, b2, a3i, n1, n2, n3)
                    PlotLine(a1i, b2i, n1, n2)
                Next


            ' The two cell diagonals, origin to a+b and a to b, both at height a3.
            Case "X", "x"
                a3i = a3
                OSSymbolTmatrix(0, 0, a3i, a1i, b2i, n3)
                OSSymbolTmatrix(a1 + b1, a2 + b2, a3i, n1, n2, n3)
                PlotLine(a1i, b2i, n1, n2)
                OSSymbolTmatrix(a1, a2, a3i, a1i, b2i, n3)
                OSSymbolTmatrix(b1, b2, a3i, n1, n2, n3)
                PlotLine(a1i, b2i, n1, n2)
            ' Joins the four edge midpoints a/2, a+b/2, a/2+b and b/2 into a diamond; a/2+b and
            ' a/2 each start two of the four lines.
            Case "ab4"
                a3i = a3
                OSSymbolTmatrix(a1 * 0.5, a2 * 0.5, a3i, a1i, b2i, n3)
                OSSymbolTmatrix(a1 + b1 * 0.5, a2 + b2 * 0.5, a3i, n1, n2, n3)
                PlotLine(a1i, b2i, n1, n2)
                OSSymbolTmatrix(a1 * 0.5 + b1, a2 * 0.5 + b2, a3i, a1i, b2i, n3)
                OSSymbolTmatrix(a1 + b1 * 0.5, a2 + b2 * 0.5, a3i, n1, n2, n3)
                PlotLine(a1i, b2i, n1, n2)
                OSSymbolTmatrix(a1 * 0.5 + b1, a2 * 0.5 + b2, a3i, a1i, b2i, n3)
                OSSymbolTmatrix(b1 * 0.5, b2 * 0.5, a3i, n1, n2, n3)
                PlotLine(a1i, b2i, n1, n2)
                OSSymbolTmatrix(a1 * 0.5, a2 * 0.5, a3i, a1i, b2i, n3)
                OSSymbolTmatrix(b1 * 0.5, b2 * 0.5, a3i, n1, n2, n3)
                PlotLine(a1i, b2i, n1, n2)

        End Select
    End Sub

    ''' <summary>
    ''' Index layout: character 5 is the first arrow kind, 7 to 9 the first height code, 13 the
    ''' second arrow kind, 15 to 17 the second height code, and 21 the position flag. Val gives 0
    ''' for a non-digit, and Mid past the end gives an empty string. A short index therefore yields
    ''' kind 0 and an empty flag, which selects Arrowd2.
    ''' </summary>
    Private Sub OSSymbol3DArrow4C3(ByVal Sindex As String)
        Dim Lc3 As Integer = Val(Mid(Sindex, 5, 1))
        Dim xdj As String = Mid(Sindex, 7, 3)
        Dim numdj As Integer = Val(Mid(Sindex, 13, 1))
        Dim xv As String = Mid(Sindex, 15, 3)
        Dim kpos As String = Mid(Sindex, 21, 1)
        Dim d1 As Single = Arrowd1, d2 As Single = Arrowd2
        Dim Fc As Integer
        Dim wEE As Single = Arrowlength
        Dim iR As Integer, iG As Integer, iB As Integer
        Dim ev As Single
        ' The height code sets the pen colour and returns ev, which becomes the height handed to
        ' LatticeCoordinate, so each arrow set is placed at its own height.
        HeithColorGetForNotes(xdj, Fc, iR, iG, iB, ev)
        HeightColorPenSet(Fc, iB)
        Dim a As Single, a2 As Single, a3 As Single
        Dim b0 As Single, b1 As Single, a0 As Single, a1 As Single
        Dim b00 As Single, b10 As Single, z0 As Single, z1 As Single
        Dim az0 As Single, az1 As Single, ax0 As Single, ax1 As Single, ax2 As Single
        LatticeCoordinate(1, 0, ev, 0, 1, ev, a0, z0, b00, a1, z1, b10)
        NORM(a0, z0, b00, b0, az0, a)
        NORM(a1, z1, b10, b1, ax0, a2)
        ' The first arrow set runs along the difference of the two NORM results for the a and b
        ' vectors; the sum, used by the second set, is built later.
        ax1 = b0 - b1
        ax2 = az0 - ax0
        Dim w1 As Single
        Dim uu As Single, vv As Single, u1 As Single, v1 As Single
        NORM(ax1, ax2, 0, w1, az1, a3)
        NORM(uu, vv, 0, u1, v1, a3)
        Dim ww1 As Single, ww2 As Single, vv1 As Single, vv2 As Single
        Dim z22 As Single, z11 As Single
        ' Flag "1" starts the arrow Arrowd1 from its anchor, otherwise Arrowd2, and the arrow
        ' always spans Arrowlength beyond that. With w1=0.6, az1=0.8, d1=0.1 and length 0.2, this
        ' gives ww1=0.06, ww2=0.18, z22=0.08 and z11=0.24.
        If kpos = "1" Then
            ww1 = w1 * d1
            ww2 = w1 * (d1 + wEE)
            z22 = az1 * d1
            z11 = az1 * (d1 + wEE)
        Else
            ww1 = w1 * d2
            ww2 = w1 * (d2 + wEE)
            z22 = az1 * d2
            z11 = az1 * (d2 + wEE)
        End If
        Dim cx0 As Single, cy0 As Single
        ' Both PlotArrow points take b00, the third component of the first vector, as their z
        ' value.
        cx0 = b00 : cy0 = b00
        Dim cxx0 As Single, cxx1 As Single
        Dim cyy0 As Single, cyy1 As Single
        Dim u As Single, v As Single
        ' Six anchors for the first set. Corner a gets one arrow on the + side and corner b one on
        ' the − side, while a+b and the origin each get a pair pointing opposite ways. Each call
        ' passes the far point (offset d+length) first and the near point second.
        u = a0 : v = z0
        cxx0 = u + ww1 : cyy0 = v + z22
        cxx1 = u + ww2 : cyy1 = v + z11
        PlotArrow(Lc3, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        u = a0 + a1 : v = z0 + z1
        cxx0 = u + ww1 : cyy0 = v + z22
        cxx1 = u + ww2 : cyy1 = v + z11
        PlotArrow(Lc3, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        cxx0 = u - ww1 : cyy0 = v - z22
        cxx1 = u - ww2 : cyy1 = v - z11
        PlotArrow(Lc3, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        u = a1 : v = z1
        cxx0 = u - ww1 : cyy0 = v - z22
        cxx1 = u - ww2 : cyy1 = v - z11
        PlotArrow(Lc3, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        u = 0 : v = 0
        cxx0 = u + ww1 : cyy0 = v + z22
        cxx1 = u + ww2 : cyy1 = v + z11
        PlotArrow(Lc3, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        cxx0 = u - ww1 : cyy0 = v - z22
        cxx1 = u - ww2 : cyy1 = v - z11
        PlotArrow(Lc3, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        ' The second set repeats the lattice and NORM steps at the height from xv, then points
        ' along the sum direction with its own arrow kind numdj.
        HeithColorGetForNotes(xv, Fc, iR, iG, iB, ev)
        HeightColorPenSet(Fc, iB)
        LatticeCoordinate(1, 0, ev, 0, 1, ev, a0, z0, b00, a1, z1, b10)
        NORM(a0, z0, b00, b0, az0, a)
        NORM(a1, z1, b10, b1, ax0, a2)
        uu = b0 + b1 : vv = az0 + ax0
        NORM(ax1, ax2, 0, w1, az1, a3)
        NORM(uu, vv, 0, u1, v1, a3)
        Dim vv1B As Single, vv2B As Single
        If kpos = "1" Then
            vv1 = u1 * d1 : vv2 = u1 * (d1 + wEE)
            vv1B = v1 * d1 : vv2B = v1 * (d1 + wEE)
        Else
            vv1 = u1 * d2 : vv2 = u1 * (d2 + wEE)
            vv1B = v1 * d2 : vv2B = v1 * (d2 + wEE)
        End If
        cx0 = b00 : cy0 = b00
        ' Second-set anchors: corners a and b each get both signs, corner a+b gets only +, and the
        ' origin gets only −.
        u = a0 : v = z0
        cxx0 = u + vv1 : cyy0 = v + vv1B
        cxx1 = u + vv2 : cyy1 = v + vv2B
        PlotArrow(numdj, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        cxx0 = u - vv1 : cyy0 = v - vv1B
        cxx1 = u - vv2 : cyy1 = v - vv2B
        PlotArrow(numdj, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        u = a0 + a1 : v = z0 + z1
        cxx0 = u + vv1 : cyy0 = v + vv1B
        cxx1 = u + vv2 : cyy1 = v + vv2B
        PlotArrow(numdj, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        u = a1 : v = z1
        cxx0 = u + vv1 : cyy0 = v + vv1B
        cxx1 = u + vv2 : cyy1 = v + vv2B
        PlotArrow(numdj, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        cxx0 = u - vv1 : cyy0 = v - vv1B
        cxx1 = u - vv2 : cyy1 = v - vv2B
        PlotArrow(numdj, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        u = 0 : v = 0
        cxx0 = u - vv1 : cyy0 = v - vv1B
        cxx1 = u - vv2 : cyy1 = v - vv2B
        PlotArrow(numdj, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

    End Sub

    ''' <summary>
    ''' Uses the same index layout, direction rules and offset arithmetic as OSSymbol3DArrow4C3.
    ''' Here, though, each set places four arrows at the edge midpoints a+b/2, a/2+b, b/2 and a/2
    ''' rather than at the corners.
    ''' </summary>
    Private Sub OSSymbol3DArrow4E2(ByVal Sindex As String)
        Dim Lc3 As Integer = Val(Mid(Sindex, 5, 1))
        Dim xdj As String = Mid(Sindex, 7, 3)
        Dim numdj As Integer = Val(Mid(Sindex, 13, 1))
        Dim xv As String = Mid(Sindex, 15, 3)
        Dim kpos As String = Mid(Sindex, 21, 1)
        Dim d1 As Single = Arrowd1, d2 As Single = Arrowd2
        Dim Fc As Integer
        Dim wEE As Single = Arrowlength
        Dim iR As Integer, iG As Integer, iB As Integer
        Dim ev As Single
        HeithColorGetForNotes(xdj, Fc, iR, iG, iB, ev)
        HeightColorPenSet(Fc, iB)
        Dim a As Single, a2 As Single, a3 As Single
        Dim b0 As Single, b1 As Single, a0 As Single, a1 As Single
        Dim b00 As Single, b10 As Single, z0 As Single, z1 As Single
        Dim az0 As Single, az1 As Single, ax0 As Single, ax1 As Single, ax2 As Single
        LatticeCoordinate(1, 0, ev, 0, 1, ev, a0, z0, b00, a1, z1, b10)
        NORM(a0, z0, b00, b0, az0, a)
        NORM(a1, z1, b10, b1, ax0, a2)
        ax1 = b0 - b1 : ax2 = az0 - ax0
        Dim uu As Single, vv As Single, u1 As Single, v1 As Single
        uu = b0 + b1 : vv = az0 + ax0
        Dim w1 As Single
        NORM(ax1, ax2, 0, w1, az1, a3)
        ' Both directions are worked out here for the first set. The second set works out its own.
        NORM(uu, vv, 0, u1, v1, a3)
        Dim ww1 As Single, ww2 As Single, vv1 As Single, vv2 As Single
        Dim z22 As Single, z11 As Single
        If kpos = "1" Then
            ww1 = w1 * d1
            ww2 = w1 * (d1 + wEE)
            z22 = az1 * d1
            z11 = az1 * (d1 + wEE)
        Else
            ww1 = w1 * d2
            ww2 = w1 * (d2 + wEE)
            z22 = az1 * d2
            z11 = az1 * (d2 + wEE)
        End If
        Dim cx0 As Single, cy0 As Single
        cx0 = b00 : cy0 = b00
        Dim cxx0 As Single, cxx1 As Single
        Dim cyy0 As Single, cyy1 As Single
        Dim u As Single, v As Single
        ' First set: the midpoints a+b/2 and a/2 take the + side of the difference direction,
        ' while a/2+b and b/2 take the − side.
        u = a0 + a1 * 0.5 : v = z0 + z1 * 0.5
        cxx0 = u + ww1 : cyy0 = v + z22
        cxx1 = u + ww2 : cyy1 = v + z11
        PlotArrow(Lc3, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        u = a0 * 0.5 + a1 : v = z0 * 0.5 + z1
        cxx0 = u - ww1 : cyy0 = v - z22
        cxx1 = u - ww2 : cyy1 = v - z11
        PlotArrow(Lc3, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        u = a1 * 0.5 : v = z1 * 0.5
        cxx0 = u - ww1 : cyy0 = v - z22
        cxx1 = u - ww2 : cyy1 = v - z11
        PlotArrow(Lc3, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        u = a0 * 0.5 : v = z0 * 0.5
        cxx0 = u + ww1 : cyy0 = v + z22
        cxx1 = u + ww2 : cyy1 = v + z11
        PlotArrow(Lc3, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        ' The second height code replaces the pen colour and ev, so the lattice vectors and the
        ' sum direction are recomputed before the second set.
        HeithColorGetForNotes(xv, Fc, iR, iG, iB, ev)
        HeightColorPenSet(Fc, iB)
        LatticeCoordinate(1, 0, ev, 0, 1, ev, a0, z0, b00, a1, z1, b10)
        NORM(a0, z0, b00, b0, az0, a)
        NORM(a1, z1, b10, b1, ax0, a2)
        uu = b0 + b1 : vv = az0 + ax0
        NORM(uu, vv, 0, u1, v1, a3)
        Dim vv1B As Single, vv2B As Single
        If kpos = "1" Then
            vv1 = u1 * d1 : vv2 = u1 * (d1 + wEE)
            vv1B = v1 * d1 : vv2B = v1 * (d1 + wEE)
        Else
            vv1 = u1 * d2 : vv2 = u1 * (d2 + wEE)
            vv1B = v1 * d2 : vv2B = v1 * (d2 + wEE)
        End If
        cx0 = b00 : cy0 = b00
        ' Second set: a+b/2 and a/2+b take the + side of the sum direction, while b/2 and a/2 take
        ' the − side.
        u = a0 + a1 * 0.5 : v = z0 + z1 * 0.5
        cxx0 = u + vv1 : cyy0 = v + vv1B
        cxx1 = u + vv2 : cyy1 = v + vv2B
        PlotArrow(numdj, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        u = a0 * 0.5 + a1 : v = z0 * 0.5 + z1
        cxx0 = u + vv1 : cyy0 = v + vv1B
        cxx1 = u + vv2 : cyy1 = v + vv2B
        PlotArrow(numdj, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        u = a1 * 0.5 : v = z1 * 0.5
        cxx0 = u - vv1 : cyy0 = v - vv1B
        cxx1 = u - vv2 : cyy1 = v - vv2B
        PlotArrow(numdj, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

        u = a0 * 0.5 : v = z0 * 0.5
        cxx0 = u - vv1 : cyy0 = v - vv1B
        cxx1 = u - vv2 : cyy1 = v - vv2B
        PlotArrow(numdj, cxx1, cyy1, cx0, cxx0, cyy0, cy0)

    End Sub

End Class
