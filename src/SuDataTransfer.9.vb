' Builds the point list of a drawing motif picked by the string in UMotif選擇, writing the results
' into shared module state that other code reads afterwards. Each Case sets a numeric code in
' Umotif, a point count in NoPoint, and rows 1 to NoPoint of ObjectC, with x, y and z in columns
' 1, 2 and 3. Most shapes lie in the z = 0 plane around the origin, and closed outlines repeat
' their first point as their last. The triangle, square and hexagon variants get some rows from
' FindOneExtensionPoint, fed with two vertices and one of two lengths, and read the answer back
' through ex and ey.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Module SuDataTransfer
    ''' <summary>
    ''' Only rows 1 to NoPoint are written, so rows beyond the count keep values from an earlier
    ''' motif and readers must stop at NoPoint. There is no Case Else: a string that matches no Case
    ''' leaves Umotif, NoPoint and ObjectC exactly as the previous call left them.
    ''' </summary>
    Public Sub Motif()

        Dim i As Integer
        ' D and Ds are the two lengths passed to FindOneExtensionPoint; the variants that use both
        ' hand each edge D once and Ds once, always in that order.
        Dim D As Single = (1.5)
        Dim Ds As Single = (0.1)

        ' ex and ey hold the output of the most recent FindOneExtensionPoint call and are
        ' overwritten by the next one, so every call is followed at once by copying them into an
        ' ObjectC row.
        Dim ex, ey As Single
        ' Scratch coordinates. In the polygon cases the pairs (gx, aa), (gY, bb), (gz, p), (gw,
        ' q), (cc, r) and (dd, s) are the x and y of successive vertices A to F; in the two arc
        ' cases the same names are reused as plain offsets.
        Dim gx, gY, gz, gw, cc, dd As Single
        Dim aa, bb, p, q, r, s As Single

        ' Each Case compares the whole string for equality, so the order of the Cases does not
        ' change which one runs; only the first matching Case runs.
        Select Case UMotif選擇
            ' A single point at the origin; Ball and 面 build the same geometry and differ only in
            ' the code, 0 against -100.
            Case Is = "Ball"
                Umotif = 0
                NoPoint = 1
                ObjectC(1, 1) = 0 : ObjectC(1, 2) = 0 : ObjectC(1, 3) = 0

            Case Is = "面"
                Umotif = -100
                NoPoint = 1
                ObjectC(1, 1) = 0 : ObjectC(1, 2) = 0 : ObjectC(1, 3) = 0


            ' Thirteen points on a ring: the loop visits 0, 30, ..., 360, and each angle is scaled
            ' by Deg2pi before Cos and Sin. The 0 and 360 rows get the same angle up to rounding,
            ' which closes the ring.
            Case Is = "圓圈"
                Umotif = 1
                NoPoint = 0

                ' NoPoint starts at 0 and grows by one before each write, so row k holds angle (k
                ' - 1) * 30; for example i = 90 lands in row 4, and the final count is 13.
                For i = 0 To 360 Step 30
                    NoPoint += 1
                    ObjectC(NoPoint, 1) = Cos(i * Deg2pi)
                    ObjectC(NoPoint, 2) = Sin(i * Deg2pi)
                    ObjectC(NoPoint, 3) = 0
                Next
            ' Same thirteen-point ring as 圓圈; only the code 50 in Umotif tells the two apart.
            Case Is = "逆射中心"
                Umotif = 50
                NoPoint = 0

                For i = 0 To 360 Step 30
                    NoPoint += 1
                    ObjectC(NoPoint, 1) = Cos(i * Deg2pi)
                    ObjectC(NoPoint, 2) = Sin(i * Deg2pi)
                    ObjectC(NoPoint, 3) = 0
                Next
            ' Two points, (1, 0, 0) then the origin, giving a unit segment along x.
            Case Is = "直線"
                Umotif = 2
                NoPoint = 2
                ObjectC(1, 1) = 1 : ObjectC(1, 2) = 0 : ObjectC(1, 3) = 0
                ObjectC(2, 1) = 0 : ObjectC(2, 2) = 0 : ObjectC(2, 3) = 0

            ' Two points at x = 2 and x = -2, a segment of length 4 along x centred on the origin.
            Case Is = "鏡線"
                Umotif = 3
                NoPoint = 2
                ObjectC(1, 1) = 2 : ObjectC(1, 2) = 0 : ObjectC(1, 3) = 0
                ObjectC(2, 1) = -2 : ObjectC(2, 2) = 0 : ObjectC(2, 3) = 0

            ' Twenty-point variant of 二圓弧 with the code 41. It runs from the tip (0.3, 1.3) down
            ' the left arc through (-0.3, 0) to (0, -1), out to the tip (-0.3, -1.3), back up the
            ' right arc through (0.3, 0), and ends at (0.3, 1.3) again.
            Case Is = "二圓弧1"
                gx = 0.05#
                gY = 0.2#
                gz = 0.25#
                aa = 0.7#
                bb = 0.4#
                p = 0.2#
                Umotif = 41
                NoPoint = 20
                ' Row 2 at x = -0.04 and row 19 at x = 0.04 sit either side of (0, 1), so the top
                ' of the outline stays slightly open where the tips leave it.
                ObjectC(1, 1) = (0.3) : ObjectC(1, 2) = (1.3) : ObjectC(1, 3) = 0
                ObjectC(2, 1) = -0.04# : ObjectC(2, 2) = 1 : ObjectC(2, 3) = 0
                ObjectC(3, 1) = -gx : ObjectC(3, 2) = aa : ObjectC(3, 3) = 0
                ObjectC(4, 1) = -gY : ObjectC(4, 2) = bb : ObjectC(4, 3) = 0
                ObjectC(5, 1) = -gz : ObjectC(5, 2) = p : ObjectC(5, 3) = 0
                ObjectC(6, 1) = -0.3# : ObjectC(6, 2) = 0 : ObjectC(6, 3) = 0
                ObjectC(7, 1) = -gz : ObjectC(7, 2) = -p : ObjectC(7, 3) = 0
                ObjectC(8, 1) = -gY : ObjectC(8, 2) = -bb : ObjectC(8, 3) = 0
                ObjectC(9, 1) = -gx : ObjectC(9, 2) = -aa : ObjectC(9, 3) = 0
                ObjectC(10, 1) = 0 : ObjectC(10, 2) = -1 : ObjectC(10, 3) = 0
                ' The lower tip (-0.3, -1.3) comes between the end of the left arc in row 10 and
                ' the start of the right arc in row 12.
                ObjectC(11, 1) = -0.3# : ObjectC(11, 2) = -1.3 : ObjectC(11, 3) = 0
                ObjectC(12, 1) = gx : ObjectC(12, 2) = -aa : ObjectC(12, 3) = 0
                ObjectC(13, 1) = gY : ObjectC(13, 2) = -bb : ObjectC(13, 3) = 0
                ObjectC(14, 1) = gz : ObjectC(14, 2) = -p : ObjectC(14, 3) = 0
                ObjectC(15, 1) = 0.3# : ObjectC(15, 2) = 0 : ObjectC(15, 3) = 0
                ObjectC(16, 1) = gz : ObjectC(16, 2) = p : ObjectC(16, 3) = 0
                ObjectC(17, 1) = gY : ObjectC(17, 2) = bb : ObjectC(17, 3) = 0
                ObjectC(18, 1) = gx : ObjectC(18, 2) = aa : ObjectC(18, 3) = 0
                ObjectC(19, 1) = 0.04# : ObjectC(19, 2) = 1 : ObjectC(19, 3) = 0
                ObjectC(20, 1) = (0.3) : ObjectC(20, 2) = (1.3) : ObjectC(20, 3) = 0

            ' Seventeen points forming two mirrored arcs that meet at (0, 1) and (0, -1). With gx
            ' = 0.05, gY = 0.2, gz = 0.25 and the heights 0.7, 0.4, 0.2, the left arc bulges out
            ' to (-0.3, 0) and the right arc out to (0.3, 0).
            Case Is = "二圓弧"
                gx = 0.05#
                gY = 0.2#
                gz = 0.25#
                aa = 0.7#
                bb = 0.4#
                p = 0.2#
                Umotif = 4
                NoPoint = 17
                ' Rows 1 to 9 go down the left arc with negative x; rows 9 to 17 come back up the
                ' right arc with the same heights and positive x.
                ObjectC(1, 1) = 0 : ObjectC(1, 2) = 1 : ObjectC(1, 3) = 0
                ObjectC(2, 1) = -gx : ObjectC(2, 2) = aa : ObjectC(2, 3) = 0
                ObjectC(3, 1) = -gY : ObjectC(3, 2) = bb : ObjectC(3, 3) = 0
                ObjectC(4, 1) = -gz : ObjectC(4, 2) = p : ObjectC(4, 3) = 0
                ObjectC(5, 1) = -0.3# : ObjectC(5, 2) = 0 : ObjectC(5, 3) = 0
                ObjectC(6, 1) = -gz : ObjectC(6, 2) = -p : ObjectC(6, 3) = 0
                ObjectC(7, 1) = -gY : ObjectC(7, 2) = -bb : ObjectC(7, 3) = 0
                ObjectC(8, 1) = -gx : ObjectC(8, 2) = -aa : ObjectC(8, 3) = 0
                ObjectC(9, 1) = 0 : ObjectC(9, 2) = -1 : ObjectC(9, 3) = 0
                ObjectC(10, 1) = gx : ObjectC(10, 2) = -aa : ObjectC(10, 3) = 0
                ObjectC(11, 1) = gY : ObjectC(11, 2) = -bb : ObjectC(11, 3) = 0
                ObjectC(12, 1) = gz : ObjectC(12, 2) = -p : ObjectC(12, 3) = 0
                ObjectC(13, 1) = 0.3# : ObjectC(13, 2) = 0 : ObjectC(13, 3) = 0
                ObjectC(14, 1) = gz : ObjectC(14, 2) = p : ObjectC(14, 3) = 0
                ObjectC(15, 1) = gY : ObjectC(15, 2) = bb : ObjectC(15, 3) = 0
                ObjectC(16, 1) = gx : ObjectC(16, 2) = aa : ObjectC(16, 3) = 0
                ' Row 17 repeats row 1, closing the outline at (0, 1).
                ObjectC(17, 1) = 0 : ObjectC(17, 2) = 1 : ObjectC(17, 3) = 0

            ' Triangle with vertices A (0, 1), B (0.866, -0.5) and C (-0.866, -0.5), about one
            ' unit from the origin, since 0.866² + 0.5² ≈ 1. Each edge is passed as (end vertex,
            ' start vertex): B-A, then C-B, then A-C. Each edge gives one row with D and one with
            ' Ds, which yields rows 1 to 6.
            Case Is = "三角形2"
                Umotif = 5
                NoPoint = 7
                gx = 0 : aa = 1
                gY = 0.866 : bb = -0.5
                gz = -0.866 : p = -0.5
                ' Argument order is the first vertex's x and y, the second vertex's x and y, the
                ' length, then the two outputs.
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(1, 1) = ex : ObjectC(1, 2) = ey : ObjectC(1, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, Ds, ex, ey)
                ObjectC(2, 1) = ex : ObjectC(2, 2) = ey : ObjectC(2, 3) = (0)
                FindOneExtensionPoint(gz, p, gY, bb, D, ex, ey)
                ObjectC(3, 1) = ex : ObjectC(3, 2) = ey : ObjectC(3, 3) = (0)
                FindOneExtensionPoint(gz, p, gY, bb, Ds, ex, ey)
                ObjectC(4, 1) = ex : ObjectC(4, 2) = ey : ObjectC(4, 3) = (0)
                FindOneExtensionPoint(gx, aa, gz, p, D, ex, ey)
                ObjectC(5, 1) = ex : ObjectC(5, 2) = ey : ObjectC(5, 3) = (0)
                FindOneExtensionPoint(gx, aa, gz, p, Ds, ex, ey)
                ObjectC(6, 1) = ex : ObjectC(6, 2) = ey : ObjectC(6, 3) = (0)
                ' Row 7 repeats the call that made row 1 with the same arguments, so the outline
                ' ends where it began.
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(7, 1) = ex : ObjectC(7, 2) = ey : ObjectC(7, 3) = (0)

            ' Same steps as 三角形2, but B and C swap x signs, so B is (-0.866, -0.5) and C is
            ' (0.866, -0.5). The vertices are therefore visited in the opposite turning direction.
            Case Is = "三角形1"
                Umotif = 5
                NoPoint = 7
                gx = 0 : aa = 1
                gY = -0.866 : bb = -0.5
                gz = 0.866 : p = -0.5
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(1, 1) = ex : ObjectC(1, 2) = ey : ObjectC(1, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, Ds, ex, ey)
                ObjectC(2, 1) = ex : ObjectC(2, 2) = ey : ObjectC(2, 3) = (0)
                FindOneExtensionPoint(gz, p, gY, bb, D, ex, ey)
                ObjectC(3, 1) = ex : ObjectC(3, 2) = ey : ObjectC(3, 3) = (0)
                FindOneExtensionPoint(gz, p, gY, bb, Ds, ex, ey)
                ObjectC(4, 1) = ex : ObjectC(4, 2) = ey : ObjectC(4, 3) = (0)
                FindOneExtensionPoint(gx, aa, gz, p, D, ex, ey)
                ObjectC(5, 1) = ex : ObjectC(5, 2) = ey : ObjectC(5, 3) = (0)
                FindOneExtensionPoint(gx, aa, gz, p, Ds, ex, ey)
                ObjectC(6, 1) = ex : ObjectC(6, 2) = ey : ObjectC(6, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(7, 1) = ex : ObjectC(7, 2) = ey : ObjectC(7, 3) = (0)

            ' Plain triangle on the same three vertices, with row 4 repeating row 1 to close it.
            Case Is = "三角形"
                Umotif = 5
                NoPoint = 4
                ObjectC(1, 1) = 0 : ObjectC(1, 2) = 1 : ObjectC(1, 3) = 0
                ObjectC(2, 1) = 0.866 : ObjectC(2, 2) = -0.5 : ObjectC(2, 3) = 0
                ObjectC(3, 1) = -0.866 : ObjectC(3, 2) = -0.5 : ObjectC(3, 3) = 0
                ObjectC(4, 1) = 0 : ObjectC(4, 2) = 1 : ObjectC(4, 3) = 0

            ' Square with corners A (0.707, 0.707), B (0.707, -0.707), C (-0.707, -0.707) and D
            ' (-0.707, 0.707). Seven rows mix computed points with bare corners: B-A with D,
            ' corner B, C-B with Ds, D-C with D, corner D, A-D with Ds, then B-A with D again.
            Case Is = "四角形2"
                Umotif = 6
                NoPoint = 7
                gx = 0.707 : aa = 0.707
                gY = 0.707 : bb = -0.707
                gz = -0.707 : p = -0.707
                gw = -0.707 : q = 0.707
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(1, 1) = ex : ObjectC(1, 2) = ey : ObjectC(1, 3) = (0)
                ' Corners B and D are copied as they stand instead of being passed through
                ' FindOneExtensionPoint.
                ObjectC(2, 1) = gY : ObjectC(2, 2) = bb : ObjectC(2, 3) = 0
                FindOneExtensionPoint(gz, p, gY, bb, Ds, ex, ey)
                ObjectC(3, 1) = ex : ObjectC(3, 2) = ey : ObjectC(3, 3) = (0)
                FindOneExtensionPoint(gw, q, gz, p, D, ex, ey)
                ObjectC(4, 1) = ex : ObjectC(4, 2) = ey : ObjectC(4, 3) = (0)
                ObjectC(5, 1) = gw : ObjectC(5, 2) = q : ObjectC(5, 3) = 0
                FindOneExtensionPoint(gx, aa, gw, q, Ds, ex, ey)
                ObjectC(6, 1) = ex : ObjectC(6, 2) = ey : ObjectC(6, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(7, 1) = ex : ObjectC(7, 2) = ey : ObjectC(7, 3) = (0)

            ' Same corners as 四角形2, but every edge B-A, C-B, D-C and A-D gives one row with D and
            ' one with Ds. That is eight rows, plus row 9 repeating row 1.
            Case Is = "四角形3"
                Umotif = 6
                NoPoint = 9
                gx = 0.707 : aa = 0.707
                gY = 0.707 : bb = -0.707
                gz = -0.707 : p = -0.707
                gw = -0.707 : q = 0.707
                ' Each pair of calls shares the same two corners and differs only in the length, D
                ' before Ds.
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(1, 1) = ex : ObjectC(1, 2) = ey : ObjectC(1, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, Ds, ex, ey)
                ObjectC(2, 1) = ex : ObjectC(2, 2) = ey : ObjectC(2, 3) = (0)
                FindOneExtensionPoint(gz, p, gY, bb, D, ex, ey)
                ObjectC(3, 1) = ex : ObjectC(3, 2) = ey : ObjectC(3, 3) = (0)
                FindOneExtensionPoint(gz, p, gY, bb, Ds, ex, ey)
                ObjectC(4, 1) = ex : ObjectC(4, 2) = ey : ObjectC(4, 3) = (0)
                FindOneExtensionPoint(gw, q, gz, p, D, ex, ey)
                ObjectC(5, 1) = ex : ObjectC(5, 2) = ey : ObjectC(5, 3) = (0)
                FindOneExtensionPoint(gw, q, gz, p, Ds, ex, ey)
                ObjectC(6, 1) = ex : ObjectC(6, 2) = ey : ObjectC(6, 3) = (0)
                FindOneExtensionPoint(gx, aa, gw, q, D, ex, ey)
                ObjectC(7, 1) = ex : ObjectC(7, 2) = ey : ObjectC(7, 3) = (0)
                FindOneExtensionPoint(gx, aa, gw, q, Ds, ex, ey)
                ObjectC(8, 1) = ex : ObjectC(8, 2) = ey : ObjectC(8, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(9, 1) = ex : ObjectC(9, 2) = ey : ObjectC(9, 3) = (0)

            ' Same steps as 四角形3, but B and D trade places: B is (-0.707, 0.707) and D is (0.707,
            ' -0.707). The corners are therefore walked in the opposite turning direction.
            Case Is = "四角形1"
                Umotif = 6
                NoPoint = 9
                gx = 0.707 : aa = 0.707
                gY = -0.707 : bb = 0.707
                gz = -0.707 : p = -0.707
                gw = 0.707 : q = -0.707
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(1, 1) = ex : ObjectC(1, 2) = ey : ObjectC(1, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, Ds, ex, ey)
                ObjectC(2, 1) = ex : ObjectC(2, 2) = ey : ObjectC(2, 3) = (0)
                FindOneExtensionPoint(gz, p, gY, bb, D, ex, ey)
                ObjectC(3, 1) = ex : ObjectC(3, 2) = ey : ObjectC(3, 3) = (0)
                FindOneExtensionPoint(gz, p, gY, bb, Ds, ex, ey)
                ObjectC(4, 1) = ex : ObjectC(4, 2) = ey : ObjectC(4, 3) = (0)
                FindOneExtensionPoint(gw, q, gz, p, D, ex, ey)
                ObjectC(5, 1) = ex : ObjectC(5, 2) = ey : ObjectC(5, 3) = (0)
                FindOneExtensionPoint(gw, q, gz, p, Ds, ex, ey)
                ObjectC(6, 1) = ex : ObjectC(6, 2) = ey : ObjectC(6, 3) = (0)
                FindOneExtensionPoint(gx, aa, gw, q, D, ex, ey)
                ObjectC(7, 1) = ex : ObjectC(7, 2) = ey : ObjectC(7, 3) = (0)
                FindOneExtensionPoint(gx, aa, gw, q, Ds, ex, ey)
                ObjectC(8, 1) = ex : ObjectC(8, 2) = ey : ObjectC(8, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(9, 1) = ex : ObjectC(9, 2) = ey : ObjectC(9, 3) = (0)

            ' Plain square on corners about one unit from the origin, since 0.707² + 0.707² ≈ 1.
            ' Row 5 repeats row 1.
            Case Is = "四角形"
                Umotif = 6
                NoPoint = 5
                ObjectC(1, 1) = 0.707 : ObjectC(1, 2) = 0.707 : ObjectC(1, 3) = 0
                ObjectC(2, 1) = -0.707 : ObjectC(2, 2) = 0.707 : ObjectC(2, 3) = 0
                ObjectC(3, 1) = -0.707 : ObjectC(3, 2) = -0.707 : ObjectC(3, 3) = 0
                ObjectC(4, 1) = 0.707 : ObjectC(4, 2) = -0.707 : ObjectC(4, 3) = 0
                ObjectC(5, 1) = 0.707 : ObjectC(5, 2) = 0.707 : ObjectC(5, 3) = 0

            ' Hexagon with A (1, 0), B (0.5, -0.866), C (-0.5, -0.866), D (-1, 0), E (-0.5, 0.866)
            ' and F (0.5, 0.866). The nine rows are B-A with D, corners B and C, D-C with Ds, E-D
            ' with D, corners E and F, A-F with Ds, then row 1 again.
            Case Is = "六角形3"
                Umotif = 7
                NoPoint = 9
                gx = 1 : aa = 0
                gY = 0.5 : bb = -0.866
                gz = -0.5 : p = -0.866
                gw = -1 : q = 0
                cc = -0.5 : r = 0.866
                dd = 0.5 : s = 0.866
                ' The edges C-B and F-E get no computed point here; their end corners are copied
                ' directly.
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(1, 1) = ex : ObjectC(1, 2) = ey : ObjectC(1, 3) = (0)
                ObjectC(2, 1) = gY : ObjectC(2, 2) = bb : ObjectC(2, 3) = 0
                ObjectC(3, 1) = gz : ObjectC(3, 2) = p : ObjectC(3, 3) = 0
                FindOneExtensionPoint(gw, q, gz, p, Ds, ex, ey)
                ObjectC(4, 1) = ex : ObjectC(4, 2) = ey : ObjectC(4, 3) = (0)
                FindOneExtensionPoint(cc, r, gw, q, D, ex, ey)
                ObjectC(5, 1) = ex : ObjectC(5, 2) = ey : ObjectC(5, 3) = (0)
                ObjectC(6, 1) = cc : ObjectC(6, 2) = r : ObjectC(6, 3) = 0
                ObjectC(7, 1) = dd : ObjectC(7, 2) = s : ObjectC(7, 3) = 0
                FindOneExtensionPoint(gx, aa, dd, s, Ds, ex, ey)
                ObjectC(8, 1) = ex : ObjectC(8, 2) = ey : ObjectC(8, 3) = (0)
                ' Repeats the row 1 call, closing the outline.
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(9, 1) = ex : ObjectC(9, 2) = ey : ObjectC(9, 3) = (0)

            ' Same hexagon as 六角形3 in ten rows: B-A with D, corner B, C-B with Ds, D-C with D,
            ' corner D, E-D with Ds, F-E with D, corner F, A-F with Ds, and the closing repeat of
            ' row 1.
            Case Is = "六角形4"
                Umotif = 7
                NoPoint = 10
                gx = 1 : aa = 0
                gY = 0.5 : bb = -0.866
                gz = -0.5 : p = -0.866
                gw = -1 : q = 0
                cc = -0.5 : r = 0.866
                dd = 0.5 : s = 0.866
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(1, 1) = ex : ObjectC(1, 2) = ey : ObjectC(1, 3) = (0)
                ObjectC(2, 1) = gY : ObjectC(2, 2) = bb : ObjectC(2, 3) = 0
                FindOneExtensionPoint(gz, p, gY, bb, Ds, ex, ey)
                ObjectC(3, 1) = ex : ObjectC(3, 2) = ey : ObjectC(3, 3) = (0)
                FindOneExtensionPoint(gw, q, gz, p, D, ex, ey)
                ObjectC(4, 1) = ex : ObjectC(4, 2) = ey : ObjectC(4, 3) = (0)
                ObjectC(5, 1) = gw : ObjectC(5, 2) = q : ObjectC(5, 3) = 0
                FindOneExtensionPoint(cc, r, gw, q, Ds, ex, ey)
                ObjectC(6, 1) = ex : ObjectC(6, 2) = ey : ObjectC(6, 3) = (0)
                FindOneExtensionPoint(dd, s, cc, r, D, ex, ey)
                ObjectC(7, 1) = ex : ObjectC(7, 2) = ey : ObjectC(7, 3) = (0)
                ObjectC(8, 1) = dd : ObjectC(8, 2) = s : ObjectC(8, 3) = 0
                FindOneExtensionPoint(gx, aa, dd, s, Ds, ex, ey)
                ObjectC(9, 1) = ex : ObjectC(9, 2) = ey : ObjectC(9, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(10, 1) = ex : ObjectC(10, 2) = ey : ObjectC(10, 3) = (0)

            ' Same steps as 六角形4 with the y signs of B, C, E and F flipped, so the vertices are
            ' walked in the opposite turning direction.
            Case Is = "六角形2"
                Umotif = 7
                NoPoint = 10
                gx = 1 : aa = 0
                gY = 0.5 : bb = 0.866
                gz = -0.5 : p = 0.866
                gw = -1 : q = 0
                cc = -0.5 : r = -0.866
                dd = 0.5 : s = -0.866
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(1, 1) = ex : ObjectC(1, 2) = ey : ObjectC(1, 3) = (0)
                ObjectC(2, 1) = gY : ObjectC(2, 2) = bb : ObjectC(2, 3) = 0
                FindOneExtensionPoint(gz, p, gY, bb, Ds, ex, ey)
                ObjectC(3, 1) = ex : ObjectC(3, 2) = ey : ObjectC(3, 3) = (0)
                FindOneExtensionPoint(gw, q, gz, p, D, ex, ey)
                ObjectC(4, 1) = ex : ObjectC(4, 2) = ey : ObjectC(4, 3) = (0)
                ObjectC(5, 1) = gw : ObjectC(5, 2) = q : ObjectC(5, 3) = 0
                FindOneExtensionPoint(cc, r, gw, q, Ds, ex, ey)
                ObjectC(6, 1) = ex : ObjectC(6, 2) = ey : ObjectC(6, 3) = (0)
                FindOneExtensionPoint(dd, s, cc, r, D, ex, ey)
                ObjectC(7, 1) = ex : ObjectC(7, 2) = ey : ObjectC(7, 3) = (0)
                ObjectC(8, 1) = dd : ObjectC(8, 2) = s : ObjectC(8, 3) = 0
                FindOneExtensionPoint(gx, aa, dd, s, Ds, ex, ey)
                ObjectC(9, 1) = ex : ObjectC(9, 2) = ey : ObjectC(9, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(10, 1) = ex : ObjectC(10, 2) = ey : ObjectC(10, 3) = (0)

            ' Same hexagon as 六角形3, but all six edges B-A, C-B, D-C, E-D, F-E and A-F each give a
            ' D row and a Ds row. That is twelve rows, plus row 13 repeating row 1.
            Case Is = "六角形5"
                Umotif = 7
                NoPoint = 13
                gx = 1 : aa = 0
                gY = 0.5 : bb = -0.866
                gz = -0.5 : p = -0.866
                gw = -1 : q = 0
                cc = -0.5 : r = 0.866
                dd = 0.5 : s = 0.866
                ' Pairs of calls share their vertices and differ only in the length, D first.
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(1, 1) = ex : ObjectC(1, 2) = ey : ObjectC(1, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, Ds, ex, ey)
                ObjectC(2, 1) = ex : ObjectC(2, 2) = ey : ObjectC(2, 3) = (0)
                FindOneExtensionPoint(gz, p, gY, bb, D, ex, ey)
                ObjectC(3, 1) = ex : ObjectC(3, 2) = ey : ObjectC(3, 3) = (0)
                FindOneExtensionPoint(gz, p, gY, bb, Ds, ex, ey)
                ObjectC(4, 1) = ex : ObjectC(4, 2) = ey : ObjectC(4, 3) = (0)
                FindOneExtensionPoint(gw, q, gz, p, D, ex, ey)
                ObjectC(5, 1) = ex : ObjectC(5, 2) = ey : ObjectC(5, 3) = (0)
                FindOneExtensionPoint(gw, q, gz, p, Ds, ex, ey)
                ObjectC(6, 1) = ex : ObjectC(6, 2) = ey : ObjectC(6, 3) = (0)
                FindOneExtensionPoint(cc, r, gw, q, D, ex, ey)
                ObjectC(7, 1) = ex : ObjectC(7, 2) = ey : ObjectC(7, 3) = (0)
                FindOneExtensionPoint(cc, r, gw, q, Ds, ex, ey)
                ObjectC(8, 1) = ex : ObjectC(8, 2) = ey : ObjectC(8, 3) = (0)
                FindOneExtensionPoint(dd, s, cc, r, D, ex, ey)
                ObjectC(9, 1) = ex : ObjectC(9, 2) = ey : ObjectC(9, 3) = (0)
                FindOneExtensionPoint(dd, s, cc, r, Ds, ex, ey)
                ObjectC(10, 1) = ex : ObjectC(10, 2) = ey : ObjectC(10, 3) = (0)
                FindOneExtensionPoint(gx, aa, dd, s, D, ex, ey)
                ObjectC(11, 1) = ex : ObjectC(11, 2) = ey : ObjectC(11, 3) = (0)
                FindOneExtensionPoint(gx, aa, dd, s, Ds, ex, ey)
                ObjectC(12, 1) = ex : ObjectC(12, 2) = ey : ObjectC(12, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(13, 1) = ex : ObjectC(13, 2) = ey : ObjectC(13, 3) = (0)

            ' Same steps as 六角形5 with the y signs of B, C, E and F flipped, so the traversal runs
            ' the other way round.
            Case Is = "六角形1"
                Umotif = 7
                NoPoint = 13
                gx = 1 : aa = 0
                gY = 0.5 : bb = 0.866
                gz = -0.5 : p = 0.866
                gw = -1 : q = 0
                cc = -0.5 : r = -0.866
                dd = 0.5 : s = -0.866
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(1, 1) = ex : ObjectC(1, 2) = ey : ObjectC(1, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, Ds, ex, ey)
                ObjectC(2, 1) = ex : ObjectC(2, 2) = ey : ObjectC(2, 3) = (0)
                FindOneExtensionPoint(gz, p, gY, bb, D, ex, ey)
                ObjectC(3, 1) = ex : ObjectC(3, 2) = ey : ObjectC(3, 3) = (0)
                FindOneExtensionPoint(gz, p, gY, bb, Ds, ex, ey)
                ObjectC(4, 1) = ex : ObjectC(4, 2) = ey : ObjectC(4, 3) = (0)
                FindOneExtensionPoint(gw, q, gz, p, D, ex, ey)
                ObjectC(5, 1) = ex : ObjectC(5, 2) = ey : ObjectC(5, 3) = (0)
                FindOneExtensionPoint(gw, q, gz, p, Ds, ex, ey)
                ObjectC(6, 1) = ex : ObjectC(6, 2) = ey : ObjectC(6, 3) = (0)
                FindOneExtensionPoint(cc, r, gw, q, D, ex, ey)
                ObjectC(7, 1) = ex : ObjectC(7, 2) = ey : ObjectC(7, 3) = (0)
                FindOneExtensionPoint(cc, r, gw, q, Ds, ex, ey)
                ObjectC(8, 1) = ex : ObjectC(8, 2) = ey : ObjectC(8, 3) = (0)
                FindOneExtensionPoint(dd, s, cc, r, D, ex, ey)
                ObjectC(9, 1) = ex : ObjectC(9, 2) = ey : ObjectC(9, 3) = (0)
                FindOneExtensionPoint(dd, s, cc, r, Ds, ex, ey)
                ObjectC(10, 1) = ex : ObjectC(10, 2) = ey : ObjectC(10, 3) = (0)
                FindOneExtensionPoint(gx, aa, dd, s, D, ex, ey)
                ObjectC(11, 1) = ex : ObjectC(11, 2) = ey : ObjectC(11, 3) = (0)
                FindOneExtensionPoint(gx, aa, dd, s, Ds, ex, ey)
                ObjectC(12, 1) = ex : ObjectC(12, 2) = ey : ObjectC(12, 3) = (0)
                FindOneExtensionPoint(gY, bb, gx, aa, D, ex, ey)
                ObjectC(13, 1) = ex : ObjectC(13, 2) = ey : ObjectC(13, 3) = (0)


            ' Plain hexagon starting at (1, 0) and turning through positive y; row 7 repeats row
            ' 1.
            Case Is = "六角形"
                Umotif = 7
                NoPoint = 7
                ObjectC(1, 1) = 1 : ObjectC(1, 2) = 0 : ObjectC(1, 3) = 0
                ObjectC(2, 1) = 0.5 : ObjectC(2, 2) = 0.866 : ObjectC(2, 3) = 0
                ObjectC(3, 1) = -0.5 : ObjectC(3, 2) = 0.866 : ObjectC(3, 3) = 0
                ObjectC(4, 1) = -1 : ObjectC(4, 2) = 0 : ObjectC(4, 3) = 0
                ObjectC(5, 1) = -0.5 : ObjectC(5, 2) = -0.866 : ObjectC(5, 3) = 0
                ObjectC(6, 1) = 0.5 : ObjectC(6, 2) = -0.866 : ObjectC(6, 3) = 0
                ObjectC(7, 1) = 1 : ObjectC(7, 2) = 0 : ObjectC(7, 3) = 0

            ' Four-point flag on the xy plane. Row 1 is the origin, row 2 is the pole end at (1,
            ' 0), row 3 is the tip 0.2 off the pole at its midpoint on the negative-y side, and
            ' row 4 is the pole midpoint (0.5, 0).
            Case Is = "RFlagXY-x"
                Umotif = 8
                NoPoint = 4
                ObjectC(1, 1) = 0 : ObjectC(1, 2) = 0 : ObjectC(1, 3) = 0
                ObjectC(2, 1) = 1 : ObjectC(2, 2) = 0 : ObjectC(2, 3) = 0
                ObjectC(3, 1) = 0.5 : ObjectC(3, 2) = -0.2 : ObjectC(3, 3) = 0
                ObjectC(4, 1) = 0.5 : ObjectC(4, 2) = 0 : ObjectC(4, 3) = 0
            ' Same layout with the pole along y and the tip 0.2 toward positive x.
            Case Is = "RFlagXY-y"
                Umotif = 9
                NoPoint = 4
                ObjectC(1, 1) = 0 : ObjectC(1, 2) = 0 : ObjectC(1, 3) = 0
                ObjectC(2, 1) = 0 : ObjectC(2, 2) = 1 : ObjectC(2, 3) = 0
                ObjectC(3, 1) = 0.2 : ObjectC(3, 2) = 0.5 : ObjectC(3, 3) = 0
                ObjectC(4, 1) = 0 : ObjectC(4, 2) = 0.5 : ObjectC(4, 3) = 0


            ' Mirror of RFlagXY-x: the tip sits at y = +0.2 instead of -0.2.
            Case Is = "LFlagXY-x"
                Umotif = 10
                NoPoint = 4
                ObjectC(1, 1) = 0 : ObjectC(1, 2) = 0 : ObjectC(1, 3) = 0
                ObjectC(2, 1) = 1 : ObjectC(2, 2) = 0 : ObjectC(2, 3) = 0
                ObjectC(3, 1) = 0.5 : ObjectC(3, 2) = 0.2 : ObjectC(3, 3) = 0
                ObjectC(4, 1) = 0.5 : ObjectC(4, 2) = 0 : ObjectC(4, 3) = 0
            ' Mirror of RFlagXY-y: the tip sits at x = -0.2 instead of +0.2.
            Case Is = "LFlagXY-y"
                Umotif = 11
                NoPoint = 4
                ObjectC(1, 1) = 0 : ObjectC(1, 2) = 0 : ObjectC(1, 3) = 0
                ObjectC(2, 1) = 0 : ObjectC(2, 2) = 1 : ObjectC(2, 3) = 0
                ObjectC(3, 1) = -0.2 : ObjectC(3, 2) = 0.5 : ObjectC(3, 3) = 0
                ObjectC(4, 1) = 0 : ObjectC(4, 2) = 0.5 : ObjectC(4, 3) = 0

            ' Pole along y like LFlagXY-y, but the tip is offset 0.2 in z, so it leaves the z = 0
            ' plane.
            Case Is = "LFlagYZ-y"
                Umotif = 12
                NoPoint = 4
                ObjectC(1, 1) = 0 : ObjectC(1, 2) = 0 : ObjectC(1, 3) = 0
                ObjectC(2, 1) = 0 : ObjectC(2, 2) = 1 : ObjectC(2, 3) = 0
                ObjectC(3, 1) = 0 : ObjectC(3, 2) = 0.5 : ObjectC(3, 3) = 0.2
                ObjectC(4, 1) = 0 : ObjectC(4, 2) = 0.5 : ObjectC(4, 3) = 0


            ' Pole from the origin to (0, 0, 1) along z, with the tip 0.2 toward positive x at z =
            ' 0.5, and the pole midpoint (0, 0, 0.5) in row 4.
            Case Is = "LFlagZX-x"
                Umotif = 13
                NoPoint = 4
                ObjectC(1, 1) = 0 : ObjectC(1, 2) = 0 : ObjectC(1, 3) = 0
                ObjectC(2, 1) = 0 : ObjectC(2, 2) = 0 : ObjectC(2, 3) = 1
                ObjectC(3, 1) = 0.2 : ObjectC(3, 2) = 0 : ObjectC(3, 3) = 0.5
                ObjectC(4, 1) = 0 : ObjectC(4, 2) = 0 : ObjectC(4, 3) = 0.5

        End Select
    End Sub
End Module
