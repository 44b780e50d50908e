' Builds a 3×3 matrix whose rows are the a, b and c basis vectors for the chosen planar lattice or
' crystal system, then shows their lengths and angles on the form. MakeBLSU fills the shared RRR3
' array from BLselect and the cell values cspA, cspB, cspC, cspα, cspβ and cspγ, then calls
' R123ok, MakeAxisABC and MAKE晶系 in that order. R123ok reads RRR3, writes the shared r3 lengths
' and αβγ angles, and fills the matrix, angle and length labels. Planar cases leave row 3 at zero,
' so |c|, α and β come out blank.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub MakeBLSU()
        'NoF當傳回值
        NoF = 0 : aTheda = 0
        Select Case BLselect
            Case "平行四邊形"
                ' b lies along the y axis, so turning a by γ−90 makes the a–b angle equal γ; for
                ' γ=120, aTheda=30 and a=(0.866A, −0.5A, 0), whose dot product with b=(0,B,0) is
                ' −0.5AB, giving 120°.
                aTheda = cspγ - 90
                RRR3(1, 1) = Math.Cos(aTheda * Deg2pi) * cspA
                RRR3(1, 2) = -Math.Sin(aTheda * Deg2pi) * cspA
                RRR3(1, 3) = 0
                RRR3(2, 1) = 0
                RRR3(2, 2) = cspB
                RRR3(2, 3) = 0
                ' With a zero third row, R123ok sets α and β to −1 and clears the |c| label.
                RRR3(3, 1) = 0 : RRR3(3, 2) = 0 : RRR3(3, 3) = 0
            Case "長方形"
                RRR3(1, 1) = cspA : RRR3(1, 2) = 0 : RRR3(1, 3) = 0
                RRR3(2, 1) = 0 : RRR3(2, 2) = cspB : RRR3(2, 3) = 0
                RRR3(3, 1) = 0 : RRR3(3, 2) = 0 : RRR3(3, 3) = 0
            Case "正方形"
                RRR3(1, 1) = cspA : RRR3(1, 2) = 0 : RRR3(1, 3) = 0
                RRR3(2, 1) = 0 : RRR3(2, 2) = cspA : RRR3(2, 3) = 0
                RRR3(3, 1) = 0 : RRR3(3, 2) = 0 : RRR3(3, 3) = 0
            Case "六邊形"
                ' The fixed 30° gives the same 120° a–b angle as γ=120 in the parallelogram case,
                ' with |a|=|b|=A.
                aTheda = 30.0
                RRR3(1, 1) = Math.Cos(aTheda * Deg2pi) * cspA
                RRR3(1, 2) = -Math.Sin(aTheda * Deg2pi) * cspA
                RRR3(1, 3) = 0
                RRR3(2, 1) = 0
                RRR3(2, 2) = cspA
                RRR3(2, 3) = 0
                RRR3(3, 1) = 0 : RRR3(3, 2) = 0 : RRR3(3, 3) = 0
            Case "三斜晶"
                aTheda = cspγ - 90
                RRR3(1, 1) = Math.Cos(aTheda * Deg2pi) * cspA
                RRR3(1, 2) = -Math.Sin(aTheda * Deg2pi) * cspA
                RRR3(1, 3) = 0
                RRR3(2, 1) = 0
                RRR3(2, 2) = cspB
                RRR3(2, 3) = 0
                Dim x3, y3 As Single
                ' Since b is (0,B,0), c·b equals B times c's y part, so a y part of C·cos α makes
                ' the b–c angle α.
                x3 = cspC * (Math.Cos(cspα * Deg2pi))
                y3 = cspC * (Math.Cos(cspβ * Deg2pi))
                RRR3(3, 2) = x3
                '公式原出处 計算結晶面間距 地球科學辭典
                RRR3(3, 1) = (Math.Cos(cspβ * Deg2pi) * cspA * cspC - RRR3(1, 2) * x3) / RRR3(1, 1)
                ' The z part takes up the rest of |c|=C; if the x and y parts already exceed C,
                ' Math.Sqrt gets a negative argument and returns NaN.
                RRR3(3, 3) = Math.Sqrt(cspC ^ 2 - RRR3(3, 1) ^ 2 - RRR3(3, 2) ^ 2)
            Case "單斜晶"
                ' With "c", c runs along z and γ is the oblique angle; otherwise a lies on y, b on
                ' z, and c lies in the xy plane turned by β−90, so a·c = A·C·cos β.
                Select Case 單斜晶系bc
                    Case "c"
                        aTheda = cspγ - 90
                        RRR3(1, 1) = Math.Cos(aTheda * Deg2pi) * cspA
                        RRR3(1, 2) = -Math.Sin(aTheda * Deg2pi) * cspA
                        RRR3(1, 3) = 0
                        RRR3(2, 1) = 0
                        RRR3(2, 2) = cspB
                        RRR3(2, 3) = 0
                        RRR3(3, 1) = 0
                        RRR3(3, 2) = 0
                        RRR3(3, 3) = cspC
                    Case Else
                        bTheda = cspβ - 90
                        RRR3(3, 1) = Math.Cos(bTheda * Deg2pi) * cspC
                        RRR3(3, 2) = -Math.Sin(bTheda * Deg2pi) * cspC
                        RRR3(3, 3) = 0
                        RRR3(1, 1) = 0
                        RRR3(1, 2) = cspA
                        RRR3(1, 3) = 0
                        RRR3(2, 1) = 0
                        RRR3(2, 2) = 0
                        RRR3(2, 3) = cspB
                End Select
            Case "斜方晶"
                RRR3(1, 1) = cspA : RRR3(1, 2) = 0 : RRR3(1, 3) = 0
                RRR3(2, 1) = 0 : RRR3(2, 2) = cspB : RRR3(2, 3) = 0
                RRR3(3, 1) = 0 : RRR3(3, 2) = 0 : RRR3(3, 3) = cspC
            Case "立方晶"
                RRR3(1, 1) = cspA : RRR3(1, 2) = 0 : RRR3(1, 3) = 0
                RRR3(2, 1) = 0 : RRR3(2, 2) = cspA : RRR3(2, 3) = 0
                RRR3(3, 1) = 0 : RRR3(3, 2) = 0 : RRR3(3, 3) = cspA
            Case "正方晶"
                RRR3(1, 1) = cspA : RRR3(1, 2) = 0 : RRR3(1, 3) = 0
                RRR3(2, 1) = 0 : RRR3(2, 2) = cspA : RRR3(2, 3) = 0
                RRR3(3, 1) = 0 : RRR3(3, 2) = 0 : RRR3(3, 3) = cspC
            Case "六方晶"
                aTheda = 30.0
                RRR3(1, 1) = Math.Cos(aTheda * Deg2pi) * cspA
                RRR3(1, 2) = -Math.Sin(aTheda * Deg2pi) * cspA
                RRR3(1, 3) = 0
                RRR3(2, 1) = 0
                RRR3(2, 2) = cspA
                RRR3(2, 3) = 0
                RRR3(3, 1) = 0
                RRR3(3, 2) = 0
                RRR3(3, 3) = cspC
            Case "菱形晶"
                ' In the code shown, the matrix built here is the same as the one built for 六方晶.
                aTheda = 30.0
                RRR3(1, 1) = Math.Cos(aTheda * Deg2pi) * cspA
                RRR3(1, 2) = -Math.Sin(aTheda * Deg2pi) * cspA
                RRR3(1, 3) = 0
                RRR3(2, 1) = 0
                RRR3(2, 2) = cspA
                RRR3(2, 3) = 0
                RRR3(3, 1) = 0
                RRR3(3, 2) = 0
                RRR3(3, 3) = cspC
        End Select
        ' R123ok must follow the matrix fill because it reads RRR3; the next two calls run after
        ' r3 and αβγ have been updated.
        R123ok()
        MakeAxisABC()
        MAKE晶系()
    End Sub

    Private Sub R123ok()
        For f = 1 To 3
            r3(f) = Math.Sqrt(RRR3(f, 1) ^ 2 + RRR3(f, 2) ^ 2 + RRR3(f, 3) ^ 2)
        Next
        ' α is the b–c angle, β the a–c angle, and γ the a–b angle. Each is the normalised dot
        ' product passed to ArcCosLorderel, and −1 marks a zero-length vector.
        If (r3(2) <> 0) And (r3(3) <> 0) Then
            αβγ(1) = ArcCosLorderel((RRR3(2, 1) * RRR3(3, 1) + RRR3(2, 2) * RRR3(3, 2) + RRR3(2, 3) * RRR3(3, 3)) / (r3(2) * r3(3)))
            '余弦定理，配合向量長
        Else
            αβγ(1) = -1
        End If
        If (r3(1) <> 0) And (r3(3) <> 0) Then
            αβγ(2) = ArcCosLorderel((RRR3(1, 1) * RRR3(3, 1) + RRR3(1, 2) * RRR3(3, 2) + RRR3(1, 3) * RRR3(3, 3)) / (r3(1) * r3(3)))
        Else
            αβγ(2) = -1
        End If
        If (r3(2) <> 0) And (r3(1) <> 0) Then
            αβγ(3) = ArcCosLorderel((RRR3(2, 1) * RRR3(1, 1) + RRR3(2, 2) * RRR3(1, 2) + RRR3(2, 3) * RRR3(1, 3)) / (r3(2) * r3(1)))
        Else
            αβγ(3) = -1
        End If
        For f = 0 To 2
            For d = 0 To 2
                ' Row-major flattening picks the label; for example, RRR3(2,3) has f=1, d=2, index
                ' 5, and goes to rrrr5.
                Dim index As Integer = f * 3 + d
                If index = 0 Then rrrr0.Text = Str(RRR3(f + 1, d + 1))
                If index = 1 Then rrrr1.Text = Str(RRR3(f + 1, d + 1))
                If index = 2 Then rrrr2.Text = Str(RRR3(f + 1, d + 1))
                If index = 3 Then rrrr3.Text = Str(RRR3(f + 1, d + 1))
                If index = 4 Then rrrr4.Text = Str(RRR3(f + 1, d + 1))
                If index = 5 Then rrrr5.Text = Str(RRR3(f + 1, d + 1))
                If index = 6 Then rrrr6.Text = Str(RRR3(f + 1, d + 1))
                If index = 7 Then rrrr7.Text = Str(RRR3(f + 1, d + 1))
                If index = 8 Then rrrr8.Text = Str(RRR3(f + 1, d + 1))
            Next
        Next
        '顯示角及邊值
        AngleABC0.Text = "α=" & Str(Int(αβγ(1) * 100) / 100)
        ' Int(x*100)/100 floors to two decimals, so 120.456 shows as 120.45 and −0.004 shows as
        ' −0.01.
        AngleABC1.Text = "β=" & Str(Int(αβγ(2) * 100) / 100)
        AngleABC2.Text = "γ=" & Str(Int(αβγ(3) * 100) / 100)
        ' The −1 marker is formatted first, then cleared here.
        If αβγ(1) = -1 Then AngleABC0.Text = ""
        If αβγ(2) = -1 Then AngleABC1.Text = ""
        If αβγ(3) = -1 Then AngleABC2.Text = ""
        LengthABC0.Text = "|a|=" & Str(Int(r3(1) * 100) / 100)
        LengthABC1.Text = "|b|=" & Str(Int(r3(2) * 100) / 100)
        LengthABC2.Text = "|c|=" & Str(Int(r3(3) * 100) / 100)
        ' A zero-length vector leaves its length label empty.
        If r3(1) = 0 Then LengthABC0.Text = ""
        If r3(2) = 0 Then LengthABC1.Text = ""
        If r3(3) = 0 Then LengthABC2.Text = ""
    End Sub

End Class
