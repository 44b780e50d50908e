' Holds the form's event handlers and the drawing code for its reference notes, all working
' through shared state in SuDeclar. ListMiller fills the Miller-index list according to
' SuDeclar.BLselect. Choosing a third-axis entry sets SuDeclar.t3x/t3y/t3z, rebuilds the point and
' line data through SuDataTransfer, and then redraws with AllPlot. The timer and mouse-move
' handlers also end in AllPlot, and the mouse handler stores the pointer position that
' NotesLocation later hit-tests against a 4 by 7 grid of note cells. NotesContents clears the back
' buffer, draws the chosen note page (lattice-fraction rulers or text tables) and then calls
' MeUpdate.
Imports System.Drawing.Drawing2D


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the Miller-index choices for the structure currently named in SuDeclar.BLselect, so
    ''' it must be called again whenever BLselect or SuDeclar.單斜晶系bc changes.
    ''' </summary>
    Sub ListMiller()
        ' The list is cleared first, so calling this again replaces the entries instead of adding
        ' duplicates.
        List米勒指數.Items.Clear()
        ' The general hkl entry is added before the Select, so it appears for every value of
        ' BLselect. If BLselect matches none of the cases, it is the only entry.
        List米勒指數.Items.Add("hkl (432)                              立正六菱斜單三")
        ' Each case adds its own set and order of special index forms. For example, the hk0
        ' example is (210) in most cases but (310) in the 六方晶/菱形晶 case.
        Select Case SuDeclar.BLselect
            Case "立方晶"
                List米勒指數.Items.Add("HHl (H>l 221)                      立正六菱")
                List米勒指數.Items.Add("hhL (h<L 112)                      立正六菱")

                List米勒指數.Items.Add("hk0 (210)                          立正六菱斜單")
                List米勒指數.Items.Add("111                                立")
                List米勒指數.Items.Add("110                                立正六菱")
                List米勒指數.Items.Add("100                                立正六菱斜")


            Case "正方晶"
                List米勒指數.Items.Add("HHl (H>l 221)                      立正六菱")
                List米勒指數.Items.Add("hhL (h<L 112)                      立正六菱")

                List米勒指數.Items.Add("h0l (201)                            正六菱斜單")
                List米勒指數.Items.Add("hk0 (210)                          立正六菱斜單")

                List米勒指數.Items.Add("100                                立正六菱斜")
                List米勒指數.Items.Add("110                                立正六菱")
                List米勒指數.Items.Add("001                                  正六菱斜單")

            Case "六方晶", "菱形晶"
                List米勒指數.Items.Add("h0l (201)                            正六菱斜單")
                List米勒指數.Items.Add("HHl (H>l 221)                      立正六菱")
                List米勒指數.Items.Add("hhL (h<L 112)                      立正六菱")

                List米勒指數.Items.Add("hk0 (310)                          立正六菱斜單")
                List米勒指數.Items.Add("100                                立正六菱斜")
                List米勒指數.Items.Add("110                                立正六菱")
                List米勒指數.Items.Add("001                                  正六菱斜單")

            Case "斜方晶"
                List米勒指數.Items.Add("0kl (021)                                  斜")
                List米勒指數.Items.Add("h0l (201)                            正六菱斜單")
                List米勒指數.Items.Add("hk0 (210)                          立正六菱斜單")
                List米勒指數.Items.Add("100                                立正六菱斜")
                List米勒指數.Items.Add("010                                        斜單")

                List米勒指數.Items.Add("001                                  正六菱斜單")

            Case "單斜晶"
                ' The 單斜晶 list depends on 單斜晶系bc. The value "c" gives the hk0 and 001 entries, and
                ' any other value, including an empty string, gives h0l and 010.
                If SuDeclar.單斜晶系bc = "c" Then
                    List米勒指數.Items.Add("hk0 (210)                     立正六菱斜單")
                    List米勒指數.Items.Add("001                             正六菱斜單")
                Else
                    List米勒指數.Items.Add("h0l (201)                       正六菱斜單")
                    List米勒指數.Items.Add("010                                   斜單")
                End If
        End Select
    End Sub

    Private Sub GB晶體結構_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GB晶體結構.Enter

    End Sub
    ''' <summary>
    ''' If nothing is selected, SelectedIndex is -1, so cryID becomes 0 before cryStructure runs.
    ''' </summary>
    Private Sub 晶體結構cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 晶體結構cmd.Click
        ' The first selected structure is built; its data row is its list index + 1.
        cryID = 晶體結構.SelectedIndex + 1
        ' The plot group is made visible before cryStructure runs, so whatever it draws lands in a
        ' shown container.
        GBStructurePlot.Visible = True
        Call cryStructure()
    End Sub


    ''' <summary>
    ''' Maps the chosen axis label to fractional coordinates in SuDeclar.t3x/t3y/t3z, then rebuilds
    ''' the geometry and redraws. Entries with a free z use 0.6 as the z value. An item that matches
    ''' no case leaves the previous t3 values unchanged, but the rebuild and redraw still run.
    ''' </summary>
    Private Sub ListT3axis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListT3axis.SelectedIndexChanged
        Select Case ListT3axis.SelectedItem
            Case "x   y   z"
                SuDeclar.t3x = 0.3 : SuDeclar.t3y = 0.3 : SuDeclar.t3z = 0.6
            Case "0   0   z"
                SuDeclar.t3x = 0.0 : SuDeclar.t3y = 0.0 : SuDeclar.t3z = 0.6
            Case "1/2 1/2 z"
                SuDeclar.t3x = 0.5 : SuDeclar.t3y = 0.5 : SuDeclar.t3z = 0.6
            Case "0   1/2 z"
                SuDeclar.t3x = 0.0 : SuDeclar.t3y = 0.5 : SuDeclar.t3z = 0.6

            Case "1/2 1/2 1/2"
                SuDeclar.t3x = 0.5 : SuDeclar.t3y = 0.5 : SuDeclar.t3z = 0.5
            Case "0   1/2 1/2"
                SuDeclar.t3x = 0.0 : SuDeclar.t3y = 0.5 : SuDeclar.t3z = 0.5

            Case "1/3 1/3 z"
                ' This entry sets all three coordinates to 1/3, including z, unlike the other
                ' free-z entries.
                SuDeclar.t3x = 1 / 3 : SuDeclar.t3y = 1 / 3 : SuDeclar.t3z = 1 / 3
            Case "0   0   1"
                SuDeclar.t3x = 0.0 : SuDeclar.t3y = 0.0 : SuDeclar.t3z = 1.0
            Case "1   0   0"
                SuDeclar.t3x = 1.0 : SuDeclar.t3y = 0.0 : SuDeclar.t3z = 0.0
            Case "0   1   0"
                SuDeclar.t3x = 0.0 : SuDeclar.t3y = 1.0 : SuDeclar.t3z = 0.0
        End Select
        ' The coordinates are assigned first so that this rebuild and the two UaddxToF calls after
        ' it work from the newly selected values.
        SuDataTransfer.D3ChangeCoordinateAddPointAndLineWithoutLine()
        ' UaddxToF runs once for the point arrays and once for the line arrays. Each call gets the
        ' count, attribute and coordinate arrays of one kind, so both sets reflect the new
        ' coordinates before AllPlot draws them.
        SuDataTransfer.UaddxToF(SuDeclar.NoBLp, SuDeclar.AttriBLp, SuDeclar.xYzBLp)
        SuDataTransfer.UaddxToF(SuDeclar.NoBLline, SuDeclar.AttriBLline, SuDeclar.xYzBLline)
        AllPlot()
    End Sub


    ''' <summary>
    ''' Continuous simulation advances only while 連續模擬 is checked. Otherwise each tick does nothing,
    ''' even though the timer keeps firing.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If 連續模擬.Checked = True Then
            ' Rcontiune runs before AllPlot, so every tick draws the state after that step.
            Rcontiune()
            AllPlot()
        End If
    End Sub

    ''' <summary>
    ''' The pointer position is saved before AllPlot so that drawing code reading
    ''' SuDeclar.MouseX/MouseY, such as NotesLocation, sees the current position. Every mouse move
    ''' therefore causes a full redraw.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        SuDeclar.MouseX = e.X
        SuDeclar.MouseY = e.Y
        AllPlot()
    End Sub


    ''' <summary>
    ''' Hit-tests the stored mouse position against a grid of 4 rows (j1) by 7 columns (i1), with
    ''' one note slot per cell. Slot number sui = j1*7 + i1; for example, row 1, column 3 gives 10.
    ''' Only slots whose SuDeclar.OtherW text is non-empty are tested.
    ''' </summary>
    Private Sub NotesLocation()
        Dim t, ty1 As Single
        For j1 = 0 To 3
            For i1 = 0 To 6
                SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(1))
                Dim sui As Integer = j1 * 7 + i1
                If SuDeclar.OtherW(sui) <> "" Then
                    ' The cell's left edge is ExpconstX + i1*ExpDconstX and its width is
                    ' ExpDconstX. The rows follow the same pattern with the Y constants.
                    t = SuDeclar.ExpDconstX * i1 + SuDeclar.ExpconstX
                    ty1 = SuDeclar.ExpDconstY * j1 + SuDeclar.ExpconstY
                    ' The comparisons are strict, so a pointer lying exactly on a cell edge
                    ' selects neither neighbouring cell.
                    If SuDeclar.MouseX > t And SuDeclar.MouseX < t + SuDeclar.ExpDconstX And SuDeclar.MouseY > ty1 And SuDeclar.MouseY < ty1 + SuDeclar.ExpDconstY Then
                        ' The loop does not stop after a hit. If more than one cell contains the
                        ' pointer, each one is drawn in turn and the last drawing remains.
                        NotesContents(sui)
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws note page no onto the back buffer. It resets the transform, clears to white, draws the
    ''' common labels, renders the page and then presents it with MeUpdate.
    ''' </summary>
    Private Sub NotesContents(ByVal no As Integer)
        ' The identity matrix (1,0,0,1,0,0) replaces any transform left on the buffer's Graphics
        ' by earlier drawing, so each note starts from untransformed coordinates.
        Dim myMatrix As New System.Drawing.Drawing2D.Matrix(1, 0, 0, 1, 0, 0)
        SuDeclar.myBuffer.Graphics.Transform = myMatrix
        SuDeclar.myBuffer.Graphics.Clear(Color.White)
        NotesLabel()

        ' Text is drawn with the system-default hint while the note renders. The hint is set back
        ' to AntiAlias afterwards, so later drawing on the shared buffer keeps its usual setting.
        SuDeclar.myBuffer.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
        ' Only slot numbers 0 to 4 and 7 to 11 have a page. Any other number, such as 5 or 6,
        ' leaves just the cleared background and NotesLabel's output. Slot 7 calls Notes27.
        Select Case no
            Case 0 : Notes00()
            Case 1 : Notes01()
            Case 2 : Notes02()
            Case 3 : Notes03()
            Case 4 : Notes04()
            Case 7 : Notes27()
            Case 8 : Notes08()
            Case 9 : Notes09()
            Case 10 : Notes10()
            Case 11 : Notes11()

        End Select
        SuDeclar.myBuffer.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        MeUpdate()
    End Sub

    ''' <summary>
    ''' Draws one marker on a ruler row: two short vertical ticks of different colours around a
    ''' position, plus its text label. Row i sits at yfirst - i*dy, and the position is xfirst +
    ''' dx*ValSu. With Notes00B's values (yfirst 100, dy -60, dx 700, xfirst 30), row 3 at ValSu
    ''' 0.25 gives Y1 = 280 and x1 = 205.
    ''' </summary>
    Private Sub ccline(ByVal xfirst As Single, ByVal yfirst As Single, ByVal dx As Single, ByVal dy As Single, ByVal dxx As Single, ByVal dyy As Single, ByVal i As Integer, ByVal ValSu As Single, ByVal SymbolSu As String, ByVal widthsu As Integer, ByVal colorn As Integer, ByVal colorp As Integer)
        Dim Y1, x1 As Single
        Y1 = yfirst - i * dy
        x1 = xfirst + dx * ValSu
        ' The pen width is widthsu - 1, so the callers' widths of 2 and 3 give pens of 1 and 2.
        ' The left tick uses colour index colorn and the right tick uses colorp.
        SuDeclar.penSet = New Pen(SuDeclar.SuQBcolor(colorn), widthsu - 1)
        ' Each tick spans from Y1 + dyy to Y1 - dyy. With dyy = 20 the tick is 40 units tall, and
        ' the two ticks sit dxx units either side of x1 (±3 in the callers).
        PlotLineScale(x1 - dxx, Y1 + dyy, x1 - dxx, Y1 - dyy)
        SuDeclar.penSet = New Pen(SuDeclar.SuQBcolor(colorp), widthsu - 1)
        PlotLineScale(x1 + dxx, Y1 + dyy, x1 + dxx, Y1 - dyy)
        ' The label is anchored at the right tick's position, on the row's baseline Y1.
        PlotStringScale("Consolas", SymbolSu, 14, x1 + dxx, Y1, 1)

    End Sub

    ''' <summary>
    ''' Does the same geometry as the other ccline, but takes its pen settings from SuDataTransfer
    ''' according to the symbol text instead of from explicit width and colour arguments.
    ''' </summary>
    Private Sub ccline(ByVal xfirst As Single, ByVal yfirst As Single, ByVal dx As Single, ByVal dy As Single, ByVal dxx As Single, ByVal dyy As Single, ByVal i As Integer, ByVal ValSu As Single, ByVal SymbolSu As String)
        Dim Y1, x1 As Single
        Dim ppn, ppp, height, colorno As Integer
        Dim TransSingle As Single
        Y1 = yfirst - i * dy
        x1 = xfirst + dx * ValSu
        ' The label string SymbolSu is the lookup key. The values placed in height, ppp and
        ' colorno set the two pens that follow.
        SuDataTransfer.HeithColorGetForNotes(SymbolSu, height, ppn, ppp, colorno, TransSingle)
        ' The left tick's pen is set from ppp, and the right tick's pen below is set from height,
        ' both with the same colour number.
        SuDataTransfer.HeightColorPenSet(ppp, colorno)
        PlotLineScale(x1 - dxx, Y1 + dyy, x1 - dxx, Y1 - dyy)
        SuDataTransfer.HeightColorPenSet(height, colorno)
        PlotLineScale(x1 + dxx, Y1 + dyy, x1 + dxx, Y1 - dyy)
        PlotStringScale("Consolas", SymbolSu, 14, x1 + dxx, Y1, 1)
    End Sub

    ''' <summary>
    ''' Draws seven ruler rows, one per lattice-system label, with fractional positions marked along
    ''' each row. Each marker call passes explicit widths and colour indices. The trigonal and
    ''' hexagonal rows both use sixths.
    ''' </summary>
    Private Sub Notes00B()

        SuDeclar.BrushString = New SolidBrush(Color.Black)
        Dim x0, y0, b, h, L, x1, y1 As Single
        Dim i As Integer
        Dim ValSu0 As Single
        ' Layout constants: rows start from y0 = 100 and step by -b = 60 units downward. Each
        ' ruler is L = 700 units long from x0 = 30, ticks are offset ±ValSu0 = 3 in x and ±h = 20
        ' in y.
        y0 = 100.0!
        x0 = 30.0!
        b = -60.0!
        L = 700.0!
        h = 20.0!
        ValSu0 = 3.0!

        For i = 1 To 7
            SuDeclar.penSet = New Pen(Color.Black, 1.0!)
            ' The row line is at y0 - i*b. For i = 1 to 7 that gives y from 160 to 520 in steps of
            ' 60.
            PlotLineScale(x0, y0 - i * b, x0 + L, y0 - i * b)
            y1 = y0 - i * b
            ' The row's name is drawn just past the ruler's right end, at 30 + 700 + 6*3 = 748.
            x1 = x0 + L + 6 * ValSu0

            Select Case i
                Case 1
                    PlotStringScale("Triclinic", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0", 2, 13, 12)
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1", 2, 13, 12)


                Case 2
                    PlotStringScale("Monoclinic", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0", 2, 13, 12)
                    ' A pen width argument of 3 gives a 2-unit pen. On the rows that have them,
                    ' the markers from 1/2 upward use this thicker pen.
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.5!, "1/2", 3, 13, 12)
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1", 2, 13, 12)

                Case 3
                    PlotStringScale("Orthorhombic", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0", 2, 13, 12)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.25!, "1/4", 2, 11, 9)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.5!, "1/2", 3, 13, 12)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.75!, "3/4", 3, 11, 9)
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1", 2, 13, 12)

                Case 4
                    PlotStringScale("Tetragonal", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0", 2, 13, 12)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.25!, "1/4", 2, 11, 9)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.5!, "1/2", 3, 13, 12)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.75!, "3/4", 3, 11, 9)
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1", 2, 13, 12)

                Case 5
                    PlotStringScale("Trigonal", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0", 2, 13, 12)
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0! / 6, "1/6", 2, 6, 4)
                    ccline(x0, y0, L, b, ValSu0, h, i, 2.0! / 6, "2/6", 2, 10, 2)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.5!, "1/2", 3, 13, 12)
                    ccline(x0, y0, L, b, ValSu0, h, i, 4.0! / 6, "4/6", 3, 6, 4)
                    ccline(x0, y0, L, b, ValSu0, h, i, 5.0! / 6, "5/6", 3, 10, 2)
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1", 2, 13, 12)

                Case 6
                    PlotStringScale("Hexagonal", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0", 2, 13, 12)
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0! / 6, "1/6", 2, 6, 4)
                    ccline(x0, y0, L, b, ValSu0, h, i, 2.0! / 6, "2/6", 2, 10, 2)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.5!, "1/2", 3, 13, 12)
                    ccline(x0, y0, L, b, ValSu0, h, i, 4.0! / 6, "4/6", 3, 6, 4)
                    ccline(x0, y0, L, b, ValSu0, h, i, 5.0! / 6, "5/6", 3, 10, 2)
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1", 2, 13, 12)

                Case 7
                    PlotStringScale("Cubic", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0", 2, 13, 12)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.125!, "1/8", 2, 7, 8)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.25!, "1/4", 2, 11, 9)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.375!, "3/8", 2, 14, 5)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.5!, "1/2", 3, 13, 12)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.625!, "5/8", 3, 7, 8)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.75!, "3/4", 3, 11, 9)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.875!, "7/8", 3, 14, 5)
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1", 2, 13, 12)

            End Select


        Next




    End Sub

    ''' <summary>
    ''' Draws the same seven-row ruler page as Notes00B, but uses the ccline overload that picks
    ''' each marker's pen from its label text. The labels are also given in lowest terms, such as
    ''' "1/3" instead of "2/6".
    ''' </summary>
    Private Sub Notes00()
        SuDeclar.BrushString = New SolidBrush(Color.Black)
        Dim x0, y0, b, h, L, x1, y1 As Single
        Dim i As Integer
        Dim ValSu0 As Single

        y0 = 100.0!
        x0 = 30.0!
        b = -60.0!
        L = 700.0!
        h = 20.0!
        ValSu0 = 3.0!

        ' For each row i, the horizontal line and the row name are drawn first. The markers follow
        ' for the fractions that belong to that row.
        For i = 1 To 7
            SuDeclar.penSet = New Pen(Color.Black, 1.0!)
            PlotLineScale(x0, y0 - i * b, x0 + L, y0 - i * b)
            y1 = y0 - i * b
            x1 = x0 + L + 6 * ValSu0

            Select Case i
                Case 1
                    PlotStringScale("Triclinic", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0")
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1")


                Case 2
                    PlotStringScale("Monoclinic", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.5!, "1/2")
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1")

                Case 3
                    PlotStringScale("Orthorhombic", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.25!, "1/4")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.5!, "1/2")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.75!, "3/4")
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1")

                Case 4
                    PlotStringScale("Tetragonal", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.25!, "1/4")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.5!, "1/2")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.75!, "3/4")
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1")

                Case 5
                    PlotStringScale("Trigonal", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0")
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0! / 6, "1/6")
                    ' The position 2/6 is labelled "1/3". The label matters because it is the key
                    ' the pen lookup in ccline uses, so a label written differently can get a
                    ' different pen.
                    ccline(x0, y0, L, b, ValSu0, h, i, 2.0! / 6, "1/3")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.5!, "1/2")
                    ccline(x0, y0, L, b, ValSu0, h, i, 4.0! / 6, "2/3")
                    ccline(x0, y0, L, b, ValSu0, h, i, 5.0! / 6, "5/6")
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1")

                ' The hexagonal row is divided into twelfths here: 13 markers from 0 to 1, with
                ' position k/12 at x = 30 + 700*k/12. For example, 5/12 lands at about 321.7.
                Case 6
                    PlotStringScale("Hexagonal", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0")
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0! / 12, "1/12")
                    ccline(x0, y0, L, b, ValSu0, h, i, 2.0! / 12, "1/6")
                    ccline(x0, y0, L, b, ValSu0, h, i, 3.0! / 12, "1/4")
                    ccline(x0, y0, L, b, ValSu0, h, i, 4.0! / 12, "1/3")
                    ccline(x0, y0, L, b, ValSu0, h, i, 5.0! / 12, "5/12")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.5!, "1/2")
                    ccline(x0, y0, L, b, ValSu0, h, i, 7.0! / 12, "7/12")
                    ccline(x0, y0, L, b, ValSu0, h, i, 8.0! / 12, "2/3")
                    ccline(x0, y0, L, b, ValSu0, h, i, 9.0! / 12, "3/4")
                    ccline(x0, y0, L, b, ValSu0, h, i, 10.0! / 12, "5/6")
                    ccline(x0, y0, L, b, ValSu0, h, i, 11.0! / 12, "11/12")
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1")

                ' The cubic row uses eighths: 9 markers spaced 700/8 = 87.5 units apart.
                Case 7
                    PlotStringScale("Cubic", 14, x1, y1)
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.0!, "0")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.125!, "1/8")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.25!, "1/4")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.375!, "3/8")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.5!, "1/2")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.625!, "5/8")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.75!, "3/4")
                    ccline(x0, y0, L, b, ValSu0, h, i, 0.875!, "7/8")
                    ccline(x0, y0, L, b, ValSu0, h, i, 1.0!, "1")

            End Select


        Next

    End Sub

    ''' <summary>
    ''' Renders a fixed text table summarising space-group classification by dimension and crystal
    ''' family. It is drawn line by line through PlotStringScaleAddY, with the brush colour switched
    ''' per row group.
    ''' </summary>
    Private Sub Notes01()
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(1))
        Dim x0, y0 As Single
        y0 = 70.0!
        x0 = 10.0!
        ' The text origin, line step and size are reset here, before the first PlotStringScaleAddY
        ' call, so this table's layout does not depend on values left by an earlier page.
        SuDeclar.PlotStringX = 30
        SuDeclar.PlotStringY = 100
        SuDeclar.PlotStringAddy = 14
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(12))
        SuDeclar.PlotStringSize = 16
        ' Empty strings are passed to PlotStringScaleAddY to leave blank lines around the title.
        PlotStringScaleAddY("")
        PlotStringScaleAddY("             Classification Of Space Group")
        PlotStringScaleAddY("")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(12))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY(" Crystal           Crystal    Crystallographic NoOfSpace  Restriction on    Parameters to   Bravais ")
        PlotStringScaleAddY(" Family    Symbol  Ststem     PointGroup       Groups     cell parameters   be Determined   lattices")
        ' The separator lines for the 1-D, 2-D and 3-D sections use colour index 1. The data rows
        ' alternate between indices 9 and 2, so neighbouring families can be told apart.
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(1))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("------ 1-D -------------------------------------------------------------------------------------------------------")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(9))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("   --        --       --        1,m              2           None           a                p        ")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(1))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("------ 2-D -------------------------------------------------------------------------------------------------------")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(9))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("Oblique       m   Oblique       1,2              2           None           a,b,γ          mp        ")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(2))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("Rectangular   o   Rectangular   m,2mm            7        γ=90°            a,b            op,oc   ")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(9))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("Square        t   Square        4,4mm            3        a=b,γ=90°        a              tp")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(2))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("Hexagonal     h   Hexagonal     3,6,3m,6mm       5        a=b,γ=120°       a              hp ")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(1))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("-----  3-D -------------------------------------------------------------------------------------------------------")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(9))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("Triclinic     a   Triclinic     1,1*             2           None            a,b,c,α,β,γ      aP")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(2))
        SuDeclar.PlotStringSize = 14
        ' Continuation lines, such as the c-unique monoclinic row, keep the current brush, so they
        ' share the colour of the row they extend.
        PlotStringScaleAddY("Monoclinic    m   Monoclinic    2,m,2/m        13       b-unique,α=γ=90°  a,b,c,β     mP,mC,mB,mI")
        PlotStringScaleAddY("                                                         c-unique,α=β=90°  a,b,c,γ     mP,mA,mB,mI")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(9))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("Orthorhombic  o   Orthorhombic  222,mm2,mmm     59       α=β=γ=90°        a,b,c        oP,oC,oA,oB,oI,oF")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(2))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("Tetragonal    t   Tetragonal    4,4*,4/m,422    68       a=b,α=β=γ=90°    a,c          tP,tI")
        PlotStringScaleAddY("                                4mm,4*2m,4/mmm                                                 ")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(9))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("Hexgonal      h   Trigonal      3,3*,32,3m,3*m  18     a=b,α=β=90°,γ=120° a,c         hP")
        PlotStringScaleAddY("                                                 7     a=b=c,α=β=γ          a,α        hR")
        PlotStringScaleAddY("                  Hexagonal     6,6*,6/m,622    27     a=b,α=β=90°,γ=120° a,c         hP")
        PlotStringScaleAddY("                                6mm,6*2m,6/mmm        ")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(2))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY("Cubic         c   Cubic         23,m3*,432      36     a=b=c,α=β=γ=90°     a           cP,cI,cF  ")
        PlotStringScaleAddY("                                4*3m,m3*m ")


    End Sub

    ''' <summary>
    ''' Renders a fixed text table of lattice centring symbols, the number of lattice points per
    ''' cell, and their coordinates, grouped into 1-D, 2-D and 3-D sections.
    ''' </summary>
    Private Sub Notes02()
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(1))
        Dim x0, y0 As Single
        y0 = 70.0!
        x0 = 10.0!
        ' The same origin and line step as Notes01 are set here, so both tables start at the same
        ' place on the cleared buffer.
        SuDeclar.PlotStringX = 30
        SuDeclar.PlotStringY = 100
        SuDeclar.PlotStringAddy = 14
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(12))
        SuDeclar.PlotStringSize = 16
        PlotStringScaleAddY("")
        PlotStringScaleAddY("         Printed symbols for the conventional centring types")
        PlotStringScaleAddY("")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(12))
        SuDeclar.PlotStringSize = 14
        PlotStringScaleAddY(" Printed   Centring Type of cell           Number Of Lattice   Coordinates of lattice points")
        PlotStringScaleAddY(" Symbol                                    Points per Cell              within cell")
        ' Unlike Notes01, this page sets PlotStringSize only for the header lines. Every later
        ' line keeps size 14 from the assignment above.
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(1))
        PlotStringScaleAddY("------ 1-D -------------------------------------------------------------------------------------------------------")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(9))
        PlotStringScaleAddY(" p         Primitive                       1                   0    ")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(1))
        PlotStringScaleAddY("------ 2-D -------------------------------------------------------------------------------------------------------")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(9))
        PlotStringScaleAddY(" p         Primitive                       1                   1 ")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(2))
        PlotStringScaleAddY(" c         Centred                         2                   0,0; 1/2,1/2 ")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(9))
        PlotStringScaleAddY(" h         Hexagonal centred               3                   0,0;2/3,1/3;1/3,2/3")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(1))
        PlotStringScaleAddY("-----  3-D -------------------------------------------------------------------------------------------------------")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(9))
        PlotStringScaleAddY(" P         Primitive                       1                   0,0,0")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(2))
        PlotStringScaleAddY(" C         C-face centrecd                 2                   0,0,0;1/2,1/2,  0")
        PlotStringScaleAddY(" A         A-face centrecd                 2                   0,0,0;0  ,1/2,1/2")
        PlotStringScaleAddY(" B         B-face centrecd                 2                   0,0,0;1/2,  0,1/2")
        PlotStringScaleAddY(" I         Body   centrecd                 2                   0,0,0;1/2,1/2,1/2")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(9))
        PlotStringScaleAddY(" F         All-face centred                4                   0,0,0;1/2,1/2,0;  0,1/2,1/2;1/2,0,1/2")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(2))
        ' The R entry covers four lines: the obverse and reverse settings with hexagonal axes,
        ' then the primitive description with rhombohedral axes. All four share the brush set
        ' above.
        PlotStringScaleAddY(" R         Rhombohedrally centred          3                   0,0,0;2/3,1/3,1/3;1/3,2/3,2/3 Obverse setting)")
        PlotStringScaleAddY("        description with hexagonal axes                        0,0,0;1/3,2/3,1/3;2/3,1/3,2/3 reverse setting)")
        PlotStringScaleAddY("           Primitive                       1                   0,0,0")
        PlotStringScaleAddY("        description with rhombohedral axes ")
        SuDeclar.BrushString = New SolidBrush(SuDeclar.SuQBcolor(9))
        PlotStringScaleAddY(" H         Hexagonally centred             3                   0,0,0;2/3,1/3,  0;1/3,2/3,  0")

    End Sub

End Class
