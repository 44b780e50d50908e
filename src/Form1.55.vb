Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a sheet as Notes01 does: the 16-pt title in colour 12 from (30, 100) between two
    ''' blank lines, then the header lines at 14 pt in colour 12.
    ''' </summary>
    Private Sub NotesTitle(ByVal title As String, ByVal ParamArray head() As String)
        SuDeclar.PlotStringX = 30
        SuDeclar.PlotStringY = 100
        SuDeclar.PlotStringAddy = 14
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(12))
        SuDeclar.PlotStringSize = 16
        PlotStringScaleAddY("")
        PlotStringScaleAddY("         " & title)
        PlotStringScaleAddY("")
        SuDeclar.PlotStringSize = 14
        For Each s As String In head
            PlotStringScaleAddY(s)
        Next
    End Sub

    ''' <summary>
    ''' Writes the rows below the header. A row starting with "-" is a divider in colour 1, the
    ''' other rows alternate between colours 9 and 2, and a row starting with a space continues the
    ''' row above in its colour.
    ''' </summary>
    Private Sub NotesRows(ByVal ParamArray rows() As String)
        Dim c As Integer = 2
        For Each s As String In rows
            If s.StartsWith("-") Then
                c = 2 : SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(1))
            ElseIf Not s.StartsWith(" ") Then
                c = 11 - c : SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(c))
            End If
            PlotStringScaleAddY(s)
        Next
    End Sub

    ''' <summary>
    ''' The lattice (holohedral) point symmetry of each crystal family and its Bravais lattices.
    ''' </summary>
    Private Sub Notes03()
        NotesTitle("Lattice Symmetry (Holohedry) Of The Crystal Families",
                   "Crystal family    Lattice system    Lattice point symmetry    Bravais lattices")
        NotesRows("------ 1-D -------------------------------------------------------------------------------------",
                  "(one family)      (one system)      m                         p",
                  "------ 2-D -------------------------------------------------------------------------------------",
                  "Oblique           Oblique           2                         mp",
                  "Rectangular       Rectangular       2mm                       op, oc",
                  "Square            Square            4mm                       tp",
                  "Hexagonal         Hexagonal         6mm                       hp",
                  "------ 3-D -------------------------------------------------------------------------------------",
                  "Triclinic         Triclinic         1*                        aP",
                  "Monoclinic        Monoclinic        2/m                       mP, mC",
                  "Orthorhombic      Orthorhombic      mmm                       oP, oC, oI, oF",
                  "Tetragonal        Tetragonal        4/mmm                     tP, tI",
                  "Hexagonal         Rhombohedral      3*m                       hR",
                  "                  Hexagonal         6/mmm                     hP",
                  "Cubic             Cubic             m3*m                      cP, cI, cF",
                  "------------------------------------------------------------------------------------------------",
                  "The lattice point symmetry (holohedry) is the point group of the lattice itself, the highest",
                  " point symmetry a crystal of that family or lattice system can have.",
                  "Lattice systems / Bravais lattices:  1-D  1 / 1,   2-D  4 / 5,   3-D  7 / 14.",
                  "A * after a digit marks the bar of a rotoinversion, as in the lists: 1* = -1, 3*m = -3m.")
    End Sub

    ''' <summary>
    ''' The 48 crystal forms by number, read from NameOfForm, in two columns: 1 - 21 end above the
    ''' Crystal Form box (x &lt; 222 from y = 472), 22 - 48 run on beside it.
    ''' </summary>
    Private Sub Notes04()
        NotesTitle("The 48 Crystal Forms")
        SuDeclar.PlotStringSize = 12
        Dim y0 As Single = SuDeclar.PlotStringY
        For i = 1 To 48
            If i = 1 Or i = 22 Then
                SuDeclar.PlotStringX = If(i = 1, 30, 420) : SuDeclar.PlotStringY = y0
                SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(12))
                PlotStringScaleAddY("No. Form  [晶形]")
            End If
            SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(If(i Mod 2 = 1, 9, 2)))
            Dim t As String = i.ToString.PadLeft(3) & " " & SuDeclar.NameOfForm(i)
            ' A long name puts its Chinese part on a second line, so the columns end left of the panel at x = 870.
            If Len(t) > 48 Then PlotStringScaleAddY(Split(t, "[")(0)) : t = "    [" & Split(t, "[")(1)
            PlotStringScaleAddY(t)
        Next
    End Sub

    ''' <summary>
    ''' A legend of the symmetry-element symbols: the axes are drawn by OSsymbolPlot as seen along
    ''' the axis, the plane lines by PlotLine in the dash styles OSSymbol3DMab gives each plane.
    ''' The view matrix, scale and point colour are set for the legend and put back afterwards.
    ''' The first column holds 6 symbols, above the Crystal Form box, the other two 10 each.
    ''' </summary>
    Private Sub Notes27()
        NotesTitle("Symbols Of Symmetry Elements",
                   "Axes and planes normal to the drawing. A * after a digit marks the bar: 4* = -4.")
        Dim sy() As String = {"N2|2|rotation axis", "N21|21|screw axis", "N3|3|rotation axis",
            "N31|31|screw axis, right-handed", "N32|32|screw axis, left-handed", "N4|4|rotation axis",
            "N41|41|screw axis, right-handed", "N42|42|screw axis, neutral", "N43|43|screw axis, left-handed",
            "N6|6|rotation axis", "N61|61|screw axis, right-handed", "N62|62|screw axis, right-handed",
            "N63|63|screw axis, neutral", "N64|64|screw axis, left-handed", "N65|65|screw axis, left-handed",
            "N1b|1*|centre of symmetry", "N3*|3*|rotoinversion axis", "N4b|4*|rotoinversion axis",
            "N6b|6* = 3/m|rotoinversion axis", "N2*|2/m|axis with centre", "N4*|4/m|axis with centre",
            "N6*|6/m|axis with centre", "SOLID|m|mirror plane", "DASH|a, b|glide along the drawing",
            "DOT|c|glide normal to drawing", "DASHDOT|n, d|diagonal, diamond glide"}
        Dim ps As Single = PlotScale, tm(,) As Single = SuDeclar.Tmatrix, pc As String = SuDeclar.PointColor
        PlotScale = 70 : SuDeclar.PointColor = "0" : SuDeclar.Tmatrix = New Single(4, 4) {}
        SuSubFun.D3Origin(SuDeclar.Tmatrix)
        Dim y0 As Single = SuDeclar.PlotStringY + 14
        For i = 0 To sy.Length - 1
            Dim p() As String = Split(sy(i), "|")
            Dim x As Single = 30 + 270 * If(i < 6, 0, (i + 4) \ 10), y As Single = y0 + 46 * If(i < 6, i, (i + 4) Mod 10)
            SuDeclar.PlotStringX = x + 60 : SuDeclar.PlotStringY = y
            SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(If(i Mod 2 = 0, 9, 2)))
            PlotStringScaleAddY(p(1)) : PlotStringScaleAddY(p(2))
            If p(0).StartsWith("N") Then
                OSsymbolPlot(p(0), (x + 25) / PlotScale, -(y + 14) / PlotScale, 0, (x + 25) / PlotScale, -(y + 14) / PlotScale, 1)
            Else
                SuDeclar.penSet = New Pen(Color.DarkBlue, 2)
                PlotLine(x / PlotScale, -(y + 14) / PlotScale, (x + 50) / PlotScale, -(y + 14) / PlotScale, p(0))
            End If
        Next
        PlotScale = ps : SuDeclar.Tmatrix = tm : SuDeclar.PointColor = pc
    End Sub

    ''' <summary>
    ''' The lattice direction each position of the Hermann-Mauguin symbol refers to, per crystal
    ''' system, with example groups from N230 split into the same positions. The table ends above
    ''' the Crystal Form box (x &lt; 222 from y = 472), the notes under it stand right of the box.
    ''' </summary>
    Private Sub Notes08()
        NotesTitle("Positions In The Hermann-Mauguin Symbol",
                   "Crystal system          Lattice   1st position      2nd position      3rd position")
        Dim hm() As String = {"Triclinic|(none)|||1 2", "Monoclinic|[100]|[010]|[001]|4 14",
            "Orthorhombic|[100]|[010]|[001]|19 62", "Tetragonal|[001]|<100>|<110>|92 141",
            "Trigonal|[001]|<100>|<1-10>|152 164 167", "Hexagonal|[001]|<100>|<1-10>|186 194",
            "Cubic|<100>|<111>|<110>|198 230"}
        Dim rows As New List(Of String)
        For Each s As String In hm
            Dim p() As String = Split(s, "|")
            rows.Add(String.Format("{0,-34}{1,-18}{2,-18}{3}", p(0), p(1), p(2), p(3)))
            For Each n As String In Split(p(4))
                Dim g() As String = Split(SuDeclar.N230(CInt(n)))
                Dim r As String = String.Format("   No. {0,-17}{1,-10}", n, g(0))
                For k = 1 To UBound(g)
                    r &= g(k).PadRight(18)
                Next
                rows.Add(r)
            Next
        Next
        NotesRows(rows.ToArray)
        SuDeclar.PlotStringX = 230
        NotesRows(New String("-"c, 70),
                  "Each position names the axis along that direction and the plane",
                  " normal to it (21/c: 21 and c). A 1 means no symmetry there.",
                  "Monoclinic: b unique gives 1 x 1, c unique gives 1 1 x",
                  " (the b=2 / c=2 option).",
                  "Trigonal and hexagonal on hexagonal axes; R groups on rhombohedral",
                  " axes: [111], <1-10>. <1-10> stands for [1-10], [120] and [-2-10].")
    End Sub

    ''' <summary>
    ''' A Chinese-English glossary of the terms the controls and lists use, in two column pairs: 20
    ''' terms above the Crystal Form box (x &lt; 222 from y = 472), the others beside it.
    ''' </summary>
    Private Sub Notes09()
        NotesTitle("名詞   Terms (中文 - English)")
        Dim w() As String = {"三斜晶|Triclinic", "單斜晶|Monoclinic", "斜方晶|Orthorhombic", "正方晶|Tetragonal",
            "菱形晶|Trigonal (rhombohedral)", "六方晶|Hexagonal", "立方晶|Cubic", "平行四邊形|Oblique (2-D)",
            "長方形|Rectangular (2-D)", "正方形|Square (2-D)", "六邊形|Hexagonal (2-D)", "晶系|Crystal system",
            "晶格|Lattice", "格點|Lattice point", "布拉維晶格|Bravais lattice", "單位晶胞|Unit cell",
            "晶軸|Crystal axis", "原點|Origin", "原點移位|Origin shift", "倒晶格|Reciprocal lattice",
            "點群|Point group", "空間群|Space group", "平面群|Plane group", "晶體結構|Crystal structure",
            "米勒指數|Miller index", "晶形|Crystal form", "晶面|Crystal face", "平面展開|Net (flat development)",
            "立體投影|Stereographic projection", "對稱操作|Symmetry operation", "對稱元素|Symmetry element",
            "鏡面|Mirror plane", "逆射中心|Centre of inversion", "旋轉軸|Rotation axis", "旋轉反轉軸|Rotoinversion axis",
            "螺旋軸|Screw axis", "滑移面|Glide plane", "一般位置|General position", "特殊位置|Special position",
            "單步操作|Step-by-step operation", "連續模擬|Continuous simulation", "視角調整|View adjustment",
            "初始設定|Initial setting", "頂點|Vertex", "長度|Length", "轉角|Rotation angle"}
        Dim y0 As Single = SuDeclar.PlotStringY
        For i = 0 To w.Length - 1
            Dim p() As String = Split(w(i), "|")
            Dim x As Single = 30 + 420 * If(i < 20, 0, 1), y As Single = y0 + 16 * If(i < 20, i, i - 20)
            SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(If(i Mod 2 = 0, 9, 2)))
            SuDeclar.PlotStringX = x : SuDeclar.PlotStringY = y : PlotStringScaleAddY(p(0))
            SuDeclar.PlotStringX = x + 120 : SuDeclar.PlotStringY = y : PlotStringScaleAddY(p(1))
        Next
    End Sub

    ''' <summary>
    ''' The 24 Patterson symmetries by Laue class and lattice, with their symbols read from N230.
    ''' </summary>
    Private Sub Notes10()
        NotesTitle("Patterson Symmetry",
                   "Crystal system  Laue class  Patterson symmetries (space group No.)")
        Dim pt() As String = {"Triclinic|1*|2", "Monoclinic|2/m|10 12", "Orthorhombic|mmm|47 65 71 69",
            "Tetragonal|4/m|83 87", "|4/mmm|123 139", "Trigonal|3*|147 148", "|3*m|164 162 166",
            "Hexagonal|6/m|175", "|6/mmm|191", "Cubic|m3*|200 204 202", "|m3*m|221 229 225"}
        Dim rows As New List(Of String)
        rows.Add(New String("-"c, 96))
        For Each s As String In pt
            Dim p() As String = Split(s, "|")
            Dim r As String = String.Format("{0,-16}{1,-12}", p(0), p(1)), k As Integer = 0
            For Each n As String In Split(p(2))
                If k = 3 Then rows.Add(r) : r = Space(28) : k = 0
                r &= (SuDeclar.N230(CInt(n)) & " (" & n & ")").PadRight(22) : k += 1
            Next
            rows.Add(r)
        Next
        rows.Add(New String("-"c, 96))
        rows.Add("The Patterson function is centrosymmetric. Its symmetry is the Laue class of the crystal with")
        rows.Add(" the crystal's lattice centring, and without translations: screw axes become rotation axes and")
        rows.Add(" glide planes become mirror planes.")
        rows.Add("For example P 21/c gives P 2/m and F d d 2 gives F 2/m 2/m 2/m; 24 Patterson symmetries in all.")
        NotesRows(rows.ToArray)
    End Sub

    ''' <summary>
    ''' The setting and origin choices: both monoclinic symbol sets of Name230, the groups with an
    ''' alternative (origin choice 2) step in AlternativeStep, and the R groups of N230.
    ''' </summary>
    Private Sub Notes11()
        NotesTitle("Settings And Origin Choices",
                   "Monoclinic unique axis (option c=2 / b=2): the symbols of No. 3 - 15 in each setting")
        Dim rows As New List(Of String), r As String = "", bc As String = SuDeclar.單斜晶系bc
        For Each s As String In {"c", "b"}
            SuDeclar.單斜晶系bc = s : SuMakeStep.Name230()
            rows.Add(s & "=2: unique axis " & s)
            For i = 3 To 15
                r &= (i.ToString.PadLeft(2) & " " & SuDeclar.N230(i)).PadRight(15)
                If i = 9 Or i = 15 Then rows.Add(" " & r) : r = ""
            Next
        Next
        SuDeclar.單斜晶系bc = bc : SuMakeStep.Name230()
        rows.Add(New String("-"c, 96))
        rows.Add("Origin choice 1: origin at a point of highest site symmetry. Origin choice 2: origin at 1*.")
        rows.Add(" SpaceGroup with b=2 builds these groups in origin choice 2, with c=2 in choice 1:")
        Dim k As Integer = 0
        For i = 16 To 230
            If SuDeclar.AlternativeStep(i) <> "" Then
                r &= (i.ToString.PadLeft(4) & " " & SuDeclar.N230(i)).PadRight(21) : k += 1
                If k Mod 4 = 0 Then rows.Add(" " & r) : r = ""
            End If
        Next
        If r <> "" Then rows.Add(" " & r) : r = ""
        rows.Add(New String("-"c, 96))
        rows.Add("R groups: hexagonal axes (triple cell a=b, c, γ=120°, centred at 2/3,1/3,1/3 and 1/3,2/3,2/3)")
        rows.Add(" or rhombohedral axes (primitive cell a=b=c, α=β=γ). The symbol is the same in both:")
        For i = 1 To 230
            If SuDeclar.N230(i).StartsWith("R") Then r &= (i.ToString.PadLeft(4) & " " & SuDeclar.N230(i)).PadRight(14)
        Next
        rows.Add(" " & r)
        NotesRows(rows.ToArray)
    End Sub

End Class
