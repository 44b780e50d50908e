' Draws the Miller-index stereographic projection off-screen and then shows it on the StereoMiller
' control. It also picks a sample face direction for the chosen point group and Miller form.
' DrawStereoMI clears myBufferMI and draws the Miller lines, the form name split at "[", the
' symmetry elements and each pole, then renders the buffer. SetMillerIndexhkl2XYZ picks
' facex/faceY/faceZ from PGselect, or from BLselect for the remaining groups, and passes them to
' comUadd1TR. StorePlane shifts face and normal data down a two-level history, and its two steps
' must run in the order written.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Crystal結晶.SuOpenGL
Imports System.Xml.Serialization
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Target Graphics passed to AllocateBuffer together with myBufferMI, so the Miller buffer is
    ''' bound to it.
    ''' </summary>
    Private myTargetMI As Graphics

    Private Sub DrawStereoMI()
        Dim vt1 As Matrix
        Dim FoC2 As String
        Dim k1 As Integer
        Dim k12 As Integer
        vt1 = New Matrix(1.0F, 0.0F, 0.0F, 1.0F, 0.0F, 0.0F)

        ' With the projection box unchecked nothing is redrawn, so the control keeps its last
        ' image.
        If Me.ProjectionCheck1.Checked = False Then
            Exit Sub
        End If
        currentContextMI = BufferedGraphicsManager.Current
        AllocateBuffer(currentContextMI, StereoMiller, myBufferMI, myTargetMI)
        myBufferMI.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        ' Set up the TextRenderingHint property. 
        myBufferMI.Graphics.TextRenderingHint =
         System.Drawing.Text.TextRenderingHint.SystemDefault

        ' Opaque white fill erases the previous frame before anything is plotted.
        myBufferMI.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))
        FoC2 = "Plane Poles (MillerIndex)"
        PlotStereoMillerLine()
        ' With MillerSelect "None" only the Miller lines and the default title are drawn; names,
        ' symmetry and poles are skipped.
        If MillerSelect <> "None" Then
            If PGselectDetail <> "" Then
                FoC2 = "Plane Poles  PG:" + PGselectDetail + "  MI:(" + MillerSelect + ")"
            Else
                FoC2 = "Plane Poles (MillerIndex)"
            End If
            ' k1 stops at the first "[", e.g. "Cube [立方體]" gives k1 = 6, so the English part is
            ' "Cube" and the Chinese part is Mid$(7, 10-6-1 = 3) = "立方體", dropping the closing
            ' bracket.
            For k1 = 1 To Len(NameOfForm(NoOfForm))
                If Mid$(NameOfForm(NoOfForm), k1, 1) = "[" Then Exit For
            Next

            ENameOfForm = Trim(Mid$(NameOfForm(NoOfForm), 1, k1 - 1))
            CNameOfForm = Trim(Mid$(NameOfForm(NoOfForm), k1 + 1,
                Len(NameOfForm(NoOfForm)) - k1 - 1))
            ' The Chinese name goes near the bottom edge (Height - 13) and the English name just
            ' under the title at y = 12.
            PlotStringScaleMI("新細明體", CNameOfForm, 12, 2.0F, StereoMiller.Height - 13, 1.0F, 255, 0, 0, 0)
            PlotStringScaleMI("arial", ENameOfForm, 11, 2.0F, 12.0F, 1.0F, 255, 0, 0, 0)
            PlotFlag = 1

            If MillerSelect <> "None" Then
                DrawSymmetryOperator3D()
            End If

            ' Each pole is marked 12 when its z is at least -0.0001 and 13 otherwise, so poles on
            ' the equator count as the upper set; poles whose attribute 0 equals 3 are not
            ' plotted.
            For k12 = 1 To NoFS
                AttriFS(k12, 3) = 13
                If xYzFS(k12, 1, 3) >= -0.0001 Then AttriFS(k12, 3) = 12
                If AttriFS(k12, 0) = 3 Then
                Else
                    PlotMiller(0, xYzFS(k12, 1, 1), xYzFS(k12, 1, 2), xYzFS(k12, 1, 3), AttriFS(k12, 3), k12)
                End If
            Next
        End If

        PlotStringScaleMI("Consolas",
                                FoC2, 12, 2.0F, 2.0F, 1.0F, 255, 0, 0, 0)

        ' The first Render draws to the buffer's own target; the second copies the buffer straight
        ' onto a fresh Graphics of StereoMiller.
        myBufferMI.Render()
        Using gMI As Graphics = StereoMiller.CreateGraphics()
            myBufferMI.Render(gMI)
        End Using
        StereoMiller.Update()

    End Sub

    Private Sub 面六方三方晶系()
        Dim s1 As Single, c1 As Single

        ' s1 = -0.5 and c1 ≈ 0.866 give the Cartesian direction of the second hexagonal axis, 120°
        ' from x, so an index (h,k) maps to x = h + k·s1, y = k·c1; "hkl" gives (4 - 1.5, 2.598,
        ' 2).
        s1 = -CSng(Sin(30 * Deg2pi)) : c1 = CSng(Cos(30 * Deg2pi))
        Select Case MillerSelect
            Case "hkl"
                facex = 4 + 3 * s1 : faceY = 3 * c1 : faceZ = 2
            Case "HHl"
                facex = 2 + 2 * s1 : faceY = 2 * c1 : faceZ = 1
            Case "hhL"
                facex = 1 + s1 : faceY = c1 : faceZ = 2
            Case "0kl"
                facex = 2 * s1 : faceY = 2 * c1 : faceZ = 1
            Case "hk0"
                facex = 3 + s1 : faceY = c1 : faceZ = 0
            Case "h0l"
                facex = 2 : faceY = 0 : faceZ = 1
            Case "111"
                facex = 1 + s1 : faceY = c1 : faceZ = 1
            Case "110"
                facex = 1 + s1 : faceY = c1 : faceZ = 0
            Case "100"
                facex = 1 : faceY = 0 : faceZ = 0
            Case "010"
                facex = s1 : faceY = c1 : faceZ = 0
            Case "001"
                facex = 0 : faceY = 0 : faceZ = 1

        End Select
        ' Every hexagonal case ends with z stretched by 1.2, so "hkl" becomes (2.5, 2.598, 2.4).
        faceZ *= 1.2
    End Sub

    ''' <summary>
    ''' Same table as the cubic one, but faceZ is then scaled by 1.2, e.g. "first" gives (1, 0.2,
    ''' 0.48).
    ''' </summary>
    Private Sub 面正方晶系()
        Select Case MillerSelect
            Case "hkl"
                facex = 4 : faceY = 3 : faceZ = 2
            Case "HHl"
                facex = 2 : faceY = 2 : faceZ = 1
            Case "hhL"
                facex = 1 : faceY = 1 : faceZ = 2
            Case "0kl"
                facex = 0 : faceY = 2 : faceZ = 1
            Case "hk0"
                facex = 2 : faceY = 1 : faceZ = 0
            Case "h0l"
                facex = 2 : faceY = 0 : faceZ = 1
            Case "111"
                facex = 1 : faceY = 1 : faceZ = 1
            Case "110"
                facex = 1 : faceY = 1 : faceZ = 0
            Case "100"
                facex = 1 : faceY = 0 : faceZ = 0
            Case "010"
                facex = 0 : faceY = 1 : faceZ = 0
            Case "001"
                facex = 0 : faceY = 0 : faceZ = 1
            Case "first"
                facex = 1 : faceY = 0.2 : faceZ = 0.4
        End Select
        facex = facex
        faceY = faceY
        faceZ *= 1.2

    End Sub

    ''' <summary>
    ''' Unlike the tetragonal version no axis is scaled, so "hkl" stays (4, 3, 2).
    ''' </summary>
    Private Sub 面立方晶系()
        Select Case MillerSelect
            Case "hkl"
                facex = 4 : faceY = 3 : faceZ = 2
            Case "HHl"
                facex = 2 : faceY = 2 : faceZ = 1
            Case "hhL"
                facex = 1 : faceY = 1 : faceZ = 2
            Case "0kl"
                facex = 0 : faceY = 2 : faceZ = 1
            Case "hk0"
                facex = 2 : faceY = 1 : faceZ = 0
            Case "h0l"
                facex = 2 : faceY = 0 : faceZ = 1
            Case "111"
                facex = 1 : faceY = 1 : faceZ = 1
            Case "110"
                facex = 1 : faceY = 1 : faceZ = 0
            Case "100"
                facex = 1 : faceY = 0 : faceZ = 0
            Case "010"
                facex = 0 : faceY = 1 : faceZ = 0
            Case "001"
                facex = 0 : faceY = 0 : faceZ = 1
            Case "first"
                facex = 1 : faceY = 0.2 : faceZ = 0.4
        End Select
    End Sub

    ''' <summary>
    ''' The components are zeroed first, so a Miller form not listed for the group, or a lattice
    ''' other than 正方晶 or 立方晶 in Case Else, sends (0, 0, 0) to comUadd1TR.
    ''' </summary>
    Private Sub SetMillerIndexhkl2XYZ()
        Dim KKf, kay As Single
        facex = 0
        faceY = 0
        faceZ = 0
        Select Case PGselect
            Case "6", "6*", "6/m", "622", "6m", "6*22*", "622/m"
                Call 面六方三方晶系()
            Case "3", "3*", "322", "3m", "3*22*"
                Call 面六方三方晶系()

            Case "2", "1m", "2/m"
                Select Case MillerSelect
                    Case "hkl"
                        facex = 4 : faceY = 3 : faceZ = 2
                    Case "hk0"
                        facex = 2 : faceY = 1 : faceZ = 0
                    Case "h0l"
                        facex = 2 : faceY = 0 : faceZ = 1
                    Case "001"
                        facex = 0 : faceY = 0 : faceZ = 1
                    Case "010"
                        facex = 0 : faceY = 1 : faceZ = 0
                End Select
                ' For these groups y is stretched by 1.1 and z by 1.2, e.g. "hkl" gives (4, 3.3,
                ' 2.4).
                facex = facex : faceY = faceY * 1.1 : faceZ = faceZ * 1.2
            ' Groups "1" and "1*" ignore MillerSelect and always give (4, 3.3, 2.4).
            Case "1", "1*"
                facex = 4 : faceY = 3 : faceZ = 2
                facex = facex : faceY = faceY * 1.1 : faceZ = faceZ * 1.2
            Case "2m", "222", "222/m"
                Select Case MillerSelect
                    Case "hkl"
                        facex = 4 : faceY = 3 : faceZ = 2
                    Case "hk0"
                        facex = 2 : faceY = 1 : faceZ = 0
                    Case "h0l"
                        facex = 2 : faceY = 0 : faceZ = 1
                    Case "0kl"
                        facex = 0 : faceY = 2 : faceZ = 1
                    Case "010"
                        facex = 0 : faceY = 1 : faceZ = 0
                    Case "100"
                        facex = 1 : faceY = 0 : faceZ = 0
                    Case "001"
                        facex = 0 : faceY = 0 : faceZ = 1
                End Select
                facex = facex : faceY = faceY * 1.1 : faceZ = faceZ * 1.2
            Case Else
                If BLselect = "正方晶" Then Call 面正方晶系()
                If BLselect = "立方晶" Then Call 面立方晶系()

        End Select
        Debug.Print(BLselect + "    uuui" + CStr(facex) + " " + CStr(faceY) + " " + CStr(faceZ))
        ' kay and KKf are never assigned here, so they are passed as 0.
        Call comUadd1TR("面", 0.1, facex, faceY, faceZ, kay, 0, 9, 5, 0, KKf, "", "", "")
    End Sub

    ''' <summary>
    ''' Level 1 is copied into level 2 before the current faces overwrite level 1, so reversing the
    ''' two blocks would lose the older level.
    ''' </summary>
    Private Sub StorePlane()
        Dim ii As Integer, jj As Integer
        Dim Ik As Integer

        ' Level 2 is only replaced when level 1 holds faces; otherwise it keeps its older
        ' contents.
        If NoOfface1 <> 0 Then
            NoOfface2b = NoOfface1
            For ii = 1 To NoOfface2b
                jPoint2b(ii) = Jpoint1(ii)
                ' Each face copies jPoint2b(ii) vertex entries of four values each; entries past
                ' that count in level 2 are left as they were.
                For jj = 1 To jPoint2b(ii)
                    jFace2b(ii, jj, 1) = Jface1(ii, jj, 1)
                    jFace2b(ii, jj, 2) = Jface1(ii, jj, 2)
                    jFace2b(ii, jj, 3) = Jface1(ii, jj, 3)
                    jFace2b(ii, jj, 4) = Jface1(ii, jj, 4)
                Next
            Next
            NoNorm2 = NoNorm1
            For Ik = 1 To NoNorm1
                NormXYZ2(Ik, 1) = NormXYZ1(Ik, 1)
                NormXYZ2(Ik, 2) = NormXYZ1(Ik, 2)
                NormXYZ2(Ik, 3) = NormXYZ1(Ik, 3)
            Next
        End If
        ' When the current face count is zero, level 1 is left unchanged, so after the first block
        ' both levels hold the same faces.
        If NoOfFace <> 0 Then
            NoOfface1 = NoOfFace
            For ii = 1 To NoOfface1
                Jpoint1(ii) = jpoint(ii)
                For jj = 1 To jpoint(ii)
                    Jface1(ii, jj, 1) = jface(ii, jj, 1)
                    Jface1(ii, jj, 2) = jface(ii, jj, 2)
                    Jface1(ii, jj, 3) = jface(ii, jj, 3)
                    Jface1(ii, jj, 4) = jface(ii, jj, 4)
                Next
            Next
            NoNorm1 = NoNorm
            For Ik = 1 To NoNorm1
                NormXYZ1(Ik, 1) = NormXYZ(Ik, 1)
                NormXYZ1(Ik, 2) = NormXYZ(Ik, 2)
                NormXYZ1(Ik, 3) = NormXYZ(Ik, 3)
            Next

        End If
    End Sub
End Class
