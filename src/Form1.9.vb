Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Space Group Drawing"
    ''' <summary>
    ''' Draws the symbols for groups 75 to 98: class 4 (75 to 80), -4 (81 and 82), 4/m (83 to 88)
    ''' and 422 (89 to 98).
    ''' </summary>
    Private Sub OsFindAndPlotSub075To098()

        ' There is no Case Else, so any other value of SuDeclar.SgNo, including 0, matches no case
        ' and nothing is drawn. Each string is passed exactly as written, so an edited code has to
        ' be one the receiving method accepts.
        Select Case SuDeclar.SgNo
            'Figure in International Tables Vol.A, No.II, 11.3, p.749. 
            Case 75
                ' 75 (P4) and 77 (P42) share "R2C4e" and differ only in the fourfold code, "R4C5"
                ' here against "R42C5" there. 83 and 84 repeat the same step from "R4" to "R42"
                ' with their starred codes.
                OSSymbol3DR2("R2C4e")
                OSSymbol3DR4("R4C5")
            Case 76
                ' 76 (P41) pairs "R21C4e" with "R41C5". 91 (P4122) draws the same two codes, with
                ' the R4 call first, and adds its arrows.
                OSSymbol3DR2("R21C4e")
                OSSymbol3DR4("R41C5")
            Case 77
                OSSymbol3DR2("R2C4e")
                OSSymbol3DR4("R42C5")
            Case 78
                ' 78 (P43) is the enantiomorph of 76 (P41), so the only difference from case 76 is
                ' "R43C5" in place of "R41C5".
                OSSymbol3DR2("R21C4e")
                OSSymbol3DR4("R43C5")
            Case 79
                ' 79, 80, 82, 87 and 88 are the body-centred groups in this method. Each one draws
                ' a code with "C4" not followed by "e" ("R21C4", "R4143C4" or "R21*C4H1/4"), which
                ' no primitive group here uses.
                OSSymbol3DR2("R21C4")
                ' Besides "R21C4", 79 (I4) draws 75's "R4C5" and then "R42C4e". The same three
                ' axis codes, in another order, are the axis calls of 97, 107 and 108.
                OSSymbol3DR4("R4C5")
                OSSymbol3DR4("R42C4e")
            Case 80
                ' "R2C9" is drawn only here and in 98, 109 and 110, and each of those cases also
                ' draws "R4143C4", so the two codes always occur together.
                OSSymbol3DR2("R2C9")
                OSSymbol3DR4("R4143C4")
            ' 81 (P-4) keeps 75's "R2C4e" and replaces "R4C5" with "R4bC5H0/1". That fourfold code
            ' is also drawn by every case from 111 to 122.
            Case 81
                OSSymbol3DR2("R2C4e")
                ' The two -4 groups draw their fourfold symbols only with "R4b" codes and have no
                ' plain "R4" call.
                OSSymbol3DR4("R4bC5H0/1")
            Case 82
                ' 82 (I-4) has no "R2C4e" call and draws "R21C4" instead. Its second fourfold
                ' code, "R4bC4eH1/4", is also drawn by 88, 119 to 122, 126, 141 and 142.
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R4bC4eH1/4")
                OSSymbol3DR2("R21C4")
            ' Every case from 83 on that calls OSSymbol3DMc uses either starred axis codes ("R4*",
            ' "R42*", "R2*", "R21*") or OSSymbol3DI calls, never both, and a starred code occurs
            ' only in a case that also calls OSSymbol3DMc. Keep that split when adding or editing
            ' a group.
            Case 83
                ' Every case that draws "m0/1" uses starred axis codes. The cases whose only plane
                ' code starts with "n" (85, 86, 125, 126, 129, 130, 133, 134, 137 and 138) draw an
                ' "I4" code instead.
                OSSymbol3DMc("m0/1")
                OSSymbol3DR2("R2*C4eH0/1")
                OSSymbol3DR4("R4*C5H0/1")
            Case 84
                OSSymbol3DMc("m0/1")
                OSSymbol3DR2("R2*C4eH0/1")
                OSSymbol3DR4("R42*C5H0/1")
            Case 85
                ' 85 and 86 differ in three strings: "R4C4e" becomes "R42C4e", and both "I4H0/1"
                ' and "n0/1" move to 1/4. In every case with an "I4" code, its fraction equals
                ' that of the "n" plane code, e.g. "I4H1/4" with "n1/4" in 86.
                OSSymbol3DR4("R4C4e")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DI("I4H0/1")
                OSSymbol3DMc("n0/1")
            Case 86
                OSSymbol3DR4("R42C4e")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DI("I4H1/4")
                OSSymbol3DMc("n1/4")
            Case 87
                ' 87's three axis codes and its two plane codes, "n1/4" and "m0/1", are exactly
                ' those of 139 and 140. Those cases draw them in a different order and add their
                ' OSSymbol3DMab and OSSymbol3DArrow calls.
                OSSymbol3DR4("R42*C4eH0/1")
                OSSymbol3DR4("R4*C5H0/1")
                OSSymbol3DR2("R21*C4H1/4")
                OSSymbol3DMc("n1/4")
                OSSymbol3DMc("m0/1")
            Case 88
                ' 88's three fourfold codes, its two "I" codes and its "b1/8" and "a3/8" plane
                ' codes all recur in 141 and 142. Editing one of these strings here leaves those
                ' cases out of step unless they are edited too.
                OSSymbol3DR4("R4bC4eH1/4")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R4143C4")
                ' These fractions, 1/8 and 3/8, are the same ones that appear in the two
                ' OSSymbol3DMc calls that follow.
                OSSymbol3DI("Ia6H1/8")
                OSSymbol3DI("Ib6H3/8")
                ' These plane codes begin with "b" and "a" rather than "m" or "n". Only 88, 141
                ' and 142 draw such codes.
                OSSymbol3DMc("b1/8")
                OSSymbol3DMc("a3/8")
                'Figure in International Tables Vol.B, Revised Edition II, 3.3, p.334.
            Case 89
                ' From 89 on, every "CAsw..." arrow call is matched by an "EAsw..." call with the
                ' same two fractions and the same Dis digit. A group that gets one of them without
                ' the other is out of line with every other case.
                OSSymbol3DR4("R4C5")
                OSSymbol3DR2("R2C4e")
                ' 89 (P422) draws one CAsw/EAsw pair and one head arrow. 93 (P4222) draws the same
                ' three arrow strings and differs only by "R42C5" in place of "R4C5".
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                ' In every matched pair the digits after "Asw" and "Ase" swap between the two
                ' strings: "CAsw2...Ase2" goes with "EAsw1...Ase1", and "CAsw1...Ase1" goes with
                ' "EAsw2...Ase2".
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
            Case 90
                ' Compared with 89, 90 (P4212) moves "C4e" to the R4 call and "C5" to the R2 call,
                ' and its head code starts with "A2Head1" where 89's starts with "A3Head2".
                OSSymbol3DR4("R4C4e")
                OSSymbol3DR2("R2C5")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY1111Dis1")
            Case 91
                OSSymbol3DR4("R41C5")
                OSSymbol3DR2("R21C4e")
                ' 91, 92, 95 and 96 are the only cases whose CAsw and EAsw strings carry two
                ' different fractions, e.g. 1/8 after "Asw" and 3/8 after "Ase" here. Every other
                ' pair repeats one fraction on both ends.
                OSSymbol3DArrow("CAsw2H1/8Ase2H3/8Dis1")
                OSSymbol3DArrow("EAsw1H1/8Ase1H3/8Dis1")
                ' 91 and 95 draw the same two head arrows, one at 1/4 with "XY1010" and one at 0/1
                ' with "XY0101".
                OSSymbol3DArrow("A3Head2H1/4XY1010Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY0101Dis1")
            Case 92
                OSSymbol3DR4("R41C4e")
                OSSymbol3DR2("R21C5")
                ' 92 keeps 91's CAsw/EAsw layout but uses the fractions 1/4 and 0/1. It draws two
                ' "A2Head1" heads where 91 draws two "A3Head2" heads.
                OSSymbol3DArrow("CAsw2H1/4Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H1/4Ase1H0/1Dis1")
                OSSymbol3DArrow("A2Head1H3/8XY1010Dis1")
                OSSymbol3DArrow("A2Head1H1/8XY0101Dis1")
            Case 93
                OSSymbol3DR2("R2C4e")
                OSSymbol3DR4("R42C5")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
            Case 94
                ' 94 differs from 90 in two strings: "R42C4e" replaces "R4C4e", and the head
                ' fraction is 1/4 instead of 0/1.
                OSSymbol3DR4("R42C4e")
                OSSymbol3DR2("R2C5")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("A2Head1H1/4XY1111Dis1")
            Case 95
                OSSymbol3DR4("R43C5")
                OSSymbol3DR2("R21C4e")
                ' 95 (P4322) is the enantiomorph of 91 (P4122). Its CAsw and EAsw calls carry the
                ' fractions 3/8 and 1/8 where 91 has 1/8 and 3/8.
                OSSymbol3DArrow("CAsw2H3/8Ase2H1/8Dis1")
                OSSymbol3DArrow("EAsw1H3/8Ase1H1/8Dis1")
                OSSymbol3DArrow("A3Head2H1/4XY1010Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY0101Dis1")
            Case 96
                ' 96 (P43212) is the enantiomorph of 92 (P41212). It draws "R43C4e" where 92 draws
                ' "R41C4e", and the two A2Head calls exchange the fractions 1/8 and 3/8 between
                ' XY1010 and XY0101.
                OSSymbol3DR4("R43C4e")
                OSSymbol3DR2("R21C5")
                OSSymbol3DArrow("CAsw2H1/4Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H1/4Ase1H0/1Dis1")
                OSSymbol3DArrow("A2Head1H1/8XY1010Dis1")
                OSSymbol3DArrow("A2Head1H3/8XY0101Dis1")
            Case 97
                ' 97 (I422) draws 89's three arrow strings plus a second CAsw/EAsw pair and a
                ' second head arrow. Its axis codes are those of 79.
                OSSymbol3DR4("R4C5")
                OSSymbol3DR4("R42C4e")
                OSSymbol3DR2("R21C4")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                ' Arrow calls ending in "Dis2" occur only in the body-centred groups 97, 98, 119,
                ' 120 and 139 to 142, each time alongside the matching "Dis1" pair.
                OSSymbol3DArrow("CAsw1H1/4Ase1H1/4Dis2")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                ' In every case that has one, the "Dis2" pair uses 1/4 on both ends and the
                ' opposite digits from the "Dis1" pair of the same case, which uses 0/1. Here
                ' "CAsw1...Dis2" stands against "CAsw2...Dis1".
                OSSymbol3DArrow("EAsw2H1/4Ase2H1/4Dis2")
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                ' The two head arrows, "A3Head2H0/1" and "A2Head1H1/4", are the same pair that 121
                ' and 139 draw.
                OSSymbol3DArrow("A2Head1H1/4XY1111Dis1")
            Case 98
                ' 98 (I4122) takes 80's axis codes and 97's two CAsw/EAsw pairs. It replaces the
                ' two "XY1111" heads with four heads, split between "XY1010" and "XY0101".
                OSSymbol3DR4("R4143C4")
                OSSymbol3DR2("R2C9")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("CAsw1H1/4Ase1H1/4Dis2")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("EAsw2H1/4Ase2H1/4Dis2")
                ' "A3Head1" and "A2Head2" occur only in 98, 122, 141 and 142, always as these four
                ' strings. 98, 122 and 141 use the same fractions, while 142 exchanges 1/8 and 3/8
                ' within each pair.
                OSSymbol3DArrow("A3Head1H3/8XY1010Dis1")
                OSSymbol3DArrow("A2Head2H1/8XY1010Dis1")
                OSSymbol3DArrow("A3Head1H1/8XY0101Dis1")
                OSSymbol3DArrow("A2Head2H3/8XY0101Dis1")
        End Select
    End Sub

    ''' <summary>
    ''' Draws groups 99 to 110 (class 4mm) and 111 to 122 (class -42m). Cases 99 to 110 make no
    ''' OSSymbol3DArrow call, while every case from 111 to 122 does. Any other number matches no
    ''' case and draws nothing.
    ''' </summary>
    Private Sub OsFindAndPlotSub099To122()

        ' In 99 to 106 each case makes exactly one R4 call and one R2 call. The groups are told
        ' apart mainly by their four OSSymbol3DMab codes: a matched a/b pair, then one code ending
        ' in "X" and one ending in "ab4".
        Select Case SuDeclar.SgNo
            Case 99
                ' The a/b codes always come as a pair with the same first letter and final digit,
                ' such as "mb3" with "ma3". Codes beginning with "m" or "c" end in 3, and those
                ' beginning with "n", "a" or "b" end in 2.
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("ma3")
                ' In every primitive case of this method and the next, the X code fixes the ab4
                ' code: "mX" goes with "aab4", "aX" with "mab4", "cX" with "nab4" and "nX" with
                ' "cab4".
                OSSymbol3DMab("mX")
                OSSymbol3DMab("aab4")
                OSSymbol3DR4("R4C5")
                OSSymbol3DR2("R2C4e")
            Case 100
                OSSymbol3DMab("aX")
                OSSymbol3DMab("mab4")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("aa2")
                OSSymbol3DR4("R4C5")
                OSSymbol3DR2("R2C4e")
            Case 101
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("mX")
                OSSymbol3DMab("aab4")
                OSSymbol3DR4("R42C5")
                OSSymbol3DR2("R2C4e")
            Case 102
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("mX")
                OSSymbol3DMab("aab4")
                ' 102 is the only case from 99 to 106 with "R42C4e" and "R2C5". 101, 105 and 106
                ' use "R42C5" with "R2C4e", and 99, 100, 103 and 104 use "R4C5" with "R2C4e".
                OSSymbol3DR4("R42C4e")
                OSSymbol3DR2("R2C5")
            Case 103
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cX")
                OSSymbol3DMab("nab4")
                OSSymbol3DR4("R4C5")
                OSSymbol3DR2("R2C4e")
            Case 104
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nX")
                OSSymbol3DMab("cab4")
                OSSymbol3DR4("R4C5")
                OSSymbol3DR2("R2C4e")
            Case 105
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("cX")
                OSSymbol3DMab("nab4")
                OSSymbol3DR4("R42C5")
                OSSymbol3DR2("R2C4e")
            Case 106
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("nX")
                OSSymbol3DMab("cab4")
                OSSymbol3DR4("R42C5")
                OSSymbol3DR2("R2C4e")
            Case 107
                ' 107 to 110 are body-centred. Each draws four a/b codes for OSSymbol3DMab where
                ' 99 to 106 draw two, plus the "R21C4" or "R4143C4" call.
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("mX")
                ' Unlike the primitive cases, 107 pairs "mX" with "cab4", and 108 pairs "cX" with
                ' "mab4". 121, 139 and 140 break the primitive pairing in the same way.
                OSSymbol3DMab("cab4")
                OSSymbol3DR4("R4C5")
                OSSymbol3DR4("R42C4e")
                OSSymbol3DR2("R21C4")
            Case 108
                ' 108 differs from 107 in its plane codes only. The "m" a/b codes become "c",
                ' "nb2"/"na2" become "bb2"/"aa2", and the X/ab4 pair becomes "cX"/"mab4". The
                ' three axis codes are unchanged.
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("cX")
                OSSymbol3DMab("mab4")
                OSSymbol3DR4("R4C5")
                OSSymbol3DR4("R42C4e")
                OSSymbol3DR2("R21C4")
            Case 109
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("na2")
                ' A "d16" code takes the place of the X/ab4 pair: 109, 110, 122, 141 and 142 each
                ' draw one and no X or ab4 code. "d16R" goes with the "m"/"n" pairs or stands
                ' alone in 122, and "d16L" goes with the "c"/"a"/"b" pairs.
                OSSymbol3DMab("d16R")
                OSSymbol3DR4("R4143C4")
                OSSymbol3DR2("R2C9")
            Case 110
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("d16L")
                OSSymbol3DR4("R4143C4")
                OSSymbol3DR2("R2C9")
            Case 111
                ' Cases 111 to 114 each draw one X/ab4 pair and one head arrow and no CAsw/EAsw
                ' pair. Cases 115 to 118 reverse this, drawing an a/b pair and a CAsw/EAsw pair
                ' and no head arrow.
                OSSymbol3DMab("mX")
                OSSymbol3DMab("aab4")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR2("R2C4e")
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
            Case 112
                OSSymbol3DMab("cX")
                OSSymbol3DMab("nab4")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR2("R2C4e")
                ' In 111 to 114 the head fraction follows the X code: "mX" and "aX" get 0/1, and
                ' "cX" and "nX" get 1/4. The head prefix is "A3Head2" in 111 and 112 and "A2Head1"
                ' in 113 and 114.
                OSSymbol3DArrow("A3Head2H1/4XY1111Dis1")
            Case 113
                OSSymbol3DMab("aX")
                OSSymbol3DMab("mab4")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR2("R2C4e")
                OSSymbol3DArrow("A2Head1H0/1XY1111Dis1")
            Case 114
                OSSymbol3DMab("nX")
                OSSymbol3DMab("cab4")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR2("R2C4e")
                OSSymbol3DArrow("A2Head1H1/4XY1111Dis1")
            Case 115
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR2("R2C4e")
                ' In 115 to 118 the CAsw/EAsw fractions follow the a/b codes: 0/1 with "ma3" and
                ' "aa2", and 1/4 with "ca3" and "na2". The "3" codes start with "CAsw2" and the
                ' "2" codes with "CAsw1".
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
            Case 116
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cb3")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR2("R2C4e")
                OSSymbol3DArrow("CAsw2H1/4Ase2H1/4Dis1")
                OSSymbol3DArrow("EAsw1H1/4Ase1H1/4Dis1")
            Case 117
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("bb2")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR2("R2C4e")
                OSSymbol3DArrow("CAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("EAsw2H0/1Ase2H0/1Dis1")
            Case 118
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nb2")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR2("R2C4e")
                OSSymbol3DArrow("CAsw1H1/4Ase1H1/4Dis1")
                OSSymbol3DArrow("EAsw2H1/4Ase2H1/4Dis1")
            Case 119
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nb2")
                OSSymbol3DR4("R4bC5H0/1")
                ' 119 to 122 are body-centred. Each adds "R4bC4eH1/4" and a "C4" screw-axis call
                ' to the codes used by the primitive groups 111 to 118.
                OSSymbol3DR4("R4bC4eH1/4")
                OSSymbol3DR2("R21C4")
                ' 119's a/b codes and arrows are those of 115 and 118 taken together, with 118's
                ' pair relabelled "Dis2". 120 likewise joins 117 with 116, and relabels 116's pair
                ' "Dis2".
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("CAsw1H1/4Ase1H1/4Dis2")
                OSSymbol3DArrow("EAsw2H1/4Ase2H1/4Dis2")
            Case 120
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("bb2")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R4bC4eH1/4")
                OSSymbol3DR2("R21C4")
                OSSymbol3DArrow("CAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("EAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("CAsw2H1/4Ase2H1/4Dis2")
                OSSymbol3DArrow("EAsw1H1/4Ase1H1/4Dis2")
            Case 121
                ' 121 and 122 draw head arrows instead of CAsw/EAsw pairs. 121's two heads are
                ' 97's pair, and 122's four are exactly 98's, so these strings have to change in
                ' both methods together.
                OSSymbol3DMab("mX")
                OSSymbol3DMab("cab4")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R4bC4eH1/4")
                OSSymbol3DR2("R21C4")
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrow("A2Head1H1/4XY1111Dis1")
            Case 122
                OSSymbol3DMab("d16R")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R4bC4eH1/4")
                OSSymbol3DR2("R21C4")
                OSSymbol3DArrow("A3Head1H3/8XY1010Dis1")
                OSSymbol3DArrow("A2Head2H1/8XY1010Dis1")
                OSSymbol3DArrow("A3Head1H1/8XY0101Dis1")
                OSSymbol3DArrow("A2Head2H3/8XY0101Dis1")
        End Select
    End Sub

    ''' <summary>
    ''' Draws groups 123 to 142 (class 4/mmm). Every case combines OSSymbol3DMc, OSSymbol3DMab,
    ''' OSSymbol3DArrow and OSSymbol3DR4 calls. Any other number matches no case and draws nothing.
    ''' </summary>
    Private Sub OsFindAndPlotSub123To142()

        ' Cases 123 to 138 share one shape. Each has one OSSymbol3DMc call, four OSSymbol3DMab
        ' calls, one head arrow and one CAsw/EAsw pair, then either a starred R4/R2 pair or two R4
        ' calls with an "I4" call.
        Select Case SuDeclar.SgNo
            Case 123
                ' 123 (P4/mmm) draws 99's four plane codes, 89's three arrow strings, and 83's
                ' plane code and starred axis codes.
                OSSymbol3DMc("m0/1")
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("mX")
                OSSymbol3DMab("aab4")
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DR4("R4*C5H0/1")
                OSSymbol3DR2("R2*C4eH0/1")
            Case 124
                ' 124 keeps 123's plane and axis codes, with three changes: each "m" a/b code
                ' becomes "c", the X/ab4 pair becomes "cX"/"nab4", and all three arrows move to
                ' 1/4.
                OSSymbol3DMc("m0/1")
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("cX")
                OSSymbol3DMab("nab4")
                OSSymbol3DArrow("A3Head2H1/4XY1111Dis1")
                OSSymbol3DArrow("CAsw2H1/4Ase2H1/4Dis1")
                OSSymbol3DArrow("EAsw1H1/4Ase1H1/4Dis1")
                OSSymbol3DR4("R4*C5H0/1")
                OSSymbol3DR2("R2*C4eH0/1")
            Case 125
                OSSymbol3DMc("n0/1")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("aX")
                OSSymbol3DMab("mab4")
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                ' 125 and 126 draw "R4C5" with an "R4bC4e" code whose fraction equals that of the
                ' "I4" code. 129, 130, 133, 134, 137 and 138 instead draw "R4bC5H0/1" with a plain
                ' "R4C4e" or "R42C4e".
                OSSymbol3DR4("R4C5")
                OSSymbol3DR4("R4bC4eH0/1")
                OSSymbol3DI("I4H0/1")
            Case 126
                OSSymbol3DMc("n1/4")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("nX")
                OSSymbol3DMab("cab4")
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DR4("R4C5")
                OSSymbol3DR4("R4bC4eH1/4")
                OSSymbol3DI("I4H1/4")
            Case 127
                OSSymbol3DMc("m0/1")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("aX")
                OSSymbol3DMab("mab4")
                OSSymbol3DArrow("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrow("CAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("EAsw2H0/1Ase2H0/1Dis1")
                ' 127 keeps 123's "m0/1" and starred axis codes. It changes the plane codes to
                ' "aa2"/"bb2" and "aX"/"mab4", uses an "A2Head1" head, and draws a CAsw1/EAsw2
                ' pair.
                OSSymbol3DR4("R4*C5H0/1")
                OSSymbol3DR2("R2*C4eH0/1")
            Case 128
                OSSymbol3DMc("m0/1")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("nX")
                OSSymbol3DMab("cab4")
                OSSymbol3DArrow("A2Head1H1/4XY1111Dis1")
                OSSymbol3DArrow("CAsw1H1/4Ase1H1/4Dis1")
                OSSymbol3DArrow("EAsw2H1/4Ase2H1/4Dis1")
                OSSymbol3DR4("R4*C5H0/1")
                OSSymbol3DR2("R2*C4eH0/1")
            Case 129
                OSSymbol3DMc("n0/1")
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("aX")
                OSSymbol3DMab("mab4")
                OSSymbol3DArrow("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R4C4e")
                OSSymbol3DI("I4H0/1")
            Case 130
                OSSymbol3DMc("n0/1")
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("nX")
                OSSymbol3DMab("cab4")
                OSSymbol3DArrow("A2Head1H1/4XY1111Dis1")
                OSSymbol3DArrow("CAsw2H1/4Ase2H1/4Dis1")
                OSSymbol3DArrow("EAsw1H1/4Ase1H1/4Dis1")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R4C4e")
                OSSymbol3DI("I4H0/1")
            Case 131
                OSSymbol3DMc("m0/1")
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("cX")
                OSSymbol3DMab("nab4")
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrow("CAsw2H1/4Ase2H1/4Dis1")
                OSSymbol3DArrow("EAsw1H1/4Ase1H1/4Dis1")
                ' 131, 132, 135 and 136 are the starred cases that use "R42*" where 123, 124, 127
                ' and 128 use "R4*".
                OSSymbol3DR4("R42*C5H0/1")
                OSSymbol3DR2("R2*C4eH0/1")
            Case 132
                OSSymbol3DMc("m0/1")
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("mX")
                OSSymbol3DMab("aab4")
                OSSymbol3DArrow("A3Head2H1/4XY1111Dis1")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DR4("R42*C5H0/1")
                OSSymbol3DR2("R2*C4eH0/1")
            Case 133
                OSSymbol3DMc("n1/4")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("cX")
                OSSymbol3DMab("nab4")
                OSSymbol3DArrow("A3Head2H1/4XY1111Dis1")
                OSSymbol3DArrow("CAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("EAsw2H0/1Ase2H0/1Dis1")
                ' 133, 134, 137 and 138 use "R42C4e" where 129 and 130 use "R4C4e". Their plane
                ' code and "I4" code sit at 1/4 instead of 0/1.
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R42C4e")
                OSSymbol3DI("I4H1/4")
            Case 134
                OSSymbol3DMc("n1/4")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("mX")
                OSSymbol3DMab("aab4")
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrow("CAsw1H1/4Ase1H1/4Dis1")
                OSSymbol3DArrow("EAsw2H1/4Ase2H1/4Dis1")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R42C4e")
                OSSymbol3DI("I4H1/4")
            Case 135
                OSSymbol3DMc("m0/1")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("nX")
                OSSymbol3DMab("cab4")
                OSSymbol3DArrow("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrow("CAsw1H1/4Ase1H1/4Dis1")
                OSSymbol3DArrow("EAsw2H1/4Ase2H1/4Dis1")
                OSSymbol3DR4("R42*C5H0/1")
                OSSymbol3DR2("R2*C4eH0/1")
            Case 136
                OSSymbol3DMc("m0/1")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("mX")
                OSSymbol3DMab("aab4")
                OSSymbol3DArrow("A2Head1H1/4XY1111Dis1")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                ' 136 is the only case with "R2*C5H0/1". It swaps "C4e" and "C5" between its R4
                ' and R2 codes, as 90 does against 89.
                OSSymbol3DR4("R42*C4eH0/1")
                OSSymbol3DR2("R2*C5H0/1")
            Case 137
                OSSymbol3DMc("n1/4")
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("nX")
                OSSymbol3DMab("cab4")
                OSSymbol3DArrow("A2Head1H1/4XY1111Dis1")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R42C4e")
                OSSymbol3DI("I4H1/4")
            Case 138
                OSSymbol3DMc("n1/4")
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("aX")
                OSSymbol3DMab("mab4")
                OSSymbol3DArrow("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrow("CAsw2H1/4Ase2H1/4Dis1")
                OSSymbol3DArrow("EAsw1H1/4Ase1H1/4Dis1")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R42C4e")
                OSSymbol3DI("I4H1/4")
            Case 139
                ' 139 to 142 are body-centred. They are the only cases here with two OSSymbol3DMc
                ' calls, and the only ones here with "Dis2" arrows.
                OSSymbol3DMc("m0/1")
                OSSymbol3DMc("n1/4")
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("mX")
                OSSymbol3DMab("cab4")
                ' 139's six arrow strings are 97's, and its plane and axis codes are 87's. 140
                ' exchanges every CAsw/EAsw digit and both head fractions, as 120 does against
                ' 119.
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrow("A2Head1H1/4XY1111Dis1")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("CAsw1H1/4Ase1H1/4Dis2")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("EAsw2H1/4Ase2H1/4Dis2")
                OSSymbol3DR4("R4*C5H0/1")
                OSSymbol3DR4("R42*C4eH0/1")
                OSSymbol3DR2("R21*C4H1/4")
            Case 140
                OSSymbol3DMc("m0/1")
                OSSymbol3DMc("n1/4")
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("cX")
                OSSymbol3DMab("mab4")
                OSSymbol3DArrow("A3Head2H1/4XY1111Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrow("CAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("CAsw2H1/4Ase2H1/4Dis2")
                OSSymbol3DArrow("EAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H1/4Ase1H1/4Dis2")
                OSSymbol3DR4("R4*C5H0/1")
                OSSymbol3DR4("R42*C4eH0/1")
                OSSymbol3DR2("R21*C4H1/4")
            Case 141
                ' The OSSymbol3DMc fractions 3/8 and 1/8 match the fractions of the two
                ' OSSymbol3DI calls at the end of this case.
                OSSymbol3DMc("a3/8")
                OSSymbol3DMc("b1/8")
                ' 141's a/b codes and "d16R" are 109's, its eight arrow strings are 98's, and its
                ' axis and "I" codes are 88's.
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("d16R")
                OSSymbol3DArrow("A3Head1H3/8XY1010Dis1")
                OSSymbol3DArrow("A3Head1H1/8XY0101Dis1")
                OSSymbol3DArrow("A2Head2H1/8XY1010Dis1")
                OSSymbol3DArrow("A2Head2H3/8XY0101Dis1")
                OSSymbol3DArrow("CAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("CAsw1H1/4Ase1H1/4Dis2")
                OSSymbol3DArrow("EAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("EAsw2H1/4Ase2H1/4Dis2")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R4bC4eH1/4")
                OSSymbol3DR4("R4143C4")
                OSSymbol3DI("Ia6H1/8")
                OSSymbol3DI("Ib6H3/8")
            Case 142
                OSSymbol3DMc("a3/8")
                OSSymbol3DMc("b1/8")
                ' 142 takes 110's plane codes in place of 109's, and exchanges the head fractions
                ' and the CAsw/EAsw digits. Its OSSymbol3DMc, axis and "I" codes are the same as
                ' 141's.
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("d16L")
                OSSymbol3DArrow("A3Head1H1/8XY1010Dis1")
                OSSymbol3DArrow("A3Head1H3/8XY0101Dis1")
                OSSymbol3DArrow("A2Head2H3/8XY1010Dis1")
                OSSymbol3DArrow("A2Head2H1/8XY0101Dis1")
                OSSymbol3DArrow("CAsw1H0/1Ase1H0/1Dis1")
                OSSymbol3DArrow("CAsw2H1/4Ase2H1/4Dis2")
                OSSymbol3DArrow("EAsw2H0/1Ase2H0/1Dis1")
                OSSymbol3DArrow("EAsw1H1/4Ase1H1/4Dis2")
                OSSymbol3DR4("R4bC5H0/1")
                OSSymbol3DR4("R4bC4eH1/4")
                OSSymbol3DR4("R4143C4")
                OSSymbol3DI("Ia6H1/8")
                OSSymbol3DI("Ib6H3/8")
        End Select
    End Sub
#End Region


End Class
