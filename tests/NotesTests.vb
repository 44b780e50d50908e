Public Class NotesTests
    ''' <summary>The sheets that have a caption: index = row * 7 + column of the caption grid.</summary>
    Private Shared ReadOnly Sheets() As Integer = {0, 1, 2, 3, 4, 7, 8, 9, 10, 11}

    ''' <summary>Moves the mouse over caption n (or anywhere for n = -1), as the user does.</summary>
    Private Shared Sub Hover(ByVal f As Form1, ByVal n As Integer)
        Dim x = If(n < 0, 10, 300 + 110 * (n Mod 7) + 55), y = If(n < 0, 10, 640 + 20 * (n \ 7) + 10)
        TestForm.CallPrivate(f, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, x, y, 0))
    End Sub

    Private Shared Function OpenNotes() As Form1
        Dim f = TestForm.Open()
        f.PlotMode1.Checked = True
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Goes back to the normal mode before closing, so YNDisplayNotes does not reach the next test.</summary>
    Private Shared Sub CloseNotes(ByVal f As Form1)
        f.PlotMode0.Checked = True
        f.Close()
    End Sub

    ''' <summary>Each sheet is drawn above the caption grid; those of Form1.55.vb (3 and up) also leave
    ''' the Crystal Form box, shown at the start, and the control column (x from 870) white.</summary>
    <Fact>
    Public Sub EachCaptionShowsItsSheetAboveTheGrid()
        Dim f = OpenNotes()
        Try
            Hover(f, -1)
            Dim grid = TestForm.Pixels(f, 640, 749), box = f.StereoPolyhedron.Bounds, w = f.ClientSize.Width
            Assert.True(TestForm.Pixels(f, 0, 640).All(Function(p) p = 255), "an empty page above the captions")
            Assert.Contains(grid, Function(p) p <> 255)
            Assert.True(f.StereoPolyhedron.Visible)
            For Each n In Sheets
                Hover(f, n)
                Dim px = TestForm.Pixels(f, 0, 640)
                Assert.True(px.Any(Function(p) p <> 255), "sheet " & n & " is drawn")
                Assert.True(grid.SequenceEqual(TestForm.Pixels(f, 640, 749)), "sheet " & n & " keeps off the caption grid")
                For i = 0 To px.Length - 1
                    Dim x = (i \ 4) Mod w, y = i \ 4 \ w
                    If n >= 3 And (x >= 870 Or box.Contains(x, y)) Then Assert.True(px(i) = 255, "sheet " & n & " at " & x & ", " & y)
                Next
            Next
        Finally
            CloseNotes(f)
        End Try
    End Sub

    <Fact>
    Public Sub PolyhedronSheetListsEveryNameOfForm()
        Dim f = OpenNotes()
        Try
            Hover(f, 4)
            Dim sheet = TestForm.Pixels(f, 0, 640)
            For i = 1 To 48
                Dim name = SuDeclar.NameOfForm(i)
                SuDeclar.NameOfForm(i) = "X"
                Hover(f, 4)
                SuDeclar.NameOfForm(i) = name
                Assert.False(sheet.SequenceEqual(TestForm.Pixels(f, 0, 640)), "form " & i & " is on the sheet")
            Next
        Finally
            CloseNotes(f)
        End Try
    End Sub

    <Fact>
    Public Sub SheetsLeaveTheViewAndTheMonoclinicSettingAsTheyWere()
        Dim f = OpenNotes()
        Try
            Dim view = CType(SuDeclar.Tmatrix.Clone(), Single(,)), pointColor = SuDeclar.PointColor
            Dim bc = SuDeclar.單斜晶系bc, n14 = SuDeclar.N230(14)
            Hover(f, 7)
            Assert.Equal(view.Cast(Of Single), SuDeclar.Tmatrix.Cast(Of Single))
            Assert.Equal(pointColor, SuDeclar.PointColor)
            Hover(f, 11)
            Assert.Equal(bc, SuDeclar.單斜晶系bc)
            Assert.Equal(n14, SuDeclar.N230(14))
        Finally
            CloseNotes(f)
        End Try
    End Sub
End Class
