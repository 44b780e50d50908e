' Matches a fractional-coordinate point against candidate symmetry-equivalent positions and writes
' the match as a coordinate-triplet string. It also holds the 3×3 determinant, trace and
' linear-solve helpers that turn an operation's matrix and translation into point, axis, mirror
' and glide strings. FindGPIni2D drives the 2D path: for each of the NoFp points it resets the
' per-point state, dispatches on BLselect to FindGP2D or to FindGPTHIni plus FindGPTH2D, and then
' passes every collected GPosition string to GTBegin and the list box. The finders share GPTotal,
' GPosition, GPPlot, GPResult and the tolerance GPtorr, and each stops at its first match. wjSolM
' solves with determinant ratios when the determinant it computes is nonzero and falls back to
' wjGauss otherwise.
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tries 64 combinations of a sign triple (i) and a half-shift triple (k2) applied to GPx0,
    ''' GPy0, GPz0. For the first combination within GPtorr of point kk's stored coordinates, it
    ''' appends a triplet string to GPosition and sets GPPlot(kk) to 1. If nothing matches, nothing
    ''' is recorded.
    ''' </summary>
    Private Sub FindGPM(ByVal kk As Integer)
        Dim X0 As Single, y0 As Single, Z0 As Single
        Dim i As Integer

        Dim xt As Single, yt As Single, zt As Single
        Dim k2 As Integer
        Dim p1 As Single, p2 As Single, p3 As Single

        ' Both settings run the same 64-case search; they differ only in which sign decides each
        ' output label.
        If 單斜晶系bc = "c" Then
            '---cases ok!
            For i = 0 To 7
                x0 = 1.0
                y0 = 1.0
                z0 = 1.0
                ' i encodes the signs as bits: 4 gives x0, 2 gives y0 and 1 gives z0, so i = 5
                ' yields (-1, +1, -1).
                If (i > 3) Then x0 = -1.0
                If (i = 2 Or i = 3 Or i = 6 Or i = 7) Then y0 = -1.0
                If (i Mod 2 = 1) Then z0 = -1.0
                For k2 = 0 To 7
                    p1 = 0.0
                    p2 = 0.0
                    p3 = 0.0
                    ' k2 picks the half shifts by the same bit rule. Each 1/2 is floating division
                    ' giving 0.5 and scales one row of RRR3, so p2 = 0.5 adds half of row 2 to all
                    ' three coordinates.
                    If (k2 > 3) Then p1 = 1 / 2
                    If (k2 = 2 Or k2 = 3 Or k2 = 6 Or k2 = 7) Then p2 = 1 / 2
                    If (k2 Mod 2 = 1) Then p3 = 1 / 2
                    xt = GPx0 * x0 + p1 * RRR3(1, 1) + p2 * RRR3(2, 1) + p3 * RRR3(3, 1)
                    yt = GPy0 * y0 + p1 * RRR3(1, 2) + p2 * RRR3(2, 2) + p3 * RRR3(3, 2)
                    zt = GPz0 * z0 + p1 * RRR3(1, 3) + p2 * RRR3(2, 3) + p3 * RRR3(3, 3)
                    ' Worked case: i = 5 and k2 = 3 give signs (-1,+1,-1) and shifts (0,1/2,1/2),
                    ' and the string built below becomes "-x,y+1/2,-z+1/2".
                    If Abs(xt - xYzFp(kk, 1, 1)) < GPtorr And Abs(yt - xYzFp(kk, 1, 2)) < GPtorr And Abs(zt - xYzFp(kk, 1, 3)) < GPtorr Then
                        If x0 = 1.0 Then
                            GPResult(0) = "x"
                        Else
                            GPResult(0) = "-x"
                        End If
                        If p1 = 0.0 Then
                            GPResult(0) = GPResult(0) + ","
                        Else
                            GPResult(0) = GPResult(0) + "+1/2,"
                        End If
                        If y0 = 1.0 Then
                            GPResult(0) = GPResult(0) + "y"
                        Else
                            GPResult(0) = GPResult(0) + "-y"
                        End If
                        If p2 = 0.0 Then
                            GPResult(0) = GPResult(0) + ","
                        Else
                            GPResult(0) = GPResult(0) + "+1/2,"
                        End If
                        If z0 = 1.0 Then
                            GPResult(0) = GPResult(0) + "z"
                        Else
                            GPResult(0) = GPResult(0) + "-z"
                        End If
                        ' p3 is only ever 0 or exactly 0.5, so testing for 0.5 is equivalent to
                        ' the tests of p1 and p2 against 0.
                        If p3 = 0.5 Then
                            GPResult(0) = GPResult(0) + "+1/2"
                        End If
                        GPTotal = GPTotal + 1
                        GPosition(GPTotal) = GPResult(0)
                        GPPlot(kk) = 1
                        ' Leaving at the first hit keeps only the first match in loop order, so
                        ' several candidates within tolerance still yield one entry.
                        Exit Sub
                    End If
                Next k2
            Next i
        Else
            '----------c軸上的2螺旋軸
            For i = 0 To 7
                x0 = 1.0
                y0 = 1.0
                z0 = 1.0
                If (i > 3) Then x0 = -1.0
                If (i = 2 Or i = 3 Or i = 6 Or i = 7) Then y0 = -1.0
                If (i Mod 2 = 1) Then z0 = -1.0
                For k2 = 0 To 7
                    p1 = 0.0
                    p2 = 0.0
                    p3 = 0.0
                    If (k2 > 3) Then p1 = 1 / 2
                    If (k2 = 2 Or k2 = 3 Or k2 = 6 Or k2 = 7) Then p2 = 1 / 2
                    If (k2 Mod 2 = 1) Then p3 = 1 / 2
                    xt = GPx0 * x0 + p1 * RRR3(1, 1) + p2 * RRR3(2, 1) + p3 * RRR3(3, 1)
                    yt = GPy0 * y0 + p1 * RRR3(1, 2) + p2 * RRR3(2, 2) + p3 * RRR3(3, 2)
                    zt = GPz0 * z0 + p1 * RRR3(1, 3) + p2 * RRR3(2, 3) + p3 * RRR3(3, 3)
                    If Abs(xt - xYzFp(kk, 1, 1)) < GPtorr And Abs(yt - xYzFp(kk, 1, 2)) < GPtorr And Abs(zt - xYzFp(kk, 1, 3)) < GPtorr Then
                        ' In this branch the labels are permuted: the sign of y0 decides x, z0
                        ' decides y and x0 decides z. The shift suffixes still follow p1, p2 and
                        ' p3 in order.
                        If y0 = 1.0 Then
                            GPResult(0) = "x"
                        Else
                            GPResult(0) = "-x"
                        End If
                        If p1 = 0.0 Then
                            GPResult(0) = GPResult(0) + ","
                        Else
                            GPResult(0) = GPResult(0) + "+1/2,"
                        End If
                        If z0 = 1.0 Then
                            GPResult(0) = GPResult(0) + "y"
                        Else
                            GPResult(0) = GPResult(0) + "-y"
                        End If
                        If p2 = 0.0 Then
                            GPResult(0) = GPResult(0) + ","
                        Else
                            GPResult(0) = GPResult(0) + "+1/2,"
                        End If
                        If x0 = 1.0 Then
                            GPResult(0) = GPResult(0) + "z"
                        Else
                            GPResult(0) = GPResult(0) + "-z"
                        End If
                        If p3 = 0.5 Then
                            GPResult(0) = GPResult(0) + "+1/2"
                        End If
                        GPTotal = GPTotal + 1
                        GPosition(GPTotal) = GPResult(0)
                        GPPlot(kk) = 1
                        Exit Sub
                    End If
                Next k2
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Builds a 12-row table of hexagonal coordinate pairs: GPTHString holds two label strings per
    ''' row and GPThNum the matching numbers, all formed from x0, y0, their negatives and their
    ''' differences.
    ''' </summary>
    Private Sub FindGPTHIni(ByVal kk As Single)
        '--- xf0(kk,1,1)=x0-1 * a' 
        '--- x0=y0 , z0=x0-y0
        '--- y0*sin(30)+x0=3*X0
        ' kk=1 only

        If kk <> 1 Then Exit Sub

        Dim x0!, y0!  ' a' *a1+b'*a1

        ' Converts point 1 to hexagonal axis coordinates: x0 from the first coordinate divided by
        ' RRR3(2,2) and cosLorderel(30.0), y0 from the second plus the x0*sinLorderel(30.0) share.
        x0 = xYzFp(1, 1, 1) / RRR3(2, 2) / cosLorderel(30.0)
        y0 = xYzFp(1, 1, 2) / RRR3(2, 2) + x0 * sinLorderel(30.0)

        ' Rows come in pairs that negate both entries, e.g. row 1 (x,y) and row 2 (-x,-y). With x0
        ' = 0.3 and y0 = 0.1, row 5 stores 0.3 and 0.2, and row 6 stores -0.3 and -0.2.
        GPTHString(1, 1) = "x"  'without second axis
        GPTHString(1, 2) = "y"
        GPThNum(1, 1) = x0
        GPThNum(1, 2) = y0
        GPTHString(2, 1) = "-x"
        GPTHString(2, 2) = "-y"
        GPThNum(2, 1) = -x0
        GPThNum(2, 2) = -y0

        GPTHString(3, 1) = "y"
        GPTHString(3, 2) = "x"
        GPThNum(3, 1) = y0
        GPThNum(3, 2) = x0
        GPTHString(4, 1) = "-y"
        GPTHString(4, 2) = "-x"
        GPThNum(4, 1) = -y0
        GPThNum(4, 2) = -x0

        GPTHString(5, 1) = "x"
        GPTHString(5, 2) = "x-y"
        GPThNum(5, 1) = x0
        GPThNum(5, 2) = x0 - y0
        GPTHString(6, 1) = "-x"
        GPTHString(6, 2) = "-x+y"
        GPThNum(6, 1) = -x0
        GPThNum(6, 2) = y0 - x0

        GPTHString(7, 1) = "y"
        GPTHString(7, 2) = "-x+y"
        GPThNum(7, 1) = y0
        GPThNum(7, 2) = y0 - x0
        GPTHString(8, 1) = "-y"
        GPTHString(8, 2) = "x-y"
        GPThNum(8, 1) = -y0
        GPThNum(8, 2) = x0 - y0

        GPTHString(9, 1) = "x-y"
        GPTHString(9, 2) = "x"
        GPThNum(9, 1) = x0 - y0
        GPThNum(9, 2) = x0
        GPTHString(10, 1) = "x-y"
        GPTHString(10, 2) = "-y"
        GPThNum(10, 1) = x0 - y0
        GPThNum(10, 2) = -y0
        GPTHString(11, 1) = "-x+y"
        GPTHString(11, 2) = "y"
        GPThNum(11, 1) = y0 - x0
        GPThNum(11, 2) = y0
        GPTHString(12, 1) = "-x+y"
        GPTHString(12, 2) = "-x"
        GPThNum(12, 1) = y0 - x0
        GPThNum(12, 2) = -x0


    End Sub

    ''' <summary>
    ''' Appends at most one term to GPResult per call. It tests GPxyzc against +GPx0 and then -GPx0,
    ''' each offset by GPNum(i) times RRR3(1,1), then does the same for y and z, skipping any axis
    ''' whose flag is already 1. The flag set on a match stops later calls from reporting that axis
    ''' again, so flags must be cleared before a new point.
    ''' </summary>
    Private Sub FindGP()
        'General Position
        Dim i As Integer
        Dim botemp As Boolean

        If FlagGPx <> 1 Then
            For i = 0 To 7
                botemp = Abs(GPxyzc - GPx0 - GPNum(i) * RRR3(1, 1)) < GPtorr
                If botemp = True Then
                    FlagGPx = 1
                    GPcount = GPcount + 1
                    ' Index 0 is written without a suffix; any other index appends GPString(i), so
                    ' a match at i = 3 gives "x+" followed by GPString(3).
                    If i = 0 Then
                        GPResult(GPcount) = "x"
                    Else
                        GPResult(GPcount) = "x+" + GPString(i)
                    End If
                    Exit Sub
                End If
            Next i

            For i = 0 To 7
                ' Adding GPx0 tests the negated coordinate: GPxyzc = -GPx0 + GPNum(i)*RRR3(1,1).
                botemp = Abs(GPxyzc + GPx0 - GPNum(i) * RRR3(1, 1)) < GPtorr
                If botemp = True Then
                    FlagGPx = 1
                    GPcount = GPcount + 1
                    If i = 0 Then
                        GPResult(GPcount) = "-x"
                    Else
                        GPResult(GPcount) = "-x+" + GPString(i)
                    End If
                    Exit Sub
                End If
            Next i
        End If


        ' Reached when x was already flagged or did not match; y and then z get the same two-sided
        ' test against their diagonal RRR3 entry.
        If FlagGPy <> 1 Then
            For i = 0 To 7
                botemp = Abs(GPxyzc - GPy0 - GPNum(i) * RRR3(2, 2)) < GPtorr
                If botemp = True Then
                    FlagGPy = 1
                    GPcount = GPcount + 1
                    If i = 0 Then
                        GPResult(GPcount) = "y"
                    Else
                        GPResult(GPcount) = "y+" + GPString(i)
                    End If
                    Exit Sub
                End If
            Next i

            For i = 0 To 7
                botemp = Abs(GPxyzc + GPy0 - GPNum(i) * RRR3(2, 2)) < GPtorr
                If botemp = True Then
                    FlagGPy = 1
                    GPcount = GPcount + 1
                    If i = 0 Then
                        GPResult(GPcount) = "-y"
                    Else
                        GPResult(GPcount) = "-y+" + GPString(i)
                    End If
                    Exit Sub
                End If
            Next i
        End If

        If FlagGpz <> 1 Then
            For i = 0 To 7
                botemp = Abs(GPxyzc - GPz0 - GPNum(i) * RRR3(3, 3)) < GPtorr
                If botemp = True Then
                    FlagGpz = 1
                    GPcount = GPcount + 1
                    If i = 0 Then
                        GPResult(GPcount) = "z"
                    Else
                        GPResult(GPcount) = "z+" + GPString(i)
                    End If
                    Exit Sub
                End If
            Next i

            For i = 0 To 7
                botemp = Abs(GPxyzc + GPz0 - GPNum(i) * RRR3(3, 3)) < GPtorr
                If botemp = True Then
                    FlagGpz = 1
                    GPcount = GPcount + 1
                    If i = 0 Then
                        GPResult(GPcount) = "-z"
                    Else
                        GPResult(GPcount) = "-z+" + GPString(i)
                    End If
                    Exit Sub
                End If
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Searches 32 candidate 2D positions for point kk and records GP2Dstring(switch1) for the
    ''' first candidate within GPtorr of the point's first two stored coordinates.
    ''' </summary>
    Private Sub FindGP2D(ByVal kk As Integer)
        '---- Def and RRR3(2 2) and Center =0 
        '   RRR3(1 1) and Center =0, set as  x

        Dim x0 As Single, y0 As Single, Z0 As Single
        Dim i As Integer
        Dim xtemp As Single, ytemp As Single, ztemp As Single
        Dim k2 As Integer
        Dim xs As Single, ys As Single, xp As Single, yp As Single
        Dim switchchoose As Integer '   1 =x  , 2 = y  axis
        Dim botemp As Boolean
        Dim switch1 As Integer '  1 = Z  Flag 2 =    X useful
        Debug.Print(RRR3(2, 1) & " " & RRR3(2, 2) & "---------  " &
                    GPx0 & " " & GPy0 & " " & GPz0 & " " & GPtorr)


        ' switch1 is reset only here, so across both switchchoose passes it runs 1 to 32 and
        ' equals (switchchoose-1)*16 + (i-1)*4 + k2.
        switch1 = 0  '    1 = +, -, 2 =     3 = (1/2) , -(1/2)
        For switchchoose = 1 To 2

            ' i sets the sign of the first coordinate (xs) and a half shift along row 1 of RRR3
            ' (ys). k2 does the same for the second coordinate (xp) and row 2 (yp).
            For i = 1 To 4
                If i = 1 Then
                    xs = 1.0
                    ys = 0.0
                End If
                If i = 2 Then
                    xs = -1.0
                    ys = 0.0
                End If
                If i = 3 Then
                    xs = 1.0
                    ys = 0.5
                End If
                If i = 4 Then
                    xs = -1.0
                    ys = 0.5
                End If

                For k2 = 1 To 4
                    If k2 = 1 Then
                        xp = 1.0
                        yp = 0.0
                    End If
                    If k2 = 2 Then
                        xp = -1.0
                        yp = 0.0
                    End If
                    If k2 = 3 Then
                        xp = 1.0
                        yp = 0.5
                    End If
                    If k2 = 4 Then
                        xp = -1.0
                        yp = 0.5
                    End If

                    switch1 = switch1 + 1
                    ' Cases 1 to 16 use GPx0 for the first coordinate and GPy0 for the second;
                    ' cases 17 to 32 swap them and exchange the RRR3 rows. Example: switch1 = 10
                    ' (i = 3, k2 = 2) compares GPx0 + 0.5*RRR3(1,1) with the first coordinate and
                    ' -GPy0 + 0.5*RRR3(1,2) with the second.
                    If switch1 < 17 Then
                        xtemp = GPx0 * xs + ys * RRR3(1, 1) + yp * RRR3(2, 1)
                        ytemp = GPy0 * xp + ys * RRR3(1, 2) + yp * RRR3(2, 2)
                    Else
                        xtemp = GPy0 * xs + ys * RRR3(2, 1) + yp * RRR3(1, 1)
                        ytemp = GPx0 * xp + ys * RRR3(2, 2) + yp * RRR3(1, 2)
                    End If
                    ' Only two coordinates are compared, so the third stored coordinate has no
                    ' effect on which case is chosen.
                    If Abs(xtemp - xYzFp(kk, 1, 1)) < GPtorr And
                           Abs(ytemp - xYzFp(kk, 1, 2)) < GPtorr Then
                        GPTotal = GPTotal + 1
                        GPosition(GPTotal) = GP2Dstring(switch1)
                        Debug.Print("rrr---" & GP2Dstring(switch1))
                        GPPlot(kk) = 1
                        Exit Sub
                    End If
                Next k2

            Next i

        Next switchchoose

    End Sub

    ''' <summary>
    ''' Rebuilds the general-position list for all NoFp points in the order given by 畫序. Each
    ''' recorded position is then completed with ",z", sent to GTBegin and listed alongside
    ''' SOperationString.
    ''' </summary>
    Private Sub FindGPIni2D()

        ' Initial 2D GP String
        '----OK  x,z direction for z or x direction
        ''----add new part  x,y direction for z or x direction
        Dim i As Integer
        Dim temp0 As String, temp1 As String
        Dim xSingle As Single = 0



        ' GPTotal is cleared once per run, so positions from every point accumulate in
        ' GPosition(1..GPTotal).
        GPTotal = 0
        For i = 1 To NoFp
            ' Per-point state is reset before each finder runs, and the point's GPPlot entry stays
            ' 0 unless a finder records a match.
            FlagGPx = 0
            FlagGPy = 0
            GPResult(0) = ""
            GPResult(1) = ""
            GPResult(2) = ""
            GPcount = 0
            GPPlot(畫序(i)) = 0
            Debug.Print(i & "  =========== " & BLselect)
            Select Case BLselect
                Case "正方形", "長方形", "平行四邊形"
                    FindGP2D(畫序(i))
                Case "六邊形"
                    ' FindGPTHIni receives the loop counter rather than 畫序(i), so its table is
                    ' built once, on the first iteration, from stored point 1 and reused for the
                    ' later points.
                    FindGPTHIni(i)
                    FindGPTH2D(畫序(i))
            End Select
        Next i

        For i = 1 To GPTotal
            temp0 = GPosition(i) + ",z"
            ' Hexagonal entries get an "H " prefix before being passed to GTBegin.
            If BLselect = "六邊形" Then temp0 = "H " + temp0
            GTBegin(temp0)
            ' SOperationString is read right after GTBegin returns, so each list line shows the
            ' value present at that moment for that position.
            temp1 = Str(i) + " : " + GPosition(i) + "  ==> " + SOperationString
            LBGeneralPoition.Items.Add(temp1)
        Next i


    End Sub

    ''' <summary>
    ''' Splits an operation into a glide vector and a mirror location. cik comes from bigw and
    ''' Smallw through wjMmc and wjcpc. If all three entries of cik are zero, Smallw itself is
    ''' solved for the mirror; otherwise half of cik becomes wg, and the remainder wb = Smallw - wg
    ''' is solved instead.
    ''' </summary>
    Private Sub GTGlide(ByVal bigw(,) As Single, ByVal Smallw() As Single, ByVal detw As Single,
                        ByVal trw As Single, ByVal flagcase2 As Integer, ByVal wg() As Single,
                        ByRef GlideString As String, ByRef MirrorString As String)
        'wg to get c(i)
        Dim amc(3), cik(3), wb(3) As Single
        Dim i As Integer

        ' GlideString stays empty when the pure-mirror branch runs.
        GlideString = ""
        wjMmc(bigw, Smallw, amc)
        wjcpc(amc, Smallw, cik)
        If cik(1) = 0 And cik(2) = 0 And cik(3) = 0 Then
            '--- Mirror
            wjSolM(bigw, Smallw, MirrorString)
        Else
            For i = 1 To 3
                ' wg is an array passed ByVal, so these element writes are visible to the caller.
                ' Example: cik = (0,0,1) gives wg = (0,0,0.5) and takes 0.5 off Smallw(3) for the
                ' mirror solve.
                wg(i) = cik(i) / 2
                wb(i) = Smallw(i) - wg(i)
            Next i
            GlideString = "(" + SoFindNum2String(wg(1)) + "," + SoFindNum2String(wg(2)) + "," + SoFindNum2String(wg(3)) + ")"
            wjSolM(bigw, wb, MirrorString)
        End If


    End Sub

#Region "Math"

    Private Function GTDetW(ByVal w(,) As Single) As Single
        ' Applies the rule of Sarrus on the 1-based entries, ignoring index 0. The identity gives
        ' 1 and diag(1,1,-1) gives -1.
        GTDetW = w(1, 1) * w(2, 2) * w(3, 3) + w(2, 1) * w(3, 2) * w(1, 3) + w(3, 1) * w(1, 2) * w(2, 3)
        GTDetW = GTDetW - w(1, 3) * w(2, 2) * w(3, 1) - w(1, 1) * w(3, 2) * w(2, 3) - w(1, 2) * w(2, 1) * w(3, 3)
    End Function

    Private Function GTTraceW(ByVal w(,) As Single) As Single
        ' Sums the 1-based diagonal; diag(-1,-1,1) gives -1.
        GTTraceW = w(1, 1) + w(2, 2) + w(3, 3)
    End Function

    ''' <summary>
    ''' Fills PointString by solving bigw against Smallw. AxisString comes from solving wjMmM(bigw,
    ''' bigw) against cik, the vector GTGlide derives the same way.
    ''' </summary>
    Private Sub GTRoto(ByVal bigw(,) As Single, ByVal Smallw() As Single, ByVal detw As Single,
                    ByVal trw As Single, ByVal flagcase2 As Integer,
                    ByRef PointString As String, ByRef AxisString As String)

        Dim MM(3, 3) As Single
        Dim NN(3, 3) As Single
        Dim amc(3), cik(3) As Single

        ' Caculate the Mirror point information
        '---    Caculate Roto Axis information
        wjSolM(bigw, Smallw, PointString)
        wjMmM(bigw, bigw, MM)
        wjMmc(bigw, Smallw, amc)
        wjcpc(amc, Smallw, cik)
        wjSolM(MM, cik, AxisString)


    End Sub

#End Region

#Region "Math-Sub Rotation  Mirror"
    ''' <summary>
    ''' Writes the solution of the system from a and b as a comma-separated string. a goes into dd
    ''' through wjM2M and is altered by wjMNI, and the determinant of dd selects the
    ''' determinant-ratio path or the wjGauss fallback. Both paths assign rString.
    ''' </summary>
    Private Sub wjSolM(ByVal a(,) As Single, ByVal b() As Single, ByRef rString As String)

        'Solution of a(3 3) is a matrix
        'and b is three element column vector
        ' a*X=b
        ' X  Column vector
        ' answer is rString

        Dim x(3) As Single
        Dim dd(3, 3), ddd(3, 3) As Single
        Dim wk1(3), wk2(3) As Single
        Dim k As Single
        Dim i As Integer
        'need have Notation  formed 1/x , inter two part
        ' Change to three case
        '/2,  /3, /4

        wjM2M(a, dd)
        wjMNI(dd)
        ' k is compared with 0 exactly, so a nearly singular matrix still takes the determinant
        ' path.
        k = GTDetW(dd)

        If k = 0 Then
            ' No inverse for this matrix
        Else
            For i = 1 To 3
                wjM2M(dd, ddd)
                wjRcolumn(ddd, b, i)
                ' Each unknown is minus the determinant of ddd, refilled from dd and then altered
                ' by wjRcolumn with b and index i, over k. Refilling ddd each pass keeps one
                ' index's change out of the next.
                x(i) = -GTDetW(ddd) / k
            Next i

            rString = SoFindNum2String(x(1)) & "," & SoFindNum2String(x(2)) & "," & SoFindNum2String(x(3))


            ' Leaving here keeps the nonsingular case out of the fallback below.
            Exit Sub
        End If

        ' Special Case for Mirror
        For i = 1 To 3
            ' The fallback negates b, matching the minus sign of the determinant path. It divides
            ' each row whose diagonal is neither 0 nor 1 so that the diagonal becomes 1; row 2 =
            ' (0,2,4) with wk1(2) = 1 becomes (0,1,2) and 0.5.
            wk1(i) = -b(i)
            If dd(i, i) <> 1 And dd(i, i) <> 0 Then
                k = dd(i, i)
                dd(i, 1) = dd(i, 1) / k
                dd(i, 2) = dd(i, 2) / k
                dd(i, 3) = dd(i, 3) / k
                wk1(i) = wk1(i) / k
            End If
        Next i
        wjGauss(dd, wk1, rString)

    End Sub
    ''' <summary>
    ''' Reduces the system on qq1 and qq2, filled from q1 and q2 by wjM2M and wjc2c. Each of the
    ''' three parts it writes is a number, a free letter, or an expression in x or y.
    ''' </summary>
    Private Sub wjGauss(ByVal q1(,) As Single, ByVal q2() As Single, ByRef ss As String)

        'matrix*x=b'  q1=matrix  q2=b'

        Dim qq1(3, 3) As Single
        Dim k1, k2 As Single
        Dim i, k01, k02, i3 As Integer
        Dim sk1 As Single
        Dim ii As Integer
        Dim qq2(3) As Single
        Dim x11, y11 As Single
        Dim iFlag As Integer

        wjM2M(q1, qq1)
        wjc2c(q2, qq2)
        ' A nonzero z entry in row 3 clears column 3 from rows 1 and 2; row 1 (1,0,2) with row 3
        ' (0,0,4) uses k1 = 0.5 and becomes (1,0,0).
        If qq1(3, 3) <> 0 Then
            For i = 1 To 2
                k1 = qq1(i, 3) / qq1(3, 3)
                qq1(i, 1) = qq1(i, 1) - qq1(3, 1) * k1
                qq1(i, 2) = qq1(i, 2) - qq1(3, 2) * k1
                qq1(i, 3) = qq1(i, 3) - qq1(3, 3) * k1
                qq2(i) = qq2(i) - qq2(3) * k1
            Next i
        End If

        ' Row 2 then clears column 2 from row 1 when its y entry is nonzero, leaving row 1 with x
        ' alone if both eliminations ran.
        If qq1(2, 2) <> 0 Then
            k2 = qq1(1, 2) / qq1(2, 2)
            qq1(1, 1) = qq1(1, 1) - qq1(2, 1) * k2
            qq1(1, 2) = qq1(1, 2) - qq1(2, 2) * k2
            qq1(1, 3) = qq1(1, 3) - qq1(2, 3) * k2
            qq2(1) = qq2(1) - qq2(2) * k2
        End If


        ' be sure the qq1(1 1)<>0
        If qq1(1, 2) <> 0 Then
            'Change two row  - Row 1 ,2
            wjChange(qq1(1, 1), qq1(2, 1))
            wjChange(qq1(1, 2), qq1(2, 2))
            wjChange(qq1(1, 3), qq1(2, 3))
            wjChange(qq2(1), qq2(2))
        End If

        ' Rows whose diagonal is neither 0 nor 1 are scaled to a diagonal of 1; the string
        ' formulas below read the off-diagonal entries as coefficients relative to that 1.
        for i = 1 to 3
            if qq1(i,i) <> 1 and qq1(i,i) <> 0 then
                sk1 = qq1(i,i)
                qq1(i,1) = qq1(i,1) / sk1
                qq1(i,2) = qq1(i,2) / sk1
                qq1(i,3) = qq1(i,3) / sk1
                qq2(i) = qq2(i) / sk1
            end if
        next i


        ' k01 = 1 marks x as free. k02 = 1 marks y as free, and k02 = 2 marks y as an expression
        ' in x.
        k01 = 0
        k02 = 0
        If qq1(1, 1) <> 0 Then
            ss = SoFindNum2String(qq2(1)) & ","
        Else
            ss = "x,"
            k01 = 1
        End If

        If qq1(2, 2) <> 0 Then
            If k01 = 0 Then
                ' With x known, row 2 gives y = qq2(2) - qq1(2,1)*x; qq2 = (0.5, 1) with qq1(2,1)
                ' = 1 gives y = 0.5.
                ss = ss + SoFindNum2String(qq2(2) - qq1(2, 1) * qq2(1)) + ","
            Else
                ss = ss & SoFindNum3("x", qq1(2, 1), qq2(2)) & ","
                ' A y part of "1/2x" is rewritten as "2x,x", the same line with the free x
                ' doubled.
                If SoFindNum3("x", qq1(2, 1), qq2(2)) = "1/2x" Then ss = "2x,x,"
                k02 = 2
            End If
        Else
            k02 = 1
            ss = ss + "y,"
        End If
        ' A row 1 with both x and y entries replaces the first two parts with "x,2x,".
        If qq1(1, 2) <> 0 And qq1(1, 1) <> 0 Then
            Debug.Print(qq1(1, 1), qq1(1, 2), qq1(1, 3), "ssssssss")
            ss = "x,2x,"
        End If

        ' Row 3 fixes z through x alone, y alone or neither, by which of its first two entries are
        ' zero; a zero diagonal leaves z free.
        If qq1(3, 3) <> 0 Then
            If qq1(3, 1) <> 0 And qq1(3, 2) = 0 Then
                ' There is no x , y
                If k01 = 0 Then
                    ss = ss + SoFindNum2String(qq2(3) - qq1(3, 1) * qq2(1))
                Else
                    ss = ss & SoFindNum3("x", qq1(3, 1), qq2(3))
                End If
            End If

            If qq1(3, 1) = 0 And qq1(3, 2) <> 0 Then
                If k02 = 2 Then '      x -? 1/3x  x? 1/3x
                    ' Substitutes row 2's y into row 3 so that z reaches SoFindNum3 in the same
                    ' coefficient-and-constant form used for y. With qq1(2,1) = qq1(3,2) =
                    ' qq1(2,2) = 1 and qq2(2) = qq2(3) = 0, it passes k1 = -1 and k2 = 0.
                    k1 = -qq1(2, 1) * qq1(3, 2) / qq1(2, 2)
                    k2 = qq2(3) - qq2(2) * qq1(3, 2) / qq1(2, 2)
                    ss = ss & SoFindNum3("x", k1, k2)
                Else
                    If k02 = 0 Then
                        ' Here y is the number computed for the second part, so z = qq2(3) -
                        ' qq1(3,2)*y is numeric too.
                        ss = ss + SoFindNum2String(qq2(3) - qq1(3, 2) * (qq2(2) - qq1(2, 1) * qq2(1)))
                    Else
                        ss = ss & SoFindNum3("y", qq1(3, 2), qq2(3))
                    End If
                End If
            End If

            If qq1(3, 1) = 0 And qq1(3, 2) = 0 Then
                ss = ss + SoFindNum2String(qq2(3))
            End If
        Else
            ss = ss + "z"
        End If

        ' Each rewrite negates the free x, which describes the same line. All three results carry
        ' two minus signs and one plus sign.
        If ss = "-x,x,x" Then ss = "x,-x,-x"
        If ss = "x,-x,x" Then ss = "-x,x,-x"
        If ss = "x,x,-x" Then ss = "-x,-x,x"

    End Sub


    ''' <summary>
    ''' r and the return value have no As clause, so both are Object and the comparison with 1 is
    ''' resolved at run time. Exactly 1 becomes "+1"; any other value goes to SoFindNum2pString.
    ''' </summary>
    Private Function SofindNum2p1String(ByVal r)

        If r = 1 Then
            SofindNum2p1String = "+1"
        Else
            SofindNum2p1String = SoFindNum2pString(r)
        End If


    End Function

#End Region

End Class
