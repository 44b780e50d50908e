Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module SuDataTransfer

    ''' <summary>
    ''' Appends all shapes of buffer 1 after the shapes already in F. There is no capacity check
    ''' here, so the caller must make sure NoF + No1 fits the arrays.
    ''' </summary>
    Public Sub Uadd1ToF()
        Dim i As Integer, j As Integer
        For i = 1 To No1
            '增加 <>1 內容到 <晶胞 F> 去
            NoF = NoF + 1
            ' Attributes 0 to 5 are copied as one block. Attribute 1 is the point count used by
            ' the next loop, so it must arrive with the shape.
            For j = 0 To 5
                'end for (j As Integer =0 To 5)
                AttriF(NoF, j) = Attri1(i, j)
            Next
            ' A point count of 0 copies no points. Points above the count in the target slot keep
            ' whatever they held before.
            For j = 1 To Attri1(i, 1)
                'end for (j As Integer =1 To Attri1(i, 1))
                xYzF(NoF, j, 1) = xYz1(i, j, 1)
                xYzF(NoF, j, 2) = xYz1(i, j, 2)
                xYzF(NoF, j, 3) = xYz1(i, j, 3)
                xYzF(NoF, j, 4) = xYz1(i, j, 4)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Appends every shape of buffer 1 to buffer 2 with x, y and z negated, which inverts it
    ''' through the origin.
    ''' </summary>
    Public Sub Uadd1To2I()
        Dim i As Integer, j As Integer
        For i = 1 To No1
            '增加 <>1 內容到 <晶胞 2> 去
            No2 = No2 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri2(No2, j) = Attri1(i, j)
            Next
            For j = 1 To Attri1(i, 1)
                'end for (j As Integer =1 To Attri1(i, 1))
                xYz2(No2, j, 1) = -xYz1(i, j, 1)
                xYz2(No2, j, 2) = -xYz1(i, j, 2)
                xYz2(No2, j, 3) = -xYz1(i, j, 3)
                ' The fourth component is copied unchanged, not negated.
                xYz2(No2, j, 4) = xYz1(i, j, 4)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Same as Uadd1To2I, but reads from buffer 3.
    ''' </summary>
    Public Sub Uadd3To2I()
        Dim i As Integer, j As Integer
        For i = 1 To No3
            '增加 <>3 內容到 <晶胞 2> 去
            No2 = No2 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri2(No2, j) = Attri3(i, j)
            Next
            For j = 1 To Attri3(i, 1)
                'end for (j As Integer =1 To Attri3(i, 1))
                xYz2(No2, j, 1) = -xYz3(i, j, 1)
                xYz2(No2, j, 2) = -xYz3(i, j, 2)
                xYz2(No2, j, 3) = -xYz3(i, j, 3)
                xYz2(No2, j, 4) = xYz3(i, j, 4)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Copies only two slices of buffer 3, inverted, into buffer 2. With m0 = No3 / 4, it takes
    ''' shapes m0+1 to 2*m0, then 3*m0+1 to No3. For No3 = 8 that is shapes 3-4 and 7-8; shapes 1-2
    ''' and 5-6 are skipped.
    ''' </summary>
    Public Sub Uadd3To2I雙()
        Dim i As Integer, j As Integer
        Dim m As Integer, m0 As Integer, m1 As Integer, m2 As Integer
        ' With no shapes in buffer 3, both ranges would be empty anyway; this only returns early.
        If No3 = 0 Then Exit Sub
        ' "/" divides as floating point, and storing into an Integer rounds half to even. No3 = 10
        ' gives 2.5, which becomes 2; No3 = 6 gives 1.5, which also becomes 2. So the slices do
        ' not always split No3 into exact quarters.
        m0 = No3 / 4
        m1 = m0 + 1
        m2 = m0 + m0
        For m = m1 To m2
            '增加 <>3 內容到 <晶胞 2> 去
            No2 = No2 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri2(No2, j) = Attri3(m, j)
            Next
            For j = 1 To Attri3(m, 1)
                'end for (j As Integer =1 To Attri3(m, 1))
                xYz2(No2, j, 1) = -xYz3(m, j, 1)
                xYz2(No2, j, 2) = -xYz3(m, j, 2)
                xYz2(No2, j, 3) = -xYz3(m, j, 3)
                xYz2(No2, j, 4) = xYz3(m, j, 4)
            Next
        Next
        'end for (m As Integer =m1 To m2)
        m0 = 3 * m0
        m1 = m0 + 1
        m2 = No3
        For m = m1 To m2
            '增加 <>3 內容到 <晶胞 2> 去
            No2 = No2 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri2(No2, j) = Attri3(m, j)
            Next
            For j = 1 To Attri3(m, 1)
                'end for (j As Integer =1 To Attri3(m, 1))
                xYz2(No2, j, 1) = -xYz3(m, j, 1)
                xYz2(No2, j, 2) = -xYz3(m, j, 2)
                xYz2(No2, j, 3) = -xYz3(m, j, 3)
                xYz2(No2, j, 4) = xYz3(m, j, 4)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Appends buffer 1 to BLp without resetting NoBLp, so repeated calls accumulate.
    ''' </summary>
    Public Sub Uadd1ToBLp()
        Dim i As Integer, j As Integer
        For i = 1 To No1
            '增加 <>1 內容到 <BLp> 去
            NoBLp = NoBLp + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                AttriBLp(NoBLp, j) = Attri1(i, j)
            Next
            For j = 1 To Attri1(i, 1)
                'end for (j As Integer =1 To Attri1(i, 1))
                xYzBLp(NoBLp, j, 1) = xYz1(i, j, 1)
                xYzBLp(NoBLp, j, 2) = xYz1(i, j, 2)
                xYzBLp(NoBLp, j, 3) = xYz1(i, j, 3)
                xYzBLp(NoBLp, j, 4) = xYz1(i, j, 4)
            Next
        Next
    End Sub


    ''' <summary>
    ''' Appends the SymOp shapes to buffer 1. No1 keeps its old value and grows.
    ''' </summary>
    Public Sub UaddSymOpTo1()
        Dim i As Integer, j As Integer
        For i = 1 To NoSymOp
            '增加 <>SymOp 內容到 <晶胞 1> 去
            No1 = No1 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri1(No1, j) = AttriSymOp(i, j)
            Next
            For j = 1 To AttriSymOp(i, 1)
                'end for (j As Integer =1 To AttriSymOp(i, 1))
                xYz1(No1, j, 1) = xYzSymOp(i, j, 1)
                xYz1(No1, j, 2) = xYzSymOp(i, j, 2)
                xYz1(No1, j, 3) = xYzSymOp(i, j, 3)
                xYz1(No1, j, 4) = xYzSymOp(i, j, 4)
            Next
        Next
    End Sub


    Public Sub UaddFToSymOp()
        Dim i As Integer, j As Integer
        ' Resetting first makes this a replace, not an append. SymOp then holds exactly the F
        ' shapes.
        NoSymOp = 0
        For i = 1 To NoF
            '增加 <>F 內容到 <晶胞 符合運算> 去
            NoSymOp = NoSymOp + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                AttriSymOp(NoSymOp, j) = AttriF(i, j)
            Next
            For j = 1 To AttriF(i, 1)
                'end for (j As Integer =1 To AttriF(i, 1))
                xYzSymOp(NoSymOp, j, 1) = xYzF(i, j, 1)
                xYzSymOp(NoSymOp, j, 2) = xYzF(i, j, 2)
                xYzSymOp(NoSymOp, j, 3) = xYzF(i, j, 3)
                xYzSymOp(NoSymOp, j, 4) = xYzF(i, j, 4)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Unlike UaddFToSymOp, this does not reset NoSymOp, so buffer 1 is added after the shapes
    ''' already there.
    ''' </summary>
    Public Sub Uadd1ToSymOp()
        Dim i As Integer, j As Integer
        For i = 1 To No1
            '增加 <>1 內容到 <晶胞 符合運算> 去
            NoSymOp = NoSymOp + 1
            For j = 0 To 5
                'end for 'end for 'end for (j As Integer =0 To 5)
                AttriSymOp(NoSymOp, j) = Attri1(i, j)
            Next
            For j = 1 To Attri1(i, 1)
                'end for (j As Integer =1 To Attri1(i, 1))
                xYzSymOp(NoSymOp, j, 1) = xYz1(i, j, 1)
                xYzSymOp(NoSymOp, j, 2) = xYz1(i, j, 2)
                xYzSymOp(NoSymOp, j, 3) = xYz1(i, j, 3)
                xYzSymOp(NoSymOp, j, 4) = xYz1(i, j, 4)
            Next
        Next
    End Sub
    Public Sub Uadd1To2()
        Dim i As Integer, j As Integer
        ' The check is all-or-nothing. If the combined shape count would pass MaxPoints, nothing
        ' is copied and No2 is unchanged, and the caller gets no sign of it.
        If No1 + No2 > MaxPoints Then
            Exit Sub
        End If

        For i = 1 To No1
            '增加 <>1 內容到 <晶胞 2> 去
            No2 = No2 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri2(No2, j) = Attri1(i, j)
            Next
            For j = 1 To Attri1(i, 1)
                'end for (j As Integer =1 To Attri1(i, 1))
                xYz2(No2, j, 1) = xYz1(i, j, 1)
                xYz2(No2, j, 2) = xYz1(i, j, 2)
                xYz2(No2, j, 3) = xYz1(i, j, 3)
                xYz2(No2, j, 4) = xYz1(i, j, 4)
            Next
        Next
    End Sub
    ''' <summary>
    ''' This has no capacity check, unlike Uadd1To2 and Uadd3To1.
    ''' </summary>
    Public Sub Uadd2To1()
        'Uadd2To1:將晶胞二內容加入晶胞一
        Dim i As Integer, j As Integer
        For i = 1 To No2
            '增加 <>2 內容到 <晶胞 1> 去
            No1 = No1 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri1(No1, j) = Attri2(i, j)
            Next
            For j = 1 To Attri2(i, 1)
                'end for (j As Integer =1 To Attri2(i, 1))
                xYz1(No1, j, 1) = xYz2(i, j, 1)
                xYz1(No1, j, 2) = xYz2(i, j, 2)
                xYz1(No1, j, 3) = xYz2(i, j, 3)
                xYz1(No1, j, 4) = xYz2(i, j, 4)
            Next
        Next
    End Sub
    Public Sub Uadd3To1()
        Dim i As Integer, j As Integer
        ' If buffer 3 alone is over MaxPoints, the next check would also fail. This one only
        ' returns earlier.
        If No3 > MaxPoints Then
            Exit Sub
        End If
        ' Same all-or-nothing rule: either all of buffer 3 is appended to buffer 1, or none of it.
        If No3 + No1 > MaxPoints Then
            Exit Sub
        End If
        For i = 1 To No3
            '增加 <>3 內容到 <晶胞 1> 去
            No1 = No1 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri1(No1, j) = Attri3(i, j)
            Next
            For j = 1 To Attri3(i, 1)
                'end for (j As Integer =1 To Attri3(i, 1))
                xYz1(No1, j, 1) = xYz3(i, j, 1)
                xYz1(No1, j, 2) = xYz3(i, j, 2)
                xYz1(No1, j, 3) = xYz3(i, j, 3)
                xYz1(No1, j, 4) = xYz3(i, j, 4)
            Next
        Next
    End Sub
    Public Sub Uadd1To3()
        Dim i As Integer, j As Integer
        ' If the combined count is too large, buffer 3 is left untouched.
        If No1 + No3 > MaxPoints Then
            Exit Sub
        End If
        For i = 1 To No1
            '增加 <>1 內容到 <晶胞 3> 去
            No3 = No3 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri3(No3, j) = Attri1(i, j)
            Next
            For j = 1 To Attri1(i, 1)
                'end for (j As Integer =1 To Attri1(i, 1))
                xYz3(No3, j, 1) = xYz1(i, j, 1)
                xYz3(No3, j, 2) = xYz1(i, j, 2)
                xYz3(No3, j, 3) = xYz1(i, j, 3)
                xYz3(No3, j, 4) = xYz1(i, j, 4)
            Next
        Next
    End Sub

    '===========================================================================

    '===========================================================================
    Public Sub UaddFpTo2()
        ' Appends the Fp shapes to buffer 2 unchanged.
        Dim i As Integer, j As Integer
        For i = 1 To NoFp
            '增加 <>Fp 內容到 <晶胞 2> 去
            No2 = No2 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri2(No2, j) = AttriFp(i, j)
            Next
            For j = 1 To AttriFp(i, 1)
                'end for (j As Integer =1 To AttriFp(i, 1))
                xYz2(No2, j, 1) = xYzFp(i, j, 1)
                xYz2(No2, j, 2) = xYzFp(i, j, 2)
                xYz2(No2, j, 3) = xYzFp(i, j, 3)
                xYz2(No2, j, 4) = xYzFp(i, j, 4)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Appends F to buffer 2 without resetting No2.
    ''' </summary>
    Public Sub UaddFTo2()
        Dim i As Integer, j As Integer
        For i = 1 To NoF
            '增加 <>F 內容到 <晶胞 2> 去
            No2 = No2 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri2(No2, j) = AttriF(i, j)
            Next
            For j = 1 To AttriF(i, 1)
                'end for (j As Integer =1 To AttriF(i, 1))
                xYz2(No2, j, 1) = xYzF(i, j, 1)
                xYz2(No2, j, 2) = xYzF(i, j, 2)
                xYz2(No2, j, 3) = xYzF(i, j, 3)
                xYz2(No2, j, 4) = xYzF(i, j, 4)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Appends F to buffer 3 without a capacity check.
    ''' </summary>
    Public Sub UaddFTo3()
        Dim i As Integer, j As Integer
        For i = 1 To NoF
            '增加 <>F 內容到 <晶胞 3> 去
            No3 = No3 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri3(No3, j) = AttriF(i, j)
            Next
            For j = 1 To AttriF(i, 1)
                'end for (j As Integer =1 To AttriF(i, 1))
                xYz3(No3, j, 1) = xYzF(i, j, 1)
                xYz3(No3, j, 2) = xYzF(i, j, 2)
                xYz3(No3, j, 3) = xYzF(i, j, 3)
                xYz3(No3, j, 4) = xYzF(i, j, 4)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Appends F to buffer 1 without a capacity check.
    ''' </summary>
    Public Sub UaddFTo1()
        Dim i As Integer, j As Integer
        For i = 1 To NoF
            '增加 <>F 內容到 <晶胞 1> 去
            No1 = No1 + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                Attri1(No1, j) = AttriF(i, j)
            Next
            For j = 1 To AttriF(i, 1)
                'end for (j As Integer =1 To AttriF(i, 1))
                xYz1(No1, j, 1) = xYzF(i, j, 1)
                xYz1(No1, j, 2) = xYzF(i, j, 2)
                xYz1(No1, j, 3) = xYzF(i, j, 3)
                xYz1(No1, j, 4) = xYzF(i, j, 4)
            Next
        Next
    End Sub

    Public Sub UaddFToFp()
        Dim i As Integer, j As Integer
        'UaddFToFp() sub減後, 累加錯, 必須先 0 後加 ...
        NoFp = 0
        For i = 1 To NoF
            '增加 <>F 內容到 <晶胞 Fp> 去
            NoFp = NoFp + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                AttriFp(NoFp, j) = AttriF(i, j)
            Next
            For j = 1 To AttriF(i, 1)
                'end for (j As Integer =1 To AttriF(i, 1))
                xYzFp(NoFp, j, 1) = xYzF(i, j, 1)
                xYzFp(NoFp, j, 2) = xYzF(i, j, 2)
                xYzFp(NoFp, j, 3) = xYzF(i, j, 3)
                xYzFp(NoFp, j, 4) = xYzF(i, j, 4)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Builds the normal list from the FS shapes whose attribute 0 is -100. Only the x, y and z of
    ''' each such shape's first point are kept.
    ''' </summary>
    Public Sub Fs2NormXYZ()
        Dim i As Integer, j As Integer
        ' Resetting here means each call rebuilds the list instead of adding to it.
        NoNorm = 0
        For i = 1 To NoFS

            ' Shapes without this flag add nothing, so NoNorm can end below NoFS, or at 0.
            If AttriFS(i, 0) = -100 Then
                NoNorm = NoNorm + 1
                NormXYZ(NoNorm, 1) = xYzFS(i, 1, 1)
                NormXYZ(NoNorm, 2) = xYzFS(i, 1, 2)
                NormXYZ(NoNorm, 3) = xYzFS(i, 1, 3)
            End If
        Next
    End Sub
    Public Sub UaddFToFs()
        Dim i As Integer, j As Integer
        'UaddFToFs() sub減後, 累加錯, 必須先 0 後加 ...
        NoFS = 0
        For i = 1 To NoF
            '增加 <>F 內容到 <晶胞 FS> 去
            NoFS = NoFS + 1
            For j = 0 To 5
                'end for 'end for (j As Integer =0 To 5)
                AttriFS(NoFS, j) = AttriF(i, j)
            Next
            For j = 1 To AttriF(i, 1)
                'end for (j As Integer =1 To AttriF(i, 1))
                xYzFS(NoFS, j, 1) = xYzF(i, j, 1)
                xYzFS(NoFS, j, 2) = xYzF(i, j, 2)
                xYzFS(NoFS, j, 3) = xYzF(i, j, 3)
                xYzFS(NoFS, j, 4) = xYzF(i, j, 4)
            Next
            ' After the loop ends, j is one past the last copied point. The coordinates printed
            ' are always those of point 1.
            Debug.Print("uuui 331  " & NoFS & " " & i & " j=" & j & "  " & xYzFS(NoFS, 1, 1) & " " & xYzFS(NoFS, 1, 2) & " " & xYzFS(NoFS, 1, 3))
        Next
    End Sub


End Module
