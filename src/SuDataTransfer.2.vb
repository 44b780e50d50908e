' Removes near-duplicate coordinate records and then colors the remaining ones, and maps height
' fraction strings to drawing colors and widths. Uadd2ToFWithDelete copies records from the
' Attri2/xYz2 arrays into Attri3/xYz3, and then into AttriF/xYzF without duplicates. It keeps the
' counts in No2, No3 and NoF, which are shared variables not declared in these methods. The color
' helpers work as a chain: a fraction string goes through HeithColorGetForNotes to an index, and
' HeightColorGetUsingIndex turns that index into a Color for the shared Brushset or penSet.
' HeightColorGet is a separate mapping from a fraction string to two color indices and a width.
Imports System.Math
Partial Module SuDataTransfer
    ''' <summary>
    ''' Requires No2 to be between 1 and MaxPoints. Stage one copies every record unchanged into the
    ''' 3-arrays. Stage two keeps record 1, then appends each later record only if no kept record
    ''' with the same point count lies within tolerance, so earlier records win over later
    ''' duplicates.
    ''' </summary>
    Public Sub Uadd2ToFWithDelete()
        Dim l, M, n, pp, x1 As Single
        Dim i, j, k, k2 As Integer
        Dim HCount(30) As Single
        Dim FCount(30) As Single
        Dim no, nn, nq, k1, k3, k4 As Integer
        If No2 = 0 Or No2 > MaxPoints Then
            Debug.Print("No data to F")
            Exit Sub
        End If

        No3 = 0
        For k = 1 To No2
            No3 += 1
            ' カウント用
            no = Attri2(k, 0)
            ' Negative values in column 0 are counted under index 0.
            If no < 0 Then no = 0
            HCount(no) += 1

            For i = 0 To 5
                Attri3(No3, i) = Attri2(k, i)
            Next

            ' Column 1 holds the number of points in the record, so it bounds the point loop and
            ' also selects the comparison case below.
            nq = Attri2(k, 1)
            For k1 = 1 To nq
                xYz3(No3, k1, 1) = xYz2(k, k1, 1)
                xYz3(No3, k1, 2) = xYz2(k, k1, 2)
                xYz3(No3, k1, 3) = xYz2(k, k1, 3)
                ' The fourth component is set to 1 for every copied point and is later carried
                ' into F unchanged.
                xYz3(No3, k1, 4) = 1
            Next
        Next k


        ' The first record is kept unconditionally and is the first reference for the duplicate
        ' test.
        NoF = 1
        For i = 0 To 5
            AttriF(NoF, i) = Attri3(1, i)
        Next

        nq = Attri3(1, 1)
        For k1 = 1 To nq
            xYzF(NoF, k1, 1) = xYz3(1, k1, 1)
            xYzF(NoF, k1, 2) = xYz3(1, k1, 2)
            xYzF(NoF, k1, 3) = xYz3(1, k1, 3)
            xYzF(NoF, k1, 4) = 1
        Next


        ' With a single record the method returns here, so the counting and color sorting at the
        ' end do not run.
        If No3 = 1 Then
            Exit Sub
        End If

        For k = 2 To No3
            For k2 = 1 To NoF
                ' Only kept records with the same point count are compared, so records with
                ' different counts are never treated as duplicates.
                If Attri3(k, 1) = AttriF(k2, 1) Then
                    ' 同じ原子タイプ
                    Select Case Attri3(k, 1)
                        Case 1 ' N IMPORTANT
                            ' This is the squared distance of the single point. For example, a
                            ' shift of 0.02 along x gives 0.0004, which is below 0.001, so the
                            ' record is dropped.
                            l = CSng(Pow(xYz3(k, 1, 1) - xYzF(k2, 1, 1), 2) + Pow(xYz3(k, 1, 2) - xYzF(k2, 1, 2), 2) + Pow(xYz3(k, 1, 3) - xYzF(k2, 1, 3), 2))
                            If l < 0.001 Then
                                GoTo Next_K
                            End If
                        Case 2 ' O2 IMPORTANT
                            ' Two-point records are compared in both point orders, so a record
                            ' listing points P,Q matches a kept record listing Q,P.
                            M = CSng(Pow(xYz3(k, 1, 1) - xYzF(k2, 1, 1), 2) + Pow(xYz3(k, 1, 2) - xYzF(k2, 1, 2), 2) + Pow(xYz3(k, 1, 3) - xYzF(k2, 1, 3), 2))
                            n = CSng(Pow(xYz3(k, 2, 1) - xYzF(k2, 2, 1), 2) + Pow(xYz3(k, 2, 2) - xYzF(k2, 2, 2), 2) + Pow(xYz3(k, 2, 3) - xYzF(k2, 2, 3), 2))
                            ' The threshold here is ten times smaller: the same 0.02 shift on one
                            ' point gives 0.0004, which is not below 0.0001, so the record is
                            ' kept.
                            If M + n < 0.0001 Then
                                GoTo Next_K
                            End If
                            M = CSng(Pow(xYz3(k, 1, 1) - xYzF(k2, 2, 1), 2) + Pow(xYz3(k, 1, 2) - xYzF(k2, 2, 2), 2) + Pow(xYz3(k, 1, 3) - xYzF(k2, 2, 3), 2))
                            n = CSng(Pow(xYz3(k, 2, 1) - xYzF(k2, 1, 1), 2) + Pow(xYz3(k, 2, 2) - xYzF(k2, 1, 2), 2) + Pow(xYz3(k, 2, 3) - xYzF(k2, 1, 3), 2))
                            If M + n < 0.0001 Then
                                GoTo Next_K
                            End If


                        Case Else ' IMPORTANT
                            ' Only the first three points are compared, in stored order, against a
                            ' summed threshold of 0.001, so points past the third do not affect
                            ' the outcome.
                            l = CSng(Pow(xYz3(k, 1, 1) - xYzF(k2, 1, 1), 2) + Pow(xYz3(k, 1, 2) - xYzF(k2, 1, 2), 2) + Pow(xYz3(k, 1, 3) - xYzF(k2, 1, 3), 2))
                            M = CSng(Pow(xYz3(k, 2, 1) - xYzF(k2, 2, 1), 2) + Pow(xYz3(k, 2, 2) - xYzF(k2, 2, 2), 2) + Pow(xYz3(k, 2, 3) - xYzF(k2, 2, 3), 2))
                            n = CSng(Pow(xYz3(k, 3, 1) - xYzF(k2, 3, 1), 2) + Pow(xYz3(k, 3, 2) - xYzF(k2, 3, 2), 2) + Pow(xYz3(k, 3, 3) - xYzF(k2, 3, 3), 2))
                            If l + M + n < 0.001 Then
                                GoTo Next_K
                            End If

                    End Select
                End If
            Next k2

            ' Reached only when no kept record matched, so the record is appended at the next F
            ' index.
            NoF += 1

            For i = 0 To 5
                AttriF(NoF, i) = Attri3(k, i)
            Next

            nq = Attri3(k, 1)
            For k1 = 1 To nq
                xYzF(NoF, k1, 1) = xYz3(k, k1, 1)
                xYzF(NoF, k1, 2) = xYz3(k, k1, 2)
                xYzF(NoF, k1, 3) = xYz3(k, k1, 3)
                xYzF(NoF, k1, 4) = xYz3(k, k1, 4)
            Next
' The duplicate branches jump here, which skips the append for that record.
Next_K:
        Next k

        ' 結晶構造を見て、カチオンのスタイルに色を設定する。

        For k3 = 1 To NoF
            no = AttriF(k3, 0)
            If no < 0 Then no = 0
            FCount(no) += 1
        Next

        ' YN晶體結構 chooses between the two color sorting routines, and both receive the kept arrays
        ' and their count NoF.
        If YN晶體結構 = 0 Then
            ColorSortingX(xYzF, AttriF, NoF)
        Else

            晶體結構ColorSorting(xYzF, AttriF, NoF)
        End If

    End Sub

    ''' <summary>
    ''' Builds the shared Brushset from the cP index that HeithColorGetForNotes returns for the
    ''' string. cP starts at 0, so an unmatched string gives a black brush.
    ''' </summary>
    Sub HeightColroBrushSet(ByVal SIndex As String)
        Dim cP, cN, cC, IWIDTH As Single
        Dim h As Single
        'BRUSSET2090316 ここは重要 IWIDTH h はダミー
        Call HeithColorGetForNotes(SIndex, cP, cN, cC, IWIDTH, h)
        Brushset = New SolidBrush(HeightColorGetUsingIndex(CInt(cP)))
    End Sub
 
 
    ''' <summary>
    ''' Indices 50-57 map to dark shades, 60-67 to brighter colors in the same order, and 0 and 2 to
    ''' black. Any other index, including the 70-77 values given for cC, ends the function without a
    ''' Return and yields the default Color value, Color.Empty.
    ''' </summary>
    Function HeightColorGetUsingIndex(ByVal index As Integer) As Color
        Select Case index
            Case 0, 2
                Return Color.Black
            Case 50
                Return Color.DarkRed
            Case 51
                Return Color.DarkBlue
            Case 52
                Return Color.DarkGreen
            Case 53
                Return Color.DarkOrange
            Case 54
                Return Color.DarkViolet
            Case 55
                Return Color.DarkCyan
            Case 56
                Return Color.DarkGoldenrod
            Case 57
                Return Color.DarkOrchid
            Case 60
                Return Color.Red
            Case 61
                Return Color.LightBlue
            Case 62
                Return Color.LightGreen
            Case 63
                Return Color.Yellow
            Case 64
                Return Color.Violet
            Case 65
                Return Color.Cyan
            Case 66
                Return Color.Gold
            Case 67
                Return Color.LightSkyBlue
        End Select
    End Function

    ''' <summary>
    ''' Builds the shared penSet from the color for Index and the given width.
    ''' </summary>
    Sub HeightColorPenSet(ByVal Index As Integer, ByVal iWidth As Integer)
        penSet = New Pen(HeightColorGetUsingIndex(Index), iWidth)
    End Sub

    ''' <summary>
    ''' Equal fractions written differently share a case. Below one half the width is iWidthL and
    ''' from one half up it is iWidthH, and the cP cycle 60-67 repeats in each half. For example,
    ''' "1/8" and "5/8" both get 61 and differ only in width. cN is always cP minus 10 and cC is cP
    ''' plus 10. An unmatched string leaves every output as the caller passed it.
    ''' </summary>
    Sub HeithColorGetForNotes(ByVal Scolor As String, ByRef cP As Integer, ByRef cC As Integer, ByRef cN As Integer, ByRef IWIDTH As Integer, ByRef h As Single)
        Dim b As Boolean
        ' カラーセットは距離によって Normal color もしくは cyan指定を行う
        Select Case Scolor
            Case "0/1", "1/1", "0", "1", "2/2"
                ' Cation の色の場合　INDEXの色指定はカチオンとアニオンで異なる

                cP = 60
                cN = 50
                cC = 70  'Cation は赤で表示,CationとAnionが正反対の色(180度色相が異なる)
                IWIDTH = iWidthL
                ' The strings "1/1" and "2/2" are treated as height 0, like "0".
                h = 0


            Case "1/8"
                cP = 61
                cN = 51
                cC = 71
                IWIDTH = iWidthL
                h = 1 / 8
            Case "1/4", "2/8", "3/12"
                cP = 62
                cN = 52
                cC = 72
                IWIDTH = iWidthL
                h = 2 / 8
            Case "3/8"
                cP = 63
                cN = 53
                cC = 73
                IWIDTH = iWidthL
                h = 3 / 8
            Case "1/6", "2/12"
                cP = 64
                cN = 54
                cC = 74
                IWIDTH = iWidthL
                h = 1 / 6
            Case "2/6", "1/3", "4/12"
                cP = 65
                cN = 55
                cC = 75
                IWIDTH = iWidthL
                h = 1 / 3
            Case "1/12"
                cP = 66
                cN = 56
                cC = 76
                IWIDTH = iWidthL
                h = 1 / 12
            Case "5/12"
                cP = 67
                cN = 57
                cC = 77
                IWIDTH = iWidthL
                h = 5 / 12

            ' Example: "6/12" gives cP 60 (red), the width iWidthH and h 0.5.
            Case "1/2", "2/4", "3/6", "4/8", "6/12"
                cP = 60
                cN = 50
                cC = 70
                IWIDTH = iWidthH
                h = 4 / 8
            Case "5/8"
                cP = 61
                cN = 51
                cC = 71
                IWIDTH = iWidthH
                h = 5 / 8
            Case "3/4", "6/8", "9/12"
                cP = 62
                cN = 52
                cC = 72
                IWIDTH = iWidthH
                h = 6 / 8
            Case "7/8"
                cP = 63
                cN = 53
                cC = 73
                IWIDTH = iWidthH
                h = 7 / 8
            Case "4/6", "2/3", "8/12"
                cP = 64
                cN = 54
                cC = 74
                IWIDTH = iWidthH
                h = 4 / 6
            Case "5/6", "10/12"
                cP = 65
                cN = 55
                cC = 75
                IWIDTH = iWidthH
                h = 10 / 12
            Case "7/12"
                cP = 66
                cN = 56
                cC = 76
                IWIDTH = iWidthH
                h = 7 / 12

            Case "11/12"
                cP = 67
                cN = 57
                cC = 77
                IWIDTH = iWidthH
                h = 11 / 12


        End Select

    End Sub

    ''' <summary>
    ''' Maps a fraction string to two color indices and a width of 1 below one half or 3 from one
    ''' half up. Twelfths are not handled, and an unmatched string leaves the outputs unchanged.
    ''' </summary>
    Public Sub HeightColorGet(ByVal Sheight As String, ByRef c1 As Integer, ByRef c2 As Integer, ByRef IWIDTH As Integer)
        Dim b As Boolean
        Select Case Sheight

            Case "0/1", "1/1", "0/8", "0/6"
                c1 = 13
                c2 = 12
                IWIDTH = 1
            Case "0" ' Cation
                c1 = 13
                c2 = 12
                IWIDTH = 1
            Case "1/8"
                c1 = 7
                c2 = 8
                IWIDTH = 1
            Case "1/4", "2/8"
                c1 = 11
                c2 = 9
                IWIDTH = 1
            Case "3/8"
                c1 = 14
                c2 = 5
                IWIDTH = 1
            Case "1/2", "2/4", "3/6", "4/8"
                c1 = 13
                c2 = 12
                IWIDTH = 3
            Case "5/8"
                c1 = 7
                c2 = 8
                IWIDTH = 3
            Case "3/4", "6/8"
                c1 = 11
                c2 = 9
                IWIDTH = 3
            Case "7/8"
                c1 = 14
                c2 = 5
                IWIDTH = 3
            Case "1/6"
                c1 = 6
                c2 = 4
                IWIDTH = 1
            Case "2/6", "1/3"
                c1 = 10
                c2 = 2
                IWIDTH = 1
            Case "4/6", "2/3"
                c1 = 6
                c2 = 4
                IWIDTH = 3
            Case "5/6"
                c1 = 10
                c2 = 2
                IWIDTH = 3

        End Select
    End Sub
End Module
