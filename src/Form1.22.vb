' Builds the a, b, c axis vectors for the chosen lattice type, regenerates the lattice model
' according to the point/line/plane/solid mode, and handles six buttons that extend that model
' along a signed axis. It also responds to a point-group list selection by generating symmetric
' planes and drawing a stereographic pole plot of the symmetry operators into a double buffer. The
' methods share form-level state rather than parameters: lattice type and lengths (BLselect, r3,
' RRR3), counters (NoF, No1 to No3, NoBLp, NoBLline), and the flags IchoiceSu, MillerSelect,
' SymOpDataStoreYN and SymOpTotal. A list selection sets PGselect first, then MakePG runs for one
' or two IchoiceSu values, and the stereo views are redrawn last.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Graphics target passed to AllocateBuffer with the MillerSymOp control and myBufferSymOp when
    ''' DrawMillerSymOp sets up its buffer.
    ''' </summary>
    Private myTargetSymOp As Graphics

    ''' <summary>
    ''' Each axis gets length r3(i) plus ReNew and a direction that depends on BLselect, and its
    ''' unit vector is stored in the matching *n fields.
    ''' </summary>
    Private Sub MakeAxisABC()
        'MAKE基本向量a,b,c
        Dim Wn, W1, W2 As Single
        ' Declared as Object, but Option Strict Off lets it take part in Single arithmetic, so
        ' r3(1)=2 gives Ra1=2.7.
        Dim ReNew As Object = 0.7
        Dim JJw As Integer
        ' For orthorhombic, cubic and tetragonal types the axes lie along x, y and z, so the
        ' direction selection below is skipped.
        Select Case BLselect
            Case "斜方晶", "立方晶", "正方晶"
                JJw = 1
            Case Else
                JJw = 0
        End Select
        If JJw <> 0 Then
            Ra1 = r3(1) + ReNew
            Ra2 = 0
            Ra3 = 0
            Rb1 = 0
            Rb2 = r3(2) + ReNew
            Rb3 = 0
            Rc1 = 0
            Rc2 = 0
            Rc3 = r3(3) + ReNew
            GoTo a1
        End If
        Select Case BLselect
            Case "單斜晶"
                ' If the flag equals "c", a is tilted in the xy plane from RRR3 row 1; otherwise c
                ' is tilted from row 3, a is placed on y and b on z.
                If 單斜晶系bc = "c" Then
                    ' W1 is the xy length of RRR3 row 1, so the quotients form a unit direction:
                    ' components 3 and 4 give W1=5, so Ra1=0.6*(r3(1)+0.7).
                    W1 = Sqrt(RRR3(1, 1) * RRR3(1, 1) + RRR3(1, 2) * RRR3(1, 2))
                    Ra1 = (RRR3(1, 1) / W1) * (r3(1) + ReNew)
                    Ra2 = (RRR3(1, 2) / W1) * (r3(1) + ReNew)
                    Ra3 = 0
                    Rb1 = 0
                    Rb2 = r3(2) + ReNew
                    Rb3 = 0
                    Rc1 = 0
                    Rc2 = 0
                    Rc3 = r3(3) + ReNew
                Else
                    W1 = Sqrt(RRR3(3, 1) * RRR3(3, 1) + RRR3(3, 2) * RRR3(3, 2))
                    Rc1 = (RRR3(3, 1) / W1) * (r3(3) + ReNew)
                    Rc2 = (RRR3(3, 2) / W1) * (r3(3) + ReNew)
                    Rc3 = 0
                    Rb1 = 0
                    Rb2 = 0
                    Rb3 = r3(2) + ReNew
                    Ra1 = 0
                    Ra2 = r3(1) + ReNew
                    Ra3 = 0
                End If
            ' The a and b directions use only the x and y parts of their RRR3 rows, while c uses
            ' all three components of row 3.
            Case "三斜晶"
                W1 = Sqrt(RRR3(1, 1) * RRR3(1, 1) + RRR3(1, 2) * RRR3(1, 2))
                Ra1 = (RRR3(1, 1) / W1) * (r3(1) + ReNew)
                Ra2 = (RRR3(1, 2) / W1) * (r3(1) + ReNew)
                Rb3 = 0

                W1 = Sqrt(RRR3(2, 1) * RRR3(2, 1) + RRR3(2, 2) * RRR3(2, 2))
                Rb1 = (RRR3(2, 1) / W1) * (r3(2) + ReNew)
                Rb2 = (RRR3(2, 2) / W1) * (r3(2) + ReNew)
                Rb3 = 0

                W2 = Sqrt(RRR3(3, 1) * RRR3(3, 1) + RRR3(3, 2) * RRR3(3, 2) + RRR3(3, 3) * RRR3(3, 3))
                Rc1 = (RRR3(3, 1) / W2) * (r3(3) + ReNew)
                Rc2 = (RRR3(3, 2) / W2) * (r3(3) + ReNew)
                Rc3 = (RRR3(3, 3) / W2) * (r3(3) + ReNew)

            Case "六方晶", "菱形晶"
                ' a points 30° below the x axis as (0.866, -0.5), and b lies on y, so the two axes
                ' are 120° apart.
                Ra1 = (Cos(30 * Deg2pi)) * (r3(1) + ReNew)
                Ra2 = (-Sin(30 * Deg2pi)) * (r3(1) + ReNew)
                Ra3 = 0
                Rb1 = 0
                Rb2 = r3(2) + ReNew
                Rb3 = 0
                Rc1 = 0
                Rc2 = 0
                Rc3 = r3(3) + ReNew
            ' Two-dimensional square and rectangle cells use the same axis-aligned layout as the
            ' orthogonal lattices.
            Case "正方形", "長方形"
                Ra1 = r3(1) + ReNew
                Ra2 = 0
                Ra3 = 0
                Rb1 = 0
                Rb2 = r3(2) + ReNew
                Rb3 = 0
                Rc1 = 0
                Rc2 = 0
                Rc3 = r3(3) + ReNew
            ' Only a is tilted, using RRR3 row 1, and b stays on y.
            Case "平行四邊形"
                W1 = Sqrt(RRR3(1, 1) * RRR3(1, 1) + RRR3(1, 2) * RRR3(1, 2))
                Ra1 = (RRR3(1, 1) / W1) * (r3(1) + ReNew)
                Ra2 = (RRR3(1, 2) / W1) * (r3(1) + ReNew)
                Rb3 = 0

                Rb1 = 0
                Rb2 = r3(2) + ReNew
                Rb3 = 0
                Rc1 = 0
                Rc2 = 0
                Rc3 = r3(3) + ReNew
            ' Uses the hexagonal layout, but b takes its length from r3(1), so a and b come out
            ' equal in length.
            Case "六邊形"
                Ra1 = (Cos(30 * Deg2pi)) * (r3(1) + ReNew)
                Ra2 = (-Sin(30 * Deg2pi)) * (r3(1) + ReNew)
                Ra3 = 0
                Rb1 = 0
                Rb2 = r3(1) + ReNew
                Rb3 = 0
                Rc1 = 0
                Rc2 = 0
                Rc3 = r3(3) + ReNew
        End Select
' Divides each vector by its own length, so Ra=(2.7,0,0) gives Ra1n=1 and Ra2n=Ra3n=0.
a1:
        Wn = Sqrt(Ra1 ^ 2 + Ra2 ^ 2 + Ra3 ^ 2)
        Ra1n = Ra1 / Wn
        Ra2n = Ra2 / Wn
        Ra3n = Ra3 / Wn

        Wn = Sqrt(Rb1 ^ 2 + Rb2 ^ 2 + Rb3 ^ 2)
        Rb1n = Rb1 / Wn
        Rb2n = Rb2 / Wn
        Rb3n = Rb3 / Wn

        Wn = Sqrt(Rc1 ^ 2 + Rc2 ^ 2 + Rc3 ^ 2)
        Rc1n = Rc1 / Wn
        Rc2n = Rc2 / Wn
        Rc3n = Rc3 / Wn
    End Sub
    ''' <summary>
    ''' Resets the counters, seeds one ball through comUadd1TR and Uadd1ToBLp, and grows it
    ''' according to 點線面體: 0 extends along all three axes and builds surfaces, 1 copies only the
    ''' points, and 2 extends along a and b only. AllPlot then redraws.
    ''' </summary>
    Private Sub MAKE晶系()
        '/BL1
        No1 = 0
        No2 = 0
        No3 = 0
        NoF = 0
        NoFBL = 0
        NoBLp = 0
        NoBLline = 0
        comUadd1TR("Ball", 0.1, 0, 0, 0, 0, 0, 8, 2, 0, 0, "", "", "")
        Uadd1ToBLp()
        Select Case 點線面體
            Case 0  '畫體
                'BLP自動產生 
                D3ChangeCoordinateAddPointAndLine(1)
                D3ChangeCoordinateAddPointAndLine(2)
                D3ChangeCoordinateAddPointAndLine(3)
                Call ADDBLPIFC()
                Call UaddxToF(NoBLp, AttriBLp, xYzBLp)
                Call UaddxToF(NoBLline, AttriBLline, xYzBLline)
                Call MakeSur4()
                'BL做面!
            Case 1  '畫點
                Call UaddxToF(NoBLp, AttriBLp, xYzBLp)
            Case 2  '畫面
                D3ChangeCoordinateAddPointAndLine(1)
                D3ChangeCoordinateAddPointAndLine(2)
                ' BLPIFC is switched to "C2" just for the ADDBLPIFC call in plane mode and then
                ' set back to "C", so other callers still see "C".
                If BLPIFC = "C" Then
                    BLPIFC = "C2"
                    Call ADDBLPIFC()
                    BLPIFC = "C"
                End If
                Call UaddxToF(NoBLp, AttriBLp, xYzBLp)
                Call UaddxToF(NoBLline, AttriBLline, xYzBLline)
        End Select

        Call AllPlot()
    End Sub
    ''' <summary>
    ''' A single handler serves all six buttons and maps the sender to index 0 through 5.
    ''' </summary>
    Private Sub cmdAddR0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddR0.Click, cmdAddR1.Click, cmdAddR2.Click, cmdAddR3.Click, cmdAddR4.Click, cmdAddR5.Click
        If sender.Equals(cmdAddR0) Then cmdAddR_Click(0)
        If sender.Equals(cmdAddR1) Then cmdAddR_Click(1)
        If sender.Equals(cmdAddR2) Then cmdAddR_Click(2)
        If sender.Equals(cmdAddR3) Then cmdAddR_Click(3)
        If sender.Equals(cmdAddR4) Then cmdAddR_Click(4)
        If sender.Equals(cmdAddR5) Then cmdAddR_Click(5)
    End Sub
    ''' <summary>
    ''' Even indices give +1, +2, +3 and odd indices give -1, -2, -3; index 3 gives -2. An index
    ''' outside 0 to 5 leaves i at 0, and 0 is passed on.
    ''' </summary>
    Public Sub cmdAddR_Click(ByVal Index As Integer)
        Dim i As Integer
        Select Case Index
            Case 0
                i = 1
            Case 1
                i = -1
            Case 2
                i = 2
            Case 3
                i = -2
            Case 4
                i = 3
            Case 5
                i = -3
        End Select
        D3ChangeCoordinateAddPointAndLine(i)

        ' The grown points and lines are copied into F again before redrawing, so the plot shows
        ' the extension.
        Call UaddxToF(NoBLp, AttriBLp, xYzBLp)
        Call UaddxToF(NoBLline, AttriBLline, xYzBLline)
        Call AllPlot()
    End Sub
    ''' <summary>
    ''' Only the first selected item is used, and the method returns before anything else happens if
    ''' nothing is selected.
    ''' </summary>
    Private Sub List點群Su()
        Dim II As Integer
        Dim Found As Boolean = False
        MillerSelect = "None"
        For II = 0 To List點群.Items.Count - 1
            If List點群.GetSelected(II) Then
                If 空間點平面群 = 1 Then
                    ' The first six characters are trimmed, so an item "432   xyz" yields "432";
                    ' late binding converts SelectedItem to a string.
                    PGselect = Trim(Mid(List點群.SelectedItem, 1, 6))
                End If
                If 空間點平面群 = 3 Then
                    PGselect = Trim(Mid(List點群.SelectedItem, 1, 6))
                End If

                Found = True
                Exit For
            End If
        Next
        If Not Found Then Exit Sub

        PGselectDetail = PGselect
        If 空間點平面群 = 1 Then
            Call List230()
            Call ListMiller()
        End If
        If 空間點平面群 = 3 Then
            Call list17()
            List米勒指數.Items.Clear()
        End If
        ' PGselectDetail has already been copied, so it keeps the earlier PGselect after this swap
        ' into SGselect.
        If 空間點平面群 = 2 Then
            SGselect = PGselect
            PGselect = "點群"
            List空間群.Items.Clear()
        End If
        MillerSelect = "None"
        YN單步操作 = 0
        OneStepSu.Text = ""
        OneStepSu.Enabled = False
        YN晶體結構 = 0
        ' Case 1 must run before case 2 because both share the face counters and MakePG resets
        ' them on each call.
        If 空間點平面群 = 1 Then
            IchoiceSu = 1
            MakePG()
            IchoiceSu = 2
            MakePG()

        End If
        If 空間點平面群 = 3 Then
            IchoiceSu = 4
            MakePG()
        End If
        Call DrawStereoMI()
        Call DrawMillerSymOp()
        Call DrawStereoPolyhedron()

    End Sub
    ''' <summary>
    ''' YNPlotStereoPG is true only while the selection is processed, and afterwards the stored
    ''' symmetry-operator data is invalidated by setting SymOpTotal to -1.
    ''' </summary>
    Private Sub List點群_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles List點群.SelectedIndexChanged
        YNPlotStereoPG = True
        Call List點群Su()
        Call NetPlotClear()
        YNPlotStereoPG = False
        SymOpDataStoreYN = False
        SymOpTotal = -1
    End Sub
    Private Sub MakePG()
        NoF = 0
        No1 = 0
        No2 = 0
        No3 = 0
        Select Case IchoiceSu
            Case 1                  ''''連接點群集合對稱的平面
                Call SetMillerIndexhkl2XYZ()
                NoSymOp = 0
                Call Uadd1ToSymOp()
                ' Plane generation runs only when the Miller direction is nonzero, so an index of
                ' (000) produces nothing.
                If facex <> 0 Or faceY <> 0 Or faceZ <> 0 Then
                    Call PGSelectNow(1)
                    Call UaddFToFs()
                    Call Fs2NormXYZ()
                    Call DrawStereoMI()
                    SymOpTotal = -1
                    ' Storage of symmetry-operator data is switched on only for this one draw
                    ' call, and only when ProjectionCheck5 is ticked.
                    If ProjectionCheck5.Checked = True Then SymOpDataStoreYN = True
                    Call DrawMillerSymOp()
                    SymOpDataStoreYN = False
                    If MillerSelect <> "None" Then Call MakePlaneBoundary()
                    Call StorePlane()
                Else
                End If
            Case 2                      ''''PG固定不對稱的平面
                ' Cases 2 and 4 seed one face the same way, except that the fifth comUadd1TR
                ' argument is 0.4 here and 0 in case 4. Case 4 then applies the 2D point-group
                ' routine.
                Call comUadd1TR("面", 0.1, 1, 0.2, 0.4, 0, 0, 9, 5, 0, 0, "", "", "")
                Call PGSelectNow(2)
                Call UaddFToFs()
                If ProjectionCheck0.Checked = True Then Call DrawStereoPG()
            Case 4                      '''2D point的window會對稱整個ｘｙ平面
                Call comUadd1TR("面", 0.1, 1, 0.2, 0, 0, 0, 9, 5, 0, 0, "", "", "")
                Call PGSelectNow2D()
                Call UaddFToFs()
                If ProjectionCheck0.Checked = True Then Call DrawStereoPG()
            Case 3 '''''''''''''''''''''''''''''''BL畫簡單型布里淵區
                Call selectionSu()
                ' In single-step mode only one face is built, and NoF is forced to 1 before it is
                ' copied to Fp.
                If YN單步操作 = 0 Then

                    Call PGSelectNow(3)
                    Call UaddFToFp()
                    ' Extra points are added only when more than one face was produced.
                    If NoFBL > 1 Then Call UaddFpToFpAddPoint()

                    Call AllPlot()
                Else
                    Call Uadd1To2Rxyz("z1")
                    Call Uadd2ToFWithDelete()
                    NoF = 1
                    Call UaddFToFp()
                    Call AllPlot()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Returns at once unless ProjectionCheck5 is ticked; otherwise it redraws the whole buffer on
    ''' an opaque white background.
    ''' </summary>
    Private Sub DrawMillerSymOp()
        '在PLANEBOUNDARY完成後才呼叫
        Dim II As Integer
        Dim NameForm As String
        Dim Mat As New Drawing2D.Matrix(1, 0, 0, 1, 0, 0)

        If ProjectionCheck5.Checked = False Then Exit Sub

        currentContextSymOp = Drawing.BufferedGraphicsManager.Current

        AllocateBuffer(currentContextSymOp, MillerSymOp, myBufferSymOp, myTargetSymOp)
        myBufferSymOp.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        myBufferSymOp.Graphics.TextRenderingHint = TextRenderingHint.SystemDefault
        myBufferSymOp.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))

        Call PlotMillerSymOpLine()

        NameForm = "Plane Poles (Symmetry Operator)"

        If MillerSelect <> "None" Then
            If PGselectDetail <> "" Then
                NameForm = "Plane Poles  " + "PG:" + PGselectDetail + "  MI:(" + MillerSelect + ")"
            Else
                NameForm = "Plane Poles (Symmetry Operator)"
            End If
            ' II stops at the first "[" or, if there is none, ends at Len+1. For "abc [xyz]",
            ' II=5, so CNameOfForm becomes "xyz" with the final character dropped.
            For II = 1 To Len(NameOfForm(NoOfForm))
                If Mid(NameOfForm(NoOfForm), II, 1) = "[" Then Exit For
            Next

            ENameOfForm = "Symmetry Operator"
            CNameOfForm = Trim(Mid(NameOfForm(NoOfForm), II + 1, Len(NameOfForm(NoOfForm)) - (II) - 1))
            PlotStringScaleSymOp("arial", ENameOfForm, 11, 2, 12, 1, 255, 0, 0, 0)
            PlotFlag = 2
            If MillerSelect <> "None" Then Call DrawSymmetryOperator3D()
            For II = 1 To NoSymOp
                ' Poles with z at or above -0.0001 get style 12 and the rest get 13, so points on
                ' the equator count as upper ones.
                AttriSymOp(II, 3) = 13
                If xYzSymOp(II, 1, 3) >= -0.0001 Then AttriSymOp(II, 3) = 12
                If AttriSymOp(II, 0) = 3 Then         '第四軸旋轉點不畫
                Else
                    Call PlotMiller(0, xYzSymOp(II, 1, 1), xYzSymOp(II, 1, 2), xYzSymOp(II, 1, 3), AttriSymOp(II, 3), II)
                End If

            Next
        Else

        End If
        Call PlotStringScaleSymOp("Consolas", NameForm, 12, 2, 2, 1, 255, 0, 0, 0)

        ' The buffer is rendered to its allocation target and again to a fresh control Graphics,
        ' which is released by Using. Update then repaints the control at once.
        myBufferSymOp.Render()
        Using symOpGraphics As Graphics = MillerSymOp.CreateGraphics
            myBufferSymOp.Render(symOpGraphics)
        End Using
        MillerSymOp.Update()
    End Sub


End Class
