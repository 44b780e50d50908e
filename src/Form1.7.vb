' Draws the symmetry-element symbols for the group number held in SgNo. It chooses a
' two-dimensional set when Op群0 is checked and a three-dimensional set when Op群1 is checked.
' OsFindAndPlot is the entry point: its first branch issues OSSymbol2DLine and OSSymbol2DR* calls
' directly, while its second branch hands off to one of eight range helpers, of which
' OsFindAndPlotSub001To015 is shown here. The helpers read the same SgNo field rather than taking
' a parameter, so SgNo must be set before the call. The two checks are independent, so with both
' boxes checked both sets are drawn in turn.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "


#End Region

    ''' <summary>
    ''' Values of SgNo that no Case matches draw nothing: 1 and anything above 17 in the 2D branch,
    ''' and anything outside 1 to 194 in the 3D branch.
    ''' </summary>
    Private Sub OsFindAndPlot()
        If Me.Op群0.Checked = True Then
            ' The pen field is replaced on every 2D pass with a YellowGreen pen 2 units wide; the
            ' 3D branch leaves penSet as it is.
            penSet = New Pen(Color.YellowGreen, 2)
            ' Each line call passes two point triples and then a style word, "solid" or "dash".
            ' The third value of each triple is always 0 here and the first two stay within 0 to
            ' 1, so in case 3 the three calls trace the lines x = 0, 0.5 and 1, each running from
            ' y = 0 to y = 1.
            Select Case (SgNo)
                Case 2
                    ' Case 2 draws no lines, only the symbols from OSSymbol2DR2 with argument 1.
                    OSSymbol2DR2(1)

                Case 3
                    Call OSSymbol2DLine(0, 0, 0, 0, 1, 0, "solid")
                    Call OSSymbol2DLine(0.5, 0, 0, 0.5, 1, 0, "solid")
                    Call OSSymbol2DLine(1, 0, 0, 1, 1, 0, "solid")

                Case 4
                    ' Same three vertical positions as case 3, drawn in the "dash" style.
                    Call OSSymbol2DLine(0, 0, 0, 0, 1, 0, "dash")
                    Call OSSymbol2DLine(0.5, 0, 0, 0.5, 1, 0, "dash")
                    Call OSSymbol2DLine(1, 0, 0, 1, 1, 0, "dash")

                Case 5
                    ' Solid lines at x = 0, 0.5 and 1, with dashed lines halfway between them at x
                    ' = 0.25 and 0.75.
                    Call OSSymbol2DLine(0, 0, 0, 0, 1, 0, "solid")
                    Call OSSymbol2DLine(0.5, 0, 0, 0.5, 1, 0, "solid")
                    Call OSSymbol2DLine(1, 0, 0, 1, 1, 0, "solid")
                    Call OSSymbol2DLine(0.25, 0, 0, 0.25, 1, 0, "dash")
                    Call OSSymbol2DLine(0.75, 0, 0, 0.75, 1, 0, "dash")

                Case 6
                    ' The first three calls give vertical lines and the next three give the
                    ' matching horizontal lines at y = 0, 0.5 and 1, a solid grid that is drawn
                    ' before the symbols are added.
                    Call OSSymbol2DLine(0, 0, 0, 0, 1, 0, "solid")
                    Call OSSymbol2DLine(0.5, 0, 0, 0.5, 1, 0, "solid")
                    Call OSSymbol2DLine(1, 0, 0, 1, 1, 0, "solid")
                    Call OSSymbol2DLine(0, 0, 0, 1, 0, 0, "solid")
                    Call OSSymbol2DLine(0, 0.5, 0, 1, 0.5, 0, "solid")
                    Call OSSymbol2DLine(0, 1, 0, 1, 1, 0, "solid")
                    Call OSSymbol2DR2(1)

                Case 7
                    ' The solid verticals sit at the quarter positions and the horizontals at 0,
                    ' 0.5 and 1 are dashed, the reverse pairing of case 6.
                    Call OSSymbol2DLine(0.25, 0, 0, 0.25, 1, 0, "solid")
                    Call OSSymbol2DLine(0.75, 0, 0, 0.75, 1, 0, "solid")
                    Call OSSymbol2DLine(0, 0, 0, 1, 0, 0, "dash")
                    Call OSSymbol2DLine(0, 0.5, 0, 1, 0.5, 0, "dash")
                    Call OSSymbol2DLine(0, 1, 0, 1, 1, 0, "dash")
                    Call OSSymbol2DR2(1)

                Case 8
                    ' No solid lines here, only dashed lines at 0.25 and 0.75 in both directions.
                    Call OSSymbol2DLine(0.25, 0, 0, 0.25, 1, 0, "dash")
                    Call OSSymbol2DLine(0.75, 0, 0, 0.75, 1, 0, "dash")
                    Call OSSymbol2DLine(0, 0.25, 0, 1, 0.25, 0, "dash")
                    Call OSSymbol2DLine(0, 0.75, 0, 1, 0.75, 0, "dash")
                    Call OSSymbol2DR2(1)

                Case 9
                    ' Combines the solid grid of case 6 with the dashed quarter lines of case 8;
                    ' it is the one case that passes 2 to OSSymbol2DR2.
                    Call OSSymbol2DLine(0, 0, 0, 0, 1, 0, "solid")
                    Call OSSymbol2DLine(0.5, 0, 0, 0.5, 1, 0, "solid")
                    Call OSSymbol2DLine(1, 0, 0, 1, 1, 0, "solid")
                    Call OSSymbol2DLine(0, 0, 0, 1, 0, 0, "solid")
                    Call OSSymbol2DLine(0, 0.5, 0, 1, 0.5, 0, "solid")
                    Call OSSymbol2DLine(0, 1, 0, 1, 1, 0, "solid")
                    Call OSSymbol2DLine(0.25, 0, 0, 0.25, 1, 0, "dash")
                    Call OSSymbol2DLine(0.75, 0, 0, 0.75, 1, 0, "dash")
                    Call OSSymbol2DLine(0, 0.25, 0, 1, 0.25, 0, "dash")
                    Call OSSymbol2DLine(0, 0.75, 0, 1, 0.75, 0, "dash")
                    Call OSSymbol2DR2(2)

                Case 10
                    ' Cases 10 to 12 all end with OSSymbol2DR2(3) followed by OSSymbol2DR4(), and
                    ' case 10 draws those symbols alone.
                    Call OSSymbol2DR2(3)
                    Call OSSymbol2DR4()

                Case 11
                    Call OSSymbol2DLine(0, 0, 0, 0, 1, 0, "solid")
                    Call OSSymbol2DLine(0.5, 0, 0, 0.5, 1, 0, "solid")
                    Call OSSymbol2DLine(1, 0, 0, 1, 1, 0, "solid")
                    Call OSSymbol2DLine(0, 0, 0, 1, 0, 0, "solid")
                    Call OSSymbol2DLine(0, 0.5, 0, 1, 0.5, 0, "solid")
                    Call OSSymbol2DLine(0, 1, 0, 1, 1, 0, "solid")
                    ' The two diagonals of the cell, (0,0)-(1,1) and (1,0)-(0,1), come next,
                    ' followed by dashed segments that join the edge midpoints into a diamond.
                    Call OSSymbol2DLine(0, 0, 0, 1, 1, 0, "solid")
                    Call OSSymbol2DLine(1, 0, 0, 0, 1, 0, "solid")
                    Call OSSymbol2DLine(0.5, 0, 0, 0, 0.5, 0, "dash")
                    Call OSSymbol2DLine(0.5, 1, 0, 0, 0.5, 0, "dash")
                    Call OSSymbol2DLine(0.5, 0, 0, 1, 0.5, 0, "dash")
                    Call OSSymbol2DLine(0.5, 1, 0, 1, 0.5, 0, "dash")
                    Call OSSymbol2DR2(3)
                    Call OSSymbol2DR4()

                Case 12
                    ' Here the diamond through the edge midpoints is solid and the diagonals are
                    ' dashed, the reverse of case 11, with the dashed quarter lines of case 8
                    ' added.
                    Call OSSymbol2DLine(0.5, 0, 0, 0, 0.5, 0, "solid")
                    Call OSSymbol2DLine(0.5, 1, 0, 0, 0.5, 0, "solid")
                    Call OSSymbol2DLine(0.5, 0, 0, 1, 0.5, 0, "solid")
                    Call OSSymbol2DLine(0.5, 1, 0, 1, 0.5, 0, "solid")
                    Call OSSymbol2DLine(0.25, 0, 0, 0.25, 1, 0, "dash")
                    Call OSSymbol2DLine(0.75, 0, 0, 0.75, 1, 0, "dash")
                    Call OSSymbol2DLine(0, 0.25, 0, 1, 0.25, 0, "dash")
                    Call OSSymbol2DLine(0, 0.75, 0, 1, 0.75, 0, "dash")
                    Call OSSymbol2DLine(0, 0, 0, 1, 1, 0, "dash")
                    Call OSSymbol2DLine(1, 0, 0, 0, 1, 0, "dash")

                    Call OSSymbol2DR2(3)
                    Call OSSymbol2DR4()

                Case 13
                    ' Cases 13 to 15 end with OSSymbol2DR3(1), and case 13 draws nothing else.
                    Call OSSymbol2DR3(1)

                Case 14
                    ' Several of these lines end at the midpoint of an edge, for example (0,0) to
                    ' (1,0.5). Together with the dashed set, they cut the cell along slopes of 1/2
                    ' and 2 rather than only horizontally, vertically or at 45 degrees.
                    Call OSSymbol2DLine(1, 0, 0, 0, 1, 0, "solid")
                    Call OSSymbol2DLine(0, 0, 0, 1, 0.5, 0, "solid")
                    Call OSSymbol2DLine(1, 1, 0, 0, 0.5, 0, "solid")
                    Call OSSymbol2DLine(1, 1, 0, 0.5, 0, 0, "solid")
                    Call OSSymbol2DLine(0, 0, 0, 0.5, 1, 0, "solid")
                    Call OSSymbol2DLine(0.5, 0, 0, 0, 0.5, 0, "dash")
                    Call OSSymbol2DLine(1, 0.5, 0, 0.5, 1, 0, "dash")
                    Call OSSymbol2DLine(0, 0.5, 0, 0.25, 1, 0, "dash")
                    Call OSSymbol2DLine(0.25, 0, 0, 0.75, 1, 0, "dash")
                    Call OSSymbol2DLine(0.75, 0, 0, 1, 0.5, 0, "dash")
                    Call OSSymbol2DLine(0.5, 0, 0, 1, 0.25, 0, "dash")
                    Call OSSymbol2DLine(0, 0.25, 0, 1, 0.75, 0, "dash")
                    Call OSSymbol2DLine(0, 0.75, 0, 0.5, 1, 0, "dash")

                    Call OSSymbol2DR3(1)

                Case 15
                    ' One solid diagonal from (0,0) to (1,1), plus dashed lines through the centre
                    ' and through the edge midpoints.
                    Call OSSymbol2DLine(0, 0, 0, 1, 1, 0, "solid")
                    Call OSSymbol2DLine(0.5, 0, 0, 1, 0.5, 0, "dash")
                    Call OSSymbol2DLine(0, 0.5, 0, 0.5, 1, 0, "dash")
                    Call OSSymbol2DLine(0, 0.5, 0, 1, 0.5, 0, "dash")
                    Call OSSymbol2DLine(0.5, 0, 0, 0.5, 1, 0, "dash")

                    Call OSSymbol2DR3(1)

                Case 16
                    ' Cases 16 and 17 share the tail OSSymbol2DR6(), OSSymbol2DR2(4),
                    ' OSSymbol2DR3(2) in that order, and case 16 has no lines.
                    Call OSSymbol2DR6()
                    Call OSSymbol2DR2(4)
                    Call OSSymbol2DR3(2)

                Case 17
                    ' The solid set is case 14's plus the diagonal (0,0)-(1,1). The dashed set is
                    ' case 14's plus the two remaining midpoint joins and the centre cross at 0.5.
                    ' Both sets are drawn before the case 16 symbols.
                    Call OSSymbol2DLine(1, 0, 0, 0, 1, 0, "solid")
                    Call OSSymbol2DLine(0, 0, 0, 1, 1, 0, "solid")
                    Call OSSymbol2DLine(0, 0, 0, 1, 0.5, 0, "solid")
                    Call OSSymbol2DLine(1, 1, 0, 0, 0.5, 0, "solid")
                    Call OSSymbol2DLine(1, 1, 0, 0.5, 0, 0, "solid")
                    Call OSSymbol2DLine(0, 0, 0, 0.5, 1, 0, "solid")
                    Call OSSymbol2DLine(0.5, 0, 0, 0, 0.5, 0, "dash")
                    Call OSSymbol2DLine(1, 0.5, 0, 0.5, 1, 0, "dash")
                    Call OSSymbol2DLine(0.5, 0, 0, 1, 0.5, 0, "dash")
                    Call OSSymbol2DLine(0, 0.5, 0, 0.5, 1, 0, "dash")
                    Call OSSymbol2DLine(0, 0.5, 0, 0.25, 1, 0, "dash")
                    Call OSSymbol2DLine(0.25, 0, 0, 0.75, 1, 0, "dash")
                    Call OSSymbol2DLine(0.75, 0, 0, 1, 0.5, 0, "dash")
                    Call OSSymbol2DLine(0.5, 0, 0, 1, 0.25, 0, "dash")
                    Call OSSymbol2DLine(0, 0.25, 0, 1, 0.75, 0, "dash")
                    Call OSSymbol2DLine(0, 0.75, 0, 0.5, 1, 0, "dash")
                    Call OSSymbol2DLine(0, 0.5, 0, 1, 0.5, 0, "dash")
                    Call OSSymbol2DLine(0.5, 0, 0, 0.5, 1, 0, "dash")

                    Call OSSymbol2DR6()
                    Call OSSymbol2DR2(4)
                    Call OSSymbol2DR3(2)
            End Select
        End If

        ' Runs after the 2D branch rather than in its place, and sets no pen of its own.
        If Me.Op群1.Checked = True Then
            ' The ranges are contiguous from 1 to 194, and each helper re-reads SgNo to pick the
            ' group within its range. For example, SgNo = 20 falls in 16 To 46 and reaches
            ' OsFindAndPlotSub016To046.
            Select Case (SgNo)
                Case 1 To 15                                        '1-15
                    OsFindAndPlotSub001To015()

                Case 16 To 46                                       '16-46
                    OsFindAndPlotSub016To046()

                Case 47 To 74                                       '47-74
                    OsFindAndPlotSub047To074()

                Case 75 To 98                                       '75-98
                    OsFindAndPlotSub075To098()

                Case 99 To 122                                      '99-122
                    OsFindAndPlotSub099To122()

                Case 123 To 142                                     '123-142
                    OsFindAndPlotSub123To142()

                Case 143 To 167                                     '143-167
                    OsFindAndPlotSub143To167()

                Case 168 To 194                                     '168-194
                    OsFindAndPlotSub168To194()
            End Select
        End If
    End Sub

    Private Sub OsFindAndPlotSub001To015()
        ' SgNo = 1 matches no Case here, so the first group of this range draws nothing. Each call
        ' passes one coded string to OSSymbol3DI, OSSymbol3DR2 or OSSymbol3DMc, and groups with
        ' several elements simply chain those calls.
        Select Case (SgNo)
            Case 2                                                  '2:P-1
                Call OSSymbol3DI("I9H0/1")                          '重心

            Case 3                                                  '3:P2
                Call OSSymbol3DR2("R2C9")                            '2回交軸

            Case 4                                                  '4:P21
                Call OSSymbol3DR2("R21C9")                           '2回らせん軸

            ' Case 5 repeats the axis call of case 3 and adds a screw-axis call with a different
            ' code string.
            Case 5                                                  '5:C2
                Call OSSymbol3DR2("R2C9")                            '2回交軸
                Call OSSymbol3DR2("R21Ca6")                          '2回らせん軸

            Case 6                                                  '6:Pm
                Call OSSymbol3DMc("M0/1")                            '鏡映面

            Case 7                                                  '7:Pc
                Call OSSymbol3DMc("a0/1")                            'a映進面

            Case 8                                                  '8:Cm
                ' Adds a glide-plane call to the mirror call of case 6.
                Call OSSymbol3DMc("M0/1")                            '鏡映面
                Call OSSymbol3DMc("b1/4")                            'b映進面

            Case 9                                                  '9:Cc
                Call OSSymbol3DMc("a0/1")                            'a映進面
                Call OSSymbol3DMc("n1/4")                            'n映進面

            Case 10                                                 '10:P2/m
                ' Combines the plane call of case 6, the axis call of case 3 and the centre call
                ' of case 2. Every later case in this method keeps the same order: plane, then
                ' axis, then centre.
                Call OSSymbol3DMc("M0/1")                            '鏡映面
                Call OSSymbol3DR2("R2C9")                            '2回交軸
                Call OSSymbol3DI("I9H0/1")                           '重心

            Case 11                                                 '11:P21/m
                Call OSSymbol3DMc("M1/4")                            '鏡映面
                Call OSSymbol3DR2("R21C9")                           '2回らせん軸
                Call OSSymbol3DI("I9H0/1")                           '重心

            Case 12                                                 '12:C2/m
                Call OSSymbol3DMc("M0/1")                            '鏡映面
                Call OSSymbol3DMc("b1/4")                            'b映進面
                Call OSSymbol3DR2("R2C9")                            '2回交軸
                Call OSSymbol3DR2("R21Ca6")                          '2回らせん軸
                Call OSSymbol3DI("I9H0/1")                           '重心
                ' This second centre call has no comment of its own, and case 15 ends with the
                ' same string.
                Call OSSymbol3DI("Ia6H1/4")

            Case 13                                                 '13:P2/c
                Call OSSymbol3DMc("a0/1")                            'a映進面
                ' Uses the same glide call as case 7 but a different axis string from case 10's.
                Call OSSymbol3DR2("R2Cb6")                           '2回交軸
                Call OSSymbol3DI("I9H0/1")                           '重心

            Case 14                                                 '14:P21/c
                ' Changes the glide string to "a1/4" and uses a screw-axis code, so only the
                ' centre call is shared with case 13.
                Call OSSymbol3DMc("a1/4")                            'a映進面
                Call OSSymbol3DR2("R21Cb6")                          '2回らせん軸
                Call OSSymbol3DI("I9H0/1")                           '重心

            Case 15                                                 '15:C2/c
                ' Repeats the two plane calls of case 9 and, like case 12, ends with two centre
                ' calls.
                Call OSSymbol3DMc("a0/1")                            'a映進面
                Call OSSymbol3DMc("n1/4")                            'n映進面
                Call OSSymbol3DR2("R21C4")                           '2回らせん軸
                Call OSSymbol3DR2("R2Cb6")                           '2回交軸
                Call OSSymbol3DI("I9H0/1")                           '重心
                Call OSSymbol3DI("Ia6H1/4")

        End Select

    End Sub
End Class
