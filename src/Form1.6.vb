' Redraws the form's plot through a BufferedGraphics buffer that is reallocated over the form on
' each AllPlot call. AllocateBuffer disposes the previous buffer and its window Graphics, keeping
' the new Graphics in myTarget so it outlives the call. AllPlot then either refreshes the notes
' view, or clears the buffer, centres the origin and draws axes, lattice lines and points, ending
' with MeUpdate.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Inherits System.Windows.Forms.Form"

    ''' <summary>
    ''' Window Graphics that myBuffer was allocated against; it lives as long as the buffer and is
    ''' disposed by AllocateBuffer on the next reallocation.
    ''' </summary>
    Private myTarget As Graphics

    ''' <summary>
    ''' Disposes the old buffer and the Graphics it drew to, then allocates a new buffer over the
    ''' control; its target Graphics is kept in target until the next call.
    ''' </summary>
    Private Sub AllocateBuffer(ByVal context As BufferedGraphicsContext, ByVal control As Control, ByRef buffer As BufferedGraphics, ByRef target As Graphics)
        ' The buffer is released before the Graphics it targets, and both are ByRef so the
        ' caller's fields end up holding the new objects.
        If buffer IsNot Nothing Then buffer.Dispose()
        If target IsNot Nothing Then target.Dispose()
        target = control.CreateGraphics()
        buffer = context.Allocate(target, control.DisplayRectangle)
    End Sub

    Private Sub AllPlot()
        ' Static keeps the count across calls, and it rises even when the method exits at the
        ' motif check.
        Static fbPlotAutoRotate As Integer
        fbPlotAutoRotate += 1

        PlotScale = HScrollScale.Value

        If YNPlotMotif = False Then Exit Sub

        Dim OB As Drawing2D.Matrix
        Dim i As Integer
        OB = New Drawing2D.Matrix(1, 0, 0, 1, 0, 0)

        '---新增以下三行程式碼---
        currentContext = BufferedGraphicsManager.Current
        AllocateBuffer(currentContext, Me, myBuffer, myTarget)

        '--- Set some optional settings for quality rendering. ---
        myBuffer.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        '-- Make sure we don’t get jaggies when rotating. ---
        myBuffer.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        myBuffer.Graphics.Transform = OB

        If YNDisplayNotes = 1 Then
            If NotesChange = False Then
                ' With notes unchanged, the existing net buffer is only rendered again, to its own
                ' target and then to NetPlot, without redrawing any notes.
                myBufferNet.Render()
                Using netGraphics As Graphics = NetPlot.CreateGraphics
                    myBufferNet.Render(netGraphics)
                End Using
                NetPlot.Update()
            Else
                myBuffer.Graphics.Clear(Color.White)
                NotesInitial()
                NotesLabel() '記號標題：a*,b*,c*系統
                NotesLocation() 'Notes 's Location 記號座標
                MeUpdate()
            End If
        Else
            myBuffer.Graphics.Clear(Color.White)
            ' Appending to the identity transform puts plot point (0,0) at the picture centre,
            ' e.g. width 600 and height 400 give pixel (300,200).
            myBuffer.Graphics.TranslateTransform(PicOutWidth / 2, PicOutHeight / 2, Drawing2D.MatrixOrder.Append)
            '---畫line

            '----軸 Axis
            If IchoiceSu = 3 Or IchoiceSu = 2 Then
                ' Each check is a separate If, so ProjectionCheck4 with RAxisFace0 runs
                ' PlotAxisFaceABC twice, and several axis styles can be drawn together.
                If ProjectionCheck4.Checked = True Then PlotAxisFaceABC() '軸面：+c方向--取代PlotVz 
                If RAxisFace0.Checked = True Then PlotAxisFaceABC()
                If RAxisFace1.Checked = True Then PlotAxisCorner()
                If RAxisFace2.Checked = True Then PlotAxisEdge()
                If RAxisFace3.Checked = True Then PlotAxisVz2() 'RAxisFace3.Checked 
                If YNPlotLattice Then
                    SuSubFun.ChangeCoordinateFBL2P()

                    For i = 1 To NoFBL
                        '----- 考慮 BL 基本連結線
                        '-----將FBL2P轉換於P座標後
                        Call DrawLinePBL(i)
                    Next
                End If
                Call ChangeCoordinateFp2P() '將Fp座標值 轉成 平面座標值 並作旋轉

                '---佈置 Plot數序arr
                If YN晶體結構 = 0 Then '空間群
                    排畫序()
                    ' Points follow the order 排畫序 leaves in 畫序; this "Again" comparison is
                    ' case-sensitive, unlike the LCase test further down.
                    For i = 1 To NoFp
                        If OneStepSu.Text <> "Again" Then
                            If YNPlotStereoPG = 0 Then
                                DrawLineP(畫序(i))
                            End If
                        Else
                            If GPPlot(畫序(i)) = 1 Then DrawLineP(畫序(i)) '-- 全方位 SlideBar 時
                        End If
                    Next i
                    If OffTempForStudent = 0 Then OsFindAndPlot()
                Else '晶體結構 
                    If SAttribute1.Checked Then
                        排畫序()
                        For i = 1 To NoFp
                            DrawLine晶體結構(畫序(i))
                        Next i
                    End If
                    If (SAttribute2.Checked) And (LCase(OneStepSu.Text) = "again") Then
                        PlotBalltoBallLineNew()
                    End If
                End If
                Dim x, y, z As String
                x = Str(xYzF(1, 1, 1))
                y = Str(xYzF(1, 1, 2))
                z = Str(xYzF(1, 1, 3))
                If Math.Abs(xYzF(1, 1, 1)) < +0.001 Then x = "0."
                If Math.Abs(xYzF(1, 1, 2)) < +0.001 Then y = "0."
                If Math.Abs(xYzF(1, 1, 3)) < +0.001 Then z = "0."

            End If '軸 Axis
            MeUpdate()
            If ProjectionCheck0.Checked And YNPlotStereoPG Then
            End If
            ' Polyhedron faces are drawn after MeUpdate, only for choices 2 and 3 with YNplotFace
            ' equal to 1.
            If (YNplotFace = 1) And (IchoiceSu = 3 Or IchoiceSu = 2) Then
                DrawStereoPolyhedron() '-----若旋轉面的出現
            End If
        End If
    End Sub
#End Region

End Class
