Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'chkTot1Rec
        '
        Me.chkTot1Rec.Location = New System.Drawing.Point(33, 105)
        Me.chkTot1Rec.Name = "chkTot1Rec"
        Me.chkTot1Rec.Size = New System.Drawing.Size(80, 17)
        Me.chkTot1Rec.TabIndex = 254
        Me.chkTot1Rec.Text = "Totalization"
        Me.chkTot1Rec.UseVisualStyleBackColor = True
        '
        'numDi1Point
        '
        Me.numDi1Point.Enabled = False
        Me.numDi1Point.Location = New System.Drawing.Point(186, 81)
        Me.numDi1Point.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numDi1Point.Name = "numDi1Point"
        Me.numDi1Point.Size = New System.Drawing.Size(41, 20)
        Me.numDi1Point.TabIndex = 253
        '
        'txtDi1Multiply
        '
        Me.txtDi1Multiply.Enabled = False
        Me.txtDi1Multiply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtDi1Multiply.Location = New System.Drawing.Point(92, 81)
        Me.txtDi1Multiply.MaxLength = 12
        Me.txtDi1Multiply.Name = "txtDi1Multiply"
        Me.txtDi1Multiply.Size = New System.Drawing.Size(41, 20)
        Me.txtDi1Multiply.TabIndex = 252
        '
        'lbDi1Point
        '
        Me.lbDi1Point.AutoSize = True
        Me.lbDi1Point.ForeColor = System.Drawing.Color.Blue
        Me.lbDi1Point.Location = New System.Drawing.Point(145, 84)
        Me.lbDi1Point.Name = "lbDi1Point"
        Me.lbDi1Point.Size = New System.Drawing.Size(31, 13)
        Me.lbDi1Point.TabIndex = 251
        Me.lbDi1Point.Text = "Point"
        '
        'lbDi1Multiply
        '
        Me.lbDi1Multiply.AutoSize = True
        Me.lbDi1Multiply.ForeColor = System.Drawing.Color.Blue
        Me.lbDi1Multiply.Location = New System.Drawing.Point(30, 84)
        Me.lbDi1Multiply.Name = "lbDi1Multiply"
        Me.lbDi1Multiply.Size = New System.Drawing.Size(42, 13)
        Me.lbDi1Multiply.TabIndex = 250
        Me.lbDi1Multiply.Text = "Multiply"
        '
        'txtDi1Unit
        '
        Me.txtDi1Unit.Enabled = False
        Me.txtDi1Unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtDi1Unit.Location = New System.Drawing.Point(92, 58)
        Me.txtDi1Unit.MaxLength = 12
        Me.txtDi1Unit.Name = "txtDi1Unit"
        Me.txtDi1Unit.Size = New System.Drawing.Size(135, 20)
        Me.txtDi1Unit.TabIndex = 249
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.ForeColor = System.Drawing.Color.Blue
        Me.Label140.Location = New System.Drawing.Point(30, 61)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(26, 13)
        Me.Label140.TabIndex = 248
        Me.Label140.Text = "Unit"
        '
        'radDi1Status
        '
        Me.radDi1Status.AutoSize = True
        Me.radDi1Status.Enabled = False
        Me.radDi1Status.Location = New System.Drawing.Point(168, 13)
        Me.radDi1Status.Name = "radDi1Status"
        Me.radDi1Status.Size = New System.Drawing.Size(54, 17)
        Me.radDi1Status.TabIndex = 1
        Me.radDi1Status.Text = "Digital"
        Me.radDi1Status.UseVisualStyleBackColor = True
        '
        'radDi1Counter
        '
        Me.radDi1Counter.AutoSize = True
        Me.radDi1Counter.Checked = True
        Me.radDi1Counter.Enabled = False
        Me.radDi1Counter.Location = New System.Drawing.Point(92, 13)
        Me.radDi1Counter.Name = "radDi1Counter"
        Me.radDi1Counter.Size = New System.Drawing.Size(62, 17)
        Me.radDi1Counter.TabIndex = 0
        Me.radDi1Counter.TabStop = True
        Me.radDi1Counter.Text = "Counter"
        Me.radDi1Counter.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(30, 15)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(31, 13)
        Me.Label30.TabIndex = 246
        Me.Label30.Text = "Type"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(30, 38)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(35, 13)
        Me.Label35.TabIndex = 247
        Me.Label35.Text = "Name"
        '
        'txtDi1Name
        '
        Me.txtDi1Name.Enabled = False
        Me.txtDi1Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtDi1Name.Location = New System.Drawing.Point(92, 35)
        Me.txtDi1Name.MaxLength = 32
        Me.txtDi1Name.Name = "txtDi1Name"
        Me.txtDi1Name.Size = New System.Drawing.Size(135, 20)
        Me.txtDi1Name.TabIndex = 2
        '
        'gpbAi4Input
        '
        Me.gpbAi4Input.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbAi4Input.Controls.Add(Me.chkAi4Rec)
        Me.gpbAi4Input.Controls.Add(Me.numAi4Point)
        Me.gpbAi4Input.Controls.Add(Me.Label139)
        Me.gpbAi4Input.Controls.Add(Me.txtAi4Unit)
        Me.gpbAi4Input.Controls.Add(Me.Label70)
        Me.gpbAi4Input.Controls.Add(Me.Label92)
        Me.gpbAi4Input.Controls.Add(Me.txtAi4MinScal)
        Me.gpbAi4Input.Controls.Add(Me.Label93)
        Me.gpbAi4Input.Controls.Add(Me.txtAi4MaxScal)
        Me.gpbAi4Input.Controls.Add(Me.Label72)
        Me.gpbAi4Input.Controls.Add(Me.txtAi4Name)
        Me.gpbAi4Input.Location = New System.Drawing.Point(305, 122)
        Me.gpbAi4Input.Name = "gpbAi4Input"
        Me.gpbAi4Input.Size = New System.Drawing.Size(247, 112)
        Me.gpbAi4Input.TabIndex = 7
        Me.gpbAi4Input.TabStop = False
        Me.gpbAi4Input.Text = "AI4"
        '
        'chkAi4Rec
        '
        Me.chkAi4Rec.AutoSize = True
        Me.chkAi4Rec.Location = New System.Drawing.Point(6, 0)
        Me.chkAi4Rec.Name = "chkAi4Rec"
        Me.chkAi4Rec.Size = New System.Drawing.Size(39, 17)
        Me.chkAi4Rec.TabIndex = 270
        Me.chkAi4Rec.Text = "A4"
        Me.chkAi4Rec.UseVisualStyleBackColor = True
        '
        'numAi4Point
        '
        Me.numAi4Point.Enabled = False
        Me.numAi4Point.Location = New System.Drawing.Point(186, 58)
        Me.numAi4Point.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numAi4Point.Name = "numAi4Point"
        Me.numAi4Point.Size = New System.Drawing.Size(41, 20)
        Me.numAi4Point.TabIndex = 269
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.ForeColor = System.Drawing.Color.Blue
        Me.Label139.Location = New System.Drawing.Point(145, 61)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(31, 13)
        Me.Label139.TabIndex = 268
        Me.Label139.Text = "Point"
        '
        'txtAi4Unit
        '
        Me.txtAi4Unit.Enabled = False
        Me.txtAi4Unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAi4Unit.Location = New System.Drawing.Point(93, 35)
        Me.txtAi4Unit.MaxLength = 12
        Me.txtAi4Unit.Name = "txtAi4Unit"
        Me.txtAi4Unit.Size = New System.Drawing.Size(134, 20)
        Me.txtAi4Unit.TabIndex = 267
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.ForeColor = System.Drawing.Color.Blue
        Me.Label70.Location = New System.Drawing.Point(30, 38)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(26, 13)
        Me.Label70.TabIndex = 266
        Me.Label70.Text = "Unit"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.ForeColor = System.Drawing.Color.Blue
        Me.Label92.Location = New System.Drawing.Point(30, 86)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(54, 13)
        Me.Label92.TabIndex = 265
        Me.Label92.Text = "Min Scale"
        '
        'txtAi4MinScal
        '
        Me.txtAi4MinScal.Enabled = False
        Me.txtAi4MinScal.Location = New System.Drawing.Point(93, 83)
        Me.txtAi4MinScal.Name = "txtAi4MinScal"
        Me.txtAi4MinScal.Size = New System.Drawing.Size(41, 20)
        Me.txtAi4MinScal.TabIndex = 3
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.ForeColor = System.Drawing.Color.Blue
        Me.Label93.Location = New System.Drawing.Point(30, 61)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(57, 13)
        Me.Label93.TabIndex = 263
        Me.Label93.Text = "Max Scale"
        '
        'txtAi4MaxScal
        '
        Me.txtAi4MaxScal.Enabled = False
        Me.txtAi4MaxScal.Location = New System.Drawing.Point(93, 58)
        Me.txtAi4MaxScal.Name = "txtAi4MaxScal"
        Me.txtAi4MaxScal.Size = New System.Drawing.Size(41, 20)
        Me.txtAi4MaxScal.TabIndex = 2
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.ForeColor = System.Drawing.Color.Blue
        Me.Label72.Location = New System.Drawing.Point(30, 15)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(35, 13)
        Me.Label72.TabIndex = 247
        Me.Label72.Text = "Name"
        '
        'txtAi4Name
        '
        Me.txtAi4Name.Enabled = False
        Me.txtAi4Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAi4Name.Location = New System.Drawing.Point(93, 12)
        Me.txtAi4Name.MaxLength = 32
        Me.txtAi4Name.Name = "txtAi4Name"
        Me.txtAi4Name.Size = New System.Drawing.Size(134, 20)
        Me.txtAi4Name.TabIndex = 1
        '
        'gpbAi3Input
        '
        Me.gpbAi3Input.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbAi3Input.Controls.Add(Me.chkAi3Rec)
        Me.gpbAi3Input.Controls.Add(Me.numAi3Point)
        Me.gpbAi3Input.Controls.Add(Me.Label134)
        Me.gpbAi3Input.Controls.Add(Me.txtAi3Unit)
        Me.gpbAi3Input.Controls.Add(Me.Label73)
        Me.gpbAi3Input.Controls.Add(Me.Label86)
        Me.gpbAi3Input.Controls.Add(Me.txtAi3MinScal)
        Me.gpbAi3Input.Controls.Add(Me.Label91)
        Me.gpbAi3Input.Controls.Add(Me.txtAi3MaxScal)
        Me.gpbAi3Input.Controls.Add(Me.Label78)
        Me.gpbAi3Input.Controls.Add(Me.txtAi3Name)
        Me.gpbAi3Input.Location = New System.Drawing.Point(31, 124)
        Me.gpbAi3Input.Name = "gpbAi3Input"
        Me.gpbAi3Input.Size = New System.Drawing.Size(247, 110)
        Me.gpbAi3Input.TabIndex = 5
        Me.gpbAi3Input.TabStop = False
        Me.gpbAi3Input.Text = "AI3"
        '
        'chkAi3Rec
        '
        Me.chkAi3Rec.AutoSize = True
        Me.chkAi3Rec.Location = New System.Drawing.Point(6, 0)
        Me.chkAi3Rec.Name = "chkAi3Rec"
        Me.chkAi3Rec.Size = New System.Drawing.Size(39, 17)
        Me.chkAi3Rec.TabIndex = 12
        Me.chkAi3Rec.Text = "A3"
        Me.chkAi3Rec.UseVisualStyleBackColor = True
        '
        'numAi3Point
        '
        Me.numAi3Point.Enabled = False
        Me.numAi3Point.Location = New System.Drawing.Point(186, 59)
        Me.numAi3Point.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numAi3Point.Name = "numAi3Point"
        Me.numAi3Point.Size = New System.Drawing.Size(41, 20)
        Me.numAi3Point.TabIndex = 11
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.ForeColor = System.Drawing.Color.Blue
        Me.Label134.Location = New System.Drawing.Point(145, 61)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(31, 13)
        Me.Label134.TabIndex = 10
        Me.Label134.Text = "Point"
        '
        'txtAi3Unit
        '
        Me.txtAi3Unit.Enabled = False
        Me.txtAi3Unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAi3Unit.Location = New System.Drawing.Point(93, 35)
        Me.txtAi3Unit.MaxLength = 12
        Me.txtAi3Unit.Name = "txtAi3Unit"
        Me.txtAi3Unit.Size = New System.Drawing.Size(134, 20)
        Me.txtAi3Unit.TabIndex = 9
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.ForeColor = System.Drawing.Color.Blue
        Me.Label73.Location = New System.Drawing.Point(30, 38)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(26, 13)
        Me.Label73.TabIndex = 8
        Me.Label73.Text = "Unit"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.ForeColor = System.Drawing.Color.Blue
        Me.Label86.Location = New System.Drawing.Point(30, 84)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(54, 13)
        Me.Label86.TabIndex = 6
        Me.Label86.Text = "Min Scale"
        '
        'txtAi3MinScal
        '
        Me.txtAi3MinScal.Enabled = False
        Me.txtAi3MinScal.Location = New System.Drawing.Point(92, 81)
        Me.txtAi3MinScal.Name = "txtAi3MinScal"
        Me.txtAi3MinScal.Size = New System.Drawing.Size(41, 20)
        Me.txtAi3MinScal.TabIndex = 3
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.ForeColor = System.Drawing.Color.Blue
        Me.Label91.Location = New System.Drawing.Point(30, 61)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(57, 13)
        Me.Label91.TabIndex = 4
        Me.Label91.Text = "Max Scale"
        '
        'txtAi3MaxScal
        '
        Me.txtAi3MaxScal.Enabled = False
        Me.txtAi3MaxScal.Location = New System.Drawing.Point(93, 58)
        Me.txtAi3MaxScal.Name = "txtAi3MaxScal"
        Me.txtAi3MaxScal.Size = New System.Drawing.Size(41, 20)
        Me.txtAi3MaxScal.TabIndex = 2
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.ForeColor = System.Drawing.Color.Blue
        Me.Label78.Location = New System.Drawing.Point(30, 15)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(35, 13)
        Me.Label78.TabIndex = 2
        Me.Label78.Text = "Name"
        '
        'txtAi3Name
        '
        Me.txtAi3Name.Enabled = False
        Me.txtAi3Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAi3Name.Location = New System.Drawing.Point(93, 12)
        Me.txtAi3Name.MaxLength = 32
        Me.txtAi3Name.Name = "txtAi3Name"
        Me.txtAi3Name.Size = New System.Drawing.Size(134, 20)
        Me.txtAi3Name.TabIndex = 1
        '
        'gpbDi2Input
        '
        Me.gpbDi2Input.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbDi2Input.Controls.Add(Me.chkDi2Rec)
        Me.gpbDi2Input.Controls.Add(Me.txtTot2Name)
        Me.gpbDi2Input.Controls.Add(Me.lbTot2Name)
        Me.gpbDi2Input.Controls.Add(Me.chkTot2Rec)
        Me.gpbDi2Input.Controls.Add(Me.numDi2Point)
        Me.gpbDi2Input.Controls.Add(Me.txtDi2Multiply)
        Me.gpbDi2Input.Controls.Add(Me.lbDi2Point)
        Me.gpbDi2Input.Controls.Add(Me.lbDi2Multiply)
        Me.gpbDi2Input.Controls.Add(Me.txtDi2Unit)
        Me.gpbDi2Input.Controls.Add(Me.Label141)
        Me.gpbDi2Input.Controls.Add(Me.radDi2Status)
        Me.gpbDi2Input.Controls.Add(Me.radDi2Counter)
        Me.gpbDi2Input.Controls.Add(Me.Label39)
        Me.gpbDi2Input.Controls.Add(Me.Label40)
        Me.gpbDi2Input.Controls.Add(Me.txtDi2Name)
        Me.gpbDi2Input.Location = New System.Drawing.Point(305, 240)
        Me.gpbDi2Input.Name = "gpbDi2Input"
        Me.gpbDi2Input.Size = New System.Drawing.Size(247, 156)
        Me.gpbDi2Input.TabIndex = 11
        Me.gpbDi2Input.TabStop = False
        Me.gpbDi2Input.Text = "CT2"
        '
        'chkDi2Rec
        '
        Me.chkDi2Rec.AutoSize = True
        Me.chkDi2Rec.Location = New System.Drawing.Point(6, 0)
        Me.chkDi2Rec.Name = "chkDi2Rec"
        Me.chkDi2Rec.Size = New System.Drawing.Size(46, 17)
        Me.chkDi2Rec.TabIndex = 260
        Me.chkDi2Rec.Text = "CT2"
        Me.chkDi2Rec.UseVisualStyleBackColor = True
        '
        'txtTot2Name
        '
        Me.txtTot2Name.Enabled = False
        Me.txtTot2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtTot2Name.Location = New System.Drawing.Point(93, 125)
        Me.txtTot2Name.MaxLength = 32
        Me.txtTot2Name.Name = "txtTot2Name"
        Me.txtTot2Name.Size = New System.Drawing.Size(134, 20)
        Me.txtTot2Name.TabIndex = 259
        '
        'lbTot2Name
        '
        Me.lbTot2Name.AutoSize = True
        Me.lbTot2Name.ForeColor = System.Drawing.Color.Blue
        Me.lbTot2Name.Location = New System.Drawing.Point(30, 128)
        Me.lbTot2Name.Name = "lbTot2Name"
        Me.lbTot2Name.Size = New System.Drawing.Size(35, 13)
        Me.lbTot2Name.TabIndex = 258
        Me.lbTot2Name.Text = "Name"
        '
        'chkTot2Rec
        '
        Me.chkTot2Rec.AutoSize = True
        Me.chkTot2Rec.Enabled = False
        Me.chkTot2Rec.ForeColor = System.Drawing.Color.Blue
        Me.chkTot2Rec.Location = New System.Drawing.Point(33, 107)
        Me.chkTot2Rec.Name = "chkTot2Rec"
        Me.chkTot2Rec.Size = New System.Drawing.Size(80, 17)
        Me.chkTot2Rec.TabIndex = 257
        Me.chkTot2Rec.Text = "Totalization"
        Me.chkTot2Rec.UseVisualStyleBackColor = True
        '
        'numDi2Point
        '
        Me.numDi2Point.Enabled = False
        Me.numDi2Point.Location = New System.Drawing.Point(186, 81)
        Me.numDi2Point.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numDi2Point.Name = "numDi2Point"
        Me.numDi2Point.Size = New System.Drawing.Size(41, 20)
        Me.numDi2Point.TabIndex = 256
        '
        'txtDi2Multiply
        '
        Me.txtDi2Multiply.Enabled = False
        Me.txtDi2Multiply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtDi2Multiply.Location = New System.Drawing.Point(93, 81)
        Me.txtDi2Multiply.MaxLength = 12
        Me.txtDi2Multiply.Name = "txtDi2Multiply"
        Me.txtDi2Multiply.Size = New System.Drawing.Size(41, 20)
        Me.txtDi2Multiply.TabIndex = 255
        '
        'lbDi2Point
        '
        Me.lbDi2Point.AutoSize = True
        Me.lbDi2Point.ForeColor = System.Drawing.Color.Blue
        Me.lbDi2Point.Location = New System.Drawing.Point(145, 84)
        Me.lbDi2Point.Name = "lbDi2Point"
        Me.lbDi2Point.Size = New System.Drawing.Size(31, 13)
        Me.lbDi2Point.TabIndex = 254
        Me.lbDi2Point.Text = "Point"
        '
        'lbDi2Multiply
        '
        Me.lbDi2Multiply.AutoSize = True
        Me.lbDi2Multiply.ForeColor = System.Drawing.Color.Blue
        Me.lbDi2Multiply.Location = New System.Drawing.Point(30, 84)
        Me.lbDi2Multiply.Name = "lbDi2Multiply"
        Me.lbDi2Multiply.Size = New System.Drawing.Size(42, 13)
        Me.lbDi2Multiply.TabIndex = 251
        Me.lbDi2Multiply.Text = "Multiply"
        '
        'txtDi2Unit
        '
        Me.txtDi2Unit.Enabled = False
        Me.txtDi2Unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtDi2Unit.Location = New System.Drawing.Point(93, 58)
        Me.txtDi2Unit.MaxLength = 12
        Me.txtDi2Unit.Name = "txtDi2Unit"
        Me.txtDi2Unit.Size = New System.Drawing.Size(134, 20)
        Me.txtDi2Unit.TabIndex = 250
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.ForeColor = System.Drawing.Color.Blue
        Me.Label141.Location = New System.Drawing.Point(30, 61)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(26, 13)
        Me.Label141.TabIndex = 249
        Me.Label141.Text = "Unit"
        '
        'radDi2Status
        '
        Me.radDi2Status.AutoSize = True
        Me.radDi2Status.Enabled = False
        Me.radDi2Status.Location = New System.Drawing.Point(168, 13)
        Me.radDi2Status.Name = "radDi2Status"
        Me.radDi2Status.Size = New System.Drawing.Size(54, 17)
        Me.radDi2Status.TabIndex = 1
        Me.radDi2Status.Text = "Digital"
        Me.radDi2Status.UseVisualStyleBackColor = True
        '
        'radDi2Counter
        '
        Me.radDi2Counter.AutoSize = True
        Me.radDi2Counter.Checked = True
        Me.radDi2Counter.Enabled = False
        Me.radDi2Counter.Location = New System.Drawing.Point(93, 13)
        Me.radDi2Counter.Name = "radDi2Counter"
        Me.radDi2Counter.Size = New System.Drawing.Size(62, 17)
        Me.radDi2Counter.TabIndex = 0
        Me.radDi2Counter.TabStop = True
        Me.radDi2Counter.Text = "Counter"
        Me.radDi2Counter.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(30, 15)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(31, 13)
        Me.Label39.TabIndex = 246
        Me.Label39.Text = "Type"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(30, 38)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(35, 13)
        Me.Label40.TabIndex = 247
        Me.Label40.Text = "Name"
        '
        'txtDi2Name
        '
        Me.txtDi2Name.Enabled = False
        Me.txtDi2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtDi2Name.Location = New System.Drawing.Point(93, 35)
        Me.txtDi2Name.MaxLength = 32
        Me.txtDi2Name.Name = "txtDi2Name"
        Me.txtDi2Name.Size = New System.Drawing.Size(134, 20)
        Me.txtDi2Name.TabIndex = 2
        '
        'gpbAi2Input
        '
        Me.gpbAi2Input.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbAi2Input.Controls.Add(Me.chkAi2Rec)
        Me.gpbAi2Input.Controls.Add(Me.numAi2Point)
        Me.gpbAi2Input.Controls.Add(Me.Label130)
        Me.gpbAi2Input.Controls.Add(Me.txtAi2Unit)
        Me.gpbAi2Input.Controls.Add(Me.Label15)
        Me.gpbAi2Input.Controls.Add(Me.Label37)
        Me.gpbAi2Input.Controls.Add(Me.txtAi2MinScal)
        Me.gpbAi2Input.Controls.Add(Me.Label85)
        Me.gpbAi2Input.Controls.Add(Me.txtAi2MaxScal)
        Me.gpbAi2Input.Controls.Add(Me.Label33)
        Me.gpbAi2Input.Controls.Add(Me.txtAi2Name)
        Me.gpbAi2Input.Location = New System.Drawing.Point(305, 8)
        Me.gpbAi2Input.Name = "gpbAi2Input"
        Me.gpbAi2Input.Size = New System.Drawing.Size(247, 108)
        Me.gpbAi2Input.TabIndex = 3
        Me.gpbAi2Input.TabStop = False
        Me.gpbAi2Input.Text = "AI2"
        '
        'chkAi2Rec
        '
        Me.chkAi2Rec.AutoSize = True
        Me.chkAi2Rec.Location = New System.Drawing.Point(6, 0)
        Me.chkAi2Rec.Name = "chkAi2Rec"
        Me.chkAi2Rec.Size = New System.Drawing.Size(39, 17)
        Me.chkAi2Rec.TabIndex = 12
        Me.chkAi2Rec.Text = "A2"
        Me.chkAi2Rec.UseVisualStyleBackColor = True
        '
        'numAi2Point
        '
        Me.numAi2Point.Enabled = False
        Me.numAi2Point.Location = New System.Drawing.Point(186, 59)
        Me.numAi2Point.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numAi2Point.Name = "numAi2Point"
        Me.numAi2Point.Size = New System.Drawing.Size(41, 20)
        Me.numAi2Point.TabIndex = 11
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.ForeColor = System.Drawing.Color.Blue
        Me.Label130.Location = New System.Drawing.Point(145, 61)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(31, 13)
        Me.Label130.TabIndex = 10
        Me.Label130.Text = "Point"
        '
        'txtAi2Unit
        '
        Me.txtAi2Unit.Enabled = False
        Me.txtAi2Unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAi2Unit.Location = New System.Drawing.Point(93, 35)
        Me.txtAi2Unit.MaxLength = 12
        Me.txtAi2Unit.Name = "txtAi2Unit"
        Me.txtAi2Unit.Size = New System.Drawing.Size(134, 20)
        Me.txtAi2Unit.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(30, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(26, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Unit"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(30, 84)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(54, 13)
        Me.Label37.TabIndex = 6
        Me.Label37.Text = "Min Scale"
        '
        'txtAi2MinScal
        '
        Me.txtAi2MinScal.Enabled = False
        Me.txtAi2MinScal.Location = New System.Drawing.Point(93, 81)
        Me.txtAi2MinScal.Name = "txtAi2MinScal"
        Me.txtAi2MinScal.Size = New System.Drawing.Size(41, 20)
        Me.txtAi2MinScal.TabIndex = 3
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.ForeColor = System.Drawing.Color.Blue
        Me.Label85.Location = New System.Drawing.Point(30, 61)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(57, 13)
        Me.Label85.TabIndex = 4
        Me.Label85.Text = "Max Scale"
        '
        'txtAi2MaxScal
        '
        Me.txtAi2MaxScal.Enabled = False
        Me.txtAi2MaxScal.Location = New System.Drawing.Point(93, 58)
        Me.txtAi2MaxScal.Name = "txtAi2MaxScal"
        Me.txtAi2MaxScal.Size = New System.Drawing.Size(41, 20)
        Me.txtAi2MaxScal.TabIndex = 2
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Blue
        Me.Label33.Location = New System.Drawing.Point(30, 15)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(35, 13)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Name"
        '
        'txtAi2Name
        '
        Me.txtAi2Name.Enabled = False
        Me.txtAi2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAi2Name.Location = New System.Drawing.Point(93, 12)
        Me.txtAi2Name.MaxLength = 16
        Me.txtAi2Name.Name = "txtAi2Name"
        Me.txtAi2Name.Size = New System.Drawing.Size(134, 20)
        Me.txtAi2Name.TabIndex = 1
        '
        'gpbAi1Input
        '
        Me.gpbAi1Input.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbAi1Input.Controls.Add(Me.chkAi1Rec)
        Me.gpbAi1Input.Controls.Add(Me.numAi1Point)
        Me.gpbAi1Input.Controls.Add(Me.Label32)
        Me.gpbAi1Input.Controls.Add(Me.txtAi1Unit)
        Me.gpbAi1Input.Controls.Add(Me.Label82)
        Me.gpbAi1Input.Controls.Add(Me.Label12)
        Me.gpbAi1Input.Controls.Add(Me.txtAi1MinScal)
        Me.gpbAi1Input.Controls.Add(Me.Label16)
        Me.gpbAi1Input.Controls.Add(Me.txtAi1MaxScal)
        Me.gpbAi1Input.Controls.Add(Me.Label58)
        Me.gpbAi1Input.Controls.Add(Me.txtAi1Name)
        Me.gpbAi1Input.Location = New System.Drawing.Point(31, 8)
        Me.gpbAi1Input.Name = "gpbAi1Input"
        Me.gpbAi1Input.Size = New System.Drawing.Size(247, 108)
        Me.gpbAi1Input.TabIndex = 1
        Me.gpbAi1Input.TabStop = False
        Me.gpbAi1Input.Text = "AI1"
        '
        'chkAi1Rec
        '
        Me.chkAi1Rec.AutoSize = True
        Me.chkAi1Rec.Location = New System.Drawing.Point(6, 0)
        Me.chkAi1Rec.Name = "chkAi1Rec"
        Me.chkAi1Rec.Size = New System.Drawing.Size(39, 17)
        Me.chkAi1Rec.TabIndex = 11
        Me.chkAi1Rec.Text = "A1"
        Me.chkAi1Rec.UseVisualStyleBackColor = True
        '
        'numAi1Point
        '
        Me.numAi1Point.Enabled = False
        Me.numAi1Point.Location = New System.Drawing.Point(186, 59)
        Me.numAi1Point.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numAi1Point.Name = "numAi1Point"
        Me.numAi1Point.Size = New System.Drawing.Size(41, 20)
        Me.numAi1Point.TabIndex = 10
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(145, 61)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(31, 13)
        Me.Label32.TabIndex = 9
        Me.Label32.Text = "Point"
        '
        'txtAi1Unit
        '
        Me.txtAi1Unit.Enabled = False
        Me.txtAi1Unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAi1Unit.Location = New System.Drawing.Point(93, 35)
        Me.txtAi1Unit.MaxLength = 12
        Me.txtAi1Unit.Name = "txtAi1Unit"
        Me.txtAi1Unit.Size = New System.Drawing.Size(134, 20)
        Me.txtAi1Unit.TabIndex = 8
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.ForeColor = System.Drawing.Color.Blue
        Me.Label82.Location = New System.Drawing.Point(30, 38)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(26, 13)
        Me.Label82.TabIndex = 7
        Me.Label82.Text = "Unit"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(30, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Min Scale"
        '
        'txtAi1MinScal
        '
        Me.txtAi1MinScal.Enabled = False
        Me.txtAi1MinScal.Location = New System.Drawing.Point(93, 81)
        Me.txtAi1MinScal.Name = "txtAi1MinScal"
        Me.txtAi1MinScal.Size = New System.Drawing.Size(41, 20)
        Me.txtAi1MinScal.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(30, 61)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Max Scale"
        '
        'txtAi1MaxScal
        '
        Me.txtAi1MaxScal.Enabled = False
        Me.txtAi1MaxScal.Location = New System.Drawing.Point(93, 58)
        Me.txtAi1MaxScal.Name = "txtAi1MaxScal"
        Me.txtAi1MaxScal.Size = New System.Drawing.Size(40, 20)
        Me.txtAi1MaxScal.TabIndex = 2
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.ForeColor = System.Drawing.Color.Blue
        Me.Label58.Location = New System.Drawing.Point(30, 15)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(35, 13)
        Me.Label58.TabIndex = 2
        Me.Label58.Text = "Name"
        '
        'txtAi1Name
        '
        Me.txtAi1Name.Enabled = False
        Me.txtAi1Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAi1Name.Location = New System.Drawing.Point(93, 12)
        Me.txtAi1Name.MaxLength = 16
        Me.txtAi1Name.Name = "txtAi1Name"
        Me.txtAi1Name.Size = New System.Drawing.Size(134, 20)
        Me.txtAi1Name.TabIndex = 1
        '
        'tbpRecordCfg
        '
        Me.tbpRecordCfg.Controls.Add(Me.Panel8)
        Me.tbpRecordCfg.Location = New System.Drawing.Point(4, 22)
        Me.tbpRecordCfg.Name = "tbpRecordCfg"
        Me.tbpRecordCfg.Size = New System.Drawing.Size(597, 409)
        Me.tbpRecordCfg.TabIndex = 3
        Me.tbpRecordCfg.Text = "Record"
        Me.tbpRecordCfg.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LightGray
        Me.Panel8.Controls.Add(Me.pnlRecMode)
        Me.Panel8.Controls.Add(Me.pnlRecInv)
        Me.Panel8.Controls.Add(Me.Label38)
        Me.Panel8.Controls.Add(Me.cmbRecMode)
        Me.Panel8.Controls.Add(Me.tbcRecMode)
        Me.Panel8.Controls.Add(Me.Label28)
        Me.Panel8.Controls.Add(Me.Panel7)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(597, 409)
        Me.Panel8.TabIndex = 0
        '
        'pnlRecMode
        '
        Me.pnlRecMode.Controls.Add(Me.Label14)
        Me.pnlRecMode.Controls.Add(Me.chkAverage)
        Me.pnlRecMode.Controls.Add(Me.cmbAvrgMeasure)
        Me.pnlRecMode.Controls.Add(Me.cmbInvRec)
        Me.pnlRecMode.Controls.Add(Me.lblUnitAvr)
        Me.pnlRecMode.Location = New System.Drawing.Point(3, 74)
        Me.pnlRecMode.Name = "pnlRecMode"
        Me.pnlRecMode.Size = New System.Drawing.Size(591, 33)
        Me.pnlRecMode.TabIndex = 4
        Me.pnlRecMode.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(380, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Sampling"
        '
        'chkAverage
        '
        Me.chkAverage.AutoSize = True
        Me.chkAverage.ForeColor = System.Drawing.Color.Blue
        Me.chkAverage.Location = New System.Drawing.Point(254, 9)
        Me.chkAverage.Name = "chkAverage"
        Me.chkAverage.Size = New System.Drawing.Size(110, 17)
        Me.chkAverage.TabIndex = 5
        Me.chkAverage.Text = "Average Measure"
        Me.chkAverage.UseVisualStyleBackColor = True
        '
        'cmbAvrgMeasure
        '
        Me.cmbAvrgMeasure.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAvrgMeasure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAvrgMeasure.Enabled = False
        Me.cmbAvrgMeasure.FormattingEnabled = True
        Me.cmbAvrgMeasure.Location = New System.Drawing.Point(466, 6)
        Me.cmbAvrgMeasure.Name = "cmbAvrgMeasure"
        Me.cmbAvrgMeasure.Size = New System.Drawing.Size(78, 21)
        Me.cmbAvrgMeasure.TabIndex = 3
        '
        'cmbInvRec
        '
        Me.cmbInvRec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbInvRec.FormattingEnabled = True
        Me.cmbInvRec.Items.AddRange(New Object() {"1 Second", "15 Seconds", "30 Seconds", "1 Minute", "5 Minutes", "10 Minutes", "15 Minutes", "30 Minutes", "1 Hour"})
        Me.cmbInvRec.Location = New System.Drawing.Point(117, 6)
        Me.cmbInvRec.Name = "cmbInvRec"
        Me.cmbInvRec.Size = New System.Drawing.Size(85, 21)
        Me.cmbInvRec.TabIndex = 1
        Me.cmbInvRec.Visible = False
        '
        'lblUnitAvr
        '
        Me.lblUnitAvr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnitAvr.AutoSize = True
        Me.lblUnitAvr.Enabled = False
        Me.lblUnitAvr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblUnitAvr.ForeColor = System.Drawing.Color.Maroon
        Me.lblUnitAvr.Location = New System.Drawing.Point(550, 8)
        Me.lblUnitAvr.Name = "lblUnitAvr"
        Me.lblUnitAvr.Size = New System.Drawing.Size(40, 16)
        Me.lblUnitAvr.TabIndex = 4
        Me.lblUnitAvr.Text = "times"
        '
        'pnlRecInv
        '
        Me.pnlRecInv.Controls.Add(Me.numSecond)
        Me.pnlRecInv.Controls.Add(Me.numMinute)
        Me.pnlRecInv.Controls.Add(Me.Label17)
        Me.pnlRecInv.Controls.Add(Me.numHour)
        Me.pnlRecInv.Controls.Add(Me.Label144)
        Me.pnlRecInv.Controls.Add(Me.Label143)
        Me.pnlRecInv.Controls.Add(Me.Label142)
        Me.pnlRecInv.Location = New System.Drawing.Point(242, 44)
        Me.pnlRecInv.Name = "pnlRecInv"
        Me.pnlRecInv.Size = New System.Drawing.Size(352, 31)
        Me.pnlRecInv.TabIndex = 6
        '
        'numSecond
        '
        Me.numSecond.Location = New System.Drawing.Point(262, 6)
        Me.numSecond.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numSecond.Name = "numSecond"
        Me.numSecond.Size = New System.Drawing.Size(40, 20)
        Me.numSecond.TabIndex = 5
        '
        'numMinute
        '
        Me.numMinute.Location = New System.Drawing.Point(182, 6)
        Me.numMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.numMinute.Name = "numMinute"
        Me.numMinute.Size = New System.Drawing.Size(40, 20)
        Me.numMinute.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(12, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Record Interval"
        '
        'numHour
        '
        Me.numHour.Location = New System.Drawing.Point(102, 6)
        Me.numHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.numHour.Name = "numHour"
        Me.numHour.Size = New System.Drawing.Size(40, 20)
        Me.numHour.TabIndex = 3
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label144.Location = New System.Drawing.Point(301, 8)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(44, 13)
        Me.Label144.TabIndex = 2
        Me.Label144.Text = "Second"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label143.Location = New System.Drawing.Point(221, 8)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(39, 13)
        Me.Label143.TabIndex = 1
        Me.Label143.Text = "Minute"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label142.Location = New System.Drawing.Point(141, 8)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(30, 13)
        Me.Label142.TabIndex = 0
        Me.Label142.Text = "Hour"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(22, 52)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(72, 13)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Record Mode"
        '
        'cmbRecMode
        '
        Me.cmbRecMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRecMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbRecMode.FormattingEnabled = True
        Me.cmbRecMode.Items.AddRange(New Object() {"Continuous", "Schedule", "Appointment"})
        Me.cmbRecMode.Location = New System.Drawing.Point(120, 49)
        Me.cmbRecMode.Name = "cmbRecMode"
        Me.cmbRecMode.Size = New System.Drawing.Size(85, 21)
        Me.cmbRecMode.TabIndex = 3
        '
        'tbcRecMode
        '
        Me.tbcRecMode.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tbcRecMode.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcRecMode.Controls.Add(Me.tbpRecCon)
        Me.tbcRecMode.Controls.Add(Me.tbpRecScd)
        Me.tbcRecMode.Controls.Add(Me.tbpRecApo)
        Me.tbcRecMode.Location = New System.Drawing.Point(3, 109)
        Me.tbcRecMode.Name = "tbcRecMode"
        Me.tbcRecMode.SelectedIndex = 0
        Me.tbcRecMode.Size = New System.Drawing.Size(595, 333)
        Me.tbcRecMode.TabIndex = 5
        Me.tbcRecMode.TabStop = False
        '
        'tbpRecCon
        '
        Me.tbpRecCon.BackColor = System.Drawing.Color.LightGray
        Me.tbpRecCon.Controls.Add(Me.Panel9)
        Me.tbpRecCon.Location = New System.Drawing.Point(4, 4)
        Me.tbpRecCon.Name = "tbpRecCon"
        Me.tbpRecCon.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRecCon.Size = New System.Drawing.Size(587, 307)
        Me.tbpRecCon.TabIndex = 0
        Me.tbpRecCon.Text = "Continuous"
        '
        'Panel9
        '
        Me.Panel9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel9.Controls.Add(Me.Label19)
        Me.Panel9.Controls.Add(Me.dtpSrLf)
        Me.Panel9.Location = New System.Drawing.Point(107, 96)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(372, 114)
        Me.Panel9.TabIndex = 269
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(91, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(76, 18)
        Me.Label19.TabIndex = 269
        Me.Label19.Text = "Start Time"
        '
        'dtpSrLf
        '
        Me.dtpSrLf.CustomFormat = "HH:mm:ss"
        Me.dtpSrLf.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.dtpSrLf.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSrLf.Location = New System.Drawing.Point(193, 45)
        Me.dtpSrLf.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSrLf.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSrLf.Name = "dtpSrLf"
        Me.dtpSrLf.ShowUpDown = True
        Me.dtpSrLf.Size = New System.Drawing.Size(91, 24)
        Me.dtpSrLf.TabIndex = 49
        Me.dtpSrLf.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'tbpRecScd
        '
        Me.tbpRecScd.BackColor = System.Drawing.Color.LightGray
        Me.tbpRecScd.Controls.Add(Me.gpbScdRec)
        Me.tbpRecScd.Location = New System.Drawing.Point(4, 4)
        Me.tbpRecScd.Name = "tbpRecScd"
        Me.tbpRecScd.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRecScd.Size = New System.Drawing.Size(587, 307)
        Me.tbpRecScd.TabIndex = 1
        Me.tbpRecScd.Text = "Scheduler"
        '
        'gpbScdRec
        '
        Me.gpbScdRec.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.gpbScdRec.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbScdRec.Controls.Add(Me.Label20)
        Me.gpbScdRec.Controls.Add(Me.Label22)
        Me.gpbScdRec.Controls.Add(Me.Label23)
        Me.gpbScdRec.Controls.Add(Me.pnlRecCH7)
        Me.gpbScdRec.Controls.Add(Me.pnlRecCH6)
        Me.gpbScdRec.Controls.Add(Me.pnlRecCH5)
        Me.gpbScdRec.Controls.Add(Me.pnlRecCH4)
        Me.gpbScdRec.Controls.Add(Me.pnlRecCH3)
        Me.gpbScdRec.Controls.Add(Me.pnlRecCH2)
        Me.gpbScdRec.Controls.Add(Me.pnlRecCH1)
        Me.gpbScdRec.Controls.Add(Me.Label43)
        Me.gpbScdRec.Controls.Add(Me.Label45)
        Me.gpbScdRec.Controls.Add(Me.Label21)
        Me.gpbScdRec.Controls.Add(Me.chkRecCH4)
        Me.gpbScdRec.Controls.Add(Me.chkRecCH7)
        Me.gpbScdRec.Controls.Add(Me.chkRecCH3)
        Me.gpbScdRec.Controls.Add(Me.chkRecCH6)
        Me.gpbScdRec.Controls.Add(Me.chkRecCH2)
        Me.gpbScdRec.Controls.Add(Me.chkRecCH5)
        Me.gpbScdRec.Controls.Add(Me.chkRecCH1)
    End Sub

End Class
