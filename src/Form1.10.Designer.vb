Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents RCorner1 As System.Windows.Forms.Button
    Friend WithEvents RCorner6 As System.Windows.Forms.Button
    Friend WithEvents RCorner4 As System.Windows.Forms.Button
    Friend WithEvents RCorner2 As System.Windows.Forms.Button
    Friend WithEvents RCorner0 As System.Windows.Forms.Button
    Friend WithEvents RAxisFace3 As System.Windows.Forms.CheckBox
    Friend WithEvents RAxisFace2 As System.Windows.Forms.CheckBox
    Friend WithEvents RAxisFace1 As System.Windows.Forms.CheckBox
    Friend WithEvents RAxisFace0 As System.Windows.Forms.CheckBox
    Friend WithEvents ProjectionCheck4 As System.Windows.Forms.CheckBox
    Friend WithEvents GBAxisFace As System.Windows.Forms.GroupBox
    Friend WithEvents RMinusC As System.Windows.Forms.Button
    Friend WithEvents RplusC As System.Windows.Forms.Button
    Friend WithEvents RMinusB As System.Windows.Forms.Button
    Friend WithEvents RplusB As System.Windows.Forms.Button
    Friend WithEvents RMinusA As System.Windows.Forms.Button
    Friend WithEvents RplusA As System.Windows.Forms.Button
    Friend WithEvents HScrollScale As System.Windows.Forms.HScrollBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents 連續模擬 As System.Windows.Forms.CheckBox

    Friend WithEvents StereoPG As System.Windows.Forms.PictureBox
    Friend WithEvents StereoMiller As System.Windows.Forms.PictureBox
    Friend WithEvents StereoPolyhedron As System.Windows.Forms.PictureBox
    Friend WithEvents GBPlotMode As System.Windows.Forms.GroupBox
    Friend WithEvents PlotMode2 As System.Windows.Forms.RadioButton
    Friend WithEvents PlotMode1 As System.Windows.Forms.RadioButton
    Friend WithEvents PlotMode0 As System.Windows.Forms.RadioButton
    Friend WithEvents NetPlot As System.Windows.Forms.PictureBox
    Friend WithEvents GBNet As System.Windows.Forms.GroupBox
    Friend WithEvents NUDNetScale As System.Windows.Forms.NumericUpDown
    Friend WithEvents NetConnect As System.Windows.Forms.CheckBox
    Friend WithEvents NUDNetNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents OneStepSRotation03 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation02 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation01 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation00 As System.Windows.Forms.Button
    Friend WithEvents PlotPolyhedronMode As System.Windows.Forms.Button
    Friend WithEvents HScrollPlotFace As System.Windows.Forms.HScrollBar
    Friend WithEvents ProjectionCheck9 As System.Windows.Forms.CheckBox
    Friend WithEvents NetPlotMake As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem

End Class
