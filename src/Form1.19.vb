' Turns clicks on the MillerSymOp picture into new symmetry-operator sets, and records where a
' press lands on many panels. A click is measured from the MillerSymOpCx/MillerSymOpCy centre. It
' is tested first against the outlines of non-mirror operators and then against the projected
' traces of mirror operators, and the first hit wins. Each hit runs the same staged pipeline over
' form-level sets: counters No1, No2 and NoF are zeroed, the SymOp set is copied to set 1,
' expanded into set 2 using the axis held in RGx/RGy/RGz, merged into F with overlaps removed,
' copied back to SymOp, and redrawn with PlotFlag = 2. A separate handler shared by fifteen
' controls stores each left-button press point as MovePoint, in that control's client coordinates.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any mouse button reaches this handler; only GBOneStep_MouseDown, which also receives this
    ''' event, filters to the left button. MDX/MDY are pixel offsets of the click from the stored
    ''' picture centre and are passed unchanged to every hit test below.
    ''' </summary>
    Private Sub MillerSymOp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MillerSymOp.MouseDown
        Dim nPoint, j As Integer
        Dim MDX As Double
        Dim MDY As Double
        Dim AngleD As Double
        MDX = e.X - MillerSymOpCx
        MDY = e.Y - MillerSymOpCy
        Debug.Print("SymOpTotal= " & SymOpTotal & _
        "  Mouse Down= " & MDX & "   " & MDY)
        For nPoint = 0 To SymOpTotal
            If SymOpIDs(nPoint).ID = SymOpID.逆射中心 Then
            End If
        Next

        ' This is a point-in-outline test. For each non-mirror operator, SymOpData(n, j, 0..1)
        ' holds outline vertices, and the angles from the click to each consecutive vertex pair
        ' are summed. An operator with fewer than two vertices never enters the inner loop, keeps
        ' AngleD = 0 and is never picked. Outlines are checked before any mirror, so a click
        ' inside an outline wins over a nearby mirror trace.
        For nPoint = 0 To SymOpTotal
            If SymOpIDs(nPoint).ID <> SymOpID.鏡面 Then
                Debug.Print(nPoint & " xxxx   SymOpIDs= " & SymOpIDs(nPoint).ID & _
                "   " & SymOpIDs(nPoint).NoOfData)
                AngleD = 0
                For j = 0 To SymOpIDs(nPoint).NoOfData - 2
                    AngleD = AngleD + VectorDotAB2angle(MDX, MDY, _
                    SymOpData(nPoint, j, 0), SymOpData(nPoint, j, 1), _
                    SymOpData(nPoint, j + 1, 0), SymOpData(nPoint, j + 1, 1))
                Next
                ' A total of 350 or more counts as inside, which leaves 10 degrees of slack for
                ' rounding. Exit Sub means only the lowest-numbered matching operator is applied.
                If AngleD >= 350 Then
                    SymOpsCheck(MDX, MDY, nPoint)
                    Exit Sub
                End If
            End If
        Next

        ' Mirrors are tried only when no outline was hit. SymOpData(n, 0, 0..2) holds the mirror's
        ' stored vector, and the first mirror whose trace passes within 3 units of the click is
        ' applied.
        For nPoint = 0 To SymOpTotal
            If SymOpIDs(nPoint).ID = SymOpID.鏡面 Then

                Debug.Print(nPoint & " Mirror   SymOpIDs= " & SymOpIDs(nPoint).ID & _
                " x,y,z " & SymOpData(nPoint, 0, 0) & "  " & SymOpData(nPoint, 0, 1) _
                & "  " & SymOpData(nPoint, 0, 2))

                If SymOpOnMirrorCheck(MDX, MDY, nPoint) = True Then
                    ' The counters are zeroed so that set 1 receives the current SymOp set and set
                    ' 2 starts as its plain copy before the mirror images are added.
                    No1 = 0
                    No2 = 0
                    NoF = 0
                    UaddSymOpTo1()   'SymOp --> 1
                    Uadd1To2()        ' 1,1I --> 2
                    Debug.Print("xxxxxxx=====x Yes! ")

                    ' RGx/RGy/RGz start as the mirror's stored vector, and the chain below
                    ' rewrites some x, y pairs while leaving RGz unchanged. Exact pairs are
                    ' swapped: (1, 1) and (1, -1) trade places, as do (-1, 0) and (1, 0). If x is
                    ' within 0.01 of -1.732 with y = ±1, or y is within 0.01 of 1.732 with x = ±1,
                    ' x is negated; for example (-1.732, 1) becomes (1.732, 1). Any other pair
                    ' passes through unchanged.
                    RGx = SymOpData(nPoint, 0, 0)
                    RGy = SymOpData(nPoint, 0, 1)
                    RGz = SymOpData(nPoint, 0, 2)
                    If (RGx = 1 And RGy = 1) Then
                        RGx = 1
                        RGy = -1
                    ElseIf (RGx = 1 And RGy = -1) Then
                        RGx = 1
                        RGy = 1
                    ElseIf (RGx = -1 And RGy = 0) Then
                        RGx = 1
                        RGy = 0
                    ElseIf (RGx = 1 And RGy = 0) Then
                        RGx = -1
                        RGy = 0
                    ElseIf Math.Abs(RGx + 1.732) < 0.01 And RGy = 1 Then
                        RGx = -RGx
                    ElseIf Math.Abs(RGx + 1.732) < 0.01 And RGy = -1 Then
                        RGx = -RGx
                    ElseIf RGx = 1 And Math.Abs(RGy - 1.732) < 0.01 Then
                        RGx = -RGx
                    ElseIf RGx = -1 And Math.Abs(RGy - 1.732) < 0.01 Then
                        RGx = -RGx
                    Else

                    End If

                    ' The order matters: mirror images are added into set 2, then set 2 is folded
                    ' into F with duplicates dropped, and only then is F copied back to SymOp and
                    ' drawn.
                    UMirrorGADD2To2()    ' add Mirror xyz in 2  G1~Gn
                    Uadd2ToFWithDelete() '2 --> F , delete overlap
                    PrintPole("NoF", NoF, xYzF)

                    UaddFToSymOp()  'F --> SymOp

                    PlotFlag = 2
                    DrawMillerSymOp()
                    Exit Sub

                End If

            End If

        Next nPoint
    End Sub

    ''' <summary>
    ''' Compares the click with the point at SymOpData(n, 0, 0..1), matching the screen Y offset
    ''' against the first component and the screen X offset against the second. A click more than 3
    ''' units away returns at once with False.
    ''' </summary>
    Private Function SymOpInversePointCheck(ByVal MDX As Double, ByVal MDY As Double _
    , ByVal NoOfInversePoint As Integer) As Boolean
        Dim yy, xx As Double
        SymOpInversePointCheck = False
        yy = MDY
        xx = MDX
        Debug.Print(" xx, yy " & yy & " " & xx)
        ' -1  inverse center

        If Math.Sqrt((SymOpData(NoOfInversePoint, 0, 0) - yy) ^ 2 + _
         (SymOpData(NoOfInversePoint, 0, 1) - (xx)) ^ 2) _
         > 3 Then Return SymOpInversePointCheck

        ' A close click expands the current set with its plain copy (Uadd1To2) and its inverted
        ' copy (Uadd1To2I), then merges and redraws through the usual pipeline.
        No1 = 0
        No2 = 0
        NoF = 0
        UaddSymOpTo1()      'SymOp --> 1
        Uadd1To2()        '1 --> 2
        '1I --> 2
        Uadd1To2I()

        ' NoSymOp is zeroed only after set 1 has been filled from the SymOp set, and before F is
        ' copied back into it.
        NoSymOp = 0
        Uadd2ToFWithDelete() '2 --> F , delete overlap
        UaddFToSymOp()  'F --> SymOp
        PlotFlag = 2
        DrawMillerSymOp()
    End Function

    ''' <summary>
    ''' Returns True when any sampled point of the mirror's projected trace lies within 3 units of
    ''' the click. XYZ2Angle turns the stored vector into strike/plane angles, and pole2plan
    ''' converts them into the mirror's own strike and plane. ProjectionLongitudeForSymOpMirror then
    ''' fills the form-level xx()/yy() arrays read below. Here x is compared with x, unlike in the
    ''' hot-spot tests.
    ''' </summary>
    Private Function SymOpOnMirrorCheck(ByVal MDX As Double, ByVal MDY As Double _
   , ByVal NoOfSymOp As Integer) As Boolean

        Dim xP, yP, Distance As Double
        Dim SymOpStrike, SymOpPlane, MirrorStrike, MirrorPlane As Single
        Dim LoopForMirror, r As Integer

        MirrorStrike = 0 : MirrorPlane = 0
        XYZ2Angle(SymOpData(NoOfSymOp, 0, 0), SymOpData(NoOfSymOp, 0, 1) _
        , SymOpData(NoOfSymOp, 0, 2), SymOpStrike, SymOpPlane)

        pole2plan(SymOpStrike, SymOpPlane, MirrorStrike, MirrorPlane)

        Debug.Print("polestrike " & SymOpStrike & "   " & SymOpPlane & _
        "   planeStrike= " & MirrorStrike & "   " & MirrorPlane)

        ProjectionLongitudeForSymOpMirror(MirrorStrike, MirrorPlane)
        'xx, yy
        If MirrorPlane = 0 Then
            ' A plane value of 0 samples indices 1 to 361 and any other value samples 1 to 181, so
            ' the projection must have filled at least that many entries.
            LoopForMirror = 361
        Else
            LoopForMirror = 181
        End If

        For r = 1 To LoopForMirror
            xP = xx(r) * MillerSymOpScale
            yP = yy(r) * MillerSymOpScale
            ' Worked case: with MillerSymOpScale = 90, a trace point (0.5, 0) maps to (45, 0). A
            ' click at MDX = 46, MDY = 2 is then about 2.24 away and counts as on the mirror.
            Distance = Math.Sqrt((xP - MDX) ^ 2 + (yP - MDY) ^ 2)
            If Distance < 3 Then Return True
        Next r
        Return False

    End Function

    ''' <summary>
    ''' Applies the operator whose outline was clicked; the local xx/yy shadow the form-level arrays
    ''' and hold the click offsets. Most cases test the click against fixed hot spots, discs of
    ''' radius 10 (squared distance under 100), with yy matched to the RGx direction and xx to RGy.
    ''' Each disc that is hit sets RGx/RGy/RGz to its axis and adds rotated copies of set 1 to set 2
    ''' under the named generator. The tests are independent Ifs, so every disc hit adds its copies.
    ''' If no disc is hit, this method adds nothing to set 2 but still runs the F and redraw steps.
    ''' </summary>
    Private Sub SymOpsCheck(ByVal MDX As Double, ByVal MDY As Double, ByVal NoOfSymOp As Integer)
        Dim yy, xx As Double

        yy = MDY
        xx = MDX

        Debug.Print("================================ ")

        PrintPole("NoSymOp", NoSymOp, xYzSymOp)
        Debug.Print("================================ ")
        No1 = 0
        No2 = 0
        NoF = 0
        UaddSymOpTo1()      'SymOp --> 1

        ' NoSymOp is cleared only after UaddSymOpTo1 has run, not together with the other counters
        ' at the top.
        NoSymOp = 0

        Select Case SymOpIDs(NoOfSymOp).ID
            ' The inversion centre needs no hot spot: any click inside its outline adds set 1 and
            ' its inverted copy to set 2.
            Case SymOpID.逆射中心  '5
                Uadd1To2()        '1 --> 2
                '1I --> 2
                Uadd1To2I()

            Case SymOpID.三角形逆 '6
                ' -3 

                If (yy - 33) ^ 2 + (xx - 33) ^ 2 < 100 Then
                    ' This branch is reached by a click such as xx = 30, yy = 35, since 2² + (-3)²
                    ' = 13 < 100. The axis is then (1, 1, 1), applied with the inverted form
                    ' Uadd1To2RxyzI and G3.
                    RGx = 1 : RGy = 1 : RGz = 1
                    Uadd1To2RxyzI("G3")

                End If

                If (yy - 33) ^ 2 + (xx + 33) ^ 2 < 100 Then
                    RGx = 1 : RGy = -1 : RGz = 1
                    Uadd1To2RxyzI("G3")
                End If

                If (yy + 33) ^ 2 + (xx - 33) ^ 2 < 100 Then
                    RGx = -1 : RGy = 1 : RGz = 1
                    Uadd1To2RxyzI("G3")
                End If

                If (yy + 33) ^ 2 + (xx + 33) ^ 2 < 100 Then
                    RGx = -1 : RGy = -1 : RGz = 1
                    Uadd1To2RxyzI("G3")
                End If

                If (yy - 0) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = 0 : RGy = 0 : RGz = 1
                    Uadd1To2RxyzI("G3")
                End If

            ' These are the same five spots as the plain four-fold case, the centre and the points
            ' 90 out on each axis, but they go through the inverted form Uadd1To2RxyzI.
            Case SymOpID.四角形逆 '7
                If (yy - 0) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = 0 : RGy = 0 : RGz = 1
                    Uadd1To2RxyzI("G4")

                End If

                If (yy - 90) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = 1 : RGy = 0 : RGz = 0
                    Uadd1To2RxyzI("G4")
                End If

                If (yy - 0) ^ 2 + (xx - 90) ^ 2 < 100 Then
                    RGx = 0 : RGy = 1 : RGz = 0
                    Uadd1To2RxyzI("G4")
                End If

                If (yy + 90) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = -1 : RGy = 0 : RGz = 0
                    Uadd1To2RxyzI("G4")
                End If

                If (yy - 0) ^ 2 + (xx + 90) ^ 2 < 100 Then
                    RGx = 0 : RGy = -1 : RGz = 0
                    Uadd1To2RxyzI("G4")
                End If
            Case SymOpID.六角形逆 '8
                ' Only the centre spot exists here, so a click inside the outline but 10 or more
                ' units from its centre adds nothing.
                If (yy - 0) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = 0 : RGy = 0 : RGz = 1
                    Uadd1To2RxyzI("G6")

                End If

            ' Two-fold spots lie at the centre, 90 and 38 out along each axis, at (±63, ±63), and
            ' at eight points built from 90 * cosLorderel(30) and 90 * sinLorderel(30). The spots
            ' 38 out and the centre carry RGz = 1; all the others carry RGz = 0.
            Case SymOpID.二圓弧 ' 0 
                If (yy - 0) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = 0 : RGy = 0 : RGz = 1
                    Uadd1To2Rxyz("G2")
                End If

                If (yy - 90) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = 1 : RGy = 0 : RGz = 0
                    Uadd1To2Rxyz("G2")
                End If

                If (yy - 0) ^ 2 + (xx - 90) ^ 2 < 100 Then
                    RGx = 0 : RGy = 1 : RGz = 0
                    Uadd1To2Rxyz("G2")
                End If

                If (yy + 90) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = -1 : RGy = 0 : RGz = 0
                    Uadd1To2Rxyz("G2")
                End If

                If (yy - 0) ^ 2 + (xx + 90) ^ 2 < 100 Then
                    RGx = 0 : RGy = -1 : RGz = 0
                    Uadd1To2Rxyz("G2")
                End If

                If (yy - 63) ^ 2 + (xx - 63) ^ 2 < 100 Then
                    RGx = 1 : RGy = 1 : RGz = 0
                    Uadd1To2Rxyz("G2")
                End If

                If (yy - 63) ^ 2 + (xx + 63) ^ 2 < 100 Then
                    RGx = 1 : RGy = -1 : RGz = 0
                    Uadd1To2Rxyz("G2")
                End If

                If (yy + 63) ^ 2 + (xx - 63) ^ 2 < 100 Then
                    RGx = -1 : RGy = 1 : RGz = 0
                    Uadd1To2Rxyz("G2")
                End If

                If (yy + 63) ^ 2 + (xx + 63) ^ 2 < 100 Then
                    RGx = -1 : RGy = -1 : RGz = 0
                    Uadd1To2Rxyz("G2")
                End If

                If (yy - 38) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = 1 : RGy = 0 : RGz = 1
                    Uadd1To2Rxyz("G2")
                End If

                If (yy + 38) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = -1 : RGy = 0 : RGz = 1
                    Uadd1To2Rxyz("G2")
                End If

                If (yy - 0) ^ 2 + (xx - 38) ^ 2 < 100 Then
                    RGx = 0 : RGy = 1 : RGz = 1
                    Uadd1To2Rxyz("G2")
                End If

                If (yy - 0) ^ 2 + (xx + 38) ^ 2 < 100 Then
                    RGx = 0 : RGy = -1 : RGz = 1
                    Uadd1To2Rxyz("G2")
                End If

                Debug.Print(90 * cosLorderel(30) & "  asfas 30  " & 90 * sinLorderel(30) & " xx  " & yy & " yy  " & xx)


                ' Each sign combination of 90 * cosLorderel(30), 90 * sinLorderel(30) is paired with the
                ' same signed values as RGx, RGy.
                If (yy - 90 * cosLorderel(30)) ^ 2 + (xx - 90 * sinLorderel(30)) ^ 2 < 100 Then
                    RGx = (cosLorderel(30)) : RGy = (sinLorderel(30)) : RGz = 0
                    Uadd1To2Rxyz("G2")

                    Debug.Print(" kkkkkk 1 ")
                End If


                If (yy - 90 * cosLorderel(30)) ^ 2 + (xx + 90 * sinLorderel(30)) ^ 2 < 100 Then
                    RGx = (cosLorderel(30)) : RGy = (-sinLorderel(30)) : RGz = 0
                    Uadd1To2Rxyz("G2")

                    Debug.Print(" kkkkkk 2 ")
                End If


                If (yy + 90 * cosLorderel(30)) ^ 2 + (xx - 90 * sinLorderel(30)) ^ 2 < 100 Then
                    RGx = (-cosLorderel(30)) : RGy = (sinLorderel(30)) : RGz = 0
                    Uadd1To2Rxyz("G2")

                    Debug.Print(" kkkkkk 3 ")
                End If


                If (yy + 90 * cosLorderel(30)) ^ 2 + (xx + 90 * sinLorderel(30)) ^ 2 < 100 Then
                    RGx = (-cosLorderel(30)) : RGy = (-sinLorderel(30)) : RGz = 0
                    Uadd1To2Rxyz("G2")

                    Debug.Print(" kkkkkk 4 ")
                End If

                ' This second group of four swaps the roles of cosLorderel(30) and sinLorderel(30)
                ' in both the position test and the axis.
                If (yy - 90 * sinLorderel(30)) ^ 2 + (xx - 90 * cosLorderel(30)) ^ 2 < 100 Then
                    RGx = (sinLorderel(30)) : RGy = (cosLorderel(30)) : RGz = 0
                    Uadd1To2Rxyz("G2")
                End If

                If (yy - 90 * sinLorderel(30)) ^ 2 + (xx + 90 * cosLorderel(30)) ^ 2 < 100 Then
                    RGx = (sinLorderel(30)) : RGy = (-cosLorderel(30)) : RGz = 0
                    Uadd1To2Rxyz("G2")
                End If

                If (yy + 90 * sinLorderel(30)) ^ 2 + (xx - 90 * cosLorderel(30)) ^ 2 < 100 Then
                    RGx = (-sinLorderel(30)) : RGy = (cosLorderel(30)) : RGz = 0
                    Uadd1To2Rxyz("G2")
                End If

                If (yy + 90 * sinLorderel(30)) ^ 2 + (xx + 90 * cosLorderel(30)) ^ 2 < 100 Then
                    RGx = (-sinLorderel(30)) : RGy = (-cosLorderel(30)) : RGz = 0
                    Uadd1To2Rxyz("G2")
                End If

            Case SymOpID.三角形 ' 1
                ' mirror list (0, 90), (0, -90), (90, 0), (90, 180), (45, 45), (45, 135)
                ' (135, 135), (135, 45),(24, 66), (24, 114), (66, 159), (66, 201), (114, 156), (114, 204)
                Debug.Print("xx,yy " & yy & "  " & xx)


                ' These are the same five spots as the inverted three-fold case, but without
                ' inversion, through Uadd1To2Rxyz.
                If (yy - 33) ^ 2 + (xx - 33) ^ 2 < 100 Then
                    RGx = 1 : RGy = 1 : RGz = 1
                    Uadd1To2Rxyz("G3")
                End If

                If (yy - 33) ^ 2 + (xx + 33) ^ 2 < 100 Then
                    RGx = 1 : RGy = -1 : RGz = 1
                    Uadd1To2Rxyz("G3")
                End If

                If (yy + 33) ^ 2 + (xx - 33) ^ 2 < 100 Then
                    RGx = -1 : RGy = 1 : RGz = 1
                    Uadd1To2Rxyz("G3")
                End If

                If (yy + 33) ^ 2 + (xx + 33) ^ 2 < 100 Then
                    RGx = -1 : RGy = -1 : RGz = 1
                    Uadd1To2Rxyz("G3")
                End If

                If (yy - 0) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = 0 : RGy = 0 : RGz = 1
                    Uadd1To2Rxyz("G3")
                End If

            Case SymOpID.四角形 ' 2
                ' always call Gn
                If (yy - 0) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = 0 : RGy = 0 : RGz = 1
                    Uadd1To2Rxyz("G4")

                End If

                If (yy - 90) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = 1 : RGy = 0 : RGz = 0
                    Uadd1To2Rxyz("G4")
                End If

                If (yy - 0) ^ 2 + (xx - 90) ^ 2 < 100 Then
                    RGx = 0 : RGy = 1 : RGz = 0
                    Uadd1To2Rxyz("G4")
                End If

                If (yy + 90) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    RGx = -1 : RGy = 0 : RGz = 0
                    Uadd1To2Rxyz("G4")
                End If

                If (yy - 0) ^ 2 + (xx + 90) ^ 2 < 100 Then
                    RGx = 0 : RGy = -1 : RGz = 0
                    Uadd1To2Rxyz("G4")
                End If

            Case SymOpID.六角形 ' 3
                ' always call Gn
                If (yy - 0) ^ 2 + (xx - 0) ^ 2 < 100 Then
                    ' As in the inverted six-fold case, only a click within 10 units of the centre
                    ' adds anything.
                    RGx = 0 : RGy = 0 : RGz = 1
                    Uadd1To2Rxyz("G6")

                End If

        End Select

        ' This tail is shared by every case: set 2 is merged into F without overlaps, copied back
        ' to SymOp and redrawn with PlotFlag = 2.
        PrintPole("No2", No2, xYz2)
        Uadd2ToFWithDelete() '2 --> F , delete overlap
        PrintPole("NoF", NoF, xYzF)
        UaddFToSymOp()  'F --> SymOp

        PlotFlag = 2
        DrawMillerSymOp()

    End Sub
    ''' <summary>
    ''' Debug dump of entries 1 to No of a pole array, reading the three components from xYzw(i, 1,
    ''' 1..3). No = 0 prints nothing, and index 0 is never shown.
    ''' </summary>
    Private Sub PrintPole(ByVal s As String, ByVal No As Integer, ByVal xYzw(,,) As Single)
        Dim i As Integer
        For i = 1 To No
            Debug.Print(s & "  " & i & "  xyz=  " & xYzw(i, 1, 1) _
            & "  " & xYzw(i, 1, 2) & "  " & xYzw(i, 1, 3))
        Next i
    End Sub
#Region " 7. control range  GBOneStep_MouseDown "

    ''' <summary>
    ''' MovePoint is the current cursor position converted into the client coordinates of whichever
    ''' of the fifteen listed controls raised the event; each sender has its own branch. It uses
    ''' MousePosition rather than e.X/e.Y. Other buttons return at once and leave the previous
    ''' MovePoint in place. A press on MillerSymOp also runs MillerSymOp_MouseDown.
    ''' </summary>
    Private Sub GBOneStep_MouseDown(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles GBAxisRotation.MouseDown, GBOneStep.MouseDown, GBGeneralPosition.MouseDown _
    , GB晶體結構.MouseDown, GBMotifType.MouseDown, GBAxisAbc.MouseDown _
    , GBStructurePlot.MouseDown, StereoPG.MouseDown, StereoMiller.MouseDown _
    , StereoPolyhedron.MouseDown, NetPlotMake.MouseDown, GroupTest.MouseDown _
    , SmallFig.MouseDown, SmallFigF.MouseDown, MillerSymOp.MouseDown

        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        If sender.Equals(SmallFigF) Then
            MovePoint = SmallFigF.PointToClient(MousePosition)

        End If
        If sender.Equals(SmallFig) Then
            MovePoint = SmallFig.PointToClient(MousePosition)

        End If

        If sender.Equals(GBOneStep) Then
            MovePoint = GBOneStep.PointToClient(MousePosition)
        End If

        If sender.Equals(GBAxisRotation) Then
            MovePoint = GBAxisRotation.PointToClient(MousePosition)
        End If
        If sender.Equals(GBStructurePlot) Then
            MovePoint = GBStructurePlot.PointToClient(MousePosition)
        End If
        If sender.Equals(GBAxisAbc) Then
            MovePoint = GBAxisAbc.PointToClient(MousePosition)
        End If
        If sender.Equals(GB晶體結構) Then
            MovePoint = GB晶體結構.PointToClient(MousePosition)
        End If
        If sender.Equals(GBGeneralPosition) Then
            MovePoint = GBGeneralPosition.PointToClient(MousePosition)
        End If
        If sender.Equals(GBMotifType) Then
            MovePoint = GBMotifType.PointToClient(MousePosition)
        End If
        If sender.Equals(StereoPolyhedron) Then
            MovePoint = StereoPolyhedron.PointToClient(MousePosition)
        End If
        If sender.Equals(StereoPG) Then
            MovePoint = StereoPG.PointToClient(MousePosition)
        End If
        If sender.Equals(MillerSymOp) Then
            MovePoint = MillerSymOp.PointToClient(MousePosition)
        End If

        If sender.Equals(StereoMiller) Then
            MovePoint = StereoMiller.PointToClient(MousePosition)
        End If
        If sender.Equals(NetPlotMake) Then
            MovePoint = NetPlotMake.PointToClient(MousePosition)
        End If
        If sender.Equals(GroupTest) Then
            MovePoint = GroupTest.PointToClient(MousePosition)
        End If

    End Sub

#End Region
End Class
