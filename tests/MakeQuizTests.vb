Imports System.Reflection

Public Class MakeQuizTests
    ''' <summary>Right-clicks NetPlotMake at net coordinates (x, y), as a user does on the made net.</summary>
    Private Shared Sub RightClickNet(ByVal f As Form1, ByVal x As Single, ByVal y As Single)
        ' Net coordinates become pixels as centre plus coordinate times scale; with FlatpicMakeCx
        ' 200 and FlatpicMakeScale 50, x = 0.5 lands at pixel 225.
        Dim e As New MouseEventArgs(MouseButtons.Right, 1, CInt(SuDeclar.FlatpicMakeCx + x * SuDeclar.FlatpicMakeScale), CInt(SuDeclar.FlatpicMakeCy + y * SuDeclar.FlatpicMakeScale), 0)
        TestForm.CallPrivate(f, "FlatpicMake_MouseDown", f.NetPlotMake, e)
    End Sub

    ''' <summary>Ticks Make on the cube and grows the net by one face on the first edge of face 1.</summary>
    Private Shared Function MakeCubeNet() As Form1
        Dim f = TestForm.Open()
        TestForm.ChooseForm(f, "Cubic", "43*2*", "100")
        f.ProjectionCheck9.Checked = True
        Application.DoEvents()
        ' The point is the midpoint of the edge from vertex 1 to vertex 2 of face 1, with the
        ' third index choosing x or y; vertices (0, 0) and (1, 0) give (0.5, 0).
        RightClickNet(f, (SuDeclar.FlatPPMake(1, 1, 1) + SuDeclar.FlatPPMake(1, 2, 1)) / 2, (SuDeclar.FlatPPMake(1, 1, 2) + SuDeclar.FlatPPMake(1, 2, 2)) / 2)
        Return f
    End Function

    ''' <summary>Scrolls one of the sheet's scroll bars to v, as a user drags it.</summary>
    Private Shared Sub Scroll(ByVal f As Form1, ByVal bar As ScrollBar, ByVal v As Integer)
        bar.Value = v
        TestForm.CallPrivate(f, bar.Name & "_Scroll", bar, New ScrollEventArgs(ScrollEventType.ThumbPosition, v))
    End Sub

    ''' <summary>
    ''' Answers the file dialog that the next click opens with the given path, and says Yes to the
    ''' create/overwrite question the save dialog asks.
    ''' </summary>
    Private Shared Sub AnswerFileDialog(ByVal dlg As FileDialog, ByVal path As String)
        ' A Windows Forms timer ticks on the UI thread and keeps ticking inside the modal dialog's
        ' message loop, so it can answer a dialog whose opening click has not yet returned.
        Dim t As New Timer With {.Interval = 100}
        ' Keeps the path from being typed and the button clicked more than once; later ticks only
        ' answer message boxes and wait for the dialog to close.
        Dim answered = False
        AddHandler t.Tick,
            Sub()
                For Each o As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If o.GetType().Name = "MessageBoxForm" Then
                        Dim yes = o.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK" OrElse b.Text = "Yes")
                        o.BeginInvoke(New MethodInvoker(AddressOf yes.PerformClick))
                        Return
                    End If
                Next
                ' The dialog's window is read from CommonDialog's non-public "form" field; it is
                ' Nothing until the dialog is shown.
                Dim form = CType(GetType(CommonDialog).GetField("form", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg), Form)
                If form Is Nothing OrElse Not form.Visible Then
                    If answered Then t.Stop()
                    Return
                End If
                If answered Then Return
                answered = True
                ' The path is written into the file name box, read from FileDialog's non-public
                ' field, before the open/save button is pressed.
                CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg), ComboBox).Text = path
                ' Clicked after this tick returns, so the ticks go on while the save dialog asks its question.
                form.BeginInvoke(New MethodInvoker(AddressOf CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg), Button).PerformClick))
            End Sub
        ' The timer must be running before the click that opens the dialog, since that click does
        ' not return until the dialog closes.
        t.Start()
    End Sub

    <Fact>
    Public Sub MadeNetTakenIntoTheSheetSavesAndLoadsBack()
        ' Deleted first so a file left by an earlier run cannot be loaded in place of the one this
        ' test saves.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "quiz-roundtrip.txt")
        IO.File.Delete(path)
        Dim f = MakeCubeNet()
        Dim q = SuDeclar.pTest已有題數
        Dim n As Integer
        Try
            Assert.Equal(2, SuDeclar.NoFlatFaceMake)
            ' Slot 0 takes the diagram with VTest選項 at 0 and slot 1 with it at 1; slot 1 is
            ' checked later as the 平面 one.
            f.VTest選項.Value = 0
            f.pTestGet.PerformClick()
            f.VTest選項.Value = 1
            f.pTestGet.PerformClick()
            n = SuDeclar.pTestPP(q, 1).第幾圖
            Assert.Equal(2, n)
            Scroll(f, f.Vptest框大小, 20)
            AnswerFileDialog(f.SuSaveFile, path)
            f.PtestFile儲存.PerformClick()
        Finally
            f.Close()
        End Try
        ' These values are read after the form has closed, from the shared SuDeclar state, and
        ' loading the file into a new form must give them back.
        Dim sheetS = {SuDeclar.pTestS(q, 0), SuDeclar.pTestS(q, 1), SuDeclar.pTestS(q, 2)}
        Dim solid = SuDeclar.pTestData(q, 0, 1, 2, 1)
        Dim net = SuDeclar.pTestData(q, 1, 2, 3, 2)
        Dim small = SuDeclar.pTestPPSmall(q, 1, 2, 0).Rratio
        Dim faces = SuDeclar.pTestPP(q, 0).第幾圖

        Dim g = TestForm.Open()
        Try
            ' The question is reset and pTestS(q, 1) zeroed in the new form, so the asserts below
            ' can pass only if loading writes them.
            TestForm.CallPrivate(g, "WWpTestDataInitial", q)
            SuDeclar.pTestS(q, 1) = 0
            AnswerFileDialog(g.SuOpenFile, path)
            g.ProjectionCheck9.Checked = True
            g.PtestFile載入.PerformClick()
            Assert.Equal(sheetS, {SuDeclar.pTestS(q, 0), SuDeclar.pTestS(q, 1), SuDeclar.pTestS(q, 2)})
            Assert.Equal(faces, SuDeclar.pTestPP(q, 0).第幾圖)
            Assert.Equal(n, SuDeclar.pTestPP(q, 1).第幾圖)
            Assert.Equal("平面", SuDeclar.pTestPP(q, 1).來自立體平面)
            Assert.Equal(solid, SuDeclar.pTestData(q, 0, 1, 2, 1), 5)
            Assert.Equal(net, SuDeclar.pTestData(q, 1, 2, 3, 2), 5)
            Assert.Equal(small, SuDeclar.pTestPPSmall(q, 1, 2, 0).Rratio, 5)

            ' A version 1 sheet has no count line: questions 0 to 40, each with two sizes and six
            ' one-net diagrams of 幾邊形 0 (two rows of four values).
            Dim v1 As New List(Of String) From {"1Composition"}
            For question = 0 To 40
                v1.AddRange({"17", "5"})
                For diagram = 0 To 5
                    v1.AddRange({"0", "0"})
                    v1.AddRange(Enumerable.Repeat("0", 8))
                Next
            Next
            IO.File.WriteAllLines(path, v1)
            AnswerFileDialog(g.SuOpenFile, path)
            g.PtestFile載入.PerformClick()
            ' If the loader read a count line from this file, every later field would shift and
            ' question 40 would not receive 17.
            Assert.Equal(17, CInt(SuDeclar.pTestS(40, 1)))
        Finally
            g.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SwapAndInsertKeepEachQuestionsSizes()
        Dim f = TestForm.Open()
        Try
            f.ProjectionCheck9.Checked = True
            Array.Clear(SuDeclar.pTestS, 0, SuDeclar.pTestS.Length)
            f.PtestFilePattern.PerformClick()
            Scroll(f, f.Vptest框大小, 20)
            Scroll(f, f.Vptest圖大小, 30)
            f.PtestFile增題.PerformClick()
            Assert.Equal(2, f.VTest題號.Value)
            f.PtestFilePattern.PerformClick()
            Scroll(f, f.Vptest框大小, 40)
            Scroll(f, f.Vptest圖大小, 50)
            ' Question 2 is the 5×1 layout now, question 1 the 3×2 one.
            SuDeclar.pTestS(1, 0) = 1 : SuDeclar.pTestS(2, 0) = 0

            f.pTest題號互換box1.Text = "1"
            f.pTest題號互換box2.Text = "2"
            f.pTest題號互換.PerformClick()
            ' All three values travel with the question: question 1 now has layout 0 with sizes 40
            ' and 50, which were question 2's.
            Assert.Equal({0, 40, 50}, {SuDeclar.pTestS(1, 0), SuDeclar.pTestS(1, 1), SuDeclar.pTestS(1, 2)})
            Assert.Equal({1, 20, 30}, {SuDeclar.pTestS(2, 0), SuDeclar.pTestS(2, 1), SuDeclar.pTestS(2, 2)})

            ' Insert after question 1: the old question 2 moves to 3 with its own settings, and the
            ' new question 2 takes the sizes of question 1.
            f.VTest題號.Value = 1
            f.PtestFile增題.PerformClick()
            Assert.Equal(2, f.VTest題號.Value)
            Assert.Equal(3, SuDeclar.pTest已有題數)
            ' Question 3 holds the old question 2's {1, 20, 30}, and the new question 2 copies
            ' question 1's sizes 40 and 50.
            Assert.Equal({1, 20, 30}, {SuDeclar.pTestS(3, 0), SuDeclar.pTestS(3, 1), SuDeclar.pTestS(3, 2)})
            Assert.Equal({40, 50}, {SuDeclar.pTestS(2, 1), SuDeclar.pTestS(2, 2)})
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AddingToAFullSheetGivesTheProgramsMessage()
        Dim f = TestForm.Open()
        Try
            f.ProjectionCheck9.Checked = True
            SuDeclar.pTest已有題數 = 99
            f.VTest題號.Maximum = 99
            f.VTest題號.Value = 1
            ' MessageOf closes the box the click opens and returns its text; the count after it
            ' shows that nothing was added.
            Assert.Equal("題數最多99,不能再增加了", TestForm.MessageOf(AddressOf f.PtestFile增題.PerformClick))
            Assert.Equal(99, SuDeclar.pTest已有題數)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OneFoldExampleLeavesTheMarkSlotsUsable()
        Dim f = TestForm.Open()
        Try
            f.ProjectionCheck9.Checked = True
            f.PtestFile一摺.PerformClick()
            Assert.Equal(9D, f.SGRID.Maximum)
            Assert.Equal(9D, f.SGRIDF.Maximum)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MarkEditorStoresAChangeAfterReactivation()
        Dim f = TestForm.Open()
        Try
            TestForm.ChooseForm(f, "Cubic", "43*2*", "100")
            TestForm.CallPrivate(f, "OnActivated", EventArgs.Empty)
            ' Picking a value different from the current one makes sure the value really changes:
            ' 5 becomes 6, and anything else becomes 5.
            f.SratioF.Value = If(f.SratioF.Value = 5D, 6D, 5D)
            ' The stored ratio is the control's value divided by 10 (6 gives 0.6), kept in the
            ' slot chosen by SplaneF and SGRIDF.
            Assert.Equal(CSng(f.SratioF.Value / 10), SuDeclar.SmallFlatMake(f.SplaneF.Value, f.SGRIDF.Value).Rratio, 5)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DeletingTheSelectedFaceOfAMadeNetKeepsItsRatio()
        Dim f = MakeCubeNet()
        Try
            Assert.Equal(2, SuDeclar.NoFlatFaceMake)
            f.SplaneF.Value = 2
            ' Right-click inside the newest face opens the menu; choose 刪除 there.
            Dim cx, cy As Single
            ' The average of the face's vertices lies inside the square face, so the right-click
            ' hits face 2 and not an edge.
            For k = 1 To SuDeclar.FlatEdgeMake
                cx += SuDeclar.FlatPPMake(2, k, 1) / SuDeclar.FlatEdgeMake
                cy += SuDeclar.FlatPPMake(2, k, 2) / SuDeclar.FlatEdgeMake
            Next
            RightClickNet(f, cx, cy)
            Dim menu = f.NetPlotMake.ContextMenuStrip
            menu.Show(f.NetPlotMake, Point.Empty)
            Dim item = menu.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "刪除")
            item.Select()
            TestForm.CallPrivate(f, "ContextMenuStrip1_Click", menu, EventArgs.Empty)
            menu.Close()
            Assert.Equal(1, SuDeclar.NoFlatFaceMake)
            Assert.Equal(1D, f.SplaneF.Value)
            ' After the delete, face 1 is selected and SratioF shows its ratio times 10, the
            ' inverse of the division above: Rratio 0.5 shows 5.
            Assert.Equal(CDec(SuDeclar.SmallFlatMake(1, 0).Rratio * 10), f.SratioF.Value)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TwoFoldTurnAboutARawEdgeIsOrthonormal()
        Dim f = TestForm.Open()
        Try
            Dim b(4, 4) As Single
            SuSubFun.make一般轉軸(0, -0.5, 0.5, -25, b)
            For i = 1 To 3
                For j = 1 To 3
                    ' The dot product of rows i and j; for an orthonormal matrix it is 1 when i =
                    ' j and 0 otherwise.
                    Dim dot = b(i, 1) * b(j, 1) + b(i, 2) * b(j, 2) + b(i, 3) * b(j, 3)
                    Assert.Equal(If(i = j, 1.0, 0.0), dot, 5)
                Next
            Next
        Finally
            f.Close()
        End Try
    End Sub
End Class
