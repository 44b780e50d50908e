' Converts coordinate expressions and numbers to fraction text, fills the motif, crystal-structure
' and space-group lists along with their data tables, and reacts to motif selection and scale
' scrolling. SoFindNum2String looks values up in the N2S/ValN2S table, so SoFindNum2SValue has to
' fill that table first. 晶體結構SelectSu ties each structure name's list position to the first index
' of cryData and cryAtom. List230 turns the point-group code held in PGselect into a run of N230
' entries. The motif handler resets the step counters after MakePG rebuilds the data for the
' chosen motif.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns the constant part of a coordinate expression. Plain x, y, z or 2x give "0", and a
	''' shifted one gives its offset with the sign, so "-x+1/4" gives "1/4" and "y-3/4" gives
	''' "-3/4". Bare "-x" and "-y" give "X" and "Y" rather than "0", and any text not listed here
	''' (for example "-z" or "z+1/2") comes back unchanged.
	''' </summary>
	Private Function SoFindNum2(ByVal ss) As String
		Select Case ss
			Case Is = "x", "X", "y", "Y", "z", "Z", "2x"
				SoFindNum2 = "0"
			Case Is = "-x"
				SoFindNum2 = "X"
			Case Is = "-y"
				SoFindNum2 = "Y"
			Case Is = "y+1/2", "-y+1/2"
				SoFindNum2 = "1/2"
			Case Is = "y-1/2", "-y-1/2"
				SoFindNum2 = "-1/2"
			Case Is = "y+1/4", "-y+1/4"
				SoFindNum2 = "1/4"
			Case Is = "y-1/4", "-y-1/4"
				SoFindNum2 = "-1/4"
			Case Is = "y+3/4", "-y+3/4"
				SoFindNum2 = "3/4"
			Case Is = "y-3/4", "-y-3/4"
				SoFindNum2 = "-3/4"
			Case Is = "x+1/2", "-x+1/2", "2x+1/2"
				SoFindNum2 = "1/2"
			Case Is = "x-1/2", "-x-1/2", "2x-1/2"
				SoFindNum2 = "-1/2"
			Case Is = "x+1/4", "-x+1/4"
				SoFindNum2 = "1/4"
			Case Is = "x-1/4", "-x-1/4"
				SoFindNum2 = "-1/4"
			Case Is = "x+3/4", "-x+3/4"
				SoFindNum2 = "3/4"
			Case Is = "x-3/4", "-x-3/4"
				SoFindNum2 = "-3/4"
			Case Is = "x+5/4", "-x+5/4"
				SoFindNum2 = "5/4"
			Case Is = "x-5/4", "-x-5/4"
				SoFindNum2 = "-5/4"
			Case Is = "x+1/3", "-x+1/3"
				SoFindNum2 = "1/3"
			Case Is = "x-1/3", "-x-1/3"
				SoFindNum2 = "-1/3"
			Case Is = "x+2/3", "-x+2/3"
				SoFindNum2 = "2/3"
			Case Is = "x-2/3", "-x-2/3"
				SoFindNum2 = "-2/3"
			Case Is = "x+1/6", "-x+1/6"
				SoFindNum2 = "1/6"
			Case Is = "x-1/6", "-x-1/6"
				SoFindNum2 = "-1/6"
			Case Is = "x+3/2", "-x+3/2"
				SoFindNum2 = "3/2"
			Case Is = "x-3/2", "-x-3/2"
				SoFindNum2 = "-3/2"
			Case Is = "x+1", "-x+1"
				SoFindNum2 = "1"
			Case Is = "x-1", "-x-1"
				SoFindNum2 = "-1"
			Case Else
				SoFindNum2 = ss
		End Select
		Exit Function
    End Function
    ''' <summary>
    ''' Fills the 21 parallel entries that SoFindNum2String searches: N2S holds the fraction text
    ''' and ValN2S holds its Double value at the same index. The search reads only these slots, so
    ''' this must run before any lookup.
    ''' </summary>
    Private Sub SoFindNum2SValue()
        N2S(1) = "1/2"
        ValN2S(1) = 1.0# / 2.0#
        N2S(2) = "1/3"
        ValN2S(2) = 1.0# / 3.0#
        N2S(3) = "2/3"
        ValN2S(3) = 2.0# / 3.0#
        N2S(4) = "1/4"
        ValN2S(4) = 1.0# / 4.0#
        N2S(5) = "3/4"
        ValN2S(5) = 3.0# / 4.0#
        N2S(6) = "1/6"
        ValN2S(6) = 1.0# / 6.0#
        N2S(7) = "5/6"
        ValN2S(7) = 5.0# / 6.0#
        N2S(8) = "1/8"
        ValN2S(8) = 1.0# / 8.0#
        N2S(9) = "3/8"
        ValN2S(9) = 3.0# / 8.0#
        N2S(10) = "5/8"
        ValN2S(10) = 5.0# / 8.0#
        N2S(11) = "7/8"
        ValN2S(11) = 7.0# / 8.0#
        N2S(12) = "1/12"
        ValN2S(12) = 1.0# / 12.0#
        N2S(13) = "5/12"
        ValN2S(13) = 5.0# / 12.0#
        N2S(14) = "7/12"
        ValN2S(14) = 7.0# / 12.0#
        N2S(15) = "11/12"
        ValN2S(15) = 11.0# / 12.0#
        N2S(16) = "3/2"
        ValN2S(16) = 3.0# / 2.0#
        N2S(17) = "5/4"
        ValN2S(17) = 5.0# / 4.0#
        N2S(18) = "9/8"
        ValN2S(18) = 9.0# / 8.0#
        ' The whole numbers 1 and 2 sit in the table next to the fractions, and this is how a
        ' negative whole number such as -1 gets a text form.
        N2S(19) = "1"
        ValN2S(19) = 1
        N2S(20) = "7/6"
        ValN2S(20) = 7.0# / 6.0#
        N2S(21) = "2"
        ValN2S(21) = 2
    End Sub
    ''' <summary>
    ''' Returns the same text as SoFindNum2String with an explicit "+" on anything that is not
    ''' negative, so 0 comes back as "+0". With Option Strict Off the Single argument is converted
    ''' implicitly to the Integer parameter, which rounds it to the nearest whole number with halves
    ''' going to even.
    ''' </summary>
    Private Function SoFindNum2pString(ByVal s As Single) As String
        SoFindNum2pString = SoFindNum2String(s)
        If Mid(SoFindNum2pString, 1, 1) <> "-" Then SoFindNum2pString = "+" & SoFindNum2pString
    End Function
    ''' <summary>
    ''' Turns a whole number into signed text by matching its magnitude against the ValN2S table and
    ''' putting "-" back in front when the input was negative. If nothing matches it returns ""
    ''' after showing a message.
    ''' </summary>
    Private Function SoFindNum2String(ByVal sss As Integer) As String
        Dim j As Integer
        Dim s As String
        Dim n As Integer

        SoFindNum2String = ""
        n = sss
        Select Case n
            ' Both 0 and 1 give "0". Only +1 is caught here, so -1 goes on to the table search and
            ' comes out as "-1".
            Case 0, 1
                SoFindNum2String = "0"
            Case Else
                s = ""
                ' The sign is removed because the table holds positive values only. For example,
                ' -2 becomes s = "-" and n = 2.
                If n < 0 Then
                    s = "-"
                    n = -n
                End If
                For j = 1 To 21
                    ' The 0.0001 tolerance allows for Double rounding in ValN2S. Continuing the
                    ' example, n = 2 matches index 21 and gives "-2".
                    If (Math.Abs(n - ValN2S(j))) < 0.0001 Then
                        SoFindNum2String = s & N2S(j)
                        Exit Function
                    End If
                Next j
                ' No entry matched. The message shows the unsigned value, and the result stays the
                ' "" set at the start.
                MsgBox("soFindnum2string  " & Str(n))
                Exit Function
        End Select
    End Function
    ''' <summary>
    ''' Clears the list before adding so repeated calls don't add the motif names twice. The names
    ''' are added in a fixed order.
    ''' </summary>
    Private Sub MotifSelectSu()
        MotifSelect.Items.Clear()
        MotifSelect.Items.Add("Ball-000-FCC")
        MotifSelect.Items.Add("Ball-xyz-CE")
        MotifSelect.Items.Add("Ball-xyz-C")
        MotifSelect.Items.Add("Ball-xyz-T")
        MotifSelect.Items.Add("Ball-xyz")
        MotifSelect.Items.Add("Ball-xy0")
        MotifSelect.Items.Add("Ball-0yz")
        MotifSelect.Items.Add("Ball-x0z")
        MotifSelect.Items.Add("Ball-000")
        MotifSelect.Items.Add("RFlagXY0-xyz")
        MotifSelect.Items.Add("RFlagXY0-xyz-3")
        MotifSelect.Items.Add("LFlagXY0-xyz")
        MotifSelect.Items.Add("LFlagXY0-xyz-3")
        MotifSelect.Items.Add("LFlagXY0-xyz-C")
        MotifSelect.Items.Add("RFlagXY-xy")
        MotifSelect.Items.Add("RFlagXY-x")
        MotifSelect.Items.Add("RFlagXY-y")
        MotifSelect.Items.Add("LFlagXY-x")
        MotifSelect.Items.Add("LFlagXY-y")
        MotifSelect.Items.Add("LFlagYZ-y")
        MotifSelect.Items.Add("LFlagZX-z")
    End Sub
    Private Sub MotifSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotifSelect.SelectedIndexChanged
        ' Skips events where no single item is selected, such as the one fired while the list is
        ' being cleared.
        If MotifSelect.SelectedItems.Count <> 1 Then Exit Sub
        MotifSelectId = MotifSelect.SelectedItem
        LBGeneralPoition.Items.Clear()
        ' IchoiceSu is set before MakePG runs. The step counters are reset afterwards, so the step
        ' box shows the code for step 1 of the newly built motif.
        IchoiceSu = 3
        MakePG()
        NoStepCount = 0 : MaxSteps = 0
        OneStepSu.Text = OneStepCode(NoStepCount + 1)
    End Sub
    ''' <summary>
    ''' Fills the structure list and, for each structure, its row in cryData and cryAtom, plus the
    ''' AtomS rows for the elements those structures use. The Items order must match the first index
    ''' of cryData and cryAtom, so the list and the table rows have to be changed together.
    ''' </summary>
    Private Sub 晶體結構SelectSu()
        晶體結構.Items.Clear()
        晶體結構.Items.Add("Rutile")
        晶體結構.Items.Add("CdI2")
        晶體結構.Items.Add("CdCl2")
        晶體結構.Items.Add("Niccolite")
        晶體結構.Items.Add("Sphalerite")
        晶體結構.Items.Add("Wurtzite")
        晶體結構.Items.Add("Graphite")
        晶體結構.Items.Add("HCl")
        晶體結構.Items.Add("FCC")
        晶體結構.Items.Add("HCP")
        晶體結構.Items.Add("BCC")
        晶體結構.Items.Add("Diamond")

        ' cryData(晶體結構 index + 1, 3..10): space group as N230 writes it, atom rows, a, b, c, α, β, γ;
        ' cryAtom(id, n, 1..4): element, then a Wyckoff letter of ppSGSu alone, or x, y, z.
        cryData(1, 3) = "P 42/m 21/n 2/m" : cryData(1, 4) = "2" : cryData(1, 5) = "4.594" : cryData(1, 6) = "4.594" : cryData(1, 7) = "2.959" : cryData(1, 8) = "90" : cryData(1, 9) = "90" : cryData(1, 10) = "90"
        cryAtom(1, 1, 1) = "Ti" : cryAtom(1, 1, 2) = "a"
        cryAtom(1, 2, 1) = "O" : cryAtom(1, 2, 2) = "0.3048" : cryAtom(1, 2, 3) = "0.3048" : cryAtom(1, 2, 4) = "0"
        ' For the hexagonal and rhombohedral entries the cell has a = b and γ = 120. Only the
        ' first atom gives a Wyckoff letter, and the second gives fractional x, y, z.
        cryData(2, 3) = "P 3* 2/m 1" : cryData(2, 4) = "2" : cryData(2, 5) = "4.24" : cryData(2, 6) = "4.24" : cryData(2, 7) = "6.84" : cryData(2, 8) = "90" : cryData(2, 9) = "90" : cryData(2, 10) = "120"
        cryAtom(2, 1, 1) = "Cd" : cryAtom(2, 1, 2) = "a"
        cryAtom(2, 2, 1) = "I" : cryAtom(2, 2, 2) = "1/3" : cryAtom(2, 2, 3) = "2/3" : cryAtom(2, 2, 4) = "1/4"
        cryData(3, 3) = "R 3* 2/m" : cryData(3, 4) = "2" : cryData(3, 5) = "3.85" : cryData(3, 6) = "3.85" : cryData(3, 7) = "17.46" : cryData(3, 8) = "90" : cryData(3, 9) = "90" : cryData(3, 10) = "120"
        cryAtom(3, 1, 1) = "Cd" : cryAtom(3, 1, 2) = "a"
        cryAtom(3, 2, 1) = "Cl" : cryAtom(3, 2, 2) = "0" : cryAtom(3, 2, 3) = "0" : cryAtom(3, 2, 4) = "1/4"
        cryData(4, 3) = "P 63/m 2/m 2/c" : cryData(4, 4) = "2" : cryData(4, 5) = "3.619" : cryData(4, 6) = "3.619" : cryData(4, 7) = "5.034" : cryData(4, 8) = "90" : cryData(4, 9) = "90" : cryData(4, 10) = "120"
        cryAtom(4, 1, 1) = "Ni" : cryAtom(4, 1, 2) = "a"
        cryAtom(4, 2, 1) = "As" : cryAtom(4, 2, 2) = "c"
        cryData(5, 3) = "F 4* 3 m" : cryData(5, 4) = "2" : cryData(5, 5) = "5.409" : cryData(5, 6) = "5.409" : cryData(5, 7) = "5.409" : cryData(5, 8) = "90" : cryData(5, 9) = "90" : cryData(5, 10) = "90"
        cryAtom(5, 1, 1) = "Zn" : cryAtom(5, 1, 2) = "a"
        cryAtom(5, 2, 1) = "S" : cryAtom(5, 2, 2) = "c"
        cryData(6, 3) = "P 63 m c" : cryData(6, 4) = "2" : cryData(6, 5) = "3.821" : cryData(6, 6) = "3.821" : cryData(6, 7) = "6.257" : cryData(6, 8) = "90" : cryData(6, 9) = "90" : cryData(6, 10) = "120"
        ' Both atoms in this entry are given by explicit coordinates, with no Wyckoff letter.
        cryAtom(6, 1, 1) = "Zn" : cryAtom(6, 1, 2) = "1/3" : cryAtom(6, 1, 3) = "2/3" : cryAtom(6, 1, 4) = "0"
        cryAtom(6, 2, 1) = "S" : cryAtom(6, 2, 2) = "1/3" : cryAtom(6, 2, 3) = "2/3" : cryAtom(6, 2, 4) = "3/8"
        cryData(7, 3) = "P 63/m 2/m 2/c" : cryData(7, 4) = "2" : cryData(7, 5) = "2.464" : cryData(7, 6) = "2.464" : cryData(7, 7) = "6.711" : cryData(7, 8) = "90" : cryData(7, 9) = "90" : cryData(7, 10) = "120"
        cryAtom(7, 1, 1) = "C" : cryAtom(7, 1, 2) = "b"
        cryAtom(7, 2, 1) = "C" : cryAtom(7, 2, 2) = "c"
        cryData(8, 3) = "C m c 21" : cryData(8, 4) = "2" : cryData(8, 5) = "5.826" : cryData(8, 6) = "5.082" : cryData(8, 7) = "5.41" : cryData(8, 8) = "90" : cryData(8, 9) = "90" : cryData(8, 10) = "90"
        cryAtom(8, 1, 1) = "Cl" : cryAtom(8, 1, 2) = "0" : cryAtom(8, 1, 3) = "1/4" : cryAtom(8, 1, 4) = "0"
        cryAtom(8, 2, 1) = "H" : cryAtom(8, 2, 2) = "0" : cryAtom(8, 2, 3) = "0.4225" : cryAtom(8, 2, 4) = "0.1725"
        ' There is one atom row, so column 4 is "1" and only cryAtom(9, 1, ·) is filled.
        cryData(9, 3) = "F 4/m 3* 2/m" : cryData(9, 4) = "1" : cryData(9, 5) = "3.615" : cryData(9, 6) = "3.615" : cryData(9, 7) = "3.615" : cryData(9, 8) = "90" : cryData(9, 9) = "90" : cryData(9, 10) = "90"
        cryAtom(9, 1, 1) = "Cu" : cryAtom(9, 1, 2) = "a"
        cryData(10, 3) = "P 63/m 2/m 2/c" : cryData(10, 4) = "1" : cryData(10, 5) = "3.209" : cryData(10, 6) = "3.209" : cryData(10, 7) = "5.211" : cryData(10, 8) = "90" : cryData(10, 9) = "90" : cryData(10, 10) = "120"
        cryAtom(10, 1, 1) = "Mg" : cryAtom(10, 1, 2) = "c"
        cryData(11, 3) = "I 4/m 3* 2/m" : cryData(11, 4) = "1" : cryData(11, 5) = "2.867" : cryData(11, 6) = "2.867" : cryData(11, 7) = "2.867" : cryData(11, 8) = "90" : cryData(11, 9) = "90" : cryData(11, 10) = "90"
        cryAtom(11, 1, 1) = "Fe" : cryAtom(11, 1, 2) = "a"
        cryData(12, 3) = "F 41/d 3* 2/m" : cryData(12, 4) = "1" : cryData(12, 5) = "3.567" : cryData(12, 6) = "3.567" : cryData(12, 7) = "3.567" : cryData(12, 8) = "90" : cryData(12, 9) = "90" : cryData(12, 10) = "90"
        cryAtom(12, 1, 1) = "C" : cryAtom(12, 1, 2) = "a"
        ' AtomS(atomic number, 1, 3, 7): symbol, covalent radius (pm), colour letter read by CheckAtom.
        AtomS(1, 1) = "H" : AtomS(1, 3) = "31" : AtomS(1, 7) = "w"
        AtomS(6, 1) = "C" : AtomS(6, 3) = "76" : AtomS(6, 7) = "n"
        AtomS(8, 1) = "O" : AtomS(8, 3) = "66" : AtomS(8, 7) = "r"
        AtomS(12, 1) = "Mg" : AtomS(12, 3) = "141" : AtomS(12, 7) = "g"
        AtomS(16, 1) = "S" : AtomS(16, 3) = "105" : AtomS(16, 7) = "y"
        AtomS(17, 1) = "Cl" : AtomS(17, 3) = "102" : AtomS(17, 7) = "g"
        AtomS(22, 1) = "Ti" : AtomS(22, 3) = "160" : AtomS(22, 7) = "b"
        AtomS(26, 1) = "Fe" : AtomS(26, 3) = "132" : AtomS(26, 7) = "o"
        AtomS(28, 1) = "Ni" : AtomS(28, 3) = "124" : AtomS(28, 7) = "g"
        AtomS(29, 1) = "Cu" : AtomS(29, 3) = "132" : AtomS(29, 7) = "o"
        AtomS(30, 1) = "Zn" : AtomS(30, 3) = "122" : AtomS(30, 7) = "b"
        AtomS(33, 1) = "As" : AtomS(33, 3) = "119" : AtomS(33, 7) = "p"
        AtomS(48, 1) = "Cd" : AtomS(48, 3) = "144" : AtomS(48, 7) = "o"
        AtomS(53, 1) = "I" : AtomS(53, 3) = "139" : AtomS(53, 7) = "p"
    End Sub
    ''' <summary>
    ''' Lists the N230 entries for the point-group code in PGselect. The 32 codes map to consecutive
    ''' number ranges that cover 1 to 230 without overlap, for example "2m" gives 25 to 46.
    ''' </summary>
    Private Sub List230()
        Dim j, ja, je As Integer
        Dim s As String = ""

        ' A code that matches no case leaves ja and je at 0, so the loop adds a single entry for
        ' index 0.
        Select Case PGselect
            Case Is = "1"
                ja = 1 : je = 1
            Case Is = "2"
                ja = 3 : je = 5
            Case Is = "3"
                ja = 143 : je = 146
            Case Is = "4"
                ja = 75 : je = 80
            Case Is = "6"
                ja = 168 : je = 173
            Case Is = "1m"
                ja = 6 : je = 9
            Case Is = "2m"
                ja = 25 : je = 46
            Case Is = "3m"
                ja = 156 : je = 161
            Case Is = "4m"
                ja = 99 : je = 110
            Case Is = "6m"
                ja = 183 : je = 186
            Case Is = "222"
                ja = 16 : je = 24
            Case Is = "322"
                ja = 149 : je = 155
            Case Is = "422"
                ja = 89 : je = 98
            Case Is = "622"
                ja = 177 : je = 182
            Case Is = "233"
                ja = 195 : je = 199
            Case Is = "432"
                ja = 207 : je = 214
            Case Is = "23*3*"
                ja = 200 : je = 206
            Case Is = "43*2*"
                ja = 221 : je = 230
            Case Is = "3*22*"
                ja = 162 : je = 167
            Case Is = "4*22*"
                ja = 111 : je = 122
            Case Is = "6*22*"
                ja = 187 : je = 190
            Case Is = "4*32*"
                ja = 215 : je = 220
            Case Is = "2/m"
                ja = 10 : je = 15
            Case Is = "4/m"
                ja = 83 : je = 88
            Case Is = "6/m"
                ja = 175 : je = 176
            Case Is = "222/m"
                ja = 47 : je = 74
            Case Is = "422/m"
                ja = 123 : je = 142
            Case Is = "622/m"
                ja = 191 : je = 194
            Case Is = "1*"
                ja = 2 : je = 2
            Case Is = "3*"
                ja = 147 : je = 148
            Case Is = "4*"
                ja = 81 : je = 82
            Case Is = "6*"
                ja = 174 : je = 174
        End Select

        List空間群.Items.Clear()
        ' Str puts a leading space before positive numbers, and the padding makes every number
        ' four characters wide so the list lines up. For example, 5 becomes "   5" and 25 becomes
        ' "  25", while 143 already reads " 143" and is left unchanged.
        For j = ja To je
            s = Str(j)
            If Len(s) = 2 Then s = "  " & s
            If Len(s) = 3 Then s = " " & s
            List空間群.Items.Add(s & ":" & N230(j))
        Next
    End Sub

    ''' <summary>
    ''' Every scroll event redraws the whole plot through AllPlot using the new scale position.
    ''' </summary>
    Private Sub HScrollScale_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles HScrollScale.Scroll

        AllPlot()

    End Sub

End Class
