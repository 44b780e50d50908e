Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Me.OneStepMirror41.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror41.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror41.Location = New System.Drawing.Point(382, 340)
        Me.OneStepMirror41.Name = "OneStepMirror41"
        Me.OneStepMirror41.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror41.TabIndex = 141
        Me.OneStepMirror41.Text = "00x-m090"
        Me.OneStepMirror41.UseVisualStyleBackColor = False
        '
        'OneStepMirror46
        '
        Me.OneStepMirror46.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror46.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror46.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror46.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror46.Location = New System.Drawing.Point(526, 360)
        Me.OneStepMirror46.Name = "OneStepMirror46"
        Me.OneStepMirror46.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror46.TabIndex = 140
        Me.OneStepMirror46.Text = "00x-c150"
        Me.OneStepMirror46.UseVisualStyleBackColor = False
        '
        'OneStepMirror45
        '
        Me.OneStepMirror45.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror45.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror45.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror45.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror45.Location = New System.Drawing.Point(454, 360)
        Me.OneStepMirror45.Name = "OneStepMirror45"
        Me.OneStepMirror45.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror45.TabIndex = 139
        Me.OneStepMirror45.Text = "00x-c120"
        Me.OneStepMirror45.UseVisualStyleBackColor = False
        '
        'OneStepMirror43
        '
        Me.OneStepMirror43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror43.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror43.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror43.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror43.Location = New System.Drawing.Point(526, 340)
        Me.OneStepMirror43.Name = "OneStepMirror43"
        Me.OneStepMirror43.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror43.TabIndex = 138
        Me.OneStepMirror43.Text = "00x-m150"
        Me.OneStepMirror43.UseVisualStyleBackColor = False
        '
        'OneStepMirror42
        '
        Me.OneStepMirror42.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror42.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror42.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror42.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror42.Location = New System.Drawing.Point(454, 340)
        Me.OneStepMirror42.Name = "OneStepMirror42"
        Me.OneStepMirror42.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror42.TabIndex = 137
        Me.OneStepMirror42.Text = "00x-m120"
        Me.OneStepMirror42.UseVisualStyleBackColor = False
        '
        'OneStepMirror39
        '
        Me.OneStepMirror39.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror39.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror39.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror39.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror39.Location = New System.Drawing.Point(454, 320)
        Me.OneStepMirror39.Name = "OneStepMirror39"
        Me.OneStepMirror39.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror39.TabIndex = 135
        Me.OneStepMirror39.Text = "qqx-d045"
        Me.OneStepMirror39.UseVisualStyleBackColor = False
        '
        'OneStepMirror38
        '
        Me.OneStepMirror38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror38.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror38.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror38.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror38.Location = New System.Drawing.Point(526, 300)
        Me.OneStepMirror38.Name = "OneStepMirror38"
        Me.OneStepMirror38.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror38.TabIndex = 134
        Me.OneStepMirror38.Text = "hhx-c045"
        Me.OneStepMirror38.UseVisualStyleBackColor = False
        '
        'OneStepMirror37
        '
        Me.OneStepMirror37.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror37.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror37.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror37.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror37.Location = New System.Drawing.Point(454, 300)
        Me.OneStepMirror37.Name = "OneStepMirror37"
        Me.OneStepMirror37.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror37.TabIndex = 133
        Me.OneStepMirror37.Text = "hhx-m045"
        Me.OneStepMirror37.UseVisualStyleBackColor = False
        '
        'OneStepMirror36
        '
        Me.OneStepMirror36.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror36.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror36.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror36.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror36.Location = New System.Drawing.Point(526, 280)
        Me.OneStepMirror36.Name = "OneStepMirror36"
        Me.OneStepMirror36.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror36.TabIndex = 132
        Me.OneStepMirror36.Text = "qqx-c045"
        Me.OneStepMirror36.UseVisualStyleBackColor = False
        '
        'OneStepMirror35
        '
        Me.OneStepMirror35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror35.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror35.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror35.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror35.Location = New System.Drawing.Point(454, 280)
        Me.OneStepMirror35.Name = "OneStepMirror35"
        Me.OneStepMirror35.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror35.TabIndex = 131
        Me.OneStepMirror35.Text = "qqx-m045"
        Me.OneStepMirror35.UseVisualStyleBackColor = False
        '
        'OneStepMirror33
        '
        Me.OneStepMirror33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror33.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror33.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror33.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror33.Location = New System.Drawing.Point(526, 260)
        Me.OneStepMirror33.Name = "OneStepMirror33"
        Me.OneStepMirror33.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror33.TabIndex = 130
        Me.OneStepMirror33.Text = "00x-c135"
        Me.OneStepMirror33.UseVisualStyleBackColor = False
        '
        'OneStepMirror32
        '
        Me.OneStepMirror32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror32.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror32.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror32.Location = New System.Drawing.Point(454, 260)
        Me.OneStepMirror32.Name = "OneStepMirror32"
        Me.OneStepMirror32.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror32.TabIndex = 129
        Me.OneStepMirror32.Text = "00x-m135"
        Me.OneStepMirror32.UseVisualStyleBackColor = False
        '
        'OneStepMirror31
        '
        Me.OneStepMirror31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror31.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror31.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror31.Location = New System.Drawing.Point(526, 240)
        Me.OneStepMirror31.Name = "OneStepMirror31"
        Me.OneStepMirror31.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror31.TabIndex = 128
        Me.OneStepMirror31.Text = "00x-c045"
        Me.OneStepMirror31.UseVisualStyleBackColor = False
        '
        'OneStepMirror30
        '
        Me.OneStepMirror30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepMirror30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror30.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror30.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror30.Location = New System.Drawing.Point(454, 240)
        Me.OneStepMirror30.Name = "OneStepMirror30"
        Me.OneStepMirror30.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror30.TabIndex = 127
        Me.OneStepMirror30.Text = "00x-m045"
        Me.OneStepMirror30.UseVisualStyleBackColor = False
        '
        'OneStepMirror25
        '
        Me.OneStepMirror25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror25.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror25.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror25.Location = New System.Drawing.Point(2, 360)
        Me.OneStepMirror25.Name = "OneStepMirror25"
        Me.OneStepMirror25.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror25.TabIndex = 126
        Me.OneStepMirror25.Text = "xxq-m"
        Me.OneStepMirror25.UseVisualStyleBackColor = False
        '
        'OneStepMirror29
        '
        Me.OneStepMirror29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror29.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror29.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror29.Location = New System.Drawing.Point(290, 360)
        Me.OneStepMirror29.Name = "OneStepMirror29"
        Me.OneStepMirror29.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror29.TabIndex = 125
        Me.OneStepMirror29.Text = "xx3-a"
        Me.OneStepMirror29.UseVisualStyleBackColor = False
        '
        'OneStepMirror24
        '
        Me.OneStepMirror24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror24.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror24.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror24.Location = New System.Drawing.Point(290, 340)
        Me.OneStepMirror24.Name = "OneStepMirror24"
        Me.OneStepMirror24.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror24.TabIndex = 124
        Me.OneStepMirror24.Text = "xx1-d"
        Me.OneStepMirror24.UseVisualStyleBackColor = False
        '
        'OneStepMirror23
        '
        Me.OneStepMirror23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror23.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror23.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror23.Location = New System.Drawing.Point(218, 340)
        Me.OneStepMirror23.Name = "OneStepMirror23"
        Me.OneStepMirror23.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror23.TabIndex = 123
        Me.OneStepMirror23.Text = "xx0-n"
        Me.OneStepMirror23.UseVisualStyleBackColor = False
        '
        'OneStepMirror22
        '
        Me.OneStepMirror22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror22.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror22.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror22.Location = New System.Drawing.Point(146, 340)
        Me.OneStepMirror22.Name = "OneStepMirror22"
        Me.OneStepMirror22.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror22.TabIndex = 122
        Me.OneStepMirror22.Text = "xx0-b"
        Me.OneStepMirror22.UseVisualStyleBackColor = False
        '
        'OneStepMirror21
        '
        Me.OneStepMirror21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror21.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror21.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror21.Location = New System.Drawing.Point(74, 340)
        Me.OneStepMirror21.Name = "OneStepMirror21"
        Me.OneStepMirror21.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror21.TabIndex = 121
        Me.OneStepMirror21.Text = "xx0-a"
        Me.OneStepMirror21.UseVisualStyleBackColor = False
        '
        'OneStepMirror08
        '
        Me.OneStepMirror08.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror08.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror08.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror08.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror08.Location = New System.Drawing.Point(218, 280)
        Me.OneStepMirror08.Name = "OneStepMirror08"
        Me.OneStepMirror08.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror08.TabIndex = 118
        Me.OneStepMirror08.Text = "qxx-n"
        Me.OneStepMirror08.UseVisualStyleBackColor = False
        '
        'OneStepMirror07
        '
        Me.OneStepMirror07.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror07.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror07.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror07.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror07.Location = New System.Drawing.Point(146, 280)
        Me.OneStepMirror07.Name = "OneStepMirror07"
        Me.OneStepMirror07.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror07.TabIndex = 117
        Me.OneStepMirror07.Text = "qxx-c"
        Me.OneStepMirror07.UseVisualStyleBackColor = False
        '
        'OneStepMirror06
        '
        Me.OneStepMirror06.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror06.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror06.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror06.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror06.Location = New System.Drawing.Point(74, 280)
        Me.OneStepMirror06.Name = "OneStepMirror06"
        Me.OneStepMirror06.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror06.TabIndex = 116
        Me.OneStepMirror06.Text = "qxx-b"
        Me.OneStepMirror06.UseVisualStyleBackColor = False
        '
        'OneStepMirror18
        '
        Me.OneStepMirror18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror18.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror18.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror18.Location = New System.Drawing.Point(218, 320)
        Me.OneStepMirror18.Name = "OneStepMirror18"
        Me.OneStepMirror18.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror18.TabIndex = 114
        Me.OneStepMirror18.Text = "xqx-n"
        Me.OneStepMirror18.UseVisualStyleBackColor = False
        '
        'OneStepMirror17
        '
        Me.OneStepMirror17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror17.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror17.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror17.Location = New System.Drawing.Point(146, 320)
        Me.OneStepMirror17.Name = "OneStepMirror17"
        Me.OneStepMirror17.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror17.TabIndex = 113
        Me.OneStepMirror17.Text = "xqx-c"
        Me.OneStepMirror17.UseVisualStyleBackColor = False
        '
        'OneStepMirror16
        '
        Me.OneStepMirror16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror16.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror16.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror16.Location = New System.Drawing.Point(74, 320)
        Me.OneStepMirror16.Name = "OneStepMirror16"
        Me.OneStepMirror16.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror16.TabIndex = 112
        Me.OneStepMirror16.Text = "xqx-a"
        Me.OneStepMirror16.UseVisualStyleBackColor = False
        '
        'OneStepMirror15
        '
        Me.OneStepMirror15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror15.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror15.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror15.Location = New System.Drawing.Point(2, 320)
        Me.OneStepMirror15.Name = "OneStepMirror15"
        Me.OneStepMirror15.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror15.TabIndex = 111
        Me.OneStepMirror15.Text = "xqx-m"
        Me.OneStepMirror15.UseVisualStyleBackColor = False
        '
        'OneStepMirror14
        '
        Me.OneStepMirror14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror14.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror14.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror14.Location = New System.Drawing.Point(290, 300)
        Me.OneStepMirror14.Name = "OneStepMirror14"
        Me.OneStepMirror14.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror14.TabIndex = 110
        Me.OneStepMirror14.Text = "x1x-d"
        Me.OneStepMirror14.UseVisualStyleBackColor = False
        '
        'OneStepMirror13
        '
        Me.OneStepMirror13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror13.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror13.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror13.Location = New System.Drawing.Point(218, 300)
        Me.OneStepMirror13.Name = "OneStepMirror13"
        Me.OneStepMirror13.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror13.TabIndex = 109
        Me.OneStepMirror13.Text = "x0x-n"
        Me.OneStepMirror13.UseVisualStyleBackColor = False
        '
        'OneStepMirror12
        '
        Me.OneStepMirror12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror12.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror12.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror12.Location = New System.Drawing.Point(146, 300)
        Me.OneStepMirror12.Name = "OneStepMirror12"
        Me.OneStepMirror12.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror12.TabIndex = 108
        Me.OneStepMirror12.Text = "x0x-c"
        Me.OneStepMirror12.UseVisualStyleBackColor = False
        '
        'OneStepMirror11
        '
        Me.OneStepMirror11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror11.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror11.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror11.Location = New System.Drawing.Point(74, 300)
        Me.OneStepMirror11.Name = "OneStepMirror11"
        Me.OneStepMirror11.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror11.TabIndex = 107
        Me.OneStepMirror11.Text = "x0x-a"
        Me.OneStepMirror11.UseVisualStyleBackColor = False
        '
        'OneStepMirror10
        '
        Me.OneStepMirror10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror10.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror10.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror10.Location = New System.Drawing.Point(2, 300)
        Me.OneStepMirror10.Name = "OneStepMirror10"
        Me.OneStepMirror10.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror10.TabIndex = 106
        Me.OneStepMirror10.Text = "x0x-m"
        Me.OneStepMirror10.UseVisualStyleBackColor = False
        '
        'OneStepMirror04
        '
        Me.OneStepMirror04.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror04.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror04.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror04.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror04.Location = New System.Drawing.Point(290, 260)
        Me.OneStepMirror04.Name = "OneStepMirror04"
        Me.OneStepMirror04.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror04.TabIndex = 105
        Me.OneStepMirror04.Text = "1xx-d"
        Me.OneStepMirror04.UseVisualStyleBackColor = False
        '
        'OneStepMirror03
        '
        Me.OneStepMirror03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror03.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror03.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror03.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror03.Location = New System.Drawing.Point(218, 260)
        Me.OneStepMirror03.Name = "OneStepMirror03"
        Me.OneStepMirror03.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror03.TabIndex = 104
        Me.OneStepMirror03.Text = "0xx-n"
        Me.OneStepMirror03.UseVisualStyleBackColor = False
        '
        'OneStepMirror02
        '
        Me.OneStepMirror02.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror02.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror02.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror02.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror02.Location = New System.Drawing.Point(146, 260)
        Me.OneStepMirror02.Name = "OneStepMirror02"
        Me.OneStepMirror02.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror02.TabIndex = 103
        Me.OneStepMirror02.Text = "0xx-c"
        Me.OneStepMirror02.UseVisualStyleBackColor = False
        '
        'OneStepMirror01
        '
        Me.OneStepMirror01.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror01.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror01.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror01.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror01.Location = New System.Drawing.Point(74, 260)
        Me.OneStepMirror01.Name = "OneStepMirror01"
        Me.OneStepMirror01.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror01.TabIndex = 102
        Me.OneStepMirror01.Text = "0xx-b"
        Me.OneStepMirror01.UseVisualStyleBackColor = False
        '
        'OneStepMirror05
        '
        Me.OneStepMirror05.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror05.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror05.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror05.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror05.Location = New System.Drawing.Point(2, 280)
        Me.OneStepMirror05.Name = "OneStepMirror05"
        Me.OneStepMirror05.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror05.TabIndex = 101
        Me.OneStepMirror05.Text = "qxx-m"
        Me.OneStepMirror05.UseVisualStyleBackColor = False
        '
        'OneStepMirror28
        '
        Me.OneStepMirror28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror28.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror28.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror28.Location = New System.Drawing.Point(218, 360)
        Me.OneStepMirror28.Name = "OneStepMirror28"
        Me.OneStepMirror28.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror28.TabIndex = 100
        Me.OneStepMirror28.Text = "xxq-n"
        Me.OneStepMirror28.UseVisualStyleBackColor = False
        '
        'OneStepMirror27
        '
        Me.OneStepMirror27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror27.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror27.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror27.Location = New System.Drawing.Point(146, 360)
        Me.OneStepMirror27.Name = "OneStepMirror27"
        Me.OneStepMirror27.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror27.TabIndex = 99
        Me.OneStepMirror27.Text = "xxq-b"
        Me.OneStepMirror27.UseVisualStyleBackColor = False
        '
        'OneStepMirror26
        '
        Me.OneStepMirror26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror26.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror26.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror26.Location = New System.Drawing.Point(74, 360)
        Me.OneStepMirror26.Name = "OneStepMirror26"
        Me.OneStepMirror26.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror26.TabIndex = 98
        Me.OneStepMirror26.Text = "xxq-a"
        Me.OneStepMirror26.UseVisualStyleBackColor = False
        '
        'OneStepMirror20
        '
        Me.OneStepMirror20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror20.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror20.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror20.Location = New System.Drawing.Point(2, 340)
        Me.OneStepMirror20.Name = "OneStepMirror20"
        Me.OneStepMirror20.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror20.TabIndex = 97
        Me.OneStepMirror20.Text = "xx0-m"
        Me.OneStepMirror20.UseVisualStyleBackColor = False
        '
        'OneStepMirror00
        '
        Me.OneStepMirror00.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OneStepMirror00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepMirror00.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepMirror00.ForeColor = System.Drawing.Color.Black
        Me.OneStepMirror00.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepMirror00.Location = New System.Drawing.Point(2, 260)
        Me.OneStepMirror00.Name = "OneStepMirror00"
        Me.OneStepMirror00.Size = New System.Drawing.Size(72, 20)
        Me.OneStepMirror00.TabIndex = 96
        Me.OneStepMirror00.Text = "0xx-m"
        Me.OneStepMirror00.UseVisualStyleBackColor = False
        '
        'OneStepSRotation74
        '
        Me.OneStepSRotation74.BackColor = System.Drawing.Color.LimeGreen
        Me.OneStepSRotation74.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation74.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation74.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation74.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation74.Location = New System.Drawing.Point(526, 210)
        Me.OneStepSRotation74.Name = "OneStepSRotation74"
        Me.OneStepSRotation74.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation74.TabIndex = 95
        Me.OneStepSRotation74.Text = "000-R-0+"
        Me.OneStepSRotation74.UseVisualStyleBackColor = False
        '
        'OneStepSRotation73
        '
        Me.OneStepSRotation73.BackColor = System.Drawing.Color.LimeGreen
        Me.OneStepSRotation73.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation73.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation73.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation73.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation73.Location = New System.Drawing.Point(454, 210)
        Me.OneStepSRotation73.Name = "OneStepSRotation73"
        Me.OneStepSRotation73.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation73.TabIndex = 94
        Me.OneStepSRotation73.Text = "000-R+0+"
        Me.OneStepSRotation73.UseVisualStyleBackColor = False
        '
        'OneStepSRotation72
        '
        Me.OneStepSRotation72.BackColor = System.Drawing.Color.LimeGreen
        Me.OneStepSRotation72.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation72.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation72.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation72.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation72.Location = New System.Drawing.Point(382, 210)
        Me.OneStepSRotation72.Name = "OneStepSRotation72"
        Me.OneStepSRotation72.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation72.TabIndex = 93
        Me.OneStepSRotation72.Text = "000-R0-+"
        Me.OneStepSRotation72.UseVisualStyleBackColor = False
        '
        'OneStepSRotation71
        '
        Me.OneStepSRotation71.BackColor = System.Drawing.Color.LimeGreen
        Me.OneStepSRotation71.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation71.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation71.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation71.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation71.Location = New System.Drawing.Point(310, 210)
        Me.OneStepSRotation71.Name = "OneStepSRotation71"
        Me.OneStepSRotation71.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation71.TabIndex = 92
        Me.OneStepSRotation71.Text = "000-R0++"
        Me.OneStepSRotation71.UseVisualStyleBackColor = False
        '
        'OneStepSRotation70
        '
        Me.OneStepSRotation70.BackColor = System.Drawing.Color.LimeGreen
        Me.OneStepSRotation70.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation70.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation70.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation70.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation70.Location = New System.Drawing.Point(526, 190)
        Me.OneStepSRotation70.Name = "OneStepSRotation70"
        Me.OneStepSRotation70.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation70.TabIndex = 91
        Me.OneStepSRotation70.Text = "000-R--+"
        Me.OneStepSRotation70.UseVisualStyleBackColor = False
        '
        'OneStepSRotation69
        '
        Me.OneStepSRotation69.BackColor = System.Drawing.Color.LimeGreen
        Me.OneStepSRotation69.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation69.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation69.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation69.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation69.Location = New System.Drawing.Point(454, 190)
        Me.OneStepSRotation69.Name = "OneStepSRotation69"
        Me.OneStepSRotation69.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation69.TabIndex = 90
        Me.OneStepSRotation69.Text = "000-R-++"
        Me.OneStepSRotation69.UseVisualStyleBackColor = False
        '
        'OneStepSRotation68
        '
        Me.OneStepSRotation68.BackColor = System.Drawing.Color.LimeGreen
        Me.OneStepSRotation68.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation68.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation68.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation68.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation68.Location = New System.Drawing.Point(382, 190)
        Me.OneStepSRotation68.Name = "OneStepSRotation68"
        Me.OneStepSRotation68.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation68.TabIndex = 89
        Me.OneStepSRotation68.Text = "000-R+-+"
        Me.OneStepSRotation68.UseVisualStyleBackColor = False
        '
        'OneStepSRotation67
        '
        Me.OneStepSRotation67.BackColor = System.Drawing.Color.LimeGreen
        Me.OneStepSRotation67.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation67.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation67.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation67.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation67.Location = New System.Drawing.Point(310, 190)
        Me.OneStepSRotation67.Name = "OneStepSRotation67"
        Me.OneStepSRotation67.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation67.TabIndex = 88
        Me.OneStepSRotation67.Text = "000-R+++"
        Me.OneStepSRotation67.UseVisualStyleBackColor = False
        '
        'OneStepSRotation66
        '
        Me.OneStepSRotation66.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSRotation66.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation66.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation66.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation66.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation66.Location = New System.Drawing.Point(526, 170)
        Me.OneStepSRotation66.Name = "OneStepSRotation66"
        Me.OneStepSRotation66.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation66.TabIndex = 87
        Me.OneStepSRotation66.Text = "00h-R135"
        Me.OneStepSRotation66.UseVisualStyleBackColor = False
        '
        'OneStepSRotation65
        '
        Me.OneStepSRotation65.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSRotation65.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation65.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation65.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation65.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation65.Location = New System.Drawing.Point(454, 170)
        Me.OneStepSRotation65.Name = "OneStepSRotation65"
        Me.OneStepSRotation65.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation65.TabIndex = 86
        Me.OneStepSRotation65.Text = "00h-R045"
        Me.OneStepSRotation65.UseVisualStyleBackColor = False
        '
        'OneStepSRotation64
        '
        Me.OneStepSRotation64.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSRotation64.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation64.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation64.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation64.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation64.Location = New System.Drawing.Point(382, 170)
        Me.OneStepSRotation64.Name = "OneStepSRotation64"
        Me.OneStepSRotation64.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation64.TabIndex = 85
        Me.OneStepSRotation64.Text = "00q-R135"
        Me.OneStepSRotation64.UseVisualStyleBackColor = False
        '
        'OneStepSRotation63
        '
        Me.OneStepSRotation63.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSRotation63.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation63.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation63.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation63.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation63.Location = New System.Drawing.Point(310, 170)
        Me.OneStepSRotation63.Name = "OneStepSRotation63"
        Me.OneStepSRotation63.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation63.TabIndex = 84
        Me.OneStepSRotation63.Text = "00q-R045"
        Me.OneStepSRotation63.UseVisualStyleBackColor = False
        '
        'OneStepSRotation62
        '
        Me.OneStepSRotation62.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSRotation62.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation62.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation62.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation62.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation62.Location = New System.Drawing.Point(526, 150)
        Me.OneStepSRotation62.Name = "OneStepSRotation62"
        Me.OneStepSRotation62.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation62.TabIndex = 83
        Me.OneStepSRotation62.Text = "003-R135"
        Me.OneStepSRotation62.UseVisualStyleBackColor = False
        '
        'OneStepSRotation61
        '
        Me.OneStepSRotation61.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSRotation61.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation61.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation61.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation61.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation61.Location = New System.Drawing.Point(454, 150)
        Me.OneStepSRotation61.Name = "OneStepSRotation61"
        Me.OneStepSRotation61.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation61.TabIndex = 82
        Me.OneStepSRotation61.Text = "003-R045"
        Me.OneStepSRotation61.UseVisualStyleBackColor = False
        '
        'OneStepSRotation60
        '
        Me.OneStepSRotation60.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSRotation60.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation60.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation60.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation60.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation60.Location = New System.Drawing.Point(382, 150)
        Me.OneStepSRotation60.Name = "OneStepSRotation60"
        Me.OneStepSRotation60.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation60.TabIndex = 81
        Me.OneStepSRotation60.Text = "001-R135"
        Me.OneStepSRotation60.UseVisualStyleBackColor = False
        '
        'OneStepSRotation59
        '
        Me.OneStepSRotation59.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSRotation59.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation59.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation59.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation59.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation59.Location = New System.Drawing.Point(310, 150)
        Me.OneStepSRotation59.Name = "OneStepSRotation59"
        Me.OneStepSRotation59.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation59.TabIndex = 80
        Me.OneStepSRotation59.Text = "001-R045"
        Me.OneStepSRotation59.UseVisualStyleBackColor = False
        '
        'OneStepSRotation58
        '
        Me.OneStepSRotation58.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSRotation58.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation58.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation58.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation58.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation58.Location = New System.Drawing.Point(526, 130)
        Me.OneStepSRotation58.Name = "OneStepSRotation58"
        Me.OneStepSRotation58.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation58.TabIndex = 79
        Me.OneStepSRotation58.Text = "000-R060"
        Me.OneStepSRotation58.UseVisualStyleBackColor = False
        '
        'OneStepSRotation57
        '
        Me.OneStepSRotation57.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSRotation57.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation57.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation57.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation57.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation57.Location = New System.Drawing.Point(454, 130)
        Me.OneStepSRotation57.Name = "OneStepSRotation57"
        Me.OneStepSRotation57.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation57.TabIndex = 78
        Me.OneStepSRotation57.Text = "000-R030"
        Me.OneStepSRotation57.UseVisualStyleBackColor = False
        '
        'OneStepSRotation56
        '
        Me.OneStepSRotation56.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSRotation56.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation56.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation56.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation56.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation56.Location = New System.Drawing.Point(382, 130)
        Me.OneStepSRotation56.Name = "OneStepSRotation56"
        Me.OneStepSRotation56.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation56.TabIndex = 77
        Me.OneStepSRotation56.Text = "000-R135"
        Me.OneStepSRotation56.UseVisualStyleBackColor = False
        '
        'OneStepSRotation55
        '
        Me.OneStepSRotation55.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OneStepSRotation55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation55.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation55.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation55.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation55.Location = New System.Drawing.Point(310, 130)
        Me.OneStepSRotation55.Name = "OneStepSRotation55"
        Me.OneStepSRotation55.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation55.TabIndex = 76
        Me.OneStepSRotation55.Text = "000-R045"
        Me.OneStepSRotation55.UseVisualStyleBackColor = False
        '
        'OneStepSRotation54
        '
        Me.OneStepSRotation54.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation54.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation54.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation54.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation54.Location = New System.Drawing.Point(526, 110)
        Me.OneStepSRotation54.Name = "OneStepSRotation54"
        Me.OneStepSRotation54.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation54.TabIndex = 75
        Me.OneStepSRotation54.Text = "qq0-Rc43"
        Me.OneStepSRotation54.UseVisualStyleBackColor = False
        '
        'OneStepSRotation53
        '
        Me.OneStepSRotation53.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation53.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation53.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation53.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation53.Location = New System.Drawing.Point(454, 110)
        Me.OneStepSRotation53.Name = "OneStepSRotation53"
        Me.OneStepSRotation53.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation53.TabIndex = 74
        Me.OneStepSRotation53.Text = "0h0-Rc43"
        Me.OneStepSRotation53.UseVisualStyleBackColor = False
        '
        'OneStepSRotation52
        '
        Me.OneStepSRotation52.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation52.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation52.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation52.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation52.Location = New System.Drawing.Point(382, 110)
        Me.OneStepSRotation52.Name = "OneStepSRotation52"
        Me.OneStepSRotation52.Size = New System.Drawing.Size(72, 20)
        Me.OneStepSRotation52.TabIndex = 73
        Me.OneStepSRotation52.Text = "0q0-Rc43"
        Me.OneStepSRotation52.UseVisualStyleBackColor = False
        '
        'OneStepSRotation51
        '
        Me.OneStepSRotation51.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OneStepSRotation51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OneStepSRotation51.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneStepSRotation51.ForeColor = System.Drawing.Color.Black
        Me.OneStepSRotation51.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OneStepSRotation51.Location = New System.Drawing.Point(310, 110)
        Me.OneStepSRotation51.Name = "OneStepSRotation51"
    End Sub
#End Region

End Class
