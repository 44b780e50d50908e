Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ContainerSu = New System.Windows.Forms.GroupBox
        Me.Lscale = New System.Windows.Forms.Label
        Me.GBPlotMode = New System.Windows.Forms.GroupBox
        Me.PlotMode2 = New System.Windows.Forms.RadioButton
        Me.PlotMode1 = New System.Windows.Forms.RadioButton
        Me.PlotMode0 = New System.Windows.Forms.RadioButton
        Me.HScrollScale = New System.Windows.Forms.HScrollBar
        Me.GBNoName = New System.Windows.Forms.GroupBox
        Me.ListT3axis = New System.Windows.Forms.ListBox
        Me.GBSpaceGroup = New System.Windows.Forms.GroupBox
        Me.OneStepSu = New System.Windows.Forms.Button
        Me.List空間群 = New System.Windows.Forms.ListBox
        Me.GBMillerIndex = New System.Windows.Forms.GroupBox
        Me.List米勒指數 = New System.Windows.Forms.ListBox
        Me.GBPointGroup = New System.Windows.Forms.GroupBox
        Me.List點群 = New System.Windows.Forms.ListBox
        Me.GBCrystalSystem = New System.Windows.Forms.GroupBox
        Me.ListBL = New System.Windows.Forms.ListBox
        Me.GBGroupA = New System.Windows.Forms.GroupBox
        Me.Op群1 = New System.Windows.Forms.RadioButton
        Me.Op群0 = New System.Windows.Forms.RadioButton
        Me.GBStartConditionA = New System.Windows.Forms.GroupBox
        Me.OpPPC2 = New System.Windows.Forms.RadioButton
        Me.OpPPC1 = New System.Windows.Forms.RadioButton
        Me.OpPPC0 = New System.Windows.Forms.RadioButton
        Me.GBProjectionA = New System.Windows.Forms.GroupBox
        Me.ProjectionCheck5 = New System.Windows.Forms.CheckBox
        Me.ProjectionCheck3 = New System.Windows.Forms.CheckBox
        Me.ProjectionCheck9 = New System.Windows.Forms.CheckBox
        Me.ProjectionCheck4 = New System.Windows.Forms.CheckBox
        Me.ProjectionCheck2 = New System.Windows.Forms.CheckBox
        Me.ProjectionCheck1 = New System.Windows.Forms.CheckBox
        Me.ProjectionCheck0 = New System.Windows.Forms.CheckBox
        Me.GBFunction = New System.Windows.Forms.GroupBox
        Me.LBFunction = New System.Windows.Forms.ListBox
        Me.GB視角調整 = New System.Windows.Forms.GroupBox
        Me.連續模擬 = New System.Windows.Forms.CheckBox
        Me.初始設定1 = New System.Windows.Forms.Button
        Me.初始設定0 = New System.Windows.Forms.Button
        Me.初始設定3 = New System.Windows.Forms.Button
        Me.初始設定2 = New System.Windows.Forms.Button
        Me.Zminus = New System.Windows.Forms.Button
        Me.Zplus = New System.Windows.Forms.Button
        Me.Yminus = New System.Windows.Forms.Button
        Me.YPlus = New System.Windows.Forms.Button
        Me.Xminus = New System.Windows.Forms.Button
        Me.Xplus = New System.Windows.Forms.Button
        Me.GBAxisRotation = New System.Windows.Forms.GroupBox
        Me.GBAxisFace = New System.Windows.Forms.GroupBox
        Me.RMinusC = New System.Windows.Forms.Button
        Me.RplusC = New System.Windows.Forms.Button
        Me.RMinusB = New System.Windows.Forms.Button
        Me.RplusB = New System.Windows.Forms.Button
        Me.RMinusA = New System.Windows.Forms.Button
        Me.RplusA = New System.Windows.Forms.Button
        Me.RAxisFace3 = New System.Windows.Forms.CheckBox
        Me.RAxisFace2 = New System.Windows.Forms.CheckBox
        Me.RAxisFace1 = New System.Windows.Forms.CheckBox
        Me.RAxisFace0 = New System.Windows.Forms.CheckBox
        Me.GBCorner = New System.Windows.Forms.GroupBox
        Me.GBAxisabP = New System.Windows.Forms.GroupBox
        Me.Button27 = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button31 = New System.Windows.Forms.Button
        Me.Button32 = New System.Windows.Forms.Button
        Me.Button33 = New System.Windows.Forms.Button
        Me.Button34 = New System.Windows.Forms.Button
        Me.Button35 = New System.Windows.Forms.Button
        Me.Button36 = New System.Windows.Forms.Button
        Me.Button37 = New System.Windows.Forms.Button
        Me.Button38 = New System.Windows.Forms.Button
        Me.RCorner7 = New System.Windows.Forms.Button
        Me.RCorner5 = New System.Windows.Forms.Button
        Me.RCorner3 = New System.Windows.Forms.Button
        Me.RCorner1 = New System.Windows.Forms.Button
        Me.RCorner6 = New System.Windows.Forms.Button
        Me.RCorner4 = New System.Windows.Forms.Button
        Me.RCorner2 = New System.Windows.Forms.Button
        Me.RCorner0 = New System.Windows.Forms.Button
        Me.GBAxisVz = New System.Windows.Forms.GroupBox
        Me.RVz11 = New System.Windows.Forms.Button
        Me.RVz9 = New System.Windows.Forms.Button
        Me.RVz10 = New System.Windows.Forms.Button
        Me.RVz8 = New System.Windows.Forms.Button
        Me.RVz7 = New System.Windows.Forms.Button
        Me.RVz5 = New System.Windows.Forms.Button
        Me.RVz3 = New System.Windows.Forms.Button
        Me.RVz1 = New System.Windows.Forms.Button
        Me.RVz6 = New System.Windows.Forms.Button
        Me.RVz4 = New System.Windows.Forms.Button
        Me.RVz2 = New System.Windows.Forms.Button
        Me.RVz0 = New System.Windows.Forms.Button
        Me.GBAxisEdge = New System.Windows.Forms.GroupBox
        Me.Redge11 = New System.Windows.Forms.Button
        Me.Redge9 = New System.Windows.Forms.Button
        Me.Redge10 = New System.Windows.Forms.Button
        Me.Redge8 = New System.Windows.Forms.Button
        Me.Redge7 = New System.Windows.Forms.Button
        Me.Redge5 = New System.Windows.Forms.Button
        Me.Redge3 = New System.Windows.Forms.Button
        Me.Redge1 = New System.Windows.Forms.Button
        Me.Redge6 = New System.Windows.Forms.Button
        Me.Redge4 = New System.Windows.Forms.Button
        Me.Redge2 = New System.Windows.Forms.Button
        Me.Redge0 = New System.Windows.Forms.Button
        Me.GBOneStep = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.OneStepSRotation03 = New System.Windows.Forms.Button
        Me.OneStepSRotation02 = New System.Windows.Forms.Button
        Me.OneStepSRotation01 = New System.Windows.Forms.Button
        Me.OneStepSRotation00 = New System.Windows.Forms.Button
        Me.OneStepMirror44 = New System.Windows.Forms.Button
        Me.OneStepMirror34 = New System.Windows.Forms.Button
        Me.OneStepMirror41 = New System.Windows.Forms.Button
        Me.OneStepMirror46 = New System.Windows.Forms.Button
        Me.OneStepMirror45 = New System.Windows.Forms.Button
        Me.OneStepMirror43 = New System.Windows.Forms.Button
        Me.OneStepMirror42 = New System.Windows.Forms.Button
        Me.OneStepMirror39 = New System.Windows.Forms.Button
        Me.OneStepMirror38 = New System.Windows.Forms.Button
        Me.OneStepMirror37 = New System.Windows.Forms.Button
        Me.OneStepMirror36 = New System.Windows.Forms.Button
        Me.OneStepMirror35 = New System.Windows.Forms.Button
        Me.OneStepMirror33 = New System.Windows.Forms.Button
        Me.OneStepMirror32 = New System.Windows.Forms.Button
        Me.OneStepMirror31 = New System.Windows.Forms.Button
        Me.OneStepMirror30 = New System.Windows.Forms.Button
        Me.OneStepMirror25 = New System.Windows.Forms.Button
        Me.OneStepMirror29 = New System.Windows.Forms.Button
        Me.OneStepMirror24 = New System.Windows.Forms.Button
        Me.OneStepMirror23 = New System.Windows.Forms.Button
        Me.OneStepMirror22 = New System.Windows.Forms.Button
        Me.OneStepMirror21 = New System.Windows.Forms.Button
        Me.OneStepMirror08 = New System.Windows.Forms.Button
        Me.OneStepMirror07 = New System.Windows.Forms.Button
        Me.OneStepMirror06 = New System.Windows.Forms.Button
        Me.OneStepMirror18 = New System.Windows.Forms.Button
        Me.OneStepMirror17 = New System.Windows.Forms.Button
        Me.OneStepMirror16 = New System.Windows.Forms.Button
        Me.OneStepMirror15 = New System.Windows.Forms.Button
        Me.OneStepMirror14 = New System.Windows.Forms.Button
        Me.OneStepMirror13 = New System.Windows.Forms.Button
        Me.OneStepMirror12 = New System.Windows.Forms.Button
        Me.OneStepMirror11 = New System.Windows.Forms.Button
        Me.OneStepMirror10 = New System.Windows.Forms.Button
        Me.OneStepMirror04 = New System.Windows.Forms.Button
        Me.OneStepMirror03 = New System.Windows.Forms.Button
        Me.OneStepMirror02 = New System.Windows.Forms.Button
        Me.OneStepMirror01 = New System.Windows.Forms.Button
        Me.OneStepMirror05 = New System.Windows.Forms.Button
        Me.OneStepMirror28 = New System.Windows.Forms.Button
        Me.OneStepMirror27 = New System.Windows.Forms.Button
        Me.OneStepMirror26 = New System.Windows.Forms.Button
        Me.OneStepMirror20 = New System.Windows.Forms.Button
        Me.OneStepMirror00 = New System.Windows.Forms.Button
        Me.OneStepSRotation74 = New System.Windows.Forms.Button
        Me.OneStepSRotation73 = New System.Windows.Forms.Button
        Me.OneStepSRotation72 = New System.Windows.Forms.Button
        Me.OneStepSRotation71 = New System.Windows.Forms.Button
        Me.OneStepSRotation70 = New System.Windows.Forms.Button
        Me.OneStepSRotation69 = New System.Windows.Forms.Button
        Me.OneStepSRotation68 = New System.Windows.Forms.Button
        Me.OneStepSRotation67 = New System.Windows.Forms.Button
        Me.OneStepSRotation66 = New System.Windows.Forms.Button
        Me.OneStepSRotation65 = New System.Windows.Forms.Button
        Me.OneStepSRotation64 = New System.Windows.Forms.Button
        Me.OneStepSRotation63 = New System.Windows.Forms.Button
        Me.OneStepSRotation62 = New System.Windows.Forms.Button
        Me.OneStepSRotation61 = New System.Windows.Forms.Button
        Me.OneStepSRotation60 = New System.Windows.Forms.Button
        Me.OneStepSRotation59 = New System.Windows.Forms.Button
        Me.OneStepSRotation58 = New System.Windows.Forms.Button
        Me.OneStepSRotation57 = New System.Windows.Forms.Button
        Me.OneStepSRotation56 = New System.Windows.Forms.Button
        Me.OneStepSRotation55 = New System.Windows.Forms.Button
        Me.OneStepSRotation54 = New System.Windows.Forms.Button
        Me.OneStepSRotation53 = New System.Windows.Forms.Button
        Me.OneStepSRotation52 = New System.Windows.Forms.Button
        Me.OneStepSRotation51 = New System.Windows.Forms.Button
        Me.OneStepSRotation50 = New System.Windows.Forms.Button
        Me.OneStepSRotation49 = New System.Windows.Forms.Button
        Me.OneStepSRotation48 = New System.Windows.Forms.Button
        Me.OneStepSRotation47 = New System.Windows.Forms.Button
        Me.OneStepSRotation46 = New System.Windows.Forms.Button
        Me.OneStepSRotation45 = New System.Windows.Forms.Button
        Me.OneStepSRotation44 = New System.Windows.Forms.Button
        Me.OneStepSRotation43 = New System.Windows.Forms.Button
        Me.OneStepSRotation42 = New System.Windows.Forms.Button
        Me.OneStepSRotation41 = New System.Windows.Forms.Button
        Me.OneStepSRotation40 = New System.Windows.Forms.Button
        Me.OneStepSRotation39 = New System.Windows.Forms.Button
        Me.OneStepSRotation78 = New System.Windows.Forms.Button
        Me.OneStepSRotation38 = New System.Windows.Forms.Button
        Me.OneStepSRotation37 = New System.Windows.Forms.Button
        Me.OneStepSRotation36 = New System.Windows.Forms.Button
        Me.OneStepSRotation77 = New System.Windows.Forms.Button
        Me.OneStepSRotation35 = New System.Windows.Forms.Button
        Me.OneStepSRotation34 = New System.Windows.Forms.Button
        Me.OneStepSRotation33 = New System.Windows.Forms.Button
        Me.OneStepSRotation76 = New System.Windows.Forms.Button
        Me.OneStepSRotation32 = New System.Windows.Forms.Button
        Me.OneStepSRotation31 = New System.Windows.Forms.Button
        Me.OneStepSRotation75 = New System.Windows.Forms.Button
        Me.OneStepSRotation30 = New System.Windows.Forms.Button
        Me.OneStepSRotation29 = New System.Windows.Forms.Button
        Me.OneStepSRotation28 = New System.Windows.Forms.Button
        Me.OneStepSRotation27 = New System.Windows.Forms.Button
        Me.OneStepSRotation26 = New System.Windows.Forms.Button
        Me.OneStepSRotation25 = New System.Windows.Forms.Button
        Me.OneStepSRotation24 = New System.Windows.Forms.Button
        Me.OneStepSRotation23 = New System.Windows.Forms.Button
        Me.OneStepSRotation22 = New System.Windows.Forms.Button
        Me.OneStepSRotation21 = New System.Windows.Forms.Button
        Me.OneStepSRotation20 = New System.Windows.Forms.Button
        Me.OneStepSRotation19 = New System.Windows.Forms.Button
        Me.OneStepSRotation18 = New System.Windows.Forms.Button
        Me.OneStepSRotation17 = New System.Windows.Forms.Button
        Me.OneStepSRotation16 = New System.Windows.Forms.Button
        Me.OneStepInverse3 = New System.Windows.Forms.Button
        Me.OneStepInverse2 = New System.Windows.Forms.Button
        Me.OneStepInverse1 = New System.Windows.Forms.Button
        Me.OneStepInverse0 = New System.Windows.Forms.Button
        Me.OneStepSRotation15 = New System.Windows.Forms.Button
        Me.OneStepSRotation14 = New System.Windows.Forms.Button
        Me.OneStepSRotation13 = New System.Windows.Forms.Button
        Me.OneStepSRotation12 = New System.Windows.Forms.Button
        Me.OneStepSRotation11 = New System.Windows.Forms.Button
        Me.OneStepSRotation10 = New System.Windows.Forms.Button
        Me.OneStepSRotation09 = New System.Windows.Forms.Button
        Me.OneStepSRotation08 = New System.Windows.Forms.Button
        Me.OneStepSRotation07 = New System.Windows.Forms.Button
        Me.OneStepSRotation06 = New System.Windows.Forms.Button
        Me.OneStepSRotation05 = New System.Windows.Forms.Button
        Me.OneStepSRotation04 = New System.Windows.Forms.Button
        Me.OneStepLattice = New System.Windows.Forms.Button
        Me.OneStepOneMotif = New System.Windows.Forms.Button
        Me.GBGeneralPosition = New System.Windows.Forms.GroupBox
        Me.LBGeneralPoition = New System.Windows.Forms.ListBox
        Me.GB晶體結構 = New System.Windows.Forms.GroupBox
        Me.ListCrystal = New System.Windows.Forms.ListBox
        Me.晶體結構cmd = New System.Windows.Forms.Button
        Me.晶體結構數字 = New System.Windows.Forms.CheckBox
        Me.晶體結構text = New System.Windows.Forms.TextBox
        Me.晶體結構 = New System.Windows.Forms.ListBox
        Me.GBMotifType = New System.Windows.Forms.GroupBox
        Me.MotifSelect = New System.Windows.Forms.ListBox
        Me.GBAxisAbc = New System.Windows.Forms.GroupBox
        Me.CmdRecip = New System.Windows.Forms.Button
        Me.recixyz2 = New System.Windows.Forms.TextBox
        Me.recixyz1 = New System.Windows.Forms.TextBox
        Me.recixyz0 = New System.Windows.Forms.TextBox
        Me.cmdAddR5 = New System.Windows.Forms.Button
        Me.cmdAddR4 = New System.Windows.Forms.Button
        Me.cmdAddR3 = New System.Windows.Forms.Button
        Me.cmdAddR2 = New System.Windows.Forms.Button
        Me.cmdAddR1 = New System.Windows.Forms.Button
        Me.cmdAddR0 = New System.Windows.Forms.Button
        Me.LengthABC2 = New System.Windows.Forms.Label
        Me.LengthABC1 = New System.Windows.Forms.Label
        Me.LengthABC0 = New System.Windows.Forms.Label
        Me.AngleABC2 = New System.Windows.Forms.Label
        Me.AngleABC1 = New System.Windows.Forms.Label
        Me.AngleABC0 = New System.Windows.Forms.Label
        Me.Option單斜晶1 = New System.Windows.Forms.RadioButton
        Me.Option單斜晶0 = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.rrrr8 = New System.Windows.Forms.TextBox
        Me.rrrr7 = New System.Windows.Forms.TextBox
        Me.rrrr5 = New System.Windows.Forms.TextBox
        Me.rrrr4 = New System.Windows.Forms.TextBox
        Me.rrrr6 = New System.Windows.Forms.TextBox
        Me.rrrr3 = New System.Windows.Forms.TextBox
        Me.rrrr2 = New System.Windows.Forms.TextBox
        Me.rrrr1 = New System.Windows.Forms.TextBox
        Me.rrrr0 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GBStructurePlot = New System.Windows.Forms.GroupBox
        Me.PtestFile填滿 = New System.Windows.Forms.CheckBox
        Me.LabAtom = New System.Windows.Forms.Label
        Me.LabPic = New System.Windows.Forms.Label
        Me.HScroll3 = New System.Windows.Forms.HScrollBar
        Me.AdjustScale = New System.Windows.Forms.HScrollBar
        Me.SAttribute4 = New System.Windows.Forms.CheckBox
        Me.SAttribute3 = New System.Windows.Forms.CheckBox
        Me.SAttribute2 = New System.Windows.Forms.CheckBox
        Me.SAttribute1 = New System.Windows.Forms.CheckBox
        Me.SAttribute0 = New System.Windows.Forms.CheckBox
        Me.StereoPolyhedron = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StereoPG = New System.Windows.Forms.PictureBox
        Me.StereoMiller = New System.Windows.Forms.PictureBox
        Me.NetPlot = New System.Windows.Forms.PictureBox
        Me.GBNet = New System.Windows.Forms.GroupBox
        Me.NetStrategy = New System.Windows.Forms.Label
        Me.NetScale = New System.Windows.Forms.Label
        Me.NUDNetScale = New System.Windows.Forms.NumericUpDown
        Me.NetConnect = New System.Windows.Forms.CheckBox
        Me.NUDNetNo = New System.Windows.Forms.NumericUpDown
        Me.PlotPolyhedronMode = New System.Windows.Forms.Button
        Me.HScrollPlotFace = New System.Windows.Forms.HScrollBar
        Me.NetPlotMake = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupTest = New System.Windows.Forms.GroupBox
        Me.PtestFile刪題 = New System.Windows.Forms.Button
        Me.PtestFile增題 = New System.Windows.Forms.Button
        Me.Vptest圖大小 = New System.Windows.Forms.VScrollBar
        Me.Vptest框大小 = New System.Windows.Forms.VScrollBar
        Me.VTest題號 = New System.Windows.Forms.VScrollBar
        Me.VTest選項 = New System.Windows.Forms.VScrollBar
        Me.PtestFilePattern = New System.Windows.Forms.Button
        Me.PtestFile二摺 = New System.Windows.Forms.Button
        Me.PtestFile一摺 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Aleft = New System.Windows.Forms.Button
        Me.Aright = New System.Windows.Forms.Button
        Me.Adown = New System.Windows.Forms.Button
        Me.Aup = New System.Windows.Forms.Button
        Me.PtestFile影像 = New System.Windows.Forms.Button
        Me.pTestLabela = New System.Windows.Forms.Label
        Me.PtestLabel = New System.Windows.Forms.Label
        Me.pTest題號互換box2 = New System.Windows.Forms.TextBox
        Me.Ptest選項互換box2 = New System.Windows.Forms.TextBox
        Me.PtestFile載入 = New System.Windows.Forms.Button
        Me.PtestFile儲存 = New System.Windows.Forms.Button
        Me.Ptest選項互換 = New System.Windows.Forms.Button
        Me.Ptest選項互換box1 = New System.Windows.Forms.TextBox
        Me.pTest題號互換 = New System.Windows.Forms.Button
        Me.pTestGet = New System.Windows.Forms.Button
        Me.pTest題號互換box1 = New System.Windows.Forms.TextBox
        Me.Ptest = New System.Windows.Forms.PictureBox
        Me.SuSaveFile = New System.Windows.Forms.SaveFileDialog
        Me.SuOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.SmallFig = New System.Windows.Forms.GroupBox
        Me.SGRID = New System.Windows.Forms.NumericUpDown
        Me.sLabel = New System.Windows.Forms.Label
        Me.Splane = New System.Windows.Forms.NumericUpDown
        Me.Stheda = New System.Windows.Forms.NumericUpDown
        Me.Sratio = New System.Windows.Forms.NumericUpDown
        Me.Spattern = New System.Windows.Forms.NumericUpDown
        Me.Svertice = New System.Windows.Forms.NumericUpDown
        Me.SmallFigF = New System.Windows.Forms.GroupBox
        Me.SGRIDF = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.SplaneF = New System.Windows.Forms.NumericUpDown
        Me.SthedaF = New System.Windows.Forms.NumericUpDown
        Me.SratioF = New System.Windows.Forms.NumericUpDown
        Me.SpatternF = New System.Windows.Forms.NumericUpDown
        Me.SverticeF = New System.Windows.Forms.NumericUpDown
        Me.MillerSymOp = New System.Windows.Forms.PictureBox
        Me.ContainerSu.SuspendLayout()
        Me.GBPlotMode.SuspendLayout()
        Me.GBNoName.SuspendLayout()
        Me.GBSpaceGroup.SuspendLayout()
        Me.GBMillerIndex.SuspendLayout()
        Me.GBPointGroup.SuspendLayout()
        Me.GBCrystalSystem.SuspendLayout()
        Me.GBGroupA.SuspendLayout()
        Me.GBStartConditionA.SuspendLayout()
        Me.GBProjectionA.SuspendLayout()
        Me.GBFunction.SuspendLayout()
        Me.GB視角調整.SuspendLayout()
        Me.GBAxisRotation.SuspendLayout()
        Me.GBAxisFace.SuspendLayout()
        Me.GBCorner.SuspendLayout()
        Me.GBAxisabP.SuspendLayout()
        Me.GBAxisVz.SuspendLayout()
        Me.GBAxisEdge.SuspendLayout()
        Me.GBOneStep.SuspendLayout()
        Me.GBGeneralPosition.SuspendLayout()
        Me.GB晶體結構.SuspendLayout()
        Me.GBMotifType.SuspendLayout()
        Me.GBAxisAbc.SuspendLayout()
        Me.GBStructurePlot.SuspendLayout()
        CType(Me.StereoPolyhedron, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StereoPG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StereoMiller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NetPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBNet.SuspendLayout()
        CType(Me.NUDNetScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDNetNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NetPlotMake, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupTest.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Ptest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SmallFig.SuspendLayout()
        CType(Me.SGRID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Splane, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stheda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sratio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spattern, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Svertice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SmallFigF.SuspendLayout()
        CType(Me.SGRIDF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplaneF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SthedaF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SratioF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpatternF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SverticeF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MillerSymOp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContainerSu
        '
        Me.ContainerSu.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ContainerSu.Controls.Add(Me.Lscale)
        Me.ContainerSu.Controls.Add(Me.GBPlotMode)
        Me.ContainerSu.Controls.Add(Me.HScrollScale)
        Me.ContainerSu.Controls.Add(Me.GBNoName)
        Me.ContainerSu.Controls.Add(Me.GBSpaceGroup)
        Me.ContainerSu.Controls.Add(Me.GBMillerIndex)
        Me.ContainerSu.Controls.Add(Me.GBPointGroup)
        Me.ContainerSu.Controls.Add(Me.GBCrystalSystem)
        Me.ContainerSu.Controls.Add(Me.GBGroupA)
        Me.ContainerSu.Controls.Add(Me.GBStartConditionA)
        Me.ContainerSu.Controls.Add(Me.GBProjectionA)
        Me.ContainerSu.Controls.Add(Me.GBFunction)
        Me.ContainerSu.Controls.Add(Me.GB視角調整)
        Me.ContainerSu.Location = New System.Drawing.Point(751, 23)
        Me.ContainerSu.Name = "ContainerSu"
        Me.ContainerSu.Size = New System.Drawing.Size(333, 398)
        Me.ContainerSu.TabIndex = 0
        Me.ContainerSu.TabStop = False
        '
        'Lscale
        '
        Me.Lscale.AutoSize = True
        Me.Lscale.Location = New System.Drawing.Point(180, 239)
        Me.Lscale.Name = "Lscale"
        Me.Lscale.Size = New System.Drawing.Size(29, 12)
        Me.Lscale.TabIndex = 62
        Me.Lscale.Text = "Scale"
        '
        'GBPlotMode
        '
        Me.GBPlotMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBPlotMode.Controls.Add(Me.PlotMode2)
        Me.GBPlotMode.Controls.Add(Me.PlotMode1)
        Me.GBPlotMode.Controls.Add(Me.PlotMode0)
        Me.GBPlotMode.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBPlotMode.Location = New System.Drawing.Point(167, 78)
        Me.GBPlotMode.Name = "GBPlotMode"
        Me.GBPlotMode.Size = New System.Drawing.Size(154, 32)
        Me.GBPlotMode.TabIndex = 61
        Me.GBPlotMode.TabStop = False
        Me.GBPlotMode.Text = "PlotMode"
        '
        'PlotMode2
        '
        Me.PlotMode2.AutoSize = True
        Me.PlotMode2.Checked = True
        Me.PlotMode2.Location = New System.Drawing.Point(104, 12)
        Me.PlotMode2.Name = "PlotMode2"
        Me.PlotMode2.Size = New System.Drawing.Size(39, 16)
        Me.PlotMode2.TabIndex = 2
        Me.PlotMode2.TabStop = True
        Me.PlotMode2.Text = "Net"
        Me.PlotMode2.UseVisualStyleBackColor = True
        '
        'PlotMode1
        '
        Me.PlotMode1.AutoSize = True
        Me.PlotMode1.Location = New System.Drawing.Point(54, 12)
        Me.PlotMode1.Name = "PlotMode1"
        Me.PlotMode1.Size = New System.Drawing.Size(49, 16)
        Me.PlotMode1.TabIndex = 1
        Me.PlotMode1.Text = "Notes"
        Me.PlotMode1.UseVisualStyleBackColor = True
        '
        'PlotMode0
        '
        Me.PlotMode0.AutoSize = True
        Me.PlotMode0.Location = New System.Drawing.Point(2, 12)
        Me.PlotMode0.Name = "PlotMode0"
        Me.PlotMode0.Size = New System.Drawing.Size(49, 16)
        Me.PlotMode0.TabIndex = 0
        Me.PlotMode0.Text = "Motif"
        Me.PlotMode0.UseVisualStyleBackColor = True
        '
        'HScrollScale
        '
        Me.HScrollScale.Location = New System.Drawing.Point(207, 237)
        Me.HScrollScale.Maximum = 80
        Me.HScrollScale.Minimum = 30
        Me.HScrollScale.Name = "HScrollScale"
        Me.HScrollScale.Size = New System.Drawing.Size(120, 11)
        Me.HScrollScale.TabIndex = 60
        Me.HScrollScale.Value = 40
        '
        'GBNoName
        '
        Me.GBNoName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBNoName.Controls.Add(Me.ListT3axis)
        Me.GBNoName.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBNoName.Location = New System.Drawing.Point(8, 328)
        Me.GBNoName.Name = "GBNoName"
        Me.GBNoName.Size = New System.Drawing.Size(154, 58)
        Me.GBNoName.TabIndex = 59
        Me.GBNoName.TabStop = False
        Me.GBNoName.Text = "NoName"
        '
        'ListT3axis
        '
        Me.ListT3axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListT3axis.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ListT3axis.ForeColor = System.Drawing.Color.Black
        Me.ListT3axis.FormattingEnabled = True
        Me.ListT3axis.ItemHeight = 12
        Me.ListT3axis.Location = New System.Drawing.Point(6, 13)
        Me.ListT3axis.Name = "ListT3axis"
        Me.ListT3axis.Size = New System.Drawing.Size(145, 40)
        Me.ListT3axis.TabIndex = 59
        '
        'GBSpaceGroup
        '
        Me.GBSpaceGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBSpaceGroup.Controls.Add(Me.OneStepSu)
        Me.GBSpaceGroup.Controls.Add(Me.List空間群)
        Me.GBSpaceGroup.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBSpaceGroup.Location = New System.Drawing.Point(2, 203)
        Me.GBSpaceGroup.Name = "GBSpaceGroup"
        Me.GBSpaceGroup.Size = New System.Drawing.Size(154, 116)
        Me.GBSpaceGroup.TabIndex = 57
        Me.GBSpaceGroup.TabStop = False
        Me.GBSpaceGroup.Text = "SpaceGroup"
        '
        'OneStepSu
        '
        Me.OneStepSu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSu.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.OneStepSu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSu.Location = New System.Drawing.Point(6, 90)
        Me.OneStepSu.Name = "OneStepSu"
        Me.OneStepSu.Size = New System.Drawing.Size(145, 20)
        Me.OneStepSu.TabIndex = 47
        Me.OneStepSu.Text = "OneStep"
        Me.OneStepSu.UseVisualStyleBackColor = False
        '
        'List空間群
        '
        Me.List空間群.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.List空間群.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.List空間群.ForeColor = System.Drawing.Color.Black
        Me.List空間群.FormattingEnabled = True
        Me.List空間群.ItemHeight = 12
        Me.List空間群.Location = New System.Drawing.Point(6, 13)
        Me.List空間群.Name = "List空間群"
        Me.List空間群.Size = New System.Drawing.Size(145, 76)
        Me.List空間群.TabIndex = 46
        '
        'GBMillerIndex
        '
        Me.GBMillerIndex.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBMillerIndex.Controls.Add(Me.List米勒指數)
        Me.GBMillerIndex.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBMillerIndex.Location = New System.Drawing.Point(170, 326)
        Me.GBMillerIndex.Name = "GBMillerIndex"
        Me.GBMillerIndex.Size = New System.Drawing.Size(154, 58)
        Me.GBMillerIndex.TabIndex = 56
        Me.GBMillerIndex.TabStop = False
        Me.GBMillerIndex.Text = "MillerIndex"
        '
        'List米勒指數
        '
        Me.List米勒指數.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.List米勒指數.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.List米勒指數.ForeColor = System.Drawing.Color.Black
        Me.List米勒指數.FormattingEnabled = True
        Me.List米勒指數.ItemHeight = 12
        Me.List米勒指數.Location = New System.Drawing.Point(6, 13)
        Me.List米勒指數.Name = "List米勒指數"
        Me.List米勒指數.Size = New System.Drawing.Size(145, 40)
        Me.List米勒指數.TabIndex = 46
        '
        'GBPointGroup
        '
        Me.GBPointGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBPointGroup.Controls.Add(Me.List點群)
        Me.GBPointGroup.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBPointGroup.Location = New System.Drawing.Point(176, 260)
        Me.GBPointGroup.Name = "GBPointGroup"
        Me.GBPointGroup.Size = New System.Drawing.Size(154, 58)
        Me.GBPointGroup.TabIndex = 55
        Me.GBPointGroup.TabStop = False
        Me.GBPointGroup.Text = "PointGroup"
        '
        'List點群
        '
        Me.List點群.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.List點群.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.List點群.ForeColor = System.Drawing.Color.Black
        Me.List點群.FormattingEnabled = True
        Me.List點群.ItemHeight = 12
        Me.List點群.Location = New System.Drawing.Point(6, 13)
        Me.List點群.Name = "List點群"
        Me.List點群.Size = New System.Drawing.Size(145, 40)
        Me.List點群.TabIndex = 46
        '
        'GBCrystalSystem
        '
        Me.GBCrystalSystem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBCrystalSystem.Controls.Add(Me.ListBL)
        Me.GBCrystalSystem.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBCrystalSystem.Location = New System.Drawing.Point(170, 129)
        Me.GBCrystalSystem.Name = "GBCrystalSystem"
        Me.GBCrystalSystem.Size = New System.Drawing.Size(154, 105)
        Me.GBCrystalSystem.TabIndex = 54
        Me.GBCrystalSystem.TabStop = False
        Me.GBCrystalSystem.Text = "CrystalSystem"
        '
        'ListBL
        '
        Me.ListBL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBL.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ListBL.ForeColor = System.Drawing.Color.Black
        Me.ListBL.FormattingEnabled = True
        Me.ListBL.ItemHeight = 12
        Me.ListBL.Location = New System.Drawing.Point(6, 13)
        Me.ListBL.Name = "ListBL"
        Me.ListBL.Size = New System.Drawing.Size(145, 88)
        Me.ListBL.TabIndex = 46
        '
        'GBGroupA
        '
        Me.GBGroupA.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GBGroupA.Controls.Add(Me.Op群1)
        Me.GBGroupA.Controls.Add(Me.Op群0)
        Me.GBGroupA.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBGroupA.Location = New System.Drawing.Point(4, 165)
        Me.GBGroupA.Name = "GBGroupA"
        Me.GBGroupA.Size = New System.Drawing.Size(154, 32)
        Me.GBGroupA.TabIndex = 53
        Me.GBGroupA.TabStop = False
        Me.GBGroupA.Text = "Group"
        '
        'Op群1
        '
        Me.Op群1.AutoSize = True
        Me.Op群1.Checked = True
        Me.Op群1.Location = New System.Drawing.Point(78, 12)
        Me.Op群1.Name = "Op群1"
        Me.Op群1.Size = New System.Drawing.Size(80, 16)
        Me.Op群1.TabIndex = 2
        Me.Op群1.TabStop = True
        Me.Op群1.Text = "SpaceGroup"
        Me.Op群1.UseVisualStyleBackColor = True
        '
        'Op群0
        '
        Me.Op群0.AutoSize = True
        Me.Op群0.Location = New System.Drawing.Point(2, 12)
        Me.Op群0.Name = "Op群0"
        Me.Op群0.Size = New System.Drawing.Size(78, 16)
        Me.Op群0.TabIndex = 1
        Me.Op群0.Text = "PlaneGroup"
        Me.Op群0.UseVisualStyleBackColor = True
        '
        'GBStartConditionA
        '
        Me.GBStartConditionA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBStartConditionA.Controls.Add(Me.OpPPC2)
        Me.GBStartConditionA.Controls.Add(Me.OpPPC1)
        Me.GBStartConditionA.Controls.Add(Me.OpPPC0)
        Me.GBStartConditionA.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBStartConditionA.Location = New System.Drawing.Point(2, 129)
        Me.GBStartConditionA.Name = "GBStartConditionA"
        Me.GBStartConditionA.Size = New System.Drawing.Size(154, 32)
        Me.GBStartConditionA.TabIndex = 51
        Me.GBStartConditionA.TabStop = False
        Me.GBStartConditionA.Text = "StartCondition"
        '
        'OpPPC2
        '
        Me.OpPPC2.AutoSize = True
        Me.OpPPC2.Location = New System.Drawing.Point(104, 12)
        Me.OpPPC2.Name = "OpPPC2"
        Me.OpPPC2.Size = New System.Drawing.Size(47, 16)
        Me.OpPPC2.TabIndex = 2
        Me.OpPPC2.TabStop = True
        Me.OpPPC2.Text = "Point"
        Me.OpPPC2.UseVisualStyleBackColor = True
        '
        'OpPPC1
        '
        Me.OpPPC1.AutoSize = True
        Me.OpPPC1.Location = New System.Drawing.Point(54, 12)
        Me.OpPPC1.Name = "OpPPC1"
        Me.OpPPC1.Size = New System.Drawing.Size(48, 16)
        Me.OpPPC1.TabIndex = 1
        Me.OpPPC1.TabStop = True
        Me.OpPPC1.Text = "Plane"
        Me.OpPPC1.UseVisualStyleBackColor = True
        '
        'OpPPC0
        '
        Me.OpPPC0.AutoSize = True
        Me.OpPPC0.Location = New System.Drawing.Point(2, 12)
        Me.OpPPC0.Name = "OpPPC0"
        Me.OpPPC0.Size = New System.Drawing.Size(51, 16)
        Me.OpPPC0.TabIndex = 0
        Me.OpPPC0.TabStop = True
        Me.OpPPC0.Text = "Cubic"
        Me.OpPPC0.UseVisualStyleBackColor = True
        '
        'GBProjectionA
        '
        Me.GBProjectionA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBProjectionA.Controls.Add(Me.ProjectionCheck5)
        Me.GBProjectionA.Controls.Add(Me.ProjectionCheck3)
        Me.GBProjectionA.Controls.Add(Me.ProjectionCheck9)
        Me.GBProjectionA.Controls.Add(Me.ProjectionCheck4)
        Me.GBProjectionA.Controls.Add(Me.ProjectionCheck2)
        Me.GBProjectionA.Controls.Add(Me.ProjectionCheck1)
        Me.GBProjectionA.Controls.Add(Me.ProjectionCheck0)
        Me.GBProjectionA.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBProjectionA.Location = New System.Drawing.Point(158, 2)
        Me.GBProjectionA.Name = "GBProjectionA"
        Me.GBProjectionA.Size = New System.Drawing.Size(154, 64)
        Me.GBProjectionA.TabIndex = 52
        Me.GBProjectionA.TabStop = False
        Me.GBProjectionA.Text = "Projection"
        '
        'ProjectionCheck5
        '
        Me.ProjectionCheck5.AutoSize = True
        Me.ProjectionCheck5.Location = New System.Drawing.Point(82, 15)
        Me.ProjectionCheck5.Name = "ProjectionCheck5"
        Me.ProjectionCheck5.Size = New System.Drawing.Size(59, 16)
        Me.ProjectionCheck5.TabIndex = 6
        Me.ProjectionCheck5.Text = "SymOp"
        Me.ProjectionCheck5.UseVisualStyleBackColor = True
        '
        'ProjectionCheck3
        '
        Me.ProjectionCheck3.AutoSize = True
        Me.ProjectionCheck3.Location = New System.Drawing.Point(107, 3)
        Me.ProjectionCheck3.Name = "ProjectionCheck3"
        Me.ProjectionCheck3.Size = New System.Drawing.Size(40, 16)
        Me.ProjectionCheck3.TabIndex = 5
        Me.ProjectionCheck3.Text = "Net"
        Me.ProjectionCheck3.UseVisualStyleBackColor = True
        '
        'ProjectionCheck9
        '
        Me.ProjectionCheck9.AutoSize = True
        Me.ProjectionCheck9.Location = New System.Drawing.Point(82, 45)
        Me.ProjectionCheck9.Name = "ProjectionCheck9"
        Me.ProjectionCheck9.Size = New System.Drawing.Size(50, 16)
        Me.ProjectionCheck9.TabIndex = 4
        Me.ProjectionCheck9.Text = "Make"
        Me.ProjectionCheck9.UseVisualStyleBackColor = True
        '
        'ProjectionCheck4
        '
        Me.ProjectionCheck4.AutoSize = True
        Me.ProjectionCheck4.Location = New System.Drawing.Point(82, 30)
        Me.ProjectionCheck4.Name = "ProjectionCheck4"
        Me.ProjectionCheck4.Size = New System.Drawing.Size(69, 16)
        Me.ProjectionCheck4.TabIndex = 3
        Me.ProjectionCheck4.Text = "Face Axis"
        Me.ProjectionCheck4.UseVisualStyleBackColor = True
        '
        'ProjectionCheck2
        '
        Me.ProjectionCheck2.AutoSize = True
        Me.ProjectionCheck2.Checked = True
        Me.ProjectionCheck2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ProjectionCheck2.Location = New System.Drawing.Point(7, 45)
        Me.ProjectionCheck2.Name = "ProjectionCheck2"
        Me.ProjectionCheck2.Size = New System.Drawing.Size(78, 16)
        Me.ProjectionCheck2.TabIndex = 2
        Me.ProjectionCheck2.Text = "Polyhedron"
        Me.ProjectionCheck2.UseVisualStyleBackColor = True
        '
        'ProjectionCheck1
        '
        Me.ProjectionCheck1.AutoSize = True
        Me.ProjectionCheck1.Location = New System.Drawing.Point(7, 30)
        Me.ProjectionCheck1.Name = "ProjectionCheck1"
        Me.ProjectionCheck1.Size = New System.Drawing.Size(76, 16)
        Me.ProjectionCheck1.TabIndex = 1
        Me.ProjectionCheck1.Text = "Plane Poles"
        Me.ProjectionCheck1.UseVisualStyleBackColor = True
        '
        'ProjectionCheck0
        '
        Me.ProjectionCheck0.AutoSize = True
        Me.ProjectionCheck0.Location = New System.Drawing.Point(7, 15)
        Me.ProjectionCheck0.Name = "ProjectionCheck0"
        Me.ProjectionCheck0.Size = New System.Drawing.Size(78, 16)
        Me.ProjectionCheck0.TabIndex = 0
        Me.ProjectionCheck0.Text = "PointGroup"
        Me.ProjectionCheck0.UseVisualStyleBackColor = True
        '
        'GBFunction
        '
        Me.GBFunction.BackColor = System.Drawing.Color.Silver
        Me.GBFunction.Controls.Add(Me.LBFunction)
        Me.GBFunction.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBFunction.Location = New System.Drawing.Point(0, 63)
        Me.GBFunction.Name = "GBFunction"
        Me.GBFunction.Size = New System.Drawing.Size(154, 58)
        Me.GBFunction.TabIndex = 50
        Me.GBFunction.TabStop = False
        Me.GBFunction.Text = "Function"
        '
        'LBFunction
        '
        Me.LBFunction.BackColor = System.Drawing.Color.White
        Me.LBFunction.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LBFunction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LBFunction.FormattingEnabled = True
        Me.LBFunction.ItemHeight = 12
        Me.LBFunction.Items.AddRange(New Object() {"Rotation Axis", "Coord. Information", "C-Structure", "Motif-Type", "List GP SO", "Symmetry Operation", "PointCase", "Lattice", "Pen"})
        Me.LBFunction.Location = New System.Drawing.Point(6, 13)
        Me.LBFunction.Name = "LBFunction"
        Me.LBFunction.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LBFunction.Size = New System.Drawing.Size(145, 40)
        Me.LBFunction.TabIndex = 46
        '
        'GB視角調整
        '
        Me.GB視角調整.BackColor = System.Drawing.Color.Silver
        Me.GB視角調整.Controls.Add(Me.連續模擬)
        Me.GB視角調整.Controls.Add(Me.初始設定1)
        Me.GB視角調整.Controls.Add(Me.初始設定0)
        Me.GB視角調整.Controls.Add(Me.初始設定3)
        Me.GB視角調整.Controls.Add(Me.初始設定2)
        Me.GB視角調整.Controls.Add(Me.Zminus)
        Me.GB視角調整.Controls.Add(Me.Zplus)
        Me.GB視角調整.Controls.Add(Me.Yminus)
        Me.GB視角調整.Controls.Add(Me.YPlus)
        Me.GB視角調整.Controls.Add(Me.Xminus)
        Me.GB視角調整.Controls.Add(Me.Xplus)
        Me.GB視角調整.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GB視角調整.Location = New System.Drawing.Point(2, 2)
        Me.GB視角調整.Name = "GB視角調整"
        Me.GB視角調整.Size = New System.Drawing.Size(154, 58)
        Me.GB視角調整.TabIndex = 16
        Me.GB視角調整.TabStop = False
        Me.GB視角調整.Text = "視角調整"
        '
        '連續模擬
        '
        Me.連續模擬.AutoSize = True
        Me.連續模擬.Location = New System.Drawing.Point(73, 3)
        Me.連續模擬.Name = "連續模擬"
        Me.連續模擬.Size = New System.Drawing.Size(72, 16)
        Me.連續模擬.TabIndex = 12
        Me.連續模擬.Text = "連續模擬"
        Me.連續模擬.UseVisualStyleBackColor = True
        '
        '初始設定1
        '
        Me.初始設定1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.初始設定1.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.初始設定1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.初始設定1.Location = New System.Drawing.Point(86, 36)
        Me.初始設定1.Name = "初始設定1"
        Me.初始設定1.Size = New System.Drawing.Size(32, 19)
        Me.初始設定1.TabIndex = 10
        Me.初始設定1.Text = "YZ"
        Me.初始設定1.UseVisualStyleBackColor = False
        '
        '初始設定0
        '
        Me.初始設定0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.初始設定0.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.初始設定0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.初始設定0.Location = New System.Drawing.Point(86, 19)
        Me.初始設定0.Name = "初始設定0"
        Me.初始設定0.Size = New System.Drawing.Size(32, 19)
        Me.初始設定0.TabIndex = 9
        Me.初始設定0.Text = "XY"
        Me.初始設定0.UseVisualStyleBackColor = False
        '
        '初始設定3
        '
        Me.初始設定3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.初始設定3.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.初始設定3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.初始設定3.Location = New System.Drawing.Point(118, 36)
        Me.初始設定3.Name = "初始設定3"
        Me.初始設定3.Size = New System.Drawing.Size(36, 19)
        Me.初始設定3.TabIndex = 8
        Me.初始設定3.Text = "XYZ"
        Me.初始設定3.UseVisualStyleBackColor = False
        '
        '初始設定2
        '
        Me.初始設定2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.初始設定2.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.初始設定2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.初始設定2.Location = New System.Drawing.Point(118, 20)
        Me.初始設定2.Name = "初始設定2"
        Me.初始設定2.Size = New System.Drawing.Size(36, 19)
        Me.初始設定2.TabIndex = 7
        Me.初始設定2.Text = "ZX"
        Me.初始設定2.UseVisualStyleBackColor = False
        '
        'Zminus
        '
        Me.Zminus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Zminus.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Zminus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Zminus.Location = New System.Drawing.Point(58, 36)
        Me.Zminus.Name = "Zminus"
        Me.Zminus.Size = New System.Drawing.Size(28, 19)
        Me.Zminus.TabIndex = 5
        Me.Zminus.Text = "-Z"
        Me.Zminus.UseVisualStyleBackColor = False
        '
        'Zplus
        '
        Me.Zplus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Zplus.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Zplus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Zplus.Location = New System.Drawing.Point(58, 19)
        Me.Zplus.Name = "Zplus"
        Me.Zplus.Size = New System.Drawing.Size(28, 19)
        Me.Zplus.TabIndex = 4
        Me.Zplus.Text = "+Z"
        Me.Zplus.UseVisualStyleBackColor = False
        '
        'Yminus
        '
        Me.Yminus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Yminus.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Yminus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Yminus.Location = New System.Drawing.Point(30, 36)
        Me.Yminus.Name = "Yminus"
        Me.Yminus.Size = New System.Drawing.Size(28, 19)
        Me.Yminus.TabIndex = 3
        Me.Yminus.Text = "-Y"
        Me.Yminus.UseVisualStyleBackColor = False
        '
        'YPlus
        '
        Me.YPlus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.YPlus.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.YPlus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.YPlus.Location = New System.Drawing.Point(30, 19)
        Me.YPlus.Name = "YPlus"
        Me.YPlus.Size = New System.Drawing.Size(28, 19)
        Me.YPlus.TabIndex = 2
        Me.YPlus.Text = "+Y"
        Me.YPlus.UseVisualStyleBackColor = False
        '
        'Xminus
        '
        Me.Xminus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Xminus.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Xminus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Xminus.Location = New System.Drawing.Point(2, 36)
        Me.Xminus.Name = "Xminus"
        Me.Xminus.Size = New System.Drawing.Size(28, 19)
        Me.Xminus.TabIndex = 1
        Me.Xminus.Text = "-X"
        Me.Xminus.UseVisualStyleBackColor = False
        '
        'Xplus
        '
        Me.Xplus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Xplus.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Xplus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Xplus.Location = New System.Drawing.Point(2, 19)
        Me.Xplus.Name = "Xplus"
        Me.Xplus.Size = New System.Drawing.Size(28, 19)
        Me.Xplus.TabIndex = 0
        Me.Xplus.Text = "+X"
        Me.Xplus.UseVisualStyleBackColor = False
        '
        'GBAxisRotation
        '
        Me.GBAxisRotation.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBAxisRotation.Controls.Add(Me.GBAxisFace)
        Me.GBAxisRotation.Controls.Add(Me.RAxisFace3)
        Me.GBAxisRotation.Controls.Add(Me.RAxisFace2)
        Me.GBAxisRotation.Controls.Add(Me.RAxisFace1)
        Me.GBAxisRotation.Controls.Add(Me.RAxisFace0)
        Me.GBAxisRotation.Controls.Add(Me.GBCorner)
        Me.GBAxisRotation.Controls.Add(Me.GBAxisVz)
        Me.GBAxisRotation.Controls.Add(Me.GBAxisEdge)
        Me.GBAxisRotation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GBAxisRotation.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GBAxisRotation.ForeColor = System.Drawing.Color.Black
        Me.GBAxisRotation.Location = New System.Drawing.Point(283, 427)
        Me.GBAxisRotation.Name = "GBAxisRotation"
        Me.GBAxisRotation.Size = New System.Drawing.Size(338, 125)
        Me.GBAxisRotation.TabIndex = 18
        Me.GBAxisRotation.TabStop = False
        Me.GBAxisRotation.Text = "Rotation-Axis"
        '
        'GBAxisFace
        '
        Me.GBAxisFace.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBAxisFace.Controls.Add(Me.RMinusC)
        Me.GBAxisFace.Controls.Add(Me.RplusC)
        Me.GBAxisFace.Controls.Add(Me.RMinusB)
        Me.GBAxisFace.Controls.Add(Me.RplusB)
        Me.GBAxisFace.Controls.Add(Me.RMinusA)
        Me.GBAxisFace.Controls.Add(Me.RplusA)
        Me.GBAxisFace.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBAxisFace.ForeColor = System.Drawing.Color.White
        Me.GBAxisFace.Location = New System.Drawing.Point(2, 72)
        Me.GBAxisFace.Name = "GBAxisFace"
        Me.GBAxisFace.Size = New System.Drawing.Size(89, 53)
        Me.GBAxisFace.TabIndex = 31
        Me.GBAxisFace.TabStop = False
        Me.GBAxisFace.Text = "Face"
        '
        'RMinusC
        '
        Me.RMinusC.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RMinusC.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMinusC.ForeColor = System.Drawing.Color.Black
        Me.RMinusC.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RMinusC.Location = New System.Drawing.Point(58, 31)
        Me.RMinusC.Name = "RMinusC"
        Me.RMinusC.Size = New System.Drawing.Size(28, 19)
        Me.RMinusC.TabIndex = 5
        Me.RMinusC.Text = "-c"
        Me.RMinusC.UseVisualStyleBackColor = False
        '
        'RplusC
        '
        Me.RplusC.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RplusC.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RplusC.ForeColor = System.Drawing.Color.Black
        Me.RplusC.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RplusC.Location = New System.Drawing.Point(58, 12)
        Me.RplusC.Name = "RplusC"
        Me.RplusC.Size = New System.Drawing.Size(28, 19)
        Me.RplusC.TabIndex = 4
        Me.RplusC.Text = "+c"
        Me.RplusC.UseVisualStyleBackColor = False
        '
        'RMinusB
        '
        Me.RMinusB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RMinusB.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMinusB.ForeColor = System.Drawing.Color.Black
        Me.RMinusB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RMinusB.Location = New System.Drawing.Point(30, 31)
        Me.RMinusB.Name = "RMinusB"
        Me.RMinusB.Size = New System.Drawing.Size(28, 19)
        Me.RMinusB.TabIndex = 3
        Me.RMinusB.Text = "-b"
        Me.RMinusB.UseVisualStyleBackColor = False
        '
        'RplusB
        '
        Me.RplusB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RplusB.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RplusB.ForeColor = System.Drawing.Color.Black
        Me.RplusB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()

    End Sub
End Class
