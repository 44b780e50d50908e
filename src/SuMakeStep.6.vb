' Turns the selected point group and space group into an ordered list of operation steps kept in
' shared module state. MakeStepCodeNormal picks a routine from PGselect. Each shown routine looks
' up SGselect in a fixed table of colon-separated step strings and passes that string to MakeStep.
' MakeStep splits the string into OneStepCode, sets NoStep to the number of parsed steps, appends
' five fixed trailing steps and sets GBOneStepText. PGselect and SGselect must be set before
' MakeStepCodeNormal is called, and callers read OneStepCode and NoStep afterwards.
Partial Module SuMakeStep
    ''' <summary>
    ''' OneStepCode must accept indices up to NoStep + 5. The input may hold at most nine colons,
    ''' because colon positions are stored in ichi at indices 1 to 9.
    ''' </summary>
    Private Sub MakeStep(ByVal ss As String)
        'ssを解釈して、操作ステップに分ける
        '最後にスペースグループ 名　を加える
        GBOneStepText = "OneStep==>" & SGselect & "{" & ss & "}"
        Dim ichi(9) As Integer
        Dim i As Integer
        ' Resets slots 1 to 10 so that text from an earlier call does not survive in those slots.
        For i = 1 To 10
            OneStepCode(i) = ""
        Next i
        Dim kazu As Integer
        kazu = 0
        Dim LL As Integer
        LL = Len(ss)
        ' Stores the 1-based position of each colon in ichi, in order; kazu ends as the colon
        ' count.
        For i = 1 To LL
            If Mid(ss, i, 1) = ":" Then
                kazu = kazu + 1
                ichi(kazu) = i
            End If
        Next i
        ' With no colon the whole string is one untrimmed step, so an empty ss from an unmatched
        ' symbol gives one empty step.
        If kazu = 0 Then
            OneStepCode(1) = ss
            NoStep = 1
            GoTo L1
        End If
        NoStep = kazu + 1
        ' The first step runs up to the first colon and is not trimmed, while every later step is
        ' trimmed.
        OneStepCode(1) = Mid(ss, 1, ichi(1) - 1)
        ' Example: "000-Rc2:xx0-m" has one colon at 8, so NoStep = 2, step 1 = "000-Rc2" and step
        ' 2 = Mid(ss, 9, 13 - 8) = "xx0-m".
        For i = 1 To kazu
            If i = kazu Then
                OneStepCode(i + 1) = Trim(Mid(ss, ichi(i) + 1, Len(ss) - ichi(i)))
            Else
                ' A middle step spans from just after colon i to just before colon i+1; for
                ' "q00-Rc2:xx0-a:q00-Rc2", with colons at 8 and 14, this is Mid(ss, 9, 5) =
                ' "xx0-a".
                OneStepCode(i + 1) = Trim(Mid(ss, ichi(i) + 1, ichi(i + 1) - ichi(i) - 1))
            End If
        Next i
L1:
        ' The five fixed steps always follow the parsed ones in this order, so for NoStep = 2 they
        ' fill slots 3 to 7; NoStep does not count them.
        OneStepCode(NoStep + 1) = "ReArrange"
        OneStepCode(NoStep + 2) = "Copy"
        OneStepCode(NoStep + 3) = "Trim"
        OneStepCode(NoStep + 4) = "General Position"
        OneStepCode(NoStep + 5) = "Again"
    End Sub

    Public Sub MakeStepCodeNormal()
        ' A point group symbol that matches no Case calls nothing, which leaves OneStepCode,
        ' NoStep and GBOneStepText as an earlier call left them.
        Select Case PGselect
            ' Several point groups share MakeStep1, which then branches on the space group symbol.
            Case "1", "1*", "2", "1m", "2/m", "222" ''pg1-1
                MakeStep1() '対称操作を決定するサブルーチン
            Case "2m" 'pg1-2
                makestep2()
            Case "222/m" 'pg1-3
                makestep3()
            Case "4", "4*", "4/m", "422"
                makestep4()
            Case "4m", "4*22*"
                makestep5()
            Case "422/m"
                makestep6()
            Case "3", "3*", "322", "3m", "3*22*"
                makestep7()
            Case "6", "6*", "6/m", "622", "6m", "6*22*", "622/m"
                makestep8()
            Case "233", "23*3*", "432", "4*32*", "43*2*"
                makestep9()
            Case "平行四邊形", "六邊形", "正方形", "長方形"
                makestep10()
            Case "點群"
                makestep11()
        End Select
    End Sub
    ''' <summary>
    ''' Maps each space group symbol to its step string, and different symbols may share a string,
    ''' as "P 2 2 2", "C 2 2 2", "F 2 2 2" and "I 2 2 2" do.
    ''' </summary>
    Private Sub MakeStep1()
        Dim ss As String
        ' Stays empty when SGselect matches no Case, which MakeStep turns into one empty step plus
        ' the fixed steps.
        ss = ""
        Select Case SGselect
            Case "P 1"
                ss = "1"
            Case "P 1*"
                ss = "000-1*" '"1*"自己逆1
            Case "P 1 1 2" ' 1-1 ok
                ss = "000-Rc2"
            Case "P 1 1 21" ' 1-2 ok
                ss = "000-Rc21"
            Case "A 1 1 2"
                ss = "000-Rc2"
            Case "P 1 1 m" ' 1-3 ok
                ss = "xx0-m"
            Case "P 1 1 a" ' 1-4 ok
                ss = "xx0-a"
            Case "A 1 1 m"
                ss = "xx0-m"
            Case "A 1 1 a"
                ss = "xx0-a"
            Case "P 1 1 2/m" ' 1-5 ok
                ss = "000-Rc2:xx0-m"   ' (2+4)s2+(1)actual
            Case "P 1 1 21/m" ' 1-6 ok
                ss = "000-Rc21:xxq-m"
            Case "A 1 1 2/m"
                ss = "000-Rc2:xx0-m"
            Case "P 1 1 2/a" ' 1-7 ok
                ss = "q00-Rc2:xx0-a:q00-Rc2"
            Case "P 1 1 21/a"
                ' A token without a dash, such as "1*" here, is split out by MakeStep as its own
                ' step like any other.
                ss = "1*:q00-Rc21:xxq-a:q00-Rc21"
            Case "A 1 1 2/a"
                ss = "q00-Rc2:xx0-a:q00-Rc2"
            Case "P 2 2 2"
                ss = "000-Rc2:000-Ra2:000-Rb2"
            Case "P 2 2 21"
                ss = "000-Rc21:000-Ra2:00q-Rb2"
            Case "P 21 21 2"
                ss = "000-Rc2:0q0-Ra21:q00-Rb21"
            Case "P 21 21 21" ' 4-3
                ss = "q00-Rc21:0q0-Ra21:00q-Rb21"
            Case "C 2 2 21"
                ss = "000-Rc21:000-Ra2:00q-Rb2"
            Case "C 2 2 2"
                ss = "000-Rc2:000-Ra2:000-Rb2"
            Case "F 2 2 2"
                ss = "000-Rc2:000-Ra2:000-Rb2"
            Case "I 2 2 2"
                ss = "000-Rc2:000-Ra2:000-Rb2"
            Case "I 21 21 21"
                ss = "q00-Rc21:00q-Ra2:00q-Rb21"
        End Select
        MakeStep(ss)
    End Sub
    Private Sub makestep2()
        Dim ss As String
        ss = ""
        Select Case SGselect
            Case "P m m 2"
                ss = "000-Rc2:0xx-m:x0x-m"
            Case "P m c 21"
                ss = "000-Rc21:0xx-m:x0x-c"
            Case "P c c 2"
                ss = "000-Rc2:0xx-c:x0x-c"
            Case "P m a 2"
                ss = "000-Rc2:qxx-m:x0x-a"
            Case "P c a 21"
                ss = "000-Rc21:qxx-c:x0x-a"
            Case "P n c 2"
                ss = "000-Rc2:0xx-n:xqx-c"
            Case "P m n 21"
                ss = "0xx-m:q00-Rc21:x0x-n"
            Case "P b a 2" ' 5-7
                ss = "000-Rc2:qxx-b:xqx-a"
            Case "P n a 21"
                ss = "000-Rc21:qxx-n:xqx-a"
            Case "P n n 2"
                ss = "000-Rc2:qxx-n:xqx-n"
            Case "C m m 2" ' 5-10
                ss = "000-Rc2:0xx-m:x0x-m"
            Case "C m c 21"
                ss = "000-Rc21:0xx-m:x0x-c"
            Case "C c c 2"
                ss = "000-Rc2:0xx-c:x0x-c"
            Case "A m m 2"
                ss = "000-Rc2:0xx-m:x0x-m"
            Case "A b m 2"
                ss = "000-Rc2:0q0-Rc21:0xx-b:xqx-m"
            Case "A m a 2"
                ss = "000-Rc2:qxx-m:x0x-a"
            Case "A b a 2" ' 5-17
                ss = "000-Rc2:x0x-n:qxx-b"
            Case "F m m 2" ' 5-22
                ss = "000-Rc2:0xx-m:x0x-m"
            Case "F d d 2" ' 5-24
                ss = "000-Rc2:1xx-d:x1x-d"
            Case "I m m 2" ' 5-28
                ss = "000-Rc2:0xx-m:x0x-m"
            Case "I b a 2"
                ss = "000-Rc2:qxx-b:xqx-a:qq0-Rc21"
            Case "I m a 2"
                ss = "000-Rc2:qxx-m:x0x-a:qq0-Rc21"
        End Select
        MakeStep(ss)
    End Sub
    ''' <summary>
    ''' The longest strings here, such as the one for "C 2/m 2/m 2/a" with five colons, give NoStep
    ''' = 6 and put the fixed steps in slots 7 to 11.
    ''' </summary>
    Private Sub makestep3()
        Dim ss As String
        ss = ""
        Select Case SGselect
            Case "P 2/m 2/m 2/m"
                ss = "000-Rc2:xx0-m:000-Ra2:000-Rb2"
            Case "P 2/n 2/n 2/n"
                ss = "000-Rc2:000-Ra2:000-Rb2:xxq-n"
            Case "P 2/c 2/c 2/m"
                ss = "000-Rc2:xx0-m:00q-Ra2:00q-Rb2"
            Case "P 2/b 2/a 2/n"
                ss = "000-Rc2:000-Ra2:000-Rb2:xx0-n"
            Case "P 21/m 2/m 2/a"
                ss = "q00-Rc2:000-Ra21:000-Rb2:qxx-m:x0x-m:xx0-a"
            Case "P 2/n 21/n 2/a"
                ss = "000-1*:q00-Rc2:0qq-Ra2:q0q-Rb21:xx0-a"
            Case "P 2/m 2/n 21/a"
                ss = "q00-Rc21:000-Ra2:q0q-Rb2:xxq-a:0xx-m:x0x-n"
            Case "P 21/c 2/c 2/a"
                ss = "q00-Rc2:x0x-c:00q-Rb2:00q-Ra21"
            Case "P 21/b 21/a 2/m"
                ss = "000-Rc2:xx0-m:0q0-Ra21"
            Case "P 21/c 21/c 2/n" ' 128-6
                ss = "000-1*:qq0-Rc2:00q-Ra21:qxx-c"
            Case "P 2/b 21/c 21/m" '126-3
                ss = "000-Rc21:xxq-m:0xx-b"
            Case "P 21/n 21/n 2/m" ' 129-6
                ss = "000-Rc2:xx0-m:0qq-Ra21:q0q-Rb21"
            Case "P 21/m 21/m 2/n" ' 130-7
                ss = "000-Rc2:0xx-m:q00-Rb21:0q0-Ra21"
            Case "P 21/b 2/c 21/n" ' 133-5
                ss = "000-1*:qq0-Rc21:x0x-c:0q0-Ra21:00q-Rb2"
            Case "P 21/b 21/c 21/a" ' 136-8
                ss = "000-1*:q00-Rc21:xqx-c:0q0-Ra21"
            Case "P 21/n 21/m 21/a" ' 138-10
                ss = "000-1*:q00-Rc21:0qq-Ra21:000-Rb21:xxq-a"
            Case "C 2/m 2/c 21/m"
                ss = "000-Rc21:xxq-m:000-Ra2:00q-Rb2"
            Case "C 2/m 2/c 21/a"
                ss = "000-1*:q00-Rc21:000-Ra2:00q-Rb21:0xx-m"
            Case "C 2/m 2/m 2/m"
                ss = "000-Rc2:0xx-m:xx0-m:000-Ra2:000-Rb2"
            Case "C 2/c 2/c 2/m"
                ss = "000-Rc2:xx0-m:00q-Ra2:00q-Rb2"
            Case "C 2/m 2/m 2/a"
                ss = "000-1*:q00-Rc2:000-Ra2:0xx-m:q00-Rb2:0q0-Ra21"
            Case "C 2/c 2/c 2/a"
                ss = "000-Rc2:000-Ra2:000-Rb2:xxq-a:0q0-Ra21:q00-Rb21"
            Case "F 2/m 2/m 2/m"
                ss = "000-Rc2:000-Ra2:000-Rb2:xx0-m"
            Case "F 2/d 2/d 2/d"
                ss = "000-Rc2:000-Ra2:000-Rb2:xx1-d"
            Case "I 2/m 2/m 2/m"
                ss = "000-Rc2:000-Ra2:000-Rb2:xx0-m"
            Case "I 2/b 2/a 2/m"
                ss = "000-Rc2:xx0-m:00q-Ra2:q00-Rb21"
            Case "I 2/b 2/c 2/a"
                ss = "0q0-Rc2:00q-Ra2:00q-Rb21:xxq-a:q00-Rb2"
            Case "I 2/m 2/m 2/a"
                ss = "0q0-Rc2:000-Ra2:0xx-m:xxq-a"
        End Select
        MakeStep(ss)
    End Sub

End Module
