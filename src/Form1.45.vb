' Keeps a set of test questions (題號), each holding options (選項) with a header in pTestPP, per-face
' vertex coordinates in pTestData and ten small-pattern entries per face in pTestPPSmall. An
' option is filled from the current solid or flat drawing, then can be nudged with arrow buttons,
' and questions can be inserted, deleted or swapped, and options swapped within a question.
' Insertion, deletion and question swaps go through WWpTest題號2題號, which copies pTestS and options
' 0 to 5 via WWpTest選項2選項, while question slot 0 serves as scratch space for swaps. Each handler
' ends by redrawing through WWMakeFlatTestPlot or refreshing through VTest題號b.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Captures the drawing into the selected question and option: option 0 takes the solid (立體)
    ''' model with every vertex scaled by Ratio, any other option takes the flat (平面) layout with z
    ''' forced to 0, and in both cases ten small-pattern entries per face are copied before the
    ''' question is replotted.
    ''' </summary>
    Private Sub pTestGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTestGet.Click
        Dim i, n, k As Integer
        Dim p As Integer
        ' Ratio starts at this value and is handed to WWFoundTestRatio before any vertex is
        ' scaled.
        Dim Ratio As Single = 0.41202137

        pTest題號 = VTest題號.Value
        pTest選項 = VTest選項.Value

        WWFoundTestRatio(Ratio)

        If pTest選項 = 0 Then
            pTestPP(pTest題號, pTest選項).第幾圖 = NoOfface1
            pTestPP(pTest題號, pTest選項).幾邊形 = FlatEdgeMake  ''七邊形,{0,1,2,3,4,5,6,7}
            pTestPP(pTest題號, pTest選項).來自立體平面 = "立體"
            pTestPP(pTest題號, pTest選項).般12折 = Suindex.般12折

            ' Solid faces may differ in size, so each face copies jpoint(n) points instead of a
            ' count taken from the header.
            For n = 1 To NoOfface1
                p = jpoint(n)
                For i = 1 To p
                    pTestData(pTest題號, pTest選項, n, i, 1) = xYzP(n, i, 1) * Ratio
                    pTestData(pTest題號, pTest選項, n, i, 2) = xYzP(n, i, 2) * Ratio
                    pTestData(pTest題號, pTest選項, n, i, 3) = xYzP(n, i, 3) * Ratio
                Next i
                For k = 0 To 9
                    pTestPPSmall(pTest題號, pTest選項, n, k).Pattern = SmallStereo(n, k).Pattern
                    pTestPPSmall(pTest題號, pTest選項, n, k).Rratio = SmallStereo(n, k).Rratio
                    pTestPPSmall(pTest題號, pTest選項, n, k).Theda = SmallStereo(n, k).Theda
                    pTestPPSmall(pTest題號, pTest選項, n, k).vertice = SmallStereo(n, k).vertice
                Next k
            Next n
        Else
            pTestPP(pTest題號, pTest選項).第幾圖 = NoFlatFaceMake
            pTestPP(pTest題號, pTest選項).幾邊形 = FlatEdgeMake   ''七邊形,{0,1,2,3,4,5,6,7}
            pTestPP(pTest題號, pTest選項).來自立體平面 = "平面"
            pTestPP(pTest題號, pTest選項).般12折 = Suindex.般12折

            ' Flat faces all share one size, 幾邊形 + 1 points each, the same count the move and copy
            ' routines iterate.
            For n = 1 To pTestPP(pTest題號, pTest選項).第幾圖
                k = pTestPP(pTest題號, pTest選項).幾邊形 + 1
                For i = 1 To k
                    pTestData(pTest題號, pTest選項, n, i, 1) = FlatPPMake(n, i, 1)
                    pTestData(pTest題號, pTest選項, n, i, 2) = FlatPPMake(n, i, 2)
                    pTestData(pTest題號, pTest選項, n, i, 3) = 0#
                Next i
                For k = 0 To 9
                    pTestPPSmall(pTest題號, pTest選項, n, k).Pattern = SmallFlatMake(n, k).Pattern
                    pTestPPSmall(pTest題號, pTest選項, n, k).Rratio = SmallFlatMake(n, k).Rratio
                    pTestPPSmall(pTest題號, pTest選項, n, k).Theda = SmallFlatMake(n, k).Theda
                    pTestPPSmall(pTest題號, pTest選項, n, k).vertice = SmallFlatMake(n, k).vertice
                Next k
            Next n

        End If

        WWMakeFlatTestPlot(pTest題號)
    End Sub

    ''' <summary>
    ''' One handler serves all four arrow buttons; the sender picks a 0.1 step in x or y that is
    ''' added to every stored vertex of the current option, with up being negative y and z never
    ''' changed.
    ''' </summary>
    Private Sub Aup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Aleft.Click, Aright.Click, Adown.Click, Aup.Click
        Dim xInc, yInc As Single
        Dim n, i As Single

        xInc = 0 : yInc = 0 'z-axis is toward screen

        If sender.Equals(Aup) Then
            yInc = -1 / 10
        End If
        If sender.Equals(Adown) Then
            yInc = 1 / 10
        End If
        If sender.Equals(Aright) Then
            xInc = 1 / 10
        End If
        If sender.Equals(Aleft) Then
            xInc = -1 / 10
        End If
        pTest題號 = VTest題號.Value
        pTest選項 = VTest選項.Value

        For n = 1 To pTestPP(pTest題號, pTest選項).第幾圖
            For i = 1 To pTestPP(pTest題號, pTest選項).幾邊形 + 1
                pTestData(pTest題號, pTest選項, n, i, 1) = pTestData(pTest題號, pTest選項, n, i, 1) + xInc
                pTestData(pTest題號, pTest選項, n, i, 2) = pTestData(pTest題號, pTest選項, n, i, 2) + yInc
            Next i
        Next n

        WWMakeFlatTestPlot(pTest題號)
    End Sub

    ''' <summary>
    ''' Inserts a freshly initialized question right after the selected one and selects it.
    ''' </summary>
    Private Sub PtestFile增題_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtestFile增題.Click
        Dim N1, N2 As Integer

        If pTest已有題數 = pTest題數最多 Then
            MsgBox("題數最多" & pTest題數最多 & ",不能再增加了")
            Exit Sub
        End If

        ' Maximum is raised first so the new question number can be selected.
        VTest題號.Maximum = pTest已有題數 + 1

        If pTest已有題數 = VTest題號.Value Then
            pTest已有題數 = VTest題號.Maximum
            VTest題號.Value = pTest已有題數
            WWpTestDataInitial(VTest題號.Value)
        Else
            ' Later questions shift up one slot, walking downward so no question is overwritten
            ' before it is copied; with 5 questions and question 2 selected this copies 5→6, 4→5,
            ' 3→4, then question 3 is initialized and selected.
            For N1 = pTest已有題數 To VTest題號.Value + 1 Step -1
                WWpTest題號2題號(N1, N1 + 1)
            Next
            pTest已有題數 = VTest題號.Maximum
            VTest題號.Value = VTest題號.Value + 1
            WWpTestDataInitial(VTest題號.Value)
        End If
        ' pTestS of the previous question is copied forward after the shift, so the new question
        ' takes its settings.
        pTestS(VTest題號.Value, 1) = pTestS(VTest題號.Value - 1, 1)
        pTestS(VTest題號.Value, 2) = pTestS(VTest題號.Value - 1, 2)

        VTest選項.Value = 0  '''選項從頭開始
        VTest題號b()


    End Sub


    ''' <summary>
    ''' Deletes the selected question after a Yes/No confirmation.
    ''' </summary>
    Private Sub PtestFile刪題_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtestFile刪題.Click
        Dim N1 As Integer
        Dim N題數 As Integer
        If MsgBox("確定要刪去此一題目", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        N題數 = pTest已有題數
        ' With a single question nothing is removed; only the option is reset and the question
        ' redrawn.
        If N題數 = 1 Then
            VTest選項.Value = 0 ''選項從頭開始
            WWMakeFlatTestPlot(pTest已有題數)
        ElseIf N題數 = VTest題號.Value Then
            ''N題數>1 題數
            pTest已有題數 = pTest已有題數 - 1
            ' Value is lowered before Maximum so the selection already lies within the new range.
            VTest題號.Value = pTest已有題數
            VTest題號.Maximum = pTest已有題數
        Else
            ' Each later question moves down one slot, overwriting the deleted one; with 5
            ' questions and question 2 selected this copies 3→2, 4→3, 5→4 and the count becomes 4,
            ' leaving slot 5's data past the count.
            For N1 = VTest題號.Value To pTest已有題數 - 1
                WWpTest題號2題號(N1 + 1, N1)
            Next N1
            pTest已有題數 = pTest已有題數 - 1
            VTest題號.Maximum = pTest已有題數
        End If
        VTest選項.Value = 0  '''選項從頭開始
        VTest題號b()

    End Sub

    Private Sub pTest題號互換_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTest題號互換.Click
        Dim N1, N2 As Integer

        ' Val reads the leading numeric text, so text that does not start with a number yields 0.
        N1 = Val(pTest題號互換box1.Text)
        N2 = Val(pTest題號互換box2.Text)

        ' Question N1 is parked in slot 0 before N2 overwrites it, then the parked copy goes into
        ' N2; doing the second copy first would lose N1.
        WWpTest題號2題號(N1, 0)
        WWpTest題號2題號(N2, N1)
        WWpTest題號2題號(0, N2)

        pTest題號 = VTest題號.Value
        WWMakeFlatTestPlot(pTest題號)
        MeUpdate()
    End Sub

    ''' <summary>
    ''' Copies question n1 into n2: the three pTestS columns and options 0 to 5.
    ''' </summary>
    Private Sub WWpTest題號2題號(ByVal n1題號 As Integer, ByVal n2題號 As Integer)
        Dim n1選項 As Integer

        pTestS(n2題號, 0) = pTestS(n1題號, 0)
        pTestS(n2題號, 1) = pTestS(n1題號, 1)
        pTestS(n2題號, 2) = pTestS(n1題號, 2)
        For n1選項 = 0 To 5
            Call WWpTest選項2選項(n1題號, n1選項, n2題號, n1選項)
        Next n1選項

    End Sub

    Private Sub Ptest選項互換_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ptest選項互換.Click
        Dim N1, N2 As Integer

        N1 = Val(Ptest選項互換box1.Text)
        N2 = Val(Ptest選項互換box2.Text)

        ' Only options of the current question are swapped.
        pTest題號 = VTest題號.Value
        ''-----題號不變
        WWpTest選項2選項(pTest題號, N2, 0, 0)  '由題號=0,選項0暫存
        WWpTest選項2選項(pTest題號, N1, pTest題號, N2)
        WWpTest選項2選項(0, 0, pTest題號, N1)
        WWMakeFlatTestPlot(pTest題號)
        MeUpdate()
    End Sub

    ''' <summary>
    ''' Copies one option to another slot, taking loop bounds from the source header: 第幾圖 faces, 幾邊形
    ''' + 1 points per face, and ten small-pattern entries per face. Destination entries beyond
    ''' those counts keep their old values.
    ''' </summary>
    Private Sub WWpTest選項2選項(ByVal n1題號 As Integer, ByVal n1選項 As Integer, _
                                 ByVal n2題號 As Integer, ByVal n2選項 As Integer)
        Dim n1面序, n1邊序, n0邊序 As Integer
        For n1面序 = 1 To pTestPP(n1題號, n1選項).第幾圖
            For n1邊序 = 1 To pTestPP(n1題號, n1選項).幾邊形 + 1
                pTestData(n2題號, n2選項, n1面序, n1邊序, 1) = pTestData(n1題號, n1選項, n1面序, n1邊序, 1)
                pTestData(n2題號, n2選項, n1面序, n1邊序, 2) = pTestData(n1題號, n1選項, n1面序, n1邊序, 2)
                pTestData(n2題號, n2選項, n1面序, n1邊序, 3) = pTestData(n1題號, n1選項, n1面序, n1邊序, 3)
            Next n1邊序
            For n0邊序 = 0 To 9
                pTestPPSmall(n2題號, n2選項, n1面序, n0邊序).Pattern = pTestPPSmall(n1題號, n1選項, n1面序, n0邊序).Pattern
                pTestPPSmall(n2題號, n2選項, n1面序, n0邊序).Rratio = pTestPPSmall(n1題號, n1選項, n1面序, n0邊序).Rratio
                pTestPPSmall(n2題號, n2選項, n1面序, n0邊序).Theda = pTestPPSmall(n1題號, n1選項, n1面序, n0邊序).Theda
                pTestPPSmall(n2題號, n2選項, n1面序, n0邊序).vertice = pTestPPSmall(n1題號, n1選項, n1面序, n0邊序).vertice
            Next n0邊序
        Next n1面序

        ' The header goes last; the loops above already read their bounds from the source, so the
        ' destination's old counts play no part, and afterwards its counts match the copied data.
        pTestPP(n2題號, n2選項).第幾圖 = pTestPP(n1題號, n1選項).第幾圖
        pTestPP(n2題號, n2選項).幾邊形 = pTestPP(n1題號, n1選項).幾邊形
        pTestPP(n2題號, n2選項).來自立體平面 = pTestPP(n1題號, n1選項).來自立體平面
        pTestPP(n2題號, n2選項).般12折 = pTestPP(n1題號, n1選項).般12折


    End Sub


End Class
