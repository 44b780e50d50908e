' Turns the number in SuDeclar.SgNo into a fixed sequence of OSSymbol3D calls, each given a short
' code string, through three Select Case blocks covering 16 to 46, 143 to 167 and 168 to 194.
' Within each range every number has its own Case, and there is no Case Else, so a number outside
' the range of the Sub that runs makes no call at all. The Subs keep no state of their own and
' only read SuDeclar.SgNo, so it has to hold the wanted number before one of them is called. The
' calls in a Case run in the order written. Many Cases reuse the strings of neighbouring Cases,
' and fractions inside strings of the same Case are kept in step with each other, as noted below.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Numbers 16 to 24 pass their codes to OSSymbol3DArrow and 25 to 46 to OSSymbol3DMab, never
    ''' both, and every Case also calls OSSymbol3DR2 at least once.
    ''' </summary>
    Private Sub OsFindAndPlotSub016To046()
        ' A value below 16 or above 46 matches no Case, and the Sub returns without making any
        ' call.
        Select Case SuDeclar.SgNo
            Case 16
                '  NT15 R1C11=NT14 R1C9 
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DR2("R2C9")

            ' Case 16's single XY1111 arrow is split here into an XY1010 arrow at H0/1 and an
            ' XY0101 arrow at H1/4, the two patterns together giving back 1111, and the R2 code
            ' becomes R21C9.
            Case 17
                '  NT14 R3C11H0/1=NT14 R3C11H1/4 ;R2C4==R2C9   R2C9-1/2,y,midz 
                OSSymbol3DArrow("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head2H1/4XY0101Dis1")
                OSSymbol3DR2("R21C9")

            Case 18
                '  NT14 R2C11=NT14 R2C9 
                OSSymbol3DArrow("A2Head1H0/1XY1111Dis1")
                OSSymbol3DR2("R2C9")

            ' Uses the A2Head1 XY1010 arrow at H0/1, which also appears in Case 20, with an A3
            ' XY0101 arrow at H1/4, but its R2 code is R21Cb6.
            Case 19
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head1H1/4XY0101Dis1")
                OSSymbol3DR2("R21Cb6")
            Case 20
                OSSymbol3DArrow("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head2H1/4XY0101Dis1")
                OSSymbol3DArrow("A2Head1H1/4XY0101Dis1")
                OSSymbol3DR2("R21C9")
                OSSymbol3DR2("R21C4")
            Case 21
                '  NT14 R3C10=NT14 R2C11   R2C4==R2C9 x+1/2,y,z  R2C9 
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY1111Dis1")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R2C4")
            ' The Dis1 pair at H0/1 is followed by a Dis2 pair at H1/4 with the Head numbers
            ' swapped (A3 takes Head1, A2 takes Head2), then four R2 codes that include both
            ' R21Ca6 and R21Cb6.
            Case 22
                '  NT13 R3C10aH0/1=NT14 R3C10aH1/4 ;R21Ca6==R2Ca6  R21Ca6-1/4,y,midz
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrow("A3Head1H1/4XY1111Dis2")
                OSSymbol3DArrow("A2Head2H1/4XY1111Dis2")
                OSSymbol3DR2("R21Ca6")
                OSSymbol3DR2("R21Cb6")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R2C4")
            ' Differs from Case 21 in that the A2 arrow moves to H1/4 and the second R2 code is
            ' R21C4 instead of R2C4.
            Case 23
                '  NT14 R3C10a=NT14 R2C9   x+1/2y+1/2,z
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrow("A2Head1H1/4XY1111Dis1")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21C4")
            ' The only Case in 16 to 24 whose first arrow is not at H0/1: both A3 arrows sit at
            ' H1/4 and both A2 arrows at H0/1, while the Head numbers swap between the XY1010 and
            ' XY0101 halves.
            Case 24
                '  NT14 R2C10H0/1=NT14 R2C10H1/4 ;R2Ca6==R21Ca6  R2Ca6-1/4,mid=y,
                OSSymbol3DArrow("A3Head2H1/4XY1010Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head1H1/4XY0101Dis1")
                OSSymbol3DArrow("A2Head2H0/1XY0101Dis1")
                OSSymbol3DR2("R21Cb6")
                OSSymbol3DR2("R2Ca6")
            Case 25
                '  R1C11=viewed along  cR1C9==viewed along a  R1C11
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                '-------The midpoint of ma3 is not "1/4,y,z", but "1/4,0.57,z" 
                OSSymbol3DR2("R2C9")
            Case 26
                '  R1C11=c viewed along  cR1C9 viewed along  aR1C11
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("mb3")
                OSSymbol3DR2("R21C9")
            Case 27
                '  R1C11=c viewed along  cR1C9 viewed along  aR1C11
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cb3")
                OSSymbol3DR2("R2C9")
            Case 28
                '  R1C11a1=c viewed along  cR1C9 viewed along  aR1C11
                OSSymbol3DMab("aa3")
                OSSymbol3DMab("mb2")
                OSSymbol3DR2("R2C9")
            Case 29
                '  R1C11=cviewed along 1 aR1C9 viewed along  aR1C11
                OSSymbol3DMab("aa3")
                OSSymbol3DMab("cb2")
                OSSymbol3DR2("R21C9")
            Case 30
                '  R1C11=c viewed along 1  aR1C11=c viewed along 1  a
                OSSymbol3DMab("ca2")
                OSSymbol3DMab("nb3")
                OSSymbol3DR2("R2C9")
            Case 31
                '  R1C11=NT25 c viewed along 1 R1C10aNT27 c viewed along 1 
                OSSymbol3DMab("na3")
                OSSymbol3DMab("mb3")
                OSSymbol3DR2("R21Cb6")

            Case 32
                '  R1C11a=NT25 b viewed along 1 R1C11aNT27 b viewed along 1 
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("bb2")
                OSSymbol3DR2("R2C9")
            Case 33
                'R1C11a=NT25 b viewed along 1 R1C11N1 b viewed along 1
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("nb2")
                OSSymbol3DR2("R21C9")
            Case 34
                '  R1C11N1=N1 b viewed along 1 R1C11=N1 viewed along 1
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nb2")
                OSSymbol3DR2("R2C9")
            Case 35
                'R1C11aN2=N1 b viewed along 1 N2=N1 viewed along 1
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                OSSymbol3DR2("R2C9")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("bb2")
                OSSymbol3DR2("R2C4")
            Case 36
                '  R1C11aN2=NT25 b viewed along 1 N2 viewed along 1
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("mb3")
                OSSymbol3DR2("R21C9")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("bb2")
                OSSymbol3DR2("R21C4")
            Case 37
                '  R1C11aN2=NT25 b viewed along 1 N2 viewed along 1
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cb3")
                OSSymbol3DR2("R2C9")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nb2")
                OSSymbol3DR2("R2C4")
            Case 38
                '  R1C11viewed along  cR1C10aNT27c viewed along  a
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("ca2")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21Ca6")
            Case 39
                '  R1C11=c viewed along cR1C10=a viewed alongc 
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("bb3")
                OSSymbol3DMab("ma2")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21Ca6")
            Case 40
                '  R1C11= c viewed along cR1C10A1=a viewed along c 
                OSSymbol3DMab("aa3")
                OSSymbol3DMab("mb2")
                OSSymbol3DMab("na2")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21Ca6")
            Case 41
                '  R1C11=c viewed along cR1C10=a viewed along c 
                OSSymbol3DMab("na3")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("aa2")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21Ca6")

            Case 42
                '  R1C11N1,midz=c viewed along cR1C10aN2,midz=a viewed along c 
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("ca2")
                OSSymbol3DMab("cb2")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21Ca6")
                OSSymbol3DR2("R21Cb6")
                OSSymbol3DR2("R2C4")
            Case 43
                ' The one Case in this block that uses a single OSSymbol3DMab code, dab16. It is
                ' followed by the same four R2 codes as Case 42.
                OSSymbol3DMab("dab16")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21Ca6")
                OSSymbol3DR2("R21Cb6")
                OSSymbol3DR2("R2C4")
            Case 44
                '  R1C11N1=c viewed along cR1C10aN2=a viewed along c 
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nb2")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21C4")

            Case 45
                '"  Pbam 55 R1C11N1"is a C-type translation, so that "N1"is original and "N2"is add ex.
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("bb2")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21C4")


            Case 46
                '  R1C11=NT25 c viewed along  cR1C10aNT27c viewed along  a
                OSSymbol3DMab("aa3")
                OSSymbol3DMab("nb3")
                OSSymbol3DMab("ca2")
                OSSymbol3DMab("mb2")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21C4")
        End Select
    Exit Sub
End Sub

    ''' <summary>
    ''' Every Case from 143 to 167 calls OSSymbol3DR3 at least twice, and later Cases add
    ''' OSSymbol3DI, the TriABC arrow routines, OSSymbol3DArrowHexgonal and, from 156 on,
    ''' OSSymbol3DMab codes containing a T.
    ''' </summary>
    Private Sub OsFindAndPlotSub143To167()
        Select Case SuDeclar.SgNo
            ' Cases 143, 144 and 145 differ only in the prefix R3, R31 or R32 on the same C4 and
            ' C2 codes.
            Case 143
                OSSymbol3DR3("R3C4")
                OSSymbol3DR3("R3C2")
            Case 144
                OSSymbol3DR3("R31C4")
                OSSymbol3DR3("R31C2")
            Case 145
                OSSymbol3DR3("R32C4")
                OSSymbol3DR3("R32C2")
            Case 146
                ' OSSymbol3DR3AddLine is called before the R3 codes in each of Cases 146, 148 and
                ' 155, which combine C6 with R3132C13 and make no OSSymbol3DMab call. Cases 160,
                ' 161 and 166 also use R3132C13 but make no OSSymbol3DR3AddLine call.
                OSSymbol3DR3AddLine("solid", 1)
                OSSymbol3DR3("R3C4")
                OSSymbol3DR3("R3C6")
                OSSymbol3DR3("R3132C13")
            Case 147
                OSSymbol3DR3("R3*C4")
                OSSymbol3DR3("R3C2")
                ' I5H0/1 goes with the starred R3*C4 code here and again in Cases 162 to 165,
                ' whereas Case 148 pairs its starred codes with I8 and I10.
                OSSymbol3DI("I5H0/1")
            Case 148
                OSSymbol3DR3AddLine("solid", 1)
                OSSymbol3DR3("R3*C4")
                OSSymbol3DR3("R3*C6")
                OSSymbol3DR3("R3132C13")
                OSSymbol3DI("I8")
                OSSymbol3DI("I10")
            Case 149
                OSSymbol3DR3("R3C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DArrowTriABC("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrowTriABC("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrowTriABC("cbaA0/1B1/6C1/3")
                ' Each Tce1 string repeats the H fractions of the arrows in its Case. With XY1111
                ' arrows, A, B and C all take the one H value, so H0/1 gives A0/1B0/1C0/1 here.
                OSSymbol3DArrowTriABCce("Tce1A0/1B0/1C0/1")
            Case 150
                OSSymbol3DR3("R3C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DArrowTriABCce("Tce2D0/1E0/1F0/1")
            Case 151
                OSSymbol3DR3("R31C4")
                OSSymbol3DR3("R31C2")
                ' The XY1010 arrows sit at H0/1 and the XY0101 arrows at H1/6, and these return as
                ' A0/1 and B1/6 in the Tce1 string below.
                OSSymbol3DArrowTriABC("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrowTriABC("A3Head2H1/6XY0101Dis1")
                OSSymbol3DArrowTriABC("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrowTriABC("A2Head1H1/6XY0101Dis1")
                OSSymbol3DArrowTriABC("cbaA0/1B1/6C1/3")
                OSSymbol3DArrowTriABCce("Tce1A0/1B1/6C1/3")
            Case 152
                OSSymbol3DR3("R31C4")
                OSSymbol3DR3("R31C2")
                ' The even Cases 150, 152 and 154 call only a Tce2 string after their R3 codes,
                ' and its E and F are the B and C of the preceding odd Case's Tce1 with the two
                ' swapped: B1/6C1/3 in 151 becomes E1/3F1/6 here.
                OSSymbol3DArrowTriABCce("Tce2D0/1E1/3F1/6")
            Case 153
                OSSymbol3DR3("R32C4")
                OSSymbol3DR3("R32C2")
                OSSymbol3DArrowTriABC("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrowTriABC("A3Head2H1/3XY0101Dis1")
                OSSymbol3DArrowTriABC("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrowTriABC("A2Head1H1/3XY0101Dis1")
                ' Matches Case 151 except that 1/3 replaces 1/6 for the XY0101 arrows, which gives
                ' B1/3 in Tce1, and the cba string's B and C fractions trade places.
                OSSymbol3DArrowTriABC("cbaA0/1B1/3C1/6")
                OSSymbol3DArrowTriABCce("Tce1A0/1B1/3C1/6")
            Case 154
                OSSymbol3DR3("R32C4")
                OSSymbol3DR3("R32C2")
                OSSymbol3DArrowTriABCce("Tce2D0/1E1/6F1/3")

            Case 155
                OSSymbol3DR3AddLine("solid", 1)
                OSSymbol3DR3("R3C4")
                OSSymbol3DR3("R3C6")
                OSSymbol3DR3("R3132C13")
                ' The three H fractions 0, 1/6 and 1/3 match Case 166. Case 167 shifts each one by
                ' 1/12, giving 1/12, 1/4 and 5/12.
                OSSymbol3DArrowHexgonal("H0/1H1/6H1/3")
            Case 156
                ' Cases 156 to 159 each pair a T code ending in 8 or 4 with one ending in 5j or
                ' 5i, a with m in 156 and 157 and n with c in 158 and 159. The same pairs return
                ' in Cases 162 to 165 and 183 to 194.
                OSSymbol3DMab("aT8")
                OSSymbol3DMab("mT5j")
                OSSymbol3DR3("R3C4")
                OSSymbol3DR3("R3C2")
            Case 157
                OSSymbol3DMab("aT4")
                OSSymbol3DMab("mT5i")
                OSSymbol3DR3("R3C4")
                OSSymbol3DR3("R3C2")
            Case 158
                OSSymbol3DMab("nT8")
                OSSymbol3DMab("cT5j")
                OSSymbol3DR3("R3C4")
                OSSymbol3DR3("R3C2")
            Case 159
                OSSymbol3DMab("nT4")
                OSSymbol3DMab("cT5i")
                OSSymbol3DR3("R3C4")
                OSSymbol3DR3("R3C2")
            Case 160
                ' The T9j and T9i codes appear only here and in Cases 161, 166 and 167, and
                ' R3132C13 is called in each of those Cases.
                OSSymbol3DMab("mT9j")
                OSSymbol3DMab("aT9i")
                OSSymbol3DR3("R3C4")
                OSSymbol3DR3("R3C6")
                OSSymbol3DR3("R3132C13")
            Case 161
                OSSymbol3DMab("cT9j")
                OSSymbol3DMab("nT9i")
                OSSymbol3DR3("R3C4")
                OSSymbol3DR3("R3C6")
                OSSymbol3DR3("R3132C13")
            Case 162
                OSSymbol3DMab("aT4")
                OSSymbol3DMab("mT5i")
                OSSymbol3DR3("R3*C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DI("I5H0/1")
                OSSymbol3DArrowTriABC("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrowTriABC("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrowTriABCce("Tce1A0/1B0/1C0/1")
            Case 163
                OSSymbol3DMab("nT4")
                OSSymbol3DMab("cT5i")
                OSSymbol3DR3("R3*C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DI("I5H0/1")
                OSSymbol3DArrowTriABC("A3Head2H1/4XY1111Dis1")
                OSSymbol3DArrowTriABC("A2Head1H1/4XY1111Dis1")
                OSSymbol3DArrowTriABCce("Tce1A1/4B1/4C1/4")
            Case 164
                ' Cases 164 and 165 take the pairs of Cases 156 and 158 and add only a Tce2
                ' string, at 0/1 and at 1/4 respectively.
                OSSymbol3DMab("aT8")
                OSSymbol3DMab("mT5j")
                OSSymbol3DR3("R3*C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DI("I5H0/1")
                OSSymbol3DArrowTriABCce("Tce2D0/1E0/1F0/1")
            Case 165
                OSSymbol3DMab("nT8")
                OSSymbol3DMab("cT5j")
                OSSymbol3DR3("R3*C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DI("I5H0/1")
                OSSymbol3DArrowTriABCce("Tce2D1/4E1/4F1/4")
            Case 166
                OSSymbol3DMab("mT9j")
                OSSymbol3DMab("aT9i")
                ' The OSSymbol3DI and hexagonal arrow calls come before the R3 codes here, while
                ' Case 148 calls its R3 codes first.
                OSSymbol3DI("I8")
                OSSymbol3DI("I10")
                OSSymbol3DArrowHexgonal("H0/1H1/6H1/3")
                OSSymbol3DR3("R3*C4")
                OSSymbol3DR3("R3*C6")
                OSSymbol3DR3("R3132C13")
            Case 167
                OSSymbol3DMab("cT9j")
                OSSymbol3DMab("nT9i")
                OSSymbol3DI("I8")
                OSSymbol3DI("I10")
                OSSymbol3DArrowHexgonal("H1/12H1/4H5/12")
                OSSymbol3DR3("R3*C4")
                OSSymbol3DR3("R3*C6")
                OSSymbol3DR3("R3132C13")
        End Select
    Exit Sub
End Sub



    ''' <summary>
    ''' Cases 168 to 194 rest on OSSymbol3DR6. Each of 168 to 173 is one R6, one R3 and one R2 call,
    ''' and Cases 177 to 182 repeat those same triples with arrow and Tce strings added.
    ''' </summary>
    Private Sub OsFindAndPlotSub168To194()
        Select Case SuDeclar.SgNo
            ' The R6 prefix sets the other two prefixes: R61 and R64 go with R31, R65 and R62 with
            ' R32, and R6 and R63 with R3, while R61, R65 and R63 take R21C5e and the rest take
            ' R2C5e.
            Case 168
                OSSymbol3DR6("R6C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DR2("R2C5e")
            Case 169
                OSSymbol3DR6("R61C4")
                OSSymbol3DR3("R31C2")
                OSSymbol3DR2("R21C5e")
            Case 170
                OSSymbol3DR6("R65C4")
                OSSymbol3DR3("R32C2")
                OSSymbol3DR2("R21C5e")
            Case 171
                OSSymbol3DR6("R62C4")
                OSSymbol3DR3("R32C2")
                OSSymbol3DR2("R2C5e")
            Case 172
                OSSymbol3DR6("R64C4")
                OSSymbol3DR3("R31C2")
                OSSymbol3DR2("R2C5e")
            Case 173
                OSSymbol3DR6("R63C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DR2("R21C5e")
            Case 174
                ' In every Case here that calls OSSymbol3DMc, its fraction equals the H fraction
                ' of the R6bC2 code (for example m1/4 with R6bC2H1/4 in Case 176), so the two
                ' change together.
                OSSymbol3DR6("R6bC4H0/1")
                OSSymbol3DR6("R6bC2H0/1")
                OSSymbol3DMc("m0/1")
            Case 175
                ' Each starred R6 or R2 code carries H0/1, even in Case 176 where the unstarred
                ' R6bC2 moves to H1/4.
                OSSymbol3DR6("R6*C4H0/1")
                OSSymbol3DR6("R6bC2H0/1")
                OSSymbol3DR2("R2*C5eH0/1")
                OSSymbol3DMc("m0/1")
            Case 176
                OSSymbol3DR6("R63*C4H0/1")
                OSSymbol3DR6("R6bC2H1/4")
                OSSymbol3DR2("R21*C5eH0/1")
                OSSymbol3DMc("m1/4")
            Case 177
                OSSymbol3DR6("R6C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DR2("R2C5e")
                OSSymbol3DArrowTriABC("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrowTriABC("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrowTriABCce("Tce1A0/1B0/1C0/1")
                OSSymbol3DArrowTriABCce("Tce2D0/1E0/1F0/1")
            Case 178
                OSSymbol3DR6("R61C4")
                OSSymbol3DR3("R31C2")
                OSSymbol3DR2("R21C5e")
                ' The XY1010 arrows at H1/12 and the XY0101 arrows at H1/4 give Tce1 its A1/12 and
                ' B1/4, and C5/12 goes on in steps of 1/6. Case 179 swaps the ends to A5/12 and
                ' C1/12, and its Tce2 swaps D and F likewise.
                OSSymbol3DArrowTriABC("A3Head2H1/12XY1010Dis1")
                OSSymbol3DArrowTriABC("A3Head2H1/4XY0101Dis1")
                OSSymbol3DArrowTriABC("A2Head1H1/12XY1010Dis1")
                OSSymbol3DArrowTriABC("A2Head1H1/4XY0101Dis1")
                OSSymbol3DArrowTriABCce("Tce1A1/12B1/4C5/12")
                OSSymbol3DArrowTriABCce("Tce2D1/6E0/1F1/3")
            Case 179
                OSSymbol3DR6("R65C4")
                OSSymbol3DR3("R32C2")
                OSSymbol3DR2("R21C5e")
                OSSymbol3DArrowTriABC("A3Head2H5/12XY1010Dis1")
                OSSymbol3DArrowTriABC("A3Head2H1/4XY0101Dis1")
                OSSymbol3DArrowTriABC("A2Head1H5/12XY1010Dis1")
                OSSymbol3DArrowTriABC("A2Head1H1/4XY0101Dis1")
                OSSymbol3DArrowTriABCce("Tce1A5/12B1/4C1/12")
                OSSymbol3DArrowTriABCce("Tce2D1/3E0/1F1/6")
            Case 180
                OSSymbol3DR6("R62C4")
                OSSymbol3DR3("R32C2")
                OSSymbol3DR2("R2C5e")
                ' Cases 180 and 181 put the XY0101 arrows at H0/1 and the XY1010 arrows at 1/6 or
                ' 1/3. That fraction becomes A in Tce1, with B0/1.
                OSSymbol3DArrowTriABC("A3Head2H1/6XY1010Dis1")
                OSSymbol3DArrowTriABC("A3Head2H0/1XY0101Dis1")
                OSSymbol3DArrowTriABC("A2Head1H1/6XY1010Dis1")
                OSSymbol3DArrowTriABC("A2Head1H0/1XY0101Dis1")
                OSSymbol3DArrowTriABCce("Tce1A1/6B0/1C1/3")
                OSSymbol3DArrowTriABCce("Tce2D1/3E0/1F1/6")
            Case 181
                OSSymbol3DR6("R64C4")
                OSSymbol3DR3("R31C2")
                OSSymbol3DR2("R2C5e")
                OSSymbol3DArrowTriABC("A3Head2H1/3XY1010Dis1")
                OSSymbol3DArrowTriABC("A3Head2H0/1XY0101Dis1")
                OSSymbol3DArrowTriABC("A2Head1H1/3XY1010Dis1")
                OSSymbol3DArrowTriABC("A2Head1H0/1XY0101Dis1")
                OSSymbol3DArrowTriABCce("Tce1A1/3B0/1C1/6")
                OSSymbol3DArrowTriABCce("Tce2D1/6E0/1F1/3")
            Case 182
                ' The only Case among 177 to 182 that calls the arrow routines before its R6, R3
                ' and R2 codes. The XY1111 arrows at H1/4 make A, B and C all 1/4.
                OSSymbol3DArrowTriABC("A3Head2H1/4XY1111Dis1")
                OSSymbol3DArrowTriABC("A2Head1H1/4XY1111Dis1")
                OSSymbol3DArrowTriABCce("Tce1A1/4B1/4C1/4")
                OSSymbol3DArrowTriABCce("Tce2D0/1E0/1F0/1")
                OSSymbol3DR6("R63C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DR2("R21C5e")
            Case 183
                ' Cases 183 and 184 join both T pairs of one letter family (a with m, then n with
                ' c), while 185 and 186 mix the families and switch to R63C4 and R21C5e.
                OSSymbol3DMab("aT8")
                OSSymbol3DMab("mT5j")
                OSSymbol3DMab("mT5i")
                OSSymbol3DMab("aT4")
                OSSymbol3DR6("R6C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DR2("R2C5e")
            Case 184
                OSSymbol3DMab("nT8")
                OSSymbol3DMab("cT5j")
                OSSymbol3DMab("cT5i")
                OSSymbol3DMab("nT4")
                OSSymbol3DR6("R6C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DR2("R2C5e")
            Case 185
                OSSymbol3DMab("nT8")
                OSSymbol3DMab("cT5j")
                OSSymbol3DMab("mT5i")
                OSSymbol3DMab("aT4")
                OSSymbol3DR6("R63C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DR2("R21C5e")
            Case 186
                OSSymbol3DMab("aT8")
                OSSymbol3DMab("mT5j")
                OSSymbol3DMab("cT5i")
                OSSymbol3DMab("nT4")
                OSSymbol3DR6("R63C4")
                OSSymbol3DR3("R3C2")
                OSSymbol3DR2("R21C5e")
            Case 187
                ' Cases 187 to 194 each open with an OSSymbol3DMc call. In Case 188 the Mc and R6b
                ' codes move to 1/4 while the arrows and Tce1 stay at 0/1.
                OSSymbol3DMc("m0/1")
                OSSymbol3DMab("aT8")
                OSSymbol3DMab("mT5j")
                OSSymbol3DR6("R6bC4H0/1")
                OSSymbol3DR6("R6bC2H0/1")
                OSSymbol3DArrowTriABC("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrowTriABC("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrowTriABCce("Tce1A0/1B0/1C0/1")
            Case 188
                OSSymbol3DMc("m1/4")
                OSSymbol3DMab("nT8")
                OSSymbol3DMab("cT5j")
                OSSymbol3DR6("R6bC4H1/4")
                OSSymbol3DR6("R6bC2H1/4")
                OSSymbol3DArrowTriABC("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrowTriABC("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrowTriABCce("Tce1A0/1B0/1C0/1")
            Case 189
                OSSymbol3DMc("m0/1")
                OSSymbol3DMab("mT5i")
                OSSymbol3DMab("aT4")
                OSSymbol3DR6("R6bC4H0/1")
                OSSymbol3DR6("R6bC2H0/1")
                OSSymbol3DArrowTriABCce("Tce2D0/1E0/1F0/1")
            Case 190
                OSSymbol3DMc("m1/4")
                OSSymbol3DMab("nT4")
                OSSymbol3DMab("cT5i")
                OSSymbol3DR6("R6bC4H1/4")
                OSSymbol3DR6("R6bC2H1/4")
                OSSymbol3DArrowTriABCce("Tce2D0/1E0/1F0/1")
            Case 191
                ' Uses all four a and m T codes and both Tce strings, with every fraction at 0/1.
                ' Case 192 is the n and c counterpart, with arrows and both Tce strings at 1/4
                ' while Mc and the starred codes stay at 0/1.
                OSSymbol3DMc("m0/1")
                OSSymbol3DMab("aT4")
                OSSymbol3DMab("aT8")
                OSSymbol3DMab("mT5j")
                OSSymbol3DMab("mT5i")
                OSSymbol3DR6("R6*C4H0/1")
                OSSymbol3DR6("R6bC2H0/1")
                OSSymbol3DR2("R2*C5eH0/1")
                OSSymbol3DArrowTriABC("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrowTriABC("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrowTriABCce("Tce1A0/1B0/1C0/1")
                OSSymbol3DArrowTriABCce("Tce2D0/1E0/1F0/1")
            Case 192
                OSSymbol3DMc("m0/1")
                OSSymbol3DMab("nT4")
                OSSymbol3DMab("nT8")
                OSSymbol3DMab("cT5j")
                OSSymbol3DMab("cT5i")
                OSSymbol3DR6("R6*C4H0/1")
                OSSymbol3DR6("R6bC2H0/1")
                OSSymbol3DR2("R2*C5eH0/1")
                OSSymbol3DArrowTriABC("A3Head2H1/4XY1111Dis1")
                OSSymbol3DArrowTriABC("A2Head1H1/4XY1111Dis1")
                OSSymbol3DArrowTriABCce("Tce1A1/4B1/4C1/4")
                OSSymbol3DArrowTriABCce("Tce2D1/4E1/4F1/4")
            Case 193
                ' Cases 193 and 194 mix the letter families as 185 and 186 do and use m1/4. In
                ' each, the arrows and Tce1 take one fraction and Tce2 the other: 0/1 with 1/4 in
                ' 193, and 1/4 with 0/1 in 194.
                OSSymbol3DMc("m1/4")
                OSSymbol3DMab("aT4")
                OSSymbol3DMab("nT8")
                OSSymbol3DMab("cT5j")
                OSSymbol3DMab("mT5i")
                OSSymbol3DR6("R63*C4H0/1")
                OSSymbol3DR6("R6bC2H1/4")
                OSSymbol3DR2("R21*C5eH0/1")
                OSSymbol3DArrowTriABC("A3Head2H0/1XY1111Dis1")
                OSSymbol3DArrowTriABC("A2Head1H0/1XY1111Dis1")
                OSSymbol3DArrowTriABCce("Tce1A0/1B0/1C0/1")
                OSSymbol3DArrowTriABCce("Tce2D1/4E1/4F1/4")
            Case 194
                OSSymbol3DMc("m1/4")
                OSSymbol3DMab("nT4")
                OSSymbol3DMab("aT8")
                OSSymbol3DMab("cT5i")
                OSSymbol3DMab("mT5j")
                OSSymbol3DR6("R63*C4H0/1")
                OSSymbol3DR6("R6bC2H1/4")
                OSSymbol3DR2("R21*C5eH0/1")
                OSSymbol3DArrowTriABC("A3Head2H1/4XY1111Dis1")
                OSSymbol3DArrowTriABC("A2Head1H1/4XY1111Dis1")
                OSSymbol3DArrowTriABCce("Tce1A1/4B1/4C1/4")
                OSSymbol3DArrowTriABCce("Tce2D0/1E0/1F0/1")
        End Select
    Exit Sub
End Sub

End Class
