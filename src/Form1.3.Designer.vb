Partial Class Form1
    Inherits System.Windows.Forms.Form

    ' 注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更可能です。  
    ' コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'OneStepSRotation51
        '
        Me.OneStepSRotation51.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation51.TabIndex = 72
        Me.OneStepSRotation51.Text = "000-Rc43"
        Me.OneStepSRotation51.UseVisualStyleBackColor = False
        '
        'OneStepSRotation50
        '
        Me.OneStepSRotation50.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation50.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation50.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation50.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation50.Location = New System.Drawing.Point(526, 90)
        Me.OneStepSRotation50.Name = "OneStepSRotation50"
        Me.OneStepSRotation50.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation50.TabIndex = 71
        Me.OneStepSRotation50.Text = "qq0-Rc42"
        Me.OneStepSRotation50.UseVisualStyleBackColor = False
        '
        'OneStepSRotation49
        '
        Me.OneStepSRotation49.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation49.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation49.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation49.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation49.Location = New System.Drawing.Point(454, 90)
        Me.OneStepSRotation49.Name = "OneStepSRotation49"
        Me.OneStepSRotation49.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation49.TabIndex = 70
        Me.OneStepSRotation49.Text = "0h0-Rc42"
        Me.OneStepSRotation49.UseVisualStyleBackColor = False
        '
        'OneStepSRotation48
        '
        Me.OneStepSRotation48.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation48.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation48.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation48.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation48.Location = New System.Drawing.Point(382, 90)
        Me.OneStepSRotation48.Name = "OneStepSRotation48"
        Me.OneStepSRotation48.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation48.TabIndex = 69
        Me.OneStepSRotation48.Text = "0q0-Rc42"
        Me.OneStepSRotation48.UseVisualStyleBackColor = False
        '
        'OneStepSRotation47
        '
        Me.OneStepSRotation47.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation47.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation47.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation47.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation47.Location = New System.Drawing.Point(310, 90)
        Me.OneStepSRotation47.Name = "OneStepSRotation47"
        Me.OneStepSRotation47.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation47.TabIndex = 68
        Me.OneStepSRotation47.Text = "000-Rc42"
        Me.OneStepSRotation47.UseVisualStyleBackColor = False
        '
        'OneStepSRotation46
        '
        Me.OneStepSRotation46.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation46.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation46.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation46.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation46.Location = New System.Drawing.Point(526, 70)
        Me.OneStepSRotation46.Name = "OneStepSRotation46"
        Me.OneStepSRotation46.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation46.TabIndex = 67
        Me.OneStepSRotation46.Text = "qq0-Rc41"
        Me.OneStepSRotation46.UseVisualStyleBackColor = False
        '
        'OneStepSRotation45
        '
        Me.OneStepSRotation45.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation45.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation45.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation45.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation45.Location = New System.Drawing.Point(454, 70)
        Me.OneStepSRotation45.Name = "OneStepSRotation45"
        Me.OneStepSRotation45.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation45.TabIndex = 66
        Me.OneStepSRotation45.Text = "0h0-Rc41"
        Me.OneStepSRotation45.UseVisualStyleBackColor = False
        '
        'OneStepSRotation44
        '
        Me.OneStepSRotation44.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation44.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation44.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation44.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation44.Location = New System.Drawing.Point(382, 70)
        Me.OneStepSRotation44.Name = "OneStepSRotation44"
        Me.OneStepSRotation44.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation44.TabIndex = 65
        Me.OneStepSRotation44.Text = "0q0-Rc41"
        Me.OneStepSRotation44.UseVisualStyleBackColor = False
        '
        'OneStepSRotation43
        '
        Me.OneStepSRotation43.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation43.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation43.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation43.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation43.Location = New System.Drawing.Point(310, 70)
        Me.OneStepSRotation43.Name = "OneStepSRotation43"
        Me.OneStepSRotation43.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation43.TabIndex = 64
        Me.OneStepSRotation43.Text = "000-Rc41"
        Me.OneStepSRotation43.UseVisualStyleBackColor = False
        '
        'OneStepSRotation42
        '
        Me.OneStepSRotation42.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation42.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation42.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation42.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation42.Location = New System.Drawing.Point(526, 50)
        Me.OneStepSRotation42.Name = "OneStepSRotation42"
        Me.OneStepSRotation42.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation42.TabIndex = 63
        Me.OneStepSRotation42.Text = "qq0-Rc4"
        Me.OneStepSRotation42.UseVisualStyleBackColor = False
        '
        'OneStepSRotation41
        '
        Me.OneStepSRotation41.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation41.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation41.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation41.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation41.Location = New System.Drawing.Point(454, 50)
        Me.OneStepSRotation41.Name = "OneStepSRotation41"
        Me.OneStepSRotation41.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation41.TabIndex = 62
        Me.OneStepSRotation41.Text = "0h0-Rc4"
        Me.OneStepSRotation41.UseVisualStyleBackColor = False
        '
        'OneStepSRotation40
        '
        Me.OneStepSRotation40.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation40.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation40.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation40.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation40.Location = New System.Drawing.Point(382, 50)
        Me.OneStepSRotation40.Name = "OneStepSRotation40"
        Me.OneStepSRotation40.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation40.TabIndex = 61
        Me.OneStepSRotation40.Text = "0q0-Rc4"
        Me.OneStepSRotation40.UseVisualStyleBackColor = False
        '
        'OneStepSRotation39
        '
        Me.OneStepSRotation39.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation39.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation39.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation39.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation39.Location = New System.Drawing.Point(310, 50)
        Me.OneStepSRotation39.Name = "OneStepSRotation39"
        Me.OneStepSRotation39.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation39.TabIndex = 60
        Me.OneStepSRotation39.Text = "000-Rc4"
        Me.OneStepSRotation39.UseVisualStyleBackColor = False
        '
        'OneStepSRotation78
        '
        Me.OneStepSRotation78.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OneStepSRotation78.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation78.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation78.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation78.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation78.Location = New System.Drawing.Point(218, 230)
        Me.OneStepSRotation78.Name = "OneStepSRotation78"
        Me.OneStepSRotation78.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation78.TabIndex = 59
        Me.OneStepSRotation78.Text = "000-I--+"
        Me.OneStepSRotation78.UseVisualStyleBackColor = False
        '
        'OneStepSRotation38
        '
        Me.OneStepSRotation38.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation38.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation38.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation38.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation38.Location = New System.Drawing.Point(146, 230)
        Me.OneStepSRotation38.Name = "OneStepSRotation38"
        Me.OneStepSRotation38.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation38.TabIndex = 58
        Me.OneStepSRotation38.Text = "000-Rc65"
        Me.OneStepSRotation38.UseVisualStyleBackColor = False
        '
        'OneStepSRotation37
        '
        Me.OneStepSRotation37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation37.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation37.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation37.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation37.Location = New System.Drawing.Point(74, 230)
        Me.OneStepSRotation37.Name = "OneStepSRotation37"
        Me.OneStepSRotation37.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation37.TabIndex = 57
        Me.OneStepSRotation37.Text = "000-Rc64"
        Me.OneStepSRotation37.UseVisualStyleBackColor = False
        '
        'OneStepSRotation36
        '
        Me.OneStepSRotation36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation36.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation36.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation36.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation36.Location = New System.Drawing.Point(2, 230)
        Me.OneStepSRotation36.Name = "OneStepSRotation36"
        Me.OneStepSRotation36.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation36.TabIndex = 56
        Me.OneStepSRotation36.Text = "000-Rc63"
        Me.OneStepSRotation36.UseVisualStyleBackColor = False
        '
        'OneStepSRotation77
        '
        Me.OneStepSRotation77.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OneStepSRotation77.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation77.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation77.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation77.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation77.Location = New System.Drawing.Point(218, 210)
        Me.OneStepSRotation77.Name = "OneStepSRotation77"
        Me.OneStepSRotation77.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation77.TabIndex = 55
        Me.OneStepSRotation77.Text = "000-I+-+"
        Me.OneStepSRotation77.UseVisualStyleBackColor = False
        '
        'OneStepSRotation35
        '
        Me.OneStepSRotation35.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation35.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation35.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation35.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation35.Location = New System.Drawing.Point(146, 210)
        Me.OneStepSRotation35.Name = "OneStepSRotation35"
        Me.OneStepSRotation35.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation35.TabIndex = 54
        Me.OneStepSRotation35.Text = "000-Rc62"
        Me.OneStepSRotation35.UseVisualStyleBackColor = False
        '
        'OneStepSRotation34
        '
        Me.OneStepSRotation34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation34.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation34.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation34.Location = New System.Drawing.Point(74, 210)
        Me.OneStepSRotation34.Name = "OneStepSRotation34"
        Me.OneStepSRotation34.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation34.TabIndex = 53
        Me.OneStepSRotation34.Text = "000-Rc61"
        Me.OneStepSRotation34.UseVisualStyleBackColor = False
        '
        'OneStepSRotation33
        '
        Me.OneStepSRotation33.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation33.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation33.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation33.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation33.Location = New System.Drawing.Point(2, 210)
        Me.OneStepSRotation33.Name = "OneStepSRotation33"
        Me.OneStepSRotation33.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation33.TabIndex = 52
        Me.OneStepSRotation33.Text = "000-Rc6"
        Me.OneStepSRotation33.UseVisualStyleBackColor = False
        '
        'OneStepSRotation76
        '
        Me.OneStepSRotation76.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OneStepSRotation76.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation76.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation76.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation76.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation76.Location = New System.Drawing.Point(218, 190)
        Me.OneStepSRotation76.Name = "OneStepSRotation76"
        Me.OneStepSRotation76.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation76.TabIndex = 51
        Me.OneStepSRotation76.Text = "000-I-++"
        Me.OneStepSRotation76.UseVisualStyleBackColor = False
        '
        'OneStepSRotation32
        '
        Me.OneStepSRotation32.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation32.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation32.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation32.Location = New System.Drawing.Point(146, 190)
        Me.OneStepSRotation32.Name = "OneStepSRotation32"
        Me.OneStepSRotation32.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation32.TabIndex = 50
        Me.OneStepSRotation32.Text = "oo0-Rc32"
        Me.OneStepSRotation32.UseVisualStyleBackColor = False
        '
        'OneStepSRotation31
        '
        Me.OneStepSRotation31.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation31.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation31.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation31.Location = New System.Drawing.Point(74, 190)
        Me.OneStepSRotation31.Name = "OneStepSRotation31"
        Me.OneStepSRotation31.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation31.TabIndex = 49
        Me.OneStepSRotation31.Text = "oo0-Rc31"
        Me.OneStepSRotation31.UseVisualStyleBackColor = False
        '
        'OneStepSRotation75
        '
        Me.OneStepSRotation75.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OneStepSRotation75.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation75.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation75.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation75.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation75.Location = New System.Drawing.Point(218, 170)
        Me.OneStepSRotation75.Name = "OneStepSRotation75"
        Me.OneStepSRotation75.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation75.TabIndex = 47
        Me.OneStepSRotation75.Text = "000-I+++"
        Me.OneStepSRotation75.UseVisualStyleBackColor = False
        '
        'OneStepSRotation30
        '
        Me.OneStepSRotation30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation30.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation30.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation30.Location = New System.Drawing.Point(146, 170)
        Me.OneStepSRotation30.Name = "OneStepSRotation30"
        Me.OneStepSRotation30.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation30.TabIndex = 46
        Me.OneStepSRotation30.Text = "000-Rc32"
        Me.OneStepSRotation30.UseVisualStyleBackColor = False
        '
        'OneStepSRotation29
        '
        Me.OneStepSRotation29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation29.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation29.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation29.Location = New System.Drawing.Point(74, 170)
        Me.OneStepSRotation29.Name = "OneStepSRotation29"
        Me.OneStepSRotation29.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation29.TabIndex = 45
        Me.OneStepSRotation29.Text = "000-Rc31"
        Me.OneStepSRotation29.UseVisualStyleBackColor = False
        '
        'OneStepSRotation28
        '
        Me.OneStepSRotation28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation28.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation28.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation28.Location = New System.Drawing.Point(2, 170)
        Me.OneStepSRotation28.Name = "OneStepSRotation28"
        Me.OneStepSRotation28.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation28.TabIndex = 44
        Me.OneStepSRotation28.Text = "000-Rc3"
        Me.OneStepSRotation28.UseVisualStyleBackColor = False
        '
        'OneStepSRotation27
        '
        Me.OneStepSRotation27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation27.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation27.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation27.Location = New System.Drawing.Point(218, 150)
        Me.OneStepSRotation27.Name = "OneStepSRotation27"
        Me.OneStepSRotation27.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation27.TabIndex = 43
        Me.OneStepSRotation27.Text = "0qq-Rc21"
        Me.OneStepSRotation27.UseVisualStyleBackColor = False
        '
        'OneStepSRotation26
        '
        Me.OneStepSRotation26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation26.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation26.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation26.Location = New System.Drawing.Point(146, 150)
        Me.OneStepSRotation26.Name = "OneStepSRotation26"
        Me.OneStepSRotation26.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation26.TabIndex = 42
        Me.OneStepSRotation26.Text = "00q-Rc21"
        Me.OneStepSRotation26.UseVisualStyleBackColor = False
        '
        'OneStepSRotation25
        '
        Me.OneStepSRotation25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation25.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation25.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation25.Location = New System.Drawing.Point(74, 150)
        Me.OneStepSRotation25.Name = "OneStepSRotation25"
        Me.OneStepSRotation25.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation25.TabIndex = 41
        Me.OneStepSRotation25.Text = "0q0-Rc21"
        Me.OneStepSRotation25.UseVisualStyleBackColor = False
        '
        'OneStepSRotation24
        '
        Me.OneStepSRotation24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation24.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation24.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation24.Location = New System.Drawing.Point(2, 150)
        Me.OneStepSRotation24.Name = "OneStepSRotation24"
        Me.OneStepSRotation24.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation24.TabIndex = 40
        Me.OneStepSRotation24.Text = "000-Rc21"
        Me.OneStepSRotation24.UseVisualStyleBackColor = False
        '
        'OneStepSRotation23
        '
        Me.OneStepSRotation23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation23.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation23.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation23.Location = New System.Drawing.Point(218, 130)
        Me.OneStepSRotation23.Name = "OneStepSRotation23"
        Me.OneStepSRotation23.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation23.TabIndex = 39
        Me.OneStepSRotation23.Text = "q0q-Rb21"
        Me.OneStepSRotation23.UseVisualStyleBackColor = False
        '
        'OneStepSRotation22
        '
        Me.OneStepSRotation22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation22.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation22.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation22.Location = New System.Drawing.Point(146, 130)
        Me.OneStepSRotation22.Name = "OneStepSRotation22"
        Me.OneStepSRotation22.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation22.TabIndex = 38
        Me.OneStepSRotation22.Text = "00q-Rb21"
        Me.OneStepSRotation22.UseVisualStyleBackColor = False
        '
        'OneStepSRotation21
        '
        Me.OneStepSRotation21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation21.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation21.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation21.Location = New System.Drawing.Point(74, 130)
        Me.OneStepSRotation21.Name = "OneStepSRotation21"
        Me.OneStepSRotation21.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation21.TabIndex = 37
        Me.OneStepSRotation21.Text = "q00-Rb21"
        Me.OneStepSRotation21.UseVisualStyleBackColor = False
        '
        'OneStepSRotation20
        '
        Me.OneStepSRotation20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation20.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation20.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation20.Location = New System.Drawing.Point(2, 130)
        Me.OneStepSRotation20.Name = "OneStepSRotation20"
        Me.OneStepSRotation20.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation20.TabIndex = 36
        Me.OneStepSRotation20.Text = "000-Rb21"
        Me.OneStepSRotation20.UseVisualStyleBackColor = False
        '
        'OneStepSRotation19
        '
        Me.OneStepSRotation19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation19.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation19.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation19.Location = New System.Drawing.Point(218, 110)
        Me.OneStepSRotation19.Name = "OneStepSRotation19"
        Me.OneStepSRotation19.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation19.TabIndex = 35
        Me.OneStepSRotation19.Text = "0qq-Ra21"
        Me.OneStepSRotation19.UseVisualStyleBackColor = False
        '
        'OneStepSRotation18
        '
        Me.OneStepSRotation18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation18.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation18.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation18.Location = New System.Drawing.Point(146, 110)
        Me.OneStepSRotation18.Name = "OneStepSRotation18"
        Me.OneStepSRotation18.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation18.TabIndex = 34
        Me.OneStepSRotation18.Text = "00q-Ra21"
        Me.OneStepSRotation18.UseVisualStyleBackColor = False
        '
        'OneStepSRotation17
        '
        Me.OneStepSRotation17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation17.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation17.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation17.Location = New System.Drawing.Point(74, 110)
        Me.OneStepSRotation17.Name = "OneStepSRotation17"
        Me.OneStepSRotation17.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation17.TabIndex = 33
        Me.OneStepSRotation17.Text = "0q0-Ra21"
        Me.OneStepSRotation17.UseVisualStyleBackColor = False
        '
        'OneStepSRotation16
        '
        Me.OneStepSRotation16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation16.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation16.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation16.Location = New System.Drawing.Point(2, 110)
        Me.OneStepSRotation16.Name = "OneStepSRotation16"
        Me.OneStepSRotation16.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation16.TabIndex = 32
        Me.OneStepSRotation16.Text = "000-Ra21"
        Me.OneStepSRotation16.UseVisualStyleBackColor = False
        '
        'OneStepInverse3
        '
        Me.OneStepInverse3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepInverse3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepInverse3.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepInverse3.ForeColor = System.Drawing.Color.Black
        Me.OneStepInverse3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepInverse3.Location = New System.Drawing.Point(218, 22)
        Me.OneStepInverse3.Name = "OneStepInverse3"
        Me.OneStepInverse3.Size = New System.Drawing.Size(72, 20)
        Me.OneStepInverse3.TabIndex = 31
        Me.OneStepInverse3.Text = "000-6*"
        Me.OneStepInverse3.UseVisualStyleBackColor = False
        '
        'OneStepInverse2
        '
        Me.OneStepInverse2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepInverse2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepInverse2.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepInverse2.ForeColor = System.Drawing.Color.Black
        Me.OneStepInverse2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepInverse2.Location = New System.Drawing.Point(218, 2)
        Me.OneStepInverse2.Name = "OneStepInverse2"
        Me.OneStepInverse2.Size = New System.Drawing.Size(72, 20)
        Me.OneStepInverse2.TabIndex = 30
        Me.OneStepInverse2.Text = "000-3*"
        Me.OneStepInverse2.UseVisualStyleBackColor = False
        '
        'OneStepInverse1
        '
        Me.OneStepInverse1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepInverse1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepInverse1.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepInverse1.ForeColor = System.Drawing.Color.Black
        Me.OneStepInverse1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepInverse1.Location = New System.Drawing.Point(146, 22)
        Me.OneStepInverse1.Name = "OneStepInverse1"
        Me.OneStepInverse1.Size = New System.Drawing.Size(72, 20)
        Me.OneStepInverse1.TabIndex = 29
        Me.OneStepInverse1.Text = "000-4*"
        Me.OneStepInverse1.UseVisualStyleBackColor = False
        '
        'OneStepInverse0
        '
        Me.OneStepInverse0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepInverse0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepInverse0.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepInverse0.ForeColor = System.Drawing.Color.Black
        Me.OneStepInverse0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepInverse0.Location = New System.Drawing.Point(146, 2)
        Me.OneStepInverse0.Name = "OneStepInverse0"
        Me.OneStepInverse0.Size = New System.Drawing.Size(72, 20)
        Me.OneStepInverse0.TabIndex = 28
        Me.OneStepInverse0.Text = "000-1*"
        Me.OneStepInverse0.UseVisualStyleBackColor = False
        '
        'OneStepSRotation15
        '
        Me.OneStepSRotation15.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation15.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation15.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation15.Location = New System.Drawing.Point(218, 90)
        Me.OneStepSRotation15.Name = "OneStepSRotation15"
        Me.OneStepSRotation15.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation15.TabIndex = 27
        Me.OneStepSRotation15.Text = "qq0-Rc2"
        Me.OneStepSRotation15.UseVisualStyleBackColor = False
        '
        'OneStepSRotation14
        '
        Me.OneStepSRotation14.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation14.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation14.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation14.Location = New System.Drawing.Point(146, 90)
        Me.OneStepSRotation14.Name = "OneStepSRotation14"
        Me.OneStepSRotation14.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation14.TabIndex = 26
        Me.OneStepSRotation14.Text = "0q0-Rc2"
        Me.OneStepSRotation14.UseVisualStyleBackColor = False
        '
        'OneStepSRotation13
        '
        Me.OneStepSRotation13.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation13.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation13.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation13.Location = New System.Drawing.Point(74, 90)
        Me.OneStepSRotation13.Name = "OneStepSRotation13"
        Me.OneStepSRotation13.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation13.TabIndex = 25
        Me.OneStepSRotation13.Text = "q00-Rc2"
        Me.OneStepSRotation13.UseVisualStyleBackColor = False
        '
        'OneStepSRotation12
        '
        Me.OneStepSRotation12.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation12.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation12.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation12.Location = New System.Drawing.Point(2, 90)
        Me.OneStepSRotation12.Name = "OneStepSRotation12"
        Me.OneStepSRotation12.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation12.TabIndex = 24
        Me.OneStepSRotation12.Text = "000-Rc2"
        Me.OneStepSRotation12.UseVisualStyleBackColor = False
        '
        'OneStepSRotation11
        '
        Me.OneStepSRotation11.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation11.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation11.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation11.Location = New System.Drawing.Point(218, 70)
        Me.OneStepSRotation11.Name = "OneStepSRotation11"
        Me.OneStepSRotation11.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation11.TabIndex = 23
        Me.OneStepSRotation11.Text = "q0q-Rb2"
        Me.OneStepSRotation11.UseVisualStyleBackColor = False
        '
        'OneStepSRotation10
        '
        Me.OneStepSRotation10.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation10.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation10.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation10.Location = New System.Drawing.Point(146, 70)
        Me.OneStepSRotation10.Name = "OneStepSRotation10"
        Me.OneStepSRotation10.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation10.TabIndex = 22
        Me.OneStepSRotation10.Text = "00q-Rb2"
        Me.OneStepSRotation10.UseVisualStyleBackColor = False
        '
        'OneStepSRotation09
        '
        Me.OneStepSRotation09.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation09.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation09.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation09.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation09.Location = New System.Drawing.Point(74, 70)
        Me.OneStepSRotation09.Name = "OneStepSRotation09"
        Me.OneStepSRotation09.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation09.TabIndex = 21
        Me.OneStepSRotation09.Text = "q00-Rb2"
        Me.OneStepSRotation09.UseVisualStyleBackColor = False
        '
        'OneStepSRotation08
        '
        Me.OneStepSRotation08.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation08.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation08.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation08.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation08.Location = New System.Drawing.Point(2, 70)
        Me.OneStepSRotation08.Name = "OneStepSRotation08"
        Me.OneStepSRotation08.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation08.TabIndex = 20
        Me.OneStepSRotation08.Text = "000-Rb2"
        Me.OneStepSRotation08.UseVisualStyleBackColor = False
        '
        'OneStepSRotation07
        '
        Me.OneStepSRotation07.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation07.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation07.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation07.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation07.Location = New System.Drawing.Point(218, 50)
        Me.OneStepSRotation07.Name = "OneStepSRotation07"
        Me.OneStepSRotation07.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation07.TabIndex = 19
        Me.OneStepSRotation07.Text = "0qq-Ra2"
        Me.OneStepSRotation07.UseVisualStyleBackColor = False
        '
        'OneStepSRotation06
        '
        Me.OneStepSRotation06.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation06.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation06.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation06.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation06.Location = New System.Drawing.Point(146, 50)
        Me.OneStepSRotation06.Name = "OneStepSRotation06"
        Me.OneStepSRotation06.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation06.TabIndex = 18
        Me.OneStepSRotation06.Text = "00q-Ra2"
        Me.OneStepSRotation06.UseVisualStyleBackColor = False
        '
        'OneStepSRotation05
        '
        Me.OneStepSRotation05.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation05.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation05.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation05.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation05.Location = New System.Drawing.Point(74, 50)
        Me.OneStepSRotation05.Name = "OneStepSRotation05"
        Me.OneStepSRotation05.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation05.TabIndex = 17
        Me.OneStepSRotation05.Text = "0q0-Ra2"
        Me.OneStepSRotation05.UseVisualStyleBackColor = False
        '
        'OneStepSRotation04
        '
        Me.OneStepSRotation04.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.OneStepSRotation04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation04.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation04.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation04.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation04.Location = New System.Drawing.Point(2, 50)
        Me.OneStepSRotation04.Name = "OneStepSRotation04"
        Me.OneStepSRotation04.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation04.TabIndex = 16
        Me.OneStepSRotation04.Text = "000-Ra2"
        Me.OneStepSRotation04.UseVisualStyleBackColor = False
        '
        'OneStepLattice
        '
        Me.OneStepLattice.BackColor = System.Drawing.Color.Red
        Me.OneStepLattice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepLattice.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepLattice.ForeColor = System.Drawing.Color.Black
        Me.OneStepLattice.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepLattice.Location = New System.Drawing.Point(74, 21)
        Me.OneStepLattice.Name = "OneStepLattice"
        Me.OneStepLattice.Size = New System.Drawing.Size(72, 20)
        Me.OneStepLattice.TabIndex = 15
        Me.OneStepLattice.Text = "AllMotif"
        Me.OneStepLattice.UseVisualStyleBackColor = False
        '
        'OneStepOneMotif
        '
        Me.OneStepOneMotif.BackColor = System.Drawing.Color.Red
        Me.OneStepOneMotif.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepOneMotif.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepOneMotif.ForeColor = System.Drawing.Color.Black
        Me.OneStepOneMotif.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepOneMotif.Location = New System.Drawing.Point(2, 21)
        Me.OneStepOneMotif.Name = "OneStepOneMotif"
        Me.OneStepOneMotif.Size = New System.Drawing.Size(72, 20)
        Me.OneStepOneMotif.TabIndex = 14
        Me.OneStepOneMotif.Text = "OneMotif"
        Me.OneStepOneMotif.UseVisualStyleBackColor = False
        '
        'GBGeneralPosition
        '
        Me.GBGeneralPosition.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBGeneralPosition.Controls.Add(Me.LBGeneralPoition)
        Me.GBGeneralPosition.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBGeneralPosition.Location = New System.Drawing.Point(95, 706)
        Me.GBGeneralPosition.Name = "GBGeneralPosition"
        Me.GBGeneralPosition.Size = New System.Drawing.Size(314, 69)
        Me.GBGeneralPosition.TabIndex = 60
        Me.GBGeneralPosition.TabStop = False
        Me.GBGeneralPosition.Text = "Gerneral Position"
        '
        'LBGeneralPoition
        '
        Me.LBGeneralPoition.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBGeneralPoition.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LBGeneralPoition.ForeColor = System.Drawing.Color.Black
        Me.LBGeneralPoition.FormattingEnabled = True
        Me.LBGeneralPoition.ItemHeight = 12
        Me.LBGeneralPoition.Location = New System.Drawing.Point(6, 13)
        Me.LBGeneralPoition.Name = "LBGeneralPoition"
        Me.LBGeneralPoition.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LBGeneralPoition.Size = New System.Drawing.Size(299, 52)
        Me.LBGeneralPoition.TabIndex = 59
        '
        'GB晶體結構
        '
        Me.GB晶體結構.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GB晶體結構.Controls.Add(Me.ListCrystal)
        Me.GB晶體結構.Controls.Add(Me.晶體結構cmd)
        Me.GB晶體結構.Controls.Add(Me.晶體結構數字)
        Me.GB晶體結構.Controls.Add(Me.晶體結構text)
        Me.GB晶體結構.Controls.Add(Me.晶體結構)
        Me.GB晶體結構.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GB晶體結構.Location = New System.Drawing.Point(409, 628)
        Me.GB晶體結構.Name = "GB晶體結構"
        Me.GB晶體結構.Size = New System.Drawing.Size(154, 152)
        Me.GB晶體結構.TabIndex = 61
        Me.GB晶體結構.TabStop = False
        Me.GB晶體結構.Text = "C-Structure"
        '
        'ListCrystal
        '
        Me.ListCrystal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListCrystal.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ListCrystal.ForeColor = System.Drawing.Color.Black
        Me.ListCrystal.FormattingEnabled = True
        Me.ListCrystal.ItemHeight = 12
        Me.ListCrystal.Items.AddRange(New Object() {"MotifSelect"})
        Me.ListCrystal.Location = New System.Drawing.Point(6, 107)
        Me.ListCrystal.Name = "ListCrystal"
        Me.ListCrystal.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListCrystal.Size = New System.Drawing.Size(139, 40)
        Me.ListCrystal.TabIndex = 63
        '
        '晶體結構cmd
        '
        Me.晶體結構cmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.晶體結構cmd.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.晶體結構cmd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.晶體結構cmd.Location = New System.Drawing.Point(72, 82)
        Me.晶體結構cmd.Name = "晶體結構cmd"
        Me.晶體結構cmd.Size = New System.Drawing.Size(73, 19)
        Me.晶體結構cmd.TabIndex = 62
        Me.晶體結構cmd.Text = "Enter"
        Me.晶體結構cmd.UseVisualStyleBackColor = False
        '
        '晶體結構數字
        '
        Me.晶體結構數字.AutoSize = True
        Me.晶體結構數字.Location = New System.Drawing.Point(6, 85)
        Me.晶體結構數字.Name = "晶體結構數字"
        Me.晶體結構數字.Size = New System.Drawing.Size(56, 16)
        Me.晶體結構數字.TabIndex = 61
        Me.晶體結構數字.Text = "PlotNo"
        Me.晶體結構數字.UseVisualStyleBackColor = True
        '
        '晶體結構text
        '
        Me.晶體結構text.Location = New System.Drawing.Point(6, 56)
        Me.晶體結構text.Name = "晶體結構text"
        Me.晶體結構text.Size = New System.Drawing.Size(139, 22)
        Me.晶體結構text.TabIndex = 60
        '
        '晶體結構
        '
        Me.晶體結構.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.晶體結構.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.晶體結構.ForeColor = System.Drawing.Color.Black
        Me.晶體結構.FormattingEnabled = True
        Me.晶體結構.ItemHeight = 12
        Me.晶體結構.Location = New System.Drawing.Point(6, 13)
        Me.晶體結構.Name = "晶體結構"
        Me.晶體結構.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.晶體結構.Size = New System.Drawing.Size(139, 40)
        Me.晶體結構.TabIndex = 59
        '
        'GBMotifType
        '
        Me.GBMotifType.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBMotifType.Controls.Add(Me.MotifSelect)
        Me.GBMotifType.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.GBMotifType.Location = New System.Drawing.Point(419, 568)
        Me.GBMotifType.Name = "GBMotifType"
        Me.GBMotifType.Size = New System.Drawing.Size(154, 60)
        Me.GBMotifType.TabIndex = 62
        Me.GBMotifType.TabStop = False
        Me.GBMotifType.Text = "Motif-Type"
        '
        'MotifSelect
        '
        Me.MotifSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MotifSelect.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.MotifSelect.ForeColor = System.Drawing.Color.Black
    End Sub

End Class
