' Classifies each of the first NoX entries of a coordinate array by height along one cell axis,
' writing a colour code into AttriX(i, 3) and a width into AttriX(i, 4). The module-level string
' ColorXYZIndex chooses the banding. For the crystal-system cases the axis length comes from RRR3
' or r3, the coordinate is folded back into one period where the case does so, and it is matched
' against evenly spaced bands centred on fractions of that length, with different colours for the
' lower and upper half of a band. The X, Y and Z cases instead colour by the sign of one
' coordinate. ColorSortingX takes colours and widths from HeithColorGetForNotes keyed by the
' band's fraction label, while ColorSortingXback uses fixed numbers in the same layout;
' ColorXYZIndex, RRR3, r3, 單斜晶系bc and MotifSelectId must be set before either is called.
Imports System.Math

Partial Module SuDataTransfer


    ''' <summary>
    ''' Arrays are reference types, so although AttriX is passed ByVal the element writes reach the
    ''' caller's array. Rows 1 to NoX are read and written, so both arrays need a first-dimension
    ''' upper bound of at least NoX, and NoX of zero or less leaves everything untouched. An entry
    ''' whose coordinate falls in no band keeps its previous attributes.
    ''' </summary>
    Public Sub ColorSortingX(ByVal xYzX(,,) As Single, ByVal AttriX(,) As Integer, ByVal NoX As Integer)
        Dim My_ColorName As String, i As Integer, j As Integer
        Dim h As Single, Width As Single, CenterL As Single, iMin As Single, iMax As Single
        Dim a As Integer, j2 As Integer, b As Integer, XXX As Integer
        Dim LineWidth As Single, mNote As Single, LineWidthI As Integer
        Dim iWidthA As Single, dblDismin As Single, dblDismax As Single, djWork As Single, dwWork As Single, I_nteger As Single
        My_ColorName = ColorXYZIndex
        Select Case My_ColorName
            Case "三斜晶"
                For i = 1 To NoX
                    ' Three bands of half-width c/2, where c is RRR3(3, 3), centred at -c, 0 and
                    ' c, cover z from -1.5c to 1.5c with no folding; each pass of the j loop moves
                    ' the band up by one period.
                    Width = RRR3(3, 3) / 2 : CenterL = RRR3(3, 3)
                    iMin = -RRR3(3, 3) - Width : iMax = -RRR3(3, 3) + Width : h = -RRR3(3, 3)
                    For j = 0 To 2
                        ' Every band here uses the label "0", so b, XXX and LineWidthI as left by
                        ' this call are the same for all three bands.
                        HeithColorGetForNotes("0", b, a, XXX, LineWidthI, mNote)
                        ' Bounds are strict, so a z exactly on a band edge (for c = 4, at -2 or 2)
                        ' matches neither neighbour and leaves the entry as it was.
                        If iMin < xYzX(i, 1, 3) And xYzX(i, 1, 3) < iMax Then
                            ' b colours the lower half of the band and XXX the half above its
                            ' centre h; for c = 4 and z = 0.5 the middle band (-2, 2) matches and,
                            ' since 0.5 > 0, XXX is used.
                            AttriX(i, 3) = b : AttriX(i, 4) = LineWidthI : If xYzX(i, 1, 3) > h Then AttriX(i, 3) = XXX
                            Exit For
                        End If
                        ' Moving iMin, iMax and h together keeps the band width fixed while
                        ' stepping the centre.
                        iMin = iMin + CenterL : iMax = iMax + CenterL : h = h + CenterL
                    Next
                Next
            Case "單斜晶"
                ' With 單斜晶系bc equal to "b" the band spacing comes from RRR3(2, 3), otherwise from
                ' RRR3(3, 3); both branches still test the third coordinate xYzX(i, 1, 3).
                If 單斜晶系bc = "b" Then
                    For i = 1 To NoX
                        ' Five bands of half-width L/4 spaced L/2 apart, centred at -L, -L/2, 0,
                        ' L/2 and L, cover -1.25L to 1.25L.
                        Width = RRR3(2, 3) / 4 : CenterL = RRR3(2, 3) / 2
                        iMin = -RRR3(2, 3) - Width : iMax = -RRR3(2, 3) + Width : h = -RRR3(2, 3)
                        For j = 0 To 4
                            ' Even j are the bands at whole multiples of L and take the "0" label;
                            ' odd j sit at half-periods and take "1/2", e.g. j = 1 is centred at
                            ' -L/2.
                            j2 = j Mod 2
                            Select Case j2
                                Case 0 : HeithColorGetForNotes("0", b, a, XXX, LineWidth, mNote)
                                Case 1 : HeithColorGetForNotes("1/2", b, a, XXX, LineWidth, mNote)
                            End Select
                            If iMin < xYzX(i, 1, 3) And xYzX(i, 1, 3) < iMax Then
                                AttriX(i, 3) = b : AttriX(i, 4) = LineWidth : If xYzX(i, 1, 3) > h Then AttriX(i, 3) = XXX
                                Exit For
                            End If
                            iMin = iMin + CenterL : iMax = iMax + CenterL : h = h + CenterL
                        Next
                    Next
                Else
                    For i = 1 To NoX
                        Width = RRR3(3, 3) / 4 : CenterL = RRR3(3, 3) / 2
                        iMin = -RRR3(3, 3) - Width : iMax = -RRR3(3, 3) + Width : h = -RRR3(3, 3)
                        For j = 0 To 4
                            j2 = j Mod 2
                            Select Case j2
                                Case 0 : HeithColorGetForNotes("0", b, a, XXX, LineWidth, mNote)
                                Case 1 : HeithColorGetForNotes("1/2", b, a, XXX, LineWidth, mNote)
                            End Select
                            If iMin < xYzX(i, 1, 3) And xYzX(i, 1, 3) < iMax Then
                                AttriX(i, 3) = b : AttriX(i, 4) = LineWidth : If xYzX(i, 1, 3) > h Then AttriX(i, 3) = XXX
                                Exit For
                            End If
                            iMin = iMin + CenterL : iMax = iMax + CenterL : h = h + CenterL
                        Next
                    Next
                End If
            Case "正方晶", "斜方晶"
                ' z is folded into the window from -c/8 to 7c/8, one period long, starting at the
                ' lower edge of the band centred on 0.
                iWidthA = RRR3(3, 3) : dblDismin = -iWidthA / 8 : dblDismax = dblDismin + iWidthA
                For i = 1 To NoX
                    djWork = xYzX(i, 1, 3)
                    ' Subtracts whole periods: with c = 8 the window is -1 to 7, and z = 20 gives
                    ' Int((20 - 7) / 8) + 1 = 2, so z becomes 20 - 16 = 4; a value of exactly 7 is
                    ' left alone because the test is strict.
                    If djWork > dblDismax Then I_nteger = Int((djWork - dblDismax) / iWidthA) + 1 : djWork -= iWidthA * I_nteger
                    ' Adds whole periods the same way: z = -10 gives Int((-1 + 10) / 8) + 1 = 2
                    ' and becomes 6.
                    If djWork < dblDismin Then I_nteger = Int((dblDismin - djWork) / iWidthA) + 1 : djWork += iWidthA * I_nteger
                    Width = RRR3(3, 3) / 8 : CenterL = RRR3(3, 3) / 4
                    iMin = -RRR3(3, 3) - Width : iMax = -RRR3(3, 3) + Width : h = -RRR3(3, 3)
                    ' Nine bands centred at -c, -3c/4, ..., c; after folding, only those centred
                    ' from 0 to 3c/4 can contain the value.
                    For j = 0 To 8
                        ' j Mod 4 turns the band's position into its fraction of c, so the bands
                        ' at -c, 0 and c share the "0" label and the one at c/4 gets "1/4".
                        Select Case j Mod 4
                            Case 0 : HeithColorGetForNotes("0", b, a, XXX, LineWidth, mNote)
                            Case 1 : HeithColorGetForNotes("1/4", b, a, XXX, LineWidth, mNote)
                            Case 2 : HeithColorGetForNotes("1/2", b, a, XXX, LineWidth, mNote)
                            Case 3 : HeithColorGetForNotes("3/4", b, a, XXX, LineWidth, mNote)
                        End Select
                        If iMin < djWork And djWork < iMax Then
                            AttriX(i, 3) = b : AttriX(i, 4) = LineWidth : If djWork > h Then AttriX(i, 3) = XXX
                            Exit For
                        End If
                        iMin = iMin + CenterL : iMax = iMax + CenterL : h = h + CenterL
                    Next
                Next
            Case "六方晶", "菱形晶"
                ' Same folding as the tetragonal case with a window from -c/12 to 11c/12; the
                ' folding uses RRR3(3, 3) while the band layout below uses r3(3).
                iWidthA = RRR3(3, 3) : dblDismin = -iWidthA / 12 : dblDismax = dblDismin + iWidthA
                For i = 1 To NoX
                    djWork = xYzX(i, 1, 3)
                    If djWork > dblDismax Then I_nteger = Int((djWork - dblDismax) / iWidthA) + 1 : djWork -= iWidthA * I_nteger
                    If djWork < dblDismin Then I_nteger = Int((dblDismin - djWork) / iWidthA) + 1 : djWork += iWidthA * I_nteger
                    ' Thirteen bands of half-width r3(3)/12, spaced r3(3)/6 apart, centred from
                    ' -r3(3) to r3(3) and labelled in sixths through j Mod 6.
                    Width = r3(3) / 12 : CenterL = r3(3) / 6
                    iMin = -r3(3) - Width : iMax = -r3(3) + Width : h = -r3(3)
                    For j = 0 To 12
                        Select Case j Mod 6
                            Case 0 : HeithColorGetForNotes("0", b, a, XXX, LineWidth, mNote)
                            Case 1 : HeithColorGetForNotes("1/6", b, a, XXX, LineWidth, mNote)
                            Case 2 : HeithColorGetForNotes("2/6", b, a, XXX, LineWidth, mNote)
                            Case 3 : HeithColorGetForNotes("3/6", b, a, XXX, LineWidth, mNote)
                            Case 4 : HeithColorGetForNotes("4/6", b, a, XXX, LineWidth, mNote)
                            Case 5 : HeithColorGetForNotes("5/6", b, a, XXX, LineWidth, mNote)
                        End Select
                        If iMin < djWork And djWork < iMax Then
                            ' Unlike the other cases this uses >=, so a value exactly at a band
                            ' centre takes the upper colour XXX.
                            AttriX(i, 3) = b : AttriX(i, 4) = LineWidth : If djWork >= h Then AttriX(i, 3) = XXX
                            Exit For
                        End If
                        iMin = iMin + CenterL : iMax = iMax + CenterL : h = h + CenterL
                    Next
                Next
            Case "立方晶"
                iWidthA = RRR3(3, 3) : dblDismin = -iWidthA / 8 : dblDismax = dblDismin + iWidthA
                For i = 1 To NoX
                    ' When MotifSelectId starts with "Ball" the height comes from the first point
                    ' of the entry, otherwise from the second point xYzX(i, 2, 3).
                    If Mid(MotifSelectId, 1, 4) = "Ball" Then
                        djWork = xYzX(i, 1, 3) : dwWork = djWork
                    Else
                        djWork = xYzX(i, 2, 3) : dwWork = djWork
                    End If
                    If djWork > dblDismax Then I_nteger = Int((djWork - dblDismax) / iWidthA) + 1 : djWork -= iWidthA * I_nteger
                    If djWork < dblDismin Then I_nteger = Int((dblDismin - djWork) / iWidthA) + 1 : djWork += iWidthA * I_nteger
                    ' Seventeen bands of half-width c/16 spaced c/8 apart, labelled in eighths by
                    ' j Mod 8; a folded value near -c/8 lands in the band centred there, which
                    ' carries the "7/8" label, matching its position one period down from 7c/8.
                    Width = RRR3(3, 3) / 16 : CenterL = RRR3(3, 3) / 8
                    iMin = -RRR3(3, 3) - Width : iMax = -RRR3(3, 3) + Width : h = -RRR3(3, 3)
                    For j = 0 To 16
                        Select Case j Mod 8
                            Case 0 : HeithColorGetForNotes("0", b, a, XXX, LineWidth, mNote)
                            Case 1 : HeithColorGetForNotes("1/8", b, a, XXX, LineWidth, mNote)
                            Case 2 : HeithColorGetForNotes("2/8", b, a, XXX, LineWidth, mNote)
                            Case 3 : HeithColorGetForNotes("3/8", b, a, XXX, LineWidth, mNote)
                            Case 4 : HeithColorGetForNotes("4/8", b, a, XXX, LineWidth, mNote)
                            Case 5 : HeithColorGetForNotes("5/8", b, a, XXX, LineWidth, mNote)
                            Case 6 : HeithColorGetForNotes("6/8", b, a, XXX, LineWidth, mNote)
                            Case 7 : HeithColorGetForNotes("7/8", b, a, XXX, LineWidth, mNote)
                        End Select
                        If iMin < djWork And djWork < iMax Then
                            AttriX(i, 3) = b : AttriX(i, 4) = LineWidth : If djWork > h Then AttriX(i, 3) = XXX
                            Exit For
                        End If
                        iMin = iMin + CenterL : iMax = iMax + CenterL : h = h + CenterL
                    Next
                Next

                '直書
            Case "X"
                ' Colours by the sign of the first coordinate, 12 for negative and 9 for positive;
                ' the near-zero test runs last so it overrides either, e.g. -0.0005 ends as 2. The
                ' width is not touched here.
                For i = 1 To NoX
                    If xYzX(i, 1, 1) < 0 Then AttriX(i, 3) = 12 '負色
                    If xYzX(i, 1, 1) > 0 Then AttriX(i, 3) = 9 '正色
                    If Abs(xYzX(i, 1, 1)) < 0.001 Then AttriX(i, 3) = 2 '=0の時の線 separateLine
                Next
            Case "Y"
                For i = 1 To NoX
                    If xYzX(i, 1, 2) < 0 Then AttriX(i, 3) = 12 '負色
                    If xYzX(i, 1, 2) > 0 Then AttriX(i, 3) = 9 '正色
                    If Abs(xYzX(i, 1, 2)) < 0.001 Then AttriX(i, 3) = 2 '=0の時の線 separateLine
                Next
            Case "Z"
                For i = 1 To NoX
                    If xYzX(i, 1, 3) < 0 Then AttriX(i, 3) = 12 '負色
                    If xYzX(i, 1, 3) > 0 Then AttriX(i, 3) = 9 '正色
                    If Abs(xYzX(i, 1, 3)) < 0.001 Then AttriX(i, 3) = 2 '=0の時の線 separateLine
                    ' Only the Z case also sets the width, to 3, when |z| exceeds a quarter of
                    ' r3(3); nearer entries keep their existing AttriX(i, 4).
                    If Abs(Abs(xYzX(i, 1, 3))) > r3(3) / 4 Then AttriX(i, 4) = 3 'separateLine
                Next
            ' Any other value of ColorXYZIndex leaves AttriX untouched.
            Case Else

        End Select
    End Sub
    '==================================================================================== 2019/5/30 空間群
    Public Sub ColorSortingXback(ByVal xYzX(,,) As Single, ByVal AttriX(,) As Integer, ByVal NoX As Integer)
        ' Same banding as ColorSortingX, but each band's colours and width are fixed numbers
        ' chosen by the band's label instead of coming from HeithColorGetForNotes; here a is the
        ' colour for the lower half of a band and b for the upper half.
        Dim My_ColorName As String, a As Integer, b As Integer, i As Integer, j As Integer
        Dim h As Single, Width As Single, CenterL As Single, iMin As Single, iMax As Single
        Dim j2 As Integer, XXX As Single
        Dim iWidthA As Single, dblDismin As Single, dblDismax As Single, djWork As Single, dwWork As Single, I_nteger As Single
        My_ColorName = ColorXYZIndex
        Select Case My_ColorName
            Case "三斜晶"
                For i = 1 To NoX
                    Width = RRR3(3, 3) / 2 : CenterL = RRR3(3, 3)
                    iMin = -RRR3(3, 3) - Width : iMax = -RRR3(3, 3) + Width : h = -RRR3(3, 3)
                    For j = 0 To 2
                        ' All three triclinic bands use colour 13 below the centre, 12 above it,
                        ' and width 2.
                        a = 13 : b = 12
                        If iMin < xYzX(i, 1, 3) And xYzX(i, 1, 3) < iMax Then
                            AttriX(i, 3) = a : AttriX(i, 4) = 2 : If xYzX(i, 1, 3) > h Then AttriX(i, 3) = b
                            Exit For
                        End If
                        iMin = iMin + CenterL : iMax = iMax + CenterL : h = h + CenterL
                    Next
                Next
            Case "單斜晶"
                If 單斜晶系bc = "b" Then
                    For i = 1 To NoX
                        Width = RRR3(2, 3) / 4 : CenterL = RRR3(2, 3) / 2
                        iMin = -RRR3(2, 3) - Width : iMax = -RRR3(2, 3) + Width : h = -RRR3(2, 3)
                        For j = 0 To 4
                            j2 = j Mod 2
                            Select Case j2
                                ' Bands at whole periods get width 2 and those at half-periods
                                ' width 3, both with colours 13 and 12.
                                Case 0 : XXX = 2 : a = 13 : b = 12
                                Case 1 : XXX = 3 : a = 13 : b = 12
                            End Select
                            If iMin < xYzX(i, 1, 3) And xYzX(i, 1, 3) < iMax Then
                                AttriX(i, 3) = a : AttriX(i, 4) = XXX : If xYzX(i, 1, 3) > h Then AttriX(i, 3) = b
                                Exit For
                            End If
                            iMin = iMin + CenterL : iMax = iMax + CenterL : h = h + CenterL
                        Next
                    Next
                Else
                    For i = 1 To NoX
                        Width = RRR3(3, 3) / 4 : CenterL = RRR3(3, 3) / 2
                        iMin = -RRR3(3, 3) - Width : iMax = -RRR3(3, 3) + Width : h = -RRR3(3, 3)
                        For j = 0 To 4
                            j2 = j Mod 2
                            Select Case j2
                                Case 0 : XXX = 2 : a = 13 : b = 12
                                Case 1 : XXX = 3 : a = 13 : b = 12
                            End Select
                            If iMin < xYzX(i, 1, 3) And xYzX(i, 1, 3) < iMax Then
                                AttriX(i, 3) = a : AttriX(i, 4) = XXX : If xYzX(i, 1, 3) > h Then AttriX(i, 3) = b
                                Exit For
                            End If
                            iMin = iMin + CenterL : iMax = iMax + CenterL : h = h + CenterL
                        Next
                    Next
                End If
            Case "正方晶", "斜方晶"
                iWidthA = RRR3(3, 3) : dblDismin = -iWidthA / 8 : dblDismax = dblDismin + iWidthA
                For i = 1 To NoX
                    djWork = xYzX(i, 1, 3)
                    If djWork > dblDismax Then I_nteger = Int((djWork - dblDismax) / iWidthA) + 1 : djWork -= iWidthA * I_nteger
                    If djWork < dblDismin Then I_nteger = Int((dblDismin - djWork) / iWidthA) + 1 : djWork += iWidthA * I_nteger
                    Width = RRR3(3, 3) / 8 : CenterL = RRR3(3, 3) / 4
                    iMin = -RRR3(3, 3) - Width : iMax = -RRR3(3, 3) + Width : h = -RRR3(3, 3)
                    For j = 0 To 8
                        Select Case j Mod 4
                            ' Colours alternate with the quarter, 13/12 for the 0 and 1/2 bands
                            ' and 11/9 for 1/4 and 3/4, with width 2 for the first two quarters
                            ' and 3 for the last two. For c = 8 and folded z = 2.5 the band
                            ' centred at 2 (j = 5, label 1/4) matches, giving colour 9 because 2.5
                            ' is above its centre, and width 2.
                            Case 0 : a = 13 : b = 12 : XXX = 2
                            Case 1 : a = 11 : b = 9 : XXX = 2
                            Case 2 : a = 13 : b = 12 : XXX = 3
                            Case 3 : a = 11 : b = 9 : XXX = 3
                        End Select
                        If iMin < djWork And djWork < iMax Then
                            AttriX(i, 3) = a : AttriX(i, 4) = XXX : If djWork > h Then AttriX(i, 3) = b
                            Exit For
                        End If
                        iMin = iMin + CenterL : iMax = iMax + CenterL : h = h + CenterL
                    Next
                Next
            Case "六方晶", "菱形晶"
                ' Folding and band layout match ColorSortingX; the six labels map to colour pairs
                ' 13/12, 6/4 and 10/2 repeating, with width 2 for 0 to 2/6 and 3 for 3/6 to 5/6.
                iWidthA = RRR3(3, 3) : dblDismin = -iWidthA / 12 : dblDismax = dblDismin + iWidthA
                For i = 1 To NoX
                    djWork = xYzX(i, 1, 3)
                    If djWork > dblDismax Then I_nteger = Int((djWork - dblDismax) / iWidthA) + 1 : djWork -= iWidthA * I_nteger
                    If djWork < dblDismin Then I_nteger = Int((dblDismin - djWork) / iWidthA) + 1 : djWork += iWidthA * I_nteger
                    Width = r3(3) / 12 : CenterL = r3(3) / 6
                    iMin = -r3(3) - Width : iMax = -r3(3) + Width : h = -r3(3)
                    For j = 0 To 12
                        Select Case j Mod 6
                            Case 0 : a = 13 : b = 12 : XXX = 2
                            Case 1 : a = 6 : b = 4 : XXX = 2
                            Case 2 : a = 10 : b = 2 : XXX = 2
                            Case 3 : a = 13 : b = 12 : XXX = 3
                            Case 4 : a = 6 : b = 4 : XXX = 3
                            Case 5 : a = 10 : b = 2 : XXX = 3
                        End Select
                        If iMin < djWork And djWork < iMax Then
                            ' As in ColorSortingX, >= means a value on a band centre takes the
                            ' upper colour b.
                            AttriX(i, 3) = a : AttriX(i, 4) = XXX : If djWork >= h Then AttriX(i, 3) = b
                            Exit For
                        End If
                        iMin = iMin + CenterL : iMax = iMax + CenterL : h = h + CenterL
                    Next
                Next
            Case "立方晶"
                iWidthA = RRR3(3, 3) : dblDismin = -iWidthA / 8 : dblDismax = dblDismin + iWidthA
                For i = 1 To NoX
                    If Mid(MotifSelectId, 1, 4) = "Ball" Then
                        djWork = xYzX(i, 1, 3) : dwWork = djWork
                    Else
                        djWork = xYzX(i, 2, 3) : dwWork = djWork
                    End If
                    If djWork > dblDismax Then I_nteger = Int((djWork - dblDismax) / iWidthA) + 1 : djWork -= iWidthA * I_nteger
                    If djWork < dblDismin Then I_nteger = Int((dblDismin - djWork) / iWidthA) + 1 : djWork += iWidthA * I_nteger
                    Width = RRR3(3, 3) / 16 : CenterL = RRR3(3, 3) / 8
                    iMin = -RRR3(3, 3) - Width : iMax = -RRR3(3, 3) + Width : h = -RRR3(3, 3)
                    For j = 0 To 16
                        Select Case j Mod 8
                            ' Colour pairs 13/12, 7/8, 11/9 and 14/5 repeat every four eighths,
                            ' with width 1 for 0 to 3/8 and width 2 for 4/8 to 7/8.
                            Case 0 : a = 13 : b = 12 : XXX = 1
                            Case 1 : a = 7 : b = 8 : XXX = 1
                            Case 2 : a = 11 : b = 9 : XXX = 1
                            Case 3 : a = 14 : b = 5 : XXX = 1
                            Case 4 : a = 13 : b = 12 : XXX = 2
                            Case 5 : a = 7 : b = 8 : XXX = 2
                            Case 6 : a = 11 : b = 9 : XXX = 2
                            Case 7 : a = 14 : b = 5 : XXX = 2
                        End Select
                        If iMin < djWork And djWork < iMax Then
                            AttriX(i, 3) = a : AttriX(i, 4) = XXX : If djWork > h Then AttriX(i, 3) = b
                            Exit For
                        End If
                        iMin = iMin + CenterL : iMax = iMax + CenterL : h = h + CenterL
                    Next
                Next

                '直書
            Case "X"
                ' The sign-based cases behave exactly as in ColorSortingX: 12 negative, 9
                ' positive, 2 within 0.001 of zero.
                For i = 1 To NoX
                    If xYzX(i, 1, 1) < 0 Then AttriX(i, 3) = 12 '負色
                    If xYzX(i, 1, 1) > 0 Then AttriX(i, 3) = 9 '正色
                    If Abs(xYzX(i, 1, 1)) < 0.001 Then AttriX(i, 3) = 2 '=0の時の線 separateLine
                Next
            Case "Y"
                For i = 1 To NoX
                    If xYzX(i, 1, 2) < 0 Then AttriX(i, 3) = 12 '負色
                    If xYzX(i, 1, 2) > 0 Then AttriX(i, 3) = 9 '正色
                    If Abs(xYzX(i, 1, 2)) < 0.001 Then AttriX(i, 3) = 2 '=0の時の線 separateLine
                Next
            Case "Z"
                For i = 1 To NoX
                    If xYzX(i, 1, 3) < 0 Then AttriX(i, 3) = 12 '負色
                    If xYzX(i, 1, 3) > 0 Then AttriX(i, 3) = 9 '正色
                    If Abs(xYzX(i, 1, 3)) < 0.001 Then AttriX(i, 3) = 2 '=0の時の線 separateLine
                    ' Entries with |z| above r3(3)/4 get width 3; nearer ones keep whatever width
                    ' they already had.
                    If Abs(Abs(xYzX(i, 1, 3))) > r3(3) / 4 Then AttriX(i, 4) = 3
                Next
            ' An unmatched ColorXYZIndex leaves every entry unchanged.
            Case Else

        End Select
    End Sub
End Module
