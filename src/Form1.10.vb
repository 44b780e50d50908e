' Draws a fixed set of symbol elements for each SgNo value from 47 to 74, and provides helpers
' that draw line segments through a 3D-to-screen transform. The Select Case maps SgNo to an
' ordered list of calls to OSSymbol3DArrow, OSSymbol3DMab, OSSymbol3DMc, OSSymbol3DR2 and
' OSSymbol3DI, each given a code string. The line helpers pass end points through OSSymbolTmatrix
' to get screen coordinates, then hand them to PlotLine. OSSymbolPlotDline also calls PlotArrow,
' and OSSymbolPlotDlineRL uses it to trace two closed outlines through TestSu points at one
' height, in a direction chosen by RL.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the symbol set for the current SgNo by calling the OSSymbol3D* routines with code
    ''' strings. Within a case the calls run in order, so each later element is drawn after the
    ''' earlier ones. The trailing comment on each Case lists the SgNo number and the codes for that
    ''' number; the calls that follow are what is actually drawn.
    ''' </summary>
    Private Sub OsFindAndPlotSub047To074()
        ' Subtracting 47 makes the Case labels start at 0, so SgNo 47 selects Case 0 and SgNo 74
        ' selects Case 27. Any SgNo below 47 or above 74 matches no Case, and the method returns
        ' without drawing anything.
        Select Case SgNo - 47
            ' Cases 0 to 3 and Case 9 draw one arrow with an XY1111 code. Cases 4 to 8 and 10 to
            ' 15 draw two arrows, one with an XY1010 code and one with an XY0101 code.
            Case 0   '47=A3Head2H0/1XY1111Dis1(c,b,a,0),M0/1,R2C9,I9H0/1
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DMc("M0/1")
                OSSymbol3DR2("R2C9")
                OSSymbol3DI("I9H0/1")
            Case 1   '48=A3Head2H0/1XY1111Dis1(c,b,a,0),R2C9,Mab=na2,nb2,I4H1/4,Mc=n1/4
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DR2("R2C9")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("nb2")
                OSSymbol3DI("I4H1/4")
                OSSymbol3DMc("n1/4")
            ' This case passes "I9H0/1" to OSSymbol3DI twice, once before and once after the Mc
            ' call, so that element is requested two times.
            Case 2   '49=A3Head2H1/4XY1111Dis1(c,b,a,0),R2C9,Mab=ca3,cb3,I9H0/1,Mc=m0/1,I9H0/1
                OSSymbol3DArrow("A3Head2H1/4XY1111Dis1")
                OSSymbol3DR2("R2C9")
                OSSymbol3DMab("ca3")
                OSSymbol3DMab("cb3")
                OSSymbol3DI("I9H0/1")
                OSSymbol3DMc("m0/1")
                OSSymbol3DI("I9H0/1")
            Case 3   '50=A3Head2H0/1XY1111Dis1(c,b,a,0),R2C9,Mab=aa2,bb2,I4H0/1,Mc=n0/1
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DR2("R2C9")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("bb2")
                OSSymbol3DI("I4H0/1")
                OSSymbol3DMc("n0/1")
            Case 4  '51=A3Head1H0/1XY1010Dis1(c,b,a,0),A3Head2H0/1XY0101Dis1(c,b,a,0),R2Cb6,Mab=ma3,mb2,Mc=m0/1,I9H0/1
                OSSymbol3DArrow("A3Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY0101Dis1")
                OSSymbol3DR2("R2Cb6")
                OSSymbol3DMab("ma3")
                OSSymbol3DMab("mb2")
                OSSymbol3DMc("m0/1")
                OSSymbol3DI("I9H0/1")
            ' Unlike most cases, the Mc element is drawn before the Mab elements and the R2
            ' element here.
            Case 5   '52=A2Head2H1/4XY1010Dis1(c,b,a,0),A2Head1H1/4XY0101Dis1(c,b,a,0),Mc=a0/1,Mab=nb3,na2,R2Cb6,I9H0/1
                OSSymbol3DArrow("A2Head2H1/4XY1010Dis1")
                OSSymbol3DArrow("A2Head1H1/4XY0101Dis1")
                OSSymbol3DMc("a0/1")
                OSSymbol3DMab("nb3")
                OSSymbol3DMab("na2")
                OSSymbol3DR2("R2Cb6")
                OSSymbol3DI("I9H0/1")
            Case 6   '53=A3Head2H0/1XY1010Dis1(c,b,a,0),A2Head2H1/4XY0101Dis1(c,b,a,0),Mc=a1/4,Mab=mb3,na3,R21Cb6,I9H0/1
                OSSymbol3DArrow("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrow("A2Head2H1/4XY0101Dis1")
                OSSymbol3DMc("a1/4")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("na3")
                OSSymbol3DR2("R21Cb6")
                OSSymbol3DI("I9H0/1")
            Case 7   '54=A3Head1H1/4XY1010Dis1(c,b,a,0),A3Head2H1/4XY0101Dis1(c,b,a,0),Mab=cb2,ca3,Mc=a1/4,R2Cb6,I9H0/1
                OSSymbol3DArrow("A3Head1H1/4XY1010Dis1")
                OSSymbol3DArrow("A3Head2H1/4XY0101Dis1")
                OSSymbol3DMab("cb2")
                OSSymbol3DMab("ca3")
                OSSymbol3DMc("a1/4")
                OSSymbol3DR2("R2Cb6")
                OSSymbol3DI("I9H0/1")
            Case 8   '55=A2Head1H0/1XY1010Dis1(c,b,a,0),A2Head1H0/1XY0101Dis1(c,b,a,0),Mab=bb2,aa2,Mc=m0/1,R2C9,I9H0/1
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY0101Dis1")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("aa2")
                OSSymbol3DMc("m0/1")
                OSSymbol3DR2("R2C9")
                OSSymbol3DI("I9H0/1")
            Case 9   '56=A3Head2H0/1XY1111Dis1(c,b,a,0),Mab=cb2,ca2,Mc=n0/1,R2C4
                OSSymbol3DArrow("A3Head2H0/1XY1111Dis1")
                OSSymbol3DMab("cb2")
                OSSymbol3DMab("ca2")
                OSSymbol3DMc("n0/1")
                OSSymbol3DR2("R2C4")
            Case 10   '57=A2Head2H0/1XY1010Dis1(c,b,a,0),A3Head1H1/4XY0101Dis1(c,b,a,0),Mab=bb3,ca2,Mc=m1/4,R21C9,I9H0/1
                OSSymbol3DArrow("A2Head2H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head1H1/4XY0101Dis1")
                OSSymbol3DMab("bb3")
                OSSymbol3DMab("ca2")
                OSSymbol3DMc("m1/4")
                OSSymbol3DR2("R21C9")
                OSSymbol3DI("I9H0/1")
            Case 11   '58=A2Head1H1/4XY1010Dis1(c,b,a,0),A2Head1H1/4XY0101Dis1(c,b,a,0),Mab=nb2,na2,Mc=m0/1,R2C9,I9H0/1
                OSSymbol3DArrow("A2Head1H1/4XY1010Dis1")
                OSSymbol3DArrow("A2Head1H1/4XY0101Dis1")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("na2")
                OSSymbol3DMc("m0/1")
                OSSymbol3DR2("R2C9")
                OSSymbol3DI("I9H0/1")
            Case 12     '59=A2Head1H0/1XY1010Dis1(c,b,a,0),A2Head1H0/1XY0101Dis1(c,b,a,0),Mab=mb3,ma3,Mc=n0/1,R2C9,I4H0/1
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY0101Dis1")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("ma3")
                OSSymbol3DMc("n0/1")
                OSSymbol3DR2("R2C9")
                OSSymbol3DI("I4H0/1")
            Case 13     '60=A2Head1H0/1XY1010Dis1(c,b,a,0),A3Head2H1/4XY0101Dis1(c,b,a,0),Mab=bb2,ca3,Mc=n1/4,R21C4
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head2H1/4XY0101Dis1")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("ca3")
                OSSymbol3DMc("n1/4")
                OSSymbol3DR2("R21C4")
                OSSymbol3DI("I9H0/1")
            Case 14     '61=A2Head1H0/1XY1010Dis1(c,b,a,0),A3Head1H1/4XY0101Dis1(c,b,a,0),Mab=bb2,ca2,Mc=a1/4,R21Cb6
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head1H1/4XY0101Dis1")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("ca2")
                OSSymbol3DMc("a1/4")
                OSSymbol3DR2("R21Cb6")
                OSSymbol3DI("I9H0/1")
            Case 15     '62=A2Head1HXY1010Dis1(c,b,a,0),A3Head1H0/1XY0101Dis1(c,b,a,0),Mab=nb2,ma2,Mc=a1/4,R21Cb6
                OSSymbol3DArrow("A2Head1HXY1010Dis1")
                OSSymbol3DArrow("A3Head1H0/1XY0101Dis1")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("ma2")
                OSSymbol3DMc("a1/4")
                OSSymbol3DR2("R21Cb6")
                OSSymbol3DI("I9H0/1")
            ' Cases 16 to 21 and 24 to 27 draw four arrows: two XY1010 codes followed by two
            ' XY0101 codes. Cases 22 and 23 draw eight.
            Case 16     '63=A2Head1H0/1XY1010Dis1(c,b,a,0),A3Head2H0/1XY1010Dis1(c,b,a,0),A2Head1H1/4XY0101Dis1(c,b,a,0),A3Head2H1/4XY0101Dis1(c,b,a,0),Mab=bb2,mb3,aa2,ca3,Mc=m1/4,R21C9,R21C4,I9H0/1
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrow("A2Head1H1/4XY0101Dis1")
                OSSymbol3DArrow("A3Head2H1/4XY0101Dis1")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("ca3")
                OSSymbol3DMc("m1/4")
                OSSymbol3DR2("R21C9")
                OSSymbol3DR2("R21C4")
                OSSymbol3DI("I9H0/1")
                OSSymbol3DI("I4H0/1")
            ' This case and Cases 20, 21, 22, 26 and 27 call OSSymbol3DMc more than once, which
            ' puts several Mc elements in one drawing.
            Case 17     '64=A2Head1H0/1XY1010Dis1(c,b,a,0),A3Head2H0/1XY1010Dis1(c,b,a,0),A2Head2H1/4XY0101Dis1(c,b,a,0),A3Head1H1/4XY0101Dis1(c,b,a,0),Mab=bb2,mb3,ca2,na3,Mc=a1/4,b1/4,R21Ca6,R21Cb6,I9H0/1
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrow("A2Head2H1/4XY0101Dis1")
                OSSymbol3DArrow("A3Head1H1/4XY0101Dis1")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("ca2")
                OSSymbol3DMab("na3")
                OSSymbol3DMc("a1/4")
                OSSymbol3DMc("b1/4")
                OSSymbol3DR2("R21Ca6")
                OSSymbol3DR2("R21Cb6")
                OSSymbol3DI("I9H0/1")
                OSSymbol3DI("I4H0/1")
            Case 18     '65=A2Head1H0/1XY1010Dis1(c,b,a,0),A3Head2H0/1XY1010Dis1(c,b,a,0),A2Head1H0/1XY0101Dis1(c,b,a,0),A3Head2H0/1XY0101Dis1(c,b,a,0),Mab=bb2,mb3,aa2,ma3,Mc=m0/1,R2C9,R2C4,I9H0/1,I4H0/1
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY0101Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY0101Dis1")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("ma3")
                OSSymbol3DMc("m0/1")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R2C4")
                OSSymbol3DI("I9H0/1")
                OSSymbol3DI("I4H0/1")
            Case 19     '66=A2Head1H1/4XY1010Dis1(c,b,a,0),A3Head2H1/4XY1010Dis1(c,b,a,0),A2Head1H1/4XY0101Dis1(c,b,a,0),A3Head2H1/4XY0101Dis1(c,b,a,0),Mab=nb2,cb3,na2,ca3,Mc=m0/1,R2C9,R2C4,I9H0/1,I4H0/1
                OSSymbol3DArrow("A2Head1H1/4XY1010Dis1")
                OSSymbol3DArrow("A3Head2H1/4XY1010Dis1")
                OSSymbol3DArrow("A2Head1H1/4XY0101Dis1")
                OSSymbol3DArrow("A3Head2H1/4XY0101Dis1")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("ca3")
                OSSymbol3DMc("m0/1")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R2C4")
                OSSymbol3DI("I9H0/1")
                OSSymbol3DI("I4H0/1")
            Case 20     '67=A2Head1H0/1XY1010Dis1(c,b,a,0),A3Head2H0/1XY1010Dis1(c,b,a,0),A2Head2H0/1XY0101Dis1(c,b,a,0),A3Head1H0/1XY0101Dis1(c,b,a,0),Mab=bb2,mb3,ma2,aa3,Mc=a0/1,b0/1,R2Ca6,R2Cb6,I9H0/1,I4H0/1
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrow("A2Head2H0/1XY0101Dis1")
                OSSymbol3DArrow("A3Head1H0/1XY0101Dis1")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("ma2")
                OSSymbol3DMab("aa3")
                OSSymbol3DMc("a0/1")
                OSSymbol3DMc("b0/1")
                OSSymbol3DR2("R2Ca6")
                OSSymbol3DR2("R2Cb6")
                OSSymbol3DI("I9H0/1")
                OSSymbol3DI("I4H0/1")
            Case 21     '68=A2Head1H0/1XY1010Dis1(c,b,a,0),A3Head2H0/1XY1010Dis1(c,b,a,0),A2Head1H0/1XY0101Dis1(c,b,a,0),A3Head2H0/1XY0101Dis1(c,b,a,0),Mab=cb2,nb3,ca2,na3,Mc=a1/4,b1/4,R2C9,R2C4,Ia6H1/4,Ib6H1/4
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY0101Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY0101Dis1")
                OSSymbol3DMab("cb2")
                OSSymbol3DMab("nb3")
                OSSymbol3DMab("ca2")
                OSSymbol3DMab("na3")
                OSSymbol3DMc("a1/4")
                OSSymbol3DMc("b1/4")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R2C4")
                OSSymbol3DI("Ia6H1/4")
                OSSymbol3DI("Ib6H1/4")
            Case 22     '69=A2Head1H0/1XY1010Dis1(c,b,a,0),A3Head2H0/1XY1010Dis1(c,b,a,0),A2Head2H1/4XY1010Dis2(c,b,a,0),A3Head3H1/4XY1010Dis2(c,b,a,0),A2Head1H0/1XY0101Dis1(c,b,a,0),A3Head2H0/1XY0101Dis1(c,b,a,0),A2Head2H1/4XY0101Dis2(c,b,a,0),A3Head1H1/4XY0101Dis2(c,b,a,0),Mab=cb2,mb3,ca2,ma3,Mc=m0/1,a1/4,b1/4,R2C9,R2C4,R21Ca6,R21Cb6,I9H0/1,I4H0/1,Ia6H1/4,Ib6H1/4
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrow("A2Head2H1/4XY1010Dis2")
                OSSymbol3DArrow("A3Head3H1/4XY1010Dis2")
                OSSymbol3DArrow("A2Head1H0/1XY0101Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY0101Dis1")
                OSSymbol3DArrow("A2Head2H1/4XY0101Dis2")
                OSSymbol3DArrow("A3Head1H1/4XY0101Dis2")
                OSSymbol3DMab("cb2")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("ca2")
                OSSymbol3DMab("ma3")
                OSSymbol3DMc("m0/1")
                OSSymbol3DMc("a1/4")
                OSSymbol3DMc("b1/4")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R2C4")
                OSSymbol3DR2("R21Ca6")
                OSSymbol3DR2("R21Cb6")
                OSSymbol3DI("I9H0/1")
                OSSymbol3DI("I4H0/1")
                OSSymbol3DI("Ia6H1/4")
                OSSymbol3DI("Ib6H1/4")
            Case 23     '70=dab16(c,-c,a)+(0,1,1,2,-2,0),A2Head1H0/1XY1010Dis1(c,b,a,c-a),A3Head2H0/1XY1010Dis1(c,b,a,c-a),A2Head2H1/4XY1010Dis2(c,b,a,c-a),A3Head3H1/4XY1010Dis2(c,b,a,c-a),A2Head1H0/1XY0101Dis1(c,b,a,c-a),A3Head2H0/1XY0101Dis1(c,b,a,c-a),A2Head2H1/4XY0101Dis2(c,b,a,c-a),A3Head1H1/4XY0101Dis2(c,b,a,c-a),R2C9,R21Ca6,R21Cb6,R2C4,I16H1/8H3/8
                OSSymbol3DMab("dab16")
                OSSymbol3DMc("d1/8")
                OSSymbol3DMc("e3/8")
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrow("A2Head2H1/4XY1010Dis2")
                OSSymbol3DArrow("A3Head3H1/4XY1010Dis2")
                OSSymbol3DArrow("A2Head1H0/1XY0101Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY0101Dis1")
                OSSymbol3DArrow("A2Head2H1/4XY0101Dis2")
                OSSymbol3DArrow("A3Head1H1/4XY0101Dis2")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21Ca6")
                OSSymbol3DR2("R21Cb6")
                OSSymbol3DR2("R2C4")
                OSSymbol3DI("I16H1/8H3/8")
            Case 24     '71=A3Head2H0/1XY1010Dis1(c,b,a,0),A2Head1H1/4XY1010Dis1(c,b,a,0),A3Head2H0/1XY0101Dis1(c,b,a,0),A2Head1H1/4XY0101Dis1(c,b,a,0),Mab=nb2,mb3,na2,ma3,Mc=m0/1,n1/4,R2C9,R21C4,I4H1/4,I9H0/1
                OSSymbol3DArrow("A3Head2H0/1XY1010Dis1")
                OSSymbol3DArrow("A2Head1H1/4XY1010Dis1")
                OSSymbol3DArrow("A3Head2H0/1XY0101Dis1")
                OSSymbol3DArrow("A2Head1H1/4XY0101Dis1")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("na2")
                OSSymbol3DMab("ma3")
                OSSymbol3DMc("m0/1")
                OSSymbol3DMc("n1/4")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21C4")
                OSSymbol3DI("I4H1/4")
                OSSymbol3DI("I9H0/1")
            Case 25     '72=A3Head2H1/4XY1010Dis1(c,b,a,0),A2Head1H0/1XY1010Dis1(c,b,a,0),A3Head2H1/4XY0101Dis1(c,b,a,0),A2Head1H0/1XY0101Dis1(c,b,a,0),Mab=bb2,cb3,aa2,ca3,Mc=m0/1,n1/4,R2C9,R21C4,I4H1/4,I9H0/1
                OSSymbol3DArrow("A3Head2H1/4XY1010Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head2H1/4XY0101Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY0101Dis1")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("aa2")
                OSSymbol3DMab("ca3")
                OSSymbol3DMc("m0/1")
                OSSymbol3DMc("n1/4")
                OSSymbol3DR2("R2C9")
                OSSymbol3DR2("R21C4")
                OSSymbol3DI("I4H1/4")
                OSSymbol3DI("I9H0/1")
            Case 26     '73=A3Head2H1/4XY1010Dis1(c,b,a,0),A2Head1H0/1XY1010Dis1(c,b,a,0),A3Head1H1/4XY0101Dis1(c,b,a,0),A2Head2H0/1XY0101Dis1(c,b,a,0),Mab=bb2,cb3,ca2,aa3,Mc=b0/1,a1/4,R21Cb6,R2Ca6,I4H1/4,I9H0/1
                OSSymbol3DArrow("A3Head2H1/4XY1010Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head1H1/4XY0101Dis1")
                OSSymbol3DArrow("A2Head2H0/1XY0101Dis1")
                OSSymbol3DMab("bb2")
                OSSymbol3DMab("cb3")
                OSSymbol3DMab("ca2")
                OSSymbol3DMab("aa3")
                OSSymbol3DMc("b0/1")
                OSSymbol3DMc("a1/4")
                OSSymbol3DR2("R21Cb6")
                OSSymbol3DR2("R2Ca6")
                OSSymbol3DI("I4H1/4")
                OSSymbol3DI("I9H0/1")
            Case 27     '74=A3Head2H1/4XY1010Dis1(c,b,a,0),A2Head1H0/1XY1010Dis1(c,b,a,0),A3Head1H1/4XY0101Dis1(c,b,a,0),A2Head2H0/1XY0101Dis1(c,b,a,0),Mab=mb3,ma2,nb2,na3,Mc=b0/1,a1/4,R2Ca6,R21Cb6
                OSSymbol3DArrow("A3Head2H1/4XY1010Dis1")
                OSSymbol3DArrow("A2Head1H0/1XY1010Dis1")
                OSSymbol3DArrow("A3Head1H1/4XY0101Dis1")
                OSSymbol3DArrow("A2Head2H0/1XY0101Dis1")
                OSSymbol3DMab("mb3")
                OSSymbol3DMab("ma2")
                OSSymbol3DMab("nb2")
                OSSymbol3DMab("na3")
                OSSymbol3DMc("b0/1")
                OSSymbol3DMc("a1/4")
                OSSymbol3DR2("R2Ca6")
                OSSymbol3DR2("R21Cb6")
        End Select
    End Sub
	''' <summary>
	''' Draws one straight segment whose ends are given in the coordinate frame of two in-plane
	''' vectors (x1,y1) and (x2,y2), with (xf1,yf1) and (xf2,yf2) as the coefficients for each end.
	''' Each end is converted to plain x,y, then projected by OSSymbolTmatrix together with its own
	''' height (z1 for the first end, z2 for the second), and the two screen points are joined with
	''' PlotLine.
	''' </summary>
	Private Sub OSSymbolPlotDlineT(ByVal xf1 As Single, ByVal yf1 As Single, ByVal xf2 As Single, ByVal yf2 As Single, ByVal x1 As Single, ByVal y1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal z2 As Single)
		Dim dt As Single
		Dim x1w, y1w As Single
		Dim x2w, y2w As Single
		Dim x1s, y1s As Single
		Dim x2s, y2s As Single
		
		' Each end point is xf·(x1,y1) + yf·(x2,y2). For example, with vectors (1,0) and
		' (0.5,0.866) and coefficients (1,1), the end lands at x 1.5, y 0.866. Coefficients (1,0)
		' give the first vector itself.
		x1w = x1 * xf1 + x2 * yf1
		y1w = y1 * xf1 + y2 * yf1
		
		x2w = x1 * xf2 + x2 * yf2
		y2w = y1 * xf2 + y2 * yf2
		
		' Both ends go through the same projection, so the segment is drawn in the same view as
		' the other elements. dt takes the sixth argument of both calls and is not read
		' afterwards.
		OSSymbolTmatrix(x1w, y1w, z1, x1s, y1s, dt)
		OSSymbolTmatrix(x2w, y2w, z2, x2s, y2s, dt)
		
		' Only the projected screen coordinates reach PlotLine. The plane coordinates computed
		' above are not used after the projection.
		PlotLine(x1s, y1s, x2s, y2s)
		
	End Sub
	
	''' <summary>
	''' Projects both end points with OSSymbolTmatrix and joins them with PlotLine. It then calls
	''' PlotArrow with two points near the start of the segment, so the line gets an arrow mark
	''' whose placement depends on which end is passed first. OSSymbolPlotDlineOne relies on this
	''' and swaps the ends to flip the mark.
	''' </summary>
	Private Sub OSSymbolPlotDline(ByVal x1 As Single, ByVal y1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal z2 As Single)
		Dim dt As Single
		Dim x1s, y1s As Single
		Dim x2s, y2s As Single
		Dim ax As Single
		Dim ay As Single
		
		Dim max As Single
		Dim may As Single
		
		' dt takes the sixth argument of both projections and is never read. Only the screen
		' coordinates are used.
		OSSymbolTmatrix(x1, y1, z1, x1s, y1s, dt)
		OSSymbolTmatrix(x2, y2, z2, x2s, y2s, dt)
		
		PlotLine(x1s, y1s, x2s, y2s)
		
		' The arrow points are measured along the segment in the original x,y, not on screen.
		' (ax,ay) sits 30% of the way from the first end and (max,may) 10% of the way. For
		' example, from (0,0) to (10,0) they are (3,0) and (1,0). Swapping the ends moves both
		' points to the other end of the segment.
		ax = x1 + (x2 - x1) * 0.3F
		ay = y1 + (y2 - y1) * 0.3F
		max = x1 + (x2 - x1) * 0.1F
		may = y1 + (y2 - y1) * 0.1F
		
		' PlotArrow receives the unprojected coordinates, unlike PlotLine above. Both of its
		' points use z1, so z2 plays no part in the arrow. The callers in this file pass the same
		' zt for both ends, so the two heights are equal there.
		PlotArrow(2, ax, ay, z1, max, may, z1)
	End Sub
	
    ''' <summary>
    ''' Draws 16 segments through numbered TestSu points, all at height zt. Each segment goes
    ''' through OSSymbolPlotDlineOne and so carries an arrow mark, and RL decides which way every
    ''' segment runs. The two groups of eight calls each form a closed loop, because every group
    ''' ends at the point where it started.
    ''' </summary>
    Private Sub OSSymbolPlotDlineRL(ByVal RL As String, ByVal zt As Single)
		'ZzOSも平面的に見ると2心格子になるため、ドメイン境界を表示しておかないと
		'見間違える可能性があるため表示してみる
		OSSymbolPlotDlineOne(RL, 2, 8, zt)
		' The first loop runs 2, 8, 14, 20, 24, 18, 12, 6 and back to 2. It shares points 8, 12,
		' 14 and 18 with the second loop, so the two outlines meet at those points.
		OSSymbolPlotDlineOne(RL, 8, 14, zt)
		OSSymbolPlotDlineOne(RL, 14, 20, zt)
		OSSymbolPlotDlineOne(RL, 20, 24, zt)
		OSSymbolPlotDlineOne(RL, 24, 18, zt)
		OSSymbolPlotDlineOne(RL, 18, 12, zt)
		OSSymbolPlotDlineOne(RL, 12, 6, zt)
		OSSymbolPlotDlineOne(RL, 6, 2, zt)
		' The second loop runs 4, 8, 12, 16, 22, 18, 14, 10 and back to 4. Point indices up to 24
		' are read from TestSu, so its first dimension must reach at least 24 before this runs.
		OSSymbolPlotDlineOne(RL, 4, 8, zt)
		OSSymbolPlotDlineOne(RL, 8, 12, zt)
		OSSymbolPlotDlineOne(RL, 12, 16, zt)
		OSSymbolPlotDlineOne(RL, 16, 22, zt)
		OSSymbolPlotDlineOne(RL, 22, 18, zt)
		OSSymbolPlotDlineOne(RL, 18, 14, zt)
		OSSymbolPlotDlineOne(RL, 14, 10, zt)
		OSSymbolPlotDlineOne(RL, 10, 4, zt)
	End Sub
    ''' <summary>
    ''' Draws one segment from TestSu point i to TestSu point j at height zt. It reads column 1 as x
    ''' and column 2 as y, and RL controls the drawing direction.
    ''' </summary>
    Private Sub OSSymbolPlotDlineOne(ByVal RL As String, ByVal i As Integer, ByVal j As Integer, ByVal zt As Single)
        Dim iw As Integer

        ' Only the exact string "L" swaps the two indices. With "L" the segment runs from j to i,
        ' and the arrow mark from OSSymbolPlotDline moves to the other end. Any other RL value,
        ' including "R", keeps the order i to j. Because i and j are passed ByVal, the swap does
        ' not affect the caller's values.
        If (RL = "L") Then
            iw = i
            i = j
            j = iw
        End If
        ' Both ends use the same height zt, so every segment from this helper lies in one
        ' horizontal plane. OSSymbolPlotDline's use of z1 for the arrow therefore matches the
        ' line.
        OSSymbolPlotDline(TestSu(i, 1), TestSu(i, 2), zt, TestSu(j, 1), TestSu(j, 2), zt)
    End Sub
End Class
