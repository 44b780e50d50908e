' Builds the three cell-axis vectors for the selected crystal system and stores them as rows of
' Rabc. Each axis length is taken from r3 plus a margin e and divided by w. Axis directions come
' from RRR3 or from fixed hexagonal angles.
Imports System.Math

Partial Module SuMakeStep


    '------------------------------ 単位格子軸の決定 ---------------------------
    Public Sub AxisSetting()

        Dim cell, vc As Single
        ' Margin added to each lattice length from r3 before it is scaled.
        Dim e As Single = 0.8 '格子定数に足す数

        ' These copies are the defaults, so when BLselect matches no case, Ra, Rb and Rc pass
        ' through and are only divided by w.
        Raa1 = Ra1
        Raa2 = Ra2
        Raa3 = Ra3

        Rbb1 = Rb1
        Rbb2 = Rb2
        Rbb3 = Rb3

        Rcc1 = Rc1
        Rcc2 = Rc2
        Rcc3 = Rc3

        Select Case BLselect    ' BLselect = 結晶系の選択

            Case "單斜晶"
                cell = Sqrt(RRR3(1, 1) * RRR3(1, 1) + RRR3(1, 2) * RRR3(1, 2))
                Raa1 = r3(1) + e
                Raa2 = 0
                Raa3 = 0
                ' b lies in the xy plane, with its direction taken from row 1 of RRR3 divided by
                ' its length; cell must be nonzero.
                Rbb1 = (RRR3(1, 2) / cell) * (r3(2) + e)
                Rbb2 = (RRR3(1, 1) / cell) * (r3(2) + e)
                Rbb3 = 0
                Rcc1 = 0
                Rcc2 = 0
                Rcc3 = r3(3) + e

            Case "三斜晶"
                cell = Sqrt(RRR3(1, 1) * RRR3(1, 1) + RRR3(1, 2) * RRR3(1, 2))
                Raa1 = r3(1) + e
                Raa2 = 0
                Raa3 = 0

                cell = Sqrt(RRR3(1, 1) * RRR3(1, 1) + RRR3(1, 2) * RRR3(1, 2))
                Rbb1 = (RRR3(1, 2) / cell) * (r3(2) + e)
                Rbb2 = (RRR3(1, 1) / cell) * (r3(2) + e)
                Rbb3 = 0

                ' c takes the direction of row 3 of RRR3, divided by its length vc, which must be
                ' nonzero.
                vc = Sqrt(RRR3(3, 1) * RRR3(3, 1) + RRR3(3, 2) * RRR3(3, 2) + RRR3(3, 3) * RRR3(3, 3))
                Rcc1 = (RRR3(3, 1) / vc) * (r3(3) + e)
                Rcc2 = (RRR3(3, 2) / vc) * (r3(3) + e)
                Rcc3 = (RRR3(3, 3) / vc) * (r3(3) + e)

            Case "六方晶", "菱形晶"  'a1=a2≠c
                Raa1 = r3(1) + e
                Raa2 = 0
                Raa3 = 0
                ' With r3(1)+e = 5, b is (-2.5, 4.33, 0), at 120 degrees from a and of equal
                ' length.
                Rbb1 = -Sin(30 * Deg2pi) * (r3(1) + e)
                Rbb2 = Cos(30 * Deg2pi) * (r3(1) + e)
                Rbb3 = 0
                Rcc1 = 0
                Rcc2 = 0
                Rcc3 = r3(3) + e

        End Select

        ' ------ 追加 2016/3/16

        Dim w As Single = 1.1
        ' Every component is divided by 1.1, so a length of 5.0 becomes about 4.545.
        Raa1 = Raa1 / w  'x軸
        Raa2 = Raa2 / w  'Y軸
        Raa3 = Raa3 / w  'Z軸

        Rbb1 = Rbb1 / w
        Rbb2 = Rbb2 / w
        Rbb3 = Rbb3 / w

        Rcc1 = Rcc1 / w
        Rcc2 = Rcc2 / w
        Rcc3 = Rcc3 / w
        '-------------------------------------2016/3/16

        Rabc(1, 1) = Raa1
        Rabc(1, 2) = Raa2
        Rabc(1, 3) = Raa3
        Rabc(2, 1) = Rbb1
        Rabc(2, 2) = Rbb2
        Rabc(2, 3) = Rbb3
        Rabc(3, 1) = Rcc1
        Rabc(3, 2) = Rcc2
        Rabc(3, 3) = Rcc3
    End Sub 'AxisSetting


End Module
