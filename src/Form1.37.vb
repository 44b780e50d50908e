' Sets up and draws two-dimensional plane-group patterns, and places crystal atoms, by turning
' short coded position strings into fractional coordinates and then into drawing coordinates.
' PGBeginG設定 is the entry point. It sets the free parameters and fills the position table, and
' PG設定 then picks a group, lets PG必要指令 derive its lattice shape and index, and places balls
' through Set晶體結構PG. A position lookup runs GetIPPositionPG over the table and T01q3hFor over each
' character. Both placing methods multiply the point by RRR3 and hand it to comUadd1TR.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Walks the dash-separated tokens of Ippstring, labelling them a, b, c and so on, and stops at
    ''' the token whose label equals abcLabel, leaving its three coordinates in v1, v2 and v3. Each
    ''' token must be 4 to 6 characters: three position codes, then a numeric tail. A malformed
    ''' token or an unknown code ends the search early, and v1 to v3 then hold whatever was last
    ''' written.
    ''' </summary>
    Private Sub GetIPPosition(ByVal Ippstring As String, ByVal abcLabel As String, ByRef v1 As Single, ByRef v2 As Single, ByRef v3 As Single)
        Dim T0 As String
        '-----
        Dim Len1, i0, Len2 As Integer
        Dim num As Integer
        Dim Label As String
        Dim Ipp, abc As String
        Ipp = ""
        Len1 = Len(Ippstring)
        num = 0
        For i0 = 1 To Len1
            T0 = Mid(Ippstring, i0, 1)
            ' A token ends at a dash or at the last character; the last character is appended
            ' first so the final token is complete.
            If T0 = "-" Or i0 = Len1 Then
                If i0 = Len1 Then Ipp = Ipp + T0

                Len2 = Len(Ipp)
                If Len2 < 4 Or Len2 > 6 Then Exit Sub

                Dim Su As String = Mid(Ipp, 1, 3)
                abc = CStr(Su)
                T01q3hFor(Mid(abc, 1, 1), v1)
                T01q3hFor(Mid(abc, 2, 1), v2)
                T01q3hFor(Mid(abc, 3, 1), v3)
                If v1 = -100 Or v2 = -100 Or v3 = -100 Then Exit Sub
                If Not IsNumeric(Mid(Ipp, 4, Len2 - 3)) Then Exit Sub
                Label = Chr(Asc("a") + num)
                ' Chr(Asc("a") + 26) is the character after z, so the 27th token is labelled α
                ' instead.
                If num = 26 Then Label = "α"
                If Label = abcLabel Then Exit Sub
                num = num + 1
                Ipp = ""

            Else
                Ipp = Ipp + T0
            End If
        Next i0
    End Sub
    ''' <summary>
    ''' Reads atom i's three fractional coordinates from columns 2 to 4 of cryAtom, accepting
    ''' decimals or fractions such as 1/3, converts them with RRR3 and adds a ball of radius
    ''' Aradius.
    ''' </summary>
    Private Sub Set晶體原子位置(ByVal cryID As Integer, ByVal i As Integer, ByVal Aradius As Single, ByVal Acolor As Integer, ByVal Atomtype As Integer)
        Dim i3 As Integer
        Dim a(3) As Single
        Dim r1, r2, r3 As Single
        Dim sLP, Clist As Single
        Dim OpColor, OPWidth, OPstyle As Integer
        OpColor = Acolor : OPWidth = 5 : OPstyle = 0

        For i3 = 1 To 3
            If IsNumeric(cryAtom(cryID, i, i3 + 1)) Then
                a(i3) = Val(cryAtom(cryID, i, i3 + 1))
            Else
                a(i3) = SuVal(cryAtom(cryID, i, i3 + 1))
            End If
        Next i3
        ' Row vector times RRR3: each output component j sums RRR3(k, j) * a(k) over k.
        r1 = RRR3(1, 1) * a(1) + RRR3(2, 1) * a(2) + RRR3(3, 1) * a(3)
        r2 = RRR3(1, 2) * a(1) + RRR3(2, 2) * a(2) + RRR3(3, 2) * a(3)
        r3 = RRR3(1, 3) * a(1) + RRR3(2, 3) * a(2) + RRR3(3, 3) * a(3)

        ' A point within 0.0001 of the origin in all three components raises FlagDummy.
        If Math.Abs(r1) < 0.0001 And Math.Abs(r2) < 0.0001 And Math.Abs(r3) < 0.0001 Then FlagDummy = 1

        comUadd1TR("Ball", Aradius, r1, r2, r3, sLP, Atomtype, OpColor, OPWidth, OPstyle, Clist, "", "", "")

    End Sub
    ''' <summary>
    ''' Splits at the first slash and divides, so "1/3" gives Val("1") / Val("3"), about 0.3333;
    ''' "0.25", with no slash, goes straight to Val.
    ''' </summary>
    Private Function SuVal(ByVal s As String) As Single
        'Set value from input
        Dim i, iLength, jStart As Integer
        Dim s1, s2 As String
        jStart = 1
        iLength = Len(s)
        For i = jStart To iLength
            If Mid(s, i, 1) = "/" Then Exit For
        Next i
        ' When no slash is found the loop runs past the end, leaving i = iLength + 1.
        If i > iLength Then
            SuVal = Val(s)
            Exit Function
        End If

        s1 = Mid(s, 1, i - 1) : s2 = Mid(s, i + 1, Len(s) - i)
        SuVal = Val(s1) / Val(s2)

    End Function
    ''' <summary>
    ''' InIx and InIy are the free x and y values used by the letter codes in T01q3hFor, so they
    ''' must be set before any position lookup.
    ''' </summary>
    Private Sub InitialXYZPG()
        InIx = 0.12
        InIy = 0.07
        InitialPositionPG()
    End Sub
    Private Sub InitialPositionPG()

        ' Entry n is the position list for plane group number n (SgNo from PG必要指令). Each list
        ' holds dash-separated tokens of two position codes and a numeric tail, labelled a, b, c
        ' in order.
        ppPGSu(1) = "xy1"
        ppPGSu(2) = "001-0h1-h01-hh1-xy2"
        ppPGSu(3) = "0y1-hy1-xy2"
        ppPGSu(4) = "xy2"
        ppPGSu(5) = "0y2-xy4"
        ppPGSu(6) = "001-0h1-h01-hh1-x02-xh2-0y2-hy2-xy4"
        ppPGSu(7) = "002-0h2-qy2-xy4"
        ppPGSu(8) = "002-h02-xy4"
        ppPGSu(9) = "002-0h2-qq4-x04-0y4-xy8"
        ppPGSu(10) = "001-hh1-h02-xy4"
        ppPGSu(11) = "001-hh1-h02-x04-xh4-xx4-xy8"
        ppPGSu(12) = "002-h02-xp4-xy8"
        ppPGSu(13) = "001-ot1-to1-xy3"
        ppPGSu(14) = "001-ot1-to1-xX3-xy6"
        ppPGSu(15) = "001-ot2-x03-xy6"
        ppPGSu(16) = "001-ot2-h03-xy6"
        ppPGSu(17) = "001-ot2-h03-x06-xX6-xy12"

    End Sub
    ''' <summary>
    ''' Chooses p1m1 with cell lengths 4 and 5 and angle 100, runs the group setup, clears the
    ''' counters and then places balls at positions a and c.
    ''' </summary>
    Private Sub PG設定()
        SGselect = "p1m1"
        cspA = 4 : cspB = 5 : cspγ = 100

        PG必要指令()

        No1 = 0 : No2 = 0 : NoF = 0 : NoFp = 0

        ' With p1m1 (SgNo 3) the list is "0y1-hy1-xy2". Label a is 0y1, giving (0, 0.07), and
        ' label c is xy2, giving (0.12, 0.07).
        Set晶體結構PG("a", 0.1, 0, 9, 5, 0)
        Set晶體結構PG("c", 0.15, 0, 3, 5, 0)

    End Sub
    ''' <summary>
    ''' Derives the lattice shape name BLselect and the index SgNo from SGselect; an unrecognised
    ''' name leaves both as they were.
    ''' </summary>
    Private Sub PG必要指令()
        Op群0.Checked = True

        If SGselect = "p1" Or SGselect = "p2" Then BLselect = "平行四邊形"
        If SGselect = "p1m1" Or SGselect = "p1g1" Or SGselect = "c1m1" Or SGselect = "p2mm" Then BLselect = "長方形"
        If SGselect = "p2mg" Or SGselect = "p2gg" Or SGselect = "c2mm" Then BLselect = "長方形"
        If SGselect = "p4" Or SGselect = "p4mm" Or SGselect = "p4gm" Then BLselect = "正方形"
        If SGselect = "p3" Or SGselect = "p3m1" Or SGselect = "p31m" Then BLselect = "六邊形"
        If SGselect = "p6" Or SGselect = "p6mm" Then BLselect = "六邊形"

        If SGselect = "p1" Then SgNo = 1
        If SGselect = "p2" Then SgNo = 2
        If SGselect = "p1m1" Then SgNo = 3
        If SGselect = "p1g1" Then SgNo = 4
        If SGselect = "c1m1" Then SgNo = 5
        If SGselect = "p2mm" Then SgNo = 6
        If SGselect = "p2mg" Then SgNo = 7
        If SGselect = "p2gg" Then SgNo = 8
        If SGselect = "c2mm" Then SgNo = 9
        If SGselect = "p4" Then SgNo = 10
        If SGselect = "p4mm" Then SgNo = 11
        If SGselect = "p4gm" Then SgNo = 12
        If SGselect = "p3" Then SgNo = 13
        If SGselect = "p3m1" Then SgNo = 14
        If SGselect = "p31m" Then SgNo = 15
        If SGselect = "p6" Then SgNo = 16
        If SGselect = "p6mm" Then SgNo = 17

        MakeBLSU() ' 扮演的角色：開始作圖程序

        ' The first letter of the symbol, upper-cased, gives P or C.
        BLPIFC = UCase(Mid(SGselect, 1, 1))

        MAKE晶系()
        list17()
        List米勒指數.Items.Clear()
        IchoiceSu = 3
        MakePG()
        YN單步操作 = 1

        空間點平面群 = 3
        PGselect = BLselect 'Draw #3 Rectangle Boundary

    End Sub
    ''' <summary>
    ''' Two-dimensional form of GetIPPosition that reads table entry pNo. Tokens must be 3 or 4
    ''' characters, two position codes then a numeric tail, and there is no α label.
    ''' </summary>
    Private Sub GetIPPositionPG(ByVal pNo As Integer, ByVal abcLabel As String, ByRef v1 As Single, ByRef v2 As Single)
        Dim T0 As String
        '-----
        Dim Len1, i0, Len2 As Integer
        Dim num As Integer
        Dim Label As String
        Dim Ipp, abc As String
        Ipp = ""
        Len1 = Len(ppPGSu(pNo))
        num = 0
        For i0 = 1 To Len1
            T0 = Mid(ppPGSu(pNo), i0, 1)
            If T0 = "-" Or i0 = Len1 Then
                If i0 = Len1 Then Ipp = Ipp + T0
                Len2 = Len(Ipp)
                If Len2 < 3 Or Len2 > 4 Then Exit Sub
                abc = Mid(Ipp, 1, 2)
                T01q3hFor(Mid(abc, 1, 1), v1)
                T01q3hFor(Mid(abc, 2, 1), v2)
                If v1 = -100 Or v2 = -100 Then Exit Sub
                If Not IsNumeric(Mid(Ipp, 3, Len2 - 2)) Then Exit Sub
                Label = Chr(Asc("a") + num)
                If Label = abcLabel Then Exit Sub
                num = num + 1
                Ipp = ""
            Else
                Ipp = Ipp + T0
            End If
        Next i0
    End Sub
    ''' <summary>
    ''' Maps one position code to a fractional value. The letters x, X, y, Y, z, D, n, p, N, P, M,
    ''' m, R and r are built from InIx, InIy or InIz, the digits 0 to 8 are eighths, and the other
    ''' listed letters are fixed fractions. Anything else gives -100, which the callers treat as
    ''' invalid.
    ''' </summary>
    Private Sub T01q3hFor(ByVal Xsu As String, ByRef v As Single)
        '----------------------------------------------------------
        '使用在GetIPPositionPG, 3D的GetIPPosition, GetIPPositionPG
        '----------------------------------------------------------
        Select Case Xsu
            Case "x" : v = InIx
            Case "X" : v = -InIx
            Case "y"
                v = InIy
            Case "Y"
                v = -InIy
            Case "z" '3D
                v = InIz
            Case "D" : v = 2 * InIx
            Case "n" : v = -InIx + 0.5
            Case "p" : v = InIx + 0.5
            Case "N" : v = -InIy + 0.5
            Case "P" : v = InIy + 0.5
            Case "M" : v = -InIy + 0.25
            Case "m" : v = InIy + 0.25
            Case "R" : v = -InIx + 0.25
            Case "r" : v = InIx + 0.25

            Case "0" : v = 0
            Case "1" : v = 0.125
            Case "2" : v = 0.25
            Case "3" : v = 0.375
            Case "4" : v = 0.5
            Case "5" : v = 0.625
            Case "6" : v = 0.75
            Case "7" : v = 0.875
            Case "8" : v = 1

            Case "q" : v = 0.25  ' 1/4
            Case "h" : v = 0.5   ' 1/2
            Case "w" : v = 0.75  ' 3/4

            Case "o" : v = 1 / 3
            Case "t" : v = 2 / 3

            Case "O" : v = 1 / 6
            Case "F" : v = 5 / 6
            Case "U" : v = 1 / 12
            Case "V" : v = 5 / 12
            Case "S" : v = 7 / 12
            Case "E" : v = 11 / 12


            Case Else : v = -100
        End Select
    End Sub
    ''' <summary>
    ''' Looks up the position labelled abcLabel for group SgNo, sets the third coordinate to 0 and
    ''' converts it through RRR3 as Set晶體原子位置 does before adding the ball.
    ''' </summary>
    Private Sub Set晶體結構PG(ByVal abcLabel As String, ByVal rSu As Single, ByVal cfill As Integer, ByVal ccolor As Integer, ByVal cwidth As Integer, ByVal cstyle As Integer)
        Dim strSolid, clist As Single
        Dim v1, v2 As Single
        GetIPPositionPG(SgNo, abcLabel, v1, v2)

        Dim x0 As Single = 0
        Dim r1 As Single = RRR3(1, 1) * v1 + RRR3(2, 1) * v2 + RRR3(3, 1) * x0
        Dim r2 As Single = RRR3(1, 2) * v1 + RRR3(2, 2) * v2 + RRR3(3, 2) * x0
        Dim r3 As Single = RRR3(1, 3) * v1 + RRR3(2, 3) * v2 + RRR3(3, 3) * x0

        comUadd1TR("Ball", rSu, r1, r2, r3, clist, cfill, ccolor, cwidth, cstyle, strSolid, "", "", "")
    End Sub
    ''' <summary>
    ''' Order matters here. InitialXYZPG fills InIx, InIy and ppPGSu, which PG設定 needs to place its
    ''' balls. The step code is rebuilt before its next entry is shown, and the Uadd stages run in
    ''' sequence before PGNO records NoF and everything is plotted.
    ''' </summary>
    Private Sub PGBeginG設定()

        YN2D3D = 2 : YN晶體結構ColorSorting = 0 : YN晶體結構 = 1

        InitialXYZPG()  ' 座標零點與單位
        PG設定()         ' 設定Input 參數
        '---- Below Test -----
        MakeStepCode() '程式碼單步操作重新設定
        OneStepSu.Text = OneStepCode(NoStepCount + 1)
        OneStepSu.Enabled = True
        '---- Above Test -----
        Uadd1To2()
        Uadd2ToFWithDelete()
        UaddFToFp()
        PGNO = NoF
        AllPlot()

    End Sub
End Class
