' Builds and steps through symmetric point patterns: one routine expands a seed motif by a named
' plane group, another advances a step-by-step construction driven by a table of operation codes,
' and two routines label final points with coordinate strings. The routines pass data through
' shared form fields: working sets 1 and 2 and the final sets F and Fp with their counts, the U*
' motif parameters, and the GP* result fields. Points flow from set 1 to set 2 to the final set,
' so a count is zeroed before its set is refilled. The step routine is called once per click, and
' its counter decides which stage runs.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Make平面群()
        Dim UR3xyz As Single
        ' Zeroing the counts of the final set and working sets 1 to 3 makes every build start from
        ' empty sets, so a new pattern is not stacked on the previous one.
        NoF = 0
        No1 = 0
        No2 = 0
        No3 = 0
        Dim UR2Yes As Single
        ' Seeds set 1 with the starting motif before any symmetry step; UR3xyz and UR2Yes are
        ' passed at their default of 0.
        comUadd1TR("RFlagXY-x", 0.7, 0.2, -0.1, 0, UR3xyz, 0, 0, 2, 0, UR2Yes, "", "", "")


        ' Each case expands set 1 into set 2. Rotation-only groups apply one rotation of order N
        ' ("z1" to "z6"), mirror groups mirror across y, add a mirror-line motif and then rotate,
        ' and glide groups use Uadd1To1Glidexyz. A name that matches no case skips every symmetry
        ' step.
        Select Case SGselect
            Case "P1"
                Uadd1To2Rxyz("z1")
            Case "P2"
                Uadd1To2Rxyz("z2")
            Case "P3"
                Uadd1To2Rxyz("z3")
            Case "P4"
                Uadd1To2Rxyz("z4")
            Case "P6"
                Uadd1To2Rxyz("z6")

            Case "Pm"
                Uadd1To1Mxyz("y")
                ' Uadd1TR takes no arguments, so the motif choice, scale, offsets, fill, colour,
                ' width, style and UR codes assigned here are its inputs and must all be set
                ' before the call.
                UMotif選擇 = "鏡線"
                Uscale = 1.0!
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()
                Uadd1To2Rxyz("z1")
            Case "P2mm"
                Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1.0!
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0

                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()
                ' UR is reused. After the mirror line is added with "Z0", it is set to "Z90" for
                ' D3RxyzStay, which is handed set 1's count, attributes and coordinates before the
                ' 2-fold rotation into set 2.
                UR(1) = "Z90"
                UR(2) = ""
                UR(3) = ""
                D3RxyzStay(No1, Attri1, xYz1)
                Uadd1To2Rxyz("z2")

                ' Second pass: set 1 is emptied, and a single mirror line in colour 9 is added and
                ' copied into set 2 with Uadd1To2, so it is drawn beside the rotated pattern
                ' instead of being rotated with it.
                No1 = 0
                UMotif選擇 = "鏡線"
                Uscale = 1.0!
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 9
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()

                Uadd1To2()
            Case "Cm"
                Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1.0!
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()
                Uadd1To2Rxyz("z1")
            Case "C2mm"
                Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1.0!
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()
                UR(1) = "Z90"
                UR(2) = ""
                UR(3) = ""
                D3RxyzStay(No1, Attri1, xYz1)
                Uadd1To2Rxyz("z2")
            Case "P3m1"
                Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1.0!
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()

                UR(1) = "Z90"
                UR(2) = ""
                UR(3) = ""
                D3RxyzStay(No1, Attri1, xYz1)
                Uadd1To2Rxyz("z3")
            Case "P31m"
                Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1.0!
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()

                ' P3m1 turns set 1 by "Z90" before the 3-fold rotation, while P31m uses "Z60"; the
                ' angle is the only difference between the two cases.
                UR(1) = "Z60"
                UR(2) = ""
                UR(3) = ""
                D3RxyzStay(No1, Attri1, xYz1)
                Uadd1To2Rxyz("z3")

            Case "P6mm"
                Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1.0!
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()
                Uadd1To2Rxyz("z6")
            Case "P4mm"
                Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1.0!
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()
                UR(1) = "Z90"
                UR(2) = ""
                UR(3) = ""
                D3RxyzStay(No1, Attri1, xYz1)
                Uadd1To2Rxyz("z4")

            ' Mirrors set 1 across x and rotates it into set 2, then glides set 1 with the axis
            ' pair ("y","x") and rotates again, so the glided copies are added to set 2 as well.
            Case "P2mg"
                Uadd1To1Mxyz("x")
                Uadd1To2Rxyz("z1")
                Uadd1To1Glidexyz("y", "x")
                Uadd1To2Rxyz("z1")
            ' Set 2's rotated copies are moved back into an emptied set 1 so both glides act on
            ' them. Set 2 is then emptied and refilled from set 1, because the transfer after the
            ' Select reads set 2.
            Case "P2gg"
                Uadd1To2Rxyz("z2")
                No1 = 0
                Uadd2To1()
                Uadd1To1Glidexyz("x", "y")
                Debug.Print("cc", No2, No1)
                Uadd1To1Glidexyz("y", "x")
                No2 = 0
                Uadd1To2()
            Case "Pg"
                Uadd1To1Glidexyz("y", "x")
                UMotif選擇 = "鏡線"
                Uscale = 1.0!
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()
                Uadd1To2Rxyz("z1")
            ' Same sequence as P2gg, with a 4-fold rotation instead of a 2-fold one.
            Case "p4gm"
                Uadd1To2Rxyz("z4")
                No1 = 0
                Uadd2To1()
                Uadd1To1Glidexyz("x", "y")
                Debug.Print("cc", No2, No1)
                Uadd1To1Glidexyz("y", "x")
                No2 = 0
                Uadd1To2()
        End Select
        ' PGNO keeps the final count taken right after the transfer from set 2, before
        ' UaddFpToFpAddPoint can run when NoFBL exceeds 1.
        Uadd2ToFWithDelete()
        PGNO = NoF
        IchoiceSu = 3
        If NoFBL > 1 Then UaddFpToFpAddPoint()
        Debug.Print("SG", SGselect, NoF)

        AllPlot()
    End Sub

    Private Sub OneStepSu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OneStepSu.Click
        OneStepSuW()
    End Sub
    Private Sub OneStepSuW()

        ' The button stays disabled while a step runs, so a second click cannot start another step
        ' on the shared sets. The title then reports the final point count NoFp.
        OneStepSu.Enabled = False

        If YN晶體結構 = 1 Then
            OneStep晶體結構()
        Else
            OneStep230()
        End If

        Me.Text = "  晶形與平面展開   selvofen   lorbetec    Nopoint=" & NoFp
        OneStepSu.Enabled = True
    End Sub
    Private Sub OneStep230()


        ' The counter is advanced first, so the caption shows the code after the one now run. For
        ' example, when NoStepCount moves from 2 to 3, code 3 runs and the caption shows
        ' OneStepCode(4).
        NoStepCount = NoStepCount + 1
        OneStepSu.Text = OneStepCode(NoStepCount + 1)
        ' Once the NoStep table codes are used up, five more clicks run fixed stages. With NoStep
        ' = 6, click 7 trims and plots, click 8 adds points when NoFBL > 1, click 9 trims, sorts
        ' colours and labels positions, click 10 replots, and click 11 restarts.
        If NoStepCount > NoStep Then

            If NoStepCount = NoStep + 1 Then
                TrimLorderel()
                AllPlot()
            End If
            If NoStepCount = NoStep + 2 Then
                If NoFBL > 1 Then UaddFpToFpAddPoint()
                AllPlot()
            End If
            If NoStepCount = NoStep + 3 Then
                TrimLorderel()
                ColorSortingX(xYzFp, AttriFp, NoFp)
                AllPlot()
                ' Op群0 selects the 2D labeller; otherwise FindGPIni labels points by the number in
                ' SgNo.
                If Op群0.Checked Then
                    FindGPIni2D()
                Else
                    FindGPIni()
                End If
            End If

            If NoStepCount = NoStep + 4 Then

                AllPlot()

            End If

            If NoStepCount = NoStep + 5 Then
                LBGeneralPoition.Items.Clear()

                ' The nested OneStepSuW call runs OneStep230 once more, moving NoStepCount to
                ' NoStep + 6, which matches no stage. The counter and MaxSteps are then reset to
                ' 0, so the next click starts the table again on the pattern MakePG rebuilt.
                OneStepSuW()
                OneStepSu.Text = OneStepCode(1)
                IchoiceSu = 3
                MakePG()
                NoStepCount = 0 : MaxSteps = 0
                AllPlot()
            End If
        Else
            ' The routines called below take no arguments, so any code they use comes from shared
            ' fields such as these two, which receive the same value.
            M230Select = OneStepCode(NoStepCount)
            S230Select = OneStepCode(NoStepCount)
            ' "1" only replots. The star codes below come next; after them, a code whose fifth
            ' character (Mid is 1-based) is R or I, or whose sixth is "*", goes to 斜方晶230S, and
            ' any other code goes to 斜方晶230M.
            If M230Select = "1" Then
                AllPlot()
            ElseIf M230Select = "000-1*" Or M230Select = "000-4*" Or M230Select = "000-3*" Or M230Select = "000-6*" Or M230Select = "1*" Or M230Select = "4*" Or M230Select = "3*" Or M230Select = "6*" Then
                ' MaxSteps counts these repeat steps since the last reset; from the eleventh on,
                ' the step returns without changes, which caps how far the point count can grow.
                MaxSteps = MaxSteps + 1
                If MaxSteps > 10 Then Exit Sub

                No1 = 0
                No2 = 0
                UaddFTo1()
                UaddFTo2()
                NoF = 0
                Select Case M230Select
                    Case "000-1*", "1*"
                        Uadd1To2RxyzI("z1")
                    Case "000-4*", "4*"
                        Uadd1To2RxyzI("z4")
                    Case "000-3*", "3*"
                        Uadd1To2RxyzI("z3")
                    Case "000-6*", "6*"
                        Uadd1To2RxyzI("z6")
                End Select
                Uadd2ToFWithDelete()

                UaddFToFp()
                Me.Text = "  晶形與平面展開   selvofen   lorbetec    Nopoint=" & NoFp
                AllPlot()

            ElseIf Mid(M230Select, 5, 1) = "R" Or Mid(M230Select, 5, 1) = "I" Then
                斜方晶230S()
            ElseIf Mid(M230Select, 6, 1) = "*" Then

                斜方晶230S()


            Else


                斜方晶230M()

            End If
        End If
    End Sub
    ''' <summary>
    ''' For every final point taken in drawing order 畫序, builds a coordinate string, records it in
    ''' GPosition and sets GPPlot to 1. The per-point flags, GPResult and GPcount are cleared first
    ''' because the helpers build on them.
    ''' </summary>
    Private Sub FindGPIni()
        Dim BStemp As Single = 0
        Dim sX As String
        Dim GPWing As String
        GPTotal = 0
        For i = 1 To NoFp
            FlagGPx = 0
            FlagGPy = 0
            FlagGpz = 0

            GPResult(0) = ""
            GPResult(1) = ""
            GPResult(2) = ""
            GPResult(3) = ""
            GPcount = 0
            ' SgNo ranges follow the crystal-system blocks of the 230 space-group numbers. Numbers
            ' outside 1–230 match no case, so the point stays unlabelled and GPPlot is left
            ' untouched.
            Select Case SgNo
                Case 3 To 15
                    GPPlot(畫序(i)) = 0
                    FindGPM(畫序(i))
                Case 143 To 194
                    GPPlot(畫序(i)) = 0
                    FindGPTHIni(i)
                    FindGPTH(畫序(i))


                Case 16 To 74, 75 To 142, 195 To 230, 1 To 2
                    GPPlot(畫序(i)) = 0
                    ' FindGP gets one coordinate of the point's first vertex through GPxyzc. Its
                    ' results are read back from GPResult(1..3) and GPcount, so a point is
                    ' recorded only when GPcount reaches 3.
                    For ii = 1 To 3 'ii=x,y,z different direction
                        GPxyzc = xYzFp(畫序(i), 1, ii)
                        FindGP()

                    Next
                    GPResult(0) = GPResult(1) & "," & GPResult(2) & "," & GPResult(3)
                    If GPcount = 3 Then
                        BStemp = BStemp + 1
                        GPTotal = GPTotal + 1
                        GPosition(GPTotal) = GPResult(0)
                        GPPlot(畫序(i)) = 1
                    End If
            End Select
        Next


        For i = 1 To GPTotal
            sX = GPosition(i)
            ' SOperationString is read right after GTBegin(sX), so the list shows the text in
            ' place after that call. Str adds a leading space to positive numbers, so entry 2
            ' reads " 2 : ...".
            If SgNo > 142 And SgNo < 195 Then
                sX = "H " & sX
            End If

            GTBegin(sX)
            GPWing = Str(i) & " : " & GPosition(i) & "  ==> " & SOperationString
            LBGeneralPoition.Items.Add(GPWing)
        Next

    End Sub

    ''' <summary>
    ''' For point kk, finds which of 12 z-levels (6 offsets × 2 signs) it lies on, then which of 36
    ''' in-plane positions (12 table entries × 3 shifts) it matches, and records a string for each
    ''' match.
    ''' </summary>
    Private Sub FindGPTH(ByVal kk As Integer) '由Z=無刻上六角柱的3個面
        Dim xx As Single

        Dim No As Integer = 0
        Dim k As Integer = 0
        Dim zSign As Integer

        ' Levels are tried from i = 0 with the + sign first; the first level within GPtorr wins.
        For i = 0 To 5
            For j = 1 To 2
                zSign = 1
                If j = 2 Then zSign = -1
                xx = GPz0 * zSign + GPNumTH(i) * RRR3(3, 3)
                If Abs(xx - xYzFp(kk, 1, 3)) < GPtorr Then
                    No = i
                    k = j
                    GoTo X1
                End If
            Next
        Next
        ' No level matched, so the point stays unlabelled with GPPlot(kk) as the caller set it.
        Exit Sub
X1:

        ' Converts x and y to coordinates along the two hexagonal axes by dividing by RRR3(2,2),
        ' removing the cosLorderel(30) factor from x and the sinLorderel(30) share of x from y.
        Dim xx0 As Single = xYzFp(kk, 1, 1) / RRR3(2, 2) / cosLorderel(30)
        Dim yy0 As Single = xYzFp(kk, 1, 2) / RRR3(2, 2) + xx0 * sinLorderel(30)
        For i = 0 To 2
            For j = 1 To 12
                Dim xt As Single = GPThNum(j, 1)
                Dim yt As Single = GPThNum(j, 2)
                ' i = 1 and i = 2 shift each table entry by (2/3, 1/3) and (1/3, 2/3); the same
                ' shifts are appended as text to the x and y strings below.
                If i = 1 Then xt = xt + 0.6666666666666666
                If i = 1 Then yt = yt + 0.3333333333333333
                If i = 2 Then xt = xt + 0.3333333333333333
                If i = 2 Then yt = yt + 0.6666666666666666

                ' The loop does not exit after a match, so a point near several entries adds one
                ' line per match. For example, k = 2 and No = 3 give the z text "-z+" &
                ' GPStringTH(3).
                If Abs(xt - xx0) < GPtorr And Abs(yt - yy0) < GPtorr Then
                    If k = 1 Then
                        GPResult(3) = "z"
                    Else
                        GPResult(3) = "-z"
                    End If
                    If No <> 0 Then GPResult(3) = GPResult(3) & "+" & GPStringTH(No)

                    GPResult(1) = GPTHString(j, 1)
                    GPResult(2) = GPTHString(j, 2)
                    If i = 1 Then
                        GPResult(1) = GPResult(1) & "+2/3"
                        GPResult(2) = GPResult(2) & "+1/3"
                    End If
                    If i = 2 Then
                        GPResult(1) = GPResult(1) & "+1/3"
                        GPResult(2) = GPResult(2) & "+2/3"
                    End If
                    GPResult(0) = GPResult(1) & "," & GPResult(2) & "," & GPResult(3)


                    ' Appends to GPosition directly; FindGPIni's hexagonal branch does no GPcount
                    ' check, so every match here is listed.
                    GPTotal = GPTotal + 1
                    GPosition(GPTotal) = GPResult(0)

                    GPPlot(kk) = 1
                End If
            Next
        Next


    End Sub

End Class
