' Builds a crystal structure from one row of cryData and gathers distance statistics over the
' resulting points. cryStructure reads the space group symbol, cell lengths and angles. It checks
' them against the lattice system, then places one ball per atom row through Set晶體結構Point or
' Set晶體原子位置. Finally it pushes the balls through SuDataTransfer into the plotting and single-step
' code. StatisticDistance groups the distances between point pairs in xYzP into shells of equal
' length, skipping pairs with another point strictly between them, and sorts the shells by length.
' All results pass through form-level fields such as cspA, SgNo, FlagDummy, DistanceNo, DisData,
' DisNo and DisPair.
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Results land in 1-based form arrays: DistanceNo shells, each with its length in DisData, its
    ''' pair count in DisNo and its "( i- j)" labels concatenated in DisPair.
    ''' </summary>
    Private Sub StatisticDistance()
        Dim strTempr As String
        Dim disTxt As String = ""
        Dim distance, disTemp As Single
        Dim dis, dx1x2, dy1y2, dz1z2, dx34, dy34, dz34 As Single
        Dim D1, D2, D3, D4 As Integer
        Dim ii, jj, kk As Integer

        ' Cleared before the early exits, so fewer than two points or a non-ball motif leaves zero
        ' shells.
        DistanceNo = 0
        If NoFp < 2 Then Exit Sub

        ' Mid is 1-based, so this tests the first four characters; the "Ball-xyz-C" set by
        ' cryStructure passes.
        If Mid(MotifSelectId, 1, 4) <> "Ball" Then Exit Sub

        ' disSame merges two distances into one shell, while disCom treats a coordinate difference
        ' as zero.
        Dim disSame As Single = 0.001
        Dim disCom As Single = 0.001
        ' Upper bound on recorded distances, e.g. a=b=c=1 gives 1.732, so only pairs shorter than
        ' 1.731 are kept.
        Dim disMax As Single = Math.Sqrt(cspA ^ 2 + cspB ^ 2 + cspC ^ 2)

        For ii = 1 To NoFp - 1
            For jj = ii + 1 To NoFp
                distance = Math.Sqrt((xYzP(ii, 1, 1) - xYzP(jj, 1, 1)) ^ 2 + (xYzP(ii, 1, 2) - xYzP(jj, 1, 2)) ^ 2 + (xYzP(ii, 1, 3) - xYzP(jj, 1, 3)) ^ 2)

                ' Looks for a third point kk on the open segment from jj to ii; finding one jumps
                ' to 101 and the pair is never recorded. kk=ii gives a ratio of 1 and kk=jj a
                ' ratio of 0, so neither endpoint counts.
                For kk = 1 To NoFp
                    dx1x2 = xYzP(ii, 1, 1) - xYzP(jj, 1, 1)
                    dy1y2 = xYzP(ii, 1, 2) - xYzP(jj, 1, 2)
                    dz1z2 = xYzP(ii, 1, 3) - xYzP(jj, 1, 3)
                    dx34 = xYzP(kk, 1, 1) - xYzP(jj, 1, 1)
                    dy34 = xYzP(kk, 1, 2) - xYzP(jj, 1, 2)
                    dz34 = xYzP(kk, 1, 3) - xYzP(jj, 1, 3)

                    ' At least one component of ii-jj is near zero, so the segment lies along an
                    ' axis or in a coordinate plane. Ratios on the zero component would divide by
                    ' almost nothing, so each branch compares only the nonzero ones.
                    If Math.Abs(dx1x2) < disCom Or Math.Abs(dy1y2) < disCom Or Math.Abs(dz1z2) < disCom Then
                        If Math.Abs(dx1x2) < disCom And Math.Abs(dy1y2) < disCom Then 'Z
                            If Math.Abs(dx34) < disCom And Math.Abs(dy34) < disCom Then
                                ' Example: ii at z=2, jj at z=0, kk at z=1 gives dz1z2=2, dz34=1,
                                ' ratio 0.5, so the pair is dropped.
                                If (dz1z2 > 0 And dz34 > 0) Or (dz1z2 < 0 And dz34 < 0) Then
                                    If xYzP(kk, 1, 3) <> xYzP(ii, 1, 3) And xYzP(kk, 1, 3) <> xYzP(jj, 1, 3) Then
                                        If dz34 / dz1z2 < 1 And dz34 / dz1z2 > 0 Then GoTo 101
                                    End If
                                End If
                            End If
                        ElseIf Math.Abs(dx1x2) < disCom And Math.Abs(dz1z2) < disCom Then ' Y
                            If Math.Abs(dx34) < disCom And Math.Abs(dz34) < disCom Then
                                If (dy1y2 > 0 And dy34 > 0) Or (dy1y2 < 0 And dy34 < 0) Then
                                    If xYzP(kk, 1, 2) <> xYzP(ii, 1, 2) And xYzP(kk, 1, 2) <> xYzP(jj, 1, 2) Then
                                        If dy34 / dy1y2 < 1 And dy34 / dy1y2 > 0 Then GoTo 101
                                    End If
                                End If
                            End If
                        ElseIf Math.Abs(dy1y2) < disCom And Math.Abs(dz1z2) < disCom Then 'X
                            If Math.Abs(dy34) < disCom And Math.Abs(dz34) < disCom Then
                                If (dx1x2 > 0 And dx34 > 0) Or (dx1x2 < 0 And dx34 < 0) Then
                                    If xYzP(kk, 1, 1) <> xYzP(ii, 1, 1) And xYzP(kk, 1, 1) <> xYzP(jj, 1, 1) Then
                                        If dx34 / dx1x2 < 1 And dx34 / dx1x2 > 0 Then GoTo 101
                                    End If
                                End If
                            End If

                        ElseIf Math.Abs(dx1x2) < disCom And Math.Abs(dx34) < disCom And Math.Abs(dy34) > disCom And Math.Abs(dz34) > disCom Then
                            ' Segment lies in a plane of constant x: kk must share that x and have
                            ' equal y and z ratios, between 0 and 1.
                            If Math.Abs(dy34 / dy1y2 - dz34 / dz1z2) < disCom And dz34 / dz1z2 > 0 And dz34 / dz1z2 < 1 Then GoTo 101

                        ElseIf Math.Abs(dy1y2) < disCom And Math.Abs(dy34) < disCom And Math.Abs(dx34) > disCom And Math.Abs(dz34) > disCom Then
                            If Math.Abs(dx34 / dx1x2 - dz34 / dz1z2) < disCom And dz34 / dz1z2 > 0 And dz34 / dz1z2 < 1 Then GoTo 101

                        ElseIf Math.Abs(dz1z2) < disCom And Math.Abs(dz34) < disCom And Math.Abs(dy34) > disCom And Math.Abs(dx34) > disCom Then
                            If Math.Abs(dy34 / dy1y2 - dx34 / dx1x2) < disCom And dx34 / dx1x2 > 0 And dx34 / dx1x2 < 1 Then GoTo 101
                        Else

                        End If

                    Else
                        ' General direction: kk must differ from jj on all three axes, and all
                        ' three ratios must agree within disCom inside (0,1).
                        If Math.Abs(dx34) > disCom And Math.Abs(dy34) > disCom And Math.Abs(dz34) > disCom Then
                            If dx34 <> dx1x2 And dy34 <> dy1y2 And dz34 <> dz1z2 Then


                                If Math.Abs(dy34 / dy1y2 - dz34 / dz1z2) < disCom Then
                                    If Math.Abs(dx34 / dx1x2 - dz34 / dz1z2) < disCom And dz34 / dz1z2 > 0 And dz34 / dz1z2 < 1 Then GoTo 101
                                End If
                            End If
                        End If

                    End If

                Next kk

                ' The first shell is created only if the distance is under disMax; otherwise the
                ' pair is not recorded anywhere.
                If DistanceNo = 0 Then
                    If disMax > distance + disCom Then
                        DistanceNo = 1
                        DisData(1) = distance
                        DisNo(1) = 1
                        DisPair(1) = "(" & Str(ii) & "-" & Str(jj) & ")"
                    End If
                Else
                    ' Linear search for an existing shell within disSame; a match appends the pair
                    ' label and skips creating a shell.
                    For kk = 1 To DistanceNo
                        If Math.Abs(DisData(kk) - distance) < disSame Then
                            DisNo(kk) = DisNo(kk) + 1
                            DisPair(kk) = DisPair(kk) & "(" & Str(ii) & "-" & Str(jj) & ")"
                            GoTo 102
                        End If
                    Next kk

                    If disMax > distance + disCom Then
                        DistanceNo = DistanceNo + 1
                        DisData(DistanceNo) = distance
                        DisNo(DistanceNo) = 1
                        DisPair(DistanceNo) = "(" & Str(ii) & "-" & Str(jj) & ")"
                    End If

                End If
101:
102:
            Next jj
        Next ii

        'Di sort
        '=====
        For ii = DistanceNo - 1 To 1 Step -1
            ' Bubble sort, ascending by length; DisNo and DisPair are swapped alongside DisData so
            ' the three arrays stay aligned per shell.
            For jj = 1 To ii Step 1
                If DisData(jj) > DisData(jj + 1) Then
                    disTemp = DisData(jj)
                    DisData(jj) = DisData(jj + 1)
                    DisData(jj + 1) = disTemp
                    disTemp = DisNo(jj)
                    DisNo(jj) = DisNo(jj + 1)
                    DisNo(jj + 1) = disTemp
                    strTempr = DisPair(jj)
                    DisPair(jj) = DisPair(jj + 1)
                    DisPair(jj + 1) = strTempr
                End If
            Next jj
        Next ii

        'print 時用 
        '===========
        For ii = 1 To DistanceNo
            ' Str pads non-negative numbers with a space, so counts 6 and 12 give " 1: 6 ===  2:
            ' 12".
            If ii = 1 Then
                disTxt = Str(ii) + ":" + Str(DisNo(ii))
            Else
                disTxt = disTxt & " === " + Str(ii) + ":" + Str(DisNo(ii))
            End If
        Next ii

        Exit Sub

    End Sub
    ''' <summary>
    ''' The cryData row cryID holds the symbol in column 3, the atom count in 4, a, b, c in 5–7 and
    ''' α, β, γ in 8–10. Val yields 0 for non-numeric text, which the positivity checks then reject.
    ''' </summary>
    Private Sub cryStructure()
        Dim selectRx, selectRy, selectRz, selectThick As Single
        Dim selectFill, selectWidth, selectStyle, selectColor As Integer
        Dim selectP, selectP1, selectP2, selectP3, selectLabel, selectOther As String
        Dim preLabelPosition, preLabel As String

        Dim ii, jj, aNo As Integer
        Dim aRaius As Integer
        Dim aFactor As Single
        Dim eAv, eLayer, eBon As Integer

        YN晶體結構 = 1
        YN2D3D = 3
        ' A structure is made of balls; StatisticDistance gathers distances only for a ball motif.
        MotifSelectId = "Ball-xyz-C"
        YN晶體結構ColorSorting = 0
        空間點平面群 = 1
        點線面體 = 0
        IchoiceSu = 3
        No1 = 0

        SGselect = Trim(cryData(cryID, 3))
        cspA = Val(cryData(cryID, 5))
        cspB = Val(cryData(cryID, 6))
        cspC = Val(cryData(cryID, 7))
        cspα = Val(cryData(cryID, 8))
        cspβ = Val(cryData(cryID, 9))
        cspγ = Val(cryData(cryID, 10))
        If cspA <= 0 Or cspB <= 0 Or cspC <= 0 Then MsgBox("a<=0 or b<=0 or c<=0  ?!") : Exit Sub
        If cspα <= 0 Or cspβ <= 0 Or cspγ <= 0 Then MsgBox("α<=0 or β<=0 or γ<=0  ?!") : Exit Sub
        晶體結構必要指令()
        If SgNo = 0 Then MsgBox("SG=" & SGselect & " ? ") : Exit Sub
        ' Angle and length rules per lattice system in BLselect. One system forbids any 90° angle,
        ' another forbids γ=90. Hexagonal and rhombohedral need 90,90,120 with a=b, and cubic
        ' needs all right angles with a=b=c. Equality is exact on Single values.
        Select Case BLselect
            Case "三斜晶"
                If cspα = 90 Or cspβ = 90 Or cspγ = 90 Then MsgBox("α=90 or β=90 or γ=90  ?!") : Exit Sub
            Case "單斜晶"
                If cspγ = 90 Then MsgBox("γ=90  ?!") : Exit Sub
            Case "斜方晶"
                If cspα <> 90 Or cspβ <> 90 Or cspγ <> 90 Then MsgBox("α<>90 or β<>90 or γ<>90  ?!") : Exit Sub
            Case "正方晶"
                If cspα <> 90 Or cspβ <> 90 Or cspγ <> 90 Then MsgBox("α<>90 or β<>90 or γ<>90  ?!") : Exit Sub
                If cspA <> cspB Then MsgBox("a<>b  ?!") : Exit Sub
            Case "六方晶", "菱形晶"
                If cspα <> 90 Or cspβ <> 90 Or cspγ <> 120 Then MsgBox("α<>90 or β<>90 or γ<>120  ?!") : Exit Sub
                If cspA <> cspB Then MsgBox("a<>b  ?!") : Exit Sub
            Case "立方晶"
                If cspα <> 90 Or cspβ <> 90 Or cspγ <> 90 Then MsgBox("α<>90 or β<>90 or γ<>90  ?!") : Exit Sub
                If cspA <> cspB Or cspB <> cspC Then MsgBox("a<>b or b<>c ?!") : Exit Sub
        End Select

        FlagDummy = 0
        Dim ThickScale, CF, Du1, Du2, Du3, xyzDummy As Single
        Dim NoLattice, NoLabel As Integer
        Dim LabelAbcdefg, strTempr As String
        ThickScale = 1.0#
        Dim pararNo As Integer
        If Val(cryData(cryID, 4)) <> 0 Then
            For NoLabel = 1 To Val(cryData(cryID, 4))
                ' Column 2 of each atom row is required; it is the position label or the argument
                ' to Set晶體原子位置.
                If cryAtom(cryID, NoLabel, 2) = "" Then MsgBox("No Atom ?!") : Exit Sub

                ' CheckAtom fills CF, aRaius and pararNo for the element in column 1; CF left at 0
                ' is reported as a zero radius.
                CF = 0 : Call CheckAtom(cryAtom(cryID, NoLabel, 1), CF, aRaius, pararNo)
                If CF = 0 Then MsgBox(cryAtom(cryID, NoLabel, 1) & "'s raius is zero ?") : Exit Sub

                ' Ball radius: CF=100 with ThickScale 1 gives 0.5.
                CF = CF * ThickScale / 200

                ' An empty column 3 means column 2 names a position of the space group, and column
                ' 4 must then be empty too. Note that pararNo is passed as the fill and aRaius as
                ' the colour.
                If cryAtom(cryID, NoLabel, 3) = "" Then
                    If cryAtom(cryID, NoLabel, 4) <> "" Then MsgBox(cryAtom(cryID, NoLabel, 3) & "," & cryAtom(cryID, NoLabel, 3) & "," & cryAtom(cryID, NoLabel, 3) & "?!") : Exit Sub
                    Call Set晶體結構Point(cryAtom(cryID, NoLabel, 2), CF, pararNo, aRaius, 5, 0)
                Else
                    Call Set晶體原子位置(cryID, NoLabel, CF, aRaius, pararNo)
                End If
            Next NoLabel
        End If

        ' Still 0 only if no placement flagged a ball at the origin. A near-invisible
        ' radius-0.0001 ball of colour 7 is then added there and the flag set to 2.
        If FlagDummy = 0 Then
            Call SuDataTransfer.comUadd1TR("Ball", (0.0001), 0, 0, 0, selectThick, selectFill, 7, selectWidth, selectStyle, xyzDummy, "", "", "")
            FlagDummy = 2
        End If
        ' Staging order: stage 1 to 2 with "c1", 2 to F with deletion, F to Fp, then plotting and
        ' step code. The box shows the step at index NoStepCount + 1.
        Call SuDataTransfer.Uadd1To2Rxyz("c1")
        Call SuDataTransfer.Uadd2ToFWithDelete()
        Call SuDataTransfer.UaddFToFp()
        Call AllPlot()
        Call MakeStepCode()
        OneStepSu.Text = OneStepCode(NoStepCount + 1)
    End Sub
    ''' <summary>
    ''' Derives lattice system, space group number and point group from SGselect. Its first letter,
    ''' e.g. "F" from "Fm-3m", goes to BLPIFC. Step counters are reset and single-step mode enabled.
    ''' </summary>
    Private Sub 晶體結構必要指令()
        Call SG2BLandPG()
        Call SGselect2SgNO() 'BL,SG,SgNo,PG 
        ColorXYZIndex = BLselect
        BLPIFC = Mid(SGselect, 1, 1)
        Call MakeBLSU()
        OneStepSu.Enabled = True
        No1 = 0
        NoStepCount = 0
        MaxSteps = 0
        YN單步操作 = 1
    End Sub

    ''' <summary>
    ''' p is XSu·row1 + YSu·row2 + zsu·row3 of RRR3; with RRR3 as identity, p equals the looked-up
    ''' coordinates. A point within 0.0001 of the origin on every axis sets FlagDummy to 1, so
    ''' cryStructure adds no extra origin ball.
    ''' </summary>
    Private Sub Set晶體結構Point(ByVal abcLabel As String, ByVal rSu As Single, ByVal cfill As Integer, ByVal ccolor As Integer, ByVal cwidth As Integer, ByVal cstyle As Integer)
        Dim XSu, YSu, zsu, lTempr, lDummy As Single
        GetIPP(SgNo, abcLabel, XSu, YSu, zsu)
        Dim px, py, pz As Single
        px = (RRR3(1, 1) * XSu + RRR3(2, 1) * YSu + RRR3(3, 1) * zsu)
        py = (RRR3(1, 2) * XSu + RRR3(2, 2) * YSu + RRR3(3, 2) * zsu)
        pz = (RRR3(1, 3) * XSu + RRR3(2, 3) * YSu + RRR3(3, 3) * zsu)
        If Math.Abs(px) < 0.0001 And Math.Abs(py) < 0.0001 And Math.Abs(pz) < 0.0001 Then FlagDummy = 1
        Call SuDataTransfer.comUadd1TR("Ball", (rSu), (px), (py), (pz), lTempr, cfill, ccolor, cwidth, cstyle, lDummy, "", "", "")
    End Sub
    ''' <summary>
    ''' pNo indexes ppSGSu, whose string for that space group is parsed by GetIPPosition to return
    ''' the three coordinates of abcLabel through the ByRef arguments.
    ''' </summary>
    Private Sub GetIPP(ByVal pNo As Integer, ByVal abcLabel As String, ByRef v1 As Single, ByRef v2 As Single, ByRef v3 As Single)
        Dim temp, strSGtype_b As String
        Dim ii As Integer
        temp = ppSGSu(pNo)

        Call GetIPPosition(temp, abcLabel, v1, v2, v3)


    End Sub

End Class
