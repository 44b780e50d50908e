' Places named symbols at fixed fractional (x, y) positions and draws a hexagonal outline.
' OSSymbol3DR3AddLine stores a gray pen of the requested width in penSet, then sends every edge of
' that outline to OSSymbol2DLine. OSSymbol3DR6 and OSSymbol3DR3 each upper-case a selector string
' and choose a set of positions from it. Each position is passed through LatticeCoordinate with
' the ym and zm values, and the projected result goes to OSsymbolPlot under a symbol name chosen
' from the selector, but only when OSCheck3D returns True. PointColor is a shared field that both
' methods clear on entry, and some selectors set it before plotting; a selector that matches no
' Case plots nothing.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws two copies of a hexagon with spokes to its centre, one copy with 0 and one with 1 as
    ''' the third value of each endpoint, plus six edges joining matching vertices of the two
    ''' copies.
    ''' </summary>
    Private Sub OSSymbol3DR3AddLine(ByVal sindex As String, ByVal iwidth As Integer)
        Dim i1, i2, i3, j As Integer
        Dim x2D(6) As Single
        Dim y2D(6) As Single
        Dim x, y As Single

        ' penSet is assigned before any line is sent, and it is replaced with a new pen on every
        ' call.
        penSet = New System.Drawing.Pen(System.Drawing.Color.Gray, iwidth)

        ' The six vertices are listed in order around the hexagon, so neighbouring indices are
        ' neighbouring corners; index 0 is never used.
        x2D(1) = -2 / 3
        y2D(1) = -1 / 3
        x2D(2) = -1 / 3
        y2D(2) = 1 / 3
        x2D(3) = 1 / 3
        y2D(3) = 2 / 3
        x2D(4) = 2 / 3
        y2D(4) = 1 / 3
        x2D(5) = 1 / 3
        y2D(5) = -1 / 3
        x2D(6) = -1 / 3
        y2D(6) = -2 / 3

        ' Pass 0 gives both endpoints 0 as their third value and pass 1 gives them 1, so the same
        ' hexagon is drawn once at each value.
        For i1 = 0 To 1 'X=0
            If i1 = 0 Then x = 0 : y = 0 Else x = 1 : y = 1
            For i2 = 1 To 6
                i3 = i2 : j = i2 + 1
                ' Wraps the last vertex back to the first so the ring closes; at i2 = 6 the line
                ' runs from (-1/3, -2/3) to (-2/3, -1/3).
                If i2 = 6 Then j = 1
                OSSymbol2DLine(x2D(i3), y2D(i3), x, x2D(j), y2D(j), y, sindex)
            Next i2
            ' Spokes go only from the alternate vertices 1, 3 and 5 to the centre (0, 0), and they
            ' use the same third value as the ring.
            Call OSSymbol2DLine(x2D(1), y2D(1), x, 0, 0, y, sindex)
            Call OSSymbol2DLine(x2D(3), y2D(3), x, 0, 0, y, sindex)
            Call OSSymbol2DLine(x2D(5), y2D(5), x, 0, 0, y, sindex)
        Next i1

        ' The third value changes from 0 to 1 while x and y stay fixed, so each of these six lines
        ' joins a vertex of the first hexagon to the same vertex of the second.
        x = 0 : y = 1
        For i2 = 1 To 6
            Call OSSymbol2DLine(x2D(i2), y2D(i2), x, x2D(i2), y2D(i2), y, sindex)
        Next i2

    End Sub

    ''' <summary>
    ''' Plots N6-family symbols at the four cell corners for the C4 selectors, or at (2/3, 1/3) and
    ''' (1/3, 2/3) for the C2 selectors.
    ''' </summary>
    Private Sub OSSymbol3DR6(ByVal sindex As String)
        Dim z2, pzx, pzy As Single
        Dim i, AddLine As Integer
        Dim x, y As Single
        Dim xoff, yoff As Single

        '間隔点
        Dim ym, zm As Single
        '座標
        Dim xb, yb, zb As Single
        Dim xs, ys, zs As Single

        ' Cleared so a value set by an earlier call does not carry into selectors that never
        ' assign it.
        PointColor = ""

        ' 1.2 and 1.1 become the default ym and zm; only the H0/1 and H1/4 selectors replace them.
        xoff = 1.2 : yoff = 1.1
        ym = xoff : zm = yoff
        ' Upper-casing makes the Case matching ignore letter case, while the symbol names passed
        ' on, such as "N6b", keep their own case.
        sindex = UCase(sindex)
        Select Case sindex

            Case "R6C4", "R61C4", "R62C4", "R63C4", "R64C4", "R65C4", "R6BC4H0/1", "R6*C4H0/1", "R63*C4H0/1", "R6BC4H1/4"

                For i = 0 To 3 'X=0
                    Select Case i
                        Case 0 : x = 0 : y = 0
                        Case 1 : x = 0 : y = 1
                        Case 2 : x = 1 : y = 0
                        Case 3 : x = 1 : y = 1
                    End Select

                    xs = x : ys = y
                    ' H0/1 selectors use 0 for both ym and zm; e.g. "r6bc4h0/1" becomes
                    ' "R6BC4H0/1", which sets ym = zm = 0 and PointColor "0/1".
                    If sindex = "R6BC4H0/1" Or sindex = "R6*C4H0/1" Or sindex = "R63*C4H0/1" Then ym = 0 : zm = 0 : PointColor = "0/1"
                    If sindex = "R6BC4H1/4" Then ym = 1 / 4 : zm = ym : PointColor = "1/4"

                    ' ym and zm are the only values that differ between selectors sharing a
                    ' position set; x, y, xs and ys are the same corner.
                    Call LatticeCoordinate(x, y, ym, xs, ys, zm, pzx, pzy, z2, xb, yb, zb)

                    ' The inner Select only chooses the symbol name, because the position and
                    ' height were already settled for this pass.
                    Select Case sindex
                        Case "R6C4" : If OSCheck3D() Then Call OSsymbolPlot("N6", pzx, pzy, z2, xb, yb, zb)
                        Case "R61C4" : If OSCheck3D() Then Call OSsymbolPlot("N61", pzx, pzy, z2, xb, yb, zb)
                        Case "R62C4" : If OSCheck3D() Then Call OSsymbolPlot("N62", pzx, pzy, z2, xb, yb, zb)
                        Case "R63C4" : If OSCheck3D() Then Call OSsymbolPlot("N63", pzx, pzy, z2, xb, yb, zb)
                        Case "R64C4" : If OSCheck3D() Then Call OSsymbolPlot("N64", pzx, pzy, z2, xb, yb, zb)
                        Case "R65C4" : If OSCheck3D() Then Call OSsymbolPlot("N65", pzx, pzy, z2, xb, yb, zb)

                        Case "R6BC4H0/1", "R6BC4H1/4"
                            If OSCheck3D() Then Call OSsymbolPlot("N6b", pzx, pzy, z2, xb, yb, zb)
                        Case "R6*C4H0/1", "R6*C4H1/4"
                            If OSCheck3D() Then Call OSsymbolPlot("N6*", pzx, pzy, z2, xb, yb, zb)
                        Case "R63*C4H0/1"
                            If OSCheck3D() Then Call OSsymbolPlot("N63*", pzx, pzy, z2, xb, yb, zb)

                    End Select

                Next i

            Case "R6BC2H0/1", "R6*C2H0/1", "R6BC2H1/4"

                ' These two points lie inside the cell, one third of the way along its long
                ' diagonal from each end.
                For i = 0 To 1 'X=0
                    Select Case i
                        Case 0 : x = 2 / 3 : y = 1 / 3
                        Case 1 : x = 1 / 3 : y = 2 / 3

                    End Select

                    xs = x : ys = y
                    If sindex = "R6BC2H0/1" Or sindex = "R6*C2H0/1" Then ym = 0 : zm = 0 : PointColor = "0/1"
                    If sindex = "R6BC2H1/4" Then ym = 1 / 4 : zm = ym : PointColor = "1/4"

                    Call LatticeCoordinate(x, y, ym, xs, ys, zm, pzx, pzy, z2, xb, yb, zb)

                    Select Case sindex
                        Case "R6BC2H0/1", "R6BC2H1/4"
                            If OSCheck3D() Then Call OSsymbolPlot("N6b", pzx, pzy, z2, xb, yb, zb)
                        Case "R6*C2H0/1"
                            If OSCheck3D() Then Call OSsymbolPlot("N6*", pzx, pzy, z2, xb, yb, zb)
                    End Select

                Next i

        End Select

    End Sub
    ''' <summary>
    ''' Plots N3-family symbols at hexagon vertices, cell corners, interior points, edge midpoints
    ''' or a thirteen-point set, depending on the selector.
    ''' </summary>
    Private Sub OSSymbol3DR3(ByVal sindex As String)
        Dim z2, pzx, pzy As Single
        Dim i, AddLine As Integer
        Dim x, y As Single
        Dim xoff, yoff As Single

        '間隔点
        Dim ym, zm As Single
        '座標
        Dim xb, yb, zb As Single
        Dim xs, ys, zs As Single

        PointColor = ""

        xoff = 1.2 : yoff = 1.1
        ym = xoff : zm = yoff
        sindex = UCase(sindex)
        Select Case sindex

            Case "R3C6", "R3*C6"
                ' The vertex order matches OSSymbol3DR3AddLine, so odd i here are the vertices
                ' that carry spokes there.
                For i = 1 To 6
                    If i = 1 Then x = -2 / 3 : y = -1 / 3
                    If i = 2 Then x = -1 / 3 : y = 1 / 3
                    If i = 3 Then x = 1 / 3 : y = 2 / 3
                    If i = 4 Then x = 2 / 3 : y = 1 / 3
                    If i = 5 Then x = 1 / 3 : y = -1 / 3
                    If i = 6 Then x = -1 / 3 : y = -2 / 3
                    xs = x : ys = y
                    Select Case sindex
                        Case "R3C6"
                            Call LatticeCoordinate(x, y, ym, xs, ys, zm, pzx, pzy, z2, xb, yb, zb)
                            If OSCheck3D() Then Call OSsymbolPlot("N3", pzx, pzy, z2, xb, yb, zb)
                        Case "R3*C6"
                            ' For "R3*C6", odd vertices get ym = zm = 1/6 and even ones 1/3; e.g.
                            ' i = 2 at (-1/3, 1/3) is plotted with 1/3 and PointColor "1/3".
                            If i = 1 Or i = 3 Or i = 5 Then ym = 1 / 6 : zm = ym : PointColor = "1/6" Else PointColor = "1/3" : ym = 1 / 3 : zm = ym
                            Call LatticeCoordinate(x, y, ym, xs, ys, zm, pzx, pzy, z2, xb, yb, zb)
                            If OSCheck3D() Then Call OSsymbolPlot("N3*", pzx, pzy, z2, xb, yb, zb)

                    End Select

                Next i

            Case "R3C4", "R31C4", "R32C4", "R3*C4"

                For i = 0 To 3 'X=0
                    Select Case i
                        Case 0 : x = 0 : y = 0
                        Case 1 : x = 0 : y = 1
                        Case 2 : x = 1 : y = 0
                        Case 3 : x = 1 : y = 1
                    End Select

                    xs = x : ys = y
                    ' Only "R3*C4" moves its corners to 0 and sets a colour; the other three C4
                    ' selectors keep 1.2 and 1.1.
                    If sindex = "R3*C4" Then ym = 0 : zm = 0 : PointColor = "0/1"
                    Call LatticeCoordinate(x, y, ym, xs, ys, zm, pzx, pzy, z2, xb, yb, zb)

                    Select Case sindex
                        Case "R3C4" : If OSCheck3D() Then Call OSsymbolPlot("N3", pzx, pzy, z2, xb, yb, zb)
                        Case "R31C4" : If OSCheck3D() Then Call OSsymbolPlot("N31", pzx, pzy, z2, xb, yb, zb)
                        Case "R32C4" : If OSCheck3D() Then Call OSsymbolPlot("N32", pzx, pzy, z2, xb, yb, zb)
                        Case "R3*C4" : If OSCheck3D() Then Call OSsymbolPlot("N3*", pzx, pzy, z2, xb, yb, zb)
                    End Select

                Next i

            Case "R3C2", "R31C2", "R32C2"

                For i = 0 To 1 'X=0
                    If i = 0 Then x = 2 / 3 : y = 1 / 3 Else x = 1 / 3 : y = 2 / 3


                    xs = x : ys = y
                    Call LatticeCoordinate(x, y, ym, xs, ys, zm, pzx, pzy, z2, xb, yb, zb)

                    Select Case sindex
                        Case "R3C2" : If OSCheck3D() Then Call OSsymbolPlot("N3", pzx, pzy, z2, xb, yb, zb)
                        Case "R31C2" : If OSCheck3D() Then Call OSsymbolPlot("N31", pzx, pzy, z2, xb, yb, zb)
                        Case "R32C2" : If OSCheck3D() Then Call OSsymbolPlot("N32", pzx, pzy, z2, xb, yb, zb)

                    End Select

                Next i

            Case "R3C5", "R31C5", "R32C5"


                For i = 0 To 4 'X=0
                    If i = 0 Then x = 2 / 3 : y = 1 / 3 Else x = 1 / 3 : y = 2 / 3
                    ' The Select sets each point: the four edge midpoints for i = 0 to 3, then the
                    ' cell centre (1/2, 1/2) for i = 4.
                    Select Case i
                        Case 0 : x = 1 / 2 : y = 0
                        Case 1 : x = 1 / 2 : y = 1
                        Case 2 : x = 0 : y = 1 / 2
                        Case 3 : x = 1 : y = 1 / 2
                        Case 4 : x = 1 / 2 : y = 1 / 2

                    End Select
                    xs = x : ys = y
                    Call LatticeCoordinate(x, y, ym, xs, ys, zm, pzx, pzy, z2, xb, yb, zb)

                    Select Case sindex
                        Case "R3C5" : If OSCheck3D() Then Call OSsymbolPlot("N3", pzx, pzy, z2, xb, yb, zb)
                        Case "R31C5" : If OSCheck3D() Then Call OSsymbolPlot("N31", pzx, pzy, z2, xb, yb, zb)
                        Case "R32C5" : If OSCheck3D() Then Call OSsymbolPlot("N32", pzx, pzy, z2, xb, yb, zb)
                    End Select

                Next i

            Case "R3132C13"

                ' Thirteen fixed points, some of them outside the unit square (negative values),
                ' are visited in a fixed order that decides which symbol each one gets.
                For i = 1 To 13 'X=0
                    If i = 1 Then x = -1 / 3 : y = -1 / 3
                    If i = 2 Then x = -1 / 3 : y = 0
                    If i = 3 Then x = 0 : y = -1 / 3
                    If i = 4 Then x = 0 : y = 1 / 3
                    If i = 5 Then x = 0 : y = 2 / 3
                    If i = 6 Then x = 1 / 3 : y = 0
                    If i = 7 Then x = 1 / 3 : y = 1 / 3
                    If i = 8 Then x = 1 / 3 : y = 1
                    If i = 9 Then x = 2 / 3 : y = 0
                    If i = 10 Then x = 2 / 3 : y = 2 / 3
                    If i = 11 Then x = 2 / 3 : y = 1
                    If i = 12 Then x = 1 : y = 1 / 3
                    If i = 13 Then x = 1 : y = 2 / 3

                    xs = x : ys = y
                    Call LatticeCoordinate(x, y, ym, xs, ys, zm, pzx, pzy, z2, xb, yb, zb)

                    ' Alternate points get alternate symbols by i - 1 as the Select lists it; e.g.
                    ' i = 1 at (-1/3, -1/3) gives 0 and plots N32, while i = 2 at (-1/3, 0) gives
                    ' 1 and plots N31.
                    Select Case i - 1
                        Case 1, 2, 4, 6, 8, 10, 12
                            If OSCheck3D() Then Call OSsymbolPlot("N31", pzx, pzy, z2, xb, yb, zb)
                        Case 0, 3, 5, 7, 9, 11
                            If OSCheck3D() Then Call OSsymbolPlot("N32", pzx, pzy, z2, xb, yb, zb)

                    End Select

                Next i

        End Select

    End Sub

End Class
