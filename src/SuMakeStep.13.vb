' Groups the straight-line distances between pairs of points in SuDeclar.xYzP into classes of
' near-equal length, but only for "Ball" motifs and only for pairs with no third point lying
' strictly between them on their joining segment. Each class keeps its first-seen distance in
' DisData, its pair count in DisNo and its "(i-j)" labels in DisPair, and DistanceNo holds how
' many classes exist. The classes are then sorted by ascending distance, with the three arrays
' moved together, and an index:count summary string is built from them.
Imports System.Math
Partial Module SuMakeStep
    Private Sub StatisticDistance()
        Dim StatMes$ = ""   '結果表示用文字列
        ' Reset before the early exits, so a skipped call leaves zero classes rather than the
        ' previous call's classes.
        SuDeclar.DistanceNo = 0
        If SuDeclar.NoFp < 2 Then Exit Sub

        If Mid(SuDeclar.MotifSelectId, 1, 4) <> "Ball" Then Exit Sub
        Dim i1%, i2%, i3%, i4%
        Dim dd!, d0!, d1!, dtmp!, DX1!, Dy1!, Dz1!, DX2!, Dy2!, Dz2!
        Dim PairTmp$

        d0 = 0.001
        d1 = 0.001
        ' Length of the diagonal built from cspA, cspB and cspC; only distances shorter than this
        ' by more than d1 open a new class.
        dd = Sqrt(SuDeclar.cspA ^ 2 + SuDeclar.cspB ^ 2 + SuDeclar.cspC ^ 2)
        For i1 = 1 To SuDeclar.NoFp - 1   '１つのインデックス(i1:代表点)に着目し、他の点とのすべての距離を調べる
            For i2 = i1 + 1 To SuDeclar.NoFp '(i2:i1とペアにした点) まず、点i1とi2の距離dtmpを求める
                ' Points are indexed from 1 to NoFp, with x, y and z in the third index of
                ' xYzP(i,1,k).
                dtmp = Sqrt((SuDeclar.xYzP(i1, 1, 1) - SuDeclar.xYzP(i2, 1, 1)) ^ 2 + (SuDeclar.xYzP(i1, 1, 2) - SuDeclar.xYzP(i2, 1, 2)) ^ 2 + (SuDeclar.xYzP(i1, 1, 3) - SuDeclar.xYzP(i2, 1, 3)) ^ 2)
                ' Tests whether i4 lies strictly inside segment i1-i2; if any i4 does, the pair is
                ' dropped by jumping to Label3. Example: i1=(0,0,2), i2=(0,0,0), i4=(0,0,1) gives
                ' Dz2/Dz1=0.5, so the pair is skipped.
                For i4 = 1 To SuDeclar.NoFp '(i4:i1とi2の間にある点)
                    DX1 = SuDeclar.xYzP(i1, 1, 1) - SuDeclar.xYzP(i2, 1, 1)
                    Dy1 = SuDeclar.xYzP(i1, 1, 2) - SuDeclar.xYzP(i2, 1, 2)
                    Dz1 = SuDeclar.xYzP(i1, 1, 3) - SuDeclar.xYzP(i2, 1, 3)
                    DX2 = SuDeclar.xYzP(i4, 1, 1) - SuDeclar.xYzP(i2, 1, 1)
                    Dy2 = SuDeclar.xYzP(i4, 1, 2) - SuDeclar.xYzP(i2, 1, 2)
                    Dz2 = SuDeclar.xYzP(i4, 1, 3) - SuDeclar.xYzP(i2, 1, 3)
                    ' When a component of i1-i2 is below d1, the segment is axis-parallel or lies
                    ' in an axis plane, and dividing by that near-zero component must be avoided.
                    If Abs(DX1) < d1 Or Abs(Dy1) < d1 Or Abs(Dz1) < d1 Then
                        ' Segment along z: i4 must share x and y with i2 within d1, lie on the
                        ' same side, and have a z ratio strictly between 0 and 1.
                        If (Abs(DX1) < d1 And Abs(Dy1) < d1) Then
                            If (Abs(DX2) < d1 And Abs(Dy2) < d1) Then
                                If (Dz1 > 0 And Dz2 > 0) Or (Dz1 < 0 And Dz2 < 0) Then
                                    If (SuDeclar.xYzP(i4, 1, 3) <> SuDeclar.xYzP(i1, 1, 3)) And (SuDeclar.xYzP(i4, 1, 3) <> SuDeclar.xYzP(i2, 1, 3)) Then
                                        If Dz2 / Dz1 < 1 And Dz2 / Dz1 > 0 Then GoTo Label3
                                    End If
                                End If
                            End If
                        ElseIf (Abs(DX1) < d1 And Abs(Dz1) < d1) Then
                            If (Abs(DX2) < d1 And Abs(Dz2) < d1) Then
                                If (Dy1 > 0 And Dy2 > 0) Or (Dy1 < 0 And Dy2 < 0) Then
                                    If (SuDeclar.xYzP(i4, 1, 2) <> SuDeclar.xYzP(i1, 1, 2)) And (SuDeclar.xYzP(i4, 1, 2) <> SuDeclar.xYzP(i2, 1, 2)) Then
                                        If Dy2 / Dy1 < 1 And Dy2 / Dy1 > 0 Then GoTo Label3
                                    End If
                                End If
                            End If
                        ElseIf (Abs(Dy1) < d1 And Abs(Dz1) < d1) Then
                            If (Abs(Dy2) < d1 And Abs(Dz2) < d1) Then
                                If (DX1 > 0 And DX2 > 0) Or (DX1 < 0 And DX2 < 0) Then
                                    If (SuDeclar.xYzP(i4, 1, 1) <> SuDeclar.xYzP(i1, 1, 1)) And (SuDeclar.xYzP(i4, 1, 1) <> SuDeclar.xYzP(i2, 1, 1)) Then
                                        If (DX2 / DX1 < 1 And DX2 / DX1 > 0) Then GoTo Label3
                                    End If
                                End If
                            End If
                        ElseIf Abs(DX1) < d1 And Abs(DX2) < d1 And Abs(Dy2) > d1 And Abs(Dz2) > d1 Then
                            ' The earlier branches have already taken the cases where two
                            ' components are small. So here, with only DX1 small, Dy1 and Dz1 are
                            ' both at least d1 and are safe to divide by. The same holds for the
                            ' next two branches.
                            If Abs(Dy2 / Dy1 - Dz2 / Dz1) < d1 And Dz2 / Dz1 > 0 And Dz2 / Dz1 < 1 Then GoTo Label3
                        ElseIf Abs(Dy1) < d1 And Abs(Dy2) < d1 And Abs(DX2) > d1 And Abs(Dz2) > d1 Then
                            If Abs(DX2 / DX1 - Dz2 / Dz1) < d1 And Dz2 / Dz1 > 0 And Dz2 / Dz1 < 1 Then GoTo Label3
                        ElseIf Abs(Dz1) < d1 And Abs(Dz2) < d1 And Abs(Dy2) > d1 And Abs(DX2) > d1 Then
                            If Abs(Dy2 / Dy1 - DX2 / DX1) < d1 And DX2 / DX1 > 0 And DX2 / DX1 < 1 Then GoTo Label3
                        Else
                        End If
                    Else
                        ' General case: no component of i1-i2 is near zero, and each component of
                        ' i4-i2 must exceed d1, which keeps i2 itself from matching.
                        If Abs(DX2) > d1 And Abs(Dy2) > d1 And Abs(Dz2) > d1 Then
                            If DX2 <> DX1 And Dy2 <> Dy1 And Dz2 <> Dz1 Then
                                If Abs(Dy2 / Dy1 - Dz2 / Dz1) < d1 Then
                                    ' All three component ratios must agree. A ratio between 0 and 1
                                    ' and DX2<>DX1 exclude i1, and Abs(Dz2)>d1 excludes i2.
                                    If Abs(DX2 / DX1 - Dz2 / Dz1) < d1 And Dz2 / Dz1 > 0 And Dz2 / Dz1 < 1 Then GoTo Label3
                                End If
                            End If
                        End If
                    End If
                Next i4
                ' The first pair that survives opens class 1, unless it is too long for the
                ' diagonal test.
                If SuDeclar.DistanceNo = 0 Then
                    If dd > dtmp + d1 Then
                        SuDeclar.DistanceNo = 1
                        SuDeclar.DisData(1) = dtmp
                        SuDeclar.DisNo(1) = 1
                        SuDeclar.DisPair(1) = "(" & Str(i1) & "-" & Str(i2) & ")"
                    End If
                Else
                    For i3 = 1 To SuDeclar.DistanceNo
                        ' Matching uses the stored first distance, not a running mean. For
                        ' example, 2.0005 joins a class stored as 2.0 because 0.0005 < d0.
                        If Abs(SuDeclar.DisData(i3) - dtmp) < d0 Then
                            SuDeclar.DisNo(i3) = SuDeclar.DisNo(i3) + 1
                            SuDeclar.DisPair(i3) = SuDeclar.DisPair(i3) & "(" & Str(i1) & "-" & Str(i2) & ")"
                            GoTo Label3
                        End If
                    Next i3
                    If dd > dtmp + d1 Then
                        SuDeclar.DistanceNo = SuDeclar.DistanceNo + 1
                        SuDeclar.DisData(SuDeclar.DistanceNo) = dtmp
                        SuDeclar.DisNo(SuDeclar.DistanceNo) = 1
                        SuDeclar.DisPair(SuDeclar.DistanceNo) = "(" & Str(i1) & "-" & Str(i2) & ")"
                    End If
                End If
' Reached after a pair has been skipped or merged into a class, so each pair is recorded at most
' once.
Label3:
            Next i2
        Next i1
        ' Swapping DisNo and DisPair together with DisData keeps each count and its labels tied to
        ' their distance. dtmp is reused here as the swap temporary.
        For i1 = SuDeclar.DistanceNo - 1 To 1 Step -1   'バブルソート（Acending Order)
            For i2 = 1 To i1
                If SuDeclar.DisData(i2) > SuDeclar.DisData(i2 + 1) Then
                    dtmp = SuDeclar.DisData(i2)
                    SuDeclar.DisData(i2) = SuDeclar.DisData(i2 + 1)
                    SuDeclar.DisData(i2 + 1) = dtmp
                    dtmp = SuDeclar.DisNo(i2)
                    SuDeclar.DisNo(i2) = SuDeclar.DisNo(i2 + 1)
                    SuDeclar.DisNo(i2 + 1) = dtmp
                    PairTmp = SuDeclar.DisPair(i2)
                    SuDeclar.DisPair(i2) = SuDeclar.DisPair(i2 + 1)
                    SuDeclar.DisPair(i2 + 1) = PairTmp
                End If
            Next i2
        Next i1
        ' Produces text such as "1:6 === 2:12", where each entry is a class index in
        ' ascending-distance order followed by that class's pair count.
        For i1 = 1 To SuDeclar.DistanceNo
            If i1 = 1 Then
                StatMes = Str(i1) & ":" & Str(SuDeclar.DisNo(i1))
            Else
                StatMes = StatMes & " === " & Str(i1) & ":" & Str(SuDeclar.DisNo(i1))
            End If
        Next i1
    End Sub

End Module
