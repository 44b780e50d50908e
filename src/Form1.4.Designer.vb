Partial Class Form1
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'MotifSelect
        '
        Me.MotifSelect.FormattingEnabled = True
        Me.MotifSelect.ItemHeight = 12
        Me.MotifSelect.Location = New System.Drawing.Point(6, 13)
        Me.MotifSelect.Name = "MotifSelect"
        Me.MotifSelect.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.MotifSelect.Size = New System.Drawing.Size(139, 40)
        Me.MotifSelect.TabIndex = 59
        '
        'GBAxisAbc
        '
        Me.GBAxisAbc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBAxisAbc.Controls.Add(Me.CmdRecip)
        Me.GBAxisAbc.Controls.Add(Me.recixyz2)
        Me.GBAxisAbc.Controls.Add(Me.recixyz1)
        Me.GBAxisAbc.Controls.Add(Me.recixyz0)
        Me.GBAxisAbc.Controls.Add(Me.cmdAddR5)
        Me.GBAxisAbc.Controls.Add(Me.cmdAddR4)
        Me.GBAxisAbc.Controls.Add(Me.cmdAddR3)
        Me.GBAxisAbc.Controls.Add(Me.cmdAddR2)
        Me.GBAxisAbc.Controls.Add(Me.cmdAddR1)
        Me.GBAxisAbc.Controls.Add(Me.cmdAddR0)
        Me.GBAxisAbc.Controls.Add(Me.LengthABC2)
        Me.GBAxisAbc.Controls.Add(Me.LengthABC1)
        Me.GBAxisAbc.Controls.Add(Me.LengthABC0)
        Me.GBAxisAbc.Controls.Add(Me.AngleABC2)
        Me.GBAxisAbc.Controls.Add(Me.AngleABC1)
        Me.GBAxisAbc.Controls.Add(Me.AngleABC0)
        Me.GBAxisAbc.Controls.Add(Me.Option單斜晶1)
        Me.GBAxisAbc.Controls.Add(Me.Option單斜晶0)
        Me.GBAxisAbc.Controls.Add(Me.Label6)
        Me.GBAxisAbc.Controls.Add(Me.Label5)
        Me.GBAxisAbc.Controls.Add(Me.Label4)
        Me.GBAxisAbc.Controls.Add(Me.rrrr8)
        Me.GBAxisAbc.Controls.Add(Me.rrrr7)
        Me.GBAxisAbc.Controls.Add(Me.rrrr5)
        Me.GBAxisAbc.Controls.Add(Me.rrrr4)
        Me.GBAxisAbc.Controls.Add(Me.rrrr6)
        Me.GBAxisAbc.Controls.Add(Me.rrrr3)
        Me.GBAxisAbc.Controls.Add(Me.rrrr2)
        Me.GBAxisAbc.Controls.Add(Me.rrrr1)
        Me.GBAxisAbc.Controls.Add(Me.rrrr0)
        Me.GBAxisAbc.Controls.Add(Me.Label1)
        Me.GBAxisAbc.Controls.Add(Me.Label3)
        Me.GBAxisAbc.Controls.Add(Me.Label2)
        Me.GBAxisAbc.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBAxisAbc.Location = New System.Drawing.Point(652, 427)
        Me.GBAxisAbc.Name = "GBAxisAbc"
        Me.GBAxisAbc.Size = New System.Drawing.Size(374, 108)
        Me.GBAxisAbc.TabIndex = 63
        Me.GBAxisAbc.TabStop = False
        Me.GBAxisAbc.Text = "Axis-abc"
        '
        'CmdRecip
        '
        Me.CmdRecip.BackColor = System.Drawing.Color.Lime
        Me.CmdRecip.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CmdRecip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdRecip.Location = New System.Drawing.Point(327, 8)
        Me.CmdRecip.Name = "CmdRecip"
        Me.CmdRecip.Size = New System.Drawing.Size(40, 19)
        Me.CmdRecip.TabIndex = 92
        Me.CmdRecip.Text = "Reci"
        Me.CmdRecip.UseVisualStyleBackColor = False
        '
        'recixyz2
        '
        Me.recixyz2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.recixyz2.Location = New System.Drawing.Point(337, 81)
        Me.recixyz2.Name = "recixyz2"
        Me.recixyz2.Size = New System.Drawing.Size(30, 21)
        Me.recixyz2.TabIndex = 91
        Me.recixyz2.Text = "1"
        Me.recixyz2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'recixyz1
        '
        Me.recixyz1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.recixyz1.Location = New System.Drawing.Point(337, 57)
        Me.recixyz1.Name = "recixyz1"
        Me.recixyz1.Size = New System.Drawing.Size(30, 21)
        Me.recixyz1.TabIndex = 90
        Me.recixyz1.Text = "1"
        Me.recixyz1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'recixyz0
        '
        Me.recixyz0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.recixyz0.Location = New System.Drawing.Point(337, 33)
        Me.recixyz0.Name = "recixyz0"
        Me.recixyz0.Size = New System.Drawing.Size(30, 21)
        Me.recixyz0.TabIndex = 89
        Me.recixyz0.Text = "1"
        Me.recixyz0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdAddR5
        '
        Me.cmdAddR5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdAddR5.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdAddR5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAddR5.Location = New System.Drawing.Point(303, 80)
        Me.cmdAddR5.Name = "cmdAddR5"
        Me.cmdAddR5.Size = New System.Drawing.Size(28, 19)
        Me.cmdAddR5.TabIndex = 88
        Me.cmdAddR5.Text = "-c"
        Me.cmdAddR5.UseVisualStyleBackColor = False
        '
        'cmdAddR4
        '
        Me.cmdAddR4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdAddR4.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdAddR4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAddR4.Location = New System.Drawing.Point(270, 81)
        Me.cmdAddR4.Name = "cmdAddR4"
        Me.cmdAddR4.Size = New System.Drawing.Size(28, 19)
        Me.cmdAddR4.TabIndex = 87
        Me.cmdAddR4.Text = "+c"
        Me.cmdAddR4.UseVisualStyleBackColor = False
        '
        'cmdAddR3
        '
        Me.cmdAddR3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdAddR3.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdAddR3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAddR3.Location = New System.Drawing.Point(303, 57)
        Me.cmdAddR3.Name = "cmdAddR3"
        Me.cmdAddR3.Size = New System.Drawing.Size(28, 19)
        Me.cmdAddR3.TabIndex = 86
        Me.cmdAddR3.Text = "-b"
        Me.cmdAddR3.UseVisualStyleBackColor = False
        '
        'cmdAddR2
        '
        Me.cmdAddR2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdAddR2.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdAddR2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAddR2.Location = New System.Drawing.Point(269, 57)
        Me.cmdAddR2.Name = "cmdAddR2"
        Me.cmdAddR2.Size = New System.Drawing.Size(28, 19)
        Me.cmdAddR2.TabIndex = 85
        Me.cmdAddR2.Text = "+b"
        Me.cmdAddR2.UseVisualStyleBackColor = False
        '
        'cmdAddR1
        '
        Me.cmdAddR1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdAddR1.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdAddR1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAddR1.Location = New System.Drawing.Point(303, 33)
        Me.cmdAddR1.Name = "cmdAddR1"
        Me.cmdAddR1.Size = New System.Drawing.Size(28, 19)
        Me.cmdAddR1.TabIndex = 84
        Me.cmdAddR1.Text = "-a"
        Me.cmdAddR1.UseVisualStyleBackColor = False
        '
        'cmdAddR0
        '
        Me.cmdAddR0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdAddR0.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdAddR0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAddR0.Location = New System.Drawing.Point(270, 33)
        Me.cmdAddR0.Name = "cmdAddR0"
        Me.cmdAddR0.Size = New System.Drawing.Size(28, 19)
        Me.cmdAddR0.TabIndex = 83
        Me.cmdAddR0.Text = "+a"
        Me.cmdAddR0.UseVisualStyleBackColor = False
        '
        'LengthABC2
        '
        Me.LengthABC2.AutoSize = True
        Me.LengthABC2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LengthABC2.Location = New System.Drawing.Point(202, 81)
        Me.LengthABC2.Name = "LengthABC2"
        Me.LengthABC2.Size = New System.Drawing.Size(13, 15)
        Me.LengthABC2.TabIndex = 82
        Me.LengthABC2.Text = "c"
        '
        'LengthABC1
        '
        Me.LengthABC1.AutoSize = True
        Me.LengthABC1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LengthABC1.Location = New System.Drawing.Point(202, 59)
        Me.LengthABC1.Name = "LengthABC1"
        Me.LengthABC1.Size = New System.Drawing.Size(14, 15)
        Me.LengthABC1.TabIndex = 81
        Me.LengthABC1.Text = "b"
        '
        'LengthABC0
        '
        Me.LengthABC0.AutoSize = True
        Me.LengthABC0.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LengthABC0.Location = New System.Drawing.Point(202, 34)
        Me.LengthABC0.Name = "LengthABC0"
        Me.LengthABC0.Size = New System.Drawing.Size(13, 15)
        Me.LengthABC0.TabIndex = 80
        Me.LengthABC0.Text = "a"
        '
        'AngleABC2
        '
        Me.AngleABC2.AutoSize = True
        Me.AngleABC2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.AngleABC2.Location = New System.Drawing.Point(144, 84)
        Me.AngleABC2.Name = "AngleABC2"
        Me.AngleABC2.Size = New System.Drawing.Size(30, 15)
        Me.AngleABC2.TabIndex = 79
        Me.AngleABC2.Text = "γ="
        '
        'AngleABC1
        '
        Me.AngleABC1.AutoSize = True
        Me.AngleABC1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.AngleABC1.Location = New System.Drawing.Point(144, 59)
        Me.AngleABC1.Name = "AngleABC1"
        Me.AngleABC1.Size = New System.Drawing.Size(30, 15)
        Me.AngleABC1.TabIndex = 78
        Me.AngleABC1.Text = "β="
        '
        'AngleABC0
        '
        Me.AngleABC0.AutoSize = True
        Me.AngleABC0.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.AngleABC0.Location = New System.Drawing.Point(144, 36)
        Me.AngleABC0.Name = "AngleABC0"
        Me.AngleABC0.Size = New System.Drawing.Size(30, 15)
        Me.AngleABC0.TabIndex = 77
        Me.AngleABC0.Text = "α="
        '
        'Option單斜晶1
        '
        Me.Option單斜晶1.AutoSize = True
        Me.Option單斜晶1.Location = New System.Drawing.Point(193, 11)
        Me.Option單斜晶1.Name = "Option單斜晶1"
        Me.Option單斜晶1.Size = New System.Drawing.Size(41, 16)
        Me.Option單斜晶1.TabIndex = 76
        Me.Option單斜晶1.TabStop = True
        Me.Option單斜晶1.Text = "b=2"
        Me.Option單斜晶1.UseVisualStyleBackColor = True
        '
        'Option單斜晶0
        '
        Me.Option單斜晶0.AutoSize = True
        Me.Option單斜晶0.Checked = True
        Me.Option單斜晶0.Location = New System.Drawing.Point(147, 11)
        Me.Option單斜晶0.Name = "Option單斜晶0"
        Me.Option單斜晶0.Size = New System.Drawing.Size(40, 16)
        Me.Option單斜晶0.TabIndex = 75
        Me.Option單斜晶0.TabStop = True
        Me.Option單斜晶0.Text = "c=2"
        Me.Option單斜晶0.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(33, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 15)
        Me.Label6.TabIndex = 74
        Me.Label6.Text = "X"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.Location = New System.Drawing.Point(64, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 15)
        Me.Label5.TabIndex = 73
        Me.Label5.Text = "Y"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(96, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 15)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "Z"
        '
        'rrrr8
        '
        Me.rrrr8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rrrr8.Location = New System.Drawing.Point(86, 81)
        Me.rrrr8.Name = "rrrr8"
        Me.rrrr8.Size = New System.Drawing.Size(30, 21)
        Me.rrrr8.TabIndex = 69
        Me.rrrr8.Text = "1"
        Me.rrrr8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rrrr7
        '
        Me.rrrr7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rrrr7.Location = New System.Drawing.Point(55, 81)
        Me.rrrr7.Name = "rrrr7"
        Me.rrrr7.Size = New System.Drawing.Size(30, 21)
        Me.rrrr7.TabIndex = 68
        Me.rrrr7.Text = "1"
        Me.rrrr7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rrrr5
        '
        Me.rrrr5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rrrr5.Location = New System.Drawing.Point(86, 57)
        Me.rrrr5.Name = "rrrr5"
        Me.rrrr5.Size = New System.Drawing.Size(30, 21)
        Me.rrrr5.TabIndex = 67
        Me.rrrr5.Text = "1"
        Me.rrrr5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rrrr4
        '
        Me.rrrr4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rrrr4.Location = New System.Drawing.Point(55, 57)
        Me.rrrr4.Name = "rrrr4"
        Me.rrrr4.Size = New System.Drawing.Size(30, 21)
        Me.rrrr4.TabIndex = 66
        Me.rrrr4.Text = "1"
        Me.rrrr4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rrrr6
        '
        Me.rrrr6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rrrr6.Location = New System.Drawing.Point(24, 81)
        Me.rrrr6.Name = "rrrr6"
        Me.rrrr6.Size = New System.Drawing.Size(30, 21)
        Me.rrrr6.TabIndex = 65
        Me.rrrr6.Text = "1"
        Me.rrrr6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rrrr3
        '
        Me.rrrr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rrrr3.Location = New System.Drawing.Point(24, 57)
        Me.rrrr3.Name = "rrrr3"
        Me.rrrr3.Size = New System.Drawing.Size(30, 21)
        Me.rrrr3.TabIndex = 64
        Me.rrrr3.Text = "1"
        Me.rrrr3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rrrr2
        '
        Me.rrrr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rrrr2.Location = New System.Drawing.Point(86, 33)
        Me.rrrr2.Name = "rrrr2"
        Me.rrrr2.Size = New System.Drawing.Size(30, 21)
        Me.rrrr2.TabIndex = 63
        Me.rrrr2.Text = "1"
        Me.rrrr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rrrr1
        '
        Me.rrrr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rrrr1.Location = New System.Drawing.Point(55, 33)
        Me.rrrr1.Name = "rrrr1"
        Me.rrrr1.Size = New System.Drawing.Size(30, 21)
        Me.rrrr1.TabIndex = 62
        Me.rrrr1.Text = "1"
        Me.rrrr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rrrr0
        '
        Me.rrrr0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rrrr0.Location = New System.Drawing.Point(24, 33)
        Me.rrrr0.Name = "rrrr0"
        Me.rrrr0.Size = New System.Drawing.Size(30, 21)
        Me.rrrr0.TabIndex = 61
        Me.rrrr0.Text = "1"
        Me.rrrr0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "a="
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 15)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "b="
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 15)
        Me.Label2.TabIndex = 70
        Me.Label2.Text = "c="
        '
        'GBStructurePlot
        '
        Me.GBStructurePlot.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBStructurePlot.Controls.Add(Me.PtestFile填滿)
        Me.GBStructurePlot.Controls.Add(Me.LabAtom)
        Me.GBStructurePlot.Controls.Add(Me.LabPic)
        Me.GBStructurePlot.Controls.Add(Me.HScroll3)
        Me.GBStructurePlot.Controls.Add(Me.AdjustScale)
        Me.GBStructurePlot.Controls.Add(Me.SAttribute4)
        Me.GBStructurePlot.Controls.Add(Me.SAttribute3)
        Me.GBStructurePlot.Controls.Add(Me.SAttribute2)
        Me.GBStructurePlot.Controls.Add(Me.SAttribute1)
        Me.GBStructurePlot.Controls.Add(Me.SAttribute0)
        Me.GBStructurePlot.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBStructurePlot.Location = New System.Drawing.Point(583, 553)
        Me.GBStructurePlot.Name = "GBStructurePlot"
        Me.GBStructurePlot.Size = New System.Drawing.Size(154, 112)
        Me.GBStructurePlot.TabIndex = 64
        Me.GBStructurePlot.TabStop = False
        Me.GBStructurePlot.Text = "StructurePlot"
        '
        'PtestFile填滿
        '
        Me.PtestFile填滿.AutoSize = True
        Me.PtestFile填滿.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PtestFile填滿.Checked = True
        Me.PtestFile填滿.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PtestFile填滿.Location = New System.Drawing.Point(92, 10)
        Me.PtestFile填滿.Name = "PtestFile填滿"
        Me.PtestFile填滿.Size = New System.Drawing.Size(48, 16)
        Me.PtestFile填滿.TabIndex = 117
        Me.PtestFile填滿.Text = "填滿"
        Me.PtestFile填滿.UseVisualStyleBackColor = False
        '
        'LabAtom
        '
        Me.LabAtom.AutoSize = True
        Me.LabAtom.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabAtom.Location = New System.Drawing.Point(76, 81)
        Me.LabAtom.Name = "LabAtom"
        Me.LabAtom.Size = New System.Drawing.Size(69, 15)
        Me.LabAtom.TabIndex = 79
        Me.LabAtom.Text = "AtomScale"
        '
        'LabPic
        '
        Me.LabPic.AutoSize = True
        Me.LabPic.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabPic.ForeColor = System.Drawing.Color.Black
        Me.LabPic.Location = New System.Drawing.Point(3, 81)
        Me.LabPic.Name = "LabPic"
        Me.LabPic.Size = New System.Drawing.Size(55, 15)
        Me.LabPic.TabIndex = 78
        Me.LabPic.Text = "PicScale"
        '
        'HScroll3
        '
        Me.HScroll3.Location = New System.Drawing.Point(78, 96)
        Me.HScroll3.Name = "HScroll3"
        Me.HScroll3.Size = New System.Drawing.Size(69, 10)
        Me.HScroll3.TabIndex = 68
        '
        'AdjustScale
        '
        Me.AdjustScale.Location = New System.Drawing.Point(3, 96)
        Me.AdjustScale.Name = "AdjustScale"
        Me.AdjustScale.Size = New System.Drawing.Size(65, 10)
        Me.AdjustScale.TabIndex = 67
        '
        'SAttribute4
        '
        Me.SAttribute4.AutoSize = True
        Me.SAttribute4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SAttribute4.Location = New System.Drawing.Point(79, 52)
        Me.SAttribute4.Name = "SAttribute4"
        Me.SAttribute4.Size = New System.Drawing.Size(73, 16)
        Me.SAttribute4.TabIndex = 66
        Me.SAttribute4.Text = "PlotLattice"
        Me.SAttribute4.UseVisualStyleBackColor = False
        '
        'SAttribute3
        '
        Me.SAttribute3.AutoSize = True
        Me.SAttribute3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SAttribute3.Location = New System.Drawing.Point(79, 35)
        Me.SAttribute3.Name = "SAttribute3"
        Me.SAttribute3.Size = New System.Drawing.Size(65, 16)
        Me.SAttribute3.TabIndex = 65
        Me.SAttribute3.Text = "AutoPlot"
        Me.SAttribute3.UseVisualStyleBackColor = False
        '
        'SAttribute2
        '
        Me.SAttribute2.AutoSize = True
        Me.SAttribute2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SAttribute2.Location = New System.Drawing.Point(6, 52)
        Me.SAttribute2.Name = "SAttribute2"
        Me.SAttribute2.Size = New System.Drawing.Size(65, 16)
        Me.SAttribute2.TabIndex = 64
        Me.SAttribute2.Text = "PlotStick"
        Me.SAttribute2.UseVisualStyleBackColor = False
        '
        'SAttribute1
        '
        Me.SAttribute1.AutoSize = True
        Me.SAttribute1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SAttribute1.Location = New System.Drawing.Point(6, 36)
        Me.SAttribute1.Name = "SAttribute1"
        Me.SAttribute1.Size = New System.Drawing.Size(68, 16)
        Me.SAttribute1.TabIndex = 63
        Me.SAttribute1.Text = "PlotAtom"
        Me.SAttribute1.UseVisualStyleBackColor = False
        '
        'SAttribute0
        '
        Me.SAttribute0.AutoSize = True
        Me.SAttribute0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SAttribute0.Location = New System.Drawing.Point(6, 20)
        Me.SAttribute0.Name = "SAttribute0"
        Me.SAttribute0.Size = New System.Drawing.Size(85, 16)
        Me.SAttribute0.TabIndex = 62
        Me.SAttribute0.Text = "AtomicName"
        Me.SAttribute0.UseVisualStyleBackColor = False
        '
        'StereoPolyhedron
        '
        Me.StereoPolyhedron.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StereoPolyhedron.Location = New System.Drawing.Point(65, 412)
        Me.StereoPolyhedron.Name = "StereoPolyhedron"
        Me.StereoPolyhedron.Size = New System.Drawing.Size(180, 45)
        Me.StereoPolyhedron.TabIndex = 78
        Me.StereoPolyhedron.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'StereoPG
        '
        Me.StereoPG.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StereoPG.Location = New System.Drawing.Point(14, 431)
        Me.StereoPG.Name = "StereoPG"
        Me.StereoPG.Size = New System.Drawing.Size(32, 23)
        Me.StereoPG.TabIndex = 73
        Me.StereoPG.TabStop = False
        '
        'StereoMiller
        '
        Me.StereoMiller.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.StereoMiller.Location = New System.Drawing.Point(14, 465)
        Me.StereoMiller.Name = "StereoMiller"
        Me.StereoMiller.Size = New System.Drawing.Size(32, 22)
        Me.StereoMiller.TabIndex = 74
        Me.StereoMiller.TabStop = False
        '
        'NetPlot
        '
        Me.NetPlot.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NetPlot.Location = New System.Drawing.Point(12, 539)
        Me.NetPlot.Name = "NetPlot"
        Me.NetPlot.Size = New System.Drawing.Size(34, 19)
        Me.NetPlot.TabIndex = 87
        Me.NetPlot.TabStop = False
        '
        'GBNet
        '
        Me.GBNet.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBNet.Controls.Add(Me.NetStrategy)
        Me.GBNet.Controls.Add(Me.NetScale)
        Me.GBNet.Controls.Add(Me.NUDNetScale)
        Me.GBNet.Controls.Add(Me.NetConnect)
        Me.GBNet.Controls.Add(Me.NUDNetNo)
        Me.GBNet.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBNet.Location = New System.Drawing.Point(88, 482)
        Me.GBNet.Name = "GBNet"
        Me.GBNet.Size = New System.Drawing.Size(89, 101)
        Me.GBNet.TabIndex = 91
        Me.GBNet.TabStop = False
        Me.GBNet.Text = "Net"
        '
        'NetStrategy
        '
        Me.NetStrategy.AutoSize = True
        Me.NetStrategy.Location = New System.Drawing.Point(4, 22)
        Me.NetStrategy.Name = "NetStrategy"
        Me.NetStrategy.Size = New System.Drawing.Size(29, 12)
        Me.NetStrategy.TabIndex = 99
        Me.NetStrategy.Text = "策略"
        '
        'NetScale
        '
        Me.NetScale.AutoSize = True
        Me.NetScale.Location = New System.Drawing.Point(5, 49)
        Me.NetScale.Name = "NetScale"
        Me.NetScale.Size = New System.Drawing.Size(29, 12)
        Me.NetScale.TabIndex = 98
        Me.NetScale.Text = "大小"
        '
        'NUDNetScale
        '
        Me.NUDNetScale.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.NUDNetScale.Location = New System.Drawing.Point(35, 45)
        Me.NUDNetScale.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUDNetScale.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDNetScale.Name = "NUDNetScale"
        Me.NUDNetScale.Size = New System.Drawing.Size(50, 23)
        Me.NUDNetScale.TabIndex = 92
        Me.NUDNetScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDNetScale.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NetConnect
        '
        Me.NetConnect.AutoSize = True
        Me.NetConnect.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NetConnect.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.NetConnect.ForeColor = System.Drawing.Color.Navy
        Me.NetConnect.Location = New System.Drawing.Point(6, 77)
        Me.NetConnect.MinimumSize = New System.Drawing.Size(0, 20)
        Me.NetConnect.Name = "NetConnect"
        Me.NetConnect.Size = New System.Drawing.Size(48, 20)
        Me.NetConnect.TabIndex = 90
        Me.NetConnect.Text = "連接"
        Me.NetConnect.UseVisualStyleBackColor = False
        '
        'NUDNetNo
        '
        Me.NUDNetNo.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.NUDNetNo.Location = New System.Drawing.Point(35, 16)
        Me.NUDNetNo.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUDNetNo.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUDNetNo.Name = "NUDNetNo"
        Me.NUDNetNo.Size = New System.Drawing.Size(50, 23)
        Me.NUDNetNo.TabIndex = 89
        Me.NUDNetNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDNetNo.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'PlotPolyhedronMode
        '
        Me.PlotPolyhedronMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PlotPolyhedronMode.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotPolyhedronMode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PlotPolyhedronMode.Location = New System.Drawing.Point(152, 412)
        Me.PlotPolyhedronMode.Name = "PlotPolyhedronMode"
        Me.PlotPolyhedronMode.Size = New System.Drawing.Size(76, 23)
        Me.PlotPolyhedronMode.TabIndex = 92
        Me.PlotPolyhedronMode.Text = "Transparence"
        Me.PlotPolyhedronMode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PlotPolyhedronMode.UseVisualStyleBackColor = False
        '
        'HScrollPlotFace
        '
        Me.HScrollPlotFace.Location = New System.Drawing.Point(90, 412)
        Me.HScrollPlotFace.Maximum = 90
        Me.HScrollPlotFace.Minimum = 10
        Me.HScrollPlotFace.Name = "HScrollPlotFace"
        Me.HScrollPlotFace.Size = New System.Drawing.Size(59, 10)
        Me.HScrollPlotFace.TabIndex = 93
        Me.HScrollPlotFace.Value = 30
        '
        'NetPlotMake
        '
        Me.NetPlotMake.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NetPlotMake.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NetPlotMake.Location = New System.Drawing.Point(14, 564)
        Me.NetPlotMake.Name = "NetPlotMake"
        Me.NetPlotMake.Size = New System.Drawing.Size(34, 19)
        Me.NetPlotMake.TabIndex = 94
        Me.NetPlotMake.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.DropShadowEnabled = False
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Table
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(123, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Enabled = False
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(122, 22)
        Me.ToolStripMenuItem1.Text = "左右互換"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Enabled = False
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(122, 22)
        Me.ToolStripMenuItem2.Text = "刪除"
        '
        'GroupTest
        '
        Me.GroupTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GroupTest.Controls.Add(Me.PtestFile刪題)
        Me.GroupTest.Controls.Add(Me.PtestFile增題)
        Me.GroupTest.Controls.Add(Me.Vptest圖大小)
        Me.GroupTest.Controls.Add(Me.Vptest框大小)
        Me.GroupTest.Controls.Add(Me.VTest題號)
        Me.GroupTest.Controls.Add(Me.VTest選項)
        Me.GroupTest.Controls.Add(Me.PtestFilePattern)
        Me.GroupTest.Controls.Add(Me.PtestFile二摺)
        Me.GroupTest.Controls.Add(Me.PtestFile一摺)
        Me.GroupTest.Controls.Add(Me.GroupBox1)
        Me.GroupTest.Controls.Add(Me.PtestFile影像)
        Me.GroupTest.Controls.Add(Me.pTestLabela)
        Me.GroupTest.Controls.Add(Me.PtestLabel)
        Me.GroupTest.Controls.Add(Me.pTest題號互換box2)
        Me.GroupTest.Controls.Add(Me.Ptest選項互換box2)
        Me.GroupTest.Controls.Add(Me.PtestFile載入)
        Me.GroupTest.Controls.Add(Me.PtestFile儲存)
        Me.GroupTest.Controls.Add(Me.Ptest選項互換)
        Me.GroupTest.Controls.Add(Me.Ptest選項互換box1)
        Me.GroupTest.Controls.Add(Me.pTest題號互換)
        Me.GroupTest.Controls.Add(Me.pTestGet)
        Me.GroupTest.Controls.Add(Me.pTest題號互換box1)
        Me.GroupTest.Controls.Add(Me.Ptest)
        Me.GroupTest.Location = New System.Drawing.Point(597, 692)
        Me.GroupTest.Name = "GroupTest"
        Me.GroupTest.Size = New System.Drawing.Size(525, 111)
        Me.GroupTest.TabIndex = 95
        Me.GroupTest.TabStop = False
        Me.GroupTest.Text = "題號-選項"
        '
        'PtestFile刪題
        '
        Me.PtestFile刪題.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PtestFile刪題.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.PtestFile刪題.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PtestFile刪題.Location = New System.Drawing.Point(4, 51)
        Me.PtestFile刪題.Name = "PtestFile刪題"
        Me.PtestFile刪題.Size = New System.Drawing.Size(55, 20)
        Me.PtestFile刪題.TabIndex = 124
        Me.PtestFile刪題.Text = "刪題"
        Me.PtestFile刪題.UseVisualStyleBackColor = False
        '
        'PtestFile增題
        '
        Me.PtestFile增題.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PtestFile增題.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.PtestFile增題.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PtestFile增題.Location = New System.Drawing.Point(4, 32)
        Me.PtestFile增題.Name = "PtestFile增題"
        Me.PtestFile增題.Size = New System.Drawing.Size(55, 20)
        Me.PtestFile增題.TabIndex = 123
        Me.PtestFile增題.Text = "增題"
        Me.PtestFile增題.UseVisualStyleBackColor = False
        '
        'Vptest圖大小
        '
        Me.Vptest圖大小.LargeChange = 1
        Me.Vptest圖大小.Location = New System.Drawing.Point(420, 1)
        Me.Vptest圖大小.Maximum = 140
        Me.Vptest圖大小.Minimum = -70
        Me.Vptest圖大小.Name = "Vptest圖大小"
        Me.Vptest圖大小.Size = New System.Drawing.Size(18, 17)
        Me.Vptest圖大小.TabIndex = 122
        '
        'Vptest框大小
        '
        Me.Vptest框大小.LargeChange = 1
        Me.Vptest框大小.Location = New System.Drawing.Point(360, 1)
        Me.Vptest框大小.Maximum = 70
        Me.Vptest框大小.Minimum = -50
        Me.Vptest框大小.Name = "Vptest框大小"
        Me.Vptest框大小.Size = New System.Drawing.Size(18, 17)
        Me.Vptest框大小.TabIndex = 121
        '
        'VTest題號
        '
        Me.VTest題號.LargeChange = 1
        Me.VTest題號.Location = New System.Drawing.Point(62, 2)
        Me.VTest題號.Maximum = 1
        Me.VTest題號.Minimum = 1
        Me.VTest題號.Name = "VTest題號"
        Me.VTest題號.Size = New System.Drawing.Size(18, 17)
        Me.VTest題號.TabIndex = 120
        Me.VTest題號.Value = 1
        '
        'VTest選項
        '
        Me.VTest選項.LargeChange = 1
        Me.VTest選項.Location = New System.Drawing.Point(118, 1)
        Me.VTest選項.Maximum = 4
        Me.VTest選項.Name = "VTest選項"
        Me.VTest選項.Size = New System.Drawing.Size(18, 17)
        Me.VTest選項.TabIndex = 119
        '
        'PtestFilePattern
        '
        Me.PtestFilePattern.BackColor = System.Drawing.Color.Red
        Me.PtestFilePattern.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.PtestFilePattern.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PtestFilePattern.Location = New System.Drawing.Point(162, 25)
        Me.PtestFilePattern.Name = "PtestFilePattern"
        Me.PtestFilePattern.Size = New System.Drawing.Size(44, 20)
        Me.PtestFilePattern.TabIndex = 118
        Me.PtestFilePattern.Text = "23,15"
        Me.PtestFilePattern.UseVisualStyleBackColor = False
        '
        'PtestFile二摺
        '
        Me.PtestFile二摺.BackColor = System.Drawing.Color.Yellow
        Me.PtestFile二摺.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.PtestFile二摺.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PtestFile二摺.Location = New System.Drawing.Point(118, 43)
        Me.PtestFile二摺.Name = "PtestFile二摺"
        Me.PtestFile二摺.Size = New System.Drawing.Size(40, 20)
        Me.PtestFile二摺.TabIndex = 117
        Me.PtestFile二摺.Text = "二摺"
        Me.PtestFile二摺.UseVisualStyleBackColor = False
        '
        'PtestFile一摺
        '
        Me.PtestFile一摺.BackColor = System.Drawing.Color.Yellow
        Me.PtestFile一摺.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.PtestFile一摺.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PtestFile一摺.Location = New System.Drawing.Point(118, 24)
        Me.PtestFile一摺.Name = "PtestFile一摺"
        Me.PtestFile一摺.Size = New System.Drawing.Size(40, 20)
        Me.PtestFile一摺.TabIndex = 116
        Me.PtestFile一摺.Text = "一摺"
        Me.PtestFile一摺.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Aleft)
        Me.GroupBox1.Controls.Add(Me.Aright)
        Me.GroupBox1.Controls.Add(Me.Adown)
        Me.GroupBox1.Controls.Add(Me.Aup)
        Me.GroupBox1.Location = New System.Drawing.Point(66, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(44, 44)
        Me.GroupBox1.TabIndex = 115
        Me.GroupBox1.TabStop = False
        '
        'Aleft
        '
        Me.Aleft.Location = New System.Drawing.Point(1, 14)
        Me.Aleft.Name = "Aleft"
        Me.Aleft.Size = New System.Drawing.Size(14, 14)
        Me.Aleft.TabIndex = 3
        Me.Aleft.UseVisualStyleBackColor = True
        '
        'Aright
        '
        Me.Aright.Location = New System.Drawing.Point(28, 14)
        Me.Aright.Name = "Aright"
        Me.Aright.Size = New System.Drawing.Size(14, 14)
        Me.Aright.TabIndex = 2
        Me.Aright.UseVisualStyleBackColor = True
        '
        'Adown
        '
        Me.Adown.Location = New System.Drawing.Point(15, 27)
        Me.Adown.Name = "Adown"
        Me.Adown.Size = New System.Drawing.Size(14, 14)
        Me.Adown.TabIndex = 1
        Me.Adown.UseVisualStyleBackColor = True
        '
        'Aup
        '
        Me.Aup.Location = New System.Drawing.Point(15, 1)
        Me.Aup.Name = "Aup"
        Me.Aup.Size = New System.Drawing.Size(14, 14)
        Me.Aup.TabIndex = 0
        Me.Aup.UseVisualStyleBackColor = True
        '
        'PtestFile影像
        '
        Me.PtestFile影像.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PtestFile影像.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.PtestFile影像.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PtestFile影像.Location = New System.Drawing.Point(252, 26)
        Me.PtestFile影像.Name = "PtestFile影像"
        Me.PtestFile影像.Size = New System.Drawing.Size(64, 20)
        Me.PtestFile影像.TabIndex = 114
        Me.PtestFile影像.Text = "影像儲存"
        Me.PtestFile影像.UseVisualStyleBackColor = False
        '
        'pTestLabela
        '
        Me.pTestLabela.AutoSize = True
        Me.pTestLabela.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pTestLabela.Location = New System.Drawing.Point(378, 3)
        Me.pTestLabela.Name = "pTestLabela"
        Me.pTestLabela.Size = New System.Drawing.Size(44, 12)
        Me.pTestLabela.TabIndex = 113
        Me.pTestLabela.Text = " 0   :   0 "
        '
        'PtestLabel
        '
        Me.PtestLabel.AutoSize = True
        Me.PtestLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PtestLabel.Location = New System.Drawing.Point(82, 2)
        Me.PtestLabel.Name = "PtestLabel"
        Me.PtestLabel.Size = New System.Drawing.Size(36, 12)
        Me.PtestLabel.TabIndex = 110
        Me.PtestLabel.Text = " 1 - 0  "
        '
        'pTest題號互換box2
        '
        Me.pTest題號互換box2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pTest題號互換box2.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.pTest題號互換box2.Location = New System.Drawing.Point(228, 0)
        Me.pTest題號互換box2.Name = "pTest題號互換box2"
        Me.pTest題號互換box2.Size = New System.Drawing.Size(20, 22)
        Me.pTest題號互換box2.TabIndex = 109
        Me.pTest題號互換box2.Text = "2"
        '
        'Ptest選項互換box2
        '
        Me.Ptest選項互換box2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ptest選項互換box2.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Ptest選項互換box2.Location = New System.Drawing.Point(338, 1)
        Me.Ptest選項互換box2.Name = "Ptest選項互換box2"
        Me.Ptest選項互換box2.Size = New System.Drawing.Size(20, 22)
        Me.Ptest選項互換box2.TabIndex = 108
        Me.Ptest選項互換box2.Text = "2"
        '
        'PtestFile載入
        '
        Me.PtestFile載入.BackColor = System.Drawing.Color.Fuchsia
        Me.PtestFile載入.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.PtestFile載入.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PtestFile載入.Location = New System.Drawing.Point(208, 25)
        Me.PtestFile載入.Name = "PtestFile載入"
        Me.PtestFile載入.Size = New System.Drawing.Size(40, 20)
        Me.PtestFile載入.TabIndex = 107
        Me.PtestFile載入.Text = "載入"
        Me.PtestFile載入.UseVisualStyleBackColor = False
        '
        'PtestFile儲存
        '
        Me.PtestFile儲存.BackColor = System.Drawing.Color.Fuchsia
        Me.PtestFile儲存.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.PtestFile儲存.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PtestFile儲存.Location = New System.Drawing.Point(208, 45)
        Me.PtestFile儲存.Name = "PtestFile儲存"
        Me.PtestFile儲存.Size = New System.Drawing.Size(40, 20)
        Me.PtestFile儲存.TabIndex = 106
        Me.PtestFile儲存.Text = "儲存"
        Me.PtestFile儲存.UseVisualStyleBackColor = False
        '
        'Ptest選項互換
        '
        Me.Ptest選項互換.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ptest選項互換.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Ptest選項互換.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Ptest選項互換.Location = New System.Drawing.Point(274, 0)
        Me.Ptest選項互換.Name = "Ptest選項互換"
        Me.Ptest選項互換.Size = New System.Drawing.Size(61, 20)
        Me.Ptest選項互換.TabIndex = 104
        Me.Ptest選項互換.Text = "選項互換"
        Me.Ptest選項互換.UseVisualStyleBackColor = False
        '
        'Ptest選項互換box1
        '
        Me.Ptest選項互換box1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ptest選項互換box1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Ptest選項互換box1.Location = New System.Drawing.Point(252, 0)
        Me.Ptest選項互換box1.Name = "Ptest選項互換box1"
        Me.Ptest選項互換box1.Size = New System.Drawing.Size(20, 22)
        Me.Ptest選項互換box1.TabIndex = 103
        Me.Ptest選項互換box1.Text = "1"
        '
        'pTest題號互換
        '
        Me.pTest題號互換.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pTest題號互換.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.pTest題號互換.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pTest題號互換.Location = New System.Drawing.Point(162, 0)
        Me.pTest題號互換.Name = "pTest題號互換"
        Me.pTest題號互換.Size = New System.Drawing.Size(64, 20)
        Me.pTest題號互換.TabIndex = 102
        Me.pTest題號互換.Text = "題目互換"
        Me.pTest題號互換.UseVisualStyleBackColor = False
        '
        'pTestGet
        '
        Me.pTestGet.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pTestGet.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.pTestGet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pTestGet.Location = New System.Drawing.Point(4, 12)
        Me.pTestGet.Name = "pTestGet"
        Me.pTestGet.Size = New System.Drawing.Size(55, 20)
        Me.pTestGet.TabIndex = 101
        Me.pTestGet.Text = "GetOne"
        Me.pTestGet.UseVisualStyleBackColor = False
        '
        'pTest題號互換box1
        '
        Me.pTest題號互換box1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pTest題號互換box1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.pTest題號互換box1.Location = New System.Drawing.Point(141, -2)
        Me.pTest題號互換box1.Name = "pTest題號互換box1"
        Me.pTest題號互換box1.Size = New System.Drawing.Size(20, 22)
        Me.pTest題號互換box1.TabIndex = 98
        Me.pTest題號互換box1.Text = "1"
        '
        'Ptest
        '
        Me.Ptest.BackColor = System.Drawing.Color.White
        Me.Ptest.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Ptest.Location = New System.Drawing.Point(419, 47)
        Me.Ptest.Name = "Ptest"
        Me.Ptest.Size = New System.Drawing.Size(34, 21)
        Me.Ptest.TabIndex = 95
        Me.Ptest.TabStop = False
        '
        'SuOpenFile
        '
        Me.SuOpenFile.FileName = "OpenFileDialog1"
        Me.SuOpenFile.Title = "Name"
        '
        'SmallFig
        '
        Me.SmallFig.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SmallFig.Controls.Add(Me.SGRID)
        Me.SmallFig.Controls.Add(Me.sLabel)
        Me.SmallFig.Controls.Add(Me.Splane)
        Me.SmallFig.Controls.Add(Me.Stheda)
        Me.SmallFig.Controls.Add(Me.Sratio)
        Me.SmallFig.Controls.Add(Me.Spattern)
        Me.SmallFig.Controls.Add(Me.Svertice)
        Me.SmallFig.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.SmallFig.Location = New System.Drawing.Point(743, 549)
        Me.SmallFig.Name = "SmallFig"
        Me.SmallFig.Size = New System.Drawing.Size(249, 58)
        Me.SmallFig.TabIndex = 96
        Me.SmallFig.TabStop = False
        Me.SmallFig.Text = "立體小圖示"
        '
        'SGRID
        '
        Me.SGRID.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.SGRID.Location = New System.Drawing.Point(48, 30)
        Me.SGRID.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.SGRID.Name = "SGRID"
        Me.SGRID.Size = New System.Drawing.Size(31, 23)
        Me.SGRID.TabIndex = 97
        Me.SGRID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sLabel
        '
        Me.sLabel.AutoSize = True
        Me.sLabel.Location = New System.Drawing.Point(3, 15)
        Me.sLabel.Name = "sLabel"
        Me.sLabel.Size = New System.Drawing.Size(230, 12)
        Me.sLabel.TabIndex = 96
        Me.sLabel.Text = "   面     小格點   頂點     形式      長度     轉角"
        '
        'Splane
        '
        Me.Splane.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Splane.Location = New System.Drawing.Point(4, 28)
        Me.Splane.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.Splane.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Splane.Name = "Splane"
        Me.Splane.Size = New System.Drawing.Size(38, 23)
        Me.Splane.TabIndex = 95
        Me.Splane.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Splane.Value = New Decimal(New Integer() {1, 0, 0, 0})
    End Sub
    End Class
