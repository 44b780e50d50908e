' Builds a table of the 230 space-group symbols indexed by their standard number, splits one
' symbol into a lattice letter and up to three axis parts, and adds a motif chosen by id. Name230
' must fill N230 before test230 or any other caller copies an entry into String230 and calls
' DeCode230. DeCode230 writes the parts into the shared S230 array and their count into Del230.
' selectionSu reads the shared MotifSelectId and passes that motif's fixed or cspA-derived numbers
' to comUadd1TR; an id it does not list adds nothing.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Module SuMakeStep

    '230個の宇宙群を入力する
    Public Sub Name230()

        ' Each index is the space group's standard number, so N230(n) can be looked up directly by
        ' number; entries are single-space separated, with the lattice letter first.
        N230(1) = "P 1"
        ' An asterisk follows a digit wherever the standard symbol puts an overbar on it
        ' (inversion), so "P 1*" is group 2 and "4*" in later entries is the bar-4 axis.
        N230(2) = "P 1*"

        ' Only the monoclinic groups 3 to 15 depend on the setting: with 單斜晶系bc = "c" the symmetry
        ' symbol sits in the third slot with A-centring and an a-glide; any other value gives the
        ' second-slot form with C-centring and a c-glide.
        If 單斜晶系bc = "c" Then
            N230(3) = "P 1 1 2"
            N230(4) = "P 1 1 21"
            N230(5) = "A 1 1 2"
            N230(6) = "P 1 1 m"
            N230(7) = "P 1 1 a"
            N230(8) = "A 1 1 m"
            N230(9) = "A 1 1 a"
            N230(10) = "P 1 1 2/m"
            N230(11) = "P 1 1 21/m"
            N230(12) = "A 1 1 2/m"
            N230(13) = "P 1 1 2/a"
            N230(14) = "P 1 1 21/a"
            N230(15) = "A 1 1 2/a"
        Else
            ' Default branch: unique-axis-b symbols, so for example entry 14 becomes "P 1 21/c 1",
            ' which DeCode230 splits into four parts.
            N230(3) = "P 1 2 1"
            N230(4) = "P 1 21 1"
            N230(5) = "C 1 2 1"
            N230(6) = "P 1 m 1"
            N230(7) = "P 1 c 1"
            N230(8) = "C 1 m 1"
            N230(9) = "C 1 c 1"
            N230(10) = "P 1 2/m 1"
            N230(11) = "P 1 21/m 1"
            N230(12) = "C 1 2/m 1"
            N230(13) = "P 1 2/c 1"
            N230(14) = "P 1 21/c 1"
            N230(15) = "C 1 2/c 1"
        End If

        ' From here on the symbols do not depend on the setting; orthorhombic full symbols such as
        ' "P 21/b 21/c 21/a" keep three parts after the lattice letter.
        N230(16) = "P 2 2 2"
        N230(17) = "P 2 2 21"
        N230(18) = "P 21 21 2"
        N230(19) = "P 21 21 21"
        N230(20) = "C 2 2 21"
        N230(21) = "C 2 2 2"
        N230(22) = "F 2 2 2"
        N230(23) = "I 2 2 2"
        N230(24) = "I 21 21 21"
        N230(25) = "P m m 2"
        N230(26) = "P m c 21"
        N230(27) = "P c c 2"
        N230(28) = "P m a 2"
        N230(29) = "P c a 21"
        N230(30) = "P n c 2"
        N230(31) = "P m n 21"
        N230(32) = "P b a 2"
        N230(33) = "P n a 21"
        N230(34) = "P n n 2"
        N230(35) = "C m m 2"
        N230(36) = "C m c 21"
        N230(37) = "C c c 2"
        N230(38) = "A m m 2"
        N230(39) = "A b m 2"
        N230(40) = "A m a 2"
        N230(41) = "A b a 2"
        N230(42) = "F m m 2"
        N230(43) = "F d d 2"
        N230(44) = "I m m 2"
        N230(45) = "I b a 2"
        N230(46) = "I m a 2"
        N230(47) = "P 2/m 2/m 2/m"
        N230(48) = "P 2/n 2/n 2/n"
        N230(49) = "P 2/c 2/c 2/m"
        N230(50) = "P 2/b 2/a 2/n"
        N230(51) = "P 21/m 2/m 2/a"
        N230(52) = "P 2/n 21/n 2/a"
        N230(53) = "P 2/m 2/n 21/a"
        N230(54) = "P 21/c 2/c 2/a"
        N230(55) = "P 21/b 21/a 2/m"
        N230(56) = "P 21/c 21/c 2/n"
        N230(57) = "P 2/b 21/c 21/m"
        N230(58) = "P 21/n 21/n 2/m"
        N230(59) = "P 21/m 21/m 2/n"
        N230(60) = "P 21/b 2/c 21/n"
        N230(61) = "P 21/b 21/c 21/a"
        N230(62) = "P 21/n 21/m 21/a"
        N230(63) = "C 2/m 2/c 21/m"
        N230(64) = "C 2/m 2/c 21/a"
        N230(65) = "C 2/m 2/m 2/m"
        N230(66) = "C 2/c 2/c 2/m"
        N230(67) = "C 2/m 2/m 2/a"
        N230(68) = "C 2/c 2/c 2/a"
        N230(69) = "F 2/m 2/m 2/m"
        N230(70) = "F 2/d 2/d 2/d"
        N230(71) = "I 2/m 2/m 2/m"
        N230(72) = "I 2/b 2/a 2/m"
        N230(73) = "I 2/b 2/c 2/a"
        N230(74) = "I 2/m 2/m 2/a"
        N230(75) = "P 4"
        N230(76) = "P 41"
        N230(77) = "P 42"
        N230(78) = "P 43"
        N230(79) = "I 4"
        N230(80) = "I 41"
        N230(81) = "P 4*"
        N230(82) = "I 4*"
        N230(83) = "P 4/m"
        N230(84) = "P 42/m"
        N230(85) = "P 4/n"
        N230(86) = "P 42/n"
        N230(87) = "I 4/m"
        N230(88) = "I 41/a"
        N230(89) = "P 4 2 2"
        N230(90) = "P 4 21 2"
        N230(91) = "P 41 2 2"
        N230(92) = "P 41 21 2"
        N230(93) = "P 42 2 2"
        N230(94) = "P 42 21 2"
        N230(95) = "P 43 2 2"
        N230(96) = "P 43 21 2"
        N230(97) = "I 4 2 2"
        N230(98) = "I 41 2 2"
        N230(99) = "P 4 m m"
        N230(100) = "P 4 b m"
        N230(101) = "P 42 c m"
        N230(102) = "P 42 n m"
        N230(103) = "P 4 c c"
        N230(104) = "P 4 n c"
        N230(105) = "P 42 m c"
        N230(106) = "P 42 b c"
        N230(107) = "I 4 m m"
        N230(108) = "I 4 c m"
        N230(109) = "I 41 m d"
        N230(110) = "I 41 c d"
        N230(111) = "P 4* 2 m"
        N230(112) = "P 4* 2 c"
        N230(113) = "P 4* 21 m"
        N230(114) = "P 4* 21 c"
        ' Trigonal groups start here; R-lattice symbols carry only two parts after the letter (for
        ' example "R 3 m"), so DeCode230 gives Del230 = 3 for them.
        N230(115) = "P 4* m 2"
        N230(116) = "P 4* c 2"
        N230(117) = "P 4* b 2"
        N230(118) = "P 4* n 2"
        N230(119) = "I 4* m 2"
        N230(120) = "I 4* c 2"
        N230(121) = "I 4* 2 m"
        N230(122) = "I 4* 2 d"
        N230(123) = "P 4/m 2/m 2/m"
        N230(124) = "P 4/m 2/c 2/c"
        N230(125) = "P 4/n 2/b 2/m"
        N230(126) = "P 4/n 2/n 2/c"
        N230(127) = "P 4/m 21/b 2/m"
        N230(128) = "P 4/m 21/n 2/c"
        N230(129) = "P 4/n 21/m 2/m"
        N230(130) = "P 4/n 21/c 2/c"
        N230(131) = "P 42/m 2/m 2/c"
        N230(132) = "P 42/m 2/c 2/m"
        N230(133) = "P 42/n 2/b 2/c"
        N230(134) = "P 42/n 2/n 2/m"
        N230(135) = "P 42/m 21/b 2/c"
        N230(136) = "P 42/m 21/n 2/m"
        N230(137) = "P 42/n 21/m 2/c"
        N230(138) = "P 42/n 21/c 2/m"
        N230(139) = "I 4/m 2/m 2/m"
        N230(140) = "I 4/m 2/c 2/m"
        N230(141) = "I 41/a 2/m 2/d"
        N230(142) = "I 41/a 2/c 2/d"
        N230(143) = "P 3"
        N230(144) = "P 31"
        N230(145) = "P 32"
        N230(146) = "R 3"
        N230(147) = "P 3*"
        N230(148) = "R 3*"
        N230(149) = "P 3 1 2"
        N230(150) = "P 3 2 1"
        N230(151) = "P 31 1 2"
        N230(152) = "P 31 2 1"
        N230(153) = "P 32 1 2"
        N230(154) = "P 32 2 1"
        N230(155) = "R 3 2"
        N230(156) = "P 3 m 1"
        N230(157) = "P 3 1 m"
        N230(158) = "P 3 c 1"
        N230(159) = "P 3 1 c"
        N230(160) = "R 3 m"
        N230(161) = "R 3 c"
        N230(162) = "P 3* 1 2/m"
        N230(163) = "P 3* 1 2/c"
        N230(164) = "P 3* 2/m 1"
        N230(165) = "P 3* 2/c 1"
        N230(166) = "R 3* 2/m"
        ' Cubic symbols place the 3 or 3* in the second or third part, so S230(3) is not always
        ' the same kind of axis across groups.
        N230(167) = "R 3* 2/c"
        N230(168) = "P 6"
        N230(169) = "P 61"
        N230(170) = "P 65"
        N230(171) = "P 62"
        N230(172) = "P 64"
        N230(173) = "P 63"
        N230(174) = "P 6*"
        N230(175) = "P 6/m"
        N230(176) = "P 63/m"
        N230(177) = "P 6 2 2"
        N230(178) = "P 61 2 2"
        N230(179) = "P 65 2 2"
        N230(180) = "P 62 2 2"
        N230(181) = "P 64 2 2"
        N230(182) = "P 63 2 2"
        N230(183) = "P 6 m m"
        N230(184) = "P 6 c c"
        N230(185) = "P 63 c m"
        N230(186) = "P 63 m c"
        N230(187) = "P 6* m 2"
        N230(188) = "P 6* c 2"
        N230(189) = "P 6* 2 m"
        N230(190) = "P 6* 2 c"
        N230(191) = "P 6/m 2/m 2/m"
        N230(192) = "P 6/m 2/c 2/c"
        N230(193) = "P 63/m 2/c 2/m"
        N230(194) = "P 63/m 2/m 2/c"
        N230(195) = "P 2 3"
        N230(196) = "F 2 3"
        N230(197) = "I 2 3"
        N230(198) = "P 21 3"
        N230(199) = "I 21 3"
        N230(200) = "P 2/m 3*"
        N230(201) = "P 2/n 3*"
        N230(202) = "F 2/m 3*"
        N230(203) = "F 2/d 3*"
        N230(204) = "I 2/m 3*"
        N230(205) = "P 21/a 3*"
        N230(206) = "I 21/a 3*"
        N230(207) = "P 4 3 2"
        N230(208) = "P 42 3 2"
        N230(209) = "F 4 3 2"
        N230(210) = "F 41 3 2"
        N230(211) = "I 4 3 2"
        N230(212) = "P 43 3 2"
        N230(213) = "P 41 3 2"
        N230(214) = "I 41 3 2"
        N230(215) = "P 4* 3 m"
        N230(216) = "F 4* 3 m"
        N230(217) = "I 4* 3 m"
        N230(218) = "P 4* 3 n"
        N230(219) = "F 4* 3 c"
        N230(220) = "I 4* 3 d"
        N230(221) = "P 4/m 3* 2/m"
        N230(222) = "P 4/n 3* 2/n"
        N230(223) = "P 42/m 3* 2/n"
        N230(224) = "P 42/n 3* 2/m"
        N230(225) = "F 4/m 3* 2/m"
        N230(226) = "F 4/m 3* 2/c"
        N230(227) = "F 41/d 3* 2/m"
        N230(228) = "F 41/d 3* 2/c"
        N230(229) = "I 4/m 3* 2/m"
        N230(230) = "I 41/a 3* 2/d"
    End Sub

    '230個の宇宙群を解読する
    Private Sub DeCode230()

        ' pp records where each run of spaces begins; it has room for indices 1 to 3, which
        ' matches the most separators any N230 entry has (three, giving four parts).
        Dim cnt, Num As Integer
        Dim pp(3) As Integer
        Dim fg As Integer
        ' Clearing all four slots first means a short symbol does not leave parts from the
        ' previously decoded symbol in S230(3) or S230(4).
        For cnt = 1 To 4
            S230(cnt) = ""
        Next cnt
        ' L ends up holding the character count, which is used as a number in the Mid calls below.
        Dim L As String = Len(String230)
        Num = 0
        fg = 0
        ' fg is 1 while inside a run of spaces, so only the first space of each run is counted;
        ' two adjacent spaces still count as one separator.
        For cnt = 1 To L
            Dim ch As String = Mid(String230, cnt, 1)
            If ch = " " Then
                If fg = 0 Then
                    fg = 1
                    Num = Num + 1
                    pp(Num) = cnt
                End If
            Else
                fg = 0
            End If
        Next cnt
        S230(1) = Mid(String230, 1, 1)
        For cnt = 1 To Num
            If cnt = Num Then
                ' The last part runs from its separator to the end of the string. For "P 21/c 21/c
                ' 2/n" (L = 15, pp = 2, 7, 12) this is Mid(s, 12, 4) = " 2/n", trimmed to "2/n".
                S230(cnt + 1) = Trim(Mid(String230, pp(cnt), L - pp(cnt) + 1))
            Else
                ' Middle parts include both bounding spaces and are then trimmed. In the same
                ' example Mid(s, 2, 6) = " 21/c " becomes "21/c".
                S230(cnt + 1) = Trim(Mid(String230, pp(cnt), pp(cnt + 1) - pp(cnt) + 1))
            End If
        Next cnt
        ' Del230 is the number of parts including the lattice letter: "P 1" gives 2 and full
        ' orthorhombic symbols give 4.
        Del230 = Num + 1
    End Sub

    Private Sub test230()

        Dim cnt As Integer

        ' Walks every table entry through DeCode230 and prints the part count and the four slots
        ' to the debug output, so Name230 has to have run first or the strings are empty.
        For cnt = 1 To 230
            String230 = N230(cnt)
            DeCode230()
            Debug.Print(cnt, Del230, "--", S230(1), S230(2), S230(3), S230(4))
        Next cnt
    End Sub

    Public Sub selectionSu()

        ' intRet and BetaAll are passed to every call with no value set here.
        Dim intRet As Single
        Dim BetaAll As Single

        ' The If blocks are not chained with ElseIf, but every id string is different, so at most
        ' one branch runs for a given MotifSelectId.
        If (MotifSelectId = "Ball-xyz-CE") Then
            ' Only this Ball entry passes 1 in the seventh position and 0.2 in the second; the
            ' other Ball entries pass 0 and 0.04 or 0.1, and every Ball entry passes 9 and 5 as
            ' the eighth and ninth values.
            comUadd1TR("Ball", 0.2, 1, 1, 1, intRet, 1, 9, 5, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "Ball-xyz-C4") Then
            comUadd1TR("Ball", 0.04, 0.76, 0.87, 0.95, intRet, 0, 9, 5, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "Ball-xyz-C8") Then
            comUadd1TR("Ball", 0.04, 0.32, 0.4, 0.46, intRet, 0, 9, 5, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "Ball-xyz-C87") Then
            comUadd1TR("Ball", 0.04, -0.32, -0.4, -0.46, intRet, 0, 9, 5, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "Ball-xyz-C") Then
            comUadd1TR("Ball", 0.04, 0.15, 0.07, 0.24, intRet, 0, 9, 5, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "Ball-xyz-T") Then
            comUadd1TR("Ball", 0.1, 0.7, -0.2, 0.1, intRet, 0, 9, 5, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "Ball-xyz") Then
            comUadd1TR("Ball", 0.1, 0.2, 0.4, 0.1, intRet, 0, 9, 5, 0, BetaAll, "", "", "")
        End If


        ' For the xy0, 0yz, x0z and 000 ids, a 0 in the id matches a 0 in the third, fourth or
        ' fifth argument, for example "Ball-0yz" passes 0, 0.4, 0.45.
        If (MotifSelectId = "Ball-xy0") Then
            comUadd1TR("Ball", 0.1, 0.4, 0.45, 0, intRet, 0, 9, 5, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "Ball-0yz") Then
            comUadd1TR("Ball", 0.1, 0, 0.4, 0.45, intRet, 0, 9, 5, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "Ball-x0z") Then
            comUadd1TR("Ball", 0.1, 0.4, 0, 0.45, intRet, 0, 9, 5, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "Ball-000") Then
            comUadd1TR("Ball", 0.1, 0, 0, 0, intRet, 0, 9, 5, 0, BetaAll, "", "", "")
        End If

        ' The second argument is computed from cspA instead of being a fixed number, so it changes
        ' with cspA.
        If (MotifSelectId = "Ball-000-FCC") Then
            comUadd1TR("Ball", cspA / cosLorderel(45) / 4.0, 0, 0, 0, intRet, 0, 9, 5, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "Ball-000-HCP") Then
            ' Both values scale with cspA: with cspA = 2 this passes 0.5 as the second argument
            ' and 1.0 as the fourth, with the third and fifth at 0.
            comUadd1TR("Ball", cspA / 4, 0, cspA / 2, 0, intRet, 0, 9, 5, 0, BetaAll, "", "", "")
        End If

        '-----------------------------------自由にいじる-------------------------------------------------------

        '単位Flag-ｙ方向
        If (MotifSelectId = "RFlagXY0-xyz") Then
            ' Flag entries pass 0 and 2 as the eighth and ninth values, where Ball entries pass 9
            ' and 5; the motif name ("RFlagXY-y") is not the same string as the id.
            comUadd1TR("RFlagXY-y", 0.7, 0.1, 0.11, 0.13, intRet, 0, 0, 2, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "RFlagXY0-xyz-3") Then
            ' The twelfth argument is a letter followed by a signed number ("z-30", "z40", "z45");
            ' entries without one pass an empty string.
            comUadd1TR("RFlagXY-y", 0.7, 0.06, 0.16, 0.1, intRet, 0, 0, 2, 0, BetaAll, "z-30", "", "")
        End If

        If (MotifSelectId = "LFlagXY0-xyz") Then
            comUadd1TR("LFlagXY-x", 0.7, 0.18, 0.11, 0.1, intRet, 0, 0, 2, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "LFlagXY0-xyz-3") Then
            comUadd1TR("LFlagXY-x", 0.7, 0.2, 0, 0.1, intRet, 0, 0, 2, 0, BetaAll, "z40", "", "")
        End If

        If (MotifSelectId = "LFlagXY0-xyz-H") Then
            comUadd1TR("LFlagXY-x", 0.6, 0.25, 0.11, 0.1, intRet, 0, 0, 2, 0, BetaAll, "z-30", "", "")
        End If

        If (MotifSelectId = "LFlagXY0-xyz-C") Then
            comUadd1TR("LFlagXY-x", 0.4, 0.05, 0, 0, intRet, 0, 0, 2, 0, BetaAll, "z45", "", "")
            ' Only this id makes further calls after comUadd1TR: D3Origin on Cmatrix, then
            ' D3Translation with CubicScale as the third argument and zeros as the first two, then
            ' D3ChangeCoordinateStay on No1, Attri1 and xYz1, in that order.
            SuSubFun.D3Origin(Cmatrix)
            SuSubFun.D3Translation(0, 0, CubicScale)
            SuSubFun.D3ChangeCoordinateStay(No1, Attri1, xYz1)
        End If

        If (MotifSelectId = "LFlagXY-xy-H") Then
            comUadd1TR("LFlagXY-x", 0.7, 0.2, 0.1, 0, intRet, 0, 0, 2, 0, BetaAll, "z-30", "", "")
        End If


        If (MotifSelectId = "RFlagXY-xy") Then
            comUadd1TR("RFlagXY-y", 0.7, 0.1, 0.11, 0, intRet, 0, 0, 2, 0, BetaAll, "", "", "")
        End If

        ' From here down, the single-axis flag ids put 0.1 only in the coordinate position that
        ' the id's last letter names and 0 in the other two.
        If (MotifSelectId = "RFlagXY-x") Then
            comUadd1TR("RFlagXY-x", 0.7, 0.1, 0, 0, intRet, 0, 0, 2, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "LFlagXY-x") Then
            comUadd1TR("LFlagXY-x", 0.7, 0.1, 0, 0, intRet, 0, 0, 2, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "RFlagXY-y") Then
            comUadd1TR("RFlagXY-y", 0.7, 0, 0.1, 0, intRet, 0, 0, 2, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "LFlagXY-y") Then
            comUadd1TR("LFlagXY-y", 0.7, 0, 0.1, 0, intRet, 0, 0, 2, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "LFlagYZ-y") Then
            comUadd1TR("LFlagYZ-y", 0.7, 0, 0.1, 0, intRet, 0, 0, 2, 0, BetaAll, "", "", "")
        End If

        If (MotifSelectId = "LFlagZX-z") Then
            comUadd1TR("LFlagZX-z", 0.7, 0, 0, 0.1, intRet, 0, 0, 2, 0, BetaAll, "", "", "")
        End If

    End Sub

End Module
