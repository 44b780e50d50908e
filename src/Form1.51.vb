' Handles clicks on two large groups of buttons: the clicked button's caption is copied into a
' shared selection string (S230Select or M230Select), and 斜方晶230S or 斜方晶230M is then called with
' that string set. Other handlers cycle the polyhedron plot mode and redraw, rebuild the display
' through MeUpdate, and save or load the problem data. 檔案Store writes the shared arrays pTestS,
' pTestPP, pTestData and pTestPPSmall to a text file in a fixed nested order. WWCLEARDATA zeroes
' those arrays for every problem up to pTest已有題數 through WWpTestDataInitial. All of this state
' lives in fields of the partial class Form1 declared elsewhere.
Option Explicit On 

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves the 79 buttons OneStepSRotation00 to OneStepSRotation78. It runs every If
    ''' test independently rather than an ElseIf chain. The sender is a single object, so at most
    ''' one test matches and S230Select ends up as that button's Text. A button added to the Handles
    ''' list also needs its own If block, or S230Select stays empty when 斜方晶230S runs.
    ''' </summary>
    Private Sub OneStepSRotation00_Click(sender As System.Object, e As System.EventArgs) Handles _
        OneStepSRotation00.Click, OneStepSRotation01.Click, OneStepSRotation02.Click, OneStepSRotation03.Click, _
        OneStepSRotation04.Click, OneStepSRotation05.Click, OneStepSRotation06.Click, OneStepSRotation07.Click, OneStepSRotation08.Click, _
        OneStepSRotation09.Click, OneStepSRotation10.Click, OneStepSRotation11.Click, OneStepSRotation12.Click, OneStepSRotation13.Click, _
        OneStepSRotation14.Click, OneStepSRotation15.Click, OneStepSRotation16.Click, OneStepSRotation17.Click, OneStepSRotation18.Click, _
        OneStepSRotation19.Click, OneStepSRotation20.Click, OneStepSRotation21.Click, OneStepSRotation22.Click, OneStepSRotation23.Click, _
        OneStepSRotation24.Click, OneStepSRotation25.Click, OneStepSRotation26.Click, OneStepSRotation27.Click, OneStepSRotation28.Click, _
        OneStepSRotation29.Click, OneStepSRotation30.Click, OneStepSRotation31.Click, OneStepSRotation32.Click, OneStepSRotation33.Click, _
        OneStepSRotation34.Click, OneStepSRotation35.Click, OneStepSRotation36.Click, OneStepSRotation37.Click, OneStepSRotation38.Click, _
        OneStepSRotation39.Click, OneStepSRotation40.Click, OneStepSRotation41.Click, OneStepSRotation42.Click, OneStepSRotation43.Click, _
        OneStepSRotation44.Click, OneStepSRotation45.Click, OneStepSRotation46.Click, OneStepSRotation47.Click, OneStepSRotation48.Click, _
        OneStepSRotation49.Click, OneStepSRotation50.Click, OneStepSRotation51.Click, OneStepSRotation52.Click, OneStepSRotation53.Click, _
        OneStepSRotation54.Click, OneStepSRotation55.Click, OneStepSRotation56.Click, OneStepSRotation57.Click, OneStepSRotation58.Click, _
        OneStepSRotation59.Click, OneStepSRotation60.Click, OneStepSRotation61.Click, OneStepSRotation62.Click, OneStepSRotation63.Click, _
        OneStepSRotation64.Click, OneStepSRotation65.Click, OneStepSRotation66.Click, OneStepSRotation67.Click, OneStepSRotation68.Click, _
        OneStepSRotation69.Click, OneStepSRotation70.Click, OneStepSRotation71.Click, OneStepSRotation72.Click, OneStepSRotation73.Click, _
        OneStepSRotation74.Click, OneStepSRotation75.Click, OneStepSRotation76.Click, OneStepSRotation77.Click, OneStepSRotation78.Click
        ' Clearing first means that a sender with no matching If reaches 斜方晶230S with an empty
        ' S230Select rather than the caption from an earlier click.
        S230Select = ""
        ' Control does not override Equals, so this is a reference comparison with the button
        ' object that raised the event. Two buttons with the same caption are still told apart
        ' here.
        If sender.Equals(OneStepSRotation00) Then
            S230Select = OneStepSRotation00.Text
        End If
        If sender.Equals(OneStepSRotation01) Then
            S230Select = OneStepSRotation01.Text
        End If
        If sender.Equals(OneStepSRotation02) Then
            S230Select = OneStepSRotation02.Text
        End If
        If sender.Equals(OneStepSRotation03) Then
            S230Select = OneStepSRotation03.Text
        End If
        If sender.Equals(OneStepSRotation04) Then
            S230Select = OneStepSRotation04.Text
        End If
        If sender.Equals(OneStepSRotation05) Then
            S230Select = OneStepSRotation05.Text
        End If
        If sender.Equals(OneStepSRotation06) Then
            S230Select = OneStepSRotation06.Text
        End If
        If sender.Equals(OneStepSRotation07) Then
            S230Select = OneStepSRotation07.Text
        End If
        If sender.Equals(OneStepSRotation08) Then
            S230Select = OneStepSRotation08.Text
        End If
        If sender.Equals(OneStepSRotation09) Then
            S230Select = OneStepSRotation09.Text
        End If
        If sender.Equals(OneStepSRotation10) Then
            S230Select = OneStepSRotation10.Text
        End If
        If sender.Equals(OneStepSRotation11) Then
            S230Select = OneStepSRotation11.Text
        End If
        If sender.Equals(OneStepSRotation12) Then
            S230Select = OneStepSRotation12.Text
        End If
        If sender.Equals(OneStepSRotation13) Then
            S230Select = OneStepSRotation13.Text
        End If
        If sender.Equals(OneStepSRotation14) Then
            S230Select = OneStepSRotation14.Text
        End If
        If sender.Equals(OneStepSRotation15) Then
            S230Select = OneStepSRotation15.Text
        End If
        If sender.Equals(OneStepSRotation16) Then
            S230Select = OneStepSRotation16.Text
        End If
        If sender.Equals(OneStepSRotation17) Then
            S230Select = OneStepSRotation17.Text
        End If
        If sender.Equals(OneStepSRotation18) Then
            S230Select = OneStepSRotation18.Text
        End If
        If sender.Equals(OneStepSRotation19) Then
            S230Select = OneStepSRotation19.Text
        End If
        If sender.Equals(OneStepSRotation20) Then
            S230Select = OneStepSRotation20.Text
        End If
        If sender.Equals(OneStepSRotation21) Then
            S230Select = OneStepSRotation21.Text
        End If
        If sender.Equals(OneStepSRotation22) Then
            S230Select = OneStepSRotation22.Text
        End If
        If sender.Equals(OneStepSRotation23) Then
            S230Select = OneStepSRotation23.Text
        End If
        If sender.Equals(OneStepSRotation24) Then
            S230Select = OneStepSRotation24.Text
        End If
        If sender.Equals(OneStepSRotation25) Then
            S230Select = OneStepSRotation25.Text
        End If
        If sender.Equals(OneStepSRotation26) Then
            S230Select = OneStepSRotation26.Text
        End If
        If sender.Equals(OneStepSRotation27) Then
            S230Select = OneStepSRotation27.Text
        End If
        If sender.Equals(OneStepSRotation28) Then
            S230Select = OneStepSRotation28.Text
        End If
        If sender.Equals(OneStepSRotation29) Then
            S230Select = OneStepSRotation29.Text
        End If
        If sender.Equals(OneStepSRotation30) Then
            S230Select = OneStepSRotation30.Text
        End If
        If sender.Equals(OneStepSRotation31) Then
            S230Select = OneStepSRotation31.Text
        End If
        If sender.Equals(OneStepSRotation32) Then
            S230Select = OneStepSRotation32.Text
        End If
        If sender.Equals(OneStepSRotation33) Then
            S230Select = OneStepSRotation33.Text
        End If
        If sender.Equals(OneStepSRotation34) Then
            S230Select = OneStepSRotation34.Text
        End If
        If sender.Equals(OneStepSRotation35) Then
            S230Select = OneStepSRotation35.Text
        End If
        If sender.Equals(OneStepSRotation36) Then
            S230Select = OneStepSRotation36.Text
        End If
        If sender.Equals(OneStepSRotation37) Then
            S230Select = OneStepSRotation37.Text
        End If
        If sender.Equals(OneStepSRotation38) Then
            S230Select = OneStepSRotation38.Text
        End If
        If sender.Equals(OneStepSRotation39) Then
            S230Select = OneStepSRotation39.Text
        End If
        If sender.Equals(OneStepSRotation40) Then
            S230Select = OneStepSRotation40.Text
        End If
        If sender.Equals(OneStepSRotation41) Then
            S230Select = OneStepSRotation41.Text
        End If
        If sender.Equals(OneStepSRotation42) Then
            S230Select = OneStepSRotation42.Text
        End If
        If sender.Equals(OneStepSRotation43) Then
            S230Select = OneStepSRotation43.Text
        End If
        If sender.Equals(OneStepSRotation44) Then
            S230Select = OneStepSRotation44.Text
        End If
        If sender.Equals(OneStepSRotation45) Then
            S230Select = OneStepSRotation45.Text
        End If
        If sender.Equals(OneStepSRotation46) Then
            S230Select = OneStepSRotation46.Text
        End If
        If sender.Equals(OneStepSRotation47) Then
            S230Select = OneStepSRotation47.Text
        End If
        If sender.Equals(OneStepSRotation48) Then
            S230Select = OneStepSRotation48.Text
        End If
        If sender.Equals(OneStepSRotation49) Then
            S230Select = OneStepSRotation49.Text
        End If
        If sender.Equals(OneStepSRotation50) Then
            S230Select = OneStepSRotation50.Text
        End If
        If sender.Equals(OneStepSRotation51) Then
            S230Select = OneStepSRotation51.Text
        End If
        If sender.Equals(OneStepSRotation52) Then
            S230Select = OneStepSRotation52.Text
        End If
        If sender.Equals(OneStepSRotation53) Then
            S230Select = OneStepSRotation53.Text
        End If
        If sender.Equals(OneStepSRotation54) Then
            S230Select = OneStepSRotation54.Text
        End If
        If sender.Equals(OneStepSRotation55) Then
            S230Select = OneStepSRotation55.Text
        End If
        If sender.Equals(OneStepSRotation56) Then
            S230Select = OneStepSRotation56.Text
        End If
        If sender.Equals(OneStepSRotation57) Then
            S230Select = OneStepSRotation57.Text
        End If
        If sender.Equals(OneStepSRotation58) Then
            S230Select = OneStepSRotation58.Text
        End If
        If sender.Equals(OneStepSRotation59) Then
            S230Select = OneStepSRotation59.Text
        End If
        If sender.Equals(OneStepSRotation60) Then
            S230Select = OneStepSRotation60.Text
        End If
        If sender.Equals(OneStepSRotation61) Then
            S230Select = OneStepSRotation61.Text
        End If
        If sender.Equals(OneStepSRotation62) Then
            S230Select = OneStepSRotation62.Text
        End If
        If sender.Equals(OneStepSRotation63) Then
            S230Select = OneStepSRotation63.Text
        End If
        If sender.Equals(OneStepSRotation64) Then
            S230Select = OneStepSRotation64.Text
        End If
        If sender.Equals(OneStepSRotation65) Then
            S230Select = OneStepSRotation65.Text
        End If
        If sender.Equals(OneStepSRotation66) Then
            S230Select = OneStepSRotation66.Text
        End If
        If sender.Equals(OneStepSRotation67) Then
            S230Select = OneStepSRotation67.Text
        End If
        If sender.Equals(OneStepSRotation68) Then
            S230Select = OneStepSRotation68.Text
        End If
        If sender.Equals(OneStepSRotation69) Then
            S230Select = OneStepSRotation69.Text
        End If
        If sender.Equals(OneStepSRotation70) Then
            S230Select = OneStepSRotation70.Text
        End If
        If sender.Equals(OneStepSRotation71) Then
            S230Select = OneStepSRotation71.Text
        End If
        If sender.Equals(OneStepSRotation72) Then
            S230Select = OneStepSRotation72.Text
        End If
        If sender.Equals(OneStepSRotation73) Then
            S230Select = OneStepSRotation73.Text
        End If
        If sender.Equals(OneStepSRotation74) Then
            S230Select = OneStepSRotation74.Text
        End If
        If sender.Equals(OneStepSRotation75) Then
            S230Select = OneStepSRotation75.Text
        End If
        If sender.Equals(OneStepSRotation76) Then
            S230Select = OneStepSRotation76.Text
        End If
        If sender.Equals(OneStepSRotation77) Then
            S230Select = OneStepSRotation77.Text
        End If
        If sender.Equals(OneStepSRotation78) Then
            S230Select = OneStepSRotation78.Text
        End If
        斜方晶230S()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Handles 44 mirror buttons: 00 to 08, 10 to 18, 20 to 39 and 41 to 46, so numbers 09, 19 and
    ''' 40 are not wired. M230Select is not cleared beforehand. Each button in the Handles list has
    ''' a matching If below, so every click overwrites it before 斜方晶230M is called. Keep the Handles
    ''' list and the If blocks in step when adding or removing buttons.
    ''' </summary>
    Private Sub OneStepMirror00_Click(sender As System.Object, e As System.EventArgs) Handles _
        OneStepMirror00.Click, OneStepMirror01.Click, OneStepMirror02.Click, OneStepMirror03.Click, OneStepMirror04.Click, _
        OneStepMirror05.Click, OneStepMirror06.Click, OneStepMirror07.Click, OneStepMirror08.Click, OneStepMirror10.Click, _
        OneStepMirror11.Click, OneStepMirror12.Click, OneStepMirror13.Click, OneStepMirror14.Click, OneStepMirror15.Click, _
        OneStepMirror16.Click, OneStepMirror17.Click, OneStepMirror18.Click, OneStepMirror20.Click, OneStepMirror21.Click, _
        OneStepMirror22.Click, OneStepMirror23.Click, OneStepMirror24.Click, OneStepMirror25.Click, OneStepMirror26.Click, _
        OneStepMirror27.Click, OneStepMirror28.Click, OneStepMirror29.Click, OneStepMirror30.Click, OneStepMirror31.Click, _
        OneStepMirror32.Click, OneStepMirror33.Click, OneStepMirror34.Click, OneStepMirror35.Click, OneStepMirror36.Click, _
        OneStepMirror37.Click, OneStepMirror38.Click, OneStepMirror39.Click, OneStepMirror41.Click, OneStepMirror42.Click, _
        OneStepMirror43.Click, OneStepMirror44.Click, OneStepMirror45.Click, OneStepMirror46.Click
        ' The same reference test on sender as in the rotation handler; only the assigned field
        ' and the routine called afterwards differ.
        If sender.Equals(OneStepMirror00) Then
            M230Select = OneStepMirror00.Text
        End If
        If sender.Equals(OneStepMirror01) Then
            M230Select = OneStepMirror01.Text
        End If
        If sender.Equals(OneStepMirror02) Then
            M230Select = OneStepMirror02.Text
        End If
        If sender.Equals(OneStepMirror03) Then
            M230Select = OneStepMirror03.Text
        End If
        If sender.Equals(OneStepMirror04) Then
            M230Select = OneStepMirror04.Text
        End If
        If sender.Equals(OneStepMirror05) Then
            M230Select = OneStepMirror05.Text
        End If
        If sender.Equals(OneStepMirror06) Then
            M230Select = OneStepMirror06.Text
        End If
        If sender.Equals(OneStepMirror07) Then
            M230Select = OneStepMirror07.Text
        End If
        If sender.Equals(OneStepMirror08) Then
            M230Select = OneStepMirror08.Text
        End If
        If sender.Equals(OneStepMirror10) Then
            M230Select = OneStepMirror10.Text
        End If
        If sender.Equals(OneStepMirror11) Then
            M230Select = OneStepMirror11.Text
        End If
        If sender.Equals(OneStepMirror12) Then
            M230Select = OneStepMirror12.Text
        End If
        If sender.Equals(OneStepMirror13) Then
            M230Select = OneStepMirror13.Text
        End If
        If sender.Equals(OneStepMirror14) Then
            M230Select = OneStepMirror14.Text
        End If
        If sender.Equals(OneStepMirror15) Then
            M230Select = OneStepMirror15.Text
        End If
        If sender.Equals(OneStepMirror16) Then
            M230Select = OneStepMirror16.Text
        End If
        If sender.Equals(OneStepMirror17) Then
            M230Select = OneStepMirror17.Text
        End If
        If sender.Equals(OneStepMirror18) Then
            M230Select = OneStepMirror18.Text
        End If
        If sender.Equals(OneStepMirror20) Then
            M230Select = OneStepMirror20.Text
        End If
        If sender.Equals(OneStepMirror21) Then
            M230Select = OneStepMirror21.Text
        End If
        If sender.Equals(OneStepMirror22) Then
            M230Select = OneStepMirror22.Text
        End If
        If sender.Equals(OneStepMirror23) Then
            M230Select = OneStepMirror23.Text
        End If
        If sender.Equals(OneStepMirror24) Then
            M230Select = OneStepMirror24.Text
        End If
        If sender.Equals(OneStepMirror25) Then
            M230Select = OneStepMirror25.Text
        End If
        If sender.Equals(OneStepMirror26) Then
            M230Select = OneStepMirror26.Text
        End If
        If sender.Equals(OneStepMirror27) Then
            M230Select = OneStepMirror27.Text
        End If
        If sender.Equals(OneStepMirror28) Then
            M230Select = OneStepMirror28.Text
        End If
        If sender.Equals(OneStepMirror29) Then
            M230Select = OneStepMirror29.Text
        End If
        If sender.Equals(OneStepMirror30) Then
            M230Select = OneStepMirror30.Text
        End If
        If sender.Equals(OneStepMirror31) Then
            M230Select = OneStepMirror31.Text
        End If
        If sender.Equals(OneStepMirror32) Then
            M230Select = OneStepMirror32.Text
        End If
        If sender.Equals(OneStepMirror33) Then
            M230Select = OneStepMirror33.Text
        End If
        If sender.Equals(OneStepMirror34) Then
            M230Select = OneStepMirror34.Text
        End If
        If sender.Equals(OneStepMirror35) Then
            M230Select = OneStepMirror35.Text
        End If
        If sender.Equals(OneStepMirror36) Then
            M230Select = OneStepMirror36.Text
        End If
        If sender.Equals(OneStepMirror37) Then
            M230Select = OneStepMirror37.Text
        End If
        If sender.Equals(OneStepMirror38) Then
            M230Select = OneStepMirror38.Text
        End If
        If sender.Equals(OneStepMirror39) Then
            M230Select = OneStepMirror39.Text
        End If
        If sender.Equals(OneStepMirror41) Then
            M230Select = OneStepMirror41.Text
        End If
        If sender.Equals(OneStepMirror42) Then
            M230Select = OneStepMirror42.Text
        End If
        If sender.Equals(OneStepMirror43) Then
            M230Select = OneStepMirror43.Text
        End If
        If sender.Equals(OneStepMirror44) Then
            M230Select = OneStepMirror44.Text
        End If
        If sender.Equals(OneStepMirror45) Then
            M230Select = OneStepMirror45.Text
        End If
        If sender.Equals(OneStepMirror46) Then
            M230Select = OneStepMirror46.Text
        End If
        斜方晶230M()
    End Sub

    ''' <summary>
    ''' Wired to NetPlotMake.Click despite the method name. It only rebuilds the display through
    ''' MeUpdate.
    ''' </summary>
    Private Sub FlatpicMake_Click(sender As System.Object, e As System.EventArgs) Handles NetPlotMake.Click
        MeUpdate()
    End Sub

    ''' <summary>
    ''' Each click advances the polyhedron plot mode through 1, 2, 3 and back to 1, then redraws
    ''' everything with AllPlot.
    ''' </summary>
    Private Sub PlotFaceID_Click_1(sender As System.Object, e As System.EventArgs) Handles PlotPolyhedronMode.Click
        ' Trace: at 3 the increment gives 4, which the next test turns into 1. Starting from 0,
        ' the first click gives 1. The value stays in 1..3 as long as nothing else sets it outside
        ' that range.
        IdPlotFace1 += 1
        If IdPlotFace1 = 4 Then : IdPlotFace1 = 1
        End If
        AllPlot()
    End Sub

    ''' <summary>
    ''' 檔案Store already calls MeUpdate after a successful save, so MeUpdate runs twice on that path.
    ''' If the user cancels the dialog, 檔案Store returns early and only this second call runs.
    ''' </summary>
    Private Sub PtestFile儲存_Click(sender As System.Object, e As System.EventArgs) Handles PtestFile儲存.Click
        檔案Store()
        MeUpdate()
    End Sub

    ''' <summary>
    ''' Asks for a target file, then writes the problem arrays one value per line using PrintLine on
    ''' file channel 2. The number of lines in each block depends on the 第幾圖 and 幾邊形 values written
    ''' just before it. Anything that reads the file back must read those two fields first to know
    ''' how many data lines follow.
    ''' </summary>
    Private Sub 檔案Store()
        Dim 計數, 題號計數, 立體圖 As Integer
        Dim 座標, 小方計數, 頂點 As Integer
        ' Resetting FileName means a cancelled dialog leaves it empty, and the check below then
        ' ends the routine without touching any file.
        SuSaveFile.FileName = ""
        SuSaveFile.Filter = "Text files(*.txt)|*.txt"
        SuSaveFile.FilterIndex = 2
        ' CreatePrompt makes the dialog ask before accepting a file name that does not yet exist.
        SuSaveFile.CreatePrompt = True
        ' CurDir() is the process's current working directory, so the starting folder moves if the
        ' working directory changes during the run.
        SuSaveFile.InitialDirectory = CurDir() & "\展開圖"
        If SuSaveFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' On OK the window caption shows the full path of the chosen file.
            Me.Text = SuSaveFile.FileName
        End If
        If SuSaveFile.FileName = "" Then : Exit Sub
        End If
        ' The chosen path is kept in SuFile.FileNamePathWhole, where other code can read it after
        ' the save.
        SuFile.FileNamePathWhole = SuSaveFile.FileName
        ' This overwrites the first coordinate of problem 0 in memory before writing. The loops
        ' below always start at index 0, so 0.21 is the first pTestData value in the file.
        pTestData(0, 0, 0, 0, 0) = 0.21
        ' OpenMode.Output creates the file or truncates an existing one. Channel 2 must not
        ' already be open when this runs; it is released by FileClose(2) at the end.
        FileOpen(2, SuFile.FileNamePathWhole, OpenMode.Output)

        ' Two fixed header lines come before the problem count.
        PrintLine(2, "3*********** =================================================")
        PrintLine(2, "1Composition =================================================")
        ' The count is written once, and the loop then runs 0 To pTest已有題數 inclusive. Example: a
        ' value of 2 writes problems 0, 1 and 2, that is three blocks.
        PrintLine(2, pTest已有題數)
        For 題號計數 = 0 To pTest已有題數
            ' Each problem begins with the three strings pTestS(n, 0) to pTestS(n, 2).
            PrintLine(2, pTestS(題號計數, 0))
            PrintLine(2, pTestS(題號計數, 1))
            PrintLine(2, pTestS(題號計數, 2))
            ' Each problem always has six pTestPP entries, indices 0 to 5, whatever their
            ' contents.
            For 計數 = 0 To 5
                ' These four header fields are written before their data, because 第幾圖 and 幾邊形 set
                ' the loop bounds that follow.
                PrintLine(2, pTestPP(題號計數, 計數).第幾圖)
                PrintLine(2, pTestPP(題號計數, 計數).幾邊形)
                PrintLine(2, pTestPP(題號計數, 計數).來自立體平面)
                PrintLine(2, pTestPP(題號計數, 計數).般12折)
                ' Bounds come from the record itself: 第幾圖 + 1 figures, 幾邊形 + 2 vertices, 4
                ' coordinates each. Example: 第幾圖 = 1 and 幾邊形 = 4 give 2 × 6 × 4 = 48 lines.
                ' WWpTestDataInitial clears figures 0..48 and vertices 0..6, which matches 第幾圖 up
                ' to 48 and 幾邊形 up to 5.
                For 立體圖 = 0 To pTestPP(題號計數, 計數).第幾圖
                    For 頂點 = 0 To pTestPP(題號計數, 計數).幾邊形 + 1
                        For 座標 = 0 To 3
                            PrintLine(2, pTestData(題號計數, 計數, 立體圖, 頂點, 座標))
                        Next
                    Next
                Next
                ' For each figure, ten small entries are written, each as four lines: Pattern,
                ' Rratio, Theda, vertice. Example: 第幾圖 = 1 gives 2 × 10 × 4 = 80 lines after the
                ' coordinates.
                For 立體圖 = 0 To pTestPP(題號計數, 計數).第幾圖
                    For 小方計數 = 0 To 9
                        PrintLine(2, pTestPPSmall(題號計數, 計數, 立體圖, 小方計數).Pattern)
                        PrintLine(2, pTestPPSmall(題號計數, 計數, 立體圖, 小方計數).Rratio)
                        PrintLine(2, pTestPPSmall(題號計數, 計數, 立體圖, 小方計數).Theda)
                        PrintLine(2, pTestPPSmall(題號計數, 計數, 立體圖, 小方計數).vertice)
                    Next
                Next
            Next
        Next
        ' Closing channel 2 flushes the written lines and frees the channel number for later
        ' FileOpen calls.
        FileClose(2)
        MeUpdate()
    End Sub
    ''' <summary>
    ''' 檔案讀取 fills the arrays from a file, and MeUpdate then refreshes the display with the loaded
    ''' data.
    ''' </summary>
    Private Sub PtestFile載入_Click(sender As System.Object, e As System.EventArgs) Handles PtestFile載入.Click
        檔案讀取()
        MeUpdate()
    End Sub
    ''' <summary>
    ''' Resets one problem index: for each of its six faces, the header counts go to zero, the
    ''' source string goes to empty, and every coordinate and small entry goes to 0. Its ranges are
    ''' fixed and do not depend on the current 第幾圖 or 幾邊形. Slots left over from a larger earlier
    ''' shape are therefore cleared too.
    ''' </summary>
    Private Sub WWpTestDataInitial(ByVal 題號 As Integer)
        Dim 計數 As Integer
        Dim 面號 As Integer
        Dim 頂點 As Integer
        Dim 立體圖 As Integer
        For 面號 = 0 To 5
            pTestPP(題號, 面號).第幾圖 = 0
            pTestPP(題號, 面號).幾邊形 = 0
            pTestPP(題號, 面號).來自立體平面 = ""
            ' 立體圖 0..48 and 頂點 0..6 cover every slot 檔案Store can write while 第幾圖 ≤ 48 and 幾邊形 ≤ 5.
            ' Each face clears 49 × 7 × 4 = 1372 coordinate values.
            For 立體圖 = 0 To 48
                For 頂點 = 0 To 6
                    For 計數 = 0 To 3
                        pTestData(題號, 面號, 立體圖, 頂點, 計數) = 0.0
                    Next
                Next
            Next
            ' Ten small entries per figure match the 0 To 9 loop that 檔案Store writes, so 49 × 10
            ' entries are reset per face.
            For 立體圖 = 0 To 48
                For 計數 = 0 To 9
                    pTestPPSmall(題號, 面號, 立體圖, 計數).Pattern = 0
                    pTestPPSmall(題號, 面號, 立體圖, 計數).Rratio = 0
                    pTestPPSmall(題號, 面號, 立體圖, 計數).Theda = 0
                    pTestPPSmall(題號, 面號, 立體圖, 計數).vertice = 0
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Clears every problem from 0 to pTest已有題數 inclusive but leaves the count itself unchanged. It
    ''' then sets VTest題號.Maximum to that count so the control's range matches the existing problem
    ''' indices.
    ''' </summary>
    Private Sub WWCLEARDATA()
        Dim 計數 As Integer

        ' Inclusive bound: with pTest已有題數 = 3, problems 0 to 3 are reset, that is four calls, and
        ' Maximum becomes 3.
        For 計數 = 0 To pTest已有題數
            WWpTestDataInitial(計數)
        Next
        VTest題號.Maximum = pTest已有題數
    End Sub
End Class
