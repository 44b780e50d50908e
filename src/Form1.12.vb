' Draws 3D arrow symbols around lattice cells, decoding a compact index string into arrow
' positions, directions and height levels. OSSymbol3DArrowHexgonal and OSSymbol3DArrowTriABCce
' expand a pattern into many coded tokens and pass each to OSSymbol3DArrowX, which draws one
' arrow. OSSymbol3DArrowTriABC works out its arrows itself and calls PlotArrow directly. Every
' arrow first sets the pen from its height key through HeithColorGetForNotes and
' HeightColorPenSet, then maps lattice points with LatticeCoordinate. All three routines read the
' form-level Arrowd1 and Arrowlength, and OSSymbol3DArrowTriABC also reads Arrowd2.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds three direction/height tokens for each of the letters D, E and F, then draws a fixed
    ''' ring of arrows at fractional lattice points. The Stype1/2/3 slots are rotated from point to
    ''' point, so neighbouring points get different height levels.
    ''' </summary>
    Private Sub OSSymbol3DArrowHexgonal(ByVal Sindex As String)
        Dim Stype1, Stype2, Stype3, Stype1y, Stype2y, Stype3y, Stype1z, Stype2z, Stype3z As String
        ' Only the exact string "H0/1H1/6H1/3" picks the 0/1, 1/6, 1/3 height set. Any other
        ' value, including an empty string, falls through to the 1/12, 1/4, 5/12 set.
        If Sindex = "H0/1H1/6H1/3" Then
            Stype1 = "D0/1" : Stype2 = "D1/6" : Stype3 = "D1/3" '隆起の高い順に書く
            Stype1y = "E0/1" : Stype2y = "E1/6" : Stype3y = "E1/3"
            Stype1z = "F0/1" : Stype2z = "F1/6" : Stype3z = "F1/3"
        Else 'HI、HII
            ' In this branch Stype3 holds the lowest level (1/12), so the slots are not in the
            ' same order as in the first branch.
            Stype3 = "D1/12" : Stype1 = "D1/4" : Stype2 = "D5/12" '隆起の高い順に書く
            Stype3y = "E1/12" : Stype1y = "E1/4" : Stype2y = "E5/12"
            Stype3z = "F1/12" : Stype1z = "F1/4" : Stype2z = "F5/12"
        End If
        ' Each token reads as arrow kind digit, sign, direction letter and height key. For example
        ' "2-" & "D0/1" gives "2-D0/1", which OSSymbol3DArrowX draws as kind 2, reversed, along
        ' direction D, at height 0/1. The points start at (1,0), pass through (1,1) and (0,1),
        ' then through negative fractions such as (-1/2,0), (-1/2,-1/2) and (0,-1/2), and end back
        ' near (5/6,0).
        Call OSSymbol3DArrowX(1, 0, "2-" & Stype1) : Call OSSymbol3DArrowX(1, 0, "2-" & Stype1z) : Call OSSymbol3DArrowX(1, 0, "2+" & Stype1y) : Call OSSymbol3DArrowX(1, 0, "2+" & Stype1)
        Call OSSymbol3DArrowX(1, 1 / 6, "1+" & Stype2y) : Call OSSymbol3DArrowX(1, 1 / 6, "1+" & Stype3)
        Call OSSymbol3DArrowX(1, 2 / 6, "2+" & Stype3y) : Call OSSymbol3DArrowX(1, 2 / 6, "2+" & Stype2)
        Call OSSymbol3DArrowX(1, 3 / 6, "1+" & Stype1y) : Call OSSymbol3DArrowX(1, 3 / 6, "1+" & Stype1)
        Call OSSymbol3DArrowX(1, 4 / 6, "2+" & Stype2y) : Call OSSymbol3DArrowX(1, 4 / 6, "2+" & Stype3)
        Call OSSymbol3DArrowX(1, 5 / 6, "1+" & Stype3y) : Call OSSymbol3DArrowX(1, 5 / 6, "1+" & Stype2)
        Call OSSymbol3DArrowX(1, 1, "2+" & Stype1) : Call OSSymbol3DArrowX(1, 1, "2+" & Stype1z) : Call OSSymbol3DArrowX(1, 1, "2+" & Stype1y)
        Call OSSymbol3DArrowX(5 / 6, 1, "1+" & Stype3) : Call OSSymbol3DArrowX(5 / 6, 1, "1+" & Stype2z)
        Call OSSymbol3DArrowX(4 / 6, 1, "2+" & Stype2) : Call OSSymbol3DArrowX(4 / 6, 1, "2+" & Stype3z)
        Call OSSymbol3DArrowX(3 / 6, 1, "1+" & Stype1) : Call OSSymbol3DArrowX(3 / 6, 1, "1+" & Stype1z)
        Call OSSymbol3DArrowX(2 / 6, 1, "2+" & Stype3) : Call OSSymbol3DArrowX(2 / 6, 1, "2+" & Stype2z)
        Call OSSymbol3DArrowX(1 / 6, 1, "1+" & Stype2) : Call OSSymbol3DArrowX(1 / 6, 1, "1+" & Stype3z)
        Call OSSymbol3DArrowX(0, 1, "2-" & Stype1) : Call OSSymbol3DArrowX(0, 1, "2+" & Stype1z) : Call OSSymbol3DArrowX(0, 1, "2-" & Stype1y) : Call OSSymbol3DArrowX(0, 1, "2+" & Stype1)
        Call OSSymbol3DArrowX(0, 5 / 6, "1-" & Stype3y) : Call OSSymbol3DArrowX(0, 5 / 6, "1-" & Stype2)
        Call OSSymbol3DArrowX(0, 4 / 6, "2-" & Stype2y) : Call OSSymbol3DArrowX(0, 4 / 6, "2-" & Stype3)
        Call OSSymbol3DArrowX(0, 3 / 6, "1-" & Stype1y)
        ' From here on the points leave the unit square. Sixth and twelfth fractions such as
        ' (-1/6,5/12) place arrows between the corner points in the negative quadrant.
        Call OSSymbol3DArrowX(-1 / 6, 5 / 12, "1+" & Stype2z)
        Call OSSymbol3DArrowX(-2 / 6, 2 / 6, "2-" & Stype3) : Call OSSymbol3DArrowX(-2 / 6, 2 / 6, "2+" & Stype3)
        Call OSSymbol3DArrowX(-2 / 6, 2 / 6, "2-" & Stype3y) : Call OSSymbol3DArrowX(-2 / 6, 2 / 6, "2+" & Stype3z)
        Call OSSymbol3DArrowX(-5 / 12, 1 / 6, "1-" & Stype2y)
        Call OSSymbol3DArrowX(-1 / 2, 0, "2-" & Stype1y) : Call OSSymbol3DArrowX(-1 / 2, 0, "1+" & Stype1z) : Call OSSymbol3DArrowX(-1 / 2, 0, "1-" & Stype1)
        Call OSSymbol3DArrowX(-7 / 12, -1 / 6, "1-" & Stype3y)
        Call OSSymbol3DArrowX(-4 / 6, -2 / 6, "2-" & Stype2z) : Call OSSymbol3DArrowX(-4 / 6, -2 / 6, "2+" & Stype2z)
        Call OSSymbol3DArrowX(-4 / 6, -2 / 6, "2-" & Stype2) : Call OSSymbol3DArrowX(-4 / 6, -2 / 6, "2-" & Stype2y)
        Call OSSymbol3DArrowX(-7 / 12, -5 / 12, "1-" & Stype3)
        Call OSSymbol3DArrowX(-1 / 2, -1 / 2, "2-" & Stype1) : Call OSSymbol3DArrowX(-1 / 2, -1 / 2, "1-" & Stype1y) : Call OSSymbol3DArrowX(-1 / 2, -1 / 2, "1-" & Stype1z)
        Call OSSymbol3DArrowX(-5 / 12, -7 / 12, "1-" & Stype2)
        Call OSSymbol3DArrowX(-2 / 6, -4 / 6, "2+" & Stype3y) : Call OSSymbol3DArrowX(-2 / 6, -4 / 6, "2-" & Stype3y)
        Call OSSymbol3DArrowX(-2 / 6, -4 / 6, "2-" & Stype3) : Call OSSymbol3DArrowX(-2 / 6, -4 / 6, "2-" & Stype3z)
        Call OSSymbol3DArrowX(-1 / 6, -7 / 12, "1-" & Stype2z)
        Call OSSymbol3DArrowX(0, -1 / 2, "2-" & Stype1z) : Call OSSymbol3DArrowX(0, -1 / 2, "1-" & Stype1) : Call OSSymbol3DArrowX(0, -1 / 2, "1+" & Stype1y)
        Call OSSymbol3DArrowX(1 / 6, -5 / 12, "1-" & Stype3z)
        Call OSSymbol3DArrowX(2 / 6, -2 / 6, "2+" & Stype2) : Call OSSymbol3DArrowX(2 / 6, -2 / 6, "2-" & Stype2)
        Call OSSymbol3DArrowX(2 / 6, -2 / 6, "2-" & Stype2z) : Call OSSymbol3DArrowX(2 / 6, -2 / 6, "2+" & Stype2y)
        Call OSSymbol3DArrowX(5 / 12, -1 / 6, "1+" & Stype3y)
        Call OSSymbol3DArrowX(1 / 2, 0, "1-" & Stype1z)
        Call OSSymbol3DArrowX(4 / 6, 0, "2-" & Stype2) : Call OSSymbol3DArrowX(4 / 6, 0, "2-" & Stype3z)
        Call OSSymbol3DArrowX(5 / 6, 0, "1-" & Stype2z) : Call OSSymbol3DArrowX(5 / 6, 0, "1-" & Stype3)
    End Sub

    ''' <summary>
    ''' Draws arrows at the four corners and four edge midpoints of the unit cell, for the "Tce1" or
    ''' "Tce2" patterns. An index that starts with neither prefix draws nothing.
    ''' </summary>
    Private Sub OSSymbol3DArrowTriABCce(ByVal Sindex As String)
        Dim Stype1, Stype2, Stype3, Stype1y, Stype2y, Stype3y, Stype1z, Stype2z, Stype3z As String
        If Mid(Sindex, 1, 4) = "Tce1" Then
            ' The three tokens are cut as fixed 4-character fields from positions 5, 9 and 13, so
            ' a token such as "A1/4" parses correctly but a 5-character token such as "A1/12" does
            ' not.
            Stype1 = Mid(Sindex, 5, 4) : Stype2 = Mid(Sindex, 9, 4) : Stype3 = Mid(Sindex, 13, 4)
            ' For "Tce1A1/12B1/4C5/12", Mid(Sindex,9,4) gives "2B1/", so the tokens of the two
            ' known 5-character layouts are set by hand instead.
            If Sindex = "Tce1" & "A1/12" & "B1/4" & "C5/12" Then
                Stype1 = "A1/12" : Stype2 = "B1/4" : Stype3 = "C5/12"
            End If
            If Sindex = "Tce1" & "A5/12" & "B1/4" & "C1/12" Then
                Stype1 = "A5/12" : Stype2 = "B1/4" : Stype3 = "C1/12"
            End If
            ' Tce1 walks (1,0), (1,1/2), (1,1), (1/2,1), (0,1), (0,1/2), (0,0), (1/2,0). Corners
            ' (1,0) and (0,1) get three arrows, and the remaining points get two.
            Call OSSymbol3DArrowX(1, 0, "2-" & Stype3) : Call OSSymbol3DArrowX(1, 0, "2+" & Stype2) : Call OSSymbol3DArrowX(1, 0, "2-" & Stype1)
            Call OSSymbol3DArrowX(1, 1 / 2, "1-" & Stype3) : Call OSSymbol3DArrowX(1, 1 / 2, "1+" & Stype2) '頂点Aでの中間
            Call OSSymbol3DArrowX(1, 1, "2-" & Stype3) : Call OSSymbol3DArrowX(1, 1, "2+" & Stype3)
            Call OSSymbol3DArrowX(1 / 2, 1, "1+" & Stype3) : Call OSSymbol3DArrowX(1 / 2, 1, "1+" & Stype1) '頂点C側
            Call OSSymbol3DArrowX(0, 1, "2+" & Stype3) : Call OSSymbol3DArrowX(0, 1, "2-" & Stype2) : Call OSSymbol3DArrowX(0, 1, "2+" & Stype1) '頂点C
            Call OSSymbol3DArrowX(0, 1 / 2, "1+" & Stype3) : Call OSSymbol3DArrowX(0, 1 / 2, "1-" & Stype2) '頂点C側
            Call OSSymbol3DArrowX(0, 0, "2-" & Stype3) : Call OSSymbol3DArrowX(0, 0, "2+" & Stype3)
            Call OSSymbol3DArrowX(1 / 2, 0, "1-" & Stype3) : Call OSSymbol3DArrowX(1 / 2, 0, "1-" & Stype1) '頂点Aでの中間
        End If
        If Mid(Sindex, 1, 4) = "Tce2" Then
            ' Tce2 has no hand-set override, so each of its tokens must be exactly 4 characters.
            ' It visits the same eight points with a different mix of tokens and signs.
            Stype1 = Mid(Sindex, 5, 4) : Stype2 = Mid(Sindex, 9, 4) : Stype3 = Mid(Sindex, 13, 4)
            Call OSSymbol3DArrowX(1, 0, "2-" & Stype1) : Call OSSymbol3DArrowX(1, 0, "2-" & Stype3) : Call OSSymbol3DArrowX(1, 0, "2+" & Stype2) : Call OSSymbol3DArrowX(1, 0, "2+" & Stype1)
            Call OSSymbol3DArrowX(1, 1 / 2, "1+" & Stype2) : Call OSSymbol3DArrowX(1, 1 / 2, "1+" & Stype1) '頂点Aでの中間
            Call OSSymbol3DArrowX(1, 1, "2+" & Stype2) : Call OSSymbol3DArrowX(1, 1, "2+" & Stype1) : Call OSSymbol3DArrowX(1, 1, "2+" & Stype3)
            Call OSSymbol3DArrowX(1 / 2, 1, "1+" & Stype1) : Call OSSymbol3DArrowX(1 / 2, 1, "1+" & Stype3) '頂点C側
            Call OSSymbol3DArrowX(0, 1, "2+" & Stype1) : Call OSSymbol3DArrowX(0, 1, "2+" & Stype3) : Call OSSymbol3DArrowX(0, 1, "2-" & Stype2) : Call OSSymbol3DArrowX(0, 1, "2-" & Stype1)
            Call OSSymbol3DArrowX(0, 1 / 2, "1-" & Stype2) : Call OSSymbol3DArrowX(0, 1 / 2, "1-" & Stype1) '頂点C側
            Call OSSymbol3DArrowX(0, 0, "2-" & Stype1) : Call OSSymbol3DArrowX(0, 0, "2-" & Stype2) : Call OSSymbol3DArrowX(0, 0, "2-" & Stype3)
            Call OSSymbol3DArrowX(1 / 2, 0, "1-" & Stype3) : Call OSSymbol3DArrowX(1 / 2, 0, "1-" & Stype1) '頂点Aでの中間
        End If
    End Sub

    ''' <summary>
    ''' Draws a single arrow at lattice fraction (xI, yI), laid flat at one height, from a token
    ''' such as "1+A1/4". The token gives the PlotArrow kind, the sign, the direction letter and the
    ''' height key.
    ''' </summary>
    Private Sub OSSymbol3DArrowX(ByVal xI As Single, ByVal yI As Single, ByVal Sindex As String)
        Dim iGeno1 As Integer, Stype1, Stype2 As String
        Dim Xb, Zb, Xd, Zd, Xbd, Ybd, Zbd As Single
        Dim Xxyd, Xxyd1 As Single
        Dim red, gren, blue, iColor, iGeno As Integer, Carrowd1, Carrowlength As Single
        Dim Xzb, Yzb, Zzb, Xzd, Yzd As Single
        Dim Xs, Ys As Single
        ' For "2-D0/1": iGeno = 2, iGeno1 = -1, Stype1 = "D", Stype2 = "0/1". Any second character
        ' other than "-" counts as "+".
        iGeno = Val(Mid(Sindex, 1, 1))
        If Mid(Sindex, 2, 1) = "-" Then iGeno1 = -1 Else iGeno1 = 1
        Stype1 = UCase(Mid(Sindex, 3, 1)) 'Xb,Yb,Xd,Ydの場所
        Stype2 = Mid(Sindex, 4, Len(Sindex) - 3)
        ' A negative sign flips both the offset and the length. The arrow then sits on the
        ' opposite side of the point and runs the other way.
        Carrowd1 = Arrowd1 * iGeno1 : Carrowlength = Arrowlength * iGeno1
        ' The height key yields the colour index and the height Zzb. The pen is set before the
        ' coordinates are computed, so every arrow carries its own colour.
        Call HeithColorGetForNotes(Stype2, iColor, red, gren, blue, Zzb)
        Call HeightColorPenSet(iColor, blue)
        ' Maps lattice basis points (1,0) and (0,1) at height Zzb to drawing coordinates. Xb/Xxyd
        ' and Xd/Xxyd1 then act as the two basis vectors.
        Call LatticeCoordinate(1, 0, Zzb, 0, 1, Zzb, Xb, Xxyd, Zb, Xd, Xxyd1, Zd)
        ' Direction vectors from basis b and d: A = b + d/2, B = b/2 + d, C = d - b, D = b + d, E
        ' = b, F = d. An unmatched letter leaves Xbd and Ybd at zero before NORM.
        Select Case Stype1
            Case "A"
                Xbd = Xb + Xd / 2 : Ybd = Xxyd + Xxyd1 / 2
            Case "B"
                Xbd = Xb / 2 + Xd : Ybd = Xxyd / 2 + Xxyd1
            Case "C"
                Xbd = Xd - Xb : Ybd = Xxyd1 - Xxyd
            Case "D"
                Xbd = Xb + Xd : Ybd = Xxyd + Xxyd1
            Case "E"
                Xbd = Xb : Ybd = Xxyd
            Case "F"
                Xbd = Xd : Ybd = Xxyd1
        End Select
        ' The z input is 0, so the unit vector lies in the horizontal plane and every arrow is
        ' drawn flat.
        Call NORM(Xbd, Ybd, 0, Xzb, Yzb, Zbd) '傾斜面の外向き法線ベクトルx_zb,y_zb,z__bd 内向き-1を掛ける
        ' The base point is a linear combination of the basis vectors. For xI = 1 and yI = 1/2 it
        ' becomes Xb + Xd/2.
        Xs = Xb * xI + Xd * yI : Ys = Xxyd * xI + Xxyd1 * yI
        ' The base is pushed Carrowd1 along the unit direction, and the far end is a further
        ' Carrowlength along it.
        Xs = Xs + Xzb * Carrowd1 : Ys = Ys + Yzb * Carrowd1
        Xzd = Xs + Xzb * Carrowlength : Yzd = Ys + Yzb * Carrowlength 'Xd,Ydの場所
        ' Both ends are set to Zb, overwriting the z values from NORM and LatticeCoordinate, so
        ' both endpoints share one height.
        Zbd = Zb
        Zd = Zb
        ' The far endpoint is passed first and the offset base second.
        Call PlotArrow(iGeno, Xzd, Yzd, Zbd, Xs, Ys, Zd)
    End Sub

    ''' <summary>
    ''' Reads on/off flags from fixed character positions and draws rows of arrows along the four
    ''' edges of the unit cell at the slice height.
    ''' </summary>
    Private Sub OSSymbol3DArrowTriABC(ByVal Sindex As String)
        Dim Ssymmetric As String
        Dim red, gren, blue, iGeno, iZaxis As Integer, Carrowd1, Carrowd2, Carrowlength As Single
        Dim Sslice, Cell3214, symmetric3214, W1, W2 As String, Sgreen3214 As String
        Dim Xa, Xb, Xc, Xd, Xe, Za, Zb, Zc, Zd As Single
        Dim Xa_h, Xb_h, Xc_h, Xd_h, Xe_h As Single, Ze As Single, Numa As Integer
        Dim Xa_d, Xb_d, Xc_d, Xd_d, Xe_d, Za_d, Zb_d, Zc_d As Single
        Dim Xa_h_n, Xb_h_n, Xc_h_n, Xd_h_n, Xe_h_n As Single
        Dim Xa_t, Ya_t, Xzd, Yzd As Single
        ' For a 21-character index: position 2 = symmetry, 7 = arrow kind for PlotArrow, 9-11 =
        ' slice key, 14/15/16/17 = edge flags, 21 = green flag. Only the flags equal to "1" draw.
        Ssymmetric = Mid(Sindex, 2, 1)
        iZaxis = Val(Mid(Sindex, 7, 1))
        Sslice = Mid(Sindex, 9, 3)
        Cell3214 = Mid(Sindex, 14, 1)
        symmetric3214 = Mid(Sindex, 15, 1)
        W1 = Mid(Sindex, 16, 1)
        W2 = Mid(Sindex, 17, 1)
        Sgreen3214 = Mid(Sindex, 21, 1)
        ' A 22-character index has a 4-character slice key, so every later field shifts one
        ' position to the right.
        If Len(Sindex) = 22 Then
            Sslice = Mid(Sindex, 9, 4)
            Cell3214 = Mid(Sindex, 15, 1)
            symmetric3214 = Mid(Sindex, 16, 1)
            W1 = Mid(Sindex, 17, 1)
            W2 = Mid(Sindex, 18, 1)
            Sgreen3214 = Mid(Sindex, 22, 1)
        End If
        Carrowd1 = Arrowd1 : Carrowd2 = Arrowd2 : Carrowlength = Arrowlength
        ' Here iGeno receives the colour index for the pen, and the arrow kind comes from iZaxis
        ' instead.
        Call HeithColorGetForNotes(Sslice, iGeno, red, gren, blue, Ze)
        Call HeightColorPenSet(iGeno, blue)
        Call LatticeCoordinate(1, 0, Ze, 0, 1, Ze, Xa, Xa_h, Za, Xb, Xb_h, Zb)
        Call NORM(Xa, Xa_h, Za, Xa_d, Xa_h_n, Za_d) '*************************・象限方向の単位ベクトル
        Call NORM(Xb, Xb_h, Zb, Xb_d, Xb_h_n, Zb_d)

        ' Xc = a + b/2 and Xd = a/2 + b set the arrow directions. The Cell3214/W1 rows use Xc and
        ' the symmetric3214/W2 rows use Xd.
        Xc = Xa + Xb / 2 : Xc_h = Xa_h + Xb_h / 2 '********************************頂点Aの中間：正6方両錐
        Xd = Xa / 2 + Xb : Xd_h = Xa_h / 2 + Xb_h

        Xe = Xb - Xa : Xe_h = Xb_h - Xa_h

        Call NORM(Xc, Xc_h, 0, Xc_d, Xc_h_n, Zc_d) '外向き単位ベクトル
        Call NORM(Xd, Xd_h, 0, Xd_d, Xd_h_n, Zc_d) '外向き単位ベクトル
        Call NORM(Xe, Xe_h, 0, Xe_d, Xe_h_n, Zc_d)
        ' With symmetry "3", each flagged edge gets three arrows at fractions 0, 0.5 and 1.
        ' Otherwise it gets two, at 0.25 and 0.75.
        If Ssymmetric = "3" Then
            If Cell3214 = "1" Then
                ' This row runs along the edge from a to a+b. At Numa = 2 the point is Xa + Xb,
                ' the far corner.
                For Numa = 0 To 2 Step 1
                    Xa_t = Xa + Xb * 0.5 * Numa : Ya_t = Xa_h + Xb_h * 0.5 * Numa
                    ' Green flag "1" offsets by Arrowd1, and any other value offsets by Arrowd2.
                    ' The arrow length is the same in both cases.
                    If Sgreen3214 = "1" Then
                        Xa_t = Xa_t + Xc_d * Carrowd1 : Ya_t = Ya_t + Xc_h_n * Carrowd1
                    Else
                        Xa_t = Xa_t + Xc_d * Carrowd2 : Ya_t = Ya_t + Xc_h_n * Carrowd2
                    End If
                    Xzd = Xa_t + Xc_d * Carrowlength : Yzd = Ya_t + Xc_h_n * Carrowlength
                    ' All arrows sit at Za, the height of lattice point (1,0), and lie flat.
                    Zc = Za : Zd = Za
                    Call PlotArrow(iZaxis, Xzd, Yzd, Zc, Xa_t, Ya_t, Zd)
                Next Numa
            End If
            If symmetric3214 = "1" Then
                For Numa = 0 To 2 Step 1
                    ' This row runs along the edge from b to a+b, directed along Xd.
                    Xa_t = Xa * 0.5 * Numa + Xb : Ya_t = Xa_h * 0.5 * Numa + Xb_h
                    If Sgreen3214 = "1" Then
                        Xa_t = Xa_t + Xd_d * Carrowd1 : Ya_t = Ya_t + Xd_h_n * Carrowd1
                    Else
                        Xa_t = Xa_t + Xd_d * Carrowd2 : Ya_t = Ya_t + Xd_h_n * Carrowd2
                    End If
                    Xzd = Xa_t + Xd_d * Carrowlength : Yzd = Ya_t + Xd_h_n * Carrowlength
                    Zc = Za : Zd = Za
                    Call PlotArrow(iZaxis, Xzd, Yzd, Zc, Xa_t, Ya_t, Zd)
                Next Numa
            End If
            If W1 = "1" Then
                For Numa = 0 To 2 Step 1
                    ' This row runs along the edge from the origin to b. The offset and direction
                    ' are subtracted, so these arrows point opposite to the Cell3214 row.
                    Xa_t = Xb * 0.5 * Numa : Ya_t = Xb_h * 0.5 * Numa
                    If Sgreen3214 = "1" Then
                        Xa_t = Xa_t - Xc_d * Carrowd1 : Ya_t = Ya_t - Xc_h_n * Carrowd1
                    Else
                        Xa_t = Xa_t - Xc_d * Carrowd2 : Ya_t = Ya_t - Xc_h_n * Carrowd2
                    End If
                    Xzd = Xa_t - Xc_d * Carrowlength : Yzd = Ya_t - Xc_h_n * Carrowlength
                    Zc = Za : Zd = Za
                    Call PlotArrow(iZaxis, Xzd, Yzd, Zc, Xa_t, Ya_t, Zd)
                Next Numa
            End If
            If W2 = "1" Then
                For Numa = 0 To 2 Step 1
                    ' This row runs along the edge from the origin to a, pointing opposite to the
                    ' symmetric3214 row.
                    Xa_t = Xa * 0.5 * Numa : Ya_t = Xa_h * 0.5 * Numa
                    If Sgreen3214 = "1" Then
                        Xa_t = Xa_t - Xd_d * Carrowd1 : Ya_t = Ya_t - Xd_h_n * Carrowd1
                    Else
                        Xa_t = Xa_t - Xd_d * Carrowd2 : Ya_t = Ya_t - Xd_h_n * Carrowd2
                    End If
                    Xzd = Xa_t - Xd_d * Carrowlength : Yzd = Ya_t - Xd_h_n * Carrowlength
                    Zc = Za : Zd = Za
                    Call PlotArrow(iZaxis, Xzd, Yzd, Zc, Xa_t, Ya_t, Zd)
                Next Numa
            End If
        Else
            If Cell3214 = "1" Then
                For Numa = 0 To 1 Step 1
                    ' Quarter offsets place the two arrows at 0.25 and 0.75 along the edge. For
                    ' example, at Numa = 1 the point is Xa + 0.75*Xb.
                    Xa_t = Xa + Xb * (0.5 * Numa + 0.25) : Ya_t = Xa_h + Xb_h * (0.5 * Numa + 0.25)
                    If Sgreen3214 = "1" Then
                        Xa_t = Xa_t + Xc_d * Carrowd1 : Ya_t = Ya_t + Xc_h_n * Carrowd1
                    Else
                        Xa_t = Xa_t + Xc_d * Carrowd2 : Ya_t = Ya_t + Xc_h_n * Carrowd2
                    End If
                    Xzd = Xa_t + Xc_d * Carrowlength : Yzd = Ya_t + Xc_h_n * Carrowlength
                    Zc = Za : Zd = Za
                    Call PlotArrow(iZaxis, Xzd, Yzd, Zc, Xa_t, Ya_t, Zd)
                Next Numa
            End If
            If symmetric3214 = "1" Then
                For Numa = 0 To 1 Step 1
                    Xa_t = Xa * (0.5 * Numa + 0.25) + Xb : Ya_t = Xa_h * (0.5 * Numa + 0.25) + Xb_h
                    If Sgreen3214 = "1" Then
                        Xa_t = Xa_t + Xd_d * Carrowd1 : Ya_t = Ya_t + Xd_h_n * Carrowd1
                    Else
                        Xa_t = Xa_t + Xd_d * Carrowd2 : Ya_t = Ya_t + Xd_h_n * Carrowd2
                    End If
                    Xzd = Xa_t + Xd_d * Carrowlength : Yzd = Ya_t + Xd_h_n * Carrowlength
                    Zc = Za : Zd = Za
                    Call PlotArrow(iZaxis, Xzd, Yzd, Zc, Xa_t, Ya_t, Zd)
                Next Numa
            End If
            If W1 = "1" Then
                For Numa = 0 To 1 Step 1
                    ' This is the two-arrow version of the W1 row, pointing against Xc at 0.25 and
                    ' 0.75 of b.
                    Xa_t = Xb * (0.5 * Numa + 0.25) : Ya_t = Xb_h * (0.5 * Numa + 0.25)
                    If Sgreen3214 = "1" Then
                        Xa_t = Xa_t - Xc_d * Carrowd1 : Ya_t = Ya_t - Xc_h_n * Carrowd1
                    Else
                        Xa_t = Xa_t - Xc_d * Carrowd2 : Ya_t = Ya_t - Xc_h_n * Carrowd2
                    End If
                    Xzd = Xa_t - Xc_d * Carrowlength : Yzd = Ya_t - Xc_h_n * Carrowlength
                    Zc = Za : Zd = Za
                    Call PlotArrow(iZaxis, Xzd, Yzd, Zc, Xa_t, Ya_t, Zd)
                Next Numa
            End If
            If W2 = "1" Then
                For Numa = 0 To 1 Step 1
                    ' This is the two-arrow version of the W2 row, pointing against Xd at 0.25 and
                    ' 0.75 of a.
                    Xa_t = Xa * (0.5 * Numa + 0.25) : Ya_t = Xa_h * (0.5 * Numa + 0.25)
                    If Sgreen3214 = "1" Then
                        Xa_t = Xa_t - Xd_d * Carrowd1 : Ya_t = Ya_t - Xd_h_n * Carrowd1
                    Else
                        Xa_t = Xa_t - Xd_d * Carrowd2 : Ya_t = Ya_t - Xd_h_n * Carrowd2
                    End If
                    Xzd = Xa_t - Xd_d * Carrowlength : Yzd = Ya_t - Xd_h_n * Carrowlength
                    Zc = Za : Zd = Za
                    Call PlotArrow(iZaxis, Xzd, Yzd, Zc, Xa_t, Ya_t, Zd)
                Next Numa
            End If
        End If
    End Sub
End Class
