' Provides degree-based trigonometry, small vector and matrix helpers, and 4x4 homogeneous
' matrices that build and apply the shared Cmatrix and Tmatrix transforms. Points are row vectors
' multiplied on the left, so x' = x*M(1,1) + y*M(2,1) + z*M(3,1) + w*M(4,1), and translations sit
' in row 4. Most D3 routines build one elementary matrix, post-multiply Cmatrix by it through
' AcrossB and copy the product back, so successive calls accumulate and the earliest call's
' transform reaches points first. The D3ChangeCoordinate routines then push points through the
' accumulated Cmatrix, while ChangeCoordinate, ChangeCoordinatePoint2P and ChangeCoordinateFBL2P
' use Tmatrix. The 2D tests PointInArea and PointInLine rest on XY2theda, which returns angles in
' degrees.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Module SuSubFun
    '''<summary> aa 和 bb 作外積, 先將向量變單位長 </summary>
    Sub VectorCrossNormFirst(ByVal aa1 As Single, ByVal aa2 As Single, ByVal aa3 As Single, ByVal bb1 As Single, ByVal bb2 As Single, ByVal bb3 As Single, ByRef c1 As Single, ByRef c2 As Single, ByRef c3 As Single, ByRef angle As Single)
        ' Both inputs must be nonzero, since each is divided by its own length. Example: a =
        ' (0,0,1) and b = (1,0,0) give c = (0,1,0) and angle = 90; because c is a × b, a
        ' right-hand rotation about c by angle turns a onto b, which D3RGForOS relies on.
        Dim x, y, z, a1, a2, a3, d As Single
        '先讓其成單位長
        d = Math.Sqrt(aa1 * aa1 + aa2 * aa2 + aa3 * aa3)
        x = aa1 / d
        y = aa2 / d
        z = aa3 / d
        '先讓其成單位長
        d = Math.Sqrt(bb1 * bb1 + bb2 * bb2 + bb3 * bb3)
        a1 = bb1 / d
        a2 = bb2 / d
        a3 = bb3 / d
        '再作外積
        c1 = y * a3 - z * a2
        c2 = z * a1 - x * a3
        c3 = x * a2 - y * a1
        d = Math.Sqrt(c1 * c1 + c2 * c2 + c3 * c3)
        '再來算兩向量之夾角
        '先將兩向量先變單位長, 如此計算起來較爲方便
        If d < 0.000001 Then
            c1 = 0
            c2 = 0
            c3 = 0
            angle = 0
            Exit Sub
        End If
        c1 = c1 / d
        c2 = c2 / d
        c3 = c3 / d
        '再算夾角
        d = x * a1 + y * a2 + z * a3
        ' Rounding can push the dot product of two unit vectors just past ±1 (e.g. 1.0000001).
        ' ArcCosLorderel would then log and return 0, so the value is clamped first.
        If d > 1 Then d = 1
        If d < -1 Then d = -1
        angle = ArcCosLorderel(d)
    End Sub

    ''' <summary>
    ''' Maps every point of every FBL figure through Tmatrix as a four-component row vector, writing
    ''' into xYzP and leaving xYzFBL unchanged; AttriFBL(n, 1) gives the point count of figure n.
    ''' </summary>
    Sub ChangeCoordinateFBL2P()
        Dim nFBL, iPlot, iPoint As Integer

        If NoFBL = 0 Then Exit Sub

        ' PlotNo is reset and stepped once per figure, so inside the loop it equals nFBL, and the
        ' shared PlotNo is left holding NoFBL afterwards.
        PlotNo = 0
        '因每個圖不知道做了幾次的二維轉到二維面,故一個個做
        For nFBL = 1 To NoFBL
            PlotNo += 1
            For iPoint = 1 To AttriFBL(nFBL, 1)
                xYzP(PlotNo, iPoint, 1) = xYzFBL(PlotNo, iPoint, 1) * Tmatrix(1, 1) + xYzFBL(PlotNo, iPoint, 2) * Tmatrix(2, 1) + xYzFBL(PlotNo, iPoint, 3) * Tmatrix(3, 1) + xYzFBL(PlotNo, iPoint, 4) * Tmatrix(4, 1)
                xYzP(PlotNo, iPoint, 2) = xYzFBL(PlotNo, iPoint, 1) * Tmatrix(1, 2) + xYzFBL(PlotNo, iPoint, 2) * Tmatrix(2, 2) + xYzFBL(PlotNo, iPoint, 3) * Tmatrix(3, 2) + xYzFBL(PlotNo, iPoint, 4) * Tmatrix(4, 2)
                xYzP(PlotNo, iPoint, 3) = xYzFBL(PlotNo, iPoint, 1) * Tmatrix(1, 3) + xYzFBL(PlotNo, iPoint, 2) * Tmatrix(2, 3) + xYzFBL(PlotNo, iPoint, 3) * Tmatrix(3, 3) + xYzFBL(PlotNo, iPoint, 4) * Tmatrix(4, 3)
                xYzP(PlotNo, iPoint, 4) = xYzFBL(PlotNo, iPoint, 1) * Tmatrix(1, 4) + xYzFBL(PlotNo, iPoint, 2) * Tmatrix(2, 4) + xYzFBL(PlotNo, iPoint, 3) * Tmatrix(3, 4) + xYzFBL(PlotNo, iPoint, 4) * Tmatrix(4, 4)
            Next iPoint
        Next nFBL

    End Sub

    '/////////////////////////////////   直線與面的 Function   //////////////////////
    '算出 This point, 是否和 kroni 在同一邊 in line
    Function PointInArea(ByVal x As Single, ByVal y As Single, ByVal iPoints As Integer, ByVal a(,) As Single) As Boolean
        ' Winding-angle test: the angles from (x, y) to consecutive vertices are summed, and a
        ' total near ±360 means enclosed while near 0 means outside. Rows 1 to iPoints+1 are read
        ' and iPoints steps summed, so a closed polygon needs row iPoints+1 to repeat row 1; askdu
        ' has room for iPoints up to 95.
        Dim xsuall, askdum, askdu(96) As Single, i As Integer

        PointInArea = True

        '先平移 from x,y
        For i = 1 To iPoints + 1
            a(i, 1) = a(i, 1) - x
            a(i, 2) = a(i, 2) - y
            XY2theda(a(i, 1), a(i, 2), askdu(i))
        Next i

        xsuall = 0
        For i = 1 To iPoints
            askdum = askdu(i + 1) - askdu(i)

            ' Each step is wrapped into -180 to 180 so crossing the 0/360 seam counts as a small
            ' turn: 350 to 10 gives -340, then +360 = 20.
            If askdum < 0 Then
                If askdum < -180 Then askdum += 360
            Else
                If askdum > 180 Then askdum -= 360
            End If

            xsuall += askdum
        Next i

        '得到偏角之累計 = 0 => this point 在 line 外
        If Math.Abs(xsuall) < 5 Then PointInArea = False
    End Function

    '算出 This point, 是否和 kroni 在同一邊 in line
    Function PointInLine(ByVal x As Single, ByVal y As Single, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single) As Boolean
        ' Tests whether (x, y) lies on the segment from (x1, y1) to (x2, y2) within tolerance e.
        ' All three points are shifted so the segment midpoint becomes the origin, then rotated by
        ' the angle of the second endpoint so the segment lies on the x axis from -r to +r.
        Dim e, h, l1x, l1y, l1z, l2x, l2y, l2z, theda As Single
        Dim ll, cx1, cx2, cy1, cy2, cz1, cz2, dx1, dx2, dy1, dy2, dz1, dz2 As Single
        Dim Zmatrix2D(2, 2) As Single
        Dim NoSolution As Integer

        e = 0.02
        PointInLine = False
        '先取二點中間點 for 退化平移至原點  x1 = 0 => theda=180
        '                                     x2 = 0 => theda = 0
        ll = (x1 + x2) / 2
        h = (y1 + y2) / 2
        x -= ll : y -= h : x1 -= ll : y1 -= h : x2 -= ll : y2 -= h

        XY2theda(x2, y2, theda)
        makeZ2D(theda, Zmatrix2D)
        ' RotateZ2D treats the point as a column vector, which turns it clockwise by theda, so
        ' (x2, y2) lands on the positive x axis.
        RotateZ2D(x, y, Zmatrix2D, cx1, cy1)
        RotateZ2D(x1, y1, Zmatrix2D, cx2, cy2)
        RotateZ2D(x2, y2, Zmatrix2D, dx1, dy1)
        ' The point must fall between the rotated endpoints in x and within 0.02 of the axis in y.
        ' Example: segment (0,0)-(2,0) and point (1, 0.01) shift to x = 0, between -1 and 1, with
        ' |0.01| <= 0.02, so True.
        If cx1 > cx2 And cx1 > dx1 Then Exit Function
        If cx1 < cx2 And cx1 < dx1 Then Exit Function
        If Math.Abs(cy1) > e Then Exit Function

        PointInLine = True
    End Function

    '   /////////////////////////////////    立體部分轉換 Function    //////////////////////////////////////
    Sub ChangeCoordinatePoint2P(ByVal NoPoint As Integer, ByVal jface(,) As Single, ByRef xyzpp(,) As Single)
        ' Only rows 1 to 3 of Tmatrix are used, so each point acts as (x, y, z, 0) and a
        ' translation in row 4 is not applied; the fourth output is x*T(1,4) + y*T(2,4) +
        ' z*T(3,4).
        Dim i As Integer
        For i = 1 To NoPoint
            xyzpp(i, 1) = jface(i, 1) * Tmatrix(1, 1) + jface(i, 2) * Tmatrix(2, 1) + jface(i, 3) * Tmatrix(3, 1)
            xyzpp(i, 2) = jface(i, 1) * Tmatrix(1, 2) + jface(i, 2) * Tmatrix(2, 2) + jface(i, 3) * Tmatrix(3, 2)
            xyzpp(i, 3) = jface(i, 1) * Tmatrix(1, 3) + jface(i, 2) * Tmatrix(2, 3) + jface(i, 3) * Tmatrix(3, 3)
            xyzpp(i, 4) = jface(i, 1) * Tmatrix(1, 4) + jface(i, 2) * Tmatrix(2, 4) + jface(i, 3) * Tmatrix(3, 4)
        Next i

    End Sub

    Sub TwoLinesFindIntersection(ByRef Nosolution As Integer, ByRef sx As Single, ByRef sy As Single, ByRef sz As Single)
        Dim a1, b1, c1, a2, b2, c2, s1, ss1, sss1, a3 As Single
        '求出 line1(point1,point2) 與 line2(point3,point4) 直線之交點 ,sx,sy,sz
        Nosolution = 0
        'input point1, point2, point3, point4 and return [sx,sy,sz]
        a1 = Pt(2, 1) - Pt(1, 1)
        b1 = Pt(2, 2) - Pt(1, 2)
        c1 = Pt(2, 3) - Pt(1, 3)
        a2 = Pt(4, 1) - Pt(3, 1)
        b2 = Pt(4, 2) - Pt(3, 2)
        c2 = Pt(4, 3) - Pt(3, 3)
        s1 = b1 * a2 - b2 * a1
        If Math.Abs(s1) > 0.001 Then
            a3 = (b2 * (Pt(1, 1) - Pt(3, 1)) - a2 * (Pt(1, 2) - Pt(3, 2))) / s1
            sx = Pt(1, 1) + a1 * a3
            sy = Pt(1, 2) + b1 * a3
            sz = Pt(1, 3) + c1 * a3
            Nosolution = 1
            Exit Sub
        End If
        ' Falls back to the yz projection when the lines look parallel in xy, as when both lie in
        ' one vertical plane.
        ss1 = c1 * b2 - c2 * b1
        If Math.Abs(ss1) > 0.001 Then
            a3 = (c2 * (Pt(1, 2) - Pt(3, 2)) - b2 * (Pt(1, 3) - Pt(3, 3))) / ss1
            sx = Pt(1, 1) + a1 * a3
            sy = Pt(1, 2) + b1 * a3
            sz = Pt(1, 3) + c1 * a3
            Nosolution = 2
            Exit Sub
        End If
        ' Last fallback, the xz projection.
        sss1 = a1 * c2 - a2 * c1
        If Math.Abs(sss1) > 0.001 Then
            a3 = (a2 * (Pt(1, 3) - Pt(3, 3)) - c2 * (Pt(1, 1) - Pt(3, 1))) / sss1
            sx = Pt(1, 1) + a1 * a3
            sy = Pt(1, 2) + b1 * a3
            sz = Pt(1, 3) + c1 * a3
            Nosolution = 3
            Exit Sub
        End If

        Debug.Print("no solution")
    End Sub

    '代表用向量作外積時，當時已决定向量方向為 a->b or a<-b
    'Output c1 c2 c3
    Sub NormRatio(ByRef c1 As Single, ByRef c2 As Single, ByRef c3 As Single, ByVal Ratio As Single, ByVal length As Single)
        ' Rescales the vector in place to length Ratio * length, keeping its direction; a zero
        ' vector divides by zero. Example: (3, 4, 0) with Ratio 2 and length 5 becomes (6, 8, 0).
        Dim a, b, c As Single
        a = Math.Sqrt(c1 * c1 + c2 * c2 + c3 * c3)
        c1 /= a
        c2 /= a
        c3 /= a
        Ratio *= length
        c1 *= Ratio
        c2 *= Ratio
        c3 *= Ratio

    End Sub

    '   計算兩向量外積 return a 單位向量 and angle = 0 - 180 degree
    ' a1 a2 a3 = (b1 b2 b3) x (c1 c2 c3) 先以任意點法求其法向量, 再單位化, 最後計算其角度
    Sub VectorCrossNorm(ByVal a1 As Single, ByVal a2 As Single, ByVal a3 As Single, ByVal b1 As Single, ByVal b2 As Single, ByVal b3 As Single, ByRef c1 As Single, ByRef c2 As Single, ByRef c3 As Single, ByRef angle As Single)
        ' Unlike VectorCrossNormFirst, the inputs are not normalized, so the clamped dot product
        ' is the cosine of their angle only when a and b are already unit vectors, and parallel
        ' inputs make d = 0 before the division.
        Dim d, df As Single
        c1 = a2 * b3 - a3 * b2
        c2 = a3 * b1 - a1 * b3
        c3 = a1 * b2 - a2 * b1
        d = Math.Sqrt(c1 * c1 + c2 * c2 + c3 * c3)

        c1 /= d
        c2 /= d
        c3 /= d
        df = a1 * b1 + a2 * b2 + a3 * b3

        If df > 1 Then df = 1
        If df < -1 Then df = -1
        angle = ArcCosLorderel(df)

    End Sub
    '代表用向量作外積時，當時已決定向量方向為 a->b or a<-b
    Sub NormVector(ByRef c1 As Single, ByRef c2 As Single, ByRef c3 As Single)
        ' Normalizes in place; a zero-length vector divides by zero.
        Dim c As Single
        c = Math.Sqrt(c1 * c1 + c2 * c2 + c3 * c3)
        c1 /= c
        c2 /= c
        c3 = c3 / c
    End Sub

    ''' <summary>
    ''' Copies the 4x4 block of c into A, indices 1 to 4 only.
    ''' </summary>
    Sub C2A(ByRef A(,) As Single, ByVal c(,) As Single)
        Dim i, j As Integer
        For i = 1 To 4
            For j = 1 To 4
                A(i, j) = c(i, j)
            Next j
        Next i
    End Sub

    '   ///////////    矩陣和符號定義的地方(如 : Rx)    /////////////
    Sub wjc2c(ByVal a() As Single, ByRef b() As Single)
        ' Copies elements 1 to 3; index 0 is ignored, as in the other wj helpers, which use
        ' 1-based 3-vectors and 3x3 matrices.
        Dim i As Integer
        For i = 1 To 3
            b(i) = a(i)
        Next i
    End Sub

    ''' <summary>
    ''' Writes b into column i of cc, rows 1 to 3.
    ''' </summary>
    Sub wjRcolumn(ByRef cc(,) As Single, ByVal b() As Single, ByVal i As Integer)
        cc(1, i) = b(1)
        cc(2, i) = b(2)
        cc(3, i) = b(3)
    End Sub

    '將McMatrix 變單位矩陣

    Sub wjMNI(ByRef a(,) As Single)
        ' Subtracts 1 from each diagonal entry, turning a into a minus the 3x3 identity in place.
        a(1, 1) = a(1, 1) - 1
        a(2, 2) = a(2, 2) - 1
        a(3, 3) = a(3, 3) - 1
    End Sub

    ''' <summary>
    ''' Element-wise sum of 3-vectors; wjcmc below gives the difference.
    ''' </summary>
    Sub wjcpc(ByVal a() As Single, ByVal b() As Single, ByRef c() As Single)
        Dim i As Integer
        For i = 1 To 3
            c(i) = a(i) + b(i)
        Next i
    End Sub

    Sub wjcmc(ByVal a() As Single, ByVal b() As Single, ByRef c() As Single)
        Dim i As Integer
        For i = 1 To 3
            c(i) = a(i) - b(i)
        Next i
    End Sub

    ''' <summary>
    ''' Multiplies the 3x3 matrix by a column vector, the column convention, unlike the row-vector
    ''' form used with Cmatrix and Tmatrix.
    ''' </summary>
    Sub wjMmc(ByVal a(,) As Single, ByVal b() As Single, ByRef c() As Single)
        Dim i As Integer
        For i = 1 To 3
            c(i) = a(i, 1) * b(1) + a(i, 2) * b(2) + a(i, 3) * b(3)
        Next i
    End Sub

    ''' <summary>
    ''' 3x3 product; c must be a different array from a and b because its entries are written while
    ''' row i of a is still being read.
    ''' </summary>
    Sub wjMmM(ByVal a(,) As Single, ByVal b(,) As Single, ByRef c(,) As Single)
        Dim i, j As Integer
        For i = 1 To 3
            For j = 1 To 3
                c(i, j) = a(i, 1) * b(1, j) + a(i, 2) * b(2, j) + a(i, 3) * b(3, j)
            Next j
        Next i
    End Sub

    Sub wjM2M(ByVal a(,) As Single, ByRef b(,) As Single)
        Dim i, j As Integer

        For i = 1 To 3
            For j = 1 To 3
                b(i, j) = a(i, j)
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Fills sinI and cosI for whole degrees 0 to 400, converting through Deg2pi, so indices up to
    ''' 400 are valid.
    ''' </summary>
    Sub InitialSinCos()
        Dim i As Integer
        For i = 0 To 400
            sinI(i) = Math.Sin(i * Deg2pi)
            cosI(i) = Math.Cos(i * Deg2pi)
        Next i
    End Sub

    '  ////////////////////////////////   轉軸   //////////////////////////////
    ' 2 d
    Sub AcrossB(ByRef a(,) As Single, ByRef b(,) As Single, ByRef c(,) As Single)
        ' c = a * b for 4x4 matrices; c is cleared and accumulated while a and b are read, so it
        ' must be a separate array, which is why each D3 routine multiplies into its own array and
        ' then copies the result into Cmatrix.
        Dim i, j, k As Integer

        For i = 1 To 4
            For j = 1 To 4
                c(i, j) = 0

                For k = 1 To 4
                    c(i, j) = c(i, j) + a(i, k) * b(k, j)
                Next k
            Next j
        Next i

    End Sub

    ''' <summary>
    ''' Builds the rotation about x by angle degrees; on a row vector it gives y' = y cos - z sin
    ''' and z' = y sin + z cos. angle is passed ByRef but not changed.
    ''' </summary>
    Sub makeX(ByRef angle As Single, ByRef Xmatrix(,) As Single)
        Dim cosa, sina As Single
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4

                If i = j Then
                    Xmatrix(i, j) = 1
                Else
                    Xmatrix(i, j) = 0
                End If

            Next j

        Next i

        sina = sinLorderel(angle)
        cosa = cosLorderel(angle)

        Xmatrix(2, 2) = cosa
        Xmatrix(3, 2) = -sina
        Xmatrix(2, 3) = sina
        Xmatrix(3, 3) = cosa

    End Sub

    ''' <summary>
    ''' On a row vector this gives x' = x cos + z sin and z' = -x sin + z cos, so 90 degrees takes
    ''' (0,0,1) to (1,0,0).
    ''' </summary>
    Sub makeY(ByVal angle As Single, ByRef Ymatrix(,) As Single)
        Dim cosa, sina As Single
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4

                If i = j Then
                    Ymatrix(i, j) = 1
                Else
                    Ymatrix(i, j) = 0
                End If

            Next j
        Next i

        sina = sinLorderel(angle)
        cosa = cosLorderel(angle)

        Ymatrix(1, 1) = cosa
        Ymatrix(1, 3) = -sina
        Ymatrix(3, 1) = sina
        Ymatrix(3, 3) = cosa

    End Sub

    ''' <summary>
    ''' Multiplies by (x, y) as a column vector; with makeZ2D's layout, Rx = x cos + y sin and Ry =
    ''' -x sin + y cos, a clockwise turn, so 90 degrees maps (0,1) to (1,0).
    ''' </summary>
    Sub RotateZ2D(ByVal x As Single, ByVal y As Single, ByRef Zmatrix2D(,) As Single, ByRef Rx As Single, ByRef Ry As Single)
        Rx = Zmatrix2D(1, 1) * x + Zmatrix2D(1, 2) * y
        Ry = Zmatrix2D(2, 1) * x + Zmatrix2D(2, 2) * y
    End Sub

    ''' <summary>
    ''' Fills only the 2x2 entries, so the array needs bounds of at least 2 in each dimension.
    ''' </summary>
    Sub makeZ2D(ByVal angle As Single, ByRef Zmatrix2D(,) As Single)
        Dim cosa, sina As Single
        sina = sinLorderel(angle)
        cosa = cosLorderel(angle)
        Zmatrix2D(1, 1) = cosa
        Zmatrix2D(2, 1) = -sina
        Zmatrix2D(1, 2) = sina
        Zmatrix2D(2, 2) = cosa
    End Sub

    '2 d end
    Sub makeZ(ByVal angle As Single, ByRef Zmatrix(,) As Single)
        ' Row-vector rotation about z: x' = x cos - y sin, y' = x sin + y cos, so 90 degrees takes
        ' (1,0,0) to (0,1,0); make一般轉軸 gives the same entries for axis (0,0,1).
        Dim cosa, sina As Single
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4

                If i = j Then
                    Zmatrix(i, j) = 1
                Else
                    Zmatrix(i, j) = 0
                End If

            Next j
        Next i

        sina = sinLorderel(angle)
        cosa = cosLorderel(angle)

        Zmatrix(1, 1) = cosa
        Zmatrix(2, 1) = -sina
        Zmatrix(1, 2) = sina
        Zmatrix(2, 2) = cosa

    End Sub

    '  //////////////////////////////////////////////// 2d Function
    ' ########################## 求出交點
    Sub wjInterSection(ByVal xsu1 As Single, ByVal ysu1 As Single, ByVal xsu2 As Single, ByVal ysu2 As Single, ByVal xsu3 As Single, ByVal ysu3 As Single, ByVal xsu4 As Single, ByVal ysu4 As Single, ByRef xasu As Single, ByRef yasu As Single, ByRef iflag As Integer)
        ' Each line is written as ay*x + ax*y = s and solved by Cramer's rule with determinant cx;
        ' iflag becomes -1 and xasu, yasu stay unchanged when cx is exactly 0, otherwise 1.
        ' Example: (0,0)-(2,2) and (0,2)-(2,0) give cx = -8, s2 = -8, cy = -8, so (1, 1).
        Dim cx, cy, ax, ay, bx, by, s, s1, s2 As Single

        iflag = 1

        ay = ysu1 - ysu2
        ax = xsu2 - xsu1
        s = xsu2 * ysu1 - xsu1 * ysu2
        by = ysu3 - ysu4
        bx = xsu4 - xsu3
        s1 = xsu4 * ysu3 - xsu3 * ysu4
        cx = ay * bx - by * ax
        s2 = s * bx - s1 * ax
        cy = ay * s1 - by * s
        If cx = 0 Then
            iflag = -1
        Else
            yasu = cy / cx
            xasu = s2 / cx
        End If

    End Sub

    ''' <summary>
    ''' Returns degrees from 0 to 180 via the arctangent of sqrt(1 - a²) / |a|, taken as 180 minus
    ''' that for negative a. Example: 0.5 gives 60 and -0.5 gives 120; 0 returns 90 before dividing,
    ''' and |a| &gt; 1 logs and returns 0.
    ''' </summary>
    Function ArcCosLorderel(ByVal a As Single) As Single
        Dim a1, a2, angle As Single


        If Math.Abs(a) > 1 Then Debug.WriteLine(" arccoswei got trouble ' abs(a) > 1") : Exit Function
        If a = 0 Then ArcCosLorderel = 90 : Exit Function

        a1 = a
        a2 = Math.Sqrt(1 - a * a)

        If a1 > 0 Then ArcCosLorderel = Atnwei(Math.Abs(a2 / a1))
        If a1 < 0 Then ArcCosLorderel = 180 - Atnwei(Math.Abs(a2 / a1))

    End Function

    ''' <summary>
    ''' Returns degrees from -90 to 90 via the arctangent of |a| / sqrt(1 - a²) carrying a's sign;
    ''' ±1 are answered directly because the denominator would be zero, and a = 0 matches neither
    ''' branch, returning 0. Example: 0.5 gives 30.
    ''' </summary>
    Function ArcSinLorderel(ByVal a As Single) As Single
        Dim a1, a2 As Single
        Dim angle As Single

        If Math.Abs(a) > 1 Then Debug.WriteLine(" arcsinwei got trouble ' abs(a) > 1")
        If Not Math.Abs(a) = 1 Then GoTo 250

        If a = 1 Then ArcSinLorderel = 90
        If a = -1 Then ArcSinLorderel = -90
        Exit Function

250:    a1 = a
        a2 = Math.Sqrt(1 - a * a)

        If a1 > 0 Then ArcSinLorderel = Atnwei(Math.Abs(a1 / a2))
        If a1 < 0 Then ArcSinLorderel = -Atnwei(Math.Abs(a1 / a2))

    End Function

    'Double Precision
    Function ArcCosLorderelD(ByVal a As Double) As Double
        ' Double version of ArcCosLorderel with the same cases.
        Dim a1, a2 As Double

        If Math.Abs(a) > 1 Then Debug.WriteLine(" arccoswei got trouble ' abs(a) > 1") : Exit Function
        If a = 0 Then ArcCosLorderelD = 90 : Exit Function
        a1 = a
        a2 = Math.Sqrt(1 - a * a)
        If a1 > 0 Then ArcCosLorderelD = AtnweiD(Math.Abs(a2 / a1))
        If a1 < 0 Then ArcCosLorderelD = 180 - AtnweiD(Math.Abs(a2 / a1))

    End Function

    'Double Precision
    Function ArcSinLorderelD(ByVal a As Double) As Double
        ' Double version of ArcSinLorderel with the same cases.
        Dim a1, a2 As Double

        If Math.Abs(a) > 1 Then Debug.WriteLine(" arcsinwei got trouble ' abs(a) > 1")
        If Not Math.Abs(a) = 1 Then GoTo 250

        If a = 1 Then ArcSinLorderelD = 90
        If a = -1 Then ArcSinLorderelD = -90
        Exit Function

250:    a1 = a
        a2 = Math.Sqrt(1 - a * a)

        If a1 > 0 Then ArcSinLorderelD = AtnweiD(Math.Abs(a1 / a2))
        If a1 < 0 Then ArcSinLorderelD = -AtnweiD(Math.Abs(a1 / a2))

    End Function

    ''' <summary>
    ''' Same as ArcSinLorderel but in radians; 1.5707964 is π/2 rounded to Single.
    ''' </summary>
    Function Arcsinpi(ByVal a As Single) As Single
        Dim a1, a2 As Double

        If Math.Abs(a) > 1 Then Debug.Print(" arcsinwei got trouble ' abs(a) > 1")
        If Not Math.Abs(a) = 1 Then GoTo 250

        If a = 1 Then Arcsinpi = 1.5707964
        If a = -1 Then Arcsinpi = -1.5707964
        Exit Function

250:    a1 = a
        a2 = Math.Sqrt(1 - a * a)

        If a1 > 0 Then Arcsinpi = Math.Atan(Math.Abs(a1 / a2))
        If a1 < 0 Then Arcsinpi = -Math.Atan(Math.Abs(a1 / a2))

    End Function

    '將 xy 變角度, 取值範圍 (0 - 2pi)
    Sub XY2thedaD(ByVal X As Double, ByVal Y As Double, ByRef theda As Double)
        ' Returns the polar angle in degrees in [0, 360) through the quadrant rules; at the origin
        ' it logs and leaves theda as the caller passed it. Example: (-1, 1) gives 45, then 180 -
        ' 45 = 135.
        If X = 0 Then
            If Y > 0 Then theda = 90
            If Y < 0 Then theda = 270
            If Y = 0 Then Debug.WriteLine("xy2theda got trouble")
        Else
            theda = AtnweiD(Math.Abs(Y / X))
            ' On the positive x axis no rule changes theda, leaving atan(0) = 0; the negative x
            ' axis is set to 180 by the last rule.
            If X > 0 And Y > 0 Then theda = theda
            If X < 0 And Y > 0 Then theda = 180 - theda
            If X < 0 And Y < 0 Then theda = 180 + theda
            If X > 0 And Y < 0 Then theda = 360 - theda
            If X < 0 And Y = 0 Then theda = 180
        End If
    End Sub

    ''' <summary>
    ''' Single version of XY2thedaD with the same cases; PointInArea, PointInLine and D3RGForOSP
    ''' depend on its [0, 360) output.
    ''' </summary>
    Sub XY2theda(ByVal X As Single, ByVal Y As Single, ByRef theda As Single)
        If X = 0 Then
            If Y > 0 Then theda = 90
            If Y < 0 Then theda = 270
            If Y = 0 Then Debug.WriteLine("xy2theda got trouble")
        Else
            theda = Atnwei(Math.Abs(Y / X))

            If X > 0 And Y > 0 Then theda = theda
            If X < 0 And Y > 0 Then theda = 180 - theda
            If X < 0 And Y < 0 Then theda = 180 + theda
            If X > 0 And Y < 0 Then theda = 360 - theda
            If X < 0 And Y = 0 Then theda = 180
        End If

    End Sub

    ''' <summary>
    ''' Arctangent in degrees between -90 and 90, dividing Math.Atan's radians by Deg2pi.
    ''' </summary>
    Function AtnweiD(ByVal a As Double) As Double
        AtnweiD = Math.Atan(a) / Deg2pi
    End Function

    Function Atnwei(ByVal a As Single) As Single
        Atnwei = Math.Atan(a) / Deg2pi
    End Function

    ''' <summary>
    ''' The tan, sin and cos helpers take degrees and multiply by Deg2pi before calling Math.
    ''' </summary>
    Function tanLorderelD(ByVal theda As Double) As Double
        tanLorderelD = Math.Tan(theda * Deg2pi)
    End Function

    Function tanLorderel(ByVal theda As Single) As Single
        tanLorderel = Math.Tan(theda * Deg2pi)
    End Function

    Function sinLorderel(ByVal angle As Single) As Single

        sinLorderel = Math.Sin(angle * Deg2pi)

    End Function

    Function cosLorderel(ByVal angle As Single) As Single

        cosLorderel = Math.Cos(angle * Deg2pi)

    End Function
    '將單位度轉成數學單位弳
    Function SinweiD(ByVal angle As Double) As Double
        SinweiD = Math.Sin(angle * Deg2pi)
    End Function

    Function CosweiD(ByVal angle As Double) As Double
        CosweiD = Math.Cos(angle * Deg2pi)
    End Function

    '   /////////////////////////////////// 3D ///////////////////////////////////
    Sub D3Origin(ByRef Xmatrix(,) As Single)
        ' Sets a 4x4 identity; makeX, makeY and makeZ build the same identity before writing their
        ' rotation entries.
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4

                If i = j Then
                    Xmatrix(i, j) = 1
                Else
                    Xmatrix(i, j) = 0
                End If

            Next j
        Next i
    End Sub


    ''' <summary>
    ''' Matches the exact lowercase keys; any other string leaves Cmatrix unchanged.
    ''' </summary>
    Sub D3Ref(ByVal refxyz As String)
        If refxyz = "refx" Then D3RefX()
        If refxyz = "refy" Then D3RefY()
        If refxyz = "refz" Then D3RefZ()

    End Sub


    ''' <summary>
    ''' Post-multiplies Cmatrix by a translation held in row 4; with identity Cmatrix a point (x, y,
    ''' z, 1) becomes (x+sx, y+sy, z+sz, 1), applied after every transform already in Cmatrix.
    ''' </summary>
    Sub D3Translation(ByVal sx As Single, ByVal sy As Single, ByVal sz As Single)
        Dim Cm(4, 4) As Single, bm(4, 4) As Single, cc(4, 4) As Single
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4
                Cm(i, j) = Cmatrix(i, j)
            Next j
        Next i
        D3Origin(bm)

        bm(4, 1) = sx : bm(4, 2) = sy : bm(4, 3) = sz
        AcrossB(Cm, bm, cc)

        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = cc(i, j)
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Scales about the origin along each axis; a factor of 0 flattens that axis and a negative one
    ''' also mirrors it.
    ''' </summary>
    Sub D3Scale(ByVal sx As Single, ByVal sy As Single, ByVal sz As Single)
        Dim Cm(4, 4) As Single, bm(4, 4) As Single, cc(4, 4) As Single
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4
                Cm(i, j) = Cmatrix(i, j)
            Next j
        Next i

        D3Origin(bm)

        bm(1, 1) = bm(1, 1) * sx : bm(2, 2) = bm(2, 2) * sy : bm(3, 3) = bm(3, 3) * sz
        AcrossB(Cm, bm, cc)

        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = cc(i, j)
            Next j
        Next i
    End Sub


    ' Reflection
    Sub D3RefZ()
        ' Negates z by post-multiplying with diag(1, 1, -1, 1); D3RefX and D3RefY do the same for
        ' x and y.
        Dim Cm(4, 4) As Single, bm(4, 4) As Single, cc(4, 4) As Single
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4
                Cm(i, j) = Cmatrix(i, j)
            Next j
        Next i
        D3Origin(bm)
        bm(3, 3) = -1
        AcrossB(Cm, bm, cc)
        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = cc(i, j)
            Next j
        Next i
    End Sub

    Sub D3RefX()
        Dim Cm(4, 4) As Single, bm(4, 4) As Single, cc(4, 4) As Single
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4
                Cm(i, j) = Cmatrix(i, j)
            Next j
        Next i
        D3Origin(bm)
        bm(1, 1) = -1
        AcrossB(Cm, bm, cc)
        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = cc(i, j)
            Next j
        Next i
    End Sub

    Sub D3RefY()
        Dim Cm(4, 4) As Single, bm(4, 4) As Single, cc(4, 4) As Single
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4
                Cm(i, j) = Cmatrix(i, j)
            Next j
        Next i
        D3Origin(bm)
        bm(2, 2) = -1
        AcrossB(Cm, bm, cc)
        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = cc(i, j)
            Next j
        Next i
    End Sub

    'using x1 y1 z1 as rotation axis direction and origin as fix pt  and x2 y2 z as a point to be rotate
    Sub D3一般轉軸(ByVal angle As Single)
        ' Rotates by angle degrees about an axis through the origin along (Tmatrix(3,1),
        ' Tmatrix(3,2), Tmatrix(3,3)), which is what ChangeCoordinate returns for (0, 0, 1).
        Dim Cm(4, 4) As Single, bm(4, 4) As Single, temp(4, 4) As Single
        Dim i, j As Integer
        Dim n1, n2, n3 As Single

        For i = 1 To 4
            For j = 1 To 4
                Cm(i, j) = Cmatrix(i, j)
            Next j
        Next i

        ChangeCoordinate(0, 0, 1, n1, n2, n3)
        make一般轉軸(n1, n2, n3, angle, bm)

        AcrossB(Cm, bm, temp)

        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = temp(i, j)
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Builds the rotation by theda degrees about (n1, n2, n3) through the origin, normalizing a
    ''' copy of the axis first so any nonzero length works. Only the 3x3 block and b(4,4) are
    ''' written, so the rest of row and column 4 must already be zero, as in a freshly declared
    ''' array.
    ''' </summary>
    Sub make一般轉軸(ByVal n1 As Single, ByVal n2 As Single, ByVal n3 As Single, ByVal theda As Single, ByRef b(,) As Single)
        Dim cos1, sin1 As Single

        NormVector(n1, n2, n3)

        cos1 = cosLorderel(theda)
        sin1 = sinLorderel(theda)

        b(1, 1) = n1 * n1 + (1 - n1 * n1) * cos1
        b(1, 2) = n1 * n2 * (1 - cos1) + n3 * sin1
        b(1, 3) = n1 * n3 * (1 - cos1) - n2 * sin1
        b(2, 1) = n1 * n2 * (1 - cos1) - n3 * sin1
        b(2, 2) = n2 * n2 + (1 - n2 * n2) * cos1
        b(2, 3) = n2 * n3 * (1 - cos1) + n1 * sin1
        b(3, 1) = n1 * n3 * (1 - cos1) + n2 * sin1
        b(3, 2) = n2 * n3 * (1 - cos1) - n1 * sin1
        b(3, 3) = n3 * n3 + (1 - n3 * n3) * cos1
        b(4, 4) = 1


    End Sub
    'zaxis perpendicular to plane  ,select x,y to be rotate axis
    'return to B
    Sub ChangeCoordinateB(ByVal x1 As Single, ByVal y1 As Single, ByVal Z1 As Single, _
          ByRef x2 As Single, ByRef y2 As Single, ByRef Z2 As Single, ByRef b(,) As Single)

        ' Multiplies the row vector (x1, y1, Z1) by the upper-left 3x3 of b, so row 4 translations
        ' are ignored.
        x2 = x1 * b(1, 1) + y1 * b(2, 1) + Z1 * b(3, 1)
        y2 = x1 * b(1, 2) + y1 * b(2, 2) + Z1 * b(3, 2)
        Z2 = x1 * b(1, 3) + y1 * b(2, 3) + Z1 * b(3, 3)
    End Sub

    Sub ChangeCoordinate(ByVal x1 As Single, ByVal y1 As Single, ByVal Z1 As Single, _
           ByRef x2 As Single, ByRef y2 As Single, ByRef Z2 As Single)

        ' Same as ChangeCoordinateB with Tmatrix in place of b.
        x2 = x1 * Tmatrix(1, 1) + y1 * Tmatrix(2, 1) + Z1 * Tmatrix(3, 1)
        y2 = x1 * Tmatrix(1, 2) + y1 * Tmatrix(2, 2) + Z1 * Tmatrix(3, 2)
        Z2 = x1 * Tmatrix(1, 3) + y1 * Tmatrix(2, 3) + Z1 * Tmatrix(3, 3)
    End Sub

    'Make n1n2n3 as rotation axis to theda  note : this algorithm implies n1,n2,n3 same plane with ref plan0!!!!!!
    '------ theda( (+)逆時鐘 ) (-)順時鐘 ------------------------------|
    'trans1(0,0,0),rota(angle,1,0,0),rota(angle,0,1,0);rota(angle,0,0,1),trans1(-1,-1,-1)
    Sub D3Make一般轉軸(ByVal n1 As Single, ByVal n2 As Single, ByVal n3 As Single, ByVal theda As Single, ByRef b(,) As Single)
        ' Same entries as make一般轉軸, but the axis is not normalized and b(4,4) is not set, so
        ' callers must pass a unit axis and prepare row and column 4 themselves.
        Dim cos1, sin1 As Single
        cos1 = cosLorderel(theda)
        sin1 = sinLorderel(theda)


        b(1, 1) = n1 * n1 + (1 - n1 * n1) * cos1
        b(1, 2) = n1 * n2 * (1 - cos1) + n3 * sin1
        b(1, 3) = n1 * n3 * (1 - cos1) - n2 * sin1
        b(2, 1) = n1 * n2 * (1 - cos1) - n3 * sin1
        b(2, 2) = n2 * n2 + (1 - n2 * n2) * cos1
        b(2, 3) = n2 * n3 * (1 - cos1) + n1 * sin1
        b(3, 1) = n1 * n3 * (1 - cos1) + n2 * sin1
        b(3, 2) = n2 * n3 * (1 - cos1) - n1 * sin1
        b(3, 3) = n3 * n3 + (1 - n3 * n3) * cos1
    End Sub

    '   /////////////////////////////////////   設定参考點座標    ///////////////////
    'use x1,y1 as origin  x2,y2 as x axis direction
    '(refxorigin)
    'trans1(-x1,-y1,0),rota(-theda,0,0,1),cmatrix
    Sub D3RGForOSP(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        ' Rotates Cmatrix about z by the polar angle of the vector from (x1, y1) to (x2, y2);
        ' (0,0) to (0,1) gives 90 degrees. Only RGx and RGy are updated, so RGz keeps its previous
        ' value for a later D3RG, and equal points return before Cmatrix is touched.
        Dim cm(4, 4) As Single, theda As Single, mm(4, 4) As Single, nm(4, 4) As Single
        Dim i, j As Integer

        Debug.Print(" ================================= ")

        '   (refxorigin 2 points)
        RGx = x2 - x1 : RGy = y2 - y1
        If RGx = 0 And RGy = 0 Then Exit Sub

        XY2theda(RGx, RGy, theda)

        For i = 1 To 4
            For j = 1 To 4
                cm(i, j) = Cmatrix(i, j)
            Next j
        Next i

        make一般轉軸(0, 0, 1, theda, mm)
        AcrossB(cm, mm, nm)

        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = nm(i, j)
            Next j
        Next i

    End Sub

    '(refxorigin 3 points)
    'rotate by all three axis
    '(refxorigin)
    Sub D3RGForOS(ByVal x1 As Single, ByVal y1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal z2 As Single)
        ' Stores RG as the vector from point 1 to point 2, then rotates about z × RG by the angle
        ' between them, carrying the z axis onto RG; RG = (1,0,0) gives axis (0,1,0) and 90
        ' degrees. When RGx and RGy are both 0, RG is along z, so it returns with RG stored and
        ' Cmatrix unchanged.
        Dim cm(4, 4) As Single, theda As Single, mm(4, 4) As Single, nm(4, 4) As Single
        Dim i, j As Integer
        Dim n1, n2, n3 As Single

        RGx = x2 - x1 : RGy = y2 - y1 : RGz = z2 - z1
        If RGx = 0 And RGy = 0 Then Exit Sub

        For i = 1 To 4
            For j = 1 To 4
                cm(i, j) = Cmatrix(i, j)
            Next j
        Next i

        VectorCrossNormFirst(0, 0, 1, RGx, RGy, RGz, n1, n2, n3, theda)

        make一般轉軸(n1, n2, n3, theda, mm)

        AcrossB(cm, mm, nm)

        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = nm(i, j)
            Next j
        Next i
    End Sub

    'using z as rotation axis
    Sub D3RGForOSZaxis(ByVal angle As Single)
        ' Same effect as D3RZ, built through make一般轉軸 with axis (0,0,1).
        Dim Cm(4, 4) As Single, bm(4, 4) As Single, temp(4, 4) As Single
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4
                Cm(i, j) = Cmatrix(i, j)
            Next j
        Next i

        make一般轉軸(0, 0, 1, angle, bm)

        AcrossB(Cm, bm, temp)

        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = temp(i, j)
            Next j
        Next i
    End Sub


    Sub D3RG(ByVal angle As Single)
        ' Rotates about the direction last stored in RGx, RGy, RGz, so D3RGForOS or D3RGForOSP
        ' must have run with distinct points; a zero RG makes length 0 before the division.
        Dim Cm(4, 4) As Single, bm(4, 4) As Single, temp(4, 4) As Single
        Dim i, j As Integer
        Dim length, n1, n2, n3 As Single

        For i = 1 To 4
            For j = 1 To 4
                Cm(i, j) = Cmatrix(i, j)
            Next j
        Next i

        length = Math.Sqrt(RGx * RGx + RGy * RGy + RGz * RGz)
        n1 = RGx / length : n2 = RGy / length : n3 = RGz / length

        make一般轉軸(n1, n2, n3, angle, bm)

        AcrossB(Cm, bm, temp)

        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = temp(i, j)
            Next j
        Next i
    End Sub

    Sub D3RX(ByVal angle As Single)
        ' D3RX, D3RY and D3RZ each append a rotation about one coordinate axis to Cmatrix, using
        ' makeX, makeY and makeZ.
        Dim Cm(4, 4) As Single, bm(4, 4) As Single, temp(4, 4) As Single
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4
                Cm(i, j) = Cmatrix(i, j)
            Next j
        Next i

        makeX(angle, bm)

        AcrossB(Cm, bm, temp)

        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = temp(i, j)
            Next j
        Next i
    End Sub

    Sub D3RY(ByVal angle As Single)
        Dim Cm(4, 4) As Single, bm(4, 4) As Single, temp(4, 4) As Single
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4
                Cm(i, j) = Cmatrix(i, j)
            Next j
        Next i

        makeY(angle, bm)

        AcrossB(Cm, bm, temp)

        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = temp(i, j)
            Next j
        Next i
    End Sub

    Sub D3RZ(ByVal angle As Single)
        Dim Cm(4, 4) As Single, bm(4, 4) As Single, temp(4, 4) As Single
        Dim i, j As Integer

        For i = 1 To 4
            For j = 1 To 4
                Cm(i, j) = Cmatrix(i, j)
            Next j
        Next i

        makeZ(angle, bm)

        AcrossB(Cm, bm, temp)

        For i = 1 To 4
            For j = 1 To 4
                Cmatrix(i, j) = temp(i, j)
            Next j
        Next i

    End Sub

    '   ///////////////////////////////////////  坐標轉換  //////////////////////////

    Sub D3ChangeCoordinateStay(ByVal NoX As Integer, ByVal AttriX(,) As Integer, ByRef xYzX(,,) As Single)
        ' Transforms groups 1 to NoX in place by Cmatrix, AttriX(n, 1) giving each group's point
        ' count. The four results go to temporaries first because every output reads all four
        ' original components.
        Dim nX, iX As Integer
        Dim xx, xy, xz, xj As Single

        For nX = 1 To NoX
            For iX = 1 To AttriX(nX, 1)
                xx = xYzX(nX, iX, 1) * Cmatrix(1, 1) + xYzX(nX, iX, 2) * Cmatrix(2, 1) + xYzX(nX, iX, 3) * Cmatrix(3, 1) + xYzX(nX, iX, 4) * Cmatrix(4, 1)
                xy = xYzX(nX, iX, 1) * Cmatrix(1, 2) + xYzX(nX, iX, 2) * Cmatrix(2, 2) + xYzX(nX, iX, 3) * Cmatrix(3, 2) + xYzX(nX, iX, 4) * Cmatrix(4, 2)
                xz = xYzX(nX, iX, 1) * Cmatrix(1, 3) + xYzX(nX, iX, 2) * Cmatrix(2, 3) + xYzX(nX, iX, 3) * Cmatrix(3, 3) + xYzX(nX, iX, 4) * Cmatrix(4, 3)
                xj = xYzX(nX, iX, 1) * Cmatrix(1, 4) + xYzX(nX, iX, 2) * Cmatrix(2, 4) + xYzX(nX, iX, 3) * Cmatrix(3, 4) + xYzX(nX, iX, 4) * Cmatrix(4, 4)
                xYzX(nX, iX, 1) = xx : xYzX(nX, iX, 2) = xy : xYzX(nX, iX, 3) = xz : xYzX(nX, iX, 4) = xj
            Next iX
        Next nX
    End Sub

    'Rotation use for double image
    Sub D3ChangeCoordinateAdd(ByRef NoX As Integer, ByRef AttriX(,) As Integer, ByRef xYzX(,,) As Single)
        ' Appends a transformed copy of each existing group: with NoX = 3, groups 1 to 3 go
        ' through Cmatrix into 4 to 6 with attribute columns 0 to 5 copied, and NoX becomes 6. The
        ' loop bound is fixed before NoX grows, so the new groups are not copied again.
        Dim nXNew, nXFBL, iX, iiL As Integer
        Dim xx, xy, xz, xj As Single

        If nXNew + NoX > MaxPoints - 1000 Then Exit Sub
        nXNew = NoX
        For nXFBL = 1 To nXNew
            NoX += 1
            For iX = 1 To AttriX(nXFBL, 1)
                xYzX(NoX, iX, 1) = xYzX(nXFBL, iX, 1) * Cmatrix(1, 1) + xYzX(nXFBL, iX, 2) * Cmatrix(2, 1) + xYzX(nXFBL, iX, 3) * Cmatrix(3, 1) + xYzX(nXFBL, iX, 4) * Cmatrix(4, 1)
                xYzX(NoX, iX, 2) = xYzX(nXFBL, iX, 1) * Cmatrix(1, 2) + xYzX(nXFBL, iX, 2) * Cmatrix(2, 2) + xYzX(nXFBL, iX, 3) * Cmatrix(3, 2) + xYzX(nXFBL, iX, 4) * Cmatrix(4, 2)
                xYzX(NoX, iX, 3) = xYzX(nXFBL, iX, 1) * Cmatrix(1, 3) + xYzX(nXFBL, iX, 2) * Cmatrix(2, 3) + xYzX(nXFBL, iX, 3) * Cmatrix(3, 3) + xYzX(nXFBL, iX, 4) * Cmatrix(4, 3)
                xYzX(NoX, iX, 4) = xYzX(nXFBL, iX, 1) * Cmatrix(1, 4) + xYzX(nXFBL, iX, 2) * Cmatrix(2, 4) + xYzX(nXFBL, iX, 3) * Cmatrix(3, 4) + xYzX(nXFBL, iX, 4) * Cmatrix(4, 4)
            Next iX
            For iiL = 0 To 5
                AttriX(NoX, iiL) = AttriX(nXFBL, iiL)
            Next iiL
        Next nXFBL
    End Sub

    Sub D3ChangeCoordinateStay1(ByRef x1 As Single, ByRef y1 As Single, ByRef Z1 As Single)
        'stay in the same variable

        Dim xx, xy, xz As Single

        ' Temporaries keep x1 and y1 intact until all three outputs are computed; only the 3x3
        ' part of Cmatrix is used, so translations are not applied.
        xx = x1 * Cmatrix(1, 1) + y1 * Cmatrix(2, 1) + Z1 * Cmatrix(3, 1)
        xy = x1 * Cmatrix(1, 2) + y1 * Cmatrix(2, 2) + Z1 * Cmatrix(3, 2)
        xz = x1 * Cmatrix(1, 3) + y1 * Cmatrix(2, 3) + Z1 * Cmatrix(3, 3)
        x1 = xx : y1 = xy : Z1 = xz
    End Sub

    ''' <summary>
    ''' Writes the transformed point to separate outputs using only the 3x3 part of Cmatrix, leaving
    ''' the inputs untouched.
    ''' </summary>
    Sub D3ChangeCoordinate(ByVal x1 As Single, ByVal y1 As Single, ByVal Z1 As Single, ByRef x2 As Single, ByRef y2 As Single, ByRef Z2 As Single)
        ' from (x1,y1,z1) to (x2,y2,z2)
        x2 = x1 * Cmatrix(1, 1) + y1 * Cmatrix(2, 1) + Z1 * Cmatrix(3, 1)
        y2 = x1 * Cmatrix(1, 2) + y1 * Cmatrix(2, 2) + Z1 * Cmatrix(3, 2)
        Z2 = x1 * Cmatrix(1, 3) + y1 * Cmatrix(2, 3) + Z1 * Cmatrix(3, 3)
    End Sub

End Module
