' Declares the shared state and control references for a Windows Forms window: Graphics surfaces,
' a font family, an on/off flag, a plot scale, an integer setting, the designer's component
' container and the buttons, group boxes, radio buttons, check boxes, list boxes, labels and
' picture box that make up the form. Being Partial and marked DesignerGenerated, these
' declarations combine with the class's other partial parts at compile time.
Imports System.ComponentModel
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These Graphics fields are Nothing until the class assigns them, so drawing through any of
    ''' them before that assignment raises a NullReferenceException.
    ''' </summary>
    Dim gStereop As Graphics                            '原圖無旋轉
    Dim gStereoF As Graphics
    Dim gStereo3 As Graphics                            '最小尺度的點選設定，滑鼠座標
    Dim fontFamily As FontFamily                        '字型大小

    ''' <summary>
    ''' A Boolean field defaults to False, so this switch starts in the off state.
    ''' </summary>
    Dim OnOff As Boolean                                'timer1上的開關
    ''' <summary>
    ''' Defaults to 0 until assigned, so multiplying coordinates by it beforehand collapses every
    ''' point to zero.
    ''' </summary>
    Dim PlotScale As Single                             'NetPlot影像對應Netplotmake的比例
    ''' <summary>
    ''' An Integer field defaults to 0 until the class stores a value.
    ''' </summary>
    Dim NUDNetNoValue As Integer

    ''' <summary>
    ''' In the designer pattern this container collects non-control components so they can be
    ''' disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#Region "Define Object"

    ''' <summary>
    ''' WithEvents lets methods attach to these controls through Handles clauses, and assigning a
    ''' new object to a field moves those handlers to it. This run declares sixteen OneStepMirror
    ''' buttons.
    ''' </summary>
    Friend WithEvents OneStepMirror44 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror34 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror41 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror46 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror45 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror43 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror42 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror39 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror38 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror37 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror36 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror35 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror33 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror32 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror31 As System.Windows.Forms.Button
    Friend WithEvents OneStepMirror30 As System.Windows.Forms.Button
    Friend WithEvents GBAxisVz As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Twelve RVz buttons are declared, numbered 0 through 11.
    ''' </summary>
    Friend WithEvents RVz11 As System.Windows.Forms.Button
    Friend WithEvents RVz9 As System.Windows.Forms.Button
    Friend WithEvents RVz10 As System.Windows.Forms.Button
    Friend WithEvents RVz8 As System.Windows.Forms.Button
    Friend WithEvents RVz7 As System.Windows.Forms.Button
    Friend WithEvents RVz5 As System.Windows.Forms.Button
    Friend WithEvents RVz3 As System.Windows.Forms.Button
    Friend WithEvents RVz1 As System.Windows.Forms.Button
    Friend WithEvents RVz6 As System.Windows.Forms.Button
    Friend WithEvents RVz4 As System.Windows.Forms.Button
    Friend WithEvents RVz2 As System.Windows.Forms.Button
    Friend WithEvents RVz0 As System.Windows.Forms.Button
    Friend WithEvents GBGroupA As System.Windows.Forms.GroupBox
    Friend WithEvents GBProjectionA As System.Windows.Forms.GroupBox
    Friend WithEvents GBStartConditionA As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons that share a parent container clear one another when one is checked.
    ''' </summary>
    Friend WithEvents OpPPC2 As System.Windows.Forms.RadioButton
    Friend WithEvents OpPPC1 As System.Windows.Forms.RadioButton
    Friend WithEvents OpPPC0 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Chinese characters are valid in Visual Basic identifiers, so these names are used exactly as
    ''' written.
    ''' </summary>
    Friend WithEvents Op群1 As System.Windows.Forms.RadioButton
    Friend WithEvents Op群0 As System.Windows.Forms.RadioButton
    Friend WithEvents ProjectionCheck2 As System.Windows.Forms.CheckBox
    Friend WithEvents ProjectionCheck1 As System.Windows.Forms.CheckBox
    Friend WithEvents ProjectionCheck0 As System.Windows.Forms.CheckBox
    Friend WithEvents GBCrystalSystem As System.Windows.Forms.GroupBox
    Friend WithEvents ListBL As System.Windows.Forms.ListBox
    Friend WithEvents GBSpaceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents List空間群 As System.Windows.Forms.ListBox
    Friend WithEvents GBMillerIndex As System.Windows.Forms.GroupBox
    Friend WithEvents List米勒指數 As System.Windows.Forms.ListBox
    Friend WithEvents GBPointGroup As System.Windows.Forms.GroupBox
    Friend WithEvents List點群 As System.Windows.Forms.ListBox
    Friend WithEvents OneStepSu As System.Windows.Forms.Button
    Friend WithEvents GBNoName As System.Windows.Forms.GroupBox
    Friend WithEvents ListT3axis As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ProjectionCheck3 As System.Windows.Forms.CheckBox
    Friend WithEvents NetStrategy As System.Windows.Forms.Label
    Friend WithEvents NetScale As System.Windows.Forms.Label
    ''' <summary>
    ''' The bare names PictureBox and CheckBox need System.Windows.Forms to be imported at project
    ''' level, because this file imports only System.ComponentModel.
    ''' </summary>
    Friend WithEvents MillerSymOp As PictureBox
    Friend WithEvents ProjectionCheck5 As CheckBox
#End Region
End Class
