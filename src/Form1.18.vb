' Helpers for the form that draw lines, polylines, filled polygons and text into several offscreen
' buffers and one Graphics object, each with its own mapping from model coordinates to pixels.
' Most callers first fill the shared xx/yy arrays from index 1 (often through ChangeCoordinate)
' and then call a drawing method that copies them into the shared ppF point array. Methods that
' take colour arguments replace the shared penSet or BrushString, and the brushless overloads
' reuse whatever was set last, so the order of calls decides the colour and dash style.
' Main-buffer methods multiply by PlotScale and negate y so that positive y points up, while the
' stereo, net and test methods add a centre offset and keep screen y pointing down.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Common Subroutines"

#Region "PlotMillerSymOpLine"
    ''' <summary>
    ''' Draws a black one-pixel frame inset by one pixel inside the MillerSymOp area on
    ''' myBufferSymOp. For example, a 200 by 100 area gives corners (1,1), (199,1), (199,99) and
    ''' (1,99). It also replaces the shared penSet, so a later PlotLineSymOp that sets no pen of its
    ''' own draws in black at width 1.
    ''' </summary>
    Public Sub PlotMillerSymOpLine()
        penSet = New Pen(Color.Black)
        ' ReDim ppF(4) gives five points, 0 to 4, and discards the old contents. The fifth point
        ' repeats the first, although DrawPolygon closes the shape either way.
        ReDim ppF(4)
        ppF(0).X = 1
        ppF(0).Y = 1
        ppF(1).X = MillerSymOp.Width - 1
        ppF(1).Y = 1
        ppF(2).X = MillerSymOp.Width - 1
        ppF(2).Y = MillerSymOp.Height - 1
        ppF(3).X = 1
        ppF(3).Y = MillerSymOp.Height - 1
        ppF(4).X = 1
        ppF(4).Y = 1
        myBufferSymOp.Graphics.DrawPolygon(penSet, ppF)
    End Sub
#End Region

    ''' <summary>
    ''' Draws three labelled lines from the projected origin to the projected points (Ra1,Ra2,Ra3),
    ''' (Rb1,Rb2,Rb3) and (Rc1,Rc2,Rc3). The start point xx(1),yy(1) is computed once and reused,
    ''' because each call draws only from point 1 to point 2. Only xx(2),yy(2) is recomputed between
    ''' calls, and the depth output is ignored. The three colours differ only in blue (190, 220,
    ''' 250).
    ''' </summary>
    Private Sub PlotAxisFaceABC()
        Dim zz1 As Single
        ChangeCoordinate(0, 0, 0, xx(1), yy(1), zz1)
        Dim zz2 As Single
        ChangeCoordinate(Ra1, Ra2, Ra3, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 100, 0, 190, "a", "Consolas")
        ChangeCoordinate(Rb1, Rb2, Rb3, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 100, 0, 220, "b", "Consolas")
        ChangeCoordinate(Rc1, Rc2, Rc3, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 100, 0, 250, "c", "Consolas")
    End Sub
    ''' <summary>
    ''' Draws the origin to four projected directions whose components are all ±1 with z = +1. Each
    ''' line is labelled with its sign pattern, for example "+-+" for (1,-1,1). The shared origin in
    ''' xx(1),yy(1) is set once at the start.
    ''' </summary>
    Private Sub PlotAxisCorner()
        Dim zz1 As Single
        ChangeCoordinate(0, 0, 0, xx(1), yy(1), zz1)
        Dim zz2 As Single
        ChangeCoordinate(1, 1, 1, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 100, 190, 19, "+++", "Consolas")
        ChangeCoordinate(1, -1, 1, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 100, 220, 0, "+-+", "Consolas")
        ChangeCoordinate(-1, 1, 1, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 100, 250, 0, "-++", "Consolas")
        ChangeCoordinate(-1, -1, 1, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 100, 160, 0, "--+", "Consolas")
    End Sub
    ''' <summary>
    ''' Same pattern as PlotAxisCorner, but for six directions that have one zero component, such as
    ''' (1,1,0) labelled "++0". Lines are told apart by a red value that steps between 150 and 250.
    ''' </summary>
    Private Sub PlotAxisEdge()
        Dim zz1 As Single
        ChangeCoordinate(0, 0, 0, xx(1), yy(1), zz1)
        Dim zz2 As Single
        ChangeCoordinate(1, 1, 0, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 170, 100, 0, "++0", "Consolas")
        ChangeCoordinate(1, -1, 0, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 190, 100, 0, "+-0", "Consolas")
        ChangeCoordinate(0, 1, 1, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 210, 100, 0, "0++", "Consolas")
        ChangeCoordinate(0, 1, -1, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 230, 100, 0, "0+-", "Consolas")
        ChangeCoordinate(1, 0, 1, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 250, 100, 0, "+0+", "Consolas")
        ChangeCoordinate(-1, 0, 1, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 150, 100, 0, "-0+", "Consolas")
    End Sub
    ''' <summary>
    ''' Draws six unit vectors in the z = 0 plane at 0, 30, ..., 150 degrees, each shifted by
    ''' -aTheda and converted to the argument of Cos/Sin through Deg2pi. The labels show the nominal
    ''' angle, not the shifted one. For example, with aTheda = 30 the line labelled "030" has angle
    ''' 0 and ends at (1,0,0).
    ''' </summary>
    Private Sub PlotAxisVz2()
        Dim zz1 As Single
        ChangeCoordinate(0, 0, 0, xx(1), yy(1), zz1)
        Dim zz2 As Single
        ChangeCoordinate(Cos(-aTheda * Deg2pi), Sin(-aTheda * Deg2pi), 0, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 170, 100, 100, "000", "Consolas")
        ChangeCoordinate(Cos((30 - aTheda) * Deg2pi), Sin((30 - aTheda) * Deg2pi), 0, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 190, 100, 100, "030", "Consolas")
        ChangeCoordinate(Cos((60 - aTheda) * Deg2pi), Sin((60 - aTheda) * Deg2pi), 0, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 210, 100, 100, "060", "Consolas")
        ChangeCoordinate(Cos((90 - aTheda) * Deg2pi), Sin((90 - aTheda) * Deg2pi), 0, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 230, 100, 100, "090", "Consolas")
        ChangeCoordinate(Cos((120 - aTheda) * Deg2pi), Sin((120 - aTheda) * Deg2pi), 0, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 250, 100, 100, "120", "Consolas")
        ChangeCoordinate(Cos((150 - aTheda) * Deg2pi), Sin((150 - aTheda) * Deg2pi), 0, xx(2), yy(2), zz2)
        DrawOneLineRGB(2, 2, 0, 150, 100, 100, "150", "Consolas")
    End Sub
    ''' <summary>
    ''' Builds a polyline from xx(1..INo), yy(1..INo) and draws it on myBuffer with a pen of width W
    ''' in the given colour. It then sets BrushString to the same colour and writes Sstring in font
    ''' Cstring at 18 pixels, always at point 2, whatever INo is. The pen is replaced before the INo
    ''' &lt; 2 check, so an early exit still changes penSet.
    ''' </summary>
    Private Sub DrawOneLineRGB(ByVal INo As Integer, ByVal W As Integer, ByVal IDrawStylewei As Integer, ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer, ByVal Sstring As String, ByVal Cstring As String)
        penSet = New Pen(System.Drawing.Color.FromArgb(255, rr, gg, bb), W)
        If INo < 2 Then
            Exit Sub
        End If
        ' ppF is zero-based while xx/yy are read from index 1, so ReDim(INo - 1) holds exactly INo
        ' points.
        ReDim ppF((INo - 1))
        For i As Integer = 1 To INo
            ' Model to pixel: scale by PlotScale and flip y. For example, xx = 0.5 and yy = 0.25
            ' with PlotScale 200 give (100, -50).
            ppF(i - 1).X = xx(i) * PlotScale
            ppF(i - 1).Y = -yy(i) * PlotScale
        Next i
        myBuffer.Graphics.DrawLines(penSet, ppF)
        BrushString = New SolidBrush(Color.FromArgb(rr, gg, bb))
        ' This resolves to the five-argument PlotString overload that takes a font family name, so
        ' the label uses the same flipped, PlotScale mapping as the line.
        PlotString(Sstring, 18, Cstring, xx(2), yy(2))
    End Sub

#Region "Draw String"
    ''' <summary>
    ''' Writes trimmed text to myBufferTest at (x*Scale, y*Scale) with no y flip, after replacing
    ''' BrushString with the ARGB colour given. Size is in pixels because of GraphicsUnit.Pixel.
    ''' </summary>
    Public Sub PlotStringScaleTest(ByVal fontFamily As String, ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single, ByVal Scale As Single, ByVal aa As Integer, ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer)
        BrushString = New SolidBrush(Color.FromArgb(aa, rr, gg, bb))
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        myBufferTest.Graphics.DrawString(Trim(ss), strFont, BrushString, x * Scale, y * Scale)
    End Sub
    ''' <summary>
    ''' Same as PlotStringScaleTest, but the target is myBufferMake.
    ''' </summary>
    Public Sub PlotStringScaleMake(ByVal fontFamily As String, ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single, ByVal Scale As Single, ByVal aa As Integer, ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer)
        BrushString = New SolidBrush(Color.FromArgb(aa, rr, gg, bb))
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        myBufferMake.Graphics.DrawString(Trim(ss), strFont, BrushString, x * Scale, y * Scale)
    End Sub
    ''' <summary>
    ''' Uses the form's fontFamily member, since no parameter of that name exists here. Position is
    ''' flipped and scaled like the main-buffer lines. It also leaves BrushString set to this colour
    ''' for the brushless overloads that follow.
    ''' </summary>
    Public Sub PlotString(ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single, ByVal aa As Integer, ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer)
        BrushString = New SolidBrush(Color.FromArgb(aa, rr, gg, bb))
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        myBuffer.Graphics.DrawString(Trim(ss), strFont, BrushString, x * PlotScale, -y * PlotScale)
    End Sub
    ''' <summary>
    ''' Draws with the current BrushString, so the caller must have set the colour beforehand.
    ''' </summary>
    Public Sub PlotString(ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single)
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        myBuffer.Graphics.DrawString(Trim(ss), strFont, BrushString, x * PlotScale, -y * PlotScale)
    End Sub
    ''' <summary>
    ''' Unlike PlotString, y is not negated here, so x and y are screen-oriented values multiplied
    ''' by Scale (default 1, which is raw pixels).
    ''' </summary>
    Public Sub PlotStringScale(ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single, Optional ByVal Scale As Single = 1)
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        myBuffer.Graphics.DrawString(Trim(ss), strFont, BrushString, x * Scale, y * Scale)
    End Sub
    ''' <summary>
    ''' The fontFamily parameter shadows the form member of the same name, so the caller chooses the
    ''' font.
    ''' </summary>
    Public Sub PlotStringScale(ByVal fontFamily As String, ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single, ByVal Scale As Single)
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        myBuffer.Graphics.DrawString(Trim(ss), strFont, BrushString, x * Scale, y * Scale)
    End Sub
    ''' <summary>
    ''' Overload that also sets BrushString from the ARGB arguments before drawing on myBuffer.
    ''' </summary>
    Public Sub PlotStringScale(ByVal fontFamily As String, ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single, ByVal Scale As Single, ByVal aa As Integer, ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer)
        BrushString = New SolidBrush(Color.FromArgb(aa, rr, gg, bb))
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        myBuffer.Graphics.DrawString(Trim(ss), strFont, BrushString, x * Scale, y * Scale)
    End Sub
    ''' <summary>
    ''' Draws straight onto gStereop rather than a buffer. It does nothing unless MillerSelect is
    ''' exactly "None", and in that early-exit case BrushString is left unchanged.
    ''' </summary>
    Public Sub PlotStringScalePGb(ByVal fontFamily As String, ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single, ByVal Scale As Single, ByVal aa As Integer, ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer)
        If MillerSelect <> "None" Then Exit Sub
        BrushString = New SolidBrush(Color.FromArgb(aa, rr, gg, bb))
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        gStereop.DrawString(Trim(ss), strFont, BrushString, x * Scale, y * Scale)
    End Sub
    ''' <summary>
    ''' Same guard on MillerSelect as PlotStringScalePGb, with myBufferPG as the target.
    ''' </summary>
    Public Sub PlotStringScalePG(ByVal fontFamily As String, ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single, ByVal Scale As Single, ByVal aa As Integer, ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer)
        If MillerSelect <> "None" Then Exit Sub
        BrushString = New SolidBrush(Color.FromArgb(aa, rr, gg, bb))
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        myBufferPG.Graphics.DrawString(Trim(ss), strFont, BrushString, x * Scale, y * Scale)
    End Sub
    ''' <summary>
    ''' Same guard on MillerSelect, with myBufferNet as the target.
    ''' </summary>
    Public Sub PlotStringScaleNet(ByVal fontFamily As String, ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single, ByVal Scale As Single, ByVal aa As Integer, ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer)
        If MillerSelect <> "None" Then Exit Sub
        BrushString = New SolidBrush(Color.FromArgb(aa, rr, gg, bb))
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        myBufferNet.Graphics.DrawString(Trim(ss), strFont, BrushString, x * Scale, y * Scale)
    End Sub
    ''' <summary>
    ''' Writes to myBufferMI with no MillerSelect guard.
    ''' </summary>
    Public Sub PlotStringScaleMI(ByVal fontFamily As String, ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single, ByVal Scale As Single, ByVal aa As Integer, ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer)
        BrushString = New SolidBrush(Color.FromArgb(aa, rr, gg, bb))
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        myBufferMI.Graphics.DrawString(Trim(ss), strFont, BrushString, x * Scale, y * Scale)
    End Sub
    ''' <summary>
    ''' Writes to myBufferSymOp, using the same pixel scaling as the other Scale variants.
    ''' </summary>
    Public Sub PlotStringScaleSymOp(ByVal fontFamily As String, ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single, ByVal Scale As Single, ByVal aa As Integer, ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer)
        BrushString = New SolidBrush(Color.FromArgb(aa, rr, gg, bb))
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        myBufferSymOp.Graphics.DrawString(Trim(ss), strFont, BrushString, x * Scale, y * Scale)
    End Sub

    ''' <summary>
    ''' Writes to myBuffer3 and replaces BrushString.
    ''' </summary>
    Public Sub PlotStringScale3(ByVal fontFamily As String, ByVal ss As String, ByVal size As Integer, ByVal x As Single, ByVal y As Single, ByVal Scale As Single, ByVal aa As Integer, ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer)
        BrushString = New SolidBrush(Color.FromArgb(aa, rr, gg, bb))
        Dim strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
        myBuffer3.Graphics.DrawString(Trim(ss), strFont, BrushString, x * Scale, y * Scale)
    End Sub
    ''' <summary>
    ''' Writes text at the running cursor PlotStringX/PlotStringY in Consolas, then moves the cursor
    ''' down by PlotStringAddy so successive calls form a column. For example, Y = 10 and Addy = 14
    ''' put the next line at 24. The text is not trimmed, so leading spaces still indent it.
    ''' </summary>
    Public Sub PlotStringScaleAddY(ByVal ss As String)
        Dim strFont As New Font("Consolas", PlotStringSize, FontStyle.Regular, GraphicsUnit.Pixel)
        myBuffer.Graphics.DrawString(ss, strFont, BrushString, PlotStringX, PlotStringY)
        PlotStringY = PlotStringY + PlotStringAddy
    End Sub
    ''' <summary>
    ''' Creates the font family from its name and disposes both it and the font after drawing. The
    ''' position uses the main-buffer mapping: times PlotScale with y negated.
    ''' </summary>
    Public Sub PlotString(ByVal ss As String, ByVal size As Integer, ByVal FontString As String, ByVal x As Single, ByVal y As Single)
        Using fontFamily As New FontFamily(FontString)
            Using strFont As New Font(fontFamily, size, FontStyle.Regular, GraphicsUnit.Pixel)
                myBuffer.Graphics.DrawString(Trim(ss), strFont, BrushString, x * PlotScale, -y * PlotScale)
            End Using
        End Using
    End Sub
#End Region

#Region "Draw Line"
    ''' <summary>
    ''' Replaces the shared penSet with this colour and width, so later PlotLine calls without
    ''' colour arguments draw in the same style.
    ''' </summary>
    Private Sub PlotLine(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal A As Short, ByVal RR As Short, ByVal GG As Short, ByVal BB As Short, ByVal W As Short)
        penSet = New Pen(System.Drawing.Color.FromArgb(A, RR, GG, BB), W)
        myBuffer.Graphics.DrawLine(penSet, x1 * PlotScale, -y1 * PlotScale, x2 * PlotScale, -y2 * PlotScale)
    End Sub
    ''' <summary>
    ''' Uses penSet as it stands, with the same flipped PlotScale mapping.
    ''' </summary>
    Private Sub PlotLine(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        myBuffer.Graphics.DrawLine(penSet, x1 * PlotScale, -y1 * PlotScale, x2 * PlotScale, -y2 * PlotScale)
    End Sub
    ''' <summary>
    ''' Changes the DashStyle of the shared pen itself (case-insensitive through UCase), so the
    ''' style stays for later lines until reset. An unrecognised INDEX leaves the current style
    ''' unchanged.
    ''' </summary>
    Private Sub PlotLine(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal INDEX As String)
        If UCase(INDEX) = "DASH" Then penSet.DashStyle = Drawing2D.DashStyle.Dash
        If UCase(INDEX) = "SOLID" Then penSet.DashStyle = Drawing2D.DashStyle.Solid
        If UCase(INDEX) = "DASHDOT" Then penSet.DashStyle = Drawing2D.DashStyle.DashDot
        If UCase(INDEX) = "DOT" Then penSet.DashStyle = Drawing2D.DashStyle.Dot
        myBuffer.Graphics.DrawLine(penSet, x1 * PlotScale, -y1 * PlotScale, x2 * PlotScale, -y2 * PlotScale)
    End Sub
    ''' <summary>
    ''' Maps stereo-projection coordinates around the centre (StereoPGCx, StereoPGCy) with
    ''' StereoPGScale, without a y flip, and draws directly on gStereop. It is skipped unless
    ''' MillerSelect is "None".
    ''' </summary>
    Private Sub PlotLinePb(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        If MillerSelect <> "None" Then Exit Sub
        gStereop.DrawLine(penSet, StereoPGCx + x1 * StereoPGScale, StereoPGCy + y1 * StereoPGScale, _
        StereoPGCx + x2 * StereoPGScale, StereoPGCy + y2 * StereoPGScale)
    End Sub
    ''' <summary>
    ''' Same mapping as PlotLinePb, but onto myBufferPG, with the same MillerSelect guard.
    ''' </summary>
    Private Sub PlotLinePG(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        If MillerSelect <> "None" Then Exit Sub
        myBufferPG.Graphics.DrawLine(penSet, StereoPGCx + x1 * StereoPGScale, StereoPGCy + y1 * StereoPGScale, _
        StereoPGCx + x2 * StereoPGScale, StereoPGCy + y2 * StereoPGScale)
    End Sub
    ''' <summary>
    ''' Each of the following buffer-specific line methods uses the current penSet and applies
    ''' centre + value × scale with that buffer's own centre and scale fields. None of them flips y.
    ''' </summary>
    Private Sub PlotLineSymOp(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        myBufferSymOp.Graphics.DrawLine(penSet, MillerSymOpCx + x1 * MillerSymOpScale, MillerSymOpCy + y1 * MillerSymOpScale, _
        MillerSymOpCx + x2 * MillerSymOpScale, MillerSymOpCy + y2 * MillerSymOpScale)
    End Sub
    Private Sub PlotLineMI(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        myBufferMI.Graphics.DrawLine(penSet, StereoMillerCx + x1 * StereoMillerScale, StereoMillerCy + y1 * StereoMillerScale, _
        StereoMillerCx + x2 * StereoMillerScale, StereoMillerCy + y2 * StereoMillerScale)
    End Sub
    Private Sub PlotLine3(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        myBuffer3.Graphics.DrawLine(penSet, StereoPolyhedronCx + x1 * StereoPolyhedronScale, StereoPolyhedronCy + y1 * StereoPolyhedronScale, _
        StereoPolyhedronCx + x2 * StereoPolyhedronScale, StereoPolyhedronCy + y2 * StereoPolyhedronScale)
    End Sub
    Private Sub PlotLineFlat(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        myBufferNet.Graphics.DrawLine(penSet, StereoNetCx + x1 * StereoNetScale, StereoNetCy + y1 * StereoNetScale, _
        StereoNetCx + x2 * StereoNetScale, StereoNetCy + y2 * StereoNetScale)
    End Sub
    Private Sub PlotLineFlatMake(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        myBufferMake.Graphics.DrawLine(penSet, FlatpicMakeCx + x1 * FlatpicMakeScale, FlatpicMakeCy + y1 * FlatpicMakeScale, _
        FlatpicMakeCx + x2 * FlatpicMakeScale, FlatpicMakeCy + y2 * FlatpicMakeScale)
    End Sub
    ''' <summary>
    ''' The caller supplies the centre, while the scale is always pTestScale.
    ''' </summary>
    Private Sub PlotLinepTest(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal Cx As Single, ByVal Cy As Single)
        myBufferTest.Graphics.DrawLine(penSet, Cx + x1 * pTestScale, Cy + y1 * pTestScale, Cx + x2 * pTestScale, Cy + y2 * pTestScale)
    End Sub
    ''' <summary>
    ''' Takes pixel coordinates as given, with no centre or scale.
    ''' </summary>
    Private Sub PlotLineTest(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        myBufferTest.Graphics.DrawLine(penSet, x1, y1, x2, y2)
    End Sub
    ''' <summary>
    ''' Fills the polygon xx(1..Nosu), yy(1..Nosu) on myBufferMake with Brushset, a brush separate
    ''' from the BrushString used for text. Fewer than two points draws nothing.
    ''' </summary>
    Public Sub PlotFillPolygonFlatMake(ByVal Nosu As Single)
        If Nosu < 2 Then Exit Sub
        ReDim ppF(Nosu - 1)
        For i As Integer = 1 To Nosu
            ppF(i - 1).X = FlatpicMakeCx + xx(i) * FlatpicMakeScale
            ppF(i - 1).Y = FlatpicMakeCy + yy(i) * FlatpicMakeScale
        Next i
        myBufferMake.Graphics.FillPolygon(Brushset, ppF)
    End Sub
    ''' <summary>
    ''' Same fill, mapped with the StereoNet centre and scale onto myBufferNet.
    ''' </summary>
    Public Sub PlotFillPolygonLineFlat(ByVal Nosu As Single)
        If Nosu < 2 Then Exit Sub
        ReDim ppF(Nosu - 1)
        For i As Integer = 1 To Nosu
            ppF(i - 1).X = StereoNetCx + xx(i) * StereoNetScale
            ppF(i - 1).Y = StereoNetCy + yy(i) * StereoNetScale
        Next i
        myBufferNet.Graphics.FillPolygon(Brushset, ppF)
    End Sub
    ''' <summary>
    ''' Same fill on myBufferTest, with a centre from the caller and pTestScale.
    ''' </summary>
    Public Sub PlotFillPolygonTest(ByVal Nosu As Single, ByVal Cx As Single, ByVal Cy As Single)
        If Nosu < 2 Then Exit Sub
        ReDim ppF(Nosu - 1)
        For i As Integer = 1 To Nosu
            ppF(i - 1).X = Cx + xx(i) * pTestScale
            ppF(i - 1).Y = Cy + yy(i) * pTestScale
        Next i
        myBufferTest.Graphics.FillPolygon(Brushset, ppF)
    End Sub
    ''' <summary>
    ''' Takes its centre and scale from picGP but draws on myBuffer, not on a buffer of its own.
    ''' </summary>
    Private Sub PlotLinePP(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        myBuffer.Graphics.DrawLine(penSet, picGP.Cx + x1 * picGP.Scale, picGP.Cy + y1 * picGP.Scale, picGP.Cx + x2 * picGP.Scale, picGP.Cy + y2 * picGP.Scale)
    End Sub
    ''' <summary>
    ''' Multiplies by Scale only, with no offset and no y flip.
    ''' </summary>
    Private Sub PlotLineScale(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, Optional ByVal Scale As Single = 1)
        myBuffer.Graphics.DrawLine(penSet, x1 * Scale, y1 * Scale, x2 * Scale, y2 * Scale)
    End Sub
    ''' <summary>
    ''' Draws a polyline from a slice of the shared arrays, starting after Index. For example, ino =
    ''' 3 and Index = 4 read xx(5), xx(6) and xx(7). penSet is replaced even when ino &lt; 2 causes
    ''' an early exit.
    ''' </summary>
    Private Sub PlotLines(ByVal ino As Integer, ByVal Index As Integer, ByVal A As Short, ByVal RR As Short, ByVal GG As Short, ByVal BB As Short, ByVal W As Short)
        penSet = New Pen(System.Drawing.Color.FromArgb(A, RR, GG, BB), W)
        If ino < 2 Then Exit Sub
        ReDim ppF(ino - 1)
        For i As Integer = 1 To ino
            ppF(i - 1).X = xx(i + Index) * PlotScale
            ppF(i - 1).Y = -yy(i + Index) * PlotScale
        Next i
        myBuffer.Graphics.DrawLines(penSet, ppF)
    End Sub
#End Region

#End Region

#Region "Mouse Event"


#Region "StereoForm_MouseDown"
    Private Sub StereoForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StereoMiller.MouseDown
    End Sub
#End Region

#Region "StereoForm_MouseMove"
    Private Sub StereoForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StereoMiller.MouseMove
    End Sub
#End Region

#Region "FlatpicMake_ContextMenuChanged"
    Private Sub FlatpicMake_ContextMenuChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NetPlotMake.ContextMenuChanged

    End Sub
#End Region

#Region "FlatpicMake_ContextMenuStripChanged"
    Private Sub FlatpicMake_ContextMenuStripChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NetPlotMake.ContextMenuStripChanged

    End Sub
#End Region

#Region "FlatpicMake_MouseClick"

    Private Sub FlatpicMake_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NetPlotMake.MouseClick

    End Sub
#End Region

#Region "SmallFig_MouseDown"
    Private Sub SmallFig_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SmallFig.MouseDown

    End Sub

#End Region

#End Region

End Class
