Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'btnLogging
        '
        Me.btnLogging.Location = New System.Drawing.Point(482, 362)
        Me.btnLogging.Name = "btnLogging"
        Me.btnLogging.Size = New System.Drawing.Size(90, 26)
        Me.btnLogging.TabIndex = 1
        Me.btnLogging.Text = "View Logging"
        Me.btnLogging.UseVisualStyleBackColor = True
        '
        'txtLogging
        '
        Me.txtLogging.BackColor = System.Drawing.SystemColors.Control
        Me.txtLogging.Location = New System.Drawing.Point(16, 17)
        Me.txtLogging.Multiline = True
        Me.txtLogging.Name = "txtLogging"
        Me.txtLogging.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLogging.Size = New System.Drawing.Size(556, 328)
        Me.txtLogging.TabIndex = 0
        '
        'tbpInnerCfg
        '
        Me.tbpInnerCfg.Controls.Add(Me.pnlInner)
        Me.tbpInnerCfg.Location = New System.Drawing.Point(4, 22)
        Me.tbpInnerCfg.Name = "tbpInnerCfg"
        Me.tbpInnerCfg.Size = New System.Drawing.Size(597, 409)
        Me.tbpInnerCfg.TabIndex = 2
        Me.tbpInnerCfg.Text = "Inner"
        Me.tbpInnerCfg.UseVisualStyleBackColor = True
        '
        'pnlInner
        '
        Me.pnlInner.BackColor = System.Drawing.Color.LightGray
        Me.pnlInner.Controls.Add(Me.Panel13)
        Me.pnlInner.Controls.Add(Me.Panel12)
        Me.pnlInner.Controls.Add(Me.Panel6)
        Me.pnlInner.Controls.Add(Me.Panel5)
        Me.pnlInner.Controls.Add(Me.pnlSetSerial)
        Me.pnlInner.Controls.Add(Me.Panel1)
        Me.pnlInner.Controls.Add(Me.pnlSetADC)
        Me.pnlInner.Controls.Add(Me.Panel2)
        Me.pnlInner.Controls.Add(Me.pnlSetAiScal)
        Me.pnlInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInner.Enabled = False
        Me.pnlInner.Location = New System.Drawing.Point(0, 0)
        Me.pnlInner.Name = "pnlInner"
        Me.pnlInner.Size = New System.Drawing.Size(597, 409)
        Me.pnlInner.TabIndex = 0
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel13.Controls.Add(Me.btnHwWrite)
        Me.Panel13.Controls.Add(Me.Label169)
        Me.Panel13.Controls.Add(Me.txtHwVer)
        Me.Panel13.Location = New System.Drawing.Point(340, 151)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(222, 28)
        Me.Panel13.TabIndex = 25
        Me.Panel13.Visible = False
        '
        'btnHwWrite
        '
        Me.btnHwWrite.Location = New System.Drawing.Point(158, 3)
        Me.btnHwWrite.Name = "btnHwWrite"
        Me.btnHwWrite.Size = New System.Drawing.Size(42, 23)
        Me.btnHwWrite.TabIndex = 1
        Me.btnHwWrite.Text = "Write"
        Me.btnHwWrite.UseVisualStyleBackColor = True
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label169.Location = New System.Drawing.Point(5, 6)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(31, 16)
        Me.Label169.TabIndex = 12
        Me.Label169.Text = "HW"
        '
        'txtHwVer
        '
        Me.txtHwVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtHwVer.Location = New System.Drawing.Point(73, 3)
        Me.txtHwVer.MaxLength = 7
        Me.txtHwVer.Name = "txtHwVer"
        Me.txtHwVer.Size = New System.Drawing.Size(80, 22)
        Me.txtHwVer.TabIndex = 0
        Me.txtHwVer.Text = "141_3G"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel12.Controls.Add(Me.btnWrType)
        Me.Panel12.Controls.Add(Me.Label163)
        Me.Panel12.Controls.Add(Me.cmbAiType)
        Me.Panel12.Location = New System.Drawing.Point(37, 319)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(296, 74)
        Me.Panel12.TabIndex = 24
        '
        'btnWrType
        '
        Me.btnWrType.Location = New System.Drawing.Point(243, 33)
        Me.btnWrType.Name = "btnWrType"
        Me.btnWrType.Size = New System.Drawing.Size(42, 23)
        Me.btnWrType.TabIndex = 13
        Me.btnWrType.Text = "Write"
        Me.btnWrType.UseVisualStyleBackColor = True
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(9, 9)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(44, 13)
        Me.Label163.TabIndex = 1
        Me.Label163.Text = "AI Type"
        '
        'cmbAiType
        '
        Me.cmbAiType.FormattingEnabled = True
        Me.cmbAiType.Items.AddRange(New Object() {"Current 4-20 mA", "Voltage 0-5   V", "Voltage 0-10 V"})
        Me.cmbAiType.Location = New System.Drawing.Point(80, 6)
        Me.cmbAiType.Name = "cmbAiType"
        Me.cmbAiType.Size = New System.Drawing.Size(206, 21)
        Me.cmbAiType.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel6.Controls.Add(Me.nudMaxUpload)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Location = New System.Drawing.Point(340, 109)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(222, 39)
        Me.Panel6.TabIndex = 3
        '
        'nudMaxUpload
        '
        Me.nudMaxUpload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudMaxUpload.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudMaxUpload.Location = New System.Drawing.Point(98, 9)
        Me.nudMaxUpload.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudMaxUpload.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMaxUpload.Name = "nudMaxUpload"
        Me.nudMaxUpload.Size = New System.Drawing.Size(89, 22)
        Me.nudMaxUpload.TabIndex = 0
        Me.nudMaxUpload.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 13)
        Me.Label11.TabIndex = 243
        Me.Label11.Text = "Maximum Upload"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel5.Controls.Add(Me.btnRecInx)
        Me.Panel5.Controls.Add(Me.Label36)
        Me.Panel5.Controls.Add(Me.Label34)
        Me.Panel5.Controls.Add(Me.txtFRecInx)
        Me.Panel5.Controls.Add(Me.txtRRecInx)
        Me.Panel5.Location = New System.Drawing.Point(340, 319)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(222, 69)
        Me.Panel5.TabIndex = 5
        '
        'btnRecInx
        '
        Me.btnRecInx.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRecInx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnRecInx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRecInx.Location = New System.Drawing.Point(90, 43)
        Me.btnRecInx.Name = "btnRecInx"
        Me.btnRecInx.Size = New System.Drawing.Size(43, 19)
        Me.btnRecInx.TabIndex = 2
        Me.btnRecInx.Text = "Write"
        Me.btnRecInx.UseVisualStyleBackColor = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(140, 1)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(54, 13)
        Me.Label36.TabIndex = 38
        Me.Label36.Text = "In Record"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(27, 2)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(62, 13)
        Me.Label34.TabIndex = 37
        Me.Label34.Text = "Out Record"
        '
        'txtFRecInx
        '
        Me.txtFRecInx.Location = New System.Drawing.Point(117, 17)
        Me.txtFRecInx.Name = "txtFRecInx"
        Me.txtFRecInx.Size = New System.Drawing.Size(100, 20)
        Me.txtFRecInx.TabIndex = 1
        '
        'txtRRecInx
        '
        Me.txtRRecInx.Location = New System.Drawing.Point(8, 17)
        Me.txtRRecInx.Name = "txtRRecInx"
        Me.txtRRecInx.Size = New System.Drawing.Size(100, 20)
        Me.txtRRecInx.TabIndex = 0
        '
        'pnlSetSerial
        '
        Me.pnlSetSerial.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlSetSerial.Controls.Add(Me.Label167)
        Me.pnlSetSerial.Controls.Add(Me.Label168)
        Me.pnlSetSerial.Controls.Add(Me.nudTgNum8)
        Me.pnlSetSerial.Controls.Add(Me.nudTgNum7)
        Me.pnlSetSerial.Controls.Add(Me.Label90)
        Me.pnlSetSerial.Controls.Add(Me.Label89)
        Me.pnlSetSerial.Controls.Add(Me.Label88)
        Me.pnlSetSerial.Controls.Add(Me.Label25)
        Me.pnlSetSerial.Controls.Add(Me.Label5)
        Me.pnlSetSerial.Controls.Add(Me.nudTgNum6)
        Me.pnlSetSerial.Controls.Add(Me.nudTgNum5)
        Me.pnlSetSerial.Controls.Add(Me.Label7)
        Me.pnlSetSerial.Controls.Add(Me.nudTgNum4)
        Me.pnlSetSerial.Controls.Add(Me.nudTgNum3)
        Me.pnlSetSerial.Controls.Add(Me.Label6)
        Me.pnlSetSerial.Controls.Add(Me.nudTgNum2)
        Me.pnlSetSerial.Controls.Add(Me.nudTgNum1)
        Me.pnlSetSerial.Location = New System.Drawing.Point(340, 192)
        Me.pnlSetSerial.Name = "pnlSetSerial"
        Me.pnlSetSerial.Size = New System.Drawing.Size(222, 119)
        Me.pnlSetSerial.TabIndex = 4
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label167.Location = New System.Drawing.Point(78, 83)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(15, 16)
        Me.Label167.TabIndex = 39
        Me.Label167.Text = "8"
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label168.Location = New System.Drawing.Point(8, 83)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(15, 16)
        Me.Label168.TabIndex = 37
        Me.Label168.Text = "7"
        '
        'nudTgNum8
        '
        Me.nudTgNum8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudTgNum8.Location = New System.Drawing.Point(97, 80)
        Me.nudTgNum8.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTgNum8.Name = "nudTgNum8"
        Me.nudTgNum8.Size = New System.Drawing.Size(47, 22)
        Me.nudTgNum8.TabIndex = 40
        Me.nudTgNum8.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudTgNum7
        '
        Me.nudTgNum7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudTgNum7.Location = New System.Drawing.Point(27, 80)
        Me.nudTgNum7.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTgNum7.Name = "nudTgNum7"
        Me.nudTgNum7.Size = New System.Drawing.Size(47, 22)
        Me.nudTgNum7.TabIndex = 38
        Me.nudTgNum7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.ForeColor = System.Drawing.Color.Blue
        Me.Label90.Location = New System.Drawing.Point(99, 5)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(26, 13)
        Me.Label90.TabIndex = 36
        Me.Label90.Text = "Tag"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label89.Location = New System.Drawing.Point(147, 55)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(15, 16)
        Me.Label89.TabIndex = 5
        Me.Label89.Text = "6"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label88.Location = New System.Drawing.Point(78, 55)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(15, 16)
        Me.Label88.TabIndex = 4
        Me.Label88.Text = "5"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label25.Location = New System.Drawing.Point(147, 25)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(15, 16)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.Location = New System.Drawing.Point(78, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "2"
        '
        'nudTgNum6
        '
        Me.nudTgNum6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudTgNum6.Location = New System.Drawing.Point(165, 52)
        Me.nudTgNum6.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTgNum6.Name = "nudTgNum6"
        Me.nudTgNum6.Size = New System.Drawing.Size(47, 22)
        Me.nudTgNum6.TabIndex = 5
        Me.nudTgNum6.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudTgNum5
        '
        Me.nudTgNum5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudTgNum5.Location = New System.Drawing.Point(97, 52)
        Me.nudTgNum5.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTgNum5.Name = "nudTgNum5"
        Me.nudTgNum5.Size = New System.Drawing.Size(47, 22)
        Me.nudTgNum5.TabIndex = 4
        Me.nudTgNum5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 16)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "4"
        '
        'nudTgNum4
        '
        Me.nudTgNum4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudTgNum4.Location = New System.Drawing.Point(27, 52)
        Me.nudTgNum4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTgNum4.Name = "nudTgNum4"
        Me.nudTgNum4.Size = New System.Drawing.Size(47, 22)
        Me.nudTgNum4.TabIndex = 3
        Me.nudTgNum4.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudTgNum3
        '
        Me.nudTgNum3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudTgNum3.Location = New System.Drawing.Point(165, 22)
        Me.nudTgNum3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTgNum3.Name = "nudTgNum3"
        Me.nudTgNum3.Size = New System.Drawing.Size(47, 22)
        Me.nudTgNum3.TabIndex = 2
        Me.nudTgNum3.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "1"
        '
        'nudTgNum2
        '
        Me.nudTgNum2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudTgNum2.Location = New System.Drawing.Point(97, 22)
        Me.nudTgNum2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTgNum2.Name = "nudTgNum2"
        Me.nudTgNum2.Size = New System.Drawing.Size(47, 22)
        Me.nudTgNum2.TabIndex = 1
        Me.nudTgNum2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudTgNum1
        '
        Me.nudTgNum1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudTgNum1.Location = New System.Drawing.Point(27, 22)
        Me.nudTgNum1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTgNum1.Name = "nudTgNum1"
        Me.nudTgNum1.Size = New System.Drawing.Size(47, 22)
        Me.nudTgNum1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Controls.Add(Me.btnWriteSerial)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtSerialNum)
        Me.Panel1.Location = New System.Drawing.Point(340, 77)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(222, 28)
        Me.Panel1.TabIndex = 2
        '
        'btnWriteSerial
        '
        Me.btnWriteSerial.Location = New System.Drawing.Point(158, 3)
        Me.btnWriteSerial.Name = "btnWriteSerial"
        Me.btnWriteSerial.Size = New System.Drawing.Size(42, 23)
        Me.btnWriteSerial.TabIndex = 1
        Me.btnWriteSerial.Text = "Write"
        Me.btnWriteSerial.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 16)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Serial Number"
        '
        'txtSerialNum
        '
        Me.txtSerialNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtSerialNum.Location = New System.Drawing.Point(100, 3)
        Me.txtSerialNum.MaxLength = 4
        Me.txtSerialNum.Name = "txtSerialNum"
        Me.txtSerialNum.Size = New System.Drawing.Size(53, 22)
        Me.txtSerialNum.TabIndex = 0
        Me.txtSerialNum.Text = "141_3G"
        '
        'pnlSetADC
        '
        Me.pnlSetADC.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlSetADC.Controls.Add(Me.btnTeachMinIn)
        Me.pnlSetADC.Controls.Add(Me.btnTeachMaxIn)
        Me.pnlSetADC.Controls.Add(Me.cmbTeachMinIn)
        Me.pnlSetADC.Controls.Add(Me.Label26)
        Me.pnlSetADC.Controls.Add(Me.cmbTeachMaxIn)
        Me.pnlSetADC.Controls.Add(Me.Label27)
        Me.pnlSetADC.Enabled = False
        Me.pnlSetADC.Location = New System.Drawing.Point(340, 22)
        Me.pnlSetADC.Name = "pnlSetADC"
        Me.pnlSetADC.Size = New System.Drawing.Size(222, 52)
        Me.pnlSetADC.TabIndex = 1
        '
        'btnTeachMinIn
        '
        Me.btnTeachMinIn.Location = New System.Drawing.Point(162, 26)
        Me.btnTeachMinIn.Name = "btnTeachMinIn"
        Me.btnTeachMinIn.Size = New System.Drawing.Size(50, 23)
        Me.btnTeachMinIn.TabIndex = 3
        Me.btnTeachMinIn.Text = "Teach"
        Me.btnTeachMinIn.UseVisualStyleBackColor = True
        '
        'btnTeachMaxIn
        '
        Me.btnTeachMaxIn.Location = New System.Drawing.Point(162, 2)
        Me.btnTeachMaxIn.Name = "btnTeachMaxIn"
        Me.btnTeachMaxIn.Size = New System.Drawing.Size(50, 23)
        Me.btnTeachMaxIn.TabIndex = 1
        Me.btnTeachMaxIn.Text = "Teach"
        Me.btnTeachMaxIn.UseVisualStyleBackColor = True
        '
        'cmbTeachMinIn
        '
        Me.cmbTeachMinIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTeachMinIn.FormattingEnabled = True
        Me.cmbTeachMinIn.Items.AddRange(New Object() {"Not Require", "1", "2", "3", "4"})
        Me.cmbTeachMinIn.Location = New System.Drawing.Point(73, 27)
        Me.cmbTeachMinIn.Name = "cmbTeachMinIn"
        Me.cmbTeachMinIn.Size = New System.Drawing.Size(83, 21)
        Me.cmbTeachMinIn.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label26.Location = New System.Drawing.Point(6, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(64, 16)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Max Input"
        '
        'cmbTeachMaxIn
        '
        Me.cmbTeachMaxIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTeachMaxIn.FormattingEnabled = True
        Me.cmbTeachMaxIn.Items.AddRange(New Object() {"Not Require", "1", "2", "3", "4"})
        Me.cmbTeachMaxIn.Location = New System.Drawing.Point(73, 3)
        Me.cmbTeachMaxIn.Name = "cmbTeachMaxIn"
        Me.cmbTeachMaxIn.Size = New System.Drawing.Size(83, 21)
        Me.cmbTeachMaxIn.TabIndex = 0
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 29)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 16)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "Min Input"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.Controls.Add(Me.Label55)
        Me.Panel2.Controls.Add(Me.lsvRegArm)
        Me.Panel2.Controls.Add(Me.Label54)
        Me.Panel2.Controls.Add(Me.lsvRegRec)
        Me.Panel2.Controls.Add(Me.Label53)
        Me.Panel2.Controls.Add(Me.lsvRegUp)
        Me.Panel2.Controls.Add(Me.Label52)
        Me.Panel2.Controls.Add(Me.lsvRegInput)
        Me.Panel2.Location = New System.Drawing.Point(37, 151)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(297, 162)
        Me.Panel2.TabIndex = 23
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.ForeColor = System.Drawing.Color.Blue
        Me.Label55.Location = New System.Drawing.Point(240, 2)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(33, 13)
        Me.Label55.TabIndex = 41
        Me.Label55.Text = "Alarm"
        Me.Label55.Visible = False
        '
        'lsvRegArm
        '
        Me.lsvRegArm.Location = New System.Drawing.Point(226, 16)
        Me.lsvRegArm.Name = "lsvRegArm"
        Me.lsvRegArm.Size = New System.Drawing.Size(61, 143)
        Me.lsvRegArm.TabIndex = 40
        Me.lsvRegArm.TabStop = False
        Me.lsvRegArm.UseCompatibleStateImageBehavior = False
        Me.lsvRegArm.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.ForeColor = System.Drawing.Color.Blue
        Me.Label54.Location = New System.Drawing.Point(162, 2)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(42, 13)
        Me.Label54.TabIndex = 39
        Me.Label54.Text = "Record"
        '
        'lsvRegRec
        '
        Me.lsvRegRec.Location = New System.Drawing.Point(153, 16)
        Me.lsvRegRec.Name = "lsvRegRec"
        Me.lsvRegRec.Size = New System.Drawing.Size(61, 143)
        Me.lsvRegRec.TabIndex = 38
        Me.lsvRegRec.TabStop = False
        Me.lsvRegRec.UseCompatibleStateImageBehavior = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.ForeColor = System.Drawing.Color.Blue
        Me.Label53.Location = New System.Drawing.Point(90, 2)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(41, 13)
        Me.Label53.TabIndex = 37
        Me.Label53.Text = "Upload"
        '
        'lsvRegUp
        '
        Me.lsvRegUp.Location = New System.Drawing.Point(80, 16)
        Me.lsvRegUp.Name = "lsvRegUp"
        Me.lsvRegUp.Size = New System.Drawing.Size(61, 143)
        Me.lsvRegUp.TabIndex = 36
        Me.lsvRegUp.TabStop = False
        Me.lsvRegUp.UseCompatibleStateImageBehavior = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.ForeColor = System.Drawing.Color.Blue
        Me.Label52.Location = New System.Drawing.Point(22, 2)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(31, 13)
        Me.Label52.TabIndex = 35
        Me.Label52.Text = "Input"
        '
        'lsvRegInput
        '
        Me.lsvRegInput.Location = New System.Drawing.Point(7, 16)
        Me.lsvRegInput.Name = "lsvRegInput"
        Me.lsvRegInput.Size = New System.Drawing.Size(61, 143)
        Me.lsvRegInput.TabIndex = 0
        Me.lsvRegInput.TabStop = False
        Me.lsvRegInput.UseCompatibleStateImageBehavior = False
        '
        'pnlSetAiScal
        '
        Me.pnlSetAiScal.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlSetAiScal.Controls.Add(Me.btnAi4Cal)
        Me.pnlSetAiScal.Controls.Add(Me.btnAi2Cal)
        Me.pnlSetAiScal.Controls.Add(Me.txtAi4Zero)
        Me.pnlSetAiScal.Controls.Add(Me.txtAi4Span)
        Me.pnlSetAiScal.Controls.Add(Me.txtAi3Zero)
        Me.pnlSetAiScal.Controls.Add(Me.txtAi3Span)
        Me.pnlSetAiScal.Controls.Add(Me.Label83)
        Me.pnlSetAiScal.Controls.Add(Me.Label84)
        Me.pnlSetAiScal.Controls.Add(Me.btnAi3Cal)
        Me.pnlSetAiScal.Controls.Add(Me.txtAi2Zero)
        Me.pnlSetAiScal.Controls.Add(Me.txtAi2Span)
        Me.pnlSetAiScal.Controls.Add(Me.Label50)
        Me.pnlSetAiScal.Controls.Add(Me.txtAi1Zero)
        Me.pnlSetAiScal.Controls.Add(Me.Label51)
        Me.pnlSetAiScal.Controls.Add(Me.txtAi1Span)
        Me.pnlSetAiScal.Controls.Add(Me.Label49)
        Me.pnlSetAiScal.Controls.Add(Me.Label48)
        Me.pnlSetAiScal.Controls.Add(Me.btnAi1Cal)
        Me.pnlSetAiScal.Location = New System.Drawing.Point(37, 22)
        Me.pnlSetAiScal.Name = "pnlSetAiScal"
        Me.pnlSetAiScal.Size = New System.Drawing.Size(297, 125)
        Me.pnlSetAiScal.TabIndex = 0
        '
        'btnAi4Cal
        '
        Me.btnAi4Cal.Location = New System.Drawing.Point(246, 92)
        Me.btnAi4Cal.Name = "btnAi4Cal"
        Me.btnAi4Cal.Size = New System.Drawing.Size(43, 20)
        Me.btnAi4Cal.TabIndex = 11
        Me.btnAi4Cal.Text = "Write"
        Me.btnAi4Cal.UseVisualStyleBackColor = True
        '
        'btnAi2Cal
        '
        Me.btnAi2Cal.Location = New System.Drawing.Point(246, 49)
        Me.btnAi2Cal.Name = "btnAi2Cal"
        Me.btnAi2Cal.Size = New System.Drawing.Size(43, 20)
        Me.btnAi2Cal.TabIndex = 5
        Me.btnAi2Cal.Text = "Write"
        Me.btnAi2Cal.UseVisualStyleBackColor = True
        '
        'txtAi4Zero
        '
        Me.txtAi4Zero.Location = New System.Drawing.Point(140, 90)
        Me.txtAi4Zero.Name = "txtAi4Zero"
        Me.txtAi4Zero.Size = New System.Drawing.Size(100, 20)
        Me.txtAi4Zero.TabIndex = 10
        '
        'txtAi4Span
        '
        Me.txtAi4Span.Location = New System.Drawing.Point(34, 90)
        Me.txtAi4Span.Name = "txtAi4Span"
        Me.txtAi4Span.Size = New System.Drawing.Size(100, 20)
        Me.txtAi4Span.TabIndex = 9
        '
        'txtAi3Zero
        '
        Me.txtAi3Zero.Location = New System.Drawing.Point(140, 69)
        Me.txtAi3Zero.Name = "txtAi3Zero"
        Me.txtAi3Zero.Size = New System.Drawing.Size(100, 20)
        Me.txtAi3Zero.TabIndex = 7
        '
        'txtAi3Span
        '
        Me.txtAi3Span.Location = New System.Drawing.Point(34, 69)
        Me.txtAi3Span.Name = "txtAi3Span"
        Me.txtAi3Span.Size = New System.Drawing.Size(100, 20)
        Me.txtAi3Span.TabIndex = 6
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.ForeColor = System.Drawing.Color.Blue
        Me.Label83.Location = New System.Drawing.Point(5, 95)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(25, 13)
        Me.Label83.TabIndex = 53
        Me.Label83.Text = "Ai 4"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.ForeColor = System.Drawing.Color.Blue
        Me.Label84.Location = New System.Drawing.Point(5, 73)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(25, 13)
        Me.Label84.TabIndex = 50
        Me.Label84.Text = "Ai 3"
        '
        'btnAi3Cal
        '
        Me.btnAi3Cal.Location = New System.Drawing.Point(246, 70)
        Me.btnAi3Cal.Name = "btnAi3Cal"
        Me.btnAi3Cal.Size = New System.Drawing.Size(43, 20)
        Me.btnAi3Cal.TabIndex = 8
        Me.btnAi3Cal.Text = "Write"
        Me.btnAi3Cal.UseVisualStyleBackColor = True
        '
        'txtAi2Zero
        '
        Me.txtAi2Zero.Location = New System.Drawing.Point(140, 48)
        Me.txtAi2Zero.Name = "txtAi2Zero"
        Me.txtAi2Zero.Size = New System.Drawing.Size(100, 20)
        Me.txtAi2Zero.TabIndex = 4
        '
        'txtAi2Span
        '
        Me.txtAi2Span.Location = New System.Drawing.Point(34, 48)
        Me.txtAi2Span.Name = "txtAi2Span"
        Me.txtAi2Span.Size = New System.Drawing.Size(100, 20)
        Me.txtAi2Span.TabIndex = 3
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(176, 11)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(29, 13)
        Me.Label50.TabIndex = 44
        Me.Label50.Text = "Zero"
        '
        'txtAi1Zero
        '
        Me.txtAi1Zero.Location = New System.Drawing.Point(140, 27)
        Me.txtAi1Zero.Name = "txtAi1Zero"
        Me.txtAi1Zero.Size = New System.Drawing.Size(100, 20)
        Me.txtAi1Zero.TabIndex = 1
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(68, 11)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(32, 13)
        Me.Label51.TabIndex = 42
        Me.Label51.Text = "Span"
        '
        'txtAi1Span
        '
        Me.txtAi1Span.Location = New System.Drawing.Point(34, 27)
        Me.txtAi1Span.Name = "txtAi1Span"
        Me.txtAi1Span.Size = New System.Drawing.Size(100, 20)
        Me.txtAi1Span.TabIndex = 0
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.ForeColor = System.Drawing.Color.Blue
        Me.Label49.Location = New System.Drawing.Point(5, 52)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(25, 13)
        Me.Label49.TabIndex = 6
        Me.Label49.Text = "Ai 2"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.ForeColor = System.Drawing.Color.Blue
        Me.Label48.Location = New System.Drawing.Point(5, 30)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(25, 13)
        Me.Label48.TabIndex = 34
        Me.Label48.Text = "Ai 1"
        '
        'btnAi1Cal
        '
        Me.btnAi1Cal.Location = New System.Drawing.Point(246, 27)
        Me.btnAi1Cal.Name = "btnAi1Cal"
        Me.btnAi1Cal.Size = New System.Drawing.Size(43, 20)
        Me.btnAi1Cal.TabIndex = 2
        Me.btnAi1Cal.Text = "Write"
        Me.btnAi1Cal.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 57600
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.RtsEnable = True
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.tspb1})
        Me.ToolStripStatusLabel2.Location = New System.Drawing.Point(0, 490)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(608, 22)
        Me.ToolStripStatusLabel2.SizingGrip = False
        Me.ToolStripStatusLabel2.TabIndex = 72
        Me.ToolStripStatusLabel2.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(630, 17)
        Me.ToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tspb1
        '
        Me.tspb1.AutoSize = False
        Me.tspb1.Maximum = 20
        Me.tspb1.Name = "tspb1"
        Me.tspb1.Size = New System.Drawing.Size(100, 16)
        Me.tspb1.Visible = False
        '
        'tspTool
        '
        Me.tspTool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOpen, Me.tsbSave, Me.ToolStripSeparator2, Me.tsbWrite, Me.tsbRead, Me.tsbReboot, Me.tsbRTC, Me.tsbChkMdm, Me.ToolStripSeparator10, Me.tsbCon, Me.ToolStripSeparator9})
        Me.tspTool.Location = New System.Drawing.Point(0, 24)
        Me.tspTool.Name = "tspTool"
        Me.tspTool.Size = New System.Drawing.Size(608, 25)
        Me.tspTool.TabIndex = 1
        Me.tspTool.Text = "ToolStrip1"
        '
        'tsbOpen
        '
        Me.tsbOpen.Image = CType(resources.GetObject("tsbOpen.Image"), System.Drawing.Image)
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(56, 22)
        Me.tsbOpen.Text = "Open"
        Me.tsbOpen.ToolTipText = "Open File Configuration"
        '
        'tsbSave
        '
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(51, 22)
        Me.tsbSave.Text = "Save"
        Me.tsbSave.ToolTipText = "Save  File Configuration"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbWrite
        '
        Me.tsbWrite.Enabled = False
        Me.tsbWrite.Image = CType(resources.GetObject("tsbWrite.Image"), System.Drawing.Image)
        Me.tsbWrite.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWrite.Name = "tsbWrite"
        Me.tsbWrite.Size = New System.Drawing.Size(55, 22)
        Me.tsbWrite.Text = "Write"
        Me.tsbWrite.ToolTipText = "Write Module Configuration"
        '
        'tsbRead
        '
        Me.tsbRead.Enabled = False
        Me.tsbRead.Image = CType(resources.GetObject("tsbRead.Image"), System.Drawing.Image)
        Me.tsbRead.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRead.Name = "tsbRead"
        Me.tsbRead.Size = New System.Drawing.Size(53, 22)
        Me.tsbRead.Text = "Read"
        Me.tsbRead.ToolTipText = "Read Module Configuration"
        '
        'tsbReboot
        '
        Me.tsbReboot.Enabled = False
        Me.tsbReboot.Image = CType(resources.GetObject("tsbReboot.Image"), System.Drawing.Image)
        Me.tsbReboot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReboot.Name = "tsbReboot"
        Me.tsbReboot.Size = New System.Drawing.Size(65, 22)
        Me.tsbReboot.Text = "Reboot"
        Me.tsbReboot.ToolTipText = "Reboot Module"
        '
        'tsbRTC
        '
        Me.tsbRTC.Enabled = False
        Me.tsbRTC.Image = CType(resources.GetObject("tsbRTC.Image"), System.Drawing.Image)
        Me.tsbRTC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRTC.Name = "tsbRTC"
        Me.tsbRTC.Size = New System.Drawing.Size(49, 22)
        Me.tsbRTC.Text = "RTC"
        '
        'tsbChkMdm
        '
        Me.tsbChkMdm.Enabled = False
        Me.tsbChkMdm.Name = "tsbChkMdm"
        Me.tsbChkMdm.Text = "Check Modem"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCon
        '
        Me.tsbCon.Image = CType(resources.GetObject("tsbCon.Image"), System.Drawing.Image)
        Me.tsbCon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCon.Name = "tsbCon"
        Me.tsbCon.Size = New System.Drawing.Size(72, 22)
        Me.tsbCon.Text = "Connect"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator9.Visible = False
        '
        'msp1
        '
        Me.msp1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiModule, Me.tsmiTool, Me.tsmiHelp})
        Me.msp1.Location = New System.Drawing.Point(0, 0)
        Me.msp1.Name = "msp1"
        Me.msp1.Size = New System.Drawing.Size(608, 24)
        Me.msp1.TabIndex = 0
        Me.msp1.Text = "MenuStrip1"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOpen, Me.tsmiSave, Me.ToolStripSeparator5, Me.tsmiLdData, Me.ToolStripSeparator4, Me.tsmiImport, Me.tsmiExport, Me.ToolStripSeparator7, Me.tsmiExit})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmiFile.Text = "&File"
        '
        'tsmiOpen
        '
        Me.tsmiOpen.Image = CType(resources.GetObject("tsmiOpen.Image"), System.Drawing.Image)
        Me.tsmiOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiOpen.Name = "tsmiOpen"
        Me.tsmiOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tsmiOpen.Size = New System.Drawing.Size(215, 22)
        Me.tsmiOpen.Text = "&Open File Config..."
        Me.tsmiOpen.ToolTipText = "Open File Configuration"
        '
        'tsmiSave
        '
        Me.tsmiSave.Image = CType(resources.GetObject("tsmiSave.Image"), System.Drawing.Image)
        Me.tsmiSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiSave.Name = "tsmiSave"
        Me.tsmiSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmiSave.Size = New System.Drawing.Size(215, 22)
        Me.tsmiSave.Text = "&Save File Config"
        Me.tsmiSave.ToolTipText = "Save  File Configuration"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(212, 6)
        '
        'tsmiLdData
        '
        Me.tsmiLdData.Enabled = False
        Me.tsmiLdData.Image = CType(resources.GetObject("tsmiLdData.Image"), System.Drawing.Image)
        Me.tsmiLdData.Name = "tsmiLdData"
        Me.tsmiLdData.Size = New System.Drawing.Size(215, 22)
        Me.tsmiLdData.Text = "Save File Data"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(212, 6)
        '
        'tsmiImport
        '
        Me.tsmiImport.Image = My.Resources.Resources.icon_document_table_import
        Me.tsmiImport.Name = "tsmiImport"
        Me.tsmiImport.Size = New System.Drawing.Size(215, 22)
        Me.tsmiImport.Text = "Import Hex File"
        '
        'tsmiExport
        '
        Me.tsmiExport.Image = My.Resources.Resources.icon_document_table_export
        Me.tsmiExport.Name = "tsmiExport"
        Me.tsmiExport.Size = New System.Drawing.Size(215, 22)
        Me.tsmiExport.Text = "Export Hex File"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(212, 6)
        '
        'tsmiExit
        '
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Size = New System.Drawing.Size(215, 22)
        Me.tsmiExit.Text = "E&xit"
        Me.tsmiExit.ToolTipText = "End Program"
        '
        'tsmiModule
        '
        Me.tsmiModule.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRead, Me.tsmiWrite, Me.ToolStripSeparator6, Me.tsmiReboot, Me.ToolStripSeparator3, Me.tsmiAdv})
        Me.tsmiModule.Name = "tsmiModule"
        Me.tsmiModule.Size = New System.Drawing.Size(60, 20)
        Me.tsmiModule.Text = "&Module"
        '
        'tsmiRead
        '
        Me.tsmiRead.Enabled = False
        Me.tsmiRead.Image = CType(resources.GetObject("tsmiRead.Image"), System.Drawing.Image)
        Me.tsmiRead.Name = "tsmiRead"
        Me.tsmiRead.Size = New System.Drawing.Size(160, 22)
        Me.tsmiRead.Text = "&Read Module"
        Me.tsmiRead.ToolTipText = "Read Module Configuration"
        '
        'tsmiWrite
        '
        Me.tsmiWrite.Enabled = False
        Me.tsmiWrite.Image = CType(resources.GetObject("tsmiWrite.Image"), System.Drawing.Image)
        Me.tsmiWrite.Name = "tsmiWrite"
        Me.tsmiWrite.Size = New System.Drawing.Size(160, 22)
        Me.tsmiWrite.Text = "&Write Module"
        Me.tsmiWrite.ToolTipText = "Write Module Configuration"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(157, 6)
        '
        'tsmiReboot
        '
        Me.tsmiReboot.Enabled = False
        Me.tsmiReboot.Image = CType(resources.GetObject("tsmiReboot.Image"), System.Drawing.Image)
        Me.tsmiReboot.Name = "tsmiReboot"
        Me.tsmiReboot.Size = New System.Drawing.Size(160, 22)
        Me.tsmiReboot.Text = "Reboot"
        Me.tsmiReboot.ToolTipText = "Reboot Module"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(157, 6)
        '
        'tsmiAdv
        '
        Me.tsmiAdv.Name = "tsmiAdv"
        Me.tsmiAdv.Size = New System.Drawing.Size(160, 22)
        Me.tsmiAdv.Text = "Advance Setting"
    End Sub

End Class
