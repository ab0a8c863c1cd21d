Imports System.Math
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.IO.MemoryStream
Imports System.IO.Ports
Imports System.Security.Cryptography

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '
        'Label104
        '
        Me.Label104.Location = New System.Drawing.Point(157, 6)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(46, 13)
        Me.Label104.TabIndex = 253
        Me.Label104.Text = "Setpoint"
        '
        'txtAi2MsgArm
        '
        Me.txtAi2MsgArm.Location = New System.Drawing.Point(117, 26)
        Me.txtAi2MsgArm.MaxLength = 64
        Me.txtAi2MsgArm.Name = "txtAi2MsgArm"
        Me.txtAi2MsgArm.Size = New System.Drawing.Size(308, 20)
        Me.txtAi2MsgArm.TabIndex = 6
        '
        'cmbAi2ArmMode
        '
        Me.cmbAi2ArmMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAi2ArmMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbAi2ArmMode.FormattingEnabled = True
        Me.cmbAi2ArmMode.Items.AddRange(New Object() {"Low", "High"})
        Me.cmbAi2ArmMode.Location = New System.Drawing.Point(75, 3)
        Me.cmbAi2ArmMode.Name = "cmbAi2ArmMode"
        Me.cmbAi2ArmMode.Size = New System.Drawing.Size(64, 21)
        Me.cmbAi2ArmMode.TabIndex = 257
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.ForeColor = System.Drawing.Color.Blue
        Me.Label145.Location = New System.Drawing.Point(25, 6)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(34, 13)
        Me.Label145.TabIndex = 256
        Me.Label145.Text = "Mode"
        '
        'chkAi1Arm
        '
        Me.chkAi1Arm.AutoSize = True
        Me.chkAi1Arm.ForeColor = System.Drawing.Color.Blue
        Me.chkAi1Arm.Location = New System.Drawing.Point(28, 3)
        Me.chkAi1Arm.Name = "chkAi1Arm"
        Me.chkAi1Arm.Size = New System.Drawing.Size(113, 17)
        Me.chkAi1Arm.TabIndex = 0
        Me.chkAi1Arm.Text = "Enable Alarm A1.1"
        Me.chkAi1Arm.UseVisualStyleBackColor = True
        '
        'pnlAi1ArmHide
        '
        Me.pnlAi1ArmHide.Controls.Add(Me.Label109)
        Me.pnlAi1ArmHide.Controls.Add(Me.txtAi1MsgArm)
        Me.pnlAi1ArmHide.Controls.Add(Me.nudAi1Hys)
        Me.pnlAi1ArmHide.Controls.Add(Me.Label106)
        Me.pnlAi1ArmHide.Controls.Add(Me.Label75)
        Me.pnlAi1ArmHide.Controls.Add(Me.txtAi1MsgNor)
        Me.pnlAi1ArmHide.Controls.Add(Me.Label76)
        Me.pnlAi1ArmHide.Controls.Add(Me.cmbAi1ArmMode)
        Me.pnlAi1ArmHide.Controls.Add(Me.nudAi1Sp)
        Me.pnlAi1ArmHide.Controls.Add(Me.Label74)
        Me.pnlAi1ArmHide.Location = New System.Drawing.Point(0, 20)
        Me.pnlAi1ArmHide.Name = "pnlAi1ArmHide"
        Me.pnlAi1ArmHide.Size = New System.Drawing.Size(435, 73)
        Me.pnlAi1ArmHide.TabIndex = 3
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.ForeColor = System.Drawing.Color.Blue
        Me.Label109.Location = New System.Drawing.Point(26, 29)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(79, 13)
        Me.Label109.TabIndex = 253
        Me.Label109.Text = "Alarm Message"
        '
        'txtAi1MsgArm
        '
        Me.txtAi1MsgArm.Location = New System.Drawing.Point(117, 26)
        Me.txtAi1MsgArm.MaxLength = 64
        Me.txtAi1MsgArm.Name = "txtAi1MsgArm"
        Me.txtAi1MsgArm.Size = New System.Drawing.Size(308, 20)
        Me.txtAi1MsgArm.TabIndex = 5
        '
        'nudAi1Hys
        '
        Me.nudAi1Hys.DecimalPlaces = 3
        Me.nudAi1Hys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi1Hys.Location = New System.Drawing.Point(354, 4)
        Me.nudAi1Hys.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.nudAi1Hys.Name = "nudAi1Hys"
        Me.nudAi1Hys.Size = New System.Drawing.Size(71, 20)
        Me.nudAi1Hys.TabIndex = 1
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Blue
        Me.Label106.Location = New System.Drawing.Point(26, 53)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(86, 13)
        Me.Label106.TabIndex = 255
        Me.Label106.Text = "Normal Message"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Blue
        Me.Label75.Location = New System.Drawing.Point(286, 6)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(55, 13)
        Me.Label75.TabIndex = 11
        Me.Label75.Text = "Hysteresis"
        '
        'txtAi1MsgNor
        '
        Me.txtAi1MsgNor.Location = New System.Drawing.Point(117, 50)
        Me.txtAi1MsgNor.MaxLength = 64
        Me.txtAi1MsgNor.Name = "txtAi1MsgNor"
        Me.txtAi1MsgNor.Size = New System.Drawing.Size(308, 20)
        Me.txtAi1MsgNor.TabIndex = 7
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.ForeColor = System.Drawing.Color.Blue
        Me.Label76.Location = New System.Drawing.Point(25, 6)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(34, 13)
        Me.Label76.TabIndex = 2
        Me.Label76.Text = "Mode"
        '
        'cmbAi1ArmMode
        '
        Me.cmbAi1ArmMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAi1ArmMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbAi1ArmMode.FormattingEnabled = True
        Me.cmbAi1ArmMode.Items.AddRange(New Object() {"Low", "High"})
        Me.cmbAi1ArmMode.Location = New System.Drawing.Point(75, 3)
        Me.cmbAi1ArmMode.Name = "cmbAi1ArmMode"
        Me.cmbAi1ArmMode.Size = New System.Drawing.Size(64, 21)
        Me.cmbAi1ArmMode.TabIndex = 1
        '
        'nudAi1Sp
        '
        Me.nudAi1Sp.DecimalPlaces = 3
        Me.nudAi1Sp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi1Sp.Location = New System.Drawing.Point(209, 3)
        Me.nudAi1Sp.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAi1Sp.Name = "nudAi1Sp"
        Me.nudAi1Sp.Size = New System.Drawing.Size(71, 20)
        Me.nudAi1Sp.TabIndex = 0
        Me.nudAi1Sp.Tag = ""
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Blue
        Me.Label74.Location = New System.Drawing.Point(157, 6)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(46, 13)
        Me.Label74.TabIndex = 9
        Me.Label74.Text = "Setpoint"
        '
        'pnlAi1Alarm
        '
        Me.pnlAi1Alarm.Controls.Add(Me.Label97)
        Me.pnlAi1Alarm.Controls.Add(Me.lblAi1Arm)
        Me.pnlAi1Alarm.Controls.Add(Me.nudAi1ArmTmOut)
        Me.pnlAi1Alarm.Controls.Add(Me.Label100)
        Me.pnlAi1Alarm.Controls.Add(Me.Label101)
        Me.pnlAi1Alarm.Location = New System.Drawing.Point(3, 3)
        Me.pnlAi1Alarm.Name = "pnlAi1Alarm"
        Me.pnlAi1Alarm.Size = New System.Drawing.Size(435, 223)
        Me.pnlAi1Alarm.TabIndex = 0
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.ForeColor = System.Drawing.Color.Blue
        Me.Label97.Location = New System.Drawing.Point(26, 7)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(35, 13)
        Me.Label97.TabIndex = 0
        Me.Label97.Text = "Name"
        '
        'lblAi1Arm
        '
        Me.lblAi1Arm.AutoSize = True
        Me.lblAi1Arm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAi1Arm.Location = New System.Drawing.Point(72, 7)
        Me.lblAi1Arm.Name = "lblAi1Arm"
        Me.lblAi1Arm.Size = New System.Drawing.Size(40, 13)
        Me.lblAi1Arm.TabIndex = 1
        Me.lblAi1Arm.Text = "Analog"
        '
        'nudAi1ArmTmOut
        '
        Me.nudAi1ArmTmOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi1ArmTmOut.Location = New System.Drawing.Point(302, 5)
        Me.nudAi1ArmTmOut.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudAi1ArmTmOut.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAi1ArmTmOut.Name = "nudAi1ArmTmOut"
        Me.nudAi1ArmTmOut.Size = New System.Drawing.Size(57, 20)
        Me.nudAi1ArmTmOut.TabIndex = 2
        Me.nudAi1ArmTmOut.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.Blue
        Me.Label100.Location = New System.Drawing.Point(206, 7)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(90, 13)
        Me.Label100.TabIndex = 14
        Me.Label100.Text = "Alarm when delay"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.Maroon
        Me.Label101.Location = New System.Drawing.Point(372, 5)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(53, 16)
        Me.Label101.TabIndex = 248
        Me.Label101.Text = "second"
        '
        'tbpAi2Alarm
        '
        Me.tbpAi2Alarm.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbpAi2Alarm.Controls.Add(Me.pnlAi2Alarm)
        Me.tbpAi2Alarm.Location = New System.Drawing.Point(4, 22)
        Me.tbpAi2Alarm.Name = "tbpAi2Alarm"
        Me.tbpAi2Alarm.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpAi2Alarm.Size = New System.Drawing.Size(441, 229)
        Me.tbpAi2Alarm.TabIndex = 1
        Me.tbpAi2Alarm.Text = "A2"
        Me.tbpAi2Alarm.UseVisualStyleBackColor = True
        '
        'pnlAi2Alarm
        '
        Me.pnlAi2Alarm.Controls.Add(Me.pnlAi2SubAlarm)
        Me.pnlAi2Alarm.Controls.Add(Me.lblAi2Arm)
        Me.pnlAi2Alarm.Controls.Add(Me.Label81)
        Me.pnlAi2Alarm.Controls.Add(Me.nudAi2ArmTmOut)
        Me.pnlAi2Alarm.Controls.Add(Me.Label79)
        Me.pnlAi2Alarm.Controls.Add(Me.Label80)
        Me.pnlAi2Alarm.Location = New System.Drawing.Point(3, 3)
        Me.pnlAi2Alarm.Name = "pnlAi2Alarm"
        Me.pnlAi2Alarm.Size = New System.Drawing.Size(435, 223)
        Me.pnlAi2Alarm.TabIndex = 0
        '
        'pnlAi2SubAlarm
        '
        Me.pnlAi2SubAlarm.Controls.Add(Me.chkAi4Arm)
        Me.pnlAi2SubAlarm.Controls.Add(Me.pnlAi4ArmHide)
        Me.pnlAi2SubAlarm.Controls.Add(Me.chkAi3Arm)
        Me.pnlAi2SubAlarm.Controls.Add(Me.pnlAi3ArmHide)
        Me.pnlAi2SubAlarm.Location = New System.Drawing.Point(0, 26)
        Me.pnlAi2SubAlarm.Name = "pnlAi2SubAlarm"
        Me.pnlAi2SubAlarm.Size = New System.Drawing.Size(435, 200)
        Me.pnlAi2SubAlarm.TabIndex = 2
        '
        'chkAi4Arm
        '
        Me.chkAi4Arm.AutoSize = True
        Me.chkAi4Arm.ForeColor = System.Drawing.Color.Blue
        Me.chkAi4Arm.Location = New System.Drawing.Point(28, 102)
        Me.chkAi4Arm.Name = "chkAi4Arm"
        Me.chkAi4Arm.Size = New System.Drawing.Size(113, 17)
        Me.chkAi4Arm.TabIndex = 257
        Me.chkAi4Arm.Text = "Enable Alarm A2.2"
        Me.chkAi4Arm.UseVisualStyleBackColor = True
        '
        'pnlAi4ArmHide
        '
        Me.pnlAi4ArmHide.Controls.Add(Me.cmbAi4ArmMode)
        Me.pnlAi4ArmHide.Controls.Add(Me.Label148)
        Me.pnlAi4ArmHide.Controls.Add(Me.Label77)
        Me.pnlAi4ArmHide.Controls.Add(Me.nudAi4Hys)
        Me.pnlAi4ArmHide.Controls.Add(Me.Label29)
        Me.pnlAi4ArmHide.Controls.Add(Me.txtAi4MsgNor)
        Me.pnlAi4ArmHide.Controls.Add(Me.Label71)
        Me.pnlAi4ArmHide.Controls.Add(Me.txtAi4MsgArm)
        Me.pnlAi4ArmHide.Controls.Add(Me.Label31)
        Me.pnlAi4ArmHide.Controls.Add(Me.nudAi4Sp)
        Me.pnlAi4ArmHide.Location = New System.Drawing.Point(0, 121)
        Me.pnlAi4ArmHide.Name = "pnlAi4ArmHide"
        Me.pnlAi4ArmHide.Size = New System.Drawing.Size(435, 73)
        Me.pnlAi4ArmHide.TabIndex = 256
        '
        'cmbAi4ArmMode
        '
        Me.cmbAi4ArmMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAi4ArmMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbAi4ArmMode.FormattingEnabled = True
        Me.cmbAi4ArmMode.Items.AddRange(New Object() {"Low", "High"})
        Me.cmbAi4ArmMode.Location = New System.Drawing.Point(75, 3)
        Me.cmbAi4ArmMode.Name = "cmbAi4ArmMode"
        Me.cmbAi4ArmMode.Size = New System.Drawing.Size(64, 21)
        Me.cmbAi4ArmMode.TabIndex = 257
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.ForeColor = System.Drawing.Color.Blue
        Me.Label148.Location = New System.Drawing.Point(25, 6)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(34, 13)
        Me.Label148.TabIndex = 256
        Me.Label148.Text = "Mode"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Blue
        Me.Label77.Location = New System.Drawing.Point(157, 6)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(46, 13)
        Me.Label77.TabIndex = 253
        Me.Label77.Text = "Setpoint"
        '
        'nudAi4Hys
        '
        Me.nudAi4Hys.DecimalPlaces = 3
        Me.nudAi4Hys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi4Hys.Location = New System.Drawing.Point(354, 4)
        Me.nudAi4Hys.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.nudAi4Hys.Name = "nudAi4Hys"
        Me.nudAi4Hys.Size = New System.Drawing.Size(71, 20)
        Me.nudAi4Hys.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(26, 53)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(86, 13)
        Me.Label29.TabIndex = 255
        Me.Label29.Text = "Normal Message"
        '
        'txtAi4MsgNor
        '
        Me.txtAi4MsgNor.Location = New System.Drawing.Point(117, 50)
        Me.txtAi4MsgNor.MaxLength = 64
        Me.txtAi4MsgNor.Name = "txtAi4MsgNor"
        Me.txtAi4MsgNor.Size = New System.Drawing.Size(308, 20)
        Me.txtAi4MsgNor.TabIndex = 7
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Blue
        Me.Label71.Location = New System.Drawing.Point(286, 6)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(55, 13)
        Me.Label71.TabIndex = 255
        Me.Label71.Text = "Hysteresis"
        '
        'txtAi4MsgArm
        '
        Me.txtAi4MsgArm.Location = New System.Drawing.Point(117, 26)
        Me.txtAi4MsgArm.MaxLength = 64
        Me.txtAi4MsgArm.Name = "txtAi4MsgArm"
        Me.txtAi4MsgArm.Size = New System.Drawing.Size(308, 20)
        Me.txtAi4MsgArm.TabIndex = 6
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Blue
        Me.Label31.Location = New System.Drawing.Point(26, 29)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(79, 13)
        Me.Label31.TabIndex = 254
        Me.Label31.Text = "Alarm Message"
        '
        'nudAi4Sp
        '
        Me.nudAi4Sp.DecimalPlaces = 3
        Me.nudAi4Sp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi4Sp.Location = New System.Drawing.Point(209, 4)
        Me.nudAi4Sp.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAi4Sp.Name = "nudAi4Sp"
        Me.nudAi4Sp.Size = New System.Drawing.Size(71, 20)
        Me.nudAi4Sp.TabIndex = 0
        Me.nudAi4Sp.Tag = ""
        '
        'chkAi3Arm
        '
        Me.chkAi3Arm.AutoSize = True
        Me.chkAi3Arm.ForeColor = System.Drawing.Color.Blue
        Me.chkAi3Arm.Location = New System.Drawing.Point(28, 3)
        Me.chkAi3Arm.Name = "chkAi3Arm"
        Me.chkAi3Arm.Size = New System.Drawing.Size(113, 17)
        Me.chkAi3Arm.TabIndex = 0
        Me.chkAi3Arm.Text = "Enable Alarm A2.1"
        Me.chkAi3Arm.UseVisualStyleBackColor = True
        '
        'pnlAi3ArmHide
        '
        Me.pnlAi3ArmHide.Controls.Add(Me.txtAi3MsgNor)
        Me.pnlAi3ArmHide.Controls.Add(Me.Label147)
        Me.pnlAi3ArmHide.Controls.Add(Me.cmbAi3ArmMode)
        Me.pnlAi3ArmHide.Controls.Add(Me.Label98)
        Me.pnlAi3ArmHide.Controls.Add(Me.nudAi3Hys)
        Me.pnlAi3ArmHide.Controls.Add(Me.Label103)
        Me.pnlAi3ArmHide.Controls.Add(Me.nudAi3Sp)
        Me.pnlAi3ArmHide.Controls.Add(Me.Label105)
        Me.pnlAi3ArmHide.Controls.Add(Me.txtAi3MsgArm)
        Me.pnlAi3ArmHide.Controls.Add(Me.Label41)
        Me.pnlAi3ArmHide.Location = New System.Drawing.Point(0, 20)
        Me.pnlAi3ArmHide.Name = "pnlAi3ArmHide"
        Me.pnlAi3ArmHide.Size = New System.Drawing.Size(435, 73)
        Me.pnlAi3ArmHide.TabIndex = 3
        '
        'txtAi3MsgNor
        '
        Me.txtAi3MsgNor.Location = New System.Drawing.Point(117, 50)
        Me.txtAi3MsgNor.MaxLength = 64
        Me.txtAi3MsgNor.Name = "txtAi3MsgNor"
        Me.txtAi3MsgNor.Size = New System.Drawing.Size(308, 20)
        Me.txtAi3MsgNor.TabIndex = 255
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.ForeColor = System.Drawing.Color.Blue
        Me.Label147.Location = New System.Drawing.Point(26, 29)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(79, 13)
        Me.Label147.TabIndex = 254
        Me.Label147.Text = "Alarm Message"
        '
        'cmbAi3ArmMode
        '
        Me.cmbAi3ArmMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAi3ArmMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbAi3ArmMode.FormattingEnabled = True
        Me.cmbAi3ArmMode.Items.AddRange(New Object() {"Low", "High"})
        Me.cmbAi3ArmMode.Location = New System.Drawing.Point(75, 3)
        Me.cmbAi3ArmMode.Name = "cmbAi3ArmMode"
        Me.cmbAi3ArmMode.Size = New System.Drawing.Size(64, 21)
        Me.cmbAi3ArmMode.TabIndex = 1
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.Blue
        Me.Label98.Location = New System.Drawing.Point(286, 6)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(55, 13)
        Me.Label98.TabIndex = 11
        Me.Label98.Text = "Hysteresis"
        '
        'nudAi3Hys
        '
        Me.nudAi3Hys.DecimalPlaces = 3
        Me.nudAi3Hys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi3Hys.Location = New System.Drawing.Point(354, 4)
        Me.nudAi3Hys.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.nudAi3Hys.Name = "nudAi3Hys"
        Me.nudAi3Hys.Size = New System.Drawing.Size(71, 20)
        Me.nudAi3Hys.TabIndex = 1
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.Blue
        Me.Label103.Location = New System.Drawing.Point(157, 6)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(46, 13)
        Me.Label103.TabIndex = 9
        Me.Label103.Text = "Setpoint"
        '
        'nudAi3Sp
        '
        Me.nudAi3Sp.DecimalPlaces = 3
        Me.nudAi3Sp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi3Sp.Location = New System.Drawing.Point(209, 3)
        Me.nudAi3Sp.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAi3Sp.Name = "nudAi3Sp"
        Me.nudAi3Sp.Size = New System.Drawing.Size(71, 20)
        Me.nudAi3Sp.TabIndex = 0
        Me.nudAi3Sp.Tag = ""
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.ForeColor = System.Drawing.Color.Blue
        Me.Label105.Location = New System.Drawing.Point(25, 6)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(34, 13)
        Me.Label105.TabIndex = 2
        Me.Label105.Text = "Mode"
        '
        'txtAi3MsgArm
        '
        Me.txtAi3MsgArm.Location = New System.Drawing.Point(117, 26)
        Me.txtAi3MsgArm.MaxLength = 64
        Me.txtAi3MsgArm.Name = "txtAi3MsgArm"
        Me.txtAi3MsgArm.Size = New System.Drawing.Size(308, 20)
        Me.txtAi3MsgArm.TabIndex = 5
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Blue
        Me.Label41.Location = New System.Drawing.Point(26, 53)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(86, 13)
        Me.Label41.TabIndex = 253
        Me.Label41.Text = "Normal Message"
        '
        'lblAi2Arm
        '
        Me.lblAi2Arm.AutoSize = True
        Me.lblAi2Arm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAi2Arm.Location = New System.Drawing.Point(72, 7)
        Me.lblAi2Arm.Name = "lblAi2Arm"
        Me.lblAi2Arm.Size = New System.Drawing.Size(40, 13)
        Me.lblAi2Arm.TabIndex = 1
        Me.lblAi2Arm.Text = "Analog"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.ForeColor = System.Drawing.Color.Blue
        Me.Label81.Location = New System.Drawing.Point(26, 7)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(35, 13)
        Me.Label81.TabIndex = 0
        Me.Label81.Text = "Name"
        '
        'nudAi2ArmTmOut
        '
        Me.nudAi2ArmTmOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi2ArmTmOut.Location = New System.Drawing.Point(302, 5)
        Me.nudAi2ArmTmOut.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudAi2ArmTmOut.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAi2ArmTmOut.Name = "nudAi2ArmTmOut"
        Me.nudAi2ArmTmOut.Size = New System.Drawing.Size(57, 20)
        Me.nudAi2ArmTmOut.TabIndex = 2
        Me.nudAi2ArmTmOut.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Maroon
        Me.Label79.Location = New System.Drawing.Point(372, 5)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(53, 16)
        Me.Label79.TabIndex = 248
        Me.Label79.Text = "second"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Blue
        Me.Label80.Location = New System.Drawing.Point(206, 7)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(90, 13)
        Me.Label80.TabIndex = 14
        Me.Label80.Text = "Alarm when delay"
        '
        'tbpAi3Alarm
        '
        Me.tbpAi3Alarm.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbpAi3Alarm.Controls.Add(Me.pnlAi3SubAlarm)
        Me.tbpAi3Alarm.Controls.Add(Me.pnlAi3Alarm)
        Me.tbpAi3Alarm.Location = New System.Drawing.Point(4, 22)
        Me.tbpAi3Alarm.Name = "tbpAi3Alarm"
        Me.tbpAi3Alarm.Size = New System.Drawing.Size(441, 229)
        Me.tbpAi3Alarm.TabIndex = 4
        Me.tbpAi3Alarm.Text = "A3"
        Me.tbpAi3Alarm.UseVisualStyleBackColor = True
        '
        'pnlAi3SubAlarm
        '
        Me.pnlAi3SubAlarm.Controls.Add(Me.chkAi6Arm)
        Me.pnlAi3SubAlarm.Controls.Add(Me.chkAi5Arm)
        Me.pnlAi3SubAlarm.Controls.Add(Me.pnlAi6ArmHide)
        Me.pnlAi3SubAlarm.Controls.Add(Me.pnlAi5ArmHide)
        Me.pnlAi3SubAlarm.Location = New System.Drawing.Point(3, 29)
        Me.pnlAi3SubAlarm.Name = "pnlAi3SubAlarm"
        Me.pnlAi3SubAlarm.Size = New System.Drawing.Size(435, 200)
        Me.pnlAi3SubAlarm.TabIndex = 2
        '
        'chkAi6Arm
        '
        Me.chkAi6Arm.AutoSize = True
        Me.chkAi6Arm.ForeColor = System.Drawing.Color.Blue
        Me.chkAi6Arm.Location = New System.Drawing.Point(28, 102)
        Me.chkAi6Arm.Name = "chkAi6Arm"
        Me.chkAi6Arm.Size = New System.Drawing.Size(113, 17)
        Me.chkAi6Arm.TabIndex = 5
        Me.chkAi6Arm.Text = "Enable Alarm A3.2"
        Me.chkAi6Arm.UseVisualStyleBackColor = True
        '
        'chkAi5Arm
        '
        Me.chkAi5Arm.AutoSize = True
        Me.chkAi5Arm.ForeColor = System.Drawing.Color.Blue
        Me.chkAi5Arm.Location = New System.Drawing.Point(28, 3)
        Me.chkAi5Arm.Name = "chkAi5Arm"
        Me.chkAi5Arm.Size = New System.Drawing.Size(113, 17)
        Me.chkAi5Arm.TabIndex = 0
        Me.chkAi5Arm.Text = "Enable Alarm A3.1"
        Me.chkAi5Arm.UseVisualStyleBackColor = True
        '
        'pnlAi6ArmHide
        '
        Me.pnlAi6ArmHide.Controls.Add(Me.txtAi6MsgNor)
        Me.pnlAi6ArmHide.Controls.Add(Me.cmbAi6ArmMode)
        Me.pnlAi6ArmHide.Controls.Add(Me.Label150)
        Me.pnlAi6ArmHide.Controls.Add(Me.Label149)
        Me.pnlAi6ArmHide.Controls.Add(Me.Label113)
        Me.pnlAi6ArmHide.Controls.Add(Me.nudAi6Hys)
        Me.pnlAi6ArmHide.Controls.Add(Me.txtAi6MsgArm)
        Me.pnlAi6ArmHide.Controls.Add(Me.Label114)
        Me.pnlAi6ArmHide.Controls.Add(Me.nudAi6Sp)
        Me.pnlAi6ArmHide.Controls.Add(Me.Label111)
        Me.pnlAi6ArmHide.Location = New System.Drawing.Point(0, 121)
        Me.pnlAi6ArmHide.Name = "pnlAi6ArmHide"
        Me.pnlAi6ArmHide.Size = New System.Drawing.Size(435, 73)
        Me.pnlAi6ArmHide.TabIndex = 4
        '
        'txtAi6MsgNor
        '
        Me.txtAi6MsgNor.Location = New System.Drawing.Point(117, 50)
        Me.txtAi6MsgNor.MaxLength = 64
        Me.txtAi6MsgNor.Name = "txtAi6MsgNor"
        Me.txtAi6MsgNor.Size = New System.Drawing.Size(308, 20)
        Me.txtAi6MsgNor.TabIndex = 259
        '
        'cmbAi6ArmMode
        '
        Me.cmbAi6ArmMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAi6ArmMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbAi6ArmMode.FormattingEnabled = True
        Me.cmbAi6ArmMode.Items.AddRange(New Object() {"Low", "High"})
        Me.cmbAi6ArmMode.Location = New System.Drawing.Point(75, 3)
        Me.cmbAi6ArmMode.Name = "cmbAi6ArmMode"
        Me.cmbAi6ArmMode.Size = New System.Drawing.Size(64, 21)
        Me.cmbAi6ArmMode.TabIndex = 258
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.ForeColor = System.Drawing.Color.Blue
        Me.Label150.Location = New System.Drawing.Point(25, 6)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(34, 13)
        Me.Label150.TabIndex = 257
        Me.Label150.Text = "Mode"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label149.ForeColor = System.Drawing.Color.Blue
        Me.Label149.Location = New System.Drawing.Point(26, 53)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(86, 13)
        Me.Label149.TabIndex = 256
        Me.Label149.Text = "Normal Message"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.Blue
        Me.Label113.Location = New System.Drawing.Point(286, 6)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(55, 13)
        Me.Label113.TabIndex = 255
        Me.Label113.Text = "Hysteresis"
        '
        'nudAi6Hys
        '
        Me.nudAi6Hys.DecimalPlaces = 3
        Me.nudAi6Hys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi6Hys.Location = New System.Drawing.Point(354, 4)
        Me.nudAi6Hys.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.nudAi6Hys.Name = "nudAi6Hys"
        Me.nudAi6Hys.Size = New System.Drawing.Size(71, 20)
        Me.nudAi6Hys.TabIndex = 1
        '
        'txtAi6MsgArm
        '
        Me.txtAi6MsgArm.Location = New System.Drawing.Point(117, 26)
        Me.txtAi6MsgArm.MaxLength = 64
        Me.txtAi6MsgArm.Name = "txtAi6MsgArm"
        Me.txtAi6MsgArm.Size = New System.Drawing.Size(308, 20)
        Me.txtAi6MsgArm.TabIndex = 6
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.Blue
        Me.Label114.Location = New System.Drawing.Point(157, 6)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(46, 13)
        Me.Label114.TabIndex = 253
        Me.Label114.Text = "Setpoint"
        '
        'nudAi6Sp
        '
        Me.nudAi6Sp.DecimalPlaces = 3
        Me.nudAi6Sp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi6Sp.Location = New System.Drawing.Point(209, 4)
        Me.nudAi6Sp.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAi6Sp.Name = "nudAi6Sp"
        Me.nudAi6Sp.Size = New System.Drawing.Size(71, 20)
        Me.nudAi6Sp.TabIndex = 0
        Me.nudAi6Sp.Tag = ""
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.Blue
        Me.Label111.Location = New System.Drawing.Point(26, 29)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(79, 13)
        Me.Label111.TabIndex = 254
        Me.Label111.Text = "Alarm Message"
        '
        'pnlAi5ArmHide
        '
        Me.pnlAi5ArmHide.Controls.Add(Me.cmbAi5ArmMode)
        Me.pnlAi5ArmHide.Controls.Add(Me.Label110)
        Me.pnlAi5ArmHide.Controls.Add(Me.txtAi5MsgNor)
        Me.pnlAi5ArmHide.Controls.Add(Me.Label119)
        Me.pnlAi5ArmHide.Controls.Add(Me.nudAi5Hys)
        Me.pnlAi5ArmHide.Controls.Add(Me.txtAi5MsgArm)
        Me.pnlAi5ArmHide.Controls.Add(Me.Label120)
        Me.pnlAi5ArmHide.Controls.Add(Me.Label112)
        Me.pnlAi5ArmHide.Controls.Add(Me.nudAi5Sp)
        Me.pnlAi5ArmHide.Controls.Add(Me.Label121)
        Me.pnlAi5ArmHide.Location = New System.Drawing.Point(0, 20)
        Me.pnlAi5ArmHide.Name = "pnlAi5ArmHide"
        Me.pnlAi5ArmHide.Size = New System.Drawing.Size(435, 73)
        Me.pnlAi5ArmHide.TabIndex = 3
        '
        'cmbAi5ArmMode
        '
        Me.cmbAi5ArmMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAi5ArmMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbAi5ArmMode.FormattingEnabled = True
        Me.cmbAi5ArmMode.Items.AddRange(New Object() {"Low", "High"})
        Me.cmbAi5ArmMode.Location = New System.Drawing.Point(75, 3)
        Me.cmbAi5ArmMode.Name = "cmbAi5ArmMode"
        Me.cmbAi5ArmMode.Size = New System.Drawing.Size(64, 21)
        Me.cmbAi5ArmMode.TabIndex = 1
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.Blue
        Me.Label110.Location = New System.Drawing.Point(26, 53)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(86, 13)
        Me.Label110.TabIndex = 255
        Me.Label110.Text = "Normal Message"
        '
        'txtAi5MsgNor
        '
        Me.txtAi5MsgNor.Location = New System.Drawing.Point(117, 50)
        Me.txtAi5MsgNor.MaxLength = 64
        Me.txtAi5MsgNor.Name = "txtAi5MsgNor"
        Me.txtAi5MsgNor.Size = New System.Drawing.Size(308, 20)
        Me.txtAi5MsgNor.TabIndex = 7
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.Blue
        Me.Label119.Location = New System.Drawing.Point(286, 6)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(55, 13)
        Me.Label119.TabIndex = 11
        Me.Label119.Text = "Hysteresis"
        '
        'nudAi5Hys
        '
        Me.nudAi5Hys.DecimalPlaces = 3
        Me.nudAi5Hys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi5Hys.Location = New System.Drawing.Point(354, 4)
        Me.nudAi5Hys.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudAi5Hys.Name = "nudAi5Hys"
        Me.nudAi5Hys.Size = New System.Drawing.Size(71, 20)
        Me.nudAi5Hys.TabIndex = 1
        '
        'txtAi5MsgArm
        '
        Me.txtAi5MsgArm.Location = New System.Drawing.Point(117, 26)
        Me.txtAi5MsgArm.MaxLength = 64
        Me.txtAi5MsgArm.Name = "txtAi5MsgArm"
        Me.txtAi5MsgArm.Size = New System.Drawing.Size(308, 20)
        Me.txtAi5MsgArm.TabIndex = 5
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.Blue
        Me.Label120.Location = New System.Drawing.Point(157, 6)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(46, 13)
        Me.Label120.TabIndex = 9
        Me.Label120.Text = "Setpoint"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.ForeColor = System.Drawing.Color.Blue
        Me.Label112.Location = New System.Drawing.Point(26, 29)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(79, 13)
        Me.Label112.TabIndex = 253
        Me.Label112.Text = "Alarm Message"
        '
        'nudAi5Sp
        '
        Me.nudAi5Sp.DecimalPlaces = 3
        Me.nudAi5Sp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi5Sp.Location = New System.Drawing.Point(209, 3)
        Me.nudAi5Sp.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAi5Sp.Name = "nudAi5Sp"
        Me.nudAi5Sp.Size = New System.Drawing.Size(71, 20)
        Me.nudAi5Sp.TabIndex = 0
        Me.nudAi5Sp.Tag = ""
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.ForeColor = System.Drawing.Color.Blue
        Me.Label121.Location = New System.Drawing.Point(25, 6)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(34, 13)
        Me.Label121.TabIndex = 2
        Me.Label121.Text = "Mode"
        '
        'pnlAi3Alarm
        '
        Me.pnlAi3Alarm.Controls.Add(Me.lblAi3Arm)
        Me.pnlAi3Alarm.Controls.Add(Me.Label117)
        Me.pnlAi3Alarm.Controls.Add(Me.Label116)
        Me.pnlAi3Alarm.Controls.Add(Me.nudAi3ArmTmOut)
        Me.pnlAi3Alarm.Controls.Add(Me.Label115)
        Me.pnlAi3Alarm.Location = New System.Drawing.Point(3, 3)
        Me.pnlAi3Alarm.Name = "pnlAi3Alarm"
        Me.pnlAi3Alarm.Size = New System.Drawing.Size(435, 223)
        Me.pnlAi3Alarm.TabIndex = 0
        '
        'lblAi3Arm
        '
        Me.lblAi3Arm.AutoSize = True
        Me.lblAi3Arm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAi3Arm.Location = New System.Drawing.Point(72, 7)
        Me.lblAi3Arm.Name = "lblAi3Arm"
        Me.lblAi3Arm.Size = New System.Drawing.Size(40, 13)
        Me.lblAi3Arm.TabIndex = 1
        Me.lblAi3Arm.Text = "Analog"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.ForeColor = System.Drawing.Color.Blue
        Me.Label117.Location = New System.Drawing.Point(26, 7)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(35, 13)
        Me.Label117.TabIndex = 0
        Me.Label117.Text = "Name"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.Blue
        Me.Label116.Location = New System.Drawing.Point(206, 7)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(90, 13)
        Me.Label116.TabIndex = 14
        Me.Label116.Text = "Alarm when delay"
        '
        'nudAi3ArmTmOut
        '
        Me.nudAi3ArmTmOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi3ArmTmOut.Location = New System.Drawing.Point(302, 5)
        Me.nudAi3ArmTmOut.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudAi3ArmTmOut.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAi3ArmTmOut.Name = "nudAi3ArmTmOut"
        Me.nudAi3ArmTmOut.Size = New System.Drawing.Size(57, 20)
        Me.nudAi3ArmTmOut.TabIndex = 2
        Me.nudAi3ArmTmOut.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.Maroon
        Me.Label115.Location = New System.Drawing.Point(372, 5)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(53, 16)
        Me.Label115.TabIndex = 248
        Me.Label115.Text = "second"
        '
        'tbpAi4Alarm
        '
        Me.tbpAi4Alarm.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbpAi4Alarm.Controls.Add(Me.pnlAi4SubAlarm)
        Me.tbpAi4Alarm.Controls.Add(Me.pnlAi4Alarm)
        Me.tbpAi4Alarm.Location = New System.Drawing.Point(4, 22)
        Me.tbpAi4Alarm.Name = "tbpAi4Alarm"
        Me.tbpAi4Alarm.Size = New System.Drawing.Size(441, 229)
        Me.tbpAi4Alarm.TabIndex = 5
        Me.tbpAi4Alarm.Text = "A4"
        Me.tbpAi4Alarm.UseVisualStyleBackColor = True
        '
        'pnlAi4SubAlarm
        '
        Me.pnlAi4SubAlarm.Controls.Add(Me.chkAi8Arm)
        Me.pnlAi4SubAlarm.Controls.Add(Me.chkAi7Arm)
        Me.pnlAi4SubAlarm.Controls.Add(Me.pnlAi8ArmHide)
        Me.pnlAi4SubAlarm.Controls.Add(Me.pnlAi7ArmHide)
        Me.pnlAi4SubAlarm.Location = New System.Drawing.Point(3, 29)
        Me.pnlAi4SubAlarm.Name = "pnlAi4SubAlarm"
        Me.pnlAi4SubAlarm.Size = New System.Drawing.Size(435, 200)
        Me.pnlAi4SubAlarm.TabIndex = 2
        '
        'chkAi8Arm
        '
        Me.chkAi8Arm.AutoSize = True
        Me.chkAi8Arm.ForeColor = System.Drawing.Color.Blue
        Me.chkAi8Arm.Location = New System.Drawing.Point(28, 102)
        Me.chkAi8Arm.Name = "chkAi8Arm"
        Me.chkAi8Arm.Size = New System.Drawing.Size(113, 17)
        Me.chkAi8Arm.TabIndex = 5
        Me.chkAi8Arm.Text = "Enable Alarm A4.2"
        Me.chkAi8Arm.UseVisualStyleBackColor = True
        '
        'chkAi7Arm
        '
        Me.chkAi7Arm.AutoSize = True
        Me.chkAi7Arm.ForeColor = System.Drawing.Color.Blue
        Me.chkAi7Arm.Location = New System.Drawing.Point(28, 3)
        Me.chkAi7Arm.Name = "chkAi7Arm"
        Me.chkAi7Arm.Size = New System.Drawing.Size(113, 17)
        Me.chkAi7Arm.TabIndex = 0
        Me.chkAi7Arm.Text = "Enable Alarm A4.1"
        Me.chkAi7Arm.UseVisualStyleBackColor = True
        '
        'pnlAi8ArmHide
        '
        Me.pnlAi8ArmHide.Controls.Add(Me.cmbAi8ArmMode)
        Me.pnlAi8ArmHide.Controls.Add(Me.Label152)
        Me.pnlAi8ArmHide.Controls.Add(Me.txtAi8MsgNor)
        Me.pnlAi8ArmHide.Controls.Add(Me.Label151)
        Me.pnlAi8ArmHide.Controls.Add(Me.Label125)
        Me.pnlAi8ArmHide.Controls.Add(Me.txtAi8MsgArm)
        Me.pnlAi8ArmHide.Controls.Add(Me.nudAi8Hys)
        Me.pnlAi8ArmHide.Controls.Add(Me.Label123)
        Me.pnlAi8ArmHide.Controls.Add(Me.Label126)
        Me.pnlAi8ArmHide.Controls.Add(Me.nudAi8Sp)
        Me.pnlAi8ArmHide.Location = New System.Drawing.Point(0, 121)
        Me.pnlAi8ArmHide.Name = "pnlAi8ArmHide"
        Me.pnlAi8ArmHide.Size = New System.Drawing.Size(435, 73)
        Me.pnlAi8ArmHide.TabIndex = 4
        '
        'cmbAi8ArmMode
        '
        Me.cmbAi8ArmMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAi8ArmMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbAi8ArmMode.FormattingEnabled = True
        Me.cmbAi8ArmMode.Items.AddRange(New Object() {"Low", "High"})
        Me.cmbAi8ArmMode.Location = New System.Drawing.Point(75, 3)
        Me.cmbAi8ArmMode.Name = "cmbAi8ArmMode"
        Me.cmbAi8ArmMode.Size = New System.Drawing.Size(64, 21)
        Me.cmbAi8ArmMode.TabIndex = 259
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.ForeColor = System.Drawing.Color.Blue
        Me.Label152.Location = New System.Drawing.Point(25, 6)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(34, 13)
        Me.Label152.TabIndex = 258
        Me.Label152.Text = "Mode"
    End Sub

End Class
