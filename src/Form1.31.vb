' Draws a crystal-form projection into an off-screen buffer. DrawStereoPolyhedron clears the
' buffer and draws the polyhedron lines. When a Miller selection is active, it also draws the face
' sets and the form's bracketed name, then the title, and finally calls MeUpdate. PlotFace23 draws
' a face set's edges in two passes split by the sign of each face normal's z, with the axes drawn
' between the passes. Axis segments go through the shared xx/yy point slots: ChangeCoordinate
' fills them and DrawOneLineStereoPolyhedron reads them, so each draw must follow the projections
' it uses.
Imports System
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Color
Imports System.Drawing.SystemColors
Imports System.Drawing.ColorTranslator
Imports System.Windows.Forms


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Graphics target handed, together with myBuffer3, to AllocateBuffer each time
    ''' DrawStereoPolyhedron redraws.
    ''' </summary>
    Private myTarget3 As Graphics


    ''' <summary>
    ''' id picks a pass: 1 draws flagged axes whose face point has negative depth, 2 draws the
    ''' origin-based axis segments, and 3 draws the flagged axes whose face point has zero or
    ''' positive depth; nothing is drawn unless RAxisFace0 is checked.
    ''' </summary>
    Private Sub PlotAxisStereoPolyhedronTrans(ByVal id As Integer)
        Dim PlotAxisName As String = ""
        Dim Ti As Integer, fi As Integer
        Dim xbar As Single, ybar As Single, z As Single, x As Single, y As Single, zfact As Single
        Dim zbar As Single, zn As Single

        If Not RAxisFace0.Checked Then Exit Sub

        Select Case id
            Case 1  '坐標軸與面的交點
                For fi = 1 To 3
                    If fi = 1 Then PlotAxisName = "a"
                    If fi = 2 Then PlotAxisName = "b"
                    If fi = 3 Then PlotAxisName = "c"
                    ' Slot 1 gets the intersection point, slot 2 the axis end Rabc and slot 3 the
                    ' face point; only slot 3's depth zbar decides back or front, while the drawn
                    ' segment runs from slot 1 to slot 2 with the label at slot 2.
                    Call ChangeCoordinate(AxisIPoint(fi, 1), AxisIPoint(fi, 2), AxisIPoint(fi, 3), xx(1), yy(1), z)
                    Call ChangeCoordinate(Rabc(fi, 1), Rabc(fi, 2), Rabc(fi, 3), xx(2), yy(2), zfact)
                    Call ChangeCoordinate(AxisFaceI(fi, 1), AxisFaceI(fi, 2), AxisFaceI(fi, 3), xx(3), yy(3), zbar)

                    If AxisFlag(fi) = 1 Then
                        If zbar < 0 Then    '在背面
                            Call DrawOneLineStereoPolyhedron(2, 2, 0, 100, 0, 190, PlotAxisName)
                        End If
                    End If

                Next fi

            Case 2

                For fi = 1 To 3
                    If fi = 1 Then PlotAxisName = "a"
                    If fi = 2 Then PlotAxisName = "b"
                    If fi = 3 Then PlotAxisName = "c"

                    ' For flagged axes the segment runs from the intersection point to the origin
                    ' with no label; otherwise it runs from the origin to Rabc and carries the
                    ' name, because the label is always written at slot 2.
                    If AxisFlag(fi) = 1 Then '平行面
                        Call ChangeCoordinate(AxisIPoint(fi, 1), AxisIPoint(fi, 2), AxisIPoint(fi, 3), xx(1), yy(1), z)
                        Call ChangeCoordinate(0.0!, 0.0!, 0.0!, xx(2), yy(2), zfact)
                        Call DrawOneLineStereoPolyhedron(2, 2, 0, 100, 0, 250, "")
                    Else
                        Call ChangeCoordinate(Rabc(fi, 1), Rabc(fi, 2), Rabc(fi, 3), xx(2), yy(2), zfact)
                        Call ChangeCoordinate(0.0!, 0.0!, 0.0!, xx(1), yy(1), z)
                        Call DrawOneLineStereoPolyhedron(2, 2, 0, 100, 0, 250, PlotAxisName)
                    End If
                Next

            Case 3  'arrow
                For fi = 1 To 3
                    If fi = 1 Then PlotAxisName = "a"
                    If fi = 2 Then PlotAxisName = "b"
                    If fi = 3 Then PlotAxisName = "c"

                    If AxisFlag(fi) = 1 Then '平行面
                        Call ChangeCoordinate(AxisIPoint(fi, 1), AxisIPoint(fi, 2), AxisIPoint(fi, 3), xx(1), yy(1), z)
                        Call ChangeCoordinate(Rabc(fi, 1), Rabc(fi, 2), Rabc(fi, 3), xx(2), yy(2), zfact)
                        Call ChangeCoordinate(AxisFaceI(fi, 1), AxisFaceI(fi, 2), AxisFaceI(fi, 3), xx(3), yy(3), zbar)
                        ' This is the complement of the zbar < 0 test in case 1, so a flagged axis
                        ' is drawn by case 1 or by case 3, not by both.
                        If zbar >= 0 Then
                            Call DrawOneLineStereoPolyhedron(2, 2, 0, 100, 0, 190, PlotAxisName)
                        End If
                    Else
                        Call ChangeCoordinate(0.0!, 0.0!, 0.0!, xx(1), yy(1), z)
                        Call ChangeCoordinate(Rabc(fi, 1), Rabc(fi, 2), Rabc(fi, 3), xx(2), yy(2), zfact)
                        For Ti = 1 To NoOfFace
                            Call NORM(xx(2), yy(2), zfact, x, y, zn)
                            If cc3(Ti) > zn Then Exit For
                        Next Ti
                    End If
                Next

        End Select

    End Sub


    ''' <summary>
    ''' Draws a polyline through slots 1 to Idata of xx/yy and labels slot 2; with Idata = 2 that is
    ''' one segment. Pixels are centre + (value + offset) × scale, e.g. xx(2) = 0.5,
    ''' StereoPolyhedronScale = 100, StereoPolyhedronCx = 200 gives a label x of 255.
    ''' </summary>
    Private Sub DrawOneLineStereoPolyhedron(ByVal Idata As Integer, ByVal IDrawWidthwei As Integer, ByVal IDrawStylewei As Integer, ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer, ByVal cString As String)


        ' penSet is the form-wide pen set before PlotLine3 calls; the previous one is released
        ' before it is replaced, and the new pen is always fully opaque.
        If penSet IsNot Nothing Then penSet.Dispose()
        penSet = New Pen(Color.FromArgb(255, rr, gg, bb), IDrawWidthwei)

        For t1 As Integer = 1 To Idata - 1
            Call PlotLine3(xx(t1), yy(t1), xx(t1 + 1), yy(t1 + 1))
        Next t1
        ' The 0.05 and 0.03 model-unit offsets move the text off the end of the line; an empty
        ' cString still goes through the string routine.
        Call PlotStringScale3("Consolas", cString, 12, StereoPolyhedronCx + (xx(2) + 0.05) * StereoPolyhedronScale, StereoPolyhedronCy + (yy(2) + 0.03) * StereoPolyhedronScale, 1.0, 255, 0, 0, 0)
    End Sub


    ''' <summary>
    ''' Resets every small-figure record for indices 0 to 9 and each face of set 1, then sets the
    ''' controls and raises SuFlag last.
    ''' </summary>
    Private Sub WWSmallFigInitial()

        '各種參數
        For fi As Integer = 0 To 9
            For t1 As Integer = 1 To NoOfface1
                SmallStereo(t1, fi).Rratio = 0.3
                SmallStereo(t1, fi).Pattern = 0

                SmallStereo(t1, fi).Theda = 0.0!
                SmallStereo(t1, fi).vertice = 1

                ' Both maxima are rewritten on every pass. Splane ends at NoOfface1, and Svertice
                ' ends at the last face's Jpoint1 minus 1, its edge count. They are set before the
                ' Value assignments below, which need 1 to lie in range.
                Me.Splane.Maximum = NoOfface1
                Me.Svertice.Maximum = Jpoint1(t1) - 1
            Next
        Next fi

        Me.Splane.Value = 1
        Me.Svertice.Value = 1

        Me.Spattern.Value = 3
        Me.Sratio.Value = 3
        Me.Stheda.Value = 0

        SuFlag = True
    End Sub


    Private Sub DrawStereoPolyhedron()
        Dim transform As New Drawing2D.Matrix(1.0, 0.0, 0.0, 1.0, 0.0, 0.0)
        Dim stringlen As Integer, t1 As Integer
        Dim ua As Integer

        ' With the projection option unchecked the whole redraw is skipped and the buffer stays as
        ' it was.
        If Not Me.ProjectionCheck2.Checked Then
            Exit Sub
        End If

        ' The buffer is reallocated for the StereoPolyhedron control on each redraw, then cleared
        ' to opaque white so no earlier frame remains.
        currentContext3 = BufferedGraphicsManager.Current
        AllocateBuffer(currentContext3, StereoPolyhedron, myBuffer3, myTarget3)

        myBuffer3.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        myBuffer3.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault

        myBuffer3.Graphics.Clear(Color.FromArgb(255, 255, 255, 255))

        Call PlotStereoPolyhedronLine()

        ' Face sets and the form name appear only when MillerSelect is not "None"; AxisSetting and
        ' FaceLineIntersection run before the face plots.
        If MillerSelect <> "None" Then

            Call AxisSetting()
            Call FaceLineIntersection()

            ' Set 1 is always drawn, while sets 2 and 3 depend on their flags; set 3 is passed
            ' plotback 1, so PlotFace23 skips its back-face pass.
            Call PlotFace(NoOfface1, Jpoint1, Jface1, 1, 12, plotface1YN)
            If IdPlotFace2 = 1 Then Call PlotFace(NoOfface2, JPoint2, Jface2, 2, 2, plotface1YN)
            If IdPlotFace3 = 1 Then Call PlotFace23(NoOfface3, jPoint3, jFace3, 1, 8)

            ' ua ends at the first "[", and Mid then takes the text after it without the last
            ' character, e.g. "Abc [Xyz]" has length 9, "[" at 5, so Mid(…, 6, 3) = "Xyz".
            For ua = 1 To Len(NameOfForm(NoOfform))
                If Mid(NameOfForm(NoOfform), ua, 1) = "[" Then Exit For
            Next ua

            ENameOfForm = "Symmetry Operator"
            CNameOfForm = Trim(Mid(NameOfForm(NoOfform), ua + 1, Len(NameOfForm(NoOfform)) - ua - 1))
            ' The name goes at the bottom-left, 15 pixels above the lower edge.
            Call PlotStringScale3("新細明體", CNameOfForm, 12, 2, StereoPolyhedron.Height - 15, 1.0, 255, 0, 0, 0)

        End If

        Call PlotStringScale3("Consolas", "Crystal Form", 12, 2, 2, 1.0, 255, 0, 0, 0)

        ' MeUpdate is called only after all drawing into the buffer is done.
        Call MeUpdate()

    End Sub


    ''' <summary>
    ''' Parameters are untyped, so calls are late bound; jpoint(t1) is the point count of face t1,
    ''' and its edges join points 1 to jpoint(t1).
    ''' </summary>
    Private Sub PlotFace23(ByVal NoOfFace, ByVal jpoint, ByVal jface, ByVal plotback, ByVal iicolor)
        Dim t1 As Integer, t2 As Integer
        Dim v1x As Single, v1y As Single, v1z As Single
        Dim v2x As Single, v2y As Single, v2z As Single
        Dim xn As Single, yn As Single, zn As Single, rinp As Single
        Dim zfact As Single

        If NoOfFace = 0 Then
            Exit Sub
        End If

        ' xYzP is read right after this call, so it must come first.
        Call ChangeCoordinateFace2P(NoOfFace, jpoint, jface)


        '畫正面
        If plotback <> 1 Then

            For t1 = 1 To NoOfFace
                ' v1 runs from the first to the second point and v2 from the last to the
                ' second-to-last; the z of their normalized cross product decides facing, and only
                ' negative z is drawn here as a thin back edge.
                v1x = xYzP(t1, 2, 1) - xYzP(t1, 1, 1)
                v1y = xYzP(t1, 2, 2) - xYzP(t1, 1, 2)
                v1z = xYzP(t1, 2, 3) - xYzP(t1, 1, 3)

                v2x = xYzP(t1, jpoint(t1) - 1, 1) - xYzP(t1, jpoint(t1), 1)
                v2y = xYzP(t1, jpoint(t1) - 1, 2) - xYzP(t1, jpoint(t1), 2)
                v2z = xYzP(t1, jpoint(t1) - 1, 3) - xYzP(t1, jpoint(t1), 3)

                Call VectorCrossNorm(v1x, v1y, v1z, v2x, v2y, v2z, xn, yn, zn, rinp)

                If zn >= 0 Then Continue For

                ' IdPlotFace1 = 2 picks colour 12 instead of 0 at the same 1-pixel width.
                If IdPlotFace1 = 2 Then '面心立方用之薄膜模型顯示?
                    penSet = New Pen(SuQBcolor(12), 1.0!)
                    For t2 = 1 To jpoint(t1) - 1
                        Call PlotLine3(xYzP(t1, t2, 1), xYzP(t1, t2, 2), xYzP(t1, t2 + 1, 1), xYzP(t1, t2 + 1, 2))
                    Next
                Else
                    penSet = New Pen(SuQBcolor(0), 1.0!)
                    For t2 = 1 To jpoint(t1) - 1
                        Call PlotLine3(xYzP(t1, t2, 1), xYzP(t1, t2, 2), xYzP(t1, t2 + 1, 1), xYzP(t1, t2 + 1, 2))
                    Next

                End If

            Next
        End If



        '顯示結晶軸, 坐標軸
        If RAxisFace0.Checked Then Call PlotAxisStereoPolyhedron()


        For t1 = 1 To NoOfFace
            v1x = xYzP(t1, 2, 1) - xYzP(t1, 1, 1)
            v1y = xYzP(t1, 2, 2) - xYzP(t1, 1, 2)
            v1z = xYzP(t1, 2, 3) - xYzP(t1, 1, 3)

            v2x = xYzP(t1, jpoint(t1) - 1, 1) - xYzP(t1, jpoint(t1), 1)
            v2y = xYzP(t1, jpoint(t1) - 1, 2) - xYzP(t1, jpoint(t1), 2)
            v2z = xYzP(t1, jpoint(t1) - 1, 3) - xYzP(t1, jpoint(t1), 3)

            Call VectorCrossNorm(v1x, v1y, v1z, v2x, v2y, v2z, xn, yn, zn, rinp)

            '朝外面
            If zn < 0 Then Continue For

            If IdPlotFace1 = 2 Then '面心立方用之薄膜模型顯示?
                Select Case NoOfForm - 1
                    Case 0, 1, 2, 3, 4, 5, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19
                End Select

            End If

            ' Front edges are 2 pixels wide in colour iicolor; DrawStereoPolyhedron passes 8.
            penSet = New Pen(SuQBcolor(iicolor), 2.0#)
            For t2 = 1 To jpoint(t1) - 1
                Call PlotLine3(xYzP(t1, t2, 1), xYzP(t1, t2, 2), xYzP(t1, t2 + 1, 1), xYzP(t1, t2 + 1, 2))
            Next
        Next

    End Sub

End Class  ' the end of program
