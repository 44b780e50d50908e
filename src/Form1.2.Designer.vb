Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'RplusB
        '
        Me.RplusB.Location = New System.Drawing.Point(30, 12)
        Me.RplusB.Name = "RplusB"
        Me.RplusB.Size = New System.Drawing.Size(28, 19)
        Me.RplusB.TabIndex = 2
        Me.RplusB.Text = "+b"
        Me.RplusB.UseVisualStyleBackColor = False
        '
        'RMinusA
        '
        Me.RMinusA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RMinusA.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMinusA.ForeColor = System.Drawing.Color.Black
        Me.RMinusA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RMinusA.Location = New System.Drawing.Point(2, 31)
        Me.RMinusA.Name = "RMinusA"
        Me.RMinusA.Size = New System.Drawing.Size(28, 19)
        Me.RMinusA.TabIndex = 1
        Me.RMinusA.Text = "-a"
        Me.RMinusA.UseVisualStyleBackColor = False
        '
        'RplusA
        '
        Me.RplusA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RplusA.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RplusA.ForeColor = System.Drawing.Color.Black
        Me.RplusA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RplusA.Location = New System.Drawing.Point(2, 12)
        Me.RplusA.Name = "RplusA"
        Me.RplusA.Size = New System.Drawing.Size(28, 19)
        Me.RplusA.TabIndex = 0
        Me.RplusA.Text = "+a"
        Me.RplusA.UseVisualStyleBackColor = False
        '
        'RAxisFace3
        '
        Me.RAxisFace3.AutoSize = True
        Me.RAxisFace3.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RAxisFace3.ForeColor = System.Drawing.Color.Navy
        Me.RAxisFace3.Location = New System.Drawing.Point(278, 2)
        Me.RAxisFace3.Name = "RAxisFace3"
        Me.RAxisFace3.Size = New System.Drawing.Size(37, 16)
        Me.RAxisFace3.TabIndex = 30
        Me.RAxisFace3.Text = "Vz"
        Me.RAxisFace3.UseVisualStyleBackColor = True
        '
        'RAxisFace2
        '
        Me.RAxisFace2.AutoSize = True
        Me.RAxisFace2.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RAxisFace2.ForeColor = System.Drawing.Color.Navy
        Me.RAxisFace2.Location = New System.Drawing.Point(221, 2)
        Me.RAxisFace2.Name = "RAxisFace2"
        Me.RAxisFace2.Size = New System.Drawing.Size(48, 16)
        Me.RAxisFace2.TabIndex = 29
        Me.RAxisFace2.Text = "Edge"
        Me.RAxisFace2.UseVisualStyleBackColor = True
        '
        'RAxisFace1
        '
        Me.RAxisFace1.AutoSize = True
        Me.RAxisFace1.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RAxisFace1.ForeColor = System.Drawing.Color.Navy
        Me.RAxisFace1.Location = New System.Drawing.Point(152, 2)
        Me.RAxisFace1.Name = "RAxisFace1"
        Me.RAxisFace1.Size = New System.Drawing.Size(57, 16)
        Me.RAxisFace1.TabIndex = 28
        Me.RAxisFace1.Text = "Corner"
        Me.RAxisFace1.UseVisualStyleBackColor = True
        '
        'RAxisFace0
        '
        Me.RAxisFace0.AutoSize = True
        Me.RAxisFace0.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RAxisFace0.ForeColor = System.Drawing.Color.Navy
        Me.RAxisFace0.Location = New System.Drawing.Point(100, 2)
        Me.RAxisFace0.Name = "RAxisFace0"
        Me.RAxisFace0.Size = New System.Drawing.Size(45, 16)
        Me.RAxisFace0.TabIndex = 27
        Me.RAxisFace0.Text = "Face"
        Me.RAxisFace0.UseVisualStyleBackColor = True
        '
        'GBCorner
        '
        Me.GBCorner.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBCorner.Controls.Add(Me.GBAxisabP)
        Me.GBCorner.Controls.Add(Me.RCorner7)
        Me.GBCorner.Controls.Add(Me.RCorner5)
        Me.GBCorner.Controls.Add(Me.RCorner3)
        Me.GBCorner.Controls.Add(Me.RCorner1)
        Me.GBCorner.Controls.Add(Me.RCorner6)
        Me.GBCorner.Controls.Add(Me.RCorner4)
        Me.GBCorner.Controls.Add(Me.RCorner2)
        Me.GBCorner.Controls.Add(Me.RCorner0)
        Me.GBCorner.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GBCorner.ForeColor = System.Drawing.Color.White
        Me.GBCorner.Location = New System.Drawing.Point(0, 20)
        Me.GBCorner.Name = "GBCorner"
        Me.GBCorner.Size = New System.Drawing.Size(136, 53)
        Me.GBCorner.TabIndex = 26
        Me.GBCorner.TabStop = False
        Me.GBCorner.Text = "Corner"
        '
        'GBAxisabP
        '
        Me.GBAxisabP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBAxisabP.Controls.Add(Me.Button27)
        Me.GBAxisabP.Controls.Add(Me.Button28)
        Me.GBAxisabP.Controls.Add(Me.Button29)
        Me.GBAxisabP.Controls.Add(Me.Button30)
        Me.GBAxisabP.Controls.Add(Me.Button31)
        Me.GBAxisabP.Controls.Add(Me.Button32)
        Me.GBAxisabP.Controls.Add(Me.Button33)
        Me.GBAxisabP.Controls.Add(Me.Button34)
        Me.GBAxisabP.Controls.Add(Me.Button35)
        Me.GBAxisabP.Controls.Add(Me.Button36)
        Me.GBAxisabP.Controls.Add(Me.Button37)
        Me.GBAxisabP.Controls.Add(Me.Button38)
        Me.GBAxisabP.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GBAxisabP.Location = New System.Drawing.Point(136, 52)
        Me.GBAxisabP.Name = "GBAxisabP"
        Me.GBAxisabP.Size = New System.Drawing.Size(198, 53)
        Me.GBAxisabP.TabIndex = 24
        Me.GBAxisabP.TabStop = False
        Me.GBAxisabP.Text = "RAxis-abP"
        '
        'Button27
        '
        Me.Button27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button27.Location = New System.Drawing.Point(162, 31)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(32, 19)
        Me.Button27.TabIndex = 11
        Me.Button27.Text = "330"
        Me.Button27.UseVisualStyleBackColor = False
        '
        'Button28
        '
        Me.Button28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button28.Location = New System.Drawing.Point(130, 31)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(32, 19)
        Me.Button28.TabIndex = 10
        Me.Button28.Text = "300"
        Me.Button28.UseVisualStyleBackColor = False
        '
        'Button29
        '
        Me.Button29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button29.Location = New System.Drawing.Point(162, 12)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(32, 19)
        Me.Button29.TabIndex = 9
        Me.Button29.Text = "150"
        Me.Button29.UseVisualStyleBackColor = False
        '
        'Button30
        '
        Me.Button30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button30.Location = New System.Drawing.Point(130, 12)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(32, 19)
        Me.Button30.TabIndex = 8
        Me.Button30.Text = "120"
        Me.Button30.UseVisualStyleBackColor = False
        '
        'Button31
        '
        Me.Button31.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button31.Location = New System.Drawing.Point(98, 31)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(32, 19)
        Me.Button31.TabIndex = 7
        Me.Button31.Text = "270"
        Me.Button31.UseVisualStyleBackColor = False
        '
        'Button32
        '
        Me.Button32.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button32.Location = New System.Drawing.Point(66, 31)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(32, 19)
        Me.Button32.TabIndex = 6
        Me.Button32.Text = "240"
        Me.Button32.UseVisualStyleBackColor = False
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button33.Location = New System.Drawing.Point(34, 31)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(32, 19)
        Me.Button33.TabIndex = 5
        Me.Button33.Text = "210"
        Me.Button33.UseVisualStyleBackColor = False
        '
        'Button34
        '
        Me.Button34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button34.Location = New System.Drawing.Point(2, 31)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(32, 19)
        Me.Button34.TabIndex = 4
        Me.Button34.Text = "180"
        Me.Button34.UseVisualStyleBackColor = False
        '
        'Button35
        '
        Me.Button35.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button35.Location = New System.Drawing.Point(98, 12)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(32, 19)
        Me.Button35.TabIndex = 3
        Me.Button35.Text = "090"
        Me.Button35.UseVisualStyleBackColor = False
        '
        'Button36
        '
        Me.Button36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button36.Location = New System.Drawing.Point(66, 12)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(32, 19)
        Me.Button36.TabIndex = 2
        Me.Button36.Text = "060"
        Me.Button36.UseVisualStyleBackColor = False
        '
        'Button37
        '
        Me.Button37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button37.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button37.Location = New System.Drawing.Point(34, 12)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(32, 19)
        Me.Button37.TabIndex = 1
        Me.Button37.Text = "030"
        Me.Button37.UseVisualStyleBackColor = False
        '
        'Button38
        '
        Me.Button38.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button38.Location = New System.Drawing.Point(2, 12)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(32, 19)
        Me.Button38.TabIndex = 0
        Me.Button38.Text = "000"
        Me.Button38.UseVisualStyleBackColor = False
        '
        'RCorner7
        '
        Me.RCorner7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RCorner7.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RCorner7.ForeColor = System.Drawing.Color.Black
        Me.RCorner7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RCorner7.Location = New System.Drawing.Point(98, 31)
        Me.RCorner7.Name = "RCorner7"
        Me.RCorner7.Size = New System.Drawing.Size(32, 19)
        Me.RCorner7.TabIndex = 7
        Me.RCorner7.Text = "---"
        Me.RCorner7.UseVisualStyleBackColor = False
        '
        'RCorner5
        '
        Me.RCorner5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RCorner5.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RCorner5.ForeColor = System.Drawing.Color.Black
        Me.RCorner5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RCorner5.Location = New System.Drawing.Point(66, 31)
        Me.RCorner5.Name = "RCorner5"
        Me.RCorner5.Size = New System.Drawing.Size(32, 19)
        Me.RCorner5.TabIndex = 6
        Me.RCorner5.Text = "-+-"
        Me.RCorner5.UseVisualStyleBackColor = False
        '
        'RCorner3
        '
        Me.RCorner3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RCorner3.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RCorner3.ForeColor = System.Drawing.Color.Black
        Me.RCorner3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RCorner3.Location = New System.Drawing.Point(34, 31)
        Me.RCorner3.Name = "RCorner3"
        Me.RCorner3.Size = New System.Drawing.Size(32, 19)
        Me.RCorner3.TabIndex = 5
        Me.RCorner3.Text = "+--"
        Me.RCorner3.UseVisualStyleBackColor = False
        '
        'RCorner1
        '
        Me.RCorner1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RCorner1.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RCorner1.ForeColor = System.Drawing.Color.Black
        Me.RCorner1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RCorner1.Location = New System.Drawing.Point(2, 31)
        Me.RCorner1.Name = "RCorner1"
        Me.RCorner1.Size = New System.Drawing.Size(32, 19)
        Me.RCorner1.TabIndex = 4
        Me.RCorner1.Text = "++-"
        Me.RCorner1.UseVisualStyleBackColor = False
        '
        'RCorner6
        '
        Me.RCorner6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RCorner6.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RCorner6.ForeColor = System.Drawing.Color.Black
        Me.RCorner6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RCorner6.Location = New System.Drawing.Point(98, 12)
        Me.RCorner6.Name = "RCorner6"
        Me.RCorner6.Size = New System.Drawing.Size(32, 19)
        Me.RCorner6.TabIndex = 3
        Me.RCorner6.Text = "--+"
        Me.RCorner6.UseVisualStyleBackColor = False
        '
        'RCorner4
        '
        Me.RCorner4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RCorner4.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RCorner4.ForeColor = System.Drawing.Color.Black
        Me.RCorner4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RCorner4.Location = New System.Drawing.Point(66, 12)
        Me.RCorner4.Name = "RCorner4"
        Me.RCorner4.Size = New System.Drawing.Size(32, 19)
        Me.RCorner4.TabIndex = 2
        Me.RCorner4.Text = "-++"
        Me.RCorner4.UseVisualStyleBackColor = False
        '
        'RCorner2
        '
        Me.RCorner2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RCorner2.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RCorner2.ForeColor = System.Drawing.Color.Black
        Me.RCorner2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RCorner2.Location = New System.Drawing.Point(34, 12)
        Me.RCorner2.Name = "RCorner2"
        Me.RCorner2.Size = New System.Drawing.Size(32, 19)
        Me.RCorner2.TabIndex = 1
        Me.RCorner2.Text = "+-+"
        Me.RCorner2.UseVisualStyleBackColor = False
        '
        'RCorner0
        '
        Me.RCorner0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RCorner0.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RCorner0.ForeColor = System.Drawing.Color.Black
        Me.RCorner0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RCorner0.Location = New System.Drawing.Point(2, 12)
        Me.RCorner0.Name = "RCorner0"
        Me.RCorner0.Size = New System.Drawing.Size(32, 19)
        Me.RCorner0.TabIndex = 0
        Me.RCorner0.Text = "+++"
        Me.RCorner0.UseVisualStyleBackColor = False
        '
        'GBAxisVz
        '
        Me.GBAxisVz.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBAxisVz.Controls.Add(Me.RVz11)
        Me.GBAxisVz.Controls.Add(Me.RVz9)
        Me.GBAxisVz.Controls.Add(Me.RVz10)
        Me.GBAxisVz.Controls.Add(Me.RVz8)
        Me.GBAxisVz.Controls.Add(Me.RVz7)
        Me.GBAxisVz.Controls.Add(Me.RVz5)
        Me.GBAxisVz.Controls.Add(Me.RVz3)
        Me.GBAxisVz.Controls.Add(Me.RVz1)
        Me.GBAxisVz.Controls.Add(Me.RVz6)
        Me.GBAxisVz.Controls.Add(Me.RVz4)
        Me.GBAxisVz.Controls.Add(Me.RVz2)
        Me.GBAxisVz.Controls.Add(Me.RVz0)
        Me.GBAxisVz.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GBAxisVz.ForeColor = System.Drawing.Color.White
        Me.GBAxisVz.Location = New System.Drawing.Point(136, 72)
        Me.GBAxisVz.Name = "GBAxisVz"
        Me.GBAxisVz.Size = New System.Drawing.Size(198, 53)
        Me.GBAxisVz.TabIndex = 25
        Me.GBAxisVz.TabStop = False
        Me.GBAxisVz.Text = "RAxis-abP"
        '
        'RVz11
        '
        Me.RVz11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RVz11.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVz11.ForeColor = System.Drawing.Color.Black
        Me.RVz11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RVz11.Location = New System.Drawing.Point(162, 31)
        Me.RVz11.Name = "RVz11"
        Me.RVz11.Size = New System.Drawing.Size(32, 19)
        Me.RVz11.TabIndex = 11
        Me.RVz11.Text = "330"
        Me.RVz11.UseVisualStyleBackColor = False
        '
        'RVz9
        '
        Me.RVz9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RVz9.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVz9.ForeColor = System.Drawing.Color.Black
        Me.RVz9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RVz9.Location = New System.Drawing.Point(130, 31)
        Me.RVz9.Name = "RVz9"
        Me.RVz9.Size = New System.Drawing.Size(32, 19)
        Me.RVz9.TabIndex = 10
        Me.RVz9.Text = "300"
        Me.RVz9.UseVisualStyleBackColor = False
        '
        'RVz10
        '
        Me.RVz10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RVz10.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVz10.ForeColor = System.Drawing.Color.Black
        Me.RVz10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RVz10.Location = New System.Drawing.Point(162, 12)
        Me.RVz10.Name = "RVz10"
        Me.RVz10.Size = New System.Drawing.Size(32, 19)
        Me.RVz10.TabIndex = 9
        Me.RVz10.Text = "150"
        Me.RVz10.UseVisualStyleBackColor = False
        '
        'RVz8
        '
        Me.RVz8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RVz8.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVz8.ForeColor = System.Drawing.Color.Black
        Me.RVz8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RVz8.Location = New System.Drawing.Point(130, 12)
        Me.RVz8.Name = "RVz8"
        Me.RVz8.Size = New System.Drawing.Size(32, 19)
        Me.RVz8.TabIndex = 8
        Me.RVz8.Text = "120"
        Me.RVz8.UseVisualStyleBackColor = False
        '
        'RVz7
        '
        Me.RVz7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RVz7.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVz7.ForeColor = System.Drawing.Color.Black
        Me.RVz7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RVz7.Location = New System.Drawing.Point(98, 31)
        Me.RVz7.Name = "RVz7"
        Me.RVz7.Size = New System.Drawing.Size(32, 19)
        Me.RVz7.TabIndex = 7
        Me.RVz7.Text = "270"
        Me.RVz7.UseVisualStyleBackColor = False
        '
        'RVz5
        '
        Me.RVz5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RVz5.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVz5.ForeColor = System.Drawing.Color.Black
        Me.RVz5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RVz5.Location = New System.Drawing.Point(66, 31)
        Me.RVz5.Name = "RVz5"
        Me.RVz5.Size = New System.Drawing.Size(32, 19)
        Me.RVz5.TabIndex = 6
        Me.RVz5.Text = "240"
        Me.RVz5.UseVisualStyleBackColor = False
        '
        'RVz3
        '
        Me.RVz3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RVz3.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVz3.ForeColor = System.Drawing.Color.Black
        Me.RVz3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RVz3.Location = New System.Drawing.Point(34, 31)
        Me.RVz3.Name = "RVz3"
        Me.RVz3.Size = New System.Drawing.Size(32, 19)
        Me.RVz3.TabIndex = 5
        Me.RVz3.Text = "210"
        Me.RVz3.UseVisualStyleBackColor = False
        '
        'RVz1
        '
        Me.RVz1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RVz1.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVz1.ForeColor = System.Drawing.Color.Black
        Me.RVz1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RVz1.Location = New System.Drawing.Point(2, 31)
        Me.RVz1.Name = "RVz1"
        Me.RVz1.Size = New System.Drawing.Size(32, 19)
        Me.RVz1.TabIndex = 4
        Me.RVz1.Text = "180"
        Me.RVz1.UseVisualStyleBackColor = False
        '
        'RVz6
        '
        Me.RVz6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RVz6.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVz6.ForeColor = System.Drawing.Color.Black
        Me.RVz6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RVz6.Location = New System.Drawing.Point(98, 12)
        Me.RVz6.Name = "RVz6"
        Me.RVz6.Size = New System.Drawing.Size(32, 19)
        Me.RVz6.TabIndex = 3
        Me.RVz6.Text = "090"
        Me.RVz6.UseVisualStyleBackColor = False
        '
        'RVz4
        '
        Me.RVz4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RVz4.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVz4.ForeColor = System.Drawing.Color.Black
        Me.RVz4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RVz4.Location = New System.Drawing.Point(66, 12)
        Me.RVz4.Name = "RVz4"
        Me.RVz4.Size = New System.Drawing.Size(32, 19)
        Me.RVz4.TabIndex = 2
        Me.RVz4.Text = "060"
        Me.RVz4.UseVisualStyleBackColor = False
        '
        'RVz2
        '
        Me.RVz2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RVz2.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVz2.ForeColor = System.Drawing.Color.Black
        Me.RVz2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RVz2.Location = New System.Drawing.Point(34, 12)
        Me.RVz2.Name = "RVz2"
        Me.RVz2.Size = New System.Drawing.Size(32, 19)
        Me.RVz2.TabIndex = 1
        Me.RVz2.Text = "030"
        Me.RVz2.UseVisualStyleBackColor = False
        '
        'RVz0
        '
        Me.RVz0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RVz0.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RVz0.ForeColor = System.Drawing.Color.Black
        Me.RVz0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RVz0.Location = New System.Drawing.Point(2, 12)
        Me.RVz0.Name = "RVz0"
        Me.RVz0.Size = New System.Drawing.Size(32, 19)
        Me.RVz0.TabIndex = 0
        Me.RVz0.Text = "000"
        Me.RVz0.UseVisualStyleBackColor = False
        '
        'GBAxisEdge
        '
        Me.GBAxisEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBAxisEdge.Controls.Add(Me.Redge11)
        Me.GBAxisEdge.Controls.Add(Me.Redge9)
        Me.GBAxisEdge.Controls.Add(Me.Redge10)
        Me.GBAxisEdge.Controls.Add(Me.Redge8)
        Me.GBAxisEdge.Controls.Add(Me.Redge7)
        Me.GBAxisEdge.Controls.Add(Me.Redge5)
        Me.GBAxisEdge.Controls.Add(Me.Redge3)
        Me.GBAxisEdge.Controls.Add(Me.Redge1)
        Me.GBAxisEdge.Controls.Add(Me.Redge6)
        Me.GBAxisEdge.Controls.Add(Me.Redge4)
        Me.GBAxisEdge.Controls.Add(Me.Redge2)
        Me.GBAxisEdge.Controls.Add(Me.Redge0)
        Me.GBAxisEdge.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GBAxisEdge.ForeColor = System.Drawing.Color.Black
        Me.GBAxisEdge.Location = New System.Drawing.Point(136, 20)
        Me.GBAxisEdge.Name = "GBAxisEdge"
        Me.GBAxisEdge.Size = New System.Drawing.Size(198, 53)
        Me.GBAxisEdge.TabIndex = 23
        Me.GBAxisEdge.TabStop = False
        Me.GBAxisEdge.Text = "Edge"
        '
        'Redge11
        '
        Me.Redge11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Redge11.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Redge11.ForeColor = System.Drawing.Color.Black
        Me.Redge11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Redge11.Location = New System.Drawing.Point(162, 31)
        Me.Redge11.Name = "Redge11"
        Me.Redge11.Size = New System.Drawing.Size(32, 19)
        Me.Redge11.TabIndex = 11
        Me.Redge11.Text = "--0"
        Me.Redge11.UseVisualStyleBackColor = False
        '
        'Redge9
        '
        Me.Redge9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Redge9.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Redge9.ForeColor = System.Drawing.Color.Black
        Me.Redge9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Redge9.Location = New System.Drawing.Point(130, 31)
        Me.Redge9.Name = "Redge9"
        Me.Redge9.Size = New System.Drawing.Size(32, 19)
        Me.Redge9.TabIndex = 10
        Me.Redge9.Text = "-+0"
        Me.Redge9.UseVisualStyleBackColor = False
        '
        'Redge10
        '
        Me.Redge10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Redge10.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Redge10.ForeColor = System.Drawing.Color.Black
        Me.Redge10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Redge10.Location = New System.Drawing.Point(162, 12)
        Me.Redge10.Name = "Redge10"
        Me.Redge10.Size = New System.Drawing.Size(32, 19)
        Me.Redge10.TabIndex = 9
        Me.Redge10.Text = "+-0"
        Me.Redge10.UseVisualStyleBackColor = False
        '
        'Redge8
        '
        Me.Redge8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Redge8.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Redge8.ForeColor = System.Drawing.Color.Black
        Me.Redge8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Redge8.Location = New System.Drawing.Point(130, 12)
        Me.Redge8.Name = "Redge8"
        Me.Redge8.Size = New System.Drawing.Size(32, 19)
        Me.Redge8.TabIndex = 8
        Me.Redge8.Text = "++0"
        Me.Redge8.UseVisualStyleBackColor = False
        '
        'Redge7
        '
        Me.Redge7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Redge7.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Redge7.ForeColor = System.Drawing.Color.Black
        Me.Redge7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Redge7.Location = New System.Drawing.Point(98, 31)
        Me.Redge7.Name = "Redge7"
        Me.Redge7.Size = New System.Drawing.Size(32, 19)
        Me.Redge7.TabIndex = 7
        Me.Redge7.Text = "-0-"
        Me.Redge7.UseVisualStyleBackColor = False
        '
        'Redge5
        '
        Me.Redge5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Redge5.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Redge5.ForeColor = System.Drawing.Color.Black
        Me.Redge5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Redge5.Location = New System.Drawing.Point(66, 31)
        Me.Redge5.Name = "Redge5"
        Me.Redge5.Size = New System.Drawing.Size(32, 19)
        Me.Redge5.TabIndex = 6
        Me.Redge5.Text = "-0+"
        Me.Redge5.UseVisualStyleBackColor = False
        '
        'Redge3
        '
        Me.Redge3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Redge3.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Redge3.ForeColor = System.Drawing.Color.Black
        Me.Redge3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Redge3.Location = New System.Drawing.Point(34, 31)
        Me.Redge3.Name = "Redge3"
        Me.Redge3.Size = New System.Drawing.Size(32, 19)
        Me.Redge3.TabIndex = 5
        Me.Redge3.Text = "0--"
        Me.Redge3.UseVisualStyleBackColor = False
        '
        'Redge1
        '
        Me.Redge1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Redge1.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Redge1.ForeColor = System.Drawing.Color.Black
        Me.Redge1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Redge1.Location = New System.Drawing.Point(2, 31)
        Me.Redge1.Name = "Redge1"
        Me.Redge1.Size = New System.Drawing.Size(32, 19)
        Me.Redge1.TabIndex = 4
        Me.Redge1.Text = "0-+"
        Me.Redge1.UseVisualStyleBackColor = False
        '
        'Redge6
        '
        Me.Redge6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Redge6.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Redge6.ForeColor = System.Drawing.Color.Black
        Me.Redge6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Redge6.Location = New System.Drawing.Point(98, 12)
        Me.Redge6.Name = "Redge6"
        Me.Redge6.Size = New System.Drawing.Size(32, 19)
        Me.Redge6.TabIndex = 3
        Me.Redge6.Text = "+0-"
        Me.Redge6.UseVisualStyleBackColor = False
        '
        'Redge4
        '
        Me.Redge4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Redge4.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Redge4.ForeColor = System.Drawing.Color.Black
        Me.Redge4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Redge4.Location = New System.Drawing.Point(66, 12)
        Me.Redge4.Name = "Redge4"
        Me.Redge4.Size = New System.Drawing.Size(32, 19)
        Me.Redge4.TabIndex = 2
        Me.Redge4.Text = "+0+"
        Me.Redge4.UseVisualStyleBackColor = False
        '
        'Redge2
        '
        Me.Redge2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Redge2.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Redge2.ForeColor = System.Drawing.Color.Black
        Me.Redge2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Redge2.Location = New System.Drawing.Point(34, 12)
        Me.Redge2.Name = "Redge2"
        Me.Redge2.Size = New System.Drawing.Size(32, 19)
        Me.Redge2.TabIndex = 1
        Me.Redge2.Text = "0+-"
        Me.Redge2.UseVisualStyleBackColor = False
        '
        'Redge0
        '
        Me.Redge0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Redge0.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Redge0.ForeColor = System.Drawing.Color.Black
        Me.Redge0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Redge0.Location = New System.Drawing.Point(2, 12)
        Me.Redge0.Name = "Redge0"
        Me.Redge0.Size = New System.Drawing.Size(32, 19)
        Me.Redge0.TabIndex = 0
        Me.Redge0.Text = "0++"
        Me.Redge0.UseVisualStyleBackColor = False
        '
        'GBOneStep
        '
        Me.GBOneStep.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBOneStep.Controls.Add(Me.Button1)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation03)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation02)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation01)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation00)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror44)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror34)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror41)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror46)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror45)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror43)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror42)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror39)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror38)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror37)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror36)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror35)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror33)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror32)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror31)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror30)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror25)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror29)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror24)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror23)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror22)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror21)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror08)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror07)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror06)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror18)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror17)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror16)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror15)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror14)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror13)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror12)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror11)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror10)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror04)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror03)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror02)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror01)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror05)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror28)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror27)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror26)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror20)
        Me.GBOneStep.Controls.Add(Me.OneStepMirror00)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation74)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation73)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation72)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation71)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation70)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation69)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation68)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation67)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation66)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation65)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation64)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation63)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation62)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation61)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation60)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation59)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation58)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation57)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation56)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation55)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation54)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation53)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation52)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation51)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation50)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation49)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation48)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation47)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation46)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation45)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation44)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation43)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation42)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation41)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation40)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation39)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation78)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation38)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation37)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation36)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation77)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation35)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation34)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation33)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation76)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation32)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation31)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation75)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation30)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation29)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation28)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation27)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation26)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation25)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation24)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation23)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation22)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation21)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation20)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation19)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation18)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation17)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation16)
        Me.GBOneStep.Controls.Add(Me.OneStepInverse3)
        Me.GBOneStep.Controls.Add(Me.OneStepInverse2)
        Me.GBOneStep.Controls.Add(Me.OneStepInverse1)
        Me.GBOneStep.Controls.Add(Me.OneStepInverse0)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation15)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation14)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation13)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation12)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation11)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation10)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation09)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation08)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation07)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation06)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation05)
        Me.GBOneStep.Controls.Add(Me.OneStepSRotation04)
        Me.GBOneStep.Controls.Add(Me.OneStepLattice)
        Me.GBOneStep.Controls.Add(Me.OneStepOneMotif)
        Me.GBOneStep.Location = New System.Drawing.Point(65, 18)
        Me.GBOneStep.Name = "GBOneStep"
        Me.GBOneStep.Size = New System.Drawing.Size(606, 386)
        Me.GBOneStep.TabIndex = 20
        Me.GBOneStep.TabStop = False
        Me.GBOneStep.Text = "Symmetry Op. : OneStep"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(587, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 20)
        Me.Button1.TabIndex = 149
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'OneStepSRotation03
        '
        Me.OneStepSRotation03.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation03.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation03.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation03.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation03.Location = New System.Drawing.Point(368, 22)
        Me.OneStepSRotation03.Name = "OneStepSRotation03"
        Me.OneStepSRotation03.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation03.TabIndex = 148
        Me.OneStepSRotation03.Text = "q03-Rb2"
        Me.OneStepSRotation03.UseVisualStyleBackColor = False
        '
        'OneStepSRotation02
        '
        Me.OneStepSRotation02.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation02.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation02.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation02.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation02.Location = New System.Drawing.Point(368, 2)
        Me.OneStepSRotation02.Name = "OneStepSRotation02"
        Me.OneStepSRotation02.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation02.TabIndex = 147
        Me.OneStepSRotation02.Text = "0q3-Ra2"
        Me.OneStepSRotation02.UseVisualStyleBackColor = False
        '
        'OneStepSRotation01
        '
        Me.OneStepSRotation01.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation01.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation01.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation01.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation01.Location = New System.Drawing.Point(296, 22)
        Me.OneStepSRotation01.Name = "OneStepSRotation01"
        Me.OneStepSRotation01.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation01.TabIndex = 146
        Me.OneStepSRotation01.Text = "q01-Rb2"
        Me.OneStepSRotation01.UseVisualStyleBackColor = False
        '
        'OneStepSRotation00
        '
        Me.OneStepSRotation00.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation00.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation00.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation00.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation00.Location = New System.Drawing.Point(296, 2)
        Me.OneStepSRotation00.Name = "OneStepSRotation00"
        Me.OneStepSRotation00.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation00.TabIndex = 145
        Me.OneStepSRotation00.Text = "0q1-Ra2"
        Me.OneStepSRotation00.UseVisualStyleBackColor = False
        '
        'OneStepMirror44
        '
        Me.OneStepMirror44.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror44.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror44.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror44.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror44.Location = New System.Drawing.Point(382, 360)
        Me.OneStepMirror44.Name = "OneStepMirror44"
        Me.OneStepMirror44.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror44.TabIndex = 144
        Me.OneStepMirror44.Text = "00x-c090"
        Me.OneStepMirror44.UseVisualStyleBackColor = False
        '
        'OneStepMirror34
        '
        Me.OneStepMirror34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror34.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror34.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror34.Location = New System.Drawing.Point(382, 280)
        Me.OneStepMirror34.Name = "OneStepMirror34"
        Me.OneStepMirror34.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror34.TabIndex = 142
        Me.OneStepMirror34.Text = "00x-d135"
        Me.OneStepMirror34.UseVisualStyleBackColor = False
        '
        'OneStepMirror41
        '
        Me.OneStepMirror41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror41.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
End Sub
End Class
