' Turns the label held in PGselectDetail into a set of generated elements by running a fixed
' sequence of calls for that label, then hands the result to a final set and stores its size in
' PGNO. Work moves between numbered sets whose sizes are kept in the shared counts No1, No2 and
' NoF. Labels with several generators chain them: after each generating call, No1 is cleared,
' Uadd2To1 runs and No2 is cleared, so that step's output becomes the next step's input. Axes and
' mirror-line attributes reach the called routines only through module-level fields (RGx, RGy,
' RGz, UR, Ucolor and the rest), so each must be set immediately before the call that reads it.
Imports System.Math
Partial Module SuMakeStep

    ''' <summary>
    ''' id is untyped and is compared only with 3, and only in the "2", "1m" and "2/m" cases, where
    ''' it acts as an alternative to 單斜晶系bc = "c" for choosing the branch. A PGselectDetail value
    ''' that matches no case skips straight to the final transfer below, so whatever set 2 already
    ''' holds is what gets output.
    ''' </summary>
    Public Sub PGSelectNow(ByVal id As Object)
        Select Case PGselectDetail
            Case "1"
                Uadd1To2Rxyz("c1")
            Case "2"
                ' Or evaluates both sides, so id is always compared with 3 even when 單斜晶系bc is
                ' already "c". Either test being true selects the "c2" code; otherwise "b2" is
                ' used.
                If 單斜晶系bc = "c" Or id = 3 Then
                    Uadd1To2Rxyz("c2")
                Else
                    Uadd1To2Rxyz("b2")
                End If
            Case "3"
                Uadd1To2Rxyz("c3")
            Case "4"
                Uadd1To2Rxyz("c4")
            Case "6"
                Uadd1To2Rxyz("c6")


            ' Both branches reflect set 1 first, but about different axes ("z" or "y"). Only the
            ' second branch adds a mirror line and then applies the "z1" code.
            Case "1m"
                If 單斜晶系bc = "c" Or id = 3 Then
                    Uadd1To1Mxyz("z")
                    Uadd1To2()
                Else
                    Uadd1To1Mxyz("y")
                    ' Each mirror-line block assigns every attribute field, not just the ones that
                    ' differ, so nothing from an earlier block in the same call carries over. The
                    ' only variations across blocks are Ucolor (0, 9 or 13) and the angle code in
                    ' UR(1).
                    UMotif選擇 = "鏡線"
                    Uscale = 1
                    UTx = 0
                    UTy = 0
                    UTz = 0
                    Ufill = 0
                    Ucolor = 0
                    Uwidth = 2
                    Ustyle = 0
                    ' UR(1) holds the angle code used by Uadd1TR. UR(2) and UR(3) are blanked
                    ' every time so that codes left from an earlier block are not reused.
                    UR(1) = "Z0"
                    UR(2) = ""
                    UR(3) = ""
                    Uadd1TR()
                    Uadd1To2Rxyz("z1")
                End If


            ' Sequence: reflect about y, add a line at "Z0", set UR(1) to "Z90" and apply
            ' D3RxyzStay to set 1 in place, then apply "c2". After that, set 1 is emptied and a
            ' second line in colour 9 is built and passed through with Uadd1To2 without any
            ' rotation code.
            Case "2m"
                Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1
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
                ' D3RxyzStay receives set 1's count, attributes and coordinates together, and runs
                ' after UR has been reset to "Z90". The Z0 line added just before is therefore
                ' part of what it acts on.
                D3RxyzStay(No1, Attri1, xYz1)
                Uadd1To2Rxyz("c2")
                ' Clearing No1 here means the second mirror line starts a fresh set 1. Set 2 keeps
                ' what "c2" produced, and Uadd1To2 then adds to it.
                No1 = 0


                UMotif選擇 = "鏡線"
                Uscale = 1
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

            ' This sequence matches "2m" up to D3RxyzStay, except that UR(1) is "0" rather than
            ' "Z90". It then applies "c3" and ends there, with no second mirror line.
            Case "3m", "3m1"
                Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1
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
                UR(1) = "0"
                UR(2) = ""
                UR(3) = ""
                D3RxyzStay(No1, Attri1, xYz1)
                Uadd1To2Rxyz("c3")
            Case "31m"
                RGx = Cos(0 * deg2pi)
                RGy = Sin(0 * deg2pi)
                RGz = 0
                Uadd1To2RxyzI("G2")
                No1 = 0
                Uadd2To1()
                No2 = 0


                UMotif選擇 = "鏡線"
                Uscale = 1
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
                UR(1) = "0"
                UR(2) = ""
                UR(3) = ""
                D3RxyzStay(No1, Attri1, xYz1)
                Uadd1To2Rxyz("c3")
            ' Two mirror lines are placed at "Z0" and "Z45" before "c4" is applied. 45 is 180/4,
            ' just as "6m" pairs "Z0" with "Z30" (180/6) before "c6".
            Case "4m"
                Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1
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
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z45"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()
                Uadd1To2Rxyz("c4")


            ' Same layout as "4m", but the second line is at "Z30", both lines use Ucolor 13, and
            ' "c6" is applied.
            Case "6m"
                Uadd1To1Mxyz("y")
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 13
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z0"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 13
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z30"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()
                Uadd1To2Rxyz("c6")

            ' Output of "b2" is fed back in as the input for "a2". Only the "a2" result reaches
            ' the final transfer.
            Case "222"
                Uadd1To2Rxyz("b2")
                No1 = 0
                Uadd2To1()
                No2 = 0
                Uadd1To2Rxyz("a2")

            ' Axis (1, 0, 0) for the second generator. "321" differs only in turning this axis 30°
            ' within the xy plane.
            Case "322", "312"
                Uadd1To2Rxyz("c3")
                No1 = 0
                Uadd2To1()
                No2 = 0
                RGx = 1
                RGy = 0
                RGz = 0
                Uadd1To2Rxyz("G2")

            Case "321"
                Uadd1To2Rxyz("c3")
                No1 = 0
                Uadd2To1()
                No2 = 0
                ' Cos 30° ≈ 0.866 and Sin 30° = 0.5, so the axis is about (0.866, 0.5, 0).
                RGx = Cos(30 * deg2pi)
                RGy = Sin(30 * deg2pi)
                RGz = 0
                Uadd1To2Rxyz("G2")

            ' Builds the same two mirror lines (Z0, Z45) as "4m", but without reflecting set 1
            ' first. The "c4" result is then chained into "a2". "622" follows the same pattern
            ' with Z30 and "c6".
            Case "422"
                UMotif選擇 = "鏡線"
                Uscale = 1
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
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z45"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()
                Uadd1To2Rxyz("c4")
                No1 = 0
                Uadd2To1()
                No2 = 0
                Uadd1To2Rxyz("a2")

            Case "622"
                UMotif選擇 = "鏡線"
                Uscale = 1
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
                UMotif選擇 = "鏡線"
                Uscale = 1
                UTx = 0
                UTy = 0
                UTz = 0
                Ufill = 0
                Ucolor = 0
                Uwidth = 2
                Ustyle = 0
                UR(1) = "Z30"
                UR(2) = ""
                UR(3) = ""
                Uadd1TR()
                Uadd1To2Rxyz("c6")
                No1 = 0
                Uadd2To1()
                No2 = 0
                Uadd1To2Rxyz("a2")

            ' Axes (1, 1, 1) and (1, −1, 1) are not unit length (√3), unlike the Cos/Sin axes
            ' elsewhere. The vectors are passed exactly as written.
            Case "233"
                RGx = 1
                RGy = 1
                RGz = 1
                Uadd1To2Rxyz("G3")
                No1 = 0
                Uadd2To1()
                No2 = 0
                RGx = 1
                RGy = -1
                RGz = 1
                Uadd1To2Rxyz("G3")
                No1 = 0
                Uadd2To1()
                No2 = 0
                Uadd1To2Rxyz("c2")

            ' Three generator steps with axes (1, 0, 1), (1, 1, 1) and (1, 1, 0) are chained
            ' before "c4". Each result replaces set 1 before the next step.
            Case "432"
                RGx = 1
                RGy = 0
                RGz = 1
                Uadd1To2Rxyz("G2")
                No1 = 0
                Uadd2To1()
                No2 = 0
                RGx = 1
                RGy = 1
                RGz = 1
                Uadd1To2Rxyz("G3")
                No1 = 0
                Uadd2To1()
                No2 = 0
                RGx = 1
                RGy = 1
                RGz = 0
                Uadd1To2Rxyz("G2")
                No1 = 0
                Uadd2To1()
                No2 = 0
                Uadd1To2Rxyz("c4")

            Case "23*3*"
                RGx = 1
                RGy = -1
                RGz = 1
                Uadd1To2RxyzI("G3")
                No1 = 0
                Uadd2To1()
                No2 = 0
                RGx = 1
                RGy = 1
                RGz = 1
                Uadd1To2RxyzI("G3")
                No1 = 0
                Uadd2To1()
                No2 = 0
                Uadd1To2Rxyz("c2")

            Case "43*2*"
                RGx = 1
                RGy = -1
                RGz = 1
                Uadd1To2RxyzI("G3")
                No1 = 0
                Uadd2To1()
                No2 = 0
                RGx = 0
                RGy = 1
                RGz = 1
                Uadd1To2RxyzI("G2")
                No1 = 0
                Uadd2To1()
                No2 = 0
                Uadd1To2Rxyz("c4")

            Case "3*22*", "3*m1"
                RGx = 1
                RGy = 0
                RGz = 0
                Uadd1To2RxyzI("G2")
                No1 = 0
                Uadd2To1()
                No2 = 0

                RGx = Cos(60 * deg2pi)
                RGy = Sin(60 * deg2pi)
                RGz = 0
                Uadd1To2Rxyz("G2")

                No1 = 0
                Uadd2To1()
                No2 = 0

                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2RxyzI("G3")
                ' Cmatrix is reset by D3Origin, D3RZ(30) is applied, and then set 2's coordinates
                ' are changed in place with it. This must come last, because any later add would
                ' not pass through this change.
                D3Origin(Cmatrix)
                D3RZ(30)
                D3ChangeCoordinateStay(No2, Attri2, xYz2)
            ' Same as the tail of the case above, but starting from a single axis at 30° (≈ 0.866,
            ' 0.5, 0) instead of the two steps at 0° and 60°.
            Case "3*1m"

                RGx = Cos(30 * deg2pi)
                RGy = Sin(30 * deg2pi)
                RGz = 0
                Uadd1To2Rxyz("G2")

                No1 = 0
                Uadd2To1()
                No2 = 0

                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2RxyzI("G3")
                D3Origin(Cmatrix)
                D3RZ(30)
                D3ChangeCoordinateStay(No2, Attri2, xYz2)
            Case "4*22*", "4*2m"
                RGx = 1
                RGy = 0
                RGz = 0
                Uadd1To2Rxyz("G2")

                No1 = 0
                Uadd2To1()
                No2 = 0

                RGx = Cos(45 * deg2pi)
                RGy = Sin(45 * deg2pi)
                RGz = 0
                Uadd1To2RxyzI("G2")

                No1 = 0
                Uadd2To1()
                No2 = 0

                ' The z axis is set here even though the code string "z4" is passed as well.
                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2RxyzI("z4")

            Case "4*m2"
                RGx = Cos(45 * deg2pi)
                RGy = Sin(45 * deg2pi)
                RGz = 0
                Uadd1To2Rxyz("G2")

                No1 = 0
                Uadd2To1()
                No2 = 0

                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2RxyzI("z4")

            ' Only these two cases and those using UMirrorGADD2To2 skip the chaining pattern. The
            ' mirror call works on set 2 directly after the "z6" step. "6*2m" differs only in
            ' using axis (1, 0, 0) instead of (0, 1, 0).
            Case "6*22*", "6*m2"
                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2RxyzI("z6")
                RGx = 0
                RGy = 1
                RGz = 0
                UMirrorGADD2To2()

            Case "6*2m"
                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2RxyzI("z6")
                RGx = 1
                RGy = 0
                RGz = 0
                UMirrorGADD2To2()

            Case "4*32*"
                RGx = 1
                RGy = 0
                RGz = 1
                Uadd1To2RxyzI("G2")

                No1 = 0
                Uadd2To1()
                No2 = 0

                RGx = 1
                RGy = 1
                RGz = 1
                Uadd1To2Rxyz("G3")

                No1 = 0
                Uadd2To1()
                No2 = 0

                RGx = -1
                RGy = 1
                RGz = 1
                Uadd1To2Rxyz("G3")

                No1 = 0
                Uadd2To1()
                No2 = 0

                RGx = 1
                RGy = 0
                RGz = 0
                Uadd1To2RxyzI("G4")

            ' The branch test is the same as in "2" and "1m": the axis is z when 單斜晶系bc is "c" or
            ' id is 3, and y otherwise. The mirror step then reads the axis just used.
            Case "2/m"
                If 單斜晶系bc = "c" Or id = 3 Then
                    RGx = 0
                    RGy = 0
                    RGz = 1
                    Uadd1To2Rxyz("G2")
                    UMirrorGADD2To2()
                Else
                    RGx = 0
                    RGy = 1
                    RGz = 0
                    Uadd1To2Rxyz("G2")
                    UMirrorGADD2To2()
                End If


            Case "4/m"
                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2Rxyz("G4")
                UMirrorGADD2To2()

            Case "6/m"
                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2Rxyz("G6")
                UMirrorGADD2To2()

            ' The second "G2" (about y) is not chained; it adds straight onto set 2. RG is then
            ' set to z for the mirror step.
            Case "222/m"
                RGx = 1
                RGy = 0
                RGz = 0
                Uadd1To2Rxyz("G2")
                No1 = 0
                Uadd2To1()
                No2 = 0

                RGx = 0
                RGy = 1
                RGz = 0
                Uadd1To2Rxyz("G2")

                ' The mirror call reads RG at call time, so this assignment must come after the
                ' add above has consumed its own axis.
                RGx = 0
                RGy = 0
                RGz = 1
                UMirrorGADD2To2()

            ' RG is reassigned to z before the mirror step even though it already holds z. "622/m"
            ' follows the same steps with "G6".
            Case "422/m"
                RGx = 1
                RGy = 0
                RGz = 0
                Uadd1To2Rxyz("G2")
                No1 = 0
                Uadd2To1()
                No2 = 0

                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2Rxyz("G4")

                RGx = 0
                RGy = 0
                RGz = 1
                UMirrorGADD2To2()

            Case "622/m"
                RGx = 1
                RGy = 0
                RGz = 0
                Uadd1To2Rxyz("G2")
                No1 = 0
                Uadd2To1()
                No2 = 0

                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2Rxyz("G6")

                RGx = 0
                RGy = 0
                RGz = 1
                UMirrorGADD2To2()

            Case "1*"
                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2RxyzI("G1")

            Case "2*"
                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2RxyzI("G2")

            Case "3*"
                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2RxyzI("G3")

            Case "4*"
                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2RxyzI("z4")

            Case "6*"
                RGx = 0
                RGy = 0
                RGz = 1
                Uadd1To2RxyzI("z6")
        End Select


        ' Every case ends with its result in set 2. This step moves that set into the final set,
        ' and the result depends on set 2 being filled before it runs.
        Uadd2ToFWithDelete()
        ' PGNO records the size of the final set, so it reflects whatever Uadd2ToFWithDelete left
        ' in NoF.
        PGNO = NoF
    End Sub

End Module
