Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        '
        'Stheda
        '
        Me.Stheda.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Stheda.Location = New System.Drawing.Point(200, 28)
        Me.Stheda.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.Stheda.Name = "Stheda"
        Me.Stheda.Size = New System.Drawing.Size(37, 23)
        Me.Stheda.TabIndex = 94
        Me.Stheda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Sratio
        '
        Me.Sratio.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Sratio.Location = New System.Drawing.Point(157, 30)
        Me.Sratio.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Sratio.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Sratio.Name = "Sratio"
        Me.Sratio.Size = New System.Drawing.Size(37, 23)
        Me.Sratio.TabIndex = 93
        Me.Sratio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Sratio.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Spattern
        '
        Me.Spattern.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Spattern.Location = New System.Drawing.Point(117, 30)
        Me.Spattern.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.Spattern.Name = "Spattern"
        Me.Spattern.Size = New System.Drawing.Size(39, 23)
        Me.Spattern.TabIndex = 92
        Me.Spattern.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Svertice
        '
        Me.Svertice.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Svertice.Location = New System.Drawing.Point(80, 29)
        Me.Svertice.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.Svertice.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Svertice.Name = "Svertice"
        Me.Svertice.Size = New System.Drawing.Size(31, 23)
        Me.Svertice.TabIndex = 89
        Me.Svertice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Svertice.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SmallFigF
        '
        Me.SmallFigF.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SmallFigF.Controls.Add(Me.SGRIDF)
        Me.SmallFigF.Controls.Add(Me.Label7)
        Me.SmallFigF.Controls.Add(Me.SplaneF)
        Me.SmallFigF.Controls.Add(Me.SthedaF)
        Me.SmallFigF.Controls.Add(Me.SratioF)
        Me.SmallFigF.Controls.Add(Me.SpatternF)
        Me.SmallFigF.Controls.Add(Me.SverticeF)
        Me.SmallFigF.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.SmallFigF.Location = New System.Drawing.Point(770, 628)
        Me.SmallFigF.Name = "SmallFigF"
        Me.SmallFigF.Size = New System.Drawing.Size(249, 58)
        Me.SmallFigF.TabIndex = 97
        Me.SmallFigF.TabStop = False
        Me.SmallFigF.Text = "平面小圖示"
        '
        'SGRIDF
        '
        Me.SGRIDF.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.SGRIDF.Location = New System.Drawing.Point(48, 30)
        Me.SGRIDF.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.SGRIDF.Name = "SGRIDF"
        Me.SGRIDF.Size = New System.Drawing.Size(31, 23)
        Me.SGRIDF.TabIndex = 98
        Me.SGRIDF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(230, 12)
        Me.Label7.TabIndex = 96
        Me.Label7.Text = "   面     小格點   頂點     形式      長度     轉角"
        '
        'SplaneF
        '
        Me.SplaneF.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.SplaneF.Location = New System.Drawing.Point(4, 32)
        Me.SplaneF.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SplaneF.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SplaneF.Name = "SplaneF"
        Me.SplaneF.Size = New System.Drawing.Size(38, 23)
        Me.SplaneF.TabIndex = 95
        Me.SplaneF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SplaneF.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SthedaF
        '
        Me.SthedaF.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.SthedaF.Location = New System.Drawing.Point(199, 31)
        Me.SthedaF.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.SthedaF.Name = "SthedaF"
        Me.SthedaF.Size = New System.Drawing.Size(37, 23)
        Me.SthedaF.TabIndex = 94
        Me.SthedaF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SratioF
        '
        Me.SratioF.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.SratioF.Location = New System.Drawing.Point(157, 31)
        Me.SratioF.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.SratioF.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SratioF.Name = "SratioF"
        Me.SratioF.Size = New System.Drawing.Size(37, 23)
        Me.SratioF.TabIndex = 93
        Me.SratioF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SratioF.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'SpatternF
        '
        Me.SpatternF.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.SpatternF.Location = New System.Drawing.Point(117, 31)
        Me.SpatternF.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.SpatternF.Name = "SpatternF"
        Me.SpatternF.Size = New System.Drawing.Size(39, 23)
        Me.SpatternF.TabIndex = 92
        Me.SpatternF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SverticeF
        '
        Me.SverticeF.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.SverticeF.Location = New System.Drawing.Point(80, 29)
        Me.SverticeF.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.SverticeF.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SverticeF.Name = "SverticeF"
        Me.SverticeF.Size = New System.Drawing.Size(31, 23)
        Me.SverticeF.TabIndex = 89
        Me.SverticeF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SverticeF.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'MillerSymOp
        '
        Me.MillerSymOp.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.MillerSymOp.Location = New System.Drawing.Point(14, 498)
        Me.MillerSymOp.Name = "MillerSymOp"
        Me.MillerSymOp.Size = New System.Drawing.Size(32, 22)
        Me.MillerSymOp.TabIndex = 98
        Me.MillerSymOp.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1109, 749)
        Me.Controls.Add(Me.MillerSymOp)
        Me.Controls.Add(Me.SmallFigF)
        Me.Controls.Add(Me.SmallFig)
        Me.Controls.Add(Me.ContainerSu)
        Me.Controls.Add(Me.NetPlotMake)
        Me.Controls.Add(Me.GroupTest)
        Me.Controls.Add(Me.PlotPolyhedronMode)
        Me.Controls.Add(Me.HScrollPlotFace)
        Me.Controls.Add(Me.StereoMiller)
        Me.Controls.Add(Me.StereoPG)
        Me.Controls.Add(Me.GBAxisRotation)
        Me.Controls.Add(Me.GBNet)
        Me.Controls.Add(Me.StereoPolyhedron)
        Me.Controls.Add(Me.GBAxisAbc)
        Me.Controls.Add(Me.GBOneStep)
        Me.Controls.Add(Me.GBMotifType)
        Me.Controls.Add(Me.NetPlot)
        Me.Controls.Add(Me.GBGeneralPosition)
        Me.Controls.Add(Me.GB晶體結構)
        Me.Controls.Add(Me.GBStructurePlot)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ContainerSu.ResumeLayout(False)
        Me.ContainerSu.PerformLayout()
        Me.GBPlotMode.ResumeLayout(False)
        Me.GBPlotMode.PerformLayout()
        Me.GBNoName.ResumeLayout(False)
        Me.GBSpaceGroup.ResumeLayout(False)
        Me.GBMillerIndex.ResumeLayout(False)
        Me.GBPointGroup.ResumeLayout(False)
        Me.GBCrystalSystem.ResumeLayout(False)
        Me.GBGroupA.ResumeLayout(False)
        Me.GBGroupA.PerformLayout()
        Me.GBStartConditionA.ResumeLayout(False)
        Me.GBStartConditionA.PerformLayout()
        Me.GBProjectionA.ResumeLayout(False)
        Me.GBProjectionA.PerformLayout()
        Me.GBFunction.ResumeLayout(False)
        Me.GB視角調整.ResumeLayout(False)
        Me.GB視角調整.PerformLayout()
        Me.GBAxisRotation.ResumeLayout(False)
        Me.GBAxisRotation.PerformLayout()
        Me.GBAxisFace.ResumeLayout(False)
        Me.GBCorner.ResumeLayout(False)
        Me.GBAxisabP.ResumeLayout(False)
        Me.GBAxisVz.ResumeLayout(False)
        Me.GBAxisEdge.ResumeLayout(False)
        Me.GBOneStep.ResumeLayout(False)
        Me.GBGeneralPosition.ResumeLayout(False)
        Me.GB晶體結構.ResumeLayout(False)
        Me.GB晶體結構.PerformLayout()
        Me.GBMotifType.ResumeLayout(False)
        Me.GBAxisAbc.ResumeLayout(False)
        Me.GBAxisAbc.PerformLayout()
        Me.GBStructurePlot.ResumeLayout(False)
        Me.GBStructurePlot.PerformLayout()
        CType(Me.StereoPolyhedron, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StereoPG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StereoMiller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NetPlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBNet.ResumeLayout(False)
        Me.GBNet.PerformLayout()
        CType(Me.NUDNetScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDNetNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NetPlotMake, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupTest.ResumeLayout(False)
        Me.GroupTest.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.Ptest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SmallFig.ResumeLayout(False)
        Me.SmallFig.PerformLayout()
        CType(Me.SGRID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Splane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stheda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sratio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spattern, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Svertice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SmallFigF.ResumeLayout(False)
        Me.SmallFigF.PerformLayout()
        CType(Me.SGRIDF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplaneF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SthedaF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SratioF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpatternF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SverticeF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MillerSymOp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
