Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.txtAi8MsgNor.Location = New System.Drawing.Point(117, 50)
        Me.txtAi8MsgNor.MaxLength = 64
        Me.txtAi8MsgNor.Name = "txtAi8MsgNor"
        Me.txtAi8MsgNor.Size = New System.Drawing.Size(308, 20)
        Me.txtAi8MsgNor.TabIndex = 257
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label151.ForeColor = System.Drawing.Color.Blue
        Me.Label151.Location = New System.Drawing.Point(26, 53)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(86, 13)
        Me.Label151.TabIndex = 256
        Me.Label151.Text = "Normal Message"
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label125.ForeColor = System.Drawing.Color.Blue
        Me.Label125.Location = New System.Drawing.Point(286, 6)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(55, 13)
        Me.Label125.TabIndex = 255
        Me.Label125.Text = "Hysteresis"
        Me.txtAi8MsgArm.Location = New System.Drawing.Point(117, 26)
        Me.txtAi8MsgArm.MaxLength = 64
        Me.txtAi8MsgArm.Name = "txtAi8MsgArm"
        Me.txtAi8MsgArm.Size = New System.Drawing.Size(308, 20)
        Me.txtAi8MsgArm.TabIndex = 6
        Me.nudAi8Hys.DecimalPlaces = 3
        Me.nudAi8Hys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi8Hys.Location = New System.Drawing.Point(354, 4)
        Me.nudAi8Hys.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.nudAi8Hys.Name = "nudAi8Hys"
        Me.nudAi8Hys.Size = New System.Drawing.Size(71, 20)
        Me.nudAi8Hys.TabIndex = 1
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.Blue
        Me.Label123.Location = New System.Drawing.Point(26, 29)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(79, 13)
        Me.Label123.TabIndex = 254
        Me.Label123.Text = "Alarm Message"
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label126.ForeColor = System.Drawing.Color.Blue
        Me.Label126.Location = New System.Drawing.Point(157, 6)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(46, 13)
        Me.Label126.TabIndex = 253
        Me.Label126.Text = "Setpoint"
        Me.nudAi8Sp.DecimalPlaces = 3
        Me.nudAi8Sp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi8Sp.Location = New System.Drawing.Point(209, 4)
        Me.nudAi8Sp.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAi8Sp.Name = "nudAi8Sp"
        Me.nudAi8Sp.Size = New System.Drawing.Size(71, 20)
        Me.nudAi8Sp.TabIndex = 0
        Me.nudAi8Sp.Tag = ""
        Me.pnlAi7ArmHide.Controls.Add(Me.cmbAi7ArmMode)
        Me.pnlAi7ArmHide.Controls.Add(Me.txtAi7MsgNor)
        Me.pnlAi7ArmHide.Controls.Add(Me.Label122)
        Me.pnlAi7ArmHide.Controls.Add(Me.Label131)
        Me.pnlAi7ArmHide.Controls.Add(Me.nudAi7Hys)
        Me.pnlAi7ArmHide.Controls.Add(Me.txtAi7MsgArm)
        Me.pnlAi7ArmHide.Controls.Add(Me.Label132)
        Me.pnlAi7ArmHide.Controls.Add(Me.nudAi7Sp)
        Me.pnlAi7ArmHide.Controls.Add(Me.Label133)
        Me.pnlAi7ArmHide.Controls.Add(Me.Label124)
        Me.pnlAi7ArmHide.Location = New System.Drawing.Point(0, 20)
        Me.pnlAi7ArmHide.Name = "pnlAi7ArmHide"
        Me.pnlAi7ArmHide.Size = New System.Drawing.Size(435, 73)
        Me.pnlAi7ArmHide.TabIndex = 3
        Me.cmbAi7ArmMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAi7ArmMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbAi7ArmMode.FormattingEnabled = True
        Me.cmbAi7ArmMode.Items.AddRange(New Object() {"Low", "High"})
        Me.cmbAi7ArmMode.Location = New System.Drawing.Point(75, 3)
        Me.cmbAi7ArmMode.Name = "cmbAi7ArmMode"
        Me.cmbAi7ArmMode.Size = New System.Drawing.Size(64, 21)
        Me.cmbAi7ArmMode.TabIndex = 1
        Me.txtAi7MsgNor.Location = New System.Drawing.Point(117, 50)
        Me.txtAi7MsgNor.MaxLength = 64
        Me.txtAi7MsgNor.Name = "txtAi7MsgNor"
        Me.txtAi7MsgNor.Size = New System.Drawing.Size(308, 20)
        Me.txtAi7MsgNor.TabIndex = 7
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.Blue
        Me.Label122.Location = New System.Drawing.Point(26, 53)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(86, 13)
        Me.Label122.TabIndex = 255
        Me.Label122.Text = "Normal Message"
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label131.ForeColor = System.Drawing.Color.Blue
        Me.Label131.Location = New System.Drawing.Point(286, 6)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(55, 13)
        Me.Label131.TabIndex = 11
        Me.Label131.Text = "Hysteresis"
        Me.nudAi7Hys.DecimalPlaces = 3
        Me.nudAi7Hys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi7Hys.Location = New System.Drawing.Point(354, 4)
        Me.nudAi7Hys.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.nudAi7Hys.Name = "nudAi7Hys"
        Me.nudAi7Hys.Size = New System.Drawing.Size(71, 20)
        Me.nudAi7Hys.TabIndex = 1
        Me.txtAi7MsgArm.Location = New System.Drawing.Point(117, 26)
        Me.txtAi7MsgArm.MaxLength = 64
        Me.txtAi7MsgArm.Name = "txtAi7MsgArm"
        Me.txtAi7MsgArm.Size = New System.Drawing.Size(308, 20)
        Me.txtAi7MsgArm.TabIndex = 5
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label132.ForeColor = System.Drawing.Color.Blue
        Me.Label132.Location = New System.Drawing.Point(157, 6)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(46, 13)
        Me.Label132.TabIndex = 9
        Me.Label132.Text = "Setpoint"
        Me.nudAi7Sp.DecimalPlaces = 3
        Me.nudAi7Sp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi7Sp.Location = New System.Drawing.Point(209, 3)
        Me.nudAi7Sp.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAi7Sp.Name = "nudAi7Sp"
        Me.nudAi7Sp.Size = New System.Drawing.Size(71, 20)
        Me.nudAi7Sp.TabIndex = 0
        Me.nudAi7Sp.Tag = ""
        Me.Label133.AutoSize = True
        Me.Label133.ForeColor = System.Drawing.Color.Blue
        Me.Label133.Location = New System.Drawing.Point(25, 6)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(34, 13)
        Me.Label133.TabIndex = 2
        Me.Label133.Text = "Mode"
        Me.Label124.AutoSize = True
        Me.Label124.ForeColor = System.Drawing.Color.Blue
        Me.Label124.Location = New System.Drawing.Point(26, 29)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(79, 13)
        Me.Label124.TabIndex = 253
        Me.Label124.Text = "Alarm Message"
        Me.pnlAi4Alarm.Controls.Add(Me.lblAi4Arm)
        Me.pnlAi4Alarm.Controls.Add(Me.Label129)
        Me.pnlAi4Alarm.Controls.Add(Me.Label128)
        Me.pnlAi4Alarm.Controls.Add(Me.nudAi4ArmTmOut)
        Me.pnlAi4Alarm.Controls.Add(Me.Label127)
        Me.pnlAi4Alarm.Location = New System.Drawing.Point(3, 3)
        Me.pnlAi4Alarm.Name = "pnlAi4Alarm"
        Me.pnlAi4Alarm.Size = New System.Drawing.Size(435, 223)
        Me.pnlAi4Alarm.TabIndex = 0
        Me.lblAi4Arm.AutoSize = True
        Me.lblAi4Arm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAi4Arm.Location = New System.Drawing.Point(72, 7)
        Me.lblAi4Arm.Name = "lblAi4Arm"
        Me.lblAi4Arm.Size = New System.Drawing.Size(40, 13)
        Me.lblAi4Arm.TabIndex = 1
        Me.lblAi4Arm.Text = "Analog"
        Me.Label129.AutoSize = True
        Me.Label129.ForeColor = System.Drawing.Color.Blue
        Me.Label129.Location = New System.Drawing.Point(26, 7)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(35, 13)
        Me.Label129.TabIndex = 0
        Me.Label129.Text = "Name"
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label128.ForeColor = System.Drawing.Color.Blue
        Me.Label128.Location = New System.Drawing.Point(206, 7)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(90, 13)
        Me.Label128.TabIndex = 14
        Me.Label128.Text = "Alarm when delay"
        Me.nudAi4ArmTmOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi4ArmTmOut.Location = New System.Drawing.Point(302, 5)
        Me.nudAi4ArmTmOut.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudAi4ArmTmOut.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAi4ArmTmOut.Name = "nudAi4ArmTmOut"
        Me.nudAi4ArmTmOut.Size = New System.Drawing.Size(57, 20)
        Me.nudAi4ArmTmOut.TabIndex = 2
        Me.nudAi4ArmTmOut.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label127.ForeColor = System.Drawing.Color.Maroon
        Me.Label127.Location = New System.Drawing.Point(372, 5)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(53, 16)
        Me.Label127.TabIndex = 248
        Me.Label127.Text = "second"
        Me.tbpDi1Alarm.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbpDi1Alarm.Controls.Add(Me.Panel3)
        Me.tbpDi1Alarm.Location = New System.Drawing.Point(4, 22)
        Me.tbpDi1Alarm.Name = "tbpDi1Alarm"
        Me.tbpDi1Alarm.Size = New System.Drawing.Size(441, 229)
        Me.tbpDi1Alarm.TabIndex = 2
        Me.tbpDi1Alarm.Text = "CT1"
        Me.tbpDi1Alarm.UseVisualStyleBackColor = True
        Me.Panel3.Controls.Add(Me.pnlDi1SubAlarm)
        Me.Panel3.Controls.Add(Me.Label159)
        Me.Panel3.Controls.Add(Me.lblCt1Arm)
        Me.Panel3.Controls.Add(Me.chkDi1Arm)
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(435, 226)
        Me.Panel3.TabIndex = 2
        Me.pnlDi1SubAlarm.Controls.Add(Me.pnlDi1Hide)
        Me.pnlDi1SubAlarm.Controls.Add(Me.lblBi1MsgLo)
        Me.pnlDi1SubAlarm.Controls.Add(Me.nudCt1Sp)
        Me.pnlDi1SubAlarm.Controls.Add(Me.txtBi1MsgHi)
        Me.pnlDi1SubAlarm.Controls.Add(Me.txtBi1MsgLo)
        Me.pnlDi1SubAlarm.Controls.Add(Me.Label156)
        Me.pnlDi1SubAlarm.Controls.Add(Me.Label157)
        Me.pnlDi1SubAlarm.Enabled = False
        Me.pnlDi1SubAlarm.Location = New System.Drawing.Point(0, 55)
        Me.pnlDi1SubAlarm.Name = "pnlDi1SubAlarm"
        Me.pnlDi1SubAlarm.Size = New System.Drawing.Size(435, 143)
        Me.pnlDi1SubAlarm.TabIndex = 2
        Me.pnlDi1Hide.Controls.Add(Me.Label153)
        Me.pnlDi1Hide.Controls.Add(Me.nudDi1ArmTmOut)
        Me.pnlDi1Hide.Controls.Add(Me.Label154)
        Me.pnlDi1Hide.Location = New System.Drawing.Point(9, 0)
        Me.pnlDi1Hide.Name = "pnlDi1Hide"
        Me.pnlDi1Hide.Size = New System.Drawing.Size(416, 30)
        Me.pnlDi1Hide.TabIndex = 2
        Me.pnlDi1Hide.Visible = False
        Me.Label153.AutoSize = True
        Me.Label153.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label153.ForeColor = System.Drawing.Color.Maroon
        Me.Label153.Location = New System.Drawing.Point(174, 7)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(53, 16)
        Me.Label153.TabIndex = 268
        Me.Label153.Text = "second"
        Me.nudDi1ArmTmOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudDi1ArmTmOut.Location = New System.Drawing.Point(111, 5)
        Me.nudDi1ArmTmOut.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudDi1ArmTmOut.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDi1ArmTmOut.Name = "nudDi1ArmTmOut"
        Me.nudDi1ArmTmOut.Size = New System.Drawing.Size(57, 20)
        Me.nudDi1ArmTmOut.TabIndex = 0
        Me.nudDi1ArmTmOut.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Label154.AutoSize = True
        Me.Label154.ForeColor = System.Drawing.Color.Blue
        Me.Label154.Location = New System.Drawing.Point(17, 7)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(90, 13)
        Me.Label154.TabIndex = 265
        Me.Label154.Text = "Alarm when delay"
        Me.lblBi1MsgLo.AutoSize = True
        Me.lblBi1MsgLo.ForeColor = System.Drawing.Color.Blue
        Me.lblBi1MsgLo.Location = New System.Drawing.Point(26, 62)
        Me.lblBi1MsgLo.Name = "lblBi1MsgLo"
        Me.lblBi1MsgLo.Size = New System.Drawing.Size(73, 13)
        Me.lblBi1MsgLo.TabIndex = 258
        Me.lblBi1MsgLo.Text = "Low Message"
        Me.nudCt1Sp.DecimalPlaces = 3
        Me.nudCt1Sp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudCt1Sp.Location = New System.Drawing.Point(117, 6)
        Me.nudCt1Sp.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.nudCt1Sp.Name = "nudCt1Sp"
        Me.nudCt1Sp.Size = New System.Drawing.Size(84, 20)
        Me.nudCt1Sp.TabIndex = 2
        Me.nudCt1Sp.Tag = ""
        Me.txtBi1MsgHi.Location = New System.Drawing.Point(117, 32)
        Me.txtBi1MsgHi.MaxLength = 64
        Me.txtBi1MsgHi.Name = "txtBi1MsgHi"
        Me.txtBi1MsgHi.Size = New System.Drawing.Size(308, 20)
        Me.txtBi1MsgHi.TabIndex = 3
        Me.txtBi1MsgLo.Location = New System.Drawing.Point(117, 59)
        Me.txtBi1MsgLo.MaxLength = 64
        Me.txtBi1MsgLo.Name = "txtBi1MsgLo"
        Me.txtBi1MsgLo.Size = New System.Drawing.Size(308, 20)
        Me.txtBi1MsgLo.TabIndex = 4
        Me.Label156.AutoSize = True
        Me.Label156.ForeColor = System.Drawing.Color.Blue
        Me.Label156.Location = New System.Drawing.Point(26, 35)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(75, 13)
        Me.Label156.TabIndex = 258
        Me.Label156.Text = "High Message"
        Me.Label157.AutoSize = True
        Me.Label157.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label157.ForeColor = System.Drawing.Color.Blue
        Me.Label157.Location = New System.Drawing.Point(26, 8)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(46, 13)
        Me.Label157.TabIndex = 3
        Me.Label157.Text = "Setpoint"
        Me.Label159.AutoSize = True
        Me.Label159.ForeColor = System.Drawing.Color.Blue
        Me.Label159.Location = New System.Drawing.Point(26, 11)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(35, 13)
        Me.Label159.TabIndex = 0
        Me.Label159.Text = "Name"
        Me.lblCt1Arm.AutoSize = True
        Me.lblCt1Arm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCt1Arm.Location = New System.Drawing.Point(80, 11)
        Me.lblCt1Arm.Name = "lblCt1Arm"
        Me.lblCt1Arm.Size = New System.Drawing.Size(40, 13)
        Me.lblCt1Arm.TabIndex = 1
        Me.lblCt1Arm.Text = "Analog"
        Me.chkDi1Arm.AutoSize = True
        Me.chkDi1Arm.ForeColor = System.Drawing.Color.Blue
        Me.chkDi1Arm.Location = New System.Drawing.Point(29, 32)
        Me.chkDi1Arm.Name = "chkDi1Arm"
        Me.chkDi1Arm.Size = New System.Drawing.Size(111, 17)
        Me.chkDi1Arm.TabIndex = 0
        Me.chkDi1Arm.Text = "Enable Alarm CT1"
        Me.chkDi1Arm.UseVisualStyleBackColor = True
        Me.tbpDi2Alarm.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbpDi2Alarm.Controls.Add(Me.pnlDi2Alarm)
        Me.tbpDi2Alarm.Location = New System.Drawing.Point(4, 22)
        Me.tbpDi2Alarm.Name = "tbpDi2Alarm"
        Me.tbpDi2Alarm.Size = New System.Drawing.Size(441, 229)
        Me.tbpDi2Alarm.TabIndex = 3
        Me.tbpDi2Alarm.Text = "CT2"
        Me.tbpDi2Alarm.UseVisualStyleBackColor = True
        Me.pnlDi2Alarm.Controls.Add(Me.pnlDi2SubAlarm)
        Me.pnlDi2Alarm.Controls.Add(Me.chkDi2Arm)
        Me.pnlDi2Alarm.Controls.Add(Me.lblCt2Arm)
        Me.pnlDi2Alarm.Controls.Add(Me.Label136)
        Me.pnlDi2Alarm.Location = New System.Drawing.Point(3, 3)
        Me.pnlDi2Alarm.Name = "pnlDi2Alarm"
        Me.pnlDi2Alarm.Size = New System.Drawing.Size(435, 226)
        Me.pnlDi2Alarm.TabIndex = 0
        Me.pnlDi2SubAlarm.Controls.Add(Me.pnlDi2Hide)
        Me.pnlDi2SubAlarm.Controls.Add(Me.txtBi2MsgLo)
        Me.pnlDi2SubAlarm.Controls.Add(Me.txtBi2MsgHi)
        Me.pnlDi2SubAlarm.Controls.Add(Me.lblBi2MsgLo)
        Me.pnlDi2SubAlarm.Controls.Add(Me.Label64)
        Me.pnlDi2SubAlarm.Controls.Add(Me.Label138)
        Me.pnlDi2SubAlarm.Controls.Add(Me.nudCt2Sp)
        Me.pnlDi2SubAlarm.Enabled = False
        Me.pnlDi2SubAlarm.Location = New System.Drawing.Point(0, 55)
        Me.pnlDi2SubAlarm.Name = "pnlDi2SubAlarm"
        Me.pnlDi2SubAlarm.Size = New System.Drawing.Size(435, 143)
        Me.pnlDi2SubAlarm.TabIndex = 2
        Me.pnlDi2Hide.Controls.Add(Me.Label107)
        Me.pnlDi2Hide.Controls.Add(Me.nudDi2ArmTmOut)
        Me.pnlDi2Hide.Controls.Add(Me.Label137)
        Me.pnlDi2Hide.Location = New System.Drawing.Point(9, 0)
        Me.pnlDi2Hide.Name = "pnlDi2Hide"
        Me.pnlDi2Hide.Size = New System.Drawing.Size(416, 30)
        Me.pnlDi2Hide.TabIndex = 2
        Me.pnlDi2Hide.Visible = False
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.Maroon
        Me.Label107.Location = New System.Drawing.Point(174, 7)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(53, 16)
        Me.Label107.TabIndex = 268
        Me.Label107.Text = "second"
        Me.nudDi2ArmTmOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudDi2ArmTmOut.Location = New System.Drawing.Point(111, 5)
        Me.nudDi2ArmTmOut.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudDi2ArmTmOut.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDi2ArmTmOut.Name = "nudDi2ArmTmOut"
        Me.nudDi2ArmTmOut.Size = New System.Drawing.Size(57, 20)
        Me.nudDi2ArmTmOut.TabIndex = 1
        Me.nudDi2ArmTmOut.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Label137.AutoSize = True
        Me.Label137.ForeColor = System.Drawing.Color.Blue
        Me.Label137.Location = New System.Drawing.Point(17, 7)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(90, 13)
        Me.Label137.TabIndex = 265
        Me.Label137.Text = "Alarm when delay"
        Me.txtBi2MsgLo.Location = New System.Drawing.Point(117, 59)
        Me.txtBi2MsgLo.MaxLength = 64
        Me.txtBi2MsgLo.Name = "txtBi2MsgLo"
        Me.txtBi2MsgLo.Size = New System.Drawing.Size(308, 20)
        Me.txtBi2MsgLo.TabIndex = 4
        Me.txtBi2MsgHi.Location = New System.Drawing.Point(117, 32)
        Me.txtBi2MsgHi.MaxLength = 64
        Me.txtBi2MsgHi.Name = "txtBi2MsgHi"
        Me.txtBi2MsgHi.Size = New System.Drawing.Size(308, 20)
        Me.txtBi2MsgHi.TabIndex = 3
        Me.lblBi2MsgLo.AutoSize = True
        Me.lblBi2MsgLo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblBi2MsgLo.ForeColor = System.Drawing.Color.Blue
        Me.lblBi2MsgLo.Location = New System.Drawing.Point(26, 62)
        Me.lblBi2MsgLo.Name = "lblBi2MsgLo"
        Me.lblBi2MsgLo.Size = New System.Drawing.Size(73, 13)
        Me.lblBi2MsgLo.TabIndex = 259
        Me.lblBi2MsgLo.Text = "Low Message"
        Me.Label64.AutoSize = True
        Me.Label64.ForeColor = System.Drawing.Color.Blue
        Me.Label64.Location = New System.Drawing.Point(26, 35)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(75, 13)
        Me.Label64.TabIndex = 258
        Me.Label64.Text = "High Message"
        Me.Label138.AutoSize = True
        Me.Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.Blue
        Me.Label138.Location = New System.Drawing.Point(26, 8)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(46, 13)
        Me.Label138.TabIndex = 3
        Me.Label138.Text = "Setpoint"
        Me.nudCt2Sp.DecimalPlaces = 3
        Me.nudCt2Sp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudCt2Sp.Location = New System.Drawing.Point(117, 6)
        Me.nudCt2Sp.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.nudCt2Sp.Name = "nudCt2Sp"
        Me.nudCt2Sp.Size = New System.Drawing.Size(84, 20)
        Me.nudCt2Sp.TabIndex = 2
        Me.nudCt2Sp.Tag = ""
        Me.chkDi2Arm.AutoSize = True
        Me.chkDi2Arm.ForeColor = System.Drawing.Color.Blue
        Me.chkDi2Arm.Location = New System.Drawing.Point(29, 32)
        Me.chkDi2Arm.Name = "chkDi2Arm"
        Me.chkDi2Arm.Size = New System.Drawing.Size(111, 17)
        Me.chkDi2Arm.TabIndex = 0
        Me.chkDi2Arm.Text = "Enable Alarm CT2"
        Me.chkDi2Arm.UseVisualStyleBackColor = True
        Me.lblCt2Arm.AutoSize = True
        Me.lblCt2Arm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCt2Arm.Location = New System.Drawing.Point(80, 11)
        Me.lblCt2Arm.Name = "lblCt2Arm"
        Me.lblCt2Arm.Size = New System.Drawing.Size(40, 13)
        Me.lblCt2Arm.TabIndex = 1
        Me.lblCt2Arm.Text = "Analog"
        Me.Label136.AutoSize = True
        Me.Label136.ForeColor = System.Drawing.Color.Blue
        Me.Label136.Location = New System.Drawing.Point(26, 11)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(35, 13)
        Me.Label136.TabIndex = 0
        Me.Label136.Text = "Name"
        Me.tbpUploadCfg.BackColor = System.Drawing.Color.LightGray
        Me.tbpUploadCfg.Controls.Add(Me.cmbUpMode)
        Me.tbpUploadCfg.Controls.Add(Me.Label2)
        Me.tbpUploadCfg.Controls.Add(Me.tbcUpMode)
        Me.tbpUploadCfg.Location = New System.Drawing.Point(4, 22)
        Me.tbpUploadCfg.Name = "tbpUploadCfg"
        Me.tbpUploadCfg.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpUploadCfg.Size = New System.Drawing.Size(597, 409)
        Me.tbpUploadCfg.TabIndex = 1
        Me.tbpUploadCfg.Text = "Upload"
        Me.cmbUpMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUpMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbUpMode.FormattingEnabled = True
        Me.cmbUpMode.Items.AddRange(New Object() {"Schedule", "Interval"})
        Me.cmbUpMode.Location = New System.Drawing.Point(96, 9)
        Me.cmbUpMode.Name = "cmbUpMode"
        Me.cmbUpMode.Size = New System.Drawing.Size(92, 21)
        Me.cmbUpMode.TabIndex = 1
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Upload Mode"
        Me.tbcUpMode.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tbcUpMode.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcUpMode.Controls.Add(Me.tbpInv)
        Me.tbcUpMode.Controls.Add(Me.tbpSchd)
        Me.tbcUpMode.Location = New System.Drawing.Point(0, 37)
        Me.tbcUpMode.Multiline = True
        Me.tbcUpMode.Name = "tbcUpMode"
        Me.tbcUpMode.SelectedIndex = 0
        Me.tbcUpMode.Size = New System.Drawing.Size(598, 402)
        Me.tbcUpMode.TabIndex = 2
        Me.tbpInv.BackColor = System.Drawing.Color.LightGray
        Me.tbpInv.Controls.Add(Me.Panel4)
        Me.tbpInv.Location = New System.Drawing.Point(4, 4)
        Me.tbpInv.Name = "tbpInv"
        Me.tbpInv.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpInv.Size = New System.Drawing.Size(590, 376)
        Me.tbpInv.TabIndex = 0
        Me.tbpInv.Text = "Interval"
        Me.Panel4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel4.Controls.Add(Me.Panel11)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.nudUpInv)
        Me.Panel4.Location = New System.Drawing.Point(54, 66)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(465, 246)
        Me.Panel4.TabIndex = 244
        Me.Panel11.Controls.Add(Me.Label13)
        Me.Panel11.Location = New System.Drawing.Point(298, 103)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(85, 29)
        Me.Panel11.TabIndex = 247
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Maroon
        Me.Label13.Location = New System.Drawing.Point(12, 2)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 16)
        Me.Label13.TabIndex = 247
        Me.Label13.Text = "minutes"
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label10.Location = New System.Drawing.Point(87, 105)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 16)
        Me.Label10.TabIndex = 239
        Me.Label10.Text = "Upload Interval"
        Me.nudUpInv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudUpInv.Location = New System.Drawing.Point(221, 103)
        Me.nudUpInv.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.nudUpInv.Name = "nudUpInv"
        Me.nudUpInv.Size = New System.Drawing.Size(94, 22)
        Me.nudUpInv.TabIndex = 0
        Me.tbpSchd.Controls.Add(Me.spcschedule)
        Me.tbpSchd.Location = New System.Drawing.Point(4, 4)
        Me.tbpSchd.Name = "tbpSchd"
        Me.tbpSchd.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpSchd.Size = New System.Drawing.Size(590, 376)
        Me.tbpSchd.TabIndex = 1
        Me.tbpSchd.Text = "Scheduler"
        Me.tbpSchd.UseVisualStyleBackColor = True
        Me.spcschedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcschedule.Location = New System.Drawing.Point(3, 3)
        Me.spcschedule.Name = "spcschedule"
        Me.spcschedule.Panel1.Controls.Add(Me.trvScd)
        Me.spcschedule.Panel1.Controls.Add(Me.chkShowAll)
        Me.spcschedule.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.spcschedule.Panel2.Controls.Add(Me.pnlList)
        Me.spcschedule.Panel2.Controls.Add(Me.lblDay)
        Me.spcschedule.Panel2.Controls.Add(Me.chkEnbDay)
        Me.spcschedule.Size = New System.Drawing.Size(584, 370)
        Me.spcschedule.SplitterDistance = 172
        Me.spcschedule.TabIndex = 0
        Me.spcschedule.TabStop = False
        Me.trvScd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trvScd.ImageIndex = 0
        Me.trvScd.ImageList = Me.imlICO
        Me.trvScd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.trvScd.Location = New System.Drawing.Point(0, 0)
        Me.trvScd.Name = "trvScd"
        Me.trvScd.SelectedImageIndex = 0
        Me.trvScd.Size = New System.Drawing.Size(169, 372)
        Me.trvScd.StateImageList = Me.imlICO
        Me.trvScd.TabIndex = 0
        Me.imlICO.Images.AddStrip(CType(resources.GetObject("imlICO.ImageStrip"), System.Drawing.Image))
        Me.imlICO.TransparentColor = System.Drawing.Color.Transparent
        Me.imlICO.Images.SetKeyName(0, "Defalt.png")
        Me.imlICO.Images.SetKeyName(1, "Enable.png")
        Me.imlICO.Images.SetKeyName(2, "Disable.png")
        Me.imlICO.Images.SetKeyName(3, "DownArrow.png")
        Me.imlICO.Images.SetKeyName(4, "UpArrow.png")
        Me.chkShowAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShowAll.AutoSize = True
        Me.chkShowAll.Location = New System.Drawing.Point(3, 375)
        Me.chkShowAll.Name = "chkShowAll"
        Me.chkShowAll.Size = New System.Drawing.Size(100, 17)
        Me.chkShowAll.TabIndex = 1
        Me.chkShowAll.Text = "All Detail Visible"
        Me.chkShowAll.UseVisualStyleBackColor = True
        Me.pnlList.BackColor = System.Drawing.Color.LightGray
        Me.pnlList.Controls.Add(Me.dtpTm16)
        Me.pnlList.Controls.Add(Me.chkEnb16)
        Me.pnlList.Controls.Add(Me.dtpTm15)
        Me.pnlList.Controls.Add(Me.chkEnb15)
        Me.pnlList.Controls.Add(Me.dtpTm14)
        Me.pnlList.Controls.Add(Me.chkEnb14)
        Me.pnlList.Controls.Add(Me.dtpTm13)
        Me.pnlList.Controls.Add(Me.chkEnb13)
        Me.pnlList.Controls.Add(Me.dtpTm12)
        Me.pnlList.Controls.Add(Me.chkEnb12)
        Me.pnlList.Controls.Add(Me.dtpTm11)
        Me.pnlList.Controls.Add(Me.chkEnb11)
        Me.pnlList.Controls.Add(Me.dtpTm10)
        Me.pnlList.Controls.Add(Me.chkEnb10)
        Me.pnlList.Controls.Add(Me.dtpTm9)
        Me.pnlList.Controls.Add(Me.chkEnb9)
        Me.pnlList.Controls.Add(Me.dtpTm8)
        Me.pnlList.Controls.Add(Me.chkEnb8)
        Me.pnlList.Controls.Add(Me.dtpTm7)
        Me.pnlList.Controls.Add(Me.chkEnb7)
        Me.pnlList.Controls.Add(Me.dtpTm6)
        Me.pnlList.Controls.Add(Me.chkEnb6)
        Me.pnlList.Controls.Add(Me.dtpTm5)
        Me.pnlList.Controls.Add(Me.chkEnb5)
        Me.pnlList.Controls.Add(Me.dtpTm4)
        Me.pnlList.Controls.Add(Me.chkEnb4)
        Me.pnlList.Controls.Add(Me.dtpTm3)
        Me.pnlList.Controls.Add(Me.chkEnb3)
        Me.pnlList.Controls.Add(Me.dtpTm2)
        Me.pnlList.Controls.Add(Me.chkEnb2)
        Me.pnlList.Controls.Add(Me.dtpTm1)
        Me.pnlList.Controls.Add(Me.chkEnb1)
        Me.pnlList.Enabled = False
        Me.pnlList.Location = New System.Drawing.Point(21, 70)
        Me.pnlList.Name = "pnlList"
        Me.pnlList.Size = New System.Drawing.Size(367, 287)
        Me.pnlList.TabIndex = 2
        Me.dtpTm16.CustomFormat = "HH:mm:ss"
        Me.dtpTm16.Enabled = False
        Me.dtpTm16.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm16.Location = New System.Drawing.Point(275, 252)
        Me.dtpTm16.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm16.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm16.Name = "dtpTm16"
        Me.dtpTm16.ShowUpDown = True
        Me.dtpTm16.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm16.TabIndex = 31
        Me.dtpTm16.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.chkEnb16.AutoSize = True
        Me.chkEnb16.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb16.Location = New System.Drawing.Point(209, 255)
        Me.chkEnb16.Name = "chkEnb16"
        Me.chkEnb16.Size = New System.Drawing.Size(54, 17)
        Me.chkEnb16.TabIndex = 30
        Me.chkEnb16.Text = "List16"
        Me.chkEnb16.UseVisualStyleBackColor = True
        Me.dtpTm15.CustomFormat = "HH:mm:ss"
        Me.dtpTm15.Enabled = False
        Me.dtpTm15.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm15.Location = New System.Drawing.Point(275, 219)
        Me.dtpTm15.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm15.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm15.Name = "dtpTm15"
        Me.dtpTm15.ShowUpDown = True
        Me.dtpTm15.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm15.TabIndex = 29
        Me.dtpTm15.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.chkEnb15.AutoSize = True
        Me.chkEnb15.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb15.Location = New System.Drawing.Point(209, 222)
        Me.chkEnb15.Name = "chkEnb15"
        Me.chkEnb15.Size = New System.Drawing.Size(54, 17)
        Me.chkEnb15.TabIndex = 28
        Me.chkEnb15.Text = "List15"
        Me.chkEnb15.UseVisualStyleBackColor = True
        Me.dtpTm14.CustomFormat = "HH:mm:ss"
        Me.dtpTm14.Enabled = False
        Me.dtpTm14.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm14.Location = New System.Drawing.Point(275, 186)
        Me.dtpTm14.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm14.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm14.Name = "dtpTm14"
        Me.dtpTm14.ShowUpDown = True
        Me.dtpTm14.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm14.TabIndex = 27
        Me.dtpTm14.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.chkEnb14.AutoSize = True
        Me.chkEnb14.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb14.Location = New System.Drawing.Point(209, 189)
        Me.chkEnb14.Name = "chkEnb14"
        Me.chkEnb14.Size = New System.Drawing.Size(54, 17)
        Me.chkEnb14.TabIndex = 26
        Me.chkEnb14.Text = "List14"
        Me.chkEnb14.UseVisualStyleBackColor = True
        Me.dtpTm13.CustomFormat = "HH:mm:ss"
        Me.dtpTm13.Enabled = False
        Me.dtpTm13.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm13.Location = New System.Drawing.Point(275, 153)
        Me.dtpTm13.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm13.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm13.Name = "dtpTm13"
        Me.dtpTm13.ShowUpDown = True
        Me.dtpTm13.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm13.TabIndex = 25
        Me.dtpTm13.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.chkEnb13.AutoSize = True
        Me.chkEnb13.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb13.Location = New System.Drawing.Point(209, 156)
        Me.chkEnb13.Name = "chkEnb13"
        Me.chkEnb13.Size = New System.Drawing.Size(54, 17)
        Me.chkEnb13.TabIndex = 24
        Me.chkEnb13.Text = "List13"
        Me.chkEnb13.UseVisualStyleBackColor = True
        Me.dtpTm12.CustomFormat = "HH:mm:ss"
        Me.dtpTm12.Enabled = False
        Me.dtpTm12.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm12.Location = New System.Drawing.Point(275, 120)
        Me.dtpTm12.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm12.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm12.Name = "dtpTm12"
        Me.dtpTm12.ShowUpDown = True
        Me.dtpTm12.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm12.TabIndex = 23
        Me.dtpTm12.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.chkEnb12.AutoSize = True
        Me.chkEnb12.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb12.Location = New System.Drawing.Point(209, 123)
        Me.chkEnb12.Name = "chkEnb12"
        Me.chkEnb12.Size = New System.Drawing.Size(54, 17)
        Me.chkEnb12.TabIndex = 22
        Me.chkEnb12.Text = "List12"
        Me.chkEnb12.UseVisualStyleBackColor = True
        Me.dtpTm11.CustomFormat = "HH:mm:ss"
        Me.dtpTm11.Enabled = False
        Me.dtpTm11.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm11.Location = New System.Drawing.Point(275, 87)
        Me.dtpTm11.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm11.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm11.Name = "dtpTm11"
        Me.dtpTm11.ShowUpDown = True
        Me.dtpTm11.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm11.TabIndex = 21
        Me.dtpTm11.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.chkEnb11.AutoSize = True
        Me.chkEnb11.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb11.Location = New System.Drawing.Point(209, 90)
        Me.chkEnb11.Name = "chkEnb11"
        Me.chkEnb11.Size = New System.Drawing.Size(54, 17)
        Me.chkEnb11.TabIndex = 20
        Me.chkEnb11.Text = "List11"
        Me.chkEnb11.UseVisualStyleBackColor = True
        Me.dtpTm10.CustomFormat = "HH:mm:ss"
        Me.dtpTm10.Enabled = False
        Me.dtpTm10.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm10.Location = New System.Drawing.Point(275, 54)
        Me.dtpTm10.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm10.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm10.Name = "dtpTm10"
        Me.dtpTm10.ShowUpDown = True
        Me.dtpTm10.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm10.TabIndex = 19
        Me.dtpTm10.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.chkEnb10.AutoSize = True
        Me.chkEnb10.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb10.Location = New System.Drawing.Point(209, 57)
        Me.chkEnb10.Name = "chkEnb10"
        Me.chkEnb10.Size = New System.Drawing.Size(54, 17)
        Me.chkEnb10.TabIndex = 18
        Me.chkEnb10.Text = "List10"
        Me.chkEnb10.UseVisualStyleBackColor = True
        Me.dtpTm9.CustomFormat = "HH:mm:ss"
        Me.dtpTm9.Enabled = False
        Me.dtpTm9.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm9.Location = New System.Drawing.Point(275, 21)
        Me.dtpTm9.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm9.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm9.Name = "dtpTm9"
        Me.dtpTm9.ShowUpDown = True
        Me.dtpTm9.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm9.TabIndex = 17
        Me.dtpTm9.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.chkEnb9.AutoSize = True
        Me.chkEnb9.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb9.Location = New System.Drawing.Point(209, 24)
        Me.chkEnb9.Name = "chkEnb9"
        Me.chkEnb9.Size = New System.Drawing.Size(48, 17)
    End Sub

End Class
