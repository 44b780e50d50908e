' Copies line and face records between module-level buffers, each made of a count, an Attri row of
' six integers and an xYz array of points with four coordinates. Attribute column 1 always holds
' the point count, which decides how many points each copy moves. Uadd1T and Uadd1TR append one
' object to buffer 1, and the screw routines transform buffer 1 repeatedly, call Uadd1To3, then
' append buffer 3 to buffer 2 through Uadd3To2. UaddxToF loads caller arrays into buffer 3 and
' merges them into FBL without duplicates. MakeSur4, MakeSur6 and MakeSurface build closed faces
' in buffer 4 from vertices held in xYzBLp.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module SuDataTransfer
    Public Sub UaddxToF(ByVal NoX As Integer, ByVal AttriX As Integer(,), ByVal xYzX As Single(,,))
        Dim X2X2 As Single
        Dim Y2Y2 As Single
        Dim i As Integer
        Dim message As String
        Dim J As Integer
        Dim K As Integer
        Dim Ns As Integer
        ' Indexed by motif code (attribute 0) with negatives clamped to 0, so only codes 0 to 30
        ' fit.
        Dim coun1(30) As Integer
        Dim coun2(30) As Integer
        Dim i1, i2, i4, n1, no5 As Integer
        Dim any As String()

        If NoX = 0 Then Debug.Print("No data to FBL") : Exit Sub

        ' Buffer 3 is overwritten from index 1, so earlier contents of buffer 3 are discarded.
        No3 = 0
        For i = 1 To NoX
            No3 = No3 + 1
            i1 = AttriX(i, 0)
            If i1 < 0 Then i1 = 0
            coun1(i1) = coun1(i1) + 1
            For J = 0 To 5
                Attri3(No3, J) = AttriX(i, J)
            Next
            i4 = AttriX(i, 1)
            For K = 1 To i4
                xYz3(No3, K, 1) = xYzX(i, K, 1)
                xYz3(No3, K, 2) = xYzX(i, K, 2)
                xYz3(No3, K, 3) = xYzX(i, K, 3)
                xYz3(No3, K, 4) = xYzX(i, K, 4)
            Next K
        Next i
        ' When FBL is empty it is seeded with the first incoming line; that line then matches
        ' itself in the loop below and is not added twice.
        If NoFBL = 0 Then
            NoFBL += 1
            For J = 0 To 5
                AttriFBL(NoFBL, J) = Attri3(1, J)
            Next
            no5 = Attri3(1, 1)
            For K = 1 To no5
                xYzFBL(NoFBL, K, 1) = xYz3(1, K, 1)
                xYzFBL(NoFBL, K, 2) = xYz3(1, K, 2)
                xYzFBL(NoFBL, K, 3) = xYz3(1, K, 3)
                xYzFBL(NoFBL, K, 4) = xYz3(1, K, 4)
            Next K
        End If
        For i = 1 To No3
            'Examine whether identical with any line in FBL
            For Ns = 1 To NoFBL
                ' Only lines with the same point count are compared; a squared-distance sum under
                ' 0.001 counts as identical.
                If Attri3(i, 1) = AttriFBL(Ns, 1) Then
                    ' Two-point segments are tested in both directions, e.g. (0,0,0)-(1,0,0)
                    ' against FBL (1,0,0)-(0,0,0) gives 2 forward but 0 reversed, so it is a
                    ' duplicate.
                    If Attri3(i, 1) = 2 Then
                        X2X2 = (xYz3(i, 1, 1) - xYzFBL(Ns, 1, 1)) ^ 2 + (xYz3(i, 1, 2) - xYzFBL(Ns, 1, 2)) ^ 2 + (xYz3(i, 1, 3) - xYzFBL(Ns, 1, 3)) ^ 2
                        Y2Y2 = (xYz3(i, 2, 1) - xYzFBL(Ns, 2, 1)) ^ 2 + (xYz3(i, 2, 2) - xYzFBL(Ns, 2, 2)) ^ 2 + (xYz3(i, 2, 3) - xYzFBL(Ns, 2, 3)) ^ 2
                        If X2X2 + Y2Y2 < 0.001 Then GoTo Nextis
                        X2X2 = (xYz3(i, 1, 1) - xYzFBL(Ns, 2, 1)) ^ 2 + (xYz3(i, 1, 2) - xYzFBL(Ns, 2, 2)) ^ 2 + (xYz3(i, 1, 3) - xYzFBL(Ns, 2, 3)) ^ 2
                        Y2Y2 = (xYz3(i, 2, 1) - xYzFBL(Ns, 1, 1)) ^ 2 + (xYz3(i, 2, 2) - xYzFBL(Ns, 1, 2)) ^ 2 + (xYz3(i, 2, 3) - xYzFBL(Ns, 1, 3)) ^ 2
                        If X2X2 + Y2Y2 < 0.001 Then GoTo Nextis
                    Else
                        ' Records with any other point count are judged by their first point
                        ' alone.
                        If (xYz3(i, 1, 1) - xYzFBL(Ns, 1, 1)) ^ 2 + (xYz3(i, 1, 2) - xYzFBL(Ns, 1, 2)) ^ 2 + (xYz3(i, 1, 3) - xYzFBL(Ns, 1, 3)) ^ 2 < 0.001 Then GoTo Nextis
                    End If
                End If
            Next Ns

            'No overlapping is resemble line is not found
            NoFBL += 1
            For J = 0 To 5
                AttriFBL(NoFBL, J) = Attri3(i, J)
            Next
            n1 = Attri3(i, 1)
            For K = 1 To n1
                xYzFBL(NoFBL, K, 1) = xYz3(i, K, 1)
                xYzFBL(NoFBL, K, 2) = xYz3(i, K, 2)
                xYzFBL(NoFBL, K, 3) = xYz3(i, K, 3)
                xYzFBL(NoFBL, K, 4) = xYz3(i, K, 4)
            Next K
Nextis:
        Next i
        ' Builds a text from No2, No2 - NoF and NoF with labels for original, removed and
        ' remaining.
        any = New String(5) {}
        any(0) = "原來有"
        any(1) = Str(No2)
        any(2) = "  刪去"
        any(3) = Str(No2 - NoF)
        any(4) = "  剩下"
        any(5) = Str(NoF)
        message = any(0) & any(1) & any(2) & any(3) & any(4) & any(5)
        ' coun2 tallies FBL records by motif code in the same way coun1 tallies the input.
        For i = 1 To NoFBL
            i2 = AttriFBL(i, 0)
            If i2 < 0 Then i2 = 0
            coun2(i2) = coun2(i2) + 1
        Next i

    End Sub
    Public Sub Uadd3To2單()
        Dim ArrayNumber As Integer
        Dim i As Integer
        Dim J As Integer
        Dim K As Integer
        Dim n1 As Integer

        If No3 = 0 Then Exit Sub
        ' Assigning No3 / 4 to an Integer rounds to even, e.g. No3 = 8 gives 2 and No3 = 10 gives
        ' 2.
        ArrayNumber = No3 / 4
        ' Appends the first quarter of buffer 3 (records 1 to ArrayNumber) to buffer 2, keeping
        ' No2 as the running end.
        For i = 1 To ArrayNumber
            No2 = No2 + 1
            For K = 0 To 5
                Attri2(No2, K) = Attri3(i, K)
            Next
            n1 = Attri3(i, 1)
            For J = 1 To n1
                xYz2(No2, J, 1) = xYz3(i, J, 1)
                xYz2(No2, J, 2) = xYz3(i, J, 2)
                xYz2(No2, J, 3) = xYz3(i, J, 3)
                xYz2(No2, J, 4) = xYz3(i, J, 4)
            Next J
        Next i
        ' Then appends the third quarter, e.g. for No3 = 8 records 5 and 6; the second and fourth
        ' quarters are skipped.
        For i = 2 * ArrayNumber + 1 To 3 * ArrayNumber
            No2 = No2 + 1
            For K = 0 To 5
                Attri2(No2, K) = Attri3(i, K)
            Next
            n1 = Attri3(i, 1)
            For J = 1 To n1
                xYz2(No2, J, 1) = xYz3(i, J, 1)
                xYz2(No2, J, 2) = xYz3(i, J, 2)
                xYz2(No2, J, 3) = xYz3(i, J, 3)
                xYz2(No2, J, 4) = xYz3(i, J, 4)
            Next J
        Next i
    End Sub
    Public Sub Uadd3To2()
        Dim n1 As Integer
        Dim i1 As Integer
        Dim K As Integer
        Dim J As Integer

        ' Appends every buffer 3 record after the existing No2 records, so buffer 2 grows with
        ' each call.
        For i1 = 1 To No3
            No2 = No2 + 1
            For K = 0 To 5
                Attri2(No2, K) = Attri3(i1, K)
            Next
            n1 = Attri3(i1, 1)
            For J = 1 To n1
                xYz2(No2, J, 1) = xYz3(i1, J, 1)
                xYz2(No2, J, 2) = xYz3(i1, J, 2)
                xYz2(No2, J, 3) = xYz3(i1, J, 3)
                xYz2(No2, J, 4) = xYz3(i1, J, 4)
            Next J
        Next i1
    End Sub
    Public Sub Uadd1To2ScrewModified(ByVal RxFoldShift)
        Dim Folding As Single
        Dim Shift As Single
        Dim LinesADD As Integer
        Dim direction As String
        Dim ax As Integer
        Dim Ax0, Ay0, Az0, Ax0t As Single
        Dim i, n As Integer

        ' RxFoldShift packs an axis letter, a fold digit and a shift digit, e.g. "c31" means axis
        ' c, threefold, shift 1.
        direction = LCase(Mid(RxFoldShift, 1, 1))
        Folding = Val(Mid(RxFoldShift, 2, 1))
        Shift = Val(Mid(RxFoldShift, 3, 1))
        No3 = 0
        Call D3Origin(Cmatrix)
        ' Only folds 2, 3, 4 and 6 set the step angle; n then equals the fold, e.g. 120 degrees
        ' gives n = 3.
        If Folding = 2 Then LinesADD = 180
        If Folding = 3 Then LinesADD = 120
        If Folding = 4 Then LinesADD = 90
        If Folding = 6 Then LinesADD = 60
        n = 360 / LinesADD
        If direction = "a" Then D3RX(LinesADD)
        If direction = "b" Then D3RY(LinesADD)
        If direction = "c" Then D3RZ(LinesADD)
        If direction = "a" Then ax = 1
        If direction = "b" Then ax = 2
        If direction = "c" Then ax = 3

        ' Each step translates by Shift/Folding along row ax of RRR3, e.g. "c31" moves one third
        ' along RRR3(3, ·).
        Ax0 = Val(Shift) / Val(Folding)
        Ay0 = RRR3(ax, 1) * Ax0
        Az0 = RRR3(ax, 2) * Ax0
        Ax0t = RRR3(ax, 3) * Ax0
        D3Translation(Ay0, Az0, Ax0t)
        ' Starting at 2 gives n - 1 calls to Uadd1To3; the first uses buffer 1 untouched, and each
        ' later one follows a D3ChangeCoordinateStay on buffer 1.
        For i = 2 To n
            If i = 2 Then
                Call Uadd1To3()
            Else
                Call D3ChangeCoordinateStay(No1, Attri1, xYz1)
                Call Uadd1To3()
            End If
        Next i
        Call Uadd3To2()
    End Sub
    Public Sub Uadd1To2Screw(ByVal RxFoldShift As String)
        Dim Folding As Single
        Dim Shift As Single
        Dim LinesADD As Single
        Dim direction As String
        Dim ax As Integer
        Dim Ax0, Ay0, Az0, Ax0t As Single
        Dim i, n As Integer

        direction = LCase(Mid(RxFoldShift, 1, 1))
        Folding = Val(Mid(RxFoldShift, 2, 1))
        Shift = Val(Mid(RxFoldShift, 3, 1))
        ' No3 is cleared so Uadd3To2 at the end appends only the copies made in this call.
        No3 = 0
        Call D3Origin(Cmatrix)
        If Folding = 2 Then LinesADD = 180
        If Folding = 3 Then LinesADD = 120
        If Folding = 4 Then LinesADD = 90
        If Folding = 6 Then LinesADD = 60
        n = 360 / LinesADD
        ' In the monoclinic setting with 單斜晶系bc = "b" the letters map to other rotations (c to X,
        ' a to Y, b to Z), while ax below still follows a, b and c directly.
        If 單斜晶系bc = "b" And BLselect = "單斜晶" Then
            If direction = "c" Then D3RX(LinesADD)
            If direction = "a" Then D3RY(LinesADD)
            If direction = "b" Then D3RZ(LinesADD)
            If direction = "g" Then D3RG(LinesADD)
        Else
            If direction = "a" Then D3RX(LinesADD)
            If direction = "b" Then D3RY(LinesADD)
            If direction = "c" Then D3RZ(LinesADD)
            If direction = "g" Then D3RG(LinesADD)
        End If
        If direction = "a" Then ax = 1
        If direction = "b" Then ax = 2
        If direction = "c" Then ax = 3
        Ax0 = Val(Shift) / Val(Folding)
        Ay0 = RRR3(ax, 1) * Ax0
        Az0 = RRR3(ax, 2) * Ax0
        Ax0t = RRR3(ax, 3) * Ax0
        D3Translation(Ay0, Az0, Ax0t)
        ' Unlike Uadd1To2ScrewModified this runs n times, so Uadd1To3 is called once per fold
        ' step, e.g. three times for a threefold axis.
        For i = 1 To n
            If i = 1 Then
                Call Uadd1To3()
            Else
                Call D3ChangeCoordinateStay(No1, Attri1, xYz1)
                Call Uadd1To3()
            End If
        Next i
        Call Uadd3To2()
    End Sub
    Public Sub Uadd1T()
        Dim i As Integer
        Dim XX As Single

        ' Motif is called after No1 advances and is expected to fill ObjectC and NoPoint for the
        ' new object.
        No1 = No1 + 1
        Call Motif()
        For i = 1 To NoPoint
            ' Each point is scaled by Uscale, shifted by UTx, UTy and UTz, and given homogeneous
            ' coordinate 1.
            xYz1(No1, i, 1) = ObjectC(i, 1) * Uscale + UTx
            xYz1(No1, i, 2) = ObjectC(i, 2) * Uscale + UTy
            xYz1(No1, i, 3) = ObjectC(i, 3) * Uscale + UTz
            xYz1(No1, i, 4) = 1
        Next i
        ' A zero motif code becomes minus the scale in hundredths, e.g. Uscale 1.5 gives -150;
        ' Umotif itself is changed, so later calls keep that value.
        If Umotif = 0 Then
            '放大 or 縮少
            XX = Uscale * 100
            Umotif = -1 * Int(XX)
        End If
        Attri1(No1, 0) = Umotif
        Attri1(No1, 1) = NoPoint
        Attri1(No1, 2) = Ufill
        Attri1(No1, 3) = Ucolor
        Attri1(No1, 4) = Uwidth
        Attri1(No1, 5) = Ustyle
    End Sub
    Public Sub Uadd1TR()
        Dim Ax As Single
        Dim i As Integer
        Dim XX As Single
        Dim lenR As Integer
        Dim tpr As String

        No1 = No1 + 1
        Call Motif()
        For i = 1 To NoPoint
            xYz1(No1, i, 1) = ObjectC(i, 1) * Uscale + UTx
            xYz1(No1, i, 2) = ObjectC(i, 2) * Uscale + UTy
            xYz1(No1, i, 3) = ObjectC(i, 3) * Uscale + UTz
            xYz1(No1, i, 4) = 1
        Next i
        If Umotif = 0 Then
            '放大 or 縮少
            XX = Uscale * 100
            Umotif = -1 * Int(XX)
        End If
        Attri1(No1, 0) = Umotif
        Attri1(No1, 1) = NoPoint
        Attri1(No1, 2) = Ufill
        Attri1(No1, 3) = Ucolor
        Attri1(No1, 4) = Uwidth
        Attri1(No1, 5) = Ustyle

        ' After the object is stored, up to three rotations from UR are composed, each written as
        ' an axis letter then an angle, e.g. "x90"; empty entries are skipped.
        Call D3Origin(Cmatrix)
        For i = 1 To 3
            lenR = Len(UR(i))
            If lenR <> 0 Then
                tpr = LCase(Mid(UR(i), 1, 1))
                Ax = Val(Mid(UR(i), 2, lenR - 1))
                If tpr = "x" Then D3RX(Ax)
                If tpr = "y" Then D3RY(Ax)
                If tpr = "z" Then D3RZ(Ax)
            End If
        Next
        ' Each point of the new object is passed to D3ChangeCoordinateStay1 with the rotations
        ' composed above.
        For i = 1 To NoPoint
            Call D3ChangeCoordinateStay1(xYz1(No1, i, 1), xYz1(No1, i, 2), xYz1(No1, i, 3))
        Next

    End Sub
    Sub MakeSur4()
        Ucolor = 10
        ' no4 is reset, so buffer 4 then holds only the six faces of an eight-vertex box.
        no4 = 0
        Call MakeSurface("12651")
        Call MakeSurface("24862")
        Call MakeSurface("43784")
        Call MakeSurface("31573")
        Call MakeSurface("56875")
        Call MakeSurface("13421")
    End Sub
    ''' <summary>
    ''' no4 is not reset, so these eight faces (six quadrilaterals plus two hexagons on vertices 1
    ''' to 6 and 7 to 12) append to buffer 4.
    ''' </summary>
    Sub MakeSur6()
        Ucolor = 10
        Call MakeSurface("17821")
        Call MakeSurface("28932")
        Call MakeSurface("39a43")
        Call MakeSurface("4ab54")
        Call MakeSurface("5bc65")
        Call MakeSurface("16c71")
        Call MakeSurface("1234561")
        Call MakeSurface("7cba987")
    End Sub
    ''' <summary>
    ''' Each character names a vertex of xYzBLp, with a to h standing for 10 to 17 and digits read
    ''' by Val; repeating the first vertex closes the face, e.g. "12651" gives 5 points.
    ''' </summary>
    Sub MakeSurface(ByVal line123)
        Dim i, b(100) As Integer
        Dim tp As String
        ' Sets the shared Umotif and NoPoint as a side effect, so callers see 100 and the last
        ' face's point count afterwards.
        no4 = no4 + 1
        Umotif = 100
        NoPoint = Len(line123)
        For i = 1 To NoPoint
            tp = LCase(Mid(line123, i, 1))
            If tp = "a" Then
                b(i) = 10
            ElseIf tp = "b" Then
                b(i) = 11
            ElseIf tp = "c" Then
                b(i) = 12
            ElseIf tp = "d" Then
                b(i) = 13
            ElseIf tp = "e" Then
                b(i) = 14
            ElseIf tp = "f" Then
                b(i) = 15
            ElseIf tp = "g" Then
                b(i) = 16
            ElseIf tp = "h" Then
                b(i) = 17
            Else
                b(i) = Val(Mid(line123, i, 1))
            End If
        Next
        For i = 1 To NoPoint
            ' Only the first point of each xYzBLp record is used as the vertex.
            xYz4(no4, i, 1) = xYzBLp(b(i), 1, 1)
            xYz4(no4, i, 2) = xYzBLp(b(i), 1, 2)
            xYz4(no4, i, 3) = xYzBLp(b(i), 1, 3)
            xYz4(no4, i, 4) = 1
        Next
        Attri4(no4, 0) = Umotif
        Attri4(no4, 1) = NoPoint
        Attri4(no4, 2) = 1
        Attri4(no4, 3) = Ucolor
        Attri4(no4, 4) = 0
        Attri4(no4, 5) = 0
    End Sub
    ''' <summary>
    ''' Places a point on the line through F and E; Scale 0 gives F, 1 gives E, and values above 1
    ''' extend beyond E, e.g. F = (0,0), E = (2,1), Scale 1.5 gives (3,1.5).
    ''' </summary>
    Sub FindOneExtensionPoint(ByVal xF As Single, ByVal yF As Single, ByVal xE As Single, ByVal yE As Single, ByVal Scale As Single, ByRef x As Single, ByRef y As Single)
        x = xF + (xE - xF) * Scale
        y = yF + (yE - yF) * Scale
    End Sub
End Module
