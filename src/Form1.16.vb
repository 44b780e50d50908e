' Draws symbol markers at fixed fractional cell positions, and draws bond lines between atom balls
' on the form. Each OSSymbol routine picks its positions from a code or index, converts each
' through LatticeCoordinate and passes the result to OSsymbolPlot. OSSymbol2DLine converts a
' segment and projects it with Tmatrix before PlotLine. For bonds, PlotBalltoBallLineNew calls
' GetPlotLine to fill DisPlotData from the pair list in 晶體結構text, and expands each selected
' distance's DisPair string into segments in 線序 and 線屬性. It then copies point coordinates into 線,
' calls 線前後排序, and draws with 線前後排序後畫線, which uses FindBoundary to trim each line end back to a
' ball's edge.
Imports System.Drawing.Drawing2D
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plots the marker set for a code in sindex; a code that matches no Case plots nothing and
    ''' only clears PointColor.
    ''' </summary>
    Private Sub OSSymbol3DR4(ByVal sindex As String)
        Dim I, K1, K2, X, Y, TMtX, TMtY, TMtZ, YZTCZ1, YZTCZ2 As Single
        Dim M As Integer
        Dim Originx, Originy As Single

        ' PointColor is shared state that keeps whatever value the last matched code set, so it is
        ' cleared here on every call; 1.2 and 1.1 are the origins used unless a code overrides
        ' them.
        PointColor = ""
        Originx = 1.2
        Originy = 1.1
        ' Upper-casing makes the Case matching case-insensitive, so "r4c5" selects the same branch
        ' as "R4C5".
        sindex = UCase(sindex)
        Select Case sindex
            ' Four points at the quarter positions (0.25,0.25), (0.75,0.25), (0.75,0.75) and
            ' (0.25,0.75).
            Case "R4143C4" ' R4143為Z0 Z4(0 – 1 – 3) 66
                For M = 0 To 3
                    Select Case M
                        Case 0
                            X = 0.25
                            Y = 0.25
                        Case 1
                            X = 0.75
                            Y = 0.25
                        Case 2
                            X = 0.75
                            Y = 0.75
                        Case 3
                            X = 0.25
                            Y = 0.75
                    End Select
                    ' The second point copies X and Y, so the two converted points differ only in
                    ' the third and sixth arguments.
                    K1 = X : K2 = Y
                    ' Originx and Originy go in the same slots that the 2D routines fill with the
                    ' two z values.
                    LatticeCoordinate(X, Y, Originx, K1, K2, Originy, YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                    Select Case M
                        ' The diagonal pair M = 0 at (0.25,0.25) and M = 2 at (0.75,0.75) gets
                        ' "N43"; the other two points get "N41".
                        Case 0, 2
                            If OSCheck3D() Then OSsymbolPlot("N43", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case Else
                            If OSCheck3D() Then OSsymbolPlot("N41", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                    End Select
                Next
            ' Four edge midpoints of the unit cell: (0.5,0), (0.5,1), (0,0.5) and (1,0.5).
            Case "R4C4E", "R41C4E", "R42C4E", "R43C4E", "R4BC4EH1/4", "R4BC4EH0/1", "R42*C4EH0/1" ' R4BC4EH0/1與 R4*C4EH0/1為相通的固溶體
                For M = 0 To 3
                    Select Case M
                        Case 0
                            X = 0.5 : Y = 0
                        Case 1
                            X = 0.5 : Y = 1
                        Case 2
                            X = 0 : Y = 0.5
                        Case 3
                            X = 1 : Y = 0.5
                    End Select
                    K1 = X : K2 = Y
                    ' Setting this inside the loop gives the same values on every pass, and they
                    ' stay in place for the rest of the call.
                    If sindex = "R4BC4EH1/4" Then
                        Originx = 0.25 : Originy = 0.25 : PointColor = "1/4"
                    End If
                    If sindex = "R42*C4EH0/1" Or sindex = "R4BC4EH0/1" Then
                        Originx = 0 : Originy = 0 : PointColor = "0/1"
                    End If
                    LatticeCoordinate(X, Y, Originx, K1, K2, Originy, YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                    ' Both R4B codes plot "N4b"; they differ only in the origins and PointColor
                    ' set just above.
                    Select Case sindex
                        Case "R4C4E" ' R4C4E為Z0 (0 – ½ – 1) 62
                            If OSCheck3D() Then OSsymbolPlot("N4", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case "R41C4E" ' R41C4E為Z4 (0 – ½ – 3) 63
                            If OSCheck3D() Then OSsymbolPlot("N41", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case "R42C4E" ' R42C4E為Z2 (0 – ½ – 2) 67
                            If OSCheck3D() Then OSsymbolPlot("N42", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case "R43C4E" ' R43C4E為Z2 (0 – ½ – 2) 67
                            If OSCheck3D() Then OSsymbolPlot("N43", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case "R4BC4EH1/4" ' R4BC4EH1/4為Z1 – 1/4 (½ – 1/4 – 1) 69
                            If OSCheck3D() Then OSsymbolPlot("N4b", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case "R42*C4EH0/1" ' R42*C4EH0/1為Z2 (0 – ½ – 2) 67
                            If OSCheck3D() Then OSsymbolPlot("N42*", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case "R4BC4EH0/1" ' R4BC4EH0/1為Z2 (0 – ½ – 2) 67
                            If OSCheck3D() Then OSsymbolPlot("N4b", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                    End Select
                Next
            ' Five points: the four cell corners plus the centre (0.5,0.5).
            Case "R4C5", "R41C5", "R42C5", "R43C5", "R4BC5H0/1", "R4*C5H0/1", "R42*C5H0/1"
                For M = 0 To 4
                    Select Case M
                        Case 0
                            X = 0 : Y = 0
                        Case 1
                            X = 0 : Y = 1
                        Case 2
                            X = 0.5 : Y = 0.5
                        Case 3
                            X = 1 : Y = 0
                        Case 4
                            X = 1 : Y = 1
                    End Select
                    K1 = X : K2 = Y
                    ' These three codes move both origins to 0 and mark PointColor "0/1"; the
                    ' other codes in this group keep 1.2 and 1.1.
                    If sindex = "R4BC5H0/1" Or sindex = "R4*C5H0/1" Or sindex = "R42*C5H0/1" Then
                        Originx = 0 : Originy = 0 : PointColor = "0/1"
                    End If
                    LatticeCoordinate(X, Y, Originx, K1, K2, Originy, YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                    Select Case sindex
                        Case "R4C5" ' R4C5為Z0 - (0 – 0 – 1) 72
                            If OSCheck3D() Then OSsymbolPlot("N4", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case "R41C5" ' R42C5為Z2 - (0 – 0 – 2) 74
                            If OSCheck3D() Then OSsymbolPlot("N41", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case "R42C5" ' R42C5為Z2 - (0 – 0 – 2) 74
                            If OSCheck3D() Then OSsymbolPlot("N42", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case "R43C5" ' R43C5為Z2 - (0 – 0 – 2) 74
                            If OSCheck3D() Then OSsymbolPlot("N43", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case "R4BC5H0/1" ' R4BC5H0/1為Z2 - (0 – 0 – 2) 80
                            If OSCheck3D() Then OSsymbolPlot("N4b", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case "R4*C5H0/1" ' R4BC5H0/1為Z2 - (0 – 0 – 2) 80
                            If OSCheck3D() Then OSsymbolPlot("N4*", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                        Case "R42*C5H0/1" ' R42*C5H0/1為Z2 - (0 – 0 – 2) 74
                            If OSCheck3D() Then OSsymbolPlot("N42*", YZTCZ1, TMtY, YZTCZ2, I, TMtZ, TMtX)
                    End Select
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Converts the segment (xp1,yp1,zp1)-(xp2,yp2,zp2) with LatticeCoordinate, projects both ends
    ''' to screen x,y, and draws it with PlotLine using the style in INDEX.
    ''' </summary>
    Private Sub OSSymbol2DLine(ByRef xp1 As Single, ByRef yp1 As Single, _
                               ByRef zp1 As Single, ByRef xp2 As Single, _
                               ByRef yp2 As Single, ByRef zp2 As Single, _
                               ByVal INDEX As String)
        Dim XRotate1, XRotate2, YRotate1, YRotate2, YZTCZ1, YZTCZ2, YZTCZ3, TMtY, TMtZ, TMtX As Single
        LatticeCoordinate(xp1, yp1, zp1, xp2, yp2, zp2, YZTCZ1, TMtY, YZTCZ2, TMtZ, TMtX, YZTCZ3)
        ' Each converted point is used as a row vector times Tmatrix, and only columns 1 and 2 are
        ' used, so the third converted component is dropped from the drawn position.
        XRotate1 = YZTCZ1 * Tmatrix(1, 1) + TMtY * Tmatrix(2, 1) + YZTCZ2 * Tmatrix(3, 1)
        YRotate1 = YZTCZ1 * Tmatrix(1, 2) + TMtY * Tmatrix(2, 2) + YZTCZ2 * Tmatrix(3, 2)
        XRotate2 = TMtZ * Tmatrix(1, 1) + TMtX * Tmatrix(2, 1) + YZTCZ3 * Tmatrix(3, 1)
        YRotate2 = TMtZ * Tmatrix(1, 2) + TMtX * Tmatrix(2, 2) + YZTCZ3 * Tmatrix(3, 2)
        Call PlotLine(XRotate1, YRotate1, XRotate2, YRotate2, INDEX)
    End Sub

    ''' <summary>
    ''' Index 1 adds the four cell corners; every index, 1 or not, plots the two interior points
    ''' (2/3,1/3) and (1/3,2/3).
    ''' </summary>
    Private Sub OSSymbol2DR3(ByVal index As Integer)
        Dim OLatX, OLatY, OLatz, x1, y1, z1 As Single
        Dim xP, yP, ZP, xp1, yp1, zp1 As Single
        Dim XLAT, YLAT As Integer
        If index = 1 Then 'Y軸的基準
            For XLAT = 0 To 1
                For YLAT = 0 To 1
                    OLatX = XLAT : OLatY = YLAT : OLatz = 0
                    ' Each marker gets two points that share x and y and differ only in z, 0
                    ' versus -0.01.
                    x1 = XLAT : y1 = YLAT : z1 = -0.01
                    LatticeCoordinate(OLatX, OLatY, OLatz, x1, y1, z1, xP, yP, ZP, xp1, yp1, zp1)
                    If OSCheck2D() Then OSsymbolPlot("N3", xP, yP, ZP, xp1, yp1, zp1)
                Next YLAT
            Next XLAT
        End If

        OLatX = 2 / 3 : OLatY = 1 / 3 : OLatz = 0 : x1 = 2 / 3 : y1 = 1 / 3 : z1 = -0.01
        LatticeCoordinate(OLatX, OLatY, OLatz, x1, y1, z1, xP, yP, ZP, xp1, yp1, zp1)
        If OSCheck2D() Then OSsymbolPlot("N3", xP, yP, ZP, xp1, yp1, zp1)
        OLatX = 1 / 3 : OLatY = 2 / 3 : OLatz = 0 : x1 = 1 / 3 : y1 = 2 / 3 : z1 = -0.01
        LatticeCoordinate(OLatX, OLatY, OLatz, x1, y1, z1, xP, yP, ZP, xp1, yp1, zp1)
        If OSCheck2D() Then OSsymbolPlot("N3", xP, yP, ZP, xp1, yp1, zp1)
    End Sub

    ''' <summary>
    ''' Steps through a 3×3 grid in half-cell units and keeps points whose grid sum is even: the
    ''' four corners plus (1,1), which is the centre (0.5,0.5).
    ''' </summary>
    Private Sub OSSymbol2DR4()
        Dim OLatX, OLatY, OLatz, x1, y1, z1 As Single
        Dim xP, yP, ZP, xp1, yp1, zp1 As Single
        Dim XLAT, YLAT As Integer
        For XLAT = 0 To 2
            For YLAT = 0 To 2
                OLatX = XLAT / 2 : OLatY = YLAT / 2 : OLatz = 0
                x1 = XLAT / 2 : y1 = YLAT / 2 : z1 = -0.01
                If (XLAT + YLAT) Mod 2 <> 1 Then
                    LatticeCoordinate(OLatX, OLatY, OLatz, x1, y1, z1, xP, yP, ZP, xp1, yp1, zp1)
                    If OSCheck2D() Then OSsymbolPlot("N4", xP, yP, ZP, xp1, yp1, zp1)
                End If
            Next YLAT
        Next XLAT
    End Sub

    ''' <summary>
    ''' One "N6" marker at each of the four cell corners.
    ''' </summary>
    Private Sub OSSymbol2DR6()
        Dim OLatX, OLatY, OLatz, x1, y1, z1 As Single
        Dim xP, yP, ZP, xp1, yp1, zp1 As Single
        Dim XLAT, YLAT As Integer
        For XLAT = 0 To 1
            For YLAT = 0 To 1
                OLatX = XLAT : OLatY = YLAT : OLatz = 0
                x1 = XLAT : y1 = YLAT : z1 = -0.01
                LatticeCoordinate(OLatX, OLatY, OLatz, x1, y1, z1, xP, yP, ZP, xp1, yp1, zp1)
                If OSCheck2D() Then OSsymbolPlot("N6", xP, yP, ZP, xp1, yp1, zp1)
            Next YLAT
        Next XLAT
    End Sub

    ''' <summary>
    ''' Index 1 or 2 plots all nine half-grid points, Index 2 adds four more, 3 and 4 plot subsets,
    ''' and any other value plots nothing.
    ''' </summary>
    Private Sub OSSymbol2DR2(ByVal Index As Integer)
        Dim OLatX, OLatY, OLatz, x1, y1, z1 As Single
        Dim xP, yP, ZP, xp1, yp1, zp1 As Single
        Dim XLAT, YLAT As Integer
        If Index = 1 Or Index = 2 Then
            For XLAT = 0 To 2
                For YLAT = 0 To 2
                    OLatX = XLAT / 2 : OLatY = YLAT / 2 : OLatz = 0
                    x1 = XLAT / 2 : y1 = YLAT / 2 : z1 = -0.01
                    LatticeCoordinate(OLatX, OLatY, OLatz, x1, y1, z1, xP, yP, ZP, xp1, yp1, zp1)
                    If OSCheck2D() Then OSsymbolPlot("N2", xP, yP, ZP, xp1, yp1, zp1)
                Next YLAT
            Next XLAT
        End If
        ' Adds the quarter points (0.25,0.25), (0.75,0.25), (0.25,0.75) and (0.75,0.75).
        If Index = 2 Then
            For XLAT = 0 To 1
                For YLAT = 0 To 1
                    OLatX = XLAT / 2 + 1 / 4 : OLatY = YLAT / 2 + 1 / 4 : OLatz = 0
                    x1 = XLAT / 2 + 1 / 4 : y1 = YLAT / 2 + 1 / 4 : z1 = -0.01
                    LatticeCoordinate(OLatX, OLatY, OLatz, x1, y1, z1, xP, yP, ZP, xp1, yp1, zp1)
                    If OSCheck2D() Then OSsymbolPlot("N2", xP, yP, ZP, xp1, yp1, zp1)
                Next YLAT
            Next XLAT
        End If
        ' An odd grid sum keeps only the edge midpoints, e.g. XLAT=1, YLAT=0 gives (0.5,0).
        If Index = 3 Then
            For XLAT = 0 To 2
                For YLAT = 0 To 2
                    OLatX = XLAT / 2 : OLatY = YLAT / 2 : OLatz = 0
                    x1 = XLAT / 2 : y1 = YLAT / 2 : z1 = -0.01
                    If (XLAT + YLAT) Mod 2 <> 0 Then
                        LatticeCoordinate(OLatX, OLatY, OLatz, x1, y1, z1, xP, yP, ZP, xp1, yp1, zp1)
                        If OSCheck2D() Then OSsymbolPlot("N2", xP, yP, ZP, xp1, yp1, zp1)
                    End If
                Next YLAT
            Next XLAT
        End If
        If Index = 4 Then
            For XLAT = 0 To 2
                For YLAT = 0 To 2
                    ' The empty branches skip the four corners, leaving the four edge midpoints
                    ' and the centre.
                    If XLAT = 0 And YLAT = 0 Then
                    ElseIf XLAT = 2 And YLAT = 0 Then
                    ElseIf XLAT = 0 And YLAT = 2 Then
                    ElseIf XLAT = 2 And YLAT = 2 Then
                    Else
                        OLatX = XLAT / 2 : OLatY = YLAT / 2 : OLatz = 0
                        x1 = XLAT / 2 : y1 = YLAT / 2 : z1 = -0.01
                        LatticeCoordinate(OLatX, OLatY, OLatz, x1, y1, z1, xP, yP, ZP, xp1, yp1, zp1)
                        If OSCheck2D() Then OSsymbolPlot("N2", xP, yP, ZP, xp1, yp1, zp1)
                    End If
                Next YLAT
            Next XLAT
        End If
    End Sub

    ''' <summary>
    ''' Returns True, so every "If OSCheck3D() Then" plot call above runs.
    ''' </summary>
    Private Function OSCheck3D() As Boolean
        OSCheck3D = True
    End Function

    Private Function OSCheck2D() As Boolean
        OSCheck2D = True
    End Function

    ''' <summary>
    ''' Parses 晶體結構text as entries "a-b", separated by ":", into DisPlotData rows of (a, b, 2, 0).
    ''' Spaces are skipped, and an empty token before "-" or ":" stops the parse. Example: "3-5:
    ''' 7-2" gives rows (3,5,2,0) and (7,2,2,0) with DisPlotDataNo = 2.
    ''' </summary>
    Private Sub GetPlotLine()
        Dim tempS, Lx3 As String
        Dim SNo, KK, jj As Integer
        Lx3 = ""
        DisPlotDataNo = 0
        KK = 0
        SNo = Len(晶體結構text.Text)
        ' Empty text leaves DisPlotDataNo at 0; the user-list stage then finishes with no rows.
        If SNo = 0 Then Exit Sub
        ' The counter points at the row being filled, so it starts at 1 and moves on after each
        ' ":".
        DisPlotDataNo = 1
        For jj = 1 To SNo
            tempS = Mid(晶體結構text.Text, jj, 1)
            Select Case tempS
                Case ":"
                    If Len(Lx3) = 0 Then Exit For
                    DisPlotData(DisPlotDataNo, 2) = Val(Lx3)
                    DisPlotData(DisPlotDataNo, 3) = 2
                    DisPlotData(DisPlotDataNo, 4) = 0
                    ' 重設 Lx3 為空字符串
                    Lx3 = ""
                    ' 增加 DisPlotDataNo
                    DisPlotDataNo = DisPlotDataNo + 1
                Case "-"
                    ' 當找到 "-" 時
                    If Len(Lx3) = 0 Then Exit For
                    ' 假設設置 DisPlotData 的第一個值
                    DisPlotData(DisPlotDataNo, 1) = Val(Lx3)
                    ' 重設 Lx3 為空字符串
                    Lx3 = ""
                Case " "
                    ' 當找到空格時，什麼都不做
                Case Else
                    ' 其他所有情況，連接 tempS
                    Lx3 = Lx3 & tempS
            End Select
        Next jj
        ' Text without a trailing ":" leaves its last value here to complete the current row.
        ' Otherwise the counter points at an unfilled row and is stepped back; for "3-5:" it ends
        ' at 1.
        If Len(Lx3) <> 0 Then
            DisPlotData(DisPlotDataNo, 2) = Val(Lx3)
            DisPlotData(DisPlotDataNo, 3) = 2
            DisPlotData(DisPlotDataNo, 4) = 0
        Else
            DisPlotDataNo = DisPlotDataNo - 1
        End If
        ' Adds a row for each distance index whose DisData value matches cspA, cspB or cspC within
        ' 0.0001, with column 2 set to 7.
        If FlagDummy = 2 And SAttribute4.Checked Then
            For jj = 1 To DistanceNo
                If (Abs(DisData(jj) - cspA) < 0.0001) Or (Abs(DisData(jj) - cspB) < 0.0001) Or (Abs(DisData(jj) - cspC) < 0.0001) Then
                    ' Set Plot line
                    DisPlotDataNo = DisPlotDataNo + 1
                    DisPlotData(DisPlotDataNo, 1) = jj
                    DisPlotData(DisPlotDataNo, 2) = 7
                    DisPlotData(DisPlotDataNo, 3) = 2
                    DisPlotData(DisPlotDataNo, 4) = 0
                End If
            Next jj
        End If
    End Sub

    ''' <summary>
    ''' Turns each distance chosen in DisPlotData into numbered segments, then draws them. Column 2
    ''' of a row becomes the colour passed to SuQBcolor, and column 3 becomes the pen width in
    ''' 線前後排序後畫線.
    ''' </summary>
    Private Sub PlotBalltoBallLineNew()
        Dim tempS, LINE As String
        Dim I, K, kkk, AINDEX, BINDEX As Integer
        ' GetPlotLine must run first because the loops below read DisPlotData and DisPlotDataNo.
        Call GetPlotLine()
        線序No = 0
        ' The segment count is reset before this exit, so with no distances the later drawing sees
        ' zero segments.
        If DistanceNo = 0 Then Exit Sub
        For I = 1 To DistanceNo
            For K = 1 To DisPlotDataNo
                ' A distance listed in several DisPlotData rows has its segments added once per
                ' row, each time with that row's attributes.
                If I = DisPlotData(K, 1) Then
                    penSet = New Pen(SuQBcolor(DisPlotData(K, 2)), 2)
                    LINE = ""
                    ' Reads DisPair(I) as "(a-b)" groups, e.g. "(1-2)(3-4)" yields segments 1→2
                    ' and 3→4.
                    For kkk = 1 To Len(DisPair(I))
                        tempS = Mid(DisPair(I), kkk, 1)
                        Select Case tempS
                            Case ""
                            Case "("
                            Case "-"
                                AINDEX = Val(LINE)
                                LINE = ""
                            Case ")"
                                BINDEX = Val(LINE)
                                ' The third column records the segment's own number, so 線前後排序後畫線
                                ' looks up attributes in 線屬性 by that number rather than by row
                                ' position.
                                LINE = ""
                                線序No = 線序No + 1 ' Increment the line number
                                線序(線序No, 1) = AINDEX ' Store the first element
                                線序(線序No, 2) = BINDEX ' Store the second element
                                線序(線序No, 3) = 線序No ' Store a third element (the line number itself)
                                線屬性(線序No, 1) = DisPlotData(K, 2) ' Store the type of line
                                線屬性(線序No, 2) = DisPlotData(K, 3) ' Store the width or style of the line
                                線屬性(線序No, 3) = DisPlotData(K, 4) ' Store the color of the line
                            Case Else
                                LINE = LINE & tempS
                        End Select
                    Next kkk
                End If
            Next K
        Next I
        線No = NoFp
        ' Only the first set of xYzP coordinates for each of the NoFp points is copied into 線,
        ' which FindBoundary and the depth test read.
        For I = 1 To NoFp
            線(I, 1) = xYzP(I, 1, 1)
            線(I, 2) = xYzP(I, 1, 2)
            線(I, 3) = xYzP(I, 1, 3)
        Next I
        ' 線前後排序 runs between building 線序 and drawing, so the draw loop handles segments in the
        ' order it leaves.
        Call 線前後排序()
        Call 線前後排序後畫線()
    End Sub

    Private Sub 線前後排序後畫線()
        Dim x1, y1, x2, y2 As Single
        Dim jj As Integer
        ' FLine marks points whose ball is already drawn, and it only has slots up to 4000, so
        ' NoFp and any point index must stay within that.
        Dim FLine(4000) As Integer
        For jj = 1 To NoFp
            FLine(jj) = 0
        Next jj
        Dim ValueA, ValueB, ValueC As Integer
        For jj = 1 To 線序No
            ValueA = 線序(jj, 1)
            ValueB = 線序(jj, 2)
            ValueC = 線序(jj, 3)
            ' When A's third coordinate is greater than B's, wjChange is called with both indices
            ' before drawing.
            If 線(ValueA, 3) > 線(ValueB, 3) Then
                Call wjChange(ValueA, ValueB)
            End If
            ' Ball A is drawn at most once across all segments, and B is drawn after the line, so
            ' the line sits over A and under B.
            If FLine(ValueA) = 0 And SAttribute1.Checked Then
                Call DrawLine晶體結構(ValueA)
            End If
            If SAttribute2.Checked Then
                ' Column 1 of 線屬性 gives the colour code and column 2 gives the pen width.
                penSet = New Pen(SuQBcolor(線屬性(ValueC, 1)), 線屬性(ValueC, 2))

                ' Each end is computed from its own ball toward the other, so the line spans only
                ' the gap between the two balls.
                Call FindBoundary(ValueA, ValueB, x1, y1)

                Call FindBoundary(ValueB, ValueA, x2, y2)
                Call PlotLine(x1, y1, x2, y2)
            End If
            If SAttribute1.Checked Then
                Call DrawLine晶體結構(ValueB)
            End If
            ' Both ends are marked here so later segments do not redraw them as an A end.
            FLine(ValueA) = 1
            FLine(ValueB) = 1
        Next jj
    End Sub

    ''' <summary>
    ''' Returns in Bx, By the x and y of a point at distance AAA from 點1 toward 點2 in 線 space.
    ''' </summary>
    Private Sub FindBoundary(ByVal 點1 As Integer, ByVal 點2 As Integer, ByRef Bx As Single, ByRef By As Single)
        Dim LINEL, AAA As Single
        ' LINEL is the full 3D length. If the two points coincide it is 0, and Bx, By come out as
        ' not a number.
        LINEL = Sqrt((線(點2, 1) - 線(點1, 1)) ^ 2 +
                     (線(點2, 2) - 線(點1, 2)) ^ 2 +
                     (線(點2, 3) - 線(點1, 3)) ^ 2)

        ' AAA is a signed offset along the line from 點1, measured in the same units as 線. Example:
        ' an atom's AttriFp(點1, 0) is its radius code negated, Zn's -61 with HScroll3.Value = 100
        ' gives AAA = 61 * 100 / 10000 = 0.61, the drawn ball's radius, so the point lies on the
        ' ball's surface, 0.61 from 點1 toward 點2.
        AAA = -AttriFp(點1, 0) * HScroll3.Value / 10000
        ' Example: 點1 at (0,0,0), 點2 at (3,0,4) gives LINEL = 5, and with AAA = 0.61 this yields
        ' Bx = 0.366 and By = 0; the z offset is computed nowhere.
        Bx = 線(點1, 1) + (AAA) / LINEL * (線(點2, 1) - 線(點1, 1))
        By = 線(點1, 2) + (AAA) / LINEL * (線(點2, 2) - 線(點1, 2))
    End Sub

End Class
