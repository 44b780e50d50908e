' Draws the marker symbols for fixed sets of fractional positions, chosen by a string key. Each
' key in OSSymbol3DI or OSSymbol3DR2 selects a hard-coded list of (x, y) positions and a height.
' Each position is passed to LatticeCoordinate together with a second point of the same x and y.
' OSSymbol3DI then projects the first result through OSSymbolTmatrix and draws a filled circle
' coloured by HeightColroBrushSet, which always runs before PlotFillCircle. OSSymbol3DR2 instead
' hands both results and a plot-kind string to OSsymbolPlot, but only when OSCheck3D returns True.
' A key that matches no Case draws nothing.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes a key naming a point set and a height label and draws one filled circle per point. The
    ''' height in each key's suffix (for example "H1/8") is both the z fed to LatticeCoordinate and
    ''' the label passed to HeightColroBrushSet.
    ''' </summary>
    Private Sub OSSymbol3DI(ByVal sindex As String)
        Dim nP As Integer
        Dim ni As Integer
        Dim nj As Integer
        Dim x0 As Single, y0 As Single, z0 As Single
        Dim x1 As Single, y1 As Single, z1 As Single
        ' Xorigin, Yorigin and Zorigin are used only by the 16-point key; the other keys feed x0,
        ' y0 and z0 directly and take the second result into x1, y1 and z1.
        Dim Xorigin As Single, Yorigin As Single, Zorigin As Single
        Dim x As Single, y As Single, z As Single
        Dim xp As Single, yp As Single, zp As Single
        Dim xm As Single, ym As Single, zm As Single
        Dim center As Single
        '**********************************************
        Select Case sindex
            ' This key gives a 4 by 4 grid whose height alternates between 1/8 and 3/8 in a
            ' checkerboard pattern.
            Case "I16H1/8H3/8"  'H=3/8 ¤Ì¿w
                For ni = 0 To 3 'H=1/8 ¤Ì¿w
                    ' nj starts at ni and is incremented before it is tested, so its parity
                    ' follows ni + nP. For example ni=0, nP=0 gives nj=1 (odd, 1/8); ni=0, nP=1
                    ' gives nj=2 (3/8); ni=1, nP=0 also gives nj=2 (3/8).
                    nj = ni
                    For nP = 0 To 3
                        nj = nj + 1
                        If nj Mod 2 = 1 Then
                            center = 0.125
                            HeightColroBrushSet("1/8")
                        Else
                            center = 0.375
                            HeightColroBrushSet("3/8")
                        End If
                        ' Positions sit at cell quarters offset by an eighth: ni 0..3 gives x =
                        ' 0.125, 0.375, 0.625, 0.875, and y works the same way with nP.
                        Xorigin = 0.125 + ni * 0.25
                        Yorigin = 0.125 + nP * 0.25
                        Zorigin = center
                        xp = Xorigin
                        yp = Yorigin
                        ' Only this key gives the second point a height of 0 while the first uses
                        ' the alternating center height. The second result is not used here,
                        ' because only x, y, z reach the projection.
                        zp = 0
                        LatticeCoordinate(Xorigin, Yorigin, Zorigin, _
                                          xp, yp, zp, _
                                          x, y, z, _
                                          x0, y0, z0)
                        ' Projects the lattice result with the shared Tmatrix; only xm and ym are
                        ' drawn, and zm is discarded.
                        OSSymbolTmatrix(x, y, z, xm, ym, zm)
                        PlotFillCircle(xm, ym, 3)
                    Next nP
                Next ni
            ' Eight listed positions, all at height 0 and all drawn with the "0/1" colour. Some
            ' coordinates fall outside 0..1 (such as -0.5 and 1), so points past the cell edge are
            ' drawn too.
            Case "I8"
                For nP = 1 To 8
                    Select Case nP
                        Case 1
                            x0 = -0.5
                            y0 = 0
                        Case 2
                            x0 = 0
                            y0 = 0.5
                        Case 3
                            x0 = 0.5
                            y0 = 0.5
                        Case 4
                            x0 = 0.5
                            y0 = 0
                        Case 5
                            x0 = 0
                            y0 = -0.5
                        Case 6
                            x0 = -0.5
                            y0 = -0.5
                        Case 7
                            x0 = 0.5
                            y0 = 1
                        Case 8
                            x0 = 1
                            y0 = 0.5
                    End Select
                    z0 = 0
                    xp = x0
                    yp = y0
                    zp = 0
                    LatticeCoordinate(x0, y0, z0, _
                                      xp, yp, zp, _
                                      x, y, z, _
                                      x1, y1, z1)
                    OSSymbolTmatrix(x, y, z, xm, ym, zm)
                    ' The brush is set again for every point, so whatever colour the previous
                    ' point left selected does not matter.
                    HeightColroBrushSet("0/1")
                    PlotFillCircle(xm, ym, 3)
                Next nP
            ' Ten positions on multiples of 1/6. The loop below picks the height for each point
            ' from its index.
            Case "I10"
                For nP = 1 To 10
                    Select Case nP
                        Case 1
                            x0 = -1 / 3
                            y0 = -1 / 6
                        Case 2
                            x0 = -1 / 6
                            y0 = 1 / 6
                        Case 3
                            x0 = 1 / 6
                            y0 = 1 / 3
                        Case 4
                            x0 = 1 / 3
                            y0 = 1 / 6
                        Case 5
                            x0 = 1 / 6
                            y0 = -1 / 6
                        Case 6
                            x0 = -1 / 6
                            y0 = -1 / 3
                        Case 7
                            x0 = 1 / 6
                            y0 = 5 / 6
                        Case 8
                            x0 = 2 / 3
                            y0 = 5 / 6
                        Case 9
                            x0 = 5 / 6
                            y0 = 2 / 3
                        Case 10
                            x0 = 5 / 6
                            y0 = 1 / 6
                    End Select
                    xp = x0
                    yp = y0
                    ' Points 1, 3, 5, 7 and 8 sit at height 1/3; points 2, 4, 6, 9 and 10 sit at
                    ' 1/6. The colour label is chosen to match.
                    If nP = 1 Or nP = 3 Or nP = 5 Or nP = 7 Or nP = 8 Then
                        ' 1 / 3 is computed as a Double and narrowed to Single, which Option
                        ' Strict Off allows, so z0 and zp hold the Single nearest to one third.
                        z0 = 1 / 3 : zp = z0
                        LatticeCoordinate(x0, y0, z0, _
                                      xp, yp, zp, _
                                      x, y, z, _
                                      x1, y1, z1)
                        OSSymbolTmatrix(x, y, z, xm, ym, zm)
                        HeightColroBrushSet("1/3")
                    Else
                        z0 = 1 / 6 : zp = z0
                        LatticeCoordinate(x0, y0, z0, _
                                      xp, yp, zp, _
                                      x, y, z, _
                                      x1, y1, z1)
                        OSSymbolTmatrix(x, y, z, xm, ym, zm)
                        HeightColroBrushSet("1/6")
                    End If
                    PlotFillCircle(xm, ym, 3)
                Next nP
            ' Five points at height 0: the four edge midpoints plus the cell centre (0.5, 0.5).
            Case "I5H0/1"
                For nP = 1 To 5
                    Select Case nP
                        Case 1
                            x0 = 0
                            y0 = 0.5
                        Case 2
                            x0 = 0.5
                            y0 = 0
                        Case 3
                            x0 = 0.5
                            y0 = 0.5
                        Case 4
                            x0 = 0.5
                            y0 = 1
                        Case 5
                            x0 = 1
                            y0 = 0.5
                    End Select
                    z0 = 0
                    xp = x0
                    yp = y0
                    zp = 0
                    LatticeCoordinate(x0, y0, z0, _
                                      xp, yp, zp, _
                                      x, y, z, _
                                      x1, y1, z1)
                    OSSymbolTmatrix(x, y, z, xm, ym, zm)
                    HeightColroBrushSet("0/1")
                    PlotFillCircle(xm, ym, 3)
                Next nP
            ' A 3 by 3 grid at x and y = 0, 0.5, 1, giving nine points including the corners, all
            ' at height 0.
            Case "I9H0/1"
                For ni = 0 To 2
                    For nP = 0 To 2
                        x0 = ni * 0.5
                        y0 = nP * 0.5
                        z0 = 0
                        xp = ni * 0.5
                        yp = nP * 0.5
                        zp = 0
                        LatticeCoordinate(x0, y0, z0, _
                                          xp, yp, zp, _
                                          x, y, z, _
                                          x1, y1, z1)
                        OSSymbolTmatrix(x, y, z, xm, ym, zm)
                        HeightColroBrushSet("0/1")
                        PlotFillCircle(xm, ym, 3)
                    Next nP
                Next ni
            ' Six points in a 3 by 2 grid: x = 0, 0.5, 1 and y = 0.25, 0.75. The height comes from
            ' the key's suffix.
            Case "Ia6H1/4", "Ia6H1/8", "Ia6H3/8"
                Dim strH As String
                Dim strCenter As String
                strH = sindex
                ' Characters 5 to 7 of the key hold the height label. For "Ia6H1/8" that is "1/8",
                ' which sets center to 0.125 and is also the brush label. Only these three keys
                ' reach this branch, so center is always set.
                strCenter = Mid(strH, 5, 3)
                If strCenter = "1/4" Then center = 0.25
                If strCenter = "1/8" Then center = 0.125
                If strCenter = "3/8" Then center = 0.375
                ' The height is fixed before the loops because it is the same for all six points.
                z0 = center
                zp = z0
                For ni = 0 To 2
                    For nj = 0 To 1
                        x0 = ni * 0.5
                        y0 = nj * 0.5 + 0.25
                        xp = ni * 0.5
                        yp = nj * 0.5 + 0.25
                        LatticeCoordinate(x0, y0, z0, _
                                 xp, yp, zp, _
                                 x, y, z, _
                                 x1, y1, z1)
                        OSSymbolTmatrix(x, y, z, xm, ym, zm)
                        HeightColroBrushSet(strCenter)
                        PlotFillCircle(xm, ym, 3)
                    Next nj
                Next ni
            ' The transpose of the Ia6 layout: a 2 by 3 grid with x = 0.25, 0.75 and y = 0, 0.5,
            ' 1. The suffix is parsed the same way.
            Case "Ib6H1/4", "Ib6H1/8", "Ib6H3/8"
                Dim strH As String
                Dim strCenter As String
                strH = sindex
                strCenter = Mid(strH, 5, 3)
                If strCenter = "1/4" Then center = 0.25
                If strCenter = "1/8" Then center = 0.125
                If strCenter = "3/8" Then center = 0.375
                z0 = center
                zp = z0
                For ni = 0 To 1
                    For nj = 0 To 2
                        x0 = ni * 0.5 + 0.25
                        y0 = nj * 0.5
                        xp = ni * 0.5 + 0.25
                        yp = nj * 0.5
                        LatticeCoordinate(x0, y0, z0, _
                                 xp, yp, zp, _
                                 x, y, z, _
                                 x1, y1, z1)
                        OSSymbolTmatrix(x, y, z, xm, ym, zm)
                        HeightColroBrushSet(strCenter)
                        PlotFillCircle(xm, ym, 3)
                    Next nj
                Next ni
            ' Four points at the quarter positions (0.25 or 0.75 in each of x and y). The key
            ' chooses height 1/4 or 0.
            Case "I4H1/4", "I4H0/1"
                For ni = 0 To 1
                    For nj = 0 To 1
                        x0 = ni * 0.5 + 0.25
                        y0 = nj * 0.5 + 0.25
                        xp = ni * 0.5 + 0.25
                        yp = nj * 0.5 + 0.25
                        ' z1 is reset inside the loop because it is passed both as the second
                        ' point's height and as a result argument. Resetting it keeps the input
                        ' height from depending on the previous iteration.
                        If sindex = "I4H1/4" Then
                            center = 0.25 : z1 = 0.25
                            HeightColroBrushSet("1/4")
                        End If
                        If sindex = "I4H0/1" Then
                            center = 0 : z1 = 0
                            HeightColroBrushSet("0/1")
                        End If
                        ' center is passed as the first point's height, so the first and second
                        ' points share x, y and z here.
                        LatticeCoordinate(x0, y0, center, _
                                          xp, yp, z1, _
                                          x, y, z, _
                                          x1, y1, z1)
                        OSSymbolTmatrix(x, y, z, xm, ym, zm)
                        PlotFillCircle(xm, ym, 3)
                    Next nj
                Next ni
        End Select
    End Sub
    '**********************************************************
    '---------------------------------------------------
    Private Sub OSSymbolTmatrix(ByRef x1 As Single, ByRef y1 As Single, ByRef z1 As Single, _
                                ByRef xp As Single, ByRef yp As Single, ByRef zp As Single)
        ' Multiplies the point as a row vector by the 3 by 3 Tmatrix, indexed from 1. Each output
        ' is the dot product of (x1, y1, z1) with one column. For example, with Tmatrix(1,1)=1,
        ' Tmatrix(3,1)=0.5 and Tmatrix(2,1)=0, the point (2, 0, 4) gives xp = 2 + 2 = 4. The
        ' inputs are ByRef but are only read.
        xp = x1 * Tmatrix(1, 1) + y1 * Tmatrix(2, 1) + z1 * Tmatrix(3, 1)
        yp = x1 * Tmatrix(1, 2) + y1 * Tmatrix(2, 2) + z1 * Tmatrix(3, 2)
        zp = x1 * Tmatrix(1, 3) + y1 * Tmatrix(2, 3) + z1 * Tmatrix(3, 3)
    End Sub
    ''' <summary>
    ''' Draws symbols for the R2 and R21 keys. For each position of the chosen set it computes two
    ''' lattice points and asks OSsymbolPlot to draw the plot kind that matches the key. PointColor
    ''' is cleared on entry and is set only by the starred or H-suffixed keys.
    ''' </summary>
    Private Sub OSSymbol3DR2(ByVal sindex As String)
        'R20lkm Characters
        Dim ni As Integer
        Dim nj As Integer
        Dim x0 As Single, y0 As Single, z0 As Single
        Dim x1 As Single, y1 As Single, z1 As Single
        Dim x As Single, y As Single, z As Single
        Dim xp As Single, yp As Single, zp As Single
        '*********************
        Dim Osymbol As Single
        Dim Ssymbol As Single
        ' The first point uses height 1.2 and the second 1.1, so the pair differs only in z. The
        ' keys that force a height overwrite both values with the same number, so their two points
        ' coincide.
        Osymbol = 1.2
        Ssymbol = 1.1
        '*********************
        PointColor = ""
        '-----------------------------------------------
        Select Case sindex
            ' A 3 by 3 grid at 0, 0.5 and 1. "R2C9" plots kind "N2" and "R21C9" plots kind "N21".
            Case "R2C9", "R21C9"
                For ni = 0 To 2
                    For nj = 0 To 2
                        x0 = ni * 0.5
                        y0 = nj * 0.5
                        z0 = Osymbol
                        xp = ni * 0.5
                        yp = nj * 0.5
                        zp = Ssymbol
                        LatticeCoordinate(x0, y0, z0, _
                                          xp, yp, zp, _
                                          x, y, z, _
                                          x1, y1, z1)
                        If sindex = "R2C9" Then
                            ' OSCheck3D is called again for every point, and its result decides on
                            ' its own whether that point is plotted.
                            If OSCheck3D() = True Then OSsymbolPlot("N2", x, y, z, x1, y1, z1)
                        Else
                            If OSCheck3D() = True Then OSsymbolPlot("N21", x, y, z, x1, y1, z1)
                        End If
                    Next nj
                Next ni
                '-------------------------------------------------------
            Case "R2Ca6", "R21Ca6"
                ' The Ca6 layout matches Ia6 in OSSymbol3DI: x = 0, 0.5, 1 and y = 0.25, 0.75, six
                ' points in all.
                For ni = 0 To 2
                    For nj = 0 To 1
                        x0 = ni * 0.5
                        y0 = nj * 0.5 + 0.25
                        z0 = Osymbol
                        xp = ni * 0.5
                        yp = nj * 0.5 + 0.25
                        zp = Ssymbol
                        LatticeCoordinate(x0, y0, z0, _
                                          xp, yp, zp, _
                                          x, y, z, _
                                          x1, y1, z1)
                        If sindex = "R2Ca6" Then
                            If OSCheck3D() = True Then OSsymbolPlot("N2", x, y, z, x1, y1, z1)
                        Else
                            If OSCheck3D() = True Then OSsymbolPlot("N21", x, y, z, x1, y1, z1)
                        End If
                    Next nj
                Next ni
            ' The Cb6 layout is the transpose: x = 0.25, 0.75 and y = 0, 0.5, 1.
            Case "R2Cb6", "R21Cb6"
                For ni = 0 To 1
                    For nj = 0 To 2
                        x0 = ni * 0.5 + 0.25
                        y0 = nj * 0.5
                        z0 = Osymbol
                        xp = ni * 0.5 + 0.25
                        yp = nj * 0.5
                        zp = Ssymbol
                        LatticeCoordinate(x0, y0, z0, _
                                          xp, yp, zp, _
                                          x, y, z, _
                                          x1, y1, z1)
                        If sindex = "R2Cb6" Then
                            If OSCheck3D() = True Then OSsymbolPlot("N2", x, y, z, x1, y1, z1)
                        Else
                            If OSCheck3D() = True Then OSsymbolPlot("N21", x, y, z, x1, y1, z1)
                        End If
                    Next nj
                Next ni
                '---------------------------------------
            Case "R2C4", "R21C4", "R21*C4H1/4", "R21*C4H0/1"
                ' Four quarter positions. The plain keys use the 1.2 and 1.1 heights, while the
                ' starred keys move both points to 1/4 or 0 and set PointColor to match.
                For ni = 0 To 1
                    For nj = 0 To 1
                        x0 = ni * 0.5 + 0.25
                        y0 = nj * 0.5 + 0.25
                        z0 = Osymbol
                        xp = ni * 0.5 + 0.25
                        yp = nj * 0.5 + 0.25
                        zp = Ssymbol
                        ' PointColor is set before LatticeCoordinate and OSsymbolPlot run. Because
                        ' it is never cleared inside the loop, it stays set for every later point
                        ' of the same call.
                        If sindex = "R21*C4H1/4" Then
                            z0 = 0.25 : zp = 0.25
                            PointColor = "1/4"
                        End If
                        If sindex = "R21*C4H0/1" Then
                            z0 = 0 : zp = 0
                            PointColor = "0/1"
                        End If
                        LatticeCoordinate(x0, y0, z0, _
                                          xp, yp, zp, _
                                          x, y, z, _
                                          x1, y1, z1)
                        ' Both starred keys plot kind "N21*"; they differ only in the height and
                        ' the colour chosen above.
                        Select Case sindex
                            Case "R2C4"
                                If OSCheck3D() = True Then OSsymbolPlot("N2", x, y, z, x1, y1, z1)
                            Case "R21C4"
                                If OSCheck3D() = True Then OSsymbolPlot("N21", x, y, z, x1, y1, z1)
                            Case "R21*C4H1/4"
                                If OSCheck3D() = True Then OSsymbolPlot("N21*", x, y, z, x1, y1, z1)
                            Case "R21*C4H0/1"
                                If OSCheck3D() = True Then OSsymbolPlot("N21*", x, y, z, x1, y1, z1)
                        End Select
                    Next nj
                Next ni
            ' The four edge midpoints (0.5,0), (0.5,1), (0,0.5), (1,0.5). The three H0/1 keys move
            ' the pair to height 0 with colour "0/1"; "R2C4e" and "R21C4e" keep 1.2 and 1.1.
            Case "R2C4e", "R21C4e", "R2bC4eH0/1", "R2*C4eH0/1", "R21*C4eH0/1"
                For nj = 0 To 3
                    Select Case nj
                        Case 0 : x0 = 0.5 : y0 = 0
                        Case 1 : x0 = 0.5 : y0 = 1
                        Case 2 : x0 = 0 : y0 = 0.5
                        Case 3 : x0 = 1 : y0 = 0.5
                    End Select
                    xp = x0
                    yp = y0
                    '------------------------------------------------
                    '±½§J
                    z0 = Osymbol : zp = Ssymbol
                    ' Or evaluates all three comparisons. The outcome equals a match on any of the
                    ' three keys, so z0 and zp become 0 only for them.
                    If sindex = "R2bC4eH0/1" Or sindex = "R2*C4eH0/1" Or sindex = "R21*C4eH0/1" Then
                        z0 = 0 : zp = 0
                        PointColor = "0/1"
                    End If
                    '-----------------------------
                    LatticeCoordinate(x0, y0, z0, _
                                      xp, yp, zp, _
                                      x, y, z, _
                                      x1, y1, z1)
                    ' The key maps to a plot kind: R2C4e gives N2, R21C4e gives N21, R2bC4eH0/1
                    ' gives N2b, R2*C4eH0/1 gives N2*, and R21*C4eH0/1 gives N21*.
                    Select Case sindex
                        Case "R2C4e"
                            If OSCheck3D() = True Then OSsymbolPlot("N2", x, y, z, x1, y1, z1)
                        Case "R21C4e"
                            If OSCheck3D() = True Then OSsymbolPlot("N21", x, y, z, x1, y1, z1)
                        Case "R2bC4eH0/1"
                            If OSCheck3D() = True Then OSsymbolPlot("N2b", x, y, z, x1, y1, z1)
                        Case "R2*C4eH0/1"
                            If OSCheck3D() = True Then OSsymbolPlot("N2*", x, y, z, x1, y1, z1)
                        Case "R21*C4eH0/1"
                            If OSCheck3D() = True Then OSsymbolPlot("N21*", x, y, z, x1, y1, z1)
                    End Select
                Next nj
            ' The same four edge midpoints plus the centre (0.5, 0.5), so five points. Only the
            ' two starred keys drop the pair to height 0.
            Case "R2C5e", "R21C5e", "R2*C5eH0/1", "R21*C5eH0/1"
                For nj = 0 To 4
                    Select Case nj
                        Case 0 : x0 = 0.5 : y0 = 0
                        Case 1 : x0 = 0.5 : y0 = 1
                        Case 2 : x0 = 0 : y0 = 0.5
                        Case 3 : x0 = 1 : y0 = 0.5
                        ' The centre point is handled last, after the four edges.
                        Case 4 : x0 = 0.5 : y0 = 0.5
                    End Select
                    xp = x0
                    yp = y0
                    '-----------------------------------------------
                    '±½§J
                    z0 = Osymbol : zp = Ssymbol
                    ' PointColor is written on every point for these keys, so each point in the
                    ' call carries "0/1".
                    If sindex = "R2*C5eH0/1" Or sindex = "R21*C5eH0/1" Then
                        z0 = 0 : zp = 0
                        PointColor = "0/1" ' ½Ä¦â
                    End If
                    '--------------------------------------
                    LatticeCoordinate(x0, y0, z0, _
                                      xp, yp, zp, _
                                      x, y, z, _
                                      x1, y1, z1)
                    Select Case sindex
                        Case "R2C5e"
                            If OSCheck3D() = True Then OSsymbolPlot("N2", x, y, z, x1, y1, z1)
                        Case "R21C5e"
                            If OSCheck3D() = True Then OSsymbolPlot("N21", x, y, z, x1, y1, z1)
                        Case "R2*C5eH0/1"
                            If OSCheck3D() = True Then OSsymbolPlot("N2*", x, y, z, x1, y1, z1)
                        Case "R21*C5eH0/1"
                            If OSCheck3D() = True Then OSsymbolPlot("N21*", x, y, z, x1, y1, z1)
                    End Select
                Next nj
            ' The four corners plus the centre: (0,0), (0,1), (0.5,0.5), (1,0), (1,1). Only
            ' "R2*C5H0/1" moves the pair to height 0 and sets PointColor.
            Case "R2C5", "R21C5", "R2*C5H0/1"
                For nj = 0 To 4
                    Select Case nj
                        Case 0 : x0 = 0 : y0 = 0
                        Case 1 : x0 = 0 : y0 = 1
                        Case 2 : x0 = 0.5 : y0 = 0.5
                        Case 3 : x0 = 1 : y0 = 0
                        Case 4 : x0 = 1 : y0 = 1
                    End Select
                    xp = x0
                    yp = y0
                    z0 = Osymbol : zp = Ssymbol
                    '--------------------------------
                    '±½§J
                    If sindex = "R2*C5H0/1" Then
                        ' Both heights are zeroed together, so the pair sent to LatticeCoordinate
                        ' has identical coordinates.
                        z0 = 0 : zp = 0
                        PointColor = "0/1" ' ½Ä¦â
                    End If
                    '--------------------------------
                    LatticeCoordinate(x0, y0, z0, _
                                      xp, yp, zp, _
                                      x, y, z, _
                                      x1, y1, z1)
                    ' R2C5 plots kind N2, R21C5 plots N21, and R2*C5H0/1 plots N2*. A key that
                    ' reached the outer Case would plot nothing if none of these matched.
                    Select Case sindex
                        Case "R2C5"
                            If OSCheck3D() = True Then OSsymbolPlot("N2", x, y, z, x1, y1, z1)
                        Case "R21C5"
                            If OSCheck3D() = True Then OSsymbolPlot("N21", x, y, z, x1, y1, z1)
                        Case "R2*C5H0/1"
                            If OSCheck3D() = True Then OSsymbolPlot("N2*", x, y, z, x1, y1, z1)
                    End Select
                Next nj
        End Select
    End Sub

End Class
