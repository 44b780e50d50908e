' Fills the shared ObjectC point table with the outline of the motif named by UMotif選擇, together
' with a drawing scale. OperationSymmetryData first picks Uscale and two ratios, R1 and R2, from
' the second character of the name. It then matches the whole name and writes a code to Umotif, a
' point count to NoPoint, and x, y, z rows into ObjectC from row 1 on, with z set to 0 in every
' row. The plain polygon motifs use unit-circle vertices. Their variants insert points that
' FindOneExtensionPoint derives from consecutive vertex pairs and R1 or R2. Callers read the
' result from Uscale, Umotif, NoPoint and ObjectC, since nothing else is returned.
Partial Module SuDataTransfer

    ''' <summary>
    ''' Uscale is ByRef and is always overwritten, so its incoming value is ignored. For a name
    ''' matched by none of the cases below, only Uscale changes; Umotif, NoPoint and ObjectC keep
    ''' whatever an earlier call left in them.
    ''' </summary>
    Public Sub OperationSymmetryData(ByRef Uscale As Single)
        Dim I As Integer
        ' R1 and R2 are read only by the cases that call FindOneExtensionPoint. These defaults
        ' stay in force unless the second character of the name is 3 or 4, which lowers them to
        ' 1.5 and 0.2.
        Dim R1 As Single = 2.0, R2 As Single = 0.3
        ' XX1..XX6 with YY1..YY4, ZZ5 and YY6 hold the polygon vertices of the current case, with
        ' ZZ5 as the y of the fifth vertex. X_mD and Y_mD are read back after every
        ' FindOneExtensionPoint call.
        Dim X0, Y0, XX1, YY1, XX2, YY2, XX3, YY3, XX4, YY4, XX5, ZZ5, XX6, YY6, X_mD, Y_mD As Single

        ' Base scale for every call. The Select below either multiplies it or replaces it.
        Uscale = 0.17
        ' Mid is 1-based, so this looks at the second character only. "N62" gives "6", and "N21",
        ' "N2" and "N2*" all give "2". "Ball" gives "a", which matches nothing here, so it keeps
        ' Uscale 0.17, R1 2.0 and R2 0.3.
        Select Case Mid(UMotif選擇, 2, 1)
            Case "2"
                R1 = 2.0
                R2 = 0.3
                ' 0.17 * 1.8 = 0.306 for every name whose second character is 2.
                Uscale = Uscale * 1.8
            Case "3"
                R1 = 1.5
                R2 = 0.2
                ' The scale is set outright rather than scaled, so the 3-fold and 4-fold names
                ' both end at 0.19.
                Uscale = 0.19
            Case "4"
                R1 = 1.5
                R2 = 0.2
                Uscale = 0.19
            Case "6"
                R1 = 2.0
                R2 = 0.3
                ' 0.17 * 1.9 / 2.0 = 0.1615 for the 6-fold names.
                Uscale = Uscale * 1.9 / 2.0
        End Select
        ' Every coordinate variable is zeroed up front. A case that passes a vertex it never set
        ' therefore hands 0 to FindOneExtensionPoint rather than a value from elsewhere.
        XX1 = 0.0
        XX2 = 0.0
        XX3 = 0.0
        XX4 = 0.0
        XX5 = 0.0
        XX6 = 0.0
        X_mD = 0.0
        YY1 = 0.0
        YY2 = 0.0
        YY3 = 0.0
        YY4 = 0.0
        ZZ5 = 0.0
        YY6 = 0.0
        Y_mD = 0.0

        ' The whole name must match one of the labels exactly. Several labels map a variant
        ' (suffix "*" or "b") onto the same points as its base name.
        Select Case UMotif選擇
            Case "Ball"
                ' A single point at the origin. The same single point is written for the next case
                ' too; only the Umotif code differs.
                Umotif = 0
                NoPoint = 1
                ObjectC(1, 1) = 0.0
                ObjectC(1, 2) = 0.0
                ObjectC(1, 3) = 0.0
            Case "面"
                Umotif = -100
                NoPoint = 1
                ObjectC(1, 1) = 0.0
                ObjectC(1, 2) = 0.0
                ObjectC(1, 3) = 0.0
            Case "圓圈"
                Umotif = 1
                NoPoint = 0
                For I = 0 To 360 Step 30
                    NoPoint = NoPoint + 1
                    ObjectC(NoPoint, 1) = Math.Cos(I * Deg2pi)
                    ObjectC(NoPoint, 2) = Math.Sin(I * Deg2pi)
                    ObjectC(NoPoint, 3) = 0.0
                Next
            Case "直線"
                Umotif = 2
                ' A two-point segment from (1,0) to the origin.
                NoPoint = 2
                ObjectC(1, 1) = 1.0
                ObjectC(1, 2) = 0.0
                ObjectC(1, 3) = 0.0
                ObjectC(2, 1) = 0.0
                ObjectC(2, 2) = 0.0
                ObjectC(2, 3) = 0.0
            Case "鏡線"
                Umotif = 3
                ' A two-point segment from (2,0) to (-2,0), centred on the origin.
                NoPoint = 2
                ObjectC(1, 1) = 2.0
                ObjectC(1, 2) = 0.0
                ObjectC(1, 3) = 0.0
                ObjectC(2, 1) = -2.0
                ObjectC(2, 2) = 0.0
                ObjectC(2, 3) = 0.0

            Case "N1*"
                ' Leaves before any table is touched. Uscale is still 0.17, because the second
                ' character "1" matched nothing above.
                Exit Sub
            Case "N21", "N21*"
                ' For k = 1..10, point k + 10 is the negation of point k. For example, point 3
                ' (-0.1, 0.7) pairs with point 13 (0.1, -0.7), and point 6 (-0.3, 0) pairs with
                ' point 16 (0.3, 0). The 21-point outline is therefore unchanged by a half turn
                ' about the origin, and point 21 repeats point 1 to close it.
                Y0 = 0.8
                X0 = 0.4
                XX1 = 0.1
                XX2 = 0.2
                XX3 = 0.25
                YY1 = 0.7
                YY2 = 0.4
                YY3 = 0.2
                Umotif = 41
                NoPoint = 21
                ObjectC(1, 1) = X0
                ObjectC(1, 2) = 1.25
                ObjectC(1, 3) = 0.0
                ObjectC(2, 1) = 0.0
                ObjectC(2, 2) = Y0
                ObjectC(2, 3) = 0.0
                ObjectC(3, 1) = -XX1
                ObjectC(3, 2) = YY1
                ObjectC(3, 3) = 0.0
                ObjectC(4, 1) = -XX2
                ObjectC(4, 2) = YY2
                ObjectC(4, 3) = 0.0
                ObjectC(5, 1) = -XX3
                ObjectC(5, 2) = YY3
                ObjectC(5, 3) = 0.0
                ObjectC(6, 1) = -0.3
                ObjectC(6, 2) = 0.0
                ObjectC(6, 3) = 0.0
                ObjectC(7, 1) = -XX3
                ObjectC(7, 2) = -YY3
                ObjectC(7, 3) = 0.0
                ObjectC(8, 1) = -XX2
                ObjectC(8, 2) = -YY2
                ObjectC(8, 3) = 0.0
                ObjectC(9, 1) = -XX1
                ObjectC(9, 2) = -YY1
                ObjectC(9, 3) = 0.0
                ' The literal ±0.2 here and at point 20 keeps the pair 10/20 negations of each
                ' other, like the variable-based pairs.
                ObjectC(10, 1) = -0.2
                ObjectC(10, 2) = -Y0
                ObjectC(10, 3) = 0.0
                ObjectC(11, 1) = -X0
                ObjectC(11, 2) = -1.25
                ObjectC(11, 3) = 0.0
                ObjectC(12, 1) = 0.0
                ObjectC(12, 2) = -Y0
                ObjectC(12, 3) = 0.0
                ObjectC(13, 1) = XX1
                ObjectC(13, 2) = -YY1
                ObjectC(13, 3) = 0.0
                ObjectC(14, 1) = XX2
                ObjectC(14, 2) = -YY2
                ObjectC(14, 3) = 0.0
                ObjectC(15, 1) = XX3
                ObjectC(15, 2) = -YY3
                ObjectC(15, 3) = 0.0
                ObjectC(16, 1) = 0.3
                ObjectC(16, 2) = 0.0
                ObjectC(16, 3) = 0.0
                ObjectC(17, 1) = XX3
                ObjectC(17, 2) = YY3
                ObjectC(17, 3) = 0.0
                ObjectC(18, 1) = XX2
                ObjectC(18, 2) = YY2
                ObjectC(18, 3) = 0.0
                ObjectC(19, 1) = XX1
                ObjectC(19, 2) = YY1
                ObjectC(19, 3) = 0.0
                ObjectC(20, 1) = 0.2
                ObjectC(20, 2) = Y0
                ObjectC(20, 3) = 0.0
                ObjectC(21, 1) = X0
                ObjectC(21, 2) = 1.25
                ObjectC(21, 3) = 0.0
            Case "N2", "N2*"
                ' 17 points that also close, with point 17 equal to point 1. Point k + 8 is the
                ' negation of point k. The outline is also mirrored in the y axis: point 2 (-0.05,
                ' 0.78) matches point 16 (0.05, 0.78). X0 is not set in this case.
                Y0 = 0.8
                XX1 = 0.05
                XX2 = 0.2
                XX3 = 0.25
                YY1 = 0.78
                YY2 = 0.4
                YY3 = 0.2
                Umotif = 475
                NoPoint = 17
                ObjectC(1, 1) = 0
                ObjectC(1, 2) = Y0
                ObjectC(1, 3) = 0.0
                ObjectC(2, 1) = -XX1
                ObjectC(2, 2) = YY1
                ObjectC(2, 3) = 0.0
                ObjectC(3, 1) = -XX2
                ObjectC(3, 2) = YY2
                ObjectC(3, 3) = 0.0
                ObjectC(4, 1) = -XX3
                ObjectC(4, 2) = YY3
                ObjectC(4, 3) = 0.0
                ObjectC(5, 1) = -0.3
                ObjectC(5, 2) = 0.0
                ObjectC(5, 3) = 0.0
                ObjectC(6, 1) = -XX3
                ObjectC(6, 2) = -YY3
                ObjectC(6, 3) = 0.0
                ObjectC(7, 1) = -XX2
                ObjectC(7, 2) = -YY2
                ObjectC(7, 3) = 0.0
                ObjectC(8, 1) = -XX1
                ObjectC(8, 2) = -YY1
                ObjectC(8, 3) = 0.0
                ObjectC(9, 1) = 0.0
                ObjectC(9, 2) = -Y0
                ObjectC(9, 3) = 0.0
                ObjectC(10, 1) = XX1
                ObjectC(10, 2) = -YY1
                ObjectC(10, 3) = 0.0
                ObjectC(11, 1) = XX2
                ObjectC(11, 2) = -YY2
                ObjectC(11, 3) = 0.0
                ObjectC(12, 1) = XX3
                ObjectC(12, 2) = -YY3
                ObjectC(12, 3) = 0.0
                ObjectC(13, 1) = 0.3
                ObjectC(13, 2) = 0.0
                ObjectC(13, 3) = 0.0
                ObjectC(14, 1) = XX3
                ObjectC(14, 2) = YY3
                ObjectC(14, 3) = 0.0
                ObjectC(15, 1) = XX2
                ObjectC(15, 2) = YY2
                ObjectC(15, 3) = 0.0
                ObjectC(16, 1) = XX1
                ObjectC(16, 2) = YY1
                ObjectC(16, 3) = 0.0
                ObjectC(17, 1) = 0.0
                ObjectC(17, 2) = Y0
                ObjectC(17, 3) = 0.0
            ' Triangle vertices at (0,1), (0.866,-0.5) and (-0.866,-0.5), visited clockwise. Each
            ' edge adds two points from the same vertex pair, first with R1 and then with R2,
            ' passing the next vertex before the current one. With second character "3" these
            ' ratios are 1.5 and 0.2. Six points come from three edges, and point 7 repeats the
            ' first call to close the outline.
            Case "N31"
                Umotif = 5
                NoPoint = 7
                XX1 = 0.0
                YY1 = 1.0
                XX2 = 0.866
                YY2 = -0.5
                XX3 = -0.866
                YY3 = -0.5
                ' X_mD and Y_mD are reused by every call, so each result is copied into ObjectC
                ' before the next call overwrites them.
                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(1, 1) = X_mD
                ObjectC(1, 2) = Y_mD
                ObjectC(1, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R2, X_mD, Y_mD)
                ObjectC(2, 1) = X_mD
                ObjectC(2, 2) = Y_mD
                ObjectC(2, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R1, X_mD, Y_mD)
                ObjectC(3, 1) = X_mD
                ObjectC(3, 2) = Y_mD
                ObjectC(3, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R2, X_mD, Y_mD)
                ObjectC(4, 1) = X_mD
                ObjectC(4, 2) = Y_mD
                ObjectC(4, 3) = 0.0


                FindOneExtensionPoint(XX1, YY1, XX3, YY3, R1, X_mD, Y_mD)
                ObjectC(5, 1) = X_mD
                ObjectC(5, 2) = Y_mD
                ObjectC(5, 3) = 0.0

                FindOneExtensionPoint(XX1, YY1, XX3, YY3, R2, X_mD, Y_mD)
                ObjectC(6, 1) = X_mD
                ObjectC(6, 2) = Y_mD
                ObjectC(6, 3) = 0.0

                ' Same arguments as the first call, so point 7 lands on point 1 and the outline
                ' closes.
                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(7, 1) = X_mD
                ObjectC(7, 2) = Y_mD
                ObjectC(7, 3) = 0.0
            ' The call sequence is identical to N31, but vertices 2 and 3 are swapped. The
            ' triangle is therefore walked counterclockwise, and each pair is passed in the
            ' opposite rotational order.
            Case "N32"

                Umotif = 5
                NoPoint = 7
                XX1 = 0.0
                YY1 = 1.0
                XX2 = -0.866
                YY2 = -0.5
                XX3 = 0.866
                YY3 = -0.5
                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(1, 1) = X_mD
                ObjectC(1, 2) = Y_mD
                ObjectC(1, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R2, X_mD, Y_mD)
                ObjectC(2, 1) = X_mD
                ObjectC(2, 2) = Y_mD
                ObjectC(2, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R1, X_mD, Y_mD)
                ObjectC(3, 1) = X_mD
                ObjectC(3, 2) = Y_mD
                ObjectC(3, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R2, X_mD, Y_mD)
                ObjectC(4, 1) = X_mD
                ObjectC(4, 2) = Y_mD
                ObjectC(4, 3) = 0.0


                FindOneExtensionPoint(XX1, YY1, XX3, YY3, R1, X_mD, Y_mD)
                ObjectC(5, 1) = X_mD
                ObjectC(5, 2) = Y_mD
                ObjectC(5, 3) = 0.0

                FindOneExtensionPoint(XX1, YY1, XX3, YY3, R2, X_mD, Y_mD)
                ObjectC(6, 1) = X_mD
                ObjectC(6, 2) = Y_mD
                ObjectC(6, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(7, 1) = X_mD
                ObjectC(7, 2) = Y_mD
                ObjectC(7, 3) = 0.0

            ' The bare triangle: three unit-circle vertices plus point 4 repeating point 1. R1 and
            ' R2 are not used.
            Case "N3", "N3b", "N3*"
                ' The Umotif code 5 is shared by N3, N31 and N32. The variants differ only in the
                ' point list written to ObjectC.
                Umotif = 5
                NoPoint = 4

                ObjectC(1, 1) = 0.0
                ObjectC(1, 2) = 1.0
                ObjectC(1, 3) = 0.0

                ObjectC(2, 1) = 0.866
                ObjectC(2, 2) = -0.5
                ObjectC(2, 3) = 0.0

                ObjectC(3, 1) = -0.866
                ObjectC(3, 2) = -0.5
                ObjectC(3, 3) = 0.0

                ObjectC(4, 1) = 0.0
                ObjectC(4, 2) = 1.0
                ObjectC(4, 3) = 0.0
            ' Square vertices at 45°, 135°, 225° and 315°, counterclockwise. Edges alternate: the
            ' first adds an R1 point and then the vertex itself, the next adds only an R2 point.
            ' This two-edge pattern runs twice, giving six points plus the closing repeat of point
            ' 1.
            Case "N42", "N42*"
                Umotif = 6
                NoPoint = 7
                XX1 = 0.707
                YY1 = 0.707
                XX2 = -0.707
                YY2 = 0.707
                XX3 = -0.707
                YY3 = -0.707
                XX4 = 0.707
                YY4 = -0.707
                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(1, 1) = X_mD
                ObjectC(1, 2) = Y_mD
                ObjectC(1, 3) = 0.0

                ' A raw vertex is stored here, not a computed point. Only the edges that use R1
                ' keep their end vertex.
                ObjectC(2, 1) = XX2
                ObjectC(2, 2) = YY2
                ObjectC(2, 3) = 0.0


                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R2, X_mD, Y_mD)
                ObjectC(3, 1) = X_mD
                ObjectC(3, 2) = Y_mD
                ObjectC(3, 3) = 0.0

                FindOneExtensionPoint(XX4, YY4, XX3, YY3, R1, X_mD, Y_mD)
                ObjectC(4, 1) = X_mD
                ObjectC(4, 2) = Y_mD
                ObjectC(4, 3) = 0.0

                ObjectC(5, 1) = XX4
                ObjectC(5, 2) = YY4
                ObjectC(5, 3) = 0.0

                FindOneExtensionPoint(XX1, YY1, XX4, YY4, R2, X_mD, Y_mD)
                ObjectC(6, 1) = X_mD
                ObjectC(6, 2) = Y_mD
                ObjectC(6, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(7, 1) = X_mD
                ObjectC(7, 2) = Y_mD
                ObjectC(7, 3) = 0.0

            ' The square is walked clockwise, starting at 45° and then going to -45°, -135° and
            ' 135°. Every edge contributes an R1 point and an R2 point, giving eight points, and
            ' point 9 repeats the first call to close.
            Case "N41"
                Umotif = 6
                NoPoint = 9
                XX1 = 0.707
                YY1 = 0.707
                XX2 = 0.707
                YY2 = -0.707
                XX3 = -0.707
                YY3 = -0.707
                XX4 = -0.707
                YY4 = 0.707
                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(1, 1) = X_mD
                ObjectC(1, 2) = Y_mD
                ObjectC(1, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R2, X_mD, Y_mD)
                ObjectC(2, 1) = X_mD
                ObjectC(2, 2) = Y_mD
                ObjectC(2, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R1, X_mD, Y_mD)
                ObjectC(3, 1) = X_mD
                ObjectC(3, 2) = Y_mD
                ObjectC(3, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R2, X_mD, Y_mD)
                ObjectC(4, 1) = X_mD
                ObjectC(4, 2) = Y_mD
                ObjectC(4, 3) = 0.0

                FindOneExtensionPoint(XX4, YY4, XX3, YY3, R1, X_mD, Y_mD)
                ObjectC(5, 1) = X_mD
                ObjectC(5, 2) = Y_mD
                ObjectC(5, 3) = 0.0

                FindOneExtensionPoint(XX4, YY4, XX3, YY3, R2, X_mD, Y_mD)
                ObjectC(6, 1) = X_mD
                ObjectC(6, 2) = Y_mD
                ObjectC(6, 3) = 0.0

                FindOneExtensionPoint(XX1, YY1, XX4, YY4, R1, X_mD, Y_mD)
                ObjectC(7, 1) = X_mD
                ObjectC(7, 2) = Y_mD
                ObjectC(7, 3) = 0.0

                FindOneExtensionPoint(XX1, YY1, XX4, YY4, R2, X_mD, Y_mD)
                ObjectC(8, 1) = X_mD
                ObjectC(8, 2) = Y_mD
                ObjectC(8, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(9, 1) = X_mD
                ObjectC(9, 2) = Y_mD
                ObjectC(9, 3) = 0.0

            ' Same pattern as N41, but the square is walked counterclockwise: 45°, 135°, 225°,
            ' 315°.
            Case "N43"
                Umotif = 6
                NoPoint = 9
                XX1 = 0.707
                YY1 = 0.707
                XX2 = -0.707
                YY2 = 0.707
                XX3 = -0.707
                YY3 = -0.707
                XX4 = 0.707
                YY4 = -0.707
                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(1, 1) = X_mD
                ObjectC(1, 2) = Y_mD
                ObjectC(1, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R2, X_mD, Y_mD)
                ObjectC(2, 1) = X_mD
                ObjectC(2, 2) = Y_mD
                ObjectC(2, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R1, X_mD, Y_mD)
                ObjectC(3, 1) = X_mD
                ObjectC(3, 2) = Y_mD
                ObjectC(3, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R2, X_mD, Y_mD)
                ObjectC(4, 1) = X_mD
                ObjectC(4, 2) = Y_mD
                ObjectC(4, 3) = 0.0

                FindOneExtensionPoint(XX4, YY4, XX3, YY3, R1, X_mD, Y_mD)
                ObjectC(5, 1) = X_mD
                ObjectC(5, 2) = Y_mD
                ObjectC(5, 3) = 0.0

                FindOneExtensionPoint(XX4, YY4, XX3, YY3, R2, X_mD, Y_mD)
                ObjectC(6, 1) = X_mD
                ObjectC(6, 2) = Y_mD
                ObjectC(6, 3) = 0.0

                FindOneExtensionPoint(XX1, YY1, XX4, YY4, R1, X_mD, Y_mD)
                ObjectC(7, 1) = X_mD
                ObjectC(7, 2) = Y_mD
                ObjectC(7, 3) = 0.0

                FindOneExtensionPoint(XX1, YY1, XX4, YY4, R2, X_mD, Y_mD)
                ObjectC(8, 1) = X_mD
                ObjectC(8, 2) = Y_mD
                ObjectC(8, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(9, 1) = X_mD
                ObjectC(9, 2) = Y_mD
                ObjectC(9, 3) = 0.0

            ' The bare square, with ±0.707 approximating cos 45°. Point 5 repeats point 1 to close
            ' it, and NoPoint stays 5.
            Case "N4", "N4*", "N4b"
                Umotif = 6
                NoPoint = 5
                ObjectC(1, 1) = 0.707
                ObjectC(1, 2) = 0.707
                ObjectC(1, 3) = 0.0

                ObjectC(2, 1) = -0.707
                ObjectC(2, 2) = 0.707
                ObjectC(2, 3) = 0.0

                ObjectC(3, 1) = -0.707
                ObjectC(3, 2) = -0.707
                ObjectC(3, 3) = 0.0

                ObjectC(4, 1) = 0.707
                ObjectC(4, 2) = -0.707
                ObjectC(4, 3) = 0.0

                ObjectC(5, 1) = 0.707
                ObjectC(5, 2) = 0.707
                ObjectC(5, 3) = 0.0

                ObjectC(6, 1) = -0.3535
                ObjectC(6, 2) = 0.3535
                ObjectC(6, 3) = 0.0

                ObjectC(7, 1) = 0.3535
                ObjectC(7, 2) = -0.3535
                ObjectC(7, 3) = 0.0
            ' Hexagon vertices from (1,0) counterclockwise in 60° steps. The pattern per three
            ' edges is: an R1 point, vertex 2, vertex 3, an R2 point. It repeats from vertex 4,
            ' giving eight points plus point 9, which repeats the first call. With second
            ' character "6", R1 is 2.0 and R2 is 0.3.
            Case "N63", "N63*"
                Umotif = 7
                NoPoint = 9
                XX1 = 1.0
                YY1 = 0.0
                XX2 = 0.5
                YY2 = 0.866
                XX3 = -0.5
                YY3 = 0.866
                XX4 = -1
                YY4 = 0.0
                XX5 = -0.5
                ZZ5 = -0.866
                XX6 = 0.5
                YY6 = -0.866
                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(1, 1) = X_mD

                ObjectC(1, 2) = Y_mD
                ObjectC(1, 3) = 0.0

                ObjectC(2, 1) = XX2
                ObjectC(2, 2) = YY2
                ObjectC(2, 3) = 0.0

                ObjectC(3, 1) = XX3
                ObjectC(3, 2) = YY3
                ObjectC(3, 3) = 0.0

                FindOneExtensionPoint(XX4, YY4, XX3, YY3, R2, X_mD, Y_mD)
                ObjectC(4, 1) = X_mD
                ObjectC(4, 2) = Y_mD
                ObjectC(4, 3) = 0.0

                ' The fifth vertex's y is carried in ZZ5, so it is passed here in place of a YY
                ' variable.
                FindOneExtensionPoint(XX5, ZZ5, XX4, YY4, R1, X_mD, Y_mD)
                ObjectC(5, 1) = X_mD
                ObjectC(5, 2) = Y_mD
                ObjectC(5, 3) = 0.0

                ObjectC(6, 1) = XX5
                ObjectC(6, 2) = ZZ5
                ObjectC(6, 3) = 0.0

                ObjectC(7, 1) = XX6
                ObjectC(7, 2) = YY6
                ObjectC(7, 3) = 0.0

                FindOneExtensionPoint(XX1, YY1, XX6, YY6, R2, X_mD, Y_mD)
                ObjectC(8, 1) = X_mD
                ObjectC(8, 2) = Y_mD
                ObjectC(8, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(9, 1) = X_mD
                ObjectC(9, 2) = Y_mD
                ObjectC(9, 3) = 0.0
            ' A clockwise hexagon: the second vertex is at (0.5,-0.866). Every two edges add an R1
            ' point, the shared vertex and an R2 point. This pattern runs three times, giving nine
            ' points, and point 10 closes back on point 1.
            Case "N62"
                Umotif = 7
                NoPoint = 10
                XX1 = 1.0
                YY1 = 0.0
                XX2 = 0.5
                YY2 = -0.866
                XX3 = -0.5
                YY3 = -0.866
                XX4 = -1
                YY4 = 0.0
                XX5 = -0.5
                ZZ5 = 0.866
                XX6 = 0.5
                YY6 = 0.866
                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(1, 1) = X_mD

                ObjectC(1, 2) = Y_mD
                ObjectC(1, 3) = 0.0

                ObjectC(2, 1) = XX2
                ObjectC(2, 2) = YY2
                ObjectC(2, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R2, X_mD, Y_mD)
                ObjectC(3, 1) = X_mD
                ObjectC(3, 2) = Y_mD
                ObjectC(3, 3) = 0.0

                FindOneExtensionPoint(XX4, YY4, XX3, YY3, R1, X_mD, Y_mD)
                ObjectC(4, 1) = X_mD
                ObjectC(4, 2) = Y_mD
                ObjectC(4, 3) = 0.0

                ObjectC(5, 1) = XX4
                ObjectC(5, 2) = YY4
                ObjectC(5, 3) = 0.0

                FindOneExtensionPoint(XX5, ZZ5, XX4, YY4, R2, X_mD, Y_mD)
                ObjectC(6, 1) = X_mD
                ObjectC(6, 2) = Y_mD
                ObjectC(6, 3) = 0.0

                FindOneExtensionPoint(XX6, YY6, XX5, ZZ5, R1, X_mD, Y_mD)
                ObjectC(7, 1) = X_mD
                ObjectC(7, 2) = Y_mD
                ObjectC(7, 3) = 0.0

                ObjectC(8, 1) = XX6
                ObjectC(8, 2) = YY6
                ObjectC(8, 3) = 0.0


                FindOneExtensionPoint(XX1, YY1, XX6, YY6, R2, X_mD, Y_mD)
                ObjectC(9, 1) = X_mD
                ObjectC(9, 2) = Y_mD
                ObjectC(9, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(10, 1) = X_mD
                ObjectC(10, 2) = Y_mD
                ObjectC(10, 3) = 0.0

            ' Same ten-point, three-repeat pattern as N62, but the hexagon is walked
            ' counterclockwise, with the second vertex at (0.5,0.866).
            Case "N64"
                Umotif = 7
                NoPoint = 10
                XX1 = 1.0
                YY1 = 0.0
                XX2 = 0.5
                YY2 = 0.866
                XX3 = -0.5
                YY3 = 0.866
                XX4 = -1
                YY4 = 0.0
                XX5 = -0.5
                ZZ5 = -0.866
                XX6 = 0.5
                YY6 = -0.866
                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(1, 1) = X_mD

                ObjectC(1, 2) = Y_mD
                ObjectC(1, 3) = 0.0

                ObjectC(2, 1) = XX2
                ObjectC(2, 2) = YY2
                ObjectC(2, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R2, X_mD, Y_mD)
                ObjectC(3, 1) = X_mD
                ObjectC(3, 2) = Y_mD
                ObjectC(3, 3) = 0.0

                FindOneExtensionPoint(XX4, YY4, XX3, YY3, R1, X_mD, Y_mD)
                ObjectC(4, 1) = X_mD
                ObjectC(4, 2) = Y_mD
                ObjectC(4, 3) = 0.0

                ObjectC(5, 1) = XX4
                ObjectC(5, 2) = YY4
                ObjectC(5, 3) = 0.0

                FindOneExtensionPoint(XX5, ZZ5, XX4, YY4, R2, X_mD, Y_mD)
                ObjectC(6, 1) = X_mD
                ObjectC(6, 2) = Y_mD
                ObjectC(6, 3) = 0.0

                FindOneExtensionPoint(XX6, YY6, XX5, ZZ5, R1, X_mD, Y_mD)
                ObjectC(7, 1) = X_mD
                ObjectC(7, 2) = Y_mD
                ObjectC(7, 3) = 0.0

                ObjectC(8, 1) = XX6
                ObjectC(8, 2) = YY6
                ObjectC(8, 3) = 0.0
                ' An R2 point on the last edge, from vertex 6 back to vertex 1. The final call
                ' below then repeats point 1.
                FindOneExtensionPoint(XX1, YY1, XX6, YY6, R2, X_mD, Y_mD)
                ObjectC(9, 1) = X_mD
                ObjectC(9, 2) = Y_mD
                ObjectC(9, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(10, 1) = X_mD
                ObjectC(10, 2) = Y_mD
                ObjectC(10, 3) = 0.0

            ' A clockwise hexagon in which every edge adds an R1 point and then an R2 point from
            ' the same vertex pair. That gives twelve points, and point 13 repeats the first call
            ' to close.
            Case "N61"
                Umotif = 7
                NoPoint = 13
                XX1 = 1.0
                YY1 = 0.0
                XX2 = 0.5
                YY2 = -0.866
                XX3 = -0.5
                YY3 = -0.866
                XX4 = -1
                YY4 = 0.0
                XX5 = -0.5
                ZZ5 = 0.866
                XX6 = 0.5
                YY6 = 0.866
                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(1, 1) = X_mD

                ObjectC(1, 2) = Y_mD
                ObjectC(1, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R2, X_mD, Y_mD)
                ObjectC(2, 1) = X_mD
                ObjectC(2, 2) = Y_mD
                ObjectC(2, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R1, X_mD, Y_mD)
                ObjectC(3, 1) = X_mD
                ObjectC(3, 2) = Y_mD
                ObjectC(3, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R2, X_mD, Y_mD)
                ObjectC(4, 1) = X_mD
                ObjectC(4, 2) = Y_mD
                ObjectC(4, 3) = 0.0

                FindOneExtensionPoint(XX4, YY4, XX3, YY3, R1, X_mD, Y_mD)
                ObjectC(5, 1) = X_mD
                ObjectC(5, 2) = Y_mD
                ObjectC(5, 3) = 0.0

                FindOneExtensionPoint(XX4, YY4, XX3, YY3, R2, X_mD, Y_mD)
                ObjectC(6, 1) = X_mD
                ObjectC(6, 2) = Y_mD
                ObjectC(6, 3) = 0.0

                FindOneExtensionPoint(XX5, ZZ5, XX4, YY4, R1, X_mD, Y_mD)
                ObjectC(7, 1) = X_mD
                ObjectC(7, 2) = Y_mD
                ObjectC(7, 3) = 0.0

                FindOneExtensionPoint(XX5, ZZ5, XX4, YY4, R2, X_mD, Y_mD)
                ObjectC(8, 1) = X_mD
                ObjectC(8, 2) = Y_mD
                ObjectC(8, 3) = 0.0

                FindOneExtensionPoint(XX6, YY6, XX5, ZZ5, R1, X_mD, Y_mD)
                ObjectC(9, 1) = X_mD
                ObjectC(9, 2) = Y_mD
                ObjectC(9, 3) = 0.0

                FindOneExtensionPoint(XX6, YY6, XX5, ZZ5, R2, X_mD, Y_mD)
                ObjectC(10, 1) = X_mD
                ObjectC(10, 2) = Y_mD
                ObjectC(10, 3) = 0.0

                FindOneExtensionPoint(XX1, YY1, XX6, YY6, R1, X_mD, Y_mD)
                ObjectC(11, 1) = X_mD
                ObjectC(11, 2) = Y_mD
                ObjectC(11, 3) = 0.0

                FindOneExtensionPoint(XX1, YY1, XX6, YY6, R2, X_mD, Y_mD)
                ObjectC(12, 1) = X_mD
                ObjectC(12, 2) = Y_mD
                ObjectC(12, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(13, 1) = X_mD
                ObjectC(13, 2) = Y_mD
                ObjectC(13, 3) = 0.0
            ' Same thirteen-point, every-edge pattern as N61, but the hexagon is walked
            ' counterclockwise.
            Case "N65"
                Umotif = 7
                NoPoint = 13
                XX1 = 1.0
                YY1 = 0.0
                XX2 = 0.5
                YY2 = 0.866
                XX3 = -0.5
                YY3 = 0.866
                XX4 = -1
                YY4 = 0.0
                XX5 = -0.5
                ZZ5 = -0.866
                XX6 = 0.5
                YY6 = -0.866
                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(1, 1) = X_mD

                ObjectC(1, 2) = Y_mD
                ObjectC(1, 3) = 0.0

                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R2, X_mD, Y_mD)
                ObjectC(2, 1) = X_mD
                ObjectC(2, 2) = Y_mD
                ObjectC(2, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R1, X_mD, Y_mD)
                ObjectC(3, 1) = X_mD
                ObjectC(3, 2) = Y_mD
                ObjectC(3, 3) = 0.0

                FindOneExtensionPoint(XX3, YY3, XX2, YY2, R2, X_mD, Y_mD)
                ObjectC(4, 1) = X_mD
                ObjectC(4, 2) = Y_mD
                ObjectC(4, 3) = 0.0

                FindOneExtensionPoint(XX4, YY4, XX3, YY3, R1, X_mD, Y_mD)
                ObjectC(5, 1) = X_mD
                ObjectC(5, 2) = Y_mD
                ObjectC(5, 3) = 0.0

                FindOneExtensionPoint(XX4, YY4, XX3, YY3, R2, X_mD, Y_mD)
                ObjectC(6, 1) = X_mD
                ObjectC(6, 2) = Y_mD
                ObjectC(6, 3) = 0.0

                FindOneExtensionPoint(XX5, ZZ5, XX4, YY4, R1, X_mD, Y_mD)
                ObjectC(7, 1) = X_mD
                ObjectC(7, 2) = Y_mD
                ObjectC(7, 3) = 0.0

                FindOneExtensionPoint(XX5, ZZ5, XX4, YY4, R2, X_mD, Y_mD)
                ObjectC(8, 1) = X_mD
                ObjectC(8, 2) = Y_mD
                ObjectC(8, 3) = 0.0

                FindOneExtensionPoint(XX6, YY6, XX5, ZZ5, R1, X_mD, Y_mD)
                ObjectC(9, 1) = X_mD
                ObjectC(9, 2) = Y_mD
                ObjectC(9, 3) = 0.0

                FindOneExtensionPoint(XX6, YY6, XX5, ZZ5, R2, X_mD, Y_mD)
                ObjectC(10, 1) = X_mD
                ObjectC(10, 2) = Y_mD
                ObjectC(10, 3) = 0.0

                FindOneExtensionPoint(XX1, YY1, XX6, YY6, R1, X_mD, Y_mD)
                ObjectC(11, 1) = X_mD
                ObjectC(11, 2) = Y_mD
                ObjectC(11, 3) = 0.0

                FindOneExtensionPoint(XX1, YY1, XX6, YY6, R2, X_mD, Y_mD)
                ObjectC(12, 1) = X_mD
                ObjectC(12, 2) = Y_mD
                ObjectC(12, 3) = 0.0

                ' Identical arguments to the first call of this case, so point 13 coincides with
                ' point 1.
                FindOneExtensionPoint(XX2, YY2, XX1, YY1, R1, X_mD, Y_mD)
                ObjectC(13, 1) = X_mD
                ObjectC(13, 2) = Y_mD
                ObjectC(13, 3) = 0.0

            ' The bare hexagon: six unit-circle vertices, with ±0.866 approximating sin 60°. Point
            ' 7 repeats point 1.
            Case "N6", "N6*", "N6b"
                ' The Umotif code 7 covers all the 6-fold names. Which variant was chosen shows
                ' only in NoPoint and the ObjectC rows.
                Umotif = 7
                NoPoint = 7
                ObjectC(1, 1) = 1.0
                ObjectC(1, 2) = 0.0
                ObjectC(1, 3) = 0.0

                ObjectC(2, 1) = 0.5
                ObjectC(2, 2) = 0.866
                ObjectC(2, 3) = 0.0

                ObjectC(3, 1) = -0.5
                ObjectC(3, 2) = 0.866
                ObjectC(3, 3) = 0.0

                ObjectC(4, 1) = -1.0
                ObjectC(4, 2) = 0.0
                ObjectC(4, 3) = 0.0

                ObjectC(5, 1) = -0.5
                ObjectC(5, 2) = -0.866
                ObjectC(5, 3) = 0.0

                ObjectC(6, 1) = 0.5
                ObjectC(6, 2) = -0.866
                ObjectC(6, 3) = 0.0

                ObjectC(7, 1) = 1.0
                ObjectC(7, 2) = 0.0
                ObjectC(7, 3) = 0.0
        End Select

    End Sub

End Module
