' Assigns colour and level codes to plotted objects from where one coordinate falls in bands tied
' to the cell length, and builds new coordinate sets by passing points through 4x4 matrices.
' Almost all data is shared state in SuDeclar: counts (NoFp, No1, NoBLp, PlotNo), per-object
' attributes (AttriFp, Attri1, AttriX) and point arrays indexed (object, point, component). The
' matrix routines first reset Cmatrix with D3Origin and then add reflections, translations or
' rotations, so that order must be kept before any D3ChangeCoordinate call. Products treat each
' point as a row vector: output component j is the sum of x(i)*T(i, j) over i = 1 to 4.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module SuDataTransfer
    ''' <summary>
    ''' For each object kL from 1 to NoX, reads one z value (for most cases the first point's third
    ''' component) and writes a colour index into AttriX(kL, 3) and, in most cases, a level of 1, 2
    ''' or 3 into AttriX(kL, 4). The case is chosen by the text in SuDeclar.ColorXYZIndex.
    ''' </summary>
    Public Sub 晶體結構ColorSorting(ByVal xYzX(,,) As Single, ByVal AttriX(,) As Integer, ByVal NoX As Integer)
        'Sort The Color According to the molecular Level and not using the number
        'of light sources it is used for Highligting the atom
        '==========================Sorting====================================================

        Dim kL, nZ As Integer
        Dim PD1C, PD2C As Integer
        ' The band variables are p02C (half-width), p03C (step between bands), p04C and p05C (open
        ' lower and upper bounds of the current band) and p06C (its centre). They are reset for
        ' every object because the inner loop shifts them.
        Dim p02C, p03C, p04C, p05C, p06C As Single
        Dim Nk As Single
        ' PD3C holds the cell length, PD4C a whole number of cells and PD5C the z value after it
        ' is wrapped into one cell.
        Dim PD3C, PD4C, PD5C, PD6C As Single
        ' Xp4mm and Xp8mm bound the one-cell range, from Xp4mm to Xp4mm + PD3C, that z is wrapped
        ' into.
        Dim Xp4mm, Xp8mm As Single
        Dim Nzxz As Integer

        ' With the flag at zero, AttriX is left exactly as passed in.
        If SuDeclar.YN晶體結構ColorSorting = 0 Then
            Exit Sub
        End If

        ' A label that matches no case leaves AttriX unchanged.
        Select Case SuDeclar.ColorXYZIndex
            Case "三斜晶"
                For kL = 1 To NoX
                    ' Three contiguous bands one cell length c wide, centred on -c, 0 and c. With
                    ' c = 10 the bands are (-15,-5), (-5,5) and (5,15), and z = 3 gets colour 12
                    ' and level 2.
                    p02C = SuDeclar.RRR3(3, 3) / 2 : p03C = SuDeclar.RRR3(3, 3)
                    p04C = -SuDeclar.RRR3(3, 3) - p02C : p05C = -SuDeclar.RRR3(3, 3) + p02C
                    p06C = -SuDeclar.RRR3(3, 3)

                    For nZ = 0 To 2
                        PD1C = 13 ' 黃色  'vbYellow 下白
                        PD2C = 12 'vbBlue
                        ' Bounds are exclusive, so a z lying exactly on a band edge matches no
                        ' band and keeps its old attributes. The upper half of a band gets PD2C
                        ' and the lower half PD1C.
                        If p04C < xYzX(kL, 1, 3) And xYzX(kL, 1, 3) < p05C Then
                            AttriX(kL, 3) = PD1C : AttriX(kL, 4) = 2
                            If xYzX(kL, 1, 3) > p06C Then AttriX(kL, 3) = PD2C
                            ' A z within 0.01 of the centre is also treated as the upper half.
                            If Math.Abs(xYzX(kL, 1, 3) - p06C) < 0.01 Then AttriX(kL, 3) = PD2C
                            Exit For
                        End If
                        p04C = p04C + p03C : p05C = p05C + p03C : p06C = p06C + p03C
                    Next 'For nZ = 0 To 2

                Next 'For kL = 1 To NoX
            Case "單斜晶"
                For kL = 1 To NoX
                    ' Five bands c/2 wide, centred on -c, -c/2, 0, c/2 and c. With c = 8 the
                    ' centres are -8, -4, 0, 4 and 8, with levels 2, 3, 2, 3 and 2.
                    p02C = SuDeclar.RRR3(3, 3) / 4 : p03C = SuDeclar.RRR3(3, 3) / 2
                    p04C = -SuDeclar.RRR3(3, 3) - p02C : p05C = -SuDeclar.RRR3(3, 3) + p02C
                    p06C = -SuDeclar.RRR3(3, 3)

                    For nZ = 0 To 4
                        ' Even bands give level 2 and odd bands level 3; the colours are the same
                        ' for both.
                        Nzxz = nZ Mod 2
                        Select Case Nzxz
                            Case 0
                                Nk = 2
                                PD1C = 13 ' 黃色  'vbYellow 下白
                                PD2C = 12 'vbBlue
                            Case 1
                                Nk = 3
                                PD1C = 13 ' 黃色  'vbYellow 下白
                                PD2C = 12 'vbBlue
                        End Select
                        If p04C < xYzX(kL, 1, 3) And xYzX(kL, 1, 3) < p05C Then
                            AttriX(kL, 3) = PD1C : AttriX(kL, 4) = Nk
                            If xYzX(kL, 1, 3) > p06C Then AttriX(kL, 3) = PD2C
                            If Math.Abs(xYzX(kL, 1, 3) - p06C) < 0.01 Then AttriX(kL, 3) = PD2C
                            Exit For
                        End If
                        p04C = p04C + p03C : p05C = p05C + p03C : p06C = p06C + p03C
                    Next 'For nZ = 0 To 4

                Next 'For kL = 1 To NoX

            Case "正方晶", "斜方晶"
                ' Cells are cut at -c/8, so z is wrapped into [-c/8, 7c/8] by whole cell lengths
                ' before it is banded.
                PD3C = SuDeclar.RRR3(3, 3) : Xp4mm = -PD3C / 8 : Xp8mm = Xp4mm + PD3C
                For kL = 1 To NoX
                    PD5C = xYzX(kL, 1, 3)
                    '分開
                    If PD5C > Xp8mm Then PD4C = Int((PD5C - Xp8mm) / PD3C) + 1 : PD5C = PD5C - PD3C * PD4C
                    If PD5C < Xp4mm Then PD4C = Int((Xp4mm - PD5C) / PD3C) + 1 : PD5C = PD5C + PD3C * PD4C

                    ' Eight bands c/4 wide, centred at -c + nZ*c/4. With a positive c, a wrapped
                    ' value lands in bands nZ = 4 to 7, whose centres are 0, c/4, c/2 and 3c/4.
                    p02C = SuDeclar.RRR3(3, 3) / 8 : p03C = SuDeclar.RRR3(3, 3) / 4
                    p04C = -SuDeclar.RRR3(3, 3) - p02C : p05C = -SuDeclar.RRR3(3, 3) + p02C
                    p06C = -SuDeclar.RRR3(3, 3)

                    For nZ = 0 To 7
                        ' Bands alternate between colour pairs 13/12 and 11/9, and the second pair
                        ' of bands in each group of four gets level 3 instead of 2. With c = 8 and
                        ' z = 1.5, the band is nZ = 5, centred on 2, so the result is colour 11
                        ' and level 2.
                        Select Case nZ Mod 4
                            Case 0
                                PD1C = 13 ' 黃色  'vbYellow 下白
                                PD2C = 12 'vbBlue
                                Nk = 2
                            Case 1
                                PD1C = 11 ' 紅色  'vbRed 下藍
                                PD2C = 9 'vbCyan
                                Nk = 2
                            Case 2
                                PD1C = 13 'vbYellow 下白
                                PD2C = 12 'vbBlue
                                Nk = 3
                            Case 3
                                PD1C = 11 'vbRed 下藍
                                PD2C = 9 'vbCyan
                                Nk = 3
                        End Select
                        If p04C < PD5C And PD5C < p05C Then
                            AttriX(kL, 3) = PD1C : AttriX(kL, 4) = Nk
                            If PD5C > p06C Then AttriX(kL, 3) = PD2C
                            If Math.Abs(PD5C - p06C) < 0.01 Then AttriX(kL, 3) = PD2C
                            Exit For
                        End If
                        p04C = p04C + p03C : p05C = p05C + p03C : p06C = p06C + p03C
                    Next 'For nZ = 0 To 7

                Next 'For kL = 1 To NoX

            Case "六方晶", "菱形晶"
                ' The wrap range here is [-c/12, 11c/12] with c taken from RRR3(3, 3), while the
                ' bands below are sized from r3(3).
                PD3C = SuDeclar.RRR3(3, 3) : Xp4mm = -PD3C / 12 : Xp8mm = Xp4mm + PD3C
                For kL = 1 To NoX
                    PD5C = xYzX(kL, 1, 3)
                    '分開
                    If PD5C > Xp8mm Then PD4C = Int((PD5C - Xp8mm) / PD3C) + 1 : PD5C = PD5C - PD3C * PD4C
                    If PD5C < Xp4mm Then PD4C = Int((Xp4mm - PD5C) / PD3C) + 1 : PD5C = PD5C + PD3C * PD4C

                    ' Twelve bands r3(3)/6 wide, centred at -r3(3) + nZ*r3(3)/6. With r3(3) = 12
                    ' and z = 4.5, the match is band nZ = 8, which spans (3,5) with centre 4; nZ
                    ' Mod 6 = 2, so z >= 4 gives colour 2 and level 2.
                    p02C = SuDeclar.r3(3) / 12 : p03C = SuDeclar.r3(3) / 6
                    p04C = -SuDeclar.r3(3) - p02C : p05C = -SuDeclar.r3(3) + p02C
                    p06C = -SuDeclar.r3(3)

                    For nZ = 0 To 11
                        ' Three colour pairs repeat; bands 0 to 2 of each group of six get level 2
                        ' and bands 3 to 5 get level 3.
                        Select Case nZ Mod 6
                            Case 0 ' 三棱鏡小
                                PD1C = 13 ' 黃色  'vbYellow 下白
                                PD2C = 12 'vbBlue
                                Nk = 2
                            Case 1
                                PD1C = 6 'Dark Yellow
                                PD2C = 4 'Dark Red
                                Nk = 2
                            Case 2
                                PD1C = 10 'DARK green    ' 三棱鏡大
                                PD2C = 2 'dark Cyan
                                Nk = 2
                            Case 3
                                PD1C = 13 'vbYellow 下白
                                PD2C = 12 'vbBlue
                                Nk = 3
                            Case 4
                                PD1C = 6 'Dark Yellow
                                PD2C = 4 'Dark Red
                                Nk = 3
                            Case 5
                                PD1C = 10 'DARK green
                                PD2C = 2 'dark Cyan
                                Nk = 3
                        End Select
                        If p04C < PD5C And PD5C < p05C Then
                            AttriX(kL, 3) = PD1C : AttriX(kL, 4) = Nk
                            ' Unlike the other cases, a z exactly at the centre already counts as
                            ' the upper half here.
                            If PD5C >= p06C Then AttriX(kL, 3) = PD2C
                            If Math.Abs(PD5C - p06C) < 0.01 Then AttriX(kL, 3) = PD2C
                            Exit For
                        End If
                        p04C = p04C + p03C : p05C = p05C + p03C : p06C = p06C + p03C
                    Next 'For nZ = 0 To 11

                Next 'For kL = 1 To NoX
            Case "立方晶"
                PD3C = SuDeclar.RRR3(3, 3) : Xp4mm = -PD3C / 8 : Xp8mm = Xp4mm + PD3C
                For kL = 1 To NoX
                    ' When MotifSelectId starts with "Ball", z comes from the first point;
                    ' otherwise it comes from the second point of the object.
                    If Mid(SuDeclar.MotifSelectId, 1, 4) = "Ball" Then
                        PD5C = xYzX(kL, 1, 3)
                    Else
                        PD5C = xYzX(kL, 2, 3)
                    End If
                    PD6C = PD5C
                    '上面只看Z軸

                    If PD5C > Xp8mm Then PD4C = Int((PD5C - Xp8mm) / PD3C) + 1 : PD5C = PD5C - PD3C * PD4C
                    If PD5C < Xp4mm Then PD4C = Int((Xp4mm - PD5C) / PD3C) + 1 : PD5C = PD5C + PD3C * PD4C

                    p02C = SuDeclar.RRR3(3, 3) / 8 : p03C = SuDeclar.RRR3(3, 3) / 4
                    p04C = -SuDeclar.RRR3(3, 3) - p02C : p05C = -SuDeclar.RRR3(3, 3) + p02C
                    p06C = -SuDeclar.RRR3(3, 3)

                    For nZ = 0 To 7
                        Select Case nZ Mod 4
                            Case 0
                                PD1C = 13 ' 黃色  'vbYellow 下白
                                PD2C = 12 'vbBlue
                                ' The same bands and colours as the tetragonal case, but with
                                ' levels 1 and 2 instead of 2 and 3.
                                Nk = 1
                            Case 1
                                PD1C = 11 ' 紅色  'vbRed 下藍
                                PD2C = 9 'vbCyan
                                Nk = 1
                            Case 2
                                PD1C = 13 'vbYellow 下白
                                PD2C = 12 'vbBlue
                                Nk = 2
                            Case 3
                                PD1C = 11 'vbRed 下藍
                                PD2C = 9 'vbCyan
                                Nk = 2
                        End Select
                        If p04C < PD5C And PD5C < p05C Then
                            AttriX(kL, 3) = PD1C : AttriX(kL, 4) = Nk
                            If PD5C > p06C Then AttriX(kL, 3) = PD2C
                            If Math.Abs(PD5C - p06C) < 0.01 Then AttriX(kL, 3) = PD2C
                            Exit For
                        End If
                        p04C = p04C + p03C : p05C = p05C + p03C : p06C = p06C + p03C
                    Next 'For nZ = 0 To 7

                Next 'For kL = 1 To NoX

            ' Colours by the sign of the first point's x component: negative gives 12, positive
            ' gives 9. AttriX(kL, 4) is not touched in this case.
            Case "X"
                For kL = 1 To NoX
                    If xYzX(kL, 1, 1) < 0 Then AttriX(kL, 3) = 12
                    If xYzX(kL, 1, 1) > 0 Then AttriX(kL, 3) = 9
                    ' Applied last, so a value within 0.001 of zero gets colour 2 even if one of
                    ' the sign tests above set it first.
                    If Math.Abs(xYzX(kL, 1, 1)) < 0.001 Then AttriX(kL, 3) = 2
                Next 'For kL = 1 To NoX
            Case "Y"
                For kL = 1 To NoX
                    If xYzX(kL, 1, 2) < 0 Then AttriX(kL, 3) = 12
                    If xYzX(kL, 1, 2) > 0 Then AttriX(kL, 3) = 9
                    If Math.Abs(xYzX(kL, 1, 2)) < 0.001 Then AttriX(kL, 3) = 2
                Next 'For kL = 1 To NoX
            Case "Z"
                For kL = 1 To NoX
                    If xYzX(kL, 1, 3) < 0 Then AttriX(kL, 3) = 12
                    If xYzX(kL, 1, 3) > 0 Then AttriX(kL, 3) = 9
                    If Math.Abs(xYzX(kL, 1, 3)) < 0.001 Then AttriX(kL, 3) = 2
                    ' Only in the Z case, objects farther than a quarter of r3(3) from zero get
                    ' level 3; the others keep their existing AttriX(kL, 4).
                    If Math.Abs(Math.Abs(xYzX(kL, 1, 3))) > SuDeclar.r3(3) / 4 Then AttriX(kL, 4) = 3
                Next 'For kL = 1 To NoX
        End Select
    End Sub

    '======================================================================================================================
    Public Sub ChangeCoordinateFp2P() '-Fractional- to -Primitive-
        'Trnaform From Fractional to Primitive Coordinae,
        '   XYZ[Expand平移後 多一格小n坐標] to [Tranformation 後 Primitive坐標 ]
        '（請參考圖--Fig.02t21.jpg）
        'Normal use for Converting the non-Primitive Unitcell to Primitive Coordinae,
        'No not equal Zero Only Bravias lattices
        Dim n, M As Integer
        ' With no objects, xYzP is untouched and PlotNo keeps whatever value it had before.
        If SuDeclar.NoFp = 0 Then Exit Sub

        ' PlotNo rises in step with n, so it ends equal to NoFp and indexes both the source xYzFp
        ' and the target xYzP.
        SuDeclar.PlotNo = 0

        For n = 1 To SuDeclar.NoFp
            SuDeclar.PlotNo = SuDeclar.PlotNo + 1

            ' The number of points for each object is read from AttriFp(n, 1).
            For M = 1 To SuDeclar.AttriFp(n, 1)
                ' Each point is a row vector (x, y, z, w) times Tmatrix; column j of Tmatrix
                ' produces output component j.
                SuDeclar.xYzP(SuDeclar.PlotNo, M, 1) = SuDeclar.xYzFp(SuDeclar.PlotNo, M, 1) * SuDeclar.Tmatrix(1, 1) + SuDeclar.xYzFp(SuDeclar.PlotNo, M, 2) * SuDeclar.Tmatrix(2, 1) + SuDeclar.xYzFp(SuDeclar.PlotNo, M, 3) * SuDeclar.Tmatrix(3, 1) + SuDeclar.xYzFp(SuDeclar.PlotNo, M, 4) * SuDeclar.Tmatrix(4, 1)
                SuDeclar.xYzP(SuDeclar.PlotNo, M, 2) = SuDeclar.xYzFp(SuDeclar.PlotNo, M, 1) * SuDeclar.Tmatrix(1, 2) + SuDeclar.xYzFp(SuDeclar.PlotNo, M, 2) * SuDeclar.Tmatrix(2, 2) + SuDeclar.xYzFp(SuDeclar.PlotNo, M, 3) * SuDeclar.Tmatrix(3, 2) + SuDeclar.xYzFp(SuDeclar.PlotNo, M, 4) * SuDeclar.Tmatrix(4, 2)
                SuDeclar.xYzP(SuDeclar.PlotNo, M, 3) = SuDeclar.xYzFp(SuDeclar.PlotNo, M, 1) * SuDeclar.Tmatrix(1, 3) + SuDeclar.xYzFp(SuDeclar.PlotNo, M, 2) * SuDeclar.Tmatrix(2, 3) + SuDeclar.xYzFp(SuDeclar.PlotNo, M, 3) * SuDeclar.Tmatrix(3, 3) + SuDeclar.xYzFp(SuDeclar.PlotNo, M, 4) * SuDeclar.Tmatrix(4, 3)
                SuDeclar.xYzP(SuDeclar.PlotNo, M, 4) = SuDeclar.xYzFp(SuDeclar.PlotNo, M, 1) * SuDeclar.Tmatrix(1, 4) + SuDeclar.xYzFp(SuDeclar.PlotNo, M, 2) * SuDeclar.Tmatrix(2, 4) + SuDeclar.xYzFp(SuDeclar.PlotNo, M, 3) * SuDeclar.Tmatrix(3, 4) + SuDeclar.xYzFp(SuDeclar.PlotNo, M, 4) * SuDeclar.Tmatrix(4, 4)
            Next  'For M = 1 To SuDeclar.AttriFp(N, 1)
        Next 'For N = 1 To SuDeclar.NoFp
    End Sub
    '======================================================================================================================
    Public Sub UaddFpToFpAddPoint()

        Dim nZ, M, N As Integer
        ' The original count is held in NoFpX so that copies appended while looping are never
        ' copied again. For example, NoFp = 3 with NoBLp = 4 ends with 3 + 3*3 = 12 objects.
        Dim NoFpX As Integer = SuDeclar.NoFp

        ' Starts at 2, so the first lattice point in xYzBLp adds no copy.
        For nZ = 2 To SuDeclar.NoBLp
            ' Cmatrix is rebuilt for every lattice point, so the translation for one point never
            ' builds on the previous one.
            Call SuSubFun.D3Origin(SuDeclar.Cmatrix)
            ' The translation is the first point of lattice entry nZ.
            Call SuSubFun.D3Translation(SuDeclar.xYzBLp(nZ, 1, 1), SuDeclar.xYzBLp(nZ, 1, 2), SuDeclar.xYzBLp(nZ, 1, 3)) '平移向量後
            For M = 1 To NoFpX
                ' Each copy is appended as a new object at the growing end of xYzFp.
                SuDeclar.NoFp = SuDeclar.NoFp + 1
                ' The point count for copy M is read from AttriF(M, 1), not from AttriFp.
                For N = 1 To SuDeclar.AttriF(M, 1)
                    SuDeclar.xYzFp(SuDeclar.NoFp, N, 1) = SuDeclar.xYzFp(M, N, 1) * SuDeclar.Cmatrix(1, 1) + SuDeclar.xYzFp(M, N, 2) * SuDeclar.Cmatrix(2, 1) + SuDeclar.xYzFp(M, N, 3) * SuDeclar.Cmatrix(3, 1) + SuDeclar.xYzFp(M, N, 4) * SuDeclar.Cmatrix(4, 1)
                    SuDeclar.xYzFp(SuDeclar.NoFp, N, 2) = SuDeclar.xYzFp(M, N, 1) * SuDeclar.Cmatrix(1, 2) + SuDeclar.xYzFp(M, N, 2) * SuDeclar.Cmatrix(2, 2) + SuDeclar.xYzFp(M, N, 3) * SuDeclar.Cmatrix(3, 2) + SuDeclar.xYzFp(M, N, 4) * SuDeclar.Cmatrix(4, 2)
                    SuDeclar.xYzFp(SuDeclar.NoFp, N, 3) = SuDeclar.xYzFp(M, N, 1) * SuDeclar.Cmatrix(1, 3) + SuDeclar.xYzFp(M, N, 2) * SuDeclar.Cmatrix(2, 3) + SuDeclar.xYzFp(M, N, 3) * SuDeclar.Cmatrix(3, 3) + SuDeclar.xYzFp(M, N, 4) * SuDeclar.Cmatrix(4, 3)
                    SuDeclar.xYzFp(SuDeclar.NoFp, N, 4) = SuDeclar.xYzFp(M, N, 1) * SuDeclar.Cmatrix(1, 4) + SuDeclar.xYzFp(M, N, 2) * SuDeclar.Cmatrix(2, 4) + SuDeclar.xYzFp(M, N, 3) * SuDeclar.Cmatrix(3, 4) + SuDeclar.xYzFp(M, N, 4) * SuDeclar.Cmatrix(4, 4)
                Next  'For N = 1 To SuDeclar.AttriF(M, 1)

                ' Attribute columns 0 to 5 are copied unchanged, so a copy inherits its source's
                ' point count and attributes.
                For N = 0 To 5
                    SuDeclar.AttriFp(SuDeclar.NoFp, N) = SuDeclar.AttriFp(M, N)
                Next
            Next 'For M = 1 To NoFpX
        Next '  For nZ = 2 To SuDeclar.NoBLp
    End Sub

    '=======================================================================================================================
    Public Sub T01q3h(ByVal Xsu As String, ByRef v As Single)
        ' Turns a one-character code into a fraction: the digits 0 to 8 give eighths, and the
        ' letters give the listed eighths, sixths or twelfths. For example, "q" and "2" both give
        ' 0.25. The match is case-sensitive ("O" gives 1/6 and "o" gives 2/6), and an unlisted
        ' code leaves v as it was.
        Select Case Xsu
            Case "x", "0"
                v = 0
            Case "1"
                v = 1 / 8
            Case "2"
                v = 2 / 8
            Case "3"
                v = 3 / 8
            Case "4"
                v = 4 / 8
            Case "5"
                v = 5 / 8
            Case "6"
                v = 6 / 8
            Case "7"
                v = 7 / 8
            Case "8"
                v = 8 / 8
            Case "q"
                v = 2 / 8
            Case "h"
                v = 4 / 8
            Case "w"
                v = 6 / 8
            Case "O"
                v = 1 / 6
            Case "o"
                v = 2 / 6
            Case "t"
                v = 4 / 6
            Case "F"
                v = 5 / 6
            Case "U"
                v = 1 / 12
            Case "V"
                v = 5 / 12
            Case "S"
                v = 7 / 12
            Case "E"
                v = 11 / 12
        End Select
    End Sub

    '==========================================================================================
    Public Sub Uadd1To1Glidexyz(ByVal Mxyz As String, ByVal Sxyz As String)
        'Adding The Glide Symetry Operation 1-Type
        Dim Rxyz, Rxz, Ryz As Single
        Dim M As Integer
        ' Cmatrix is reset first; then a reflection chosen by Mxyz (any letter case) is added,
        ' followed by a translation.
        Call SuSubFun.D3Origin(SuDeclar.Cmatrix)
        If LCase(Mxyz) = "x" Then Call SuSubFun.D3RefX()
        If LCase(Mxyz) = "y" Then Call SuSubFun.D3RefY()
        If LCase(Mxyz) = "z" Then Call SuSubFun.D3RefZ()
        ' The translation is half of the cell-vector row of RRR3 chosen by Sxyz. Any other Sxyz
        ' leaves all three at zero, so only the reflection applies.
        If LCase(Sxyz) = "x" Then Rxyz = SuDeclar.RRR3(1, 1) * 0.5 : Rxz = SuDeclar.RRR3(1, 2) * 0.5 : Ryz = SuDeclar.RRR3(1, 3) * 0.5
        If LCase(Sxyz) = "y" Then Rxyz = SuDeclar.RRR3(2, 1) * 0.5 : Rxz = SuDeclar.RRR3(2, 2) * 0.5 : Ryz = SuDeclar.RRR3(2, 3) * 0.5
        If LCase(Sxyz) = "z" Then Rxyz = SuDeclar.RRR3(3, 1) * 0.5 : Rxz = SuDeclar.RRR3(3, 2) * 0.5 : Ryz = SuDeclar.RRR3(3, 3) * 0.5

        Call SuSubFun.D3Translation(Rxyz, Rxz, Ryz)
        ' D3ChangeCoordinateAdd is given the count, attributes and points of set 1 together with
        ' the Cmatrix built above.
        Call SuSubFun.D3ChangeCoordinateAdd(SuDeclar.No1, SuDeclar.Attri1, SuDeclar.xYz1)
        ' The loop treats the upper half of No1 as the new entries and raises their column 3 value
        ' by 2. The start value No1 / 2 + 1 is a Single converted to Integer, so an odd No1 rounds
        ' it; for example, 5 gives 3.5, which becomes 4.
        For M = (SuDeclar.No1 / 2 + 1) To SuDeclar.No1
            SuDeclar.Attri1(M, 3) = SuDeclar.Attri1(M, 3) + 2
        Next 'For M = (SuDeclar.No1 / 2 + 1) To SuDeclar.No1
    End Sub

    '==========================================================================================
    Public Sub Uadd1To1Mxyz(ByVal Mxyz As String)
        Dim M As Integer

        ' The same steps as Uadd1To1Glidexyz but with no translation, so the added entries are
        ' pure reflections of set 1.
        Call SuSubFun.D3Origin(SuDeclar.Cmatrix)
        If LCase(Mxyz) = "x" Then Call SuSubFun.D3RefX()
        If LCase(Mxyz) = "y" Then Call SuSubFun.D3RefY()
        If LCase(Mxyz) = "z" Then Call SuSubFun.D3RefZ()

        Call SuSubFun.D3ChangeCoordinateAdd(SuDeclar.No1, SuDeclar.Attri1, SuDeclar.xYz1)

        ' As in the glide routine, column 3 of the upper half of set 1 is raised by 2.
        For M = (SuDeclar.No1 / 2 + 1) To SuDeclar.No1
            SuDeclar.Attri1(M, 3) = SuDeclar.Attri1(M, 3) + 2
        Next  'For M = (SuDeclar.No1 / 2 + 1) To SuDeclar.No1
    End Sub
    '===========================================================================================================================================================
    Public Sub Uadd1To2RxyzModified(ByVal Rxfold As String)
        Dim M, MM As Integer

        Dim RG2, R2 As Integer
        Dim RxyzX As String
        ' Rxfold is an axis letter followed by a fold digit. For example, "z4" gives axis "z",
        ' fold 4, angle 90 and four passes.
        RxyzX = LCase(Mid(Rxfold, 1, 1))
        R2 = Val((Mid(Rxfold, 2, 1)))
        ' Only folds 1, 2, 3, 4 and 6 are mapped to an angle.
        If R2 = 1 Then RG2 = 360
        If R2 = 2 Then RG2 = 180
        If R2 = 3 Then RG2 = 120
        If R2 = 4 Then RG2 = 90
        If R2 = 6 Then RG2 = 60
        ' M is the fold count: 360 divided by the step angle.
        M = 360 / RG2
        ' The rotation is built once and reused for every pass.
        Call SuSubFun.D3Origin(SuDeclar.Cmatrix)
        If RxyzX = "x" Then Call SuSubFun.D3RX(RG2)
        If RxyzX = "y" Then Call SuSubFun.D3RY(RG2)
        If RxyzX = "z" Then Call SuSubFun.D3RZ(RG2)
        If RxyzX = "g" Then Call SuSubFun.D3RG(RG2)
        ' The first pass calls Uadd1To2 on the data as it is. Each later pass first runs
        ' D3ChangeCoordinateStay with the same rotation on No1, Attri1 and xYz1, and then calls
        ' Uadd1To2 again.
        For MM = 1 To M
            If MM = 1 Then
                Call Uadd1To2()
            Else
                Call SuSubFun.D3ChangeCoordinateStay(SuDeclar.No1, SuDeclar.Attri1, SuDeclar.xYz1)
                Call Uadd1To2()
            End If
        Next
    End Sub
End Module
