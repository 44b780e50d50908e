' Form1 drives a step-by-step build of a crystal-structure plot and then tidies the generated
' point groups back into one unit cell. OneStep晶體結構 is called once per step: it first runs each
' entry of OneStepCode in turn, then runs a fixed closing sequence. That sequence uses
' TrimLorderel to shift or drop groups by lattice type. It also sorts colours, gathers distance
' statistics and hands off to cryStructure or restarts. The step counter NoStepCount is shared
' state, so a stage runs only when the counter reaches it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each group in xYz2 (points 1 to Attri2(Jj, 1)) is judged by its first point only, and the
    ''' whole group is moved or kept as one unit. The cell edges come from the RRR3 diagonal, except
    ''' for b-unique monoclinic. Each axis gets a window from min = -edge/k to edge - min, so groups
    ''' sitting slightly past either face are left alone.
    ''' </summary>
    Private Sub TrimLorderel()

        NoF = 0 : No2 = 0
        UaddFpTo2()
        NoFp = 0
        Dim Rate As Single
        Dim sub1, subba, x1, y1, z1, RateY As Single
        Dim Jj, I, J, LastI, NoRate As Integer
        Dim x1min, x1max, x1maxi, y1maxi, z1maxi As Single
        Dim y1min, y1max, z1min, z1max As Single

        Select Case BLselect
            Case "斜方晶", "長方形"
                For Jj = 1 To No2
                    ' With x1max = 10: x1min = -1.25 and x1maxi = 11.25, so a reference x of 12 is
                    ' moved by one period to 2, while 10.5 stays where it is.
                    x1max = RRR3(1, 1) : x1min = -x1max / 8 : x1maxi = x1max - x1min
                    y1max = RRR3(2, 2) : y1min = -y1max / 8 : y1maxi = y1max - y1min
                    z1max = RRR3(3, 3) : z1min = -z1max / 8 : z1maxi = z1max - z1min
                    ' The reference coordinates are read once, before the point loop, so every
                    ' point of the group moves by the same amount even though point 1 is itself
                    ' changed on the first pass.
                    z1 = xYz2(Jj, 1, 3) : x1 = xYz2(Jj, 1, 1) : y1 = xYz2(Jj, 1, 2)

                    For I = 1 To Attri2(Jj, 1)
                        If z1 > z1maxi Then
                            xYz2(Jj, I, 3) = xYz2(Jj, I, 3) - z1max
                        End If
                        If z1 < z1min Then
                            xYz2(Jj, I, 3) = xYz2(Jj, I, 3) + z1max
                        End If

                        If x1 > x1maxi Then
                            xYz2(Jj, I, 1) = xYz2(Jj, I, 1) - x1max
                        End If
                        If x1 < x1min Then
                            xYz2(Jj, I, 1) = xYz2(Jj, I, 1) + x1max
                        End If

                        If y1 > y1maxi Then
                            xYz2(Jj, I, 2) = xYz2(Jj, I, 2) - y1max
                        End If
                        If y1 < y1min Then
                            xYz2(Jj, I, 2) = xYz2(Jj, I, 2) + y1max
                        End If
                    Next
                Next

            Case "正方形", "立方晶", "正方晶"
                For Jj = 1 To No2
                    x1max = RRR3(1, 1) : x1min = -x1max / 8 : x1maxi = x1max - x1min
                    y1max = RRR3(2, 2) : y1min = -y1max / 8 : y1maxi = y1max - y1min
                    z1max = RRR3(3, 3) : z1min = -z1max / 8 : z1maxi = z1max - z1min
                    z1 = xYz2(Jj, 1, 3) : x1 = xYz2(Jj, 1, 1) : y1 = xYz2(Jj, 1, 2)

                    For I = 1 To Attri2(Jj, 1)
                        If z1 > z1maxi Then
                            ' Several periods can be removed at once. With z1max = 10 (z1maxi =
                            ' 11.25), z1 = 35 gives Int(23.75 / 10) + 1 = 3, so 30 is taken off
                            ' and the reference lands at 5.
                            NoRate = CInt(Int((z1 - z1maxi) / z1max) + 1)
                            xYz2(Jj, I, 3) = xYz2(Jj, I, 3) - z1max * NoRate
                        End If
                        If z1 < z1min Then
                            NoRate = CInt(Int((z1min - z1) / z1max) + 1)
                            xYz2(Jj, I, 3) = xYz2(Jj, I, 3) + z1max * NoRate
                        End If

                        If x1 > x1maxi Then
                            ' Int rounds toward minus infinity, so this one formula serves both
                            ' sides. x1 = 25 with x1max = 10 gives 2 (reference at 5), and x1 =
                            ' -13 gives -2, so 20 is added (reference at 7).
                            NoRate = CInt(Int(x1 / x1max))
                            xYz2(Jj, I, 1) = xYz2(Jj, I, 1) - x1max * NoRate
                        End If
                        If x1 < x1min Then
                            NoRate = CInt(Int(x1 / x1max))
                            xYz2(Jj, I, 1) = xYz2(Jj, I, 1) - x1max * NoRate
                        End If

                        If y1 > y1maxi Then
                            NoRate = CInt(Int(y1 / y1max))
                            xYz2(Jj, I, 2) = xYz2(Jj, I, 2) - y1max * NoRate
                        End If
                        If y1 < y1min Then
                            NoRate = CInt(Int(y1 / y1max))
                            xYz2(Jj, I, 2) = xYz2(Jj, I, 2) - y1max * NoRate
                        End If
                    Next
                Next
            Case "單斜晶", "三斜晶", "平行四邊形"
                ' These lattices are not wrapped. Groups whose reference point is outside the
                ' window are dropped. With b-unique monoclinic the periods come from the
                ' off-diagonal RRR3 entries and the y margin is a third, not a quarter.
                If 單斜晶系bc = "b" And BLselect = "單斜晶" Then
                    x1max = RRR3(3, 1) : x1min = -x1max / 4 : x1maxi = x1max - x1min
                    y1max = RRR3(1, 2) : y1min = -y1max / 3 : y1maxi = y1max - y1min
                    z1max = RRR3(2, 3) : z1min = -z1max / 4 : z1maxi = z1max - z1min
                    ' The kept groups are compacted in place. The write index No2 never passes the
                    ' read index Jj, so a source row is always copied before it can be
                    ' overwritten. Attri2 columns 0 to 5 and coordinates 1 to 4 travel with each
                    ' group.
                    LastI = No2 : No2 = 0
                    For Jj = 1 To LastI
                        x1 = xYz2(Jj, 1, 1) : y1 = xYz2(Jj, 1, 2) : z1 = xYz2(Jj, 1, 3)
                        If z1 > z1maxi Or z1 < z1min Or x1 > x1maxi Or x1 < x1min Or y1 > y1maxi Or y1 < y1min Then
                        Else
                            No2 = No2 + 1
                            For J = 0 To 5
                                Attri2(No2, J) = Attri2(Jj, J)
                            Next
                            For I = 1 To Attri2(Jj, 1)
                                xYz2(No2, I, 1) = xYz2(Jj, I, 1) : xYz2(No2, I, 2) = xYz2(Jj, I, 2)
                                xYz2(No2, I, 3) = xYz2(Jj, I, 3) : xYz2(No2, I, 4) = xYz2(Jj, I, 4)
                            Next
                        End If
                    Next
                Else
                    x1max = RRR3(1, 1) : x1min = -x1max / 4 : x1maxi = x1max - x1min
                    y1max = RRR3(2, 2) : y1min = -y1max / 4 : y1maxi = y1max - y1min
                    z1max = RRR3(3, 3) : z1min = -z1max / 4 : z1maxi = z1max - z1min

                    LastI = No2 : No2 = 0
                    For Jj = 1 To LastI
                        x1 = xYz2(Jj, 1, 1) : y1 = xYz2(Jj, 1, 2) : z1 = xYz2(Jj, 1, 3)
                        If z1 > z1maxi Or z1 < z1min Or x1 > x1maxi Or x1 < x1min Or y1 > y1maxi Or y1 < y1min Then
                        Else
                            No2 = No2 + 1
                            For J = 0 To 5
                                Attri2(No2, J) = Attri2(Jj, J)
                            Next
                            For I = 1 To Attri2(Jj, 1)
                                xYz2(No2, I, 1) = xYz2(Jj, I, 1) : xYz2(No2, I, 2) = xYz2(Jj, I, 2)
                                xYz2(No2, I, 3) = xYz2(Jj, I, 3) : xYz2(No2, I, 4) = xYz2(Jj, I, 4)
                            Next
                        End If
                    Next
                End If

            Case "六方晶", "六邊形", "菱形晶"
                x1max = RRR3(1, 1) : x1min = -x1max / 6 : x1maxi = x1max - x1min
                y1max = RRR3(2, 2) : y1min = -y1max / 6 : y1maxi = y1max - y1min
                ' The z margin is narrower (a twelfth) than x and y (a sixth). Outside the YN晶體結構
                ' = 1 branch, only z is wrapped here.
                z1max = RRR3(3, 3) : z1min = -z1max / 12 : z1maxi = z1max - z1min

                For Jj = 1 To No2
                    z1 = xYz2(Jj, 1, 3) : x1 = xYz2(Jj, 1, 1) : y1 = xYz2(Jj, 1, 2)
                    For I = 1 To Attri2(Jj, 1)
                        If z1 > z1maxi Then
                            ' z1 = 25 with z1max = 10 gives Rate 2, ending at 5. z1 = -3 gives
                            ' Int(-0.3) = -1, so 10 is added, ending at 7.
                            Rate = Int(z1 / z1max)
                            xYz2(Jj, I, 3) = xYz2(Jj, I, 3) - z1max * Rate
                        End If
                        If z1 < z1min Then
                            Rate = Int(z1 / z1max)
                            xYz2(Jj, I, 3) = xYz2(Jj, I, 3) - z1max * Rate
                        End If
                        If YN晶體結構 = 1 Then
                            '如果類MOORE
                            RateY = x1 * tanLorderel(30)
                            ' The y window is sheared by x1 * tanLorderel(30), so its bounds
                            ' follow the slanted hexagonal cell edge instead of a fixed y range.
                            ' The upper test allows 0.001 of slack so points on the edge are not
                            ' moved.
                            sub1 = y1min - RateY : subba = y1maxi - RateY
                            If y1 - subba > 0.001 Then
                                Rate = Int((y1 - subba) / y1max) + 1
                                xYz2(Jj, I, 2) = xYz2(Jj, I, 2) - y1max * Rate
                            End If
                            If y1 < sub1 Then
                                Rate = Int((sub1 - y1) / y1max) + 1
                                xYz2(Jj, I, 2) = xYz2(Jj, I, 2) + y1max * Rate
                            End If
                            If x1 > x1maxi Then
                                Rate = Int((x1 - x1maxi) / x1max) + 1
                                xYz2(Jj, I, 1) = xYz2(Jj, I, 1) - x1max * Rate
                                ' A step of one x period along the slanted axis also shifts y by
                                ' half a y period. Moving x alone would leave the group off the
                                ' lattice.
                                xYz2(Jj, I, 2) = xYz2(Jj, I, 2) + y1max * Rate / 2
                            End If
                            If x1 < x1min Then
                                Rate = Int((x1min - x1) / x1max) + 1
                                xYz2(Jj, I, 1) = xYz2(Jj, I, 1) + x1max * Rate
                                xYz2(Jj, I, 2) = xYz2(Jj, I, 2) - y1max * Rate / 2
                            End If
                        End If
                    Next
                Next

        End Select
        ' The trimmed groups are passed on by these two calls, in this order, before the redraw.
        Uadd2ToFWithDelete()
        UaddFToFp()

        AllPlot()

    End Sub

    ''' <summary>
    ''' Each call does exactly one stage, so the caller must keep calling it. Steps 1 to NoStep
    ''' replay OneStepCode, and NoStep + 1 to NoStep + 5 form the closing sequence.
    ''' </summary>
    Private Sub OneStep晶體結構()
        NoStepCount += 1
        ' The label shows the code of the step that the next call will run.
        OneStepSu.Text = OneStepCode(NoStepCount + 1)
        '***晶體結構
        If NoStepCount > NoStep Then
            ' The closing sequence trims once and plots. At NoStep + 2 points are added to Fp only
            ' when NoFBL > 1. At NoStep + 3 it trims again before colour sorting and distance
            ' statistics.
            If NoStepCount = NoStep + 1 Then
                TrimLorderel()
                AllPlot()
            End If
            If NoStepCount = NoStep + 2 Then
                If NoFBL > 1 Then UaddFpToFpAddPoint()
                AllPlot()
            End If
            If NoStepCount = NoStep + 3 Then
                TrimLorderel()
                晶體結構ColorSorting(xYzFp, AttriFp, NoFp)
                StatisticDistance()
                AllPlot()
            End If
            ' NoStep + 4 does nothing, which leaves one call where the finished plot stays on
            ' screen.
            If NoStepCount = NoStep + 4 Then
            End If
            ' The Fp count and distance count are cleared before moving on. In 3D the
            ' crystal-structure routine continues; otherwise the counter goes back to 0 and the
            ' start-up settings run again.
            If NoStepCount = NoStep + 5 Then
                NoFp = 0 : DistanceNo = 0
                If YN2D3D = 3 Then
                    cryStructure()
                Else
                    NoStepCount = 0 : PGBeginG設定()
                End If
            End If
        Else
            ' The same step code is stored in both M230Select and S230Select before dispatch.
            M230Select = OneStepCode(NoStepCount)
            S230Select = OneStepCode(NoStepCount)
            Debug.Print(NoStepCount & "   Step-  " & M230Select)

            If M230Select = "1" Then
                AllPlot()
            ElseIf M230Select = "1*" Or M230Select = "4*" Or M230Select = "3*" Or M230Select = "6*" Then
                ' Codes 1*, 3*, 4* and 6* rebuild the points from F: F is loaded into stores 1 and
                ' 2, and NoF is cleared. Uadd1To2RxyzI then runs with the axis label matching the
                ' code, and the result goes back through F to Fp.
                No1 = 0 : No2 = 0 : UaddFTo1() : UaddFTo2() : NoF = 0
                Select Case M230Select
                    Case "1*" : Uadd1To2RxyzI("z1")
                    Case "4*" : Uadd1To2RxyzI("z4")
                    Case "3*" : Uadd1To2RxyzI("z3")
                    Case "6*" : Uadd1To2RxyzI("z6")
                End Select
                Uadd2ToFWithDelete() : UaddFToFp() : AllPlot()
            Else
                Select Case Mid(M230Select, 5, 1)
                    Case "R", "I" : 斜方晶230S()
                    Case Else
                        Select Case Mid(M230Select, 6, 1)
                            Case "*"
                                斜方晶230S()
                            Case Else
                                斜方晶230M()
                        End Select
                End Select
            End If
        End If

    End Sub

End Class
