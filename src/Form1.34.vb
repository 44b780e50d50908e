' Parses a symmetry operation written as three comma-separated coordinate expressions into a 3x3
' matrix and a translation vector, then builds its symbol text. GTBegin drives the path: GTFindWw
' fills the matrix and translation, the trace and determinant choose the kind of operation and its
' order, SOOP looks the matrix up in the SoInf table, and GTScrew, GTRoto or GTGlide add
' translation and axis text. The form field FlagH, set by GTBegin from a leading "H", selects
' which SoInf rows SOOP searches, so it must be set before SOOP runs. Results go to
' SuDeclar.GPositionString and SuDeclar.SOperationString. FindGPTH2D separately matches a point
' against a table of hexagonal positions and appends matches to GPosition.
Option Strict Off
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "   Gposition 點群"

    ''' <summary>
    ''' Turns a value into text by matching its absolute value against ValN2S(1..21) within 0.0001
    ''' and returning the matching N2S entry, with a leading "-" for negatives. Both 0 and 1 give
    ''' "0", so a whole-cell shift reads as no shift.
    ''' </summary>
    Private Function SoFindNum2String(ByVal sss As Single) As String
        Dim k As Integer, S2 As String, NNN As Single
        SoFindNum2String = ""
        NNN = sss
        If NNN = 0 Or NNN = 1 Then
            SoFindNum2String = "0"
        Else
            S2 = ""
            If NNN < 0 Then
                S2 = "-"
                NNN = -NNN
            End If
            For k = 1 To 21
                If Math.Abs(NNN - ValN2S(k)) < 0.0001 Then
                    SoFindNum2String = S2 + N2S(k)
                    Exit Function
                End If
            Next
            ' Reached only when no table entry matched; the result then stays the empty string.
            MsgBox("soFindnum2string  " + Str(NNN))
        End If
    End Function

    ''' <summary>
    ''' Builds the text of c times X plus offset r. A positive c gets the prefix "-" and a negative
    ''' c gets none, after which c is made positive. A c below 0.00001 in size returns only the
    ''' offset text, an offset that small is dropped, and a c of exactly 1 is not written.
    ''' </summary>
    Private Function SoFindNum3(ByVal X As String, ByVal c As Single, ByVal r As Single)
        Dim p As String
        If Math.Abs(c) < 0.00001 Then Return SoFindNum2String(r)
        p = "-"
        If c < 0 Then
            p = ""
            c = -c
        End If
        If Math.Abs(r) < 0.00001 Then
            If c = 1 Then
                Return p & X
            Else
                Return p & SoFindNum2String(c) & X
            End If
        End If
        If c = 1 Then
            Return p & X & SofindNum2p1String(r)
        Else
            Return p & SoFindNum2String(c) & X & SofindNum2p1String(r)
        End If
    End Function

    ''' <summary>
    ''' Swaps a and b through a temporary; both are ByRef, so the caller's variables change.
    ''' </summary>
    Private Sub wjChange(ByRef a As Single, ByRef b As Single)
        Dim c As Single
        c = a
        a = b
        b = c
    End Sub

    Private Sub GTBegin(ByVal dummy As String)
        Dim bigw(3, 3) As Single, detw As Single, tracew As Single
        Dim i, j, flagcase As Integer
        Dim GString, G1String, G2String, NNNString As String
        Dim Smallw(3) As Single, G4String, DXString As String
        Dim ws1, ws2, ws3 As String
        Dim Wg(3) As Single, Wg2String, FlagDE As String
        Dim wplus(3) As String
        NNNString = ""
        G2String = ""
        G1String = ""
        FlagDE = ""
        DXString = ""
        GString = ""
        Wg2String = ""
        G4String = ""
        FlagDE = ""
        FlagH = ""
        ' A leading "H" marks the hexagonal setting; it is stripped from dummy and kept in FlagH
        ' for SOOP.
        If Mid(dummy, 1, 1) = "H" Then
            FlagH = "H"
            dummy = Trim(Mid(dummy, 2, Len(dummy) - 1))
        End If
        ' GTFindWw writes into bigw and Smallw through the array references, so they are filled
        ' before the trace and determinant are taken.
        GTFindWw(dummy, bigw, Smallw)
        tracew = GTTraceW(bigw)
        detw = GTDetW(bigw)

        ' Any entry that differs from the identity jumps to 101; only a pure identity matrix falls
        ' through and is written as a translation t(...), or "1" when all three parts are zero.
        For i = 1 To 3
            For j = 1 To 3
                If i = j Then
                    If bigw(i, j) <> 1 Then GoTo 101
                Else
                    If bigw(i, j) <> 0 Then GoTo 101
                End If
            Next j
        Next i

        NNNString = "t(" + SoFindNum2String(Smallw(1)) + _
            "," + SoFindNum2String(Smallw(2)) + _
            "," + SoFindNum2String(Smallw(3)) + _
            ")"
        If Smallw(1) = 0 And Smallw(2) = 0 And Smallw(3) = 0 Then
            NNNString = "1"
        End If
        GoTo 900
101:
        ' For determinant 1 the order follows from the trace 1+2cos(360°/n): trace -1 gives 2, 0
        ' gives 3, 1 gives 4, 2 gives 6 and 3 gives 1.
        If detw = 1 Then      '   螺旋軸, 滑移軸 
            GString = "screw"
            If tracew = -1 Then
                flagcase = 2
            End If
            If tracew = 0 Then
                flagcase = 3
            End If
            If tracew = 1 Then
                flagcase = 4
            End If
            If tracew = 2 Then
                flagcase = 6
            End If
            If tracew = 3 Then
                flagcase = 1
            End If
        Else
            ' Determinant -1 with trace 1 is a reflection, handled as a mirror or glide. Other
            ' traces are rotoinversions, whose trace is the negative of the matching rotation's:
            ' -3 is the inversion (order 1), -2 gives 6, -1 gives 4 and 0 gives 3.
            If tracew = 1 Then
                GString = "glide"
            Else
                GString = "rotoinversion"
                If tracew = -3 Then         '    旋轉反演軸
                    flagcase = 1
                End If
                If tracew = -2 Then
                    flagcase = 6
                End If
                If tracew = -1 Then
                    flagcase = 4
                End If
                If tracew = 0 Then
                    flagcase = 3
                End If
            End If
        End If
        ' SOOP names the matrix part alone; the branches below append translation and axis details
        ' to it.
        NNNString = SOOP(bigw)
        If GString = "rotoinversion" Then
            GTRoto(bigw, Smallw, detw, tracew, flagcase, G1String, G4String)
            ' For the inversion "-1" only G1String is added; other rotoinversions also get
            ' G4String.
            If NNNString = "-1" Then
                NNNString = NNNString + "  " + G1String
            Else
                NNNString = NNNString + "  " + G4String + ";" + G1String
            End If

        End If
        ' Wg2String holds the screw component in parentheses and stays empty when there is none.
        If GString = "screw" Then
            GTScrew(bigw, Smallw, detw, tracew, flagcase, Wg, Wg2String, G4String)
            NNNString = NNNString + Wg2String + "  " + G4String
            If tracew = 3 Then
                NNNString = "1"
            End If
        End If

        If GString = "glide" Then
            GTGlide(bigw, Smallw, detw, tracew, flagcase, Wg, DXString, G2String)
            ' An empty DXString means no glide component, so the SOOP symbol is kept and only the
            ' plane text is added.
            If DXString = "" Then
                NNNString = NNNString + "  " + G2String
            Else
                ws1 = SoFindNum2String(Wg(1))
                ws2 = SoFindNum2String(Wg(2))
                ws3 = SoFindNum2String(Wg(3))
                ' These tests run in order, and later ones override earlier ones. Three non-zero
                ' parts other than all 1/2 become g, and any 1/4 or 3/4 part gives d. SoFindNum2String
                ' returns "0" for 1 as well, so a whole-cell component counts as zero.
                If ws1 = "1/2" And ws2 = "0" And ws3 = "0" Then NNNString = "a"
                If ws1 = "0" And ws2 = "1/2" And ws3 = "0" Then NNNString = "b"
                If ws1 = "0" And ws2 = "0" And ws3 = "1/2" Then NNNString = "c"
                If ws1 = "1/2" And ws2 = "0" And ws3 = "1/2" Then
                    NNNString = "n"
                    If Mid(G2String, 1, 1) = Mid(G2String, 5, 1) Then NNNString = "g"
                End If
                If ws1 = "0" And ws2 = "1/2" And ws3 = "1/2" Then
                    NNNString = "n"
                    If Mid(G2String, 3, 1) = Mid(G2String, 5, 1) Then NNNString = "g"
                End If


                If ws1 = "1/2" And ws2 = "1/2" And ws3 = "0" Then
                    NNNString = "n"
                    If Mid(G2String, 1, 1) = Mid(G2String, 3, 1) Then NNNString = "g"
                End If
                If ws1 = "1/2" And ws2 = "1/2" And ws3 = "1/2" Then NNNString = "n"
                If ws1 <> "0" And ws2 <> "0" And ws3 <> "0" And Not (ws1 = "1/2" And ws2 = "1/2" And ws3 = "1/2") Then NNNString = "g"
                If ws1 = "1/4" Or ws1 = "3/4" Then NNNString = "d"
                If ws2 = "1/4" Or ws2 = "3/4" Then NNNString = "d"
                If ws3 = "1/4" Or ws3 = "3/4" Then NNNString = "d"
                ' Axial glides a, b, c and the mirror m show only the plane text; n, g and d also
                ' show the glide vector DXString.
                If NNNString = "m" Or NNNString = "a" Or NNNString = "b" Or NNNString = "c" Then
                    NNNString = NNNString + "  " + G2String
                Else
                    NNNString = NNNString + DXString + "  " + G2String
                End If
            End If
        End If
900:
        ' dummy has the "H" prefix removed by this point, so the stored position string never
        ' starts with it.
        SuDeclar.GPositionString = dummy
        SuDeclar.SOperationString = NNNString

    End Sub

    ''' <summary>
    ''' Encodes each matrix row as three characters, "0", "1", or "o" for -1, so row (-1,0,0) gives
    ''' "o00". The codes are compared with columns 5 to 7 of SoInf over rows 49 to 72 in hexagonal
    ''' mode and 1 to 48 otherwise, and column 1 of the first matching row is returned. With no
    ''' match the result is empty; an entry other than 0, 1 or -1 adds no character, so that row
    ''' cannot match.
    ''' </summary>
    Private Function SOOP(ByVal bigw(,) As Single) As String

        Dim i, j, j0, j1 As Integer
        Dim tempk As Single
        Dim wplus(3) As String
        SOOP = ""
        For i = 1 To 3
            wplus(i) = ""
            For j = 1 To 3
                tempk = bigw(i, j)
                If tempk = 0 Then
                    wplus(i) = wplus(i) + "0"
                ElseIf tempk = 1 Then
                    wplus(i) = wplus(i) + "1"
                ElseIf tempk = -1 Then
                    wplus(i) = wplus(i) + "o"
                End If
            Next
        Next

        If FlagH = "H" Then   '  三方
            j0 = 49
            j1 = 72
        Else
            j0 = 1
            j1 = 48
        End If

        For j = j0 To j1
            If SoInf(j, 5) = wplus(1) And SoInf(j, 6) = wplus(2) And SoInf(j, 7) = wplus(3) Then
                SOOP = SoInf(j, 1)
                Exit For
            End If
        Next j


    End Function

    ''' <summary>
    ''' Splits the translation Smallw into the part along the axis (wg) and the remainder si used to
    ''' place the axis. flagcase2 is the order n from GTBegin; testline starts as Smallw and is
    ''' combined with the image of Smallw under each power of bigw up to n-1.
    ''' </summary>
    Private Sub GTScrew(ByVal bigw(,) As Single, ByVal Smallw() As Single, ByVal detw As Single, ByVal trw As Single, ByVal flagcase2 As Integer, ByVal wg() As Single, ByRef WgString As String, ByRef AxisString As String)
        'Smallw = 距離
        Dim binow(3, 3), arround(3, 3), linew(3), testline(3) As Single
        Dim i, j As Integer, si(3), t(3) As Single

        WgString = ""

        For i = 1 To 3
            testline(i) = Smallw(i)
        Next
        ' Order 1 skips the loop, leaving testline equal to Smallw.
        If flagcase2 = 1 Then GoTo 500
        Call wjc2c(Smallw, linew)
        ' Each pass forms the next power of bigw in binow, with wjM2M copying bigw on the first
        ' pass and wjMmM multiplying on later ones, before applying it to Smallw.
        For i = 1 To flagcase2 - 1
            If i = 1 Then
                Call wjM2M(bigw, binow)
            Else
                Call wjMmM(bigw, binow, arround)
                Call wjM2M(arround, binow)
            End If
            Call wjMmc(binow, Smallw, linew)
            Call wjcpc(linew, testline, t)
            Call wjc2c(t, testline)
        Next
500:    'wg = 距離的一分
        ' A zero total means no screw part: WgString stays empty and the whole translation goes to
        ' wjSolM for the axis text.
        If testline(1) = 0 And testline(2) = 0 And testline(3) = 0 Then
            Call wjSolM(bigw, Smallw, AxisString)
            Exit Sub
        End If
        ' wg is the caller's Wg array, so GTBegin sees these values. For order 2 and a testline of
        ' (0,0,1), wg is (0,0,1/2), and si is Smallw minus that.
        For i = 1 To 3
            wg(i) = testline(i) / flagcase2
            si(i) = Smallw(i) - wg(i)
        Next
        WgString = "(" + SoFindNum2String(wg(1)) + "," + _
            SoFindNum2String(wg(2)) + "," + _
            SoFindNum2String(wg(3)) + ")"
        Call wjSolM(bigw, si, AxisString)

    End Sub
    ''  //////////////////////////////////////////// 符號(GTBegin)
    ''             傳回  Ｗ 矩陣  和  短線
    Private Sub GTFindWw(ByVal dummy, ByVal bigw, ByVal Smallw)
        ' The parameters are untyped under Option Strict Off, so bigw and Smallw arrive as the
        ' caller's arrays and the writes below fill them. Both are cleared first, so a term
        ' missing from the string stays zero.
        Dim eS, eS2 As String, ll, j As Integer
        Dim I_s As Integer, vs(3)
        Dim si As String
        For I_s = 1 To 3
            For j = 1 To 3
                bigw(I_s, j) = 0
            Next
            Smallw(I_s) = 0
        Next
        ll = 0
        eS = ""
        ' Splits dummy at commas into vs(1..3); the text after the last comma is stored as vs(3)
        ' once the loop ends, so "x,-y,z+1/2" gives "x", "-y" and "z+1/2".
        For I_s = 1 To Len(dummy)           '  最後 個字與  逗號 問題....結果是單一數字                 
            eS2 = Mid(dummy, I_s, 1)
            Select Case eS2
                Case ","
                    ll = ll + 1
                    vs(ll) = Trim(eS)
                    eS = ""
                Case Else
                    eS = eS + eS2
            End Select
        Next
        vs(3) = Trim(eS)
        '    x,y,z方向求取.................................................................
        For I_s = 1 To 3
            eS = ""
            si = "+"
            For j = 1 To Len(vs(I_s))
                eS2 = Mid(vs(I_s), j, 1)
                Select Case eS2
                    Case "+", "-"
                        ' A sign in first position only sets si, since no term is pending yet.
                        If j = 1 Then
                            If eS2 = "-" Then si = "-"
                        Else
                            If si = "+" Then
                                Select Case eS
                                    Case "x"
                                        bigw(I_s, 1) = 1
                                    Case "y"
                                        bigw(I_s, 2) = 1
                                    Case "z"
                                        bigw(I_s, 3) = 1
                                    Case Else
                                        Smallw(I_s) = SuVal(eS)
                                End Select
                            Else
                                Select Case eS
                                    Case "x"
                                        bigw(I_s, 1) = -1
                                    Case "y"
                                        bigw(I_s, 2) = -1
                                    Case "z"
                                        bigw(I_s, 3) = -1
                                    Case Else
                                        Smallw(I_s) = -1 * SuVal(eS)
                                End Select
                            End If
                            If eS2 = "+" Then si = "+"
                            If eS2 = "-" Then si = "-"
                            eS = ""
                        End If
                    Case Else
                        eS = eS + eS2
                End Select
            Next
            ' The last term has no sign after it, so it is stored here after the loop with the
            ' same rules.
            If si = "+" Then
                Select Case eS
                    Case "x"
                        bigw(I_s, 1) = 1
                    Case "y"
                        bigw(I_s, 2) = 1
                    Case "z"
                        bigw(I_s, 3) = 1
                    Case Else
                        Smallw(I_s) = SuVal(eS)
                End Select
            Else
                Select Case eS
                    Case "x"
                        bigw(I_s, 1) = -1
                    Case "y"
                        bigw(I_s, 2) = -1
                    Case "z"
                        bigw(I_s, 3) = -1
                    Case Else
                        Smallw(I_s) = -1 * SuVal(eS)
                End Select
            End If
        Next

    End Sub


#End Region

#Region "   GPoint  etc."
    ''' <summary>
    ''' Checks point kk in hexagonal fractional coordinates against the twelve GPThNum positions,
    ''' also shifted by (2/3,1/3) and by (1/3,2/3). Each match within GPtorr in both coordinates
    ''' writes its GPTHString text, with the shift appended, to the next GPosition slot, raises
    ''' GPTotal and sets GPPlot(kk).
    ''' </summary>
    Private Sub FindGPTH2D(ByVal kk As Integer)
        Dim i, j, ka As Integer
        Dim t1 As Single, t2 As Single
        Dim c1, c2 As Single
        ' The Cartesian point becomes hexagonal fractional coordinates. c1 is the x part divided
        ' by RRR3(2,2) and cosLorderel(30); c2 is the y part over RRR3(2,2) plus c1 times sinLorderel(30).
        c1 = xYzFp(kk, 1, 1) / RRR3(2, 2) / cosLorderel(30)
        c2 = xYzFp(kk, 1, 2) / RRR3(2, 2) + c1 * sinLorderel(30)
        For i = 0 To 2
            For j = 1 To 12
                t1 = GPThNum(j, 1)
                t2 = GPThNum(j, 2)
                If i = 1 Then ' TW..
                    t1 = t1 + 2 / 3
                    t2 = t2 + 1 / 3
                End If
                If i = 2 Then  'TH.THMTW
                    t1 = t1 + 1 / 3
                    t2 = t2 + 2 / 3
                End If

                ' There is no exit after a match, so a point matching several entries is recorded
                ' once for each match.
                If Math.Abs(t1 - c1) < GPtorr And Math.Abs(t2 - c2) < GPtorr Then
                    If ka <> 0 Then GPResult(3) = GPResult(3) + "+" + GPStringTH(ka)
                    GPResult(1) = GPTHString(j, 1)
                    GPResult(2) = GPTHString(j, 2)
                    If i = 1 Then
                        GPResult(1) = GPResult(1) + "+2/3" : GPResult(2) = GPResult(2) + "+1/3"
                    End If
                    If i = 2 Then
                        GPResult(1) = GPResult(1) + "+1/3" : GPResult(2) = GPResult(2) + "+2/3"
                    End If
                    GPResult(0) = GPResult(1) + "," + GPResult(2)
                    GPTotal = GPTotal + 1
                    GPosition(GPTotal) = GPResult(0)
                    GPPlot(kk) = 1
                End If
            Next j
        Next i

    End Sub
#End Region


End Class
