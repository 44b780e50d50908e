' Builds lookup tables and extends geometry kept in module-level arrays shared with the rest of
' SuMakeStep. NameOfFormG fills the NameOfForm name table. ADDBLPIFC reads the BLPIFC code and
' points 1 to 8 of xYzBLp, writes extra points as midpoints or third-points of chosen point pairs,
' then raises NoBLp by the number added and copies point 1's attributes to the new rows.
' AddNewLine appends one segment to xYzFBL and AttriFBL. MakeAlternativeStepCommand must fill
' AlternativeStep before MakeAlternativeStep looks up the entry for SgNo and passes it to
' MakeStep.
Imports System.Math
Imports System.Drawing.Drawing2D

Partial Friend Module SuMakeStep
    ''' <summary>
    ''' Fills slots 1 to 48 of NameOfForm with an English form name followed by its Chinese name in
    ''' brackets; slot 0 is not written here, so any lookup by form number must use this 1-based
    ''' range.
    ''' </summary>
    Public Sub NameOfFormG()
        NameOfForm(1) = "Pedion or monohedron   [單面]"
        NameOfForm(2) = "Pinacoid or parallelohedron   [軸面]"
        NameOfForm(3) = "Dome or Dihedron [頂面、坡面]"
        NameOfForm(4) = "Sphenoid or Dihedron [楔面、榍面]"
        NameOfForm(5) = "Rhombic Prism  [斜方柱面]"
        NameOfForm(6) = "Rhombic Pyramid  [斜方錐面]"
        NameOfForm(7) = "Rhombic Dipyramid  [斜方雙錐面體]"
        NameOfForm(8) = "Rhombic Disphenoid or rhombic tetrahedron  [斜方雙楔面體]"
        NameOfForm(9) = "Trigonal Prism  [三方柱面]"
        NameOfForm(10) = "Ditrigonal Prism  [複三方柱面]"
        NameOfForm(11) = "Tetragonal Prism  [正方柱面]"
        NameOfForm(12) = "Ditetragonal Prism  [複正方柱面]"
        NameOfForm(13) = "Hexgonal Prism  [六方柱面]"
        NameOfForm(14) = "Dihexgonal Prism  [複六方柱面]"
        NameOfForm(15) = "Trigonal Pyramid   [三方錐面]"
        NameOfForm(16) = "Ditrigonal Pyramid  [複三方錐面]"
        NameOfForm(17) = "Tetragonal Pyramid  [正方錐面]"
        NameOfForm(18) = "Ditetragonal Pyramid  [複正方錐面]"
        NameOfForm(19) = "Hexgonal Pyramid   [六方錐面]"
        NameOfForm(20) = "Dihexgonal Pyramid  [複六方錐面]"
        NameOfForm(21) = "Trigonal Dipyramid [三方雙錐面體]"
        NameOfForm(22) = "Ditrigonal Dipyramid  [複三方雙錐面體]"
        NameOfForm(23) = "Tetragonal Dipyramid  [正方雙錐面體]"
        NameOfForm(24) = "Ditetragonal Dipyramid [複正方雙錐面體]"
        NameOfForm(25) = "Hexgonal Dipyramid  [六方雙錐面體]"
        NameOfForm(26) = "Dihexgonal Dipyramid  [複六方雙錐面體]"
        NameOfForm(27) = "Tetragonal Disphenoid or tetragonal tetrahedron  [正方雙楔面體]"
        NameOfForm(28) = "Tetragonal Scalenohedron [正方偏三角面體]"
        NameOfForm(29) = "Tetragonal Trapezohedron  [正方偏四角面體]"
        NameOfForm(30) = "Rhombohedron [菱面體]"
        NameOfForm(31) = "Trigonal Trapezohedron  [三方偏四角面體]"
        NameOfForm(32) = "Ditrigonal Scalenhedron [複三方偏三角面體]"
        NameOfForm(33) = "Hexgonal Trapezohedron  [六方偏四角面體]"
        NameOfForm(34) = "Pyritohedron (Pantagonal Dodecahedron) [五角十二面體]"
        NameOfForm(35) = "Diploid [偏四角二十四面體]"
        NameOfForm(36) = "Tetartoid or Pentagon-tritetrahedron [五角三四面體(四分半面體)]"
        NameOfForm(37) = "Gyroid [五角二十四面體]"
        NameOfForm(38) = "Tetrahedron  [四面體]"
        NameOfForm(39) = "Trapezohedral Tristetrahedron [偏四角三四面體]"
        NameOfForm(40) = "Trigonal Tristetrahedron [三角三四面體]"
        NameOfForm(41) = "Hextetrahedron [三角六四面體]"
        NameOfForm(42) = "Cube  [正四角立方體]"
        NameOfForm(43) = "Octahedron [正三角八面體]"
        NameOfForm(44) = "Rhombic Dodecahedron [菱形十二面體]"
        NameOfForm(45) = "Trapezohedral Trisoctahedron [偏四角三八面體]"
        NameOfForm(46) = "Trigonal Trisoctahedron  [三角三八面體]"
        NameOfForm(47) = "Tetrahexahedron  [三角四六面體]"
        NameOfForm(48) = "Hexoctahedron [三角六八面體]"
    End Sub
    ''' <summary>
    ''' Each case computes up to six new four-component points from existing points 1 to 8, using
    ''' their fourth component too, and sets AddCount; the loop at the end then advances NoBLp and
    ''' sets attributes for that many points.
    ''' </summary>
    Public Sub ADDBLPIFC()

        'B-C
        Dim AddCount As Integer
         ' A BLPIFC value that matches no case leaves AddCount at its default of 0, so nothing is
         ' written and NoBLp stays unchanged.
         Select Case BLPIFC
            ' Writes the midpoint of points 1 and 4 into slot 5 itself, replacing whatever slot 5
            ' held, and counts it as one added point.
            Case "C2"            'p2
                AddCount = 1
                xYzBLp(5, 1, 1) = (xYzBLp(1, 1, 1) + xYzBLp(4, 1, 1)) * 1 / 2
                xYzBLp(5, 1, 2) = (xYzBLp(1, 1, 2) + xYzBLp(4, 1, 2)) * 1 / 2
                xYzBLp(5, 1, 3) = (xYzBLp(1, 1, 3) + xYzBLp(4, 1, 3)) * 1 / 2
                xYzBLp(5, 1, 4) = (xYzBLp(1, 1, 4) + xYzBLp(4, 1, 4)) * 1 / 2
            ' Places two points at one third and two thirds of the way from point 2 to point 7.
            ' For example, with point 2 at (0,0,0) and point 7 at (3,6,9), point 9 becomes (1,2,3)
            ' and point 10 becomes (2,4,6).
            Case "R"         'rY
                AddCount = 2
                xYzBLp(9, 1, 1) = xYzBLp(2, 1, 1) + (xYzBLp(7, 1, 1) - xYzBLp(2, 1, 1)) / 3
                xYzBLp(9, 1, 2) = xYzBLp(2, 1, 2) + (xYzBLp(7, 1, 2) - xYzBLp(2, 1, 2)) / 3
                xYzBLp(9, 1, 3) = xYzBLp(2, 1, 3) + (xYzBLp(7, 1, 3) - xYzBLp(2, 1, 3)) / 3
                ' Unlike the midpoint cases, the fourth component is set to 1 here, not
                ' interpolated.
                xYzBLp(9, 1, 4) = 1

                ' Visual Basic evaluates / and * left to right, so this is the difference divided
                ' by 3 and then doubled, giving the two-thirds point.
                xYzBLp(10, 1, 1) = xYzBLp(2, 1, 1) + (xYzBLp(7, 1, 1) - xYzBLp(2, 1, 1)) / 3 * 2
                xYzBLp(10, 1, 2) = xYzBLp(2, 1, 2) + (xYzBLp(7, 1, 2) - xYzBLp(2, 1, 2)) / 3 * 2
                xYzBLp(10, 1, 3) = xYzBLp(2, 1, 3) + (xYzBLp(7, 1, 3) - xYzBLp(2, 1, 3)) / 3 * 2
                xYzBLp(10, 1, 4) = 1
            ' Returns before the attribute loop, so no points are added and NoBLp is not changed.
            Case "P"
                Exit Sub
            ' One point, the midpoint of points 1 and 8. For example, points (0,0,0,1) and
            ' (2,4,6,1) give (1,2,3,1), because the fourth component is averaged along with the
            ' rest.
            Case "I"        'p1
                AddCount = 1
                xYzBLp(9, 1, 1) = (xYzBLp(1, 1, 1) + xYzBLp(8, 1, 1)) * 1 / 2
                xYzBLp(9, 1, 2) = (xYzBLp(1, 1, 2) + xYzBLp(8, 1, 2)) * 1 / 2
                xYzBLp(9, 1, 3) = (xYzBLp(1, 1, 3) + xYzBLp(8, 1, 3)) * 1 / 2
                xYzBLp(9, 1, 4) = (xYzBLp(1, 1, 4) + xYzBLp(8, 1, 4)) * 1 / 2
            ' Six midpoints in slots 9 to 14, from pairs (1,4), (5,8), (1,6), (3,8), (1,7) and
            ' (2,8); the "F" case uses these same six pairs, in a different slot order.
            Case "4*"       'p111
                AddCount = 6
                xYzBLp(9, 1, 1) = (xYzBLp(1, 1, 1) + xYzBLp(4, 1, 1)) * 1 / 2
                xYzBLp(9, 1, 2) = (xYzBLp(1, 1, 2) + xYzBLp(4, 1, 2)) * 1 / 2
                xYzBLp(9, 1, 3) = (xYzBLp(1, 1, 3) + xYzBLp(4, 1, 3)) * 1 / 2
                xYzBLp(9, 1, 4) = (xYzBLp(1, 1, 4) + xYzBLp(4, 1, 4)) * 1 / 2

                xYzBLp(10, 1, 1) = (xYzBLp(5, 1, 1) + xYzBLp(8, 1, 1)) * 1 / 2
                xYzBLp(10, 1, 2) = (xYzBLp(5, 1, 2) + xYzBLp(8, 1, 2)) * 1 / 2
                xYzBLp(10, 1, 3) = (xYzBLp(5, 1, 3) + xYzBLp(8, 1, 3)) * 1 / 2
                xYzBLp(10, 1, 4) = (xYzBLp(5, 1, 4) + xYzBLp(8, 1, 4)) * 1 / 2

                xYzBLp(11, 1, 1) = (xYzBLp(1, 1, 1) + xYzBLp(6, 1, 1)) * 1 / 2
                xYzBLp(11, 1, 2) = (xYzBLp(1, 1, 2) + xYzBLp(6, 1, 2)) * 1 / 2
                xYzBLp(11, 1, 3) = (xYzBLp(1, 1, 3) + xYzBLp(6, 1, 3)) * 1 / 2
                xYzBLp(11, 1, 4) = (xYzBLp(1, 1, 4) + xYzBLp(6, 1, 4)) * 1 / 2

                xYzBLp(12, 1, 1) = (xYzBLp(3, 1, 1) + xYzBLp(8, 1, 1)) * 1 / 2
                xYzBLp(12, 1, 2) = (xYzBLp(3, 1, 2) + xYzBLp(8, 1, 2)) * 1 / 2
                xYzBLp(12, 1, 3) = (xYzBLp(3, 1, 3) + xYzBLp(8, 1, 3)) * 1 / 2
                xYzBLp(12, 1, 4) = (xYzBLp(3, 1, 4) + xYzBLp(8, 1, 4)) * 1 / 2

                xYzBLp(13, 1, 1) = (xYzBLp(1, 1, 1) + xYzBLp(7, 1, 1)) * 1 / 2
                xYzBLp(13, 1, 2) = (xYzBLp(1, 1, 2) + xYzBLp(7, 1, 2)) * 1 / 2
                xYzBLp(13, 1, 3) = (xYzBLp(1, 1, 3) + xYzBLp(7, 1, 3)) * 1 / 2
                xYzBLp(13, 1, 4) = (xYzBLp(1, 1, 4) + xYzBLp(7, 1, 4)) * 1 / 2

                xYzBLp(14, 1, 1) = (xYzBLp(2, 1, 1) + xYzBLp(8, 1, 1)) * 1 / 2
                xYzBLp(14, 1, 2) = (xYzBLp(2, 1, 2) + xYzBLp(8, 1, 2)) * 1 / 2
                xYzBLp(14, 1, 3) = (xYzBLp(2, 1, 3) + xYzBLp(8, 1, 3)) * 1 / 2
                xYzBLp(14, 1, 4) = (xYzBLp(2, 1, 4) + xYzBLp(8, 1, 4)) * 1 / 2
            ' Two midpoints, of pairs (1,4) and (5,8); these match the first two pairs of the "4*"
            ' case.
            Case "C"
                AddCount = 2
                xYzBLp(9, 1, 1) = (xYzBLp(1, 1, 1) + xYzBLp(4, 1, 1)) * 1 / 2
                xYzBLp(9, 1, 2) = (xYzBLp(1, 1, 2) + xYzBLp(4, 1, 2)) * 1 / 2
                xYzBLp(9, 1, 3) = (xYzBLp(1, 1, 3) + xYzBLp(4, 1, 3)) * 1 / 2
                xYzBLp(9, 1, 4) = (xYzBLp(1, 1, 4) + xYzBLp(4, 1, 4)) * 1 / 2

                xYzBLp(10, 1, 1) = (xYzBLp(5, 1, 1) + xYzBLp(8, 1, 1)) * 1 / 2
                xYzBLp(10, 1, 2) = (xYzBLp(5, 1, 2) + xYzBLp(8, 1, 2)) * 1 / 2
                xYzBLp(10, 1, 3) = (xYzBLp(5, 1, 3) + xYzBLp(8, 1, 3)) * 1 / 2
                xYzBLp(10, 1, 4) = (xYzBLp(5, 1, 4) + xYzBLp(8, 1, 4)) * 1 / 2
            ' Two midpoints, of pairs (1,7) and (6,4).
            Case "A"
                AddCount = 2
                xYzBLp(9, 1, 1) = (xYzBLp(1, 1, 1) + xYzBLp(7, 1, 1)) * 1 / 2
                xYzBLp(9, 1, 2) = (xYzBLp(1, 1, 2) + xYzBLp(7, 1, 2)) * 1 / 2
                xYzBLp(9, 1, 3) = (xYzBLp(1, 1, 3) + xYzBLp(7, 1, 3)) * 1 / 2
                xYzBLp(9, 1, 4) = (xYzBLp(1, 1, 4) + xYzBLp(7, 1, 4)) * 1 / 2

                xYzBLp(10, 1, 1) = (xYzBLp(6, 1, 1) + xYzBLp(4, 1, 1)) * 1 / 2
                xYzBLp(10, 1, 2) = (xYzBLp(6, 1, 2) + xYzBLp(4, 1, 2)) * 1 / 2
                xYzBLp(10, 1, 3) = (xYzBLp(6, 1, 3) + xYzBLp(4, 1, 3)) * 1 / 2
                xYzBLp(10, 1, 4) = (xYzBLp(6, 1, 4) + xYzBLp(4, 1, 4)) * 1 / 2
            ' Two midpoints, of pairs (1,6) and (3,8); the "F" case writes the same two into slots
            ' 11 and 12.
            Case "B"
                AddCount = 2
                xYzBLp(9, 1, 1) = (xYzBLp(1, 1, 1) + xYzBLp(6, 1, 1)) * 1 / 2
                xYzBLp(9, 1, 2) = (xYzBLp(1, 1, 2) + xYzBLp(6, 1, 2)) * 1 / 2
                xYzBLp(9, 1, 3) = (xYzBLp(1, 1, 3) + xYzBLp(6, 1, 3)) * 1 / 2
                xYzBLp(9, 1, 4) = (xYzBLp(1, 1, 4) + xYzBLp(6, 1, 4)) * 1 / 2

                xYzBLp(10, 1, 1) = (xYzBLp(3, 1, 1) + xYzBLp(8, 1, 1)) * 1 / 2
                xYzBLp(10, 1, 2) = (xYzBLp(3, 1, 2) + xYzBLp(8, 1, 2)) * 1 / 2
                xYzBLp(10, 1, 3) = (xYzBLp(3, 1, 3) + xYzBLp(8, 1, 3)) * 1 / 2
                xYzBLp(10, 1, 4) = (xYzBLp(3, 1, 4) + xYzBLp(8, 1, 4)) * 1 / 2
            ' Same six pairs as "4*", but (1,7) and (2,8) go into slots 9 and 10, and (1,4) and
            ' (5,8) into slots 13 and 14.
            Case "F"
                AddCount = 6
                xYzBLp(9, 1, 1) = (xYzBLp(7, 1, 1) + xYzBLp(1, 1, 1)) * 1 / 2
                xYzBLp(9, 1, 2) = (xYzBLp(7, 1, 2) + xYzBLp(1, 1, 2)) * 1 / 2
                xYzBLp(9, 1, 3) = (xYzBLp(7, 1, 3) + xYzBLp(1, 1, 3)) * 1 / 2
                xYzBLp(9, 1, 4) = (xYzBLp(7, 1, 4) + xYzBLp(1, 1, 4)) * 1 / 2

                xYzBLp(10, 1, 1) = (xYzBLp(8, 1, 1) + xYzBLp(2, 1, 1)) * 1 / 2
                xYzBLp(10, 1, 2) = (xYzBLp(8, 1, 2) + xYzBLp(2, 1, 2)) * 1 / 2
                xYzBLp(10, 1, 3) = (xYzBLp(8, 1, 3) + xYzBLp(2, 1, 3)) * 1 / 2
                xYzBLp(10, 1, 4) = (xYzBLp(8, 1, 4) + xYzBLp(2, 1, 4)) * 1 / 2

                xYzBLp(11, 1, 1) = (xYzBLp(1, 1, 1) + xYzBLp(6, 1, 1)) * 1 / 2
                xYzBLp(11, 1, 2) = (xYzBLp(1, 1, 2) + xYzBLp(6, 1, 2)) * 1 / 2
                xYzBLp(11, 1, 3) = (xYzBLp(1, 1, 3) + xYzBLp(6, 1, 3)) * 1 / 2
                xYzBLp(11, 1, 4) = (xYzBLp(1, 1, 4) + xYzBLp(6, 1, 4)) * 1 / 2

                xYzBLp(12, 1, 1) = (xYzBLp(3, 1, 1) + xYzBLp(8, 1, 1)) * 1 / 2
                xYzBLp(12, 1, 2) = (xYzBLp(3, 1, 2) + xYzBLp(8, 1, 2)) * 1 / 2
                xYzBLp(12, 1, 3) = (xYzBLp(3, 1, 3) + xYzBLp(8, 1, 3)) * 1 / 2
                xYzBLp(12, 1, 4) = (xYzBLp(3, 1, 4) + xYzBLp(8, 1, 4)) * 1 / 2

                xYzBLp(13, 1, 1) = (xYzBLp(1, 1, 1) + xYzBLp(4, 1, 1)) * 1 / 2
                xYzBLp(13, 1, 2) = (xYzBLp(1, 1, 2) + xYzBLp(4, 1, 2)) * 1 / 2
                xYzBLp(13, 1, 3) = (xYzBLp(1, 1, 3) + xYzBLp(4, 1, 3)) * 1 / 2
                xYzBLp(13, 1, 4) = (xYzBLp(1, 1, 4) + xYzBLp(4, 1, 4)) * 1 / 2

                xYzBLp(14, 1, 1) = (xYzBLp(5, 1, 1) + xYzBLp(8, 1, 1)) * 1 / 2
                xYzBLp(14, 1, 2) = (xYzBLp(5, 1, 2) + xYzBLp(8, 1, 2)) * 1 / 2
                xYzBLp(14, 1, 3) = (xYzBLp(5, 1, 3) + xYzBLp(8, 1, 3)) * 1 / 2
                xYzBLp(14, 1, 4) = (xYzBLp(5, 1, 4) + xYzBLp(8, 1, 4)) * 1 / 2
        End Select
        ' The coordinates were written to fixed slots above; this loop only grows the point count
        ' and fills attribute rows, one per added point.
        For N As Integer = 1 To AddCount
            NoBLp += 1
            For K As Integer = 0 To 5
                ' Every added point takes attributes 0 to 5 from point 1, so point 1 must already
                ' hold valid attributes.
                AttriBLp(NoBLp, K) = AttriBLp(1, K)
            Next

            ' Runs after the copy so that attribute 5 of each added point ends as 6, whatever
            ' point 1 held.
            AttriBLp(NoBLp, 5) = 6
        Next
    End Sub
    ''' <summary>
    ''' Appends a segment that runs from the first point of row k1 to the first point of row k2; k1
    ''' and k2 must be rows that already exist.
    ''' </summary>
    Public Sub AddNewLine(ByVal k1 As Integer, ByVal k2 As Integer, ByVal ccolor As Integer)
        ' The count is raised first, so the new segment lands in the next free row and existing
        ' rows are left alone.
        NoFBL += 1
        xYzFBL(NoFBL, 1, 1) = xYzFBL(k1, 1, 1)
        xYzFBL(NoFBL, 1, 2) = xYzFBL(k1, 1, 2)
        xYzFBL(NoFBL, 1, 3) = xYzFBL(k1, 1, 3)
        xYzFBL(NoFBL, 1, 4) = xYzFBL(k1, 1, 4)
        xYzFBL(NoFBL, 2, 1) = xYzFBL(k2, 1, 1)
        xYzFBL(NoFBL, 2, 2) = xYzFBL(k2, 1, 2)
        xYzFBL(NoFBL, 2, 3) = xYzFBL(k2, 1, 3)
        xYzFBL(NoFBL, 2, 4) = xYzFBL(k2, 1, 4)
        ' The caller picks the colour; attribute 2 is inherited from row k1, and attributes 4, 1
        ' and 0 are set to fixed values for every appended segment.
        AttriFBL(NoFBL, 3) = ccolor
        AttriFBL(NoFBL, 2) = AttriFBL(k1, 2)
        AttriFBL(NoFBL, 4) = 1
        AttriFBL(NoFBL, 1) = 2
        AttriFBL(NoFBL, 0) = 2
    End Sub
    ''' <summary>
    ''' Runs the override step string stored for the current SgNo, if there is one, by handing the
    ''' whole string to MakeStep.
    ''' </summary>
    Public Sub MakeAlternativeStep()
        '交代步驟優先====================================================
        If AlternativeStep(SgNo) = "" Then Exit Sub
        MakeStep(AlternativeStep(SgNo))
    End Sub
    ''' <summary>
    ''' Stores, by SgNo, a colon-separated list of step tokens that MakeAlternativeStep passes
    ''' unchanged to MakeStep; this must run before MakeAlternativeStep for any override to take
    ''' effect.
    ''' </summary>
    Public Sub MakeAlternativeStepCommand()
        ' Several indices share a string (3 and 5, 7 and 9, 13 and 15), and groups such as 125,
        ' 126, 129 and 130 differ only in their first token.
        AlternativeStep(3) = "000-Rb2"
        AlternativeStep(4) = "000-Rb21"
        AlternativeStep(5) = "000-Rb2"
        AlternativeStep(6) = "x0x-m"
        AlternativeStep(7) = "x0x-c"
        AlternativeStep(8) = "x0x-m:xqx-a"
        AlternativeStep(9) = "x0x-c"
        AlternativeStep(10) = "000-Rb2:1*"
        AlternativeStep(11) = "1*:xqx-m"
        AlternativeStep(12) = "1*:x0x-m:xqx-a"
        AlternativeStep(13) = "1*:x0x-c"
        AlternativeStep(14) = "1*:xqx-c"
        AlternativeStep(15) = "1*:x0x-c"
        AlternativeStep(48) = "qq0-Rc2:q0q-Rb2:0xx-n:0qq-Ra2"
        AlternativeStep(50) = "1*:qq0-Rc2:q00-Rb2:xx0-n:0q0-Ra2"
        AlternativeStep(59) = "qq0-Rc2:000-Ra21:xx0-n:qq0-Rc2"
        AlternativeStep(68) = "1*:00q-Rb2:x0x-c:00q-Ra21:0q0-Rc2"
        AlternativeStep(70) = "1*:110-Rc2:011-Ra2:x0x-d:101-Rb2:310-Rc21"
        AlternativeStep(85) = "1*:qq0-Rc4:wq0-4*:qw0-4*"
        AlternativeStep(86) = "1*:qqq-4*:wq0-Rc42:qw0-Rc42"
        AlternativeStep(88) = "1*:q00-Rc43:0q1-4*:qh0-Rc41"
        AlternativeStep(125) = "0q0-Ra2:qq0-Rc4:wq0-4*:qw0-4*"
        AlternativeStep(126) = "0qq-Ra2:qq0-Rc4:wq0-4*:qw0-4*"
        AlternativeStep(129) = "xqx-m:qq0-Rc4:wq0-4*:qw0-4*"
        AlternativeStep(130) = "00q-Ra21:qq0-Rc4:wq0-4*:qw0-4*"
        AlternativeStep(133) = "1*:0q0-Ra2:qq0-Rc42:wqq-4*:qwq-4*"
        AlternativeStep(134) = "1*:0qq-Ra2:qq0-Rc42:wqq-4*:qwq-4*"
        AlternativeStep(137) = "1*:xqx-m:qq0-Rc42:wqq-4*:qwq-4*"
        AlternativeStep(138) = "1*:00q-Ra21:qq0-Rc42:wqq-4*:qwq-4*"
        AlternativeStep(141) = "1*:q00-Rc41:0q3-4*:xqx-m:qh0-Rc43"
        AlternativeStep(142) = "1*:00q-Ra2:q00-Rc41:0q3-4*:xqx-c:qh0-Rc43"
        ' These indices are set to an empty string on purpose, so MakeAlternativeStep returns
        ' without calling MakeStep for them even if an earlier value was stored.
        AlternativeStep(146) = ""
        AlternativeStep(148) = ""
        AlternativeStep(155) = ""
        AlternativeStep(160) = ""
        AlternativeStep(161) = ""
        AlternativeStep(166) = ""
        AlternativeStep(167) = ""
        ' Entries from here on include the token 000-R+++, which appears in no entry above this
        ' point.
        AlternativeStep(201) = "1*:000-R+++:0qq-Ra2:qq0-Rc2:hxx-n"
        AlternativeStep(203) = "1*:000-R+++:011-Ra2:101-Rb2:xx0-d"
        AlternativeStep(222) = "1*:000-R+++:00q-R045:qq0-Rc4:xx0-n"
        AlternativeStep(224) = "000-R+++:00x-m135:qqq-4*:xx0-n"
        AlternativeStep(227) = "1*:000-R+++:00x-m135:111-4*:xx0-d"
        AlternativeStep(228) = "1*:000-R+++:113-4*:00q-R135:xx0-d:130-Rc41:310-Rc43"
    End Sub
End Module
