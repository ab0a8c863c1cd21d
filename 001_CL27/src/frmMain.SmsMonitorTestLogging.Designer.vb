Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.chkEnb9.TabIndex = 16
        Me.chkEnb9.Text = "List9"
        Me.chkEnb9.UseVisualStyleBackColor = True
        '
        'dtpTm8
        '
        Me.dtpTm8.CustomFormat = "HH:mm:ss"
        Me.dtpTm8.Enabled = False
        Me.dtpTm8.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm8.Location = New System.Drawing.Point(88, 252)
        Me.dtpTm8.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm8.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm8.Name = "dtpTm8"
        Me.dtpTm8.ShowUpDown = True
        Me.dtpTm8.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm8.TabIndex = 15
        Me.dtpTm8.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'chkEnb8
        '
        Me.chkEnb8.AutoSize = True
        Me.chkEnb8.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb8.Location = New System.Drawing.Point(22, 255)
        Me.chkEnb8.Name = "chkEnb8"
        Me.chkEnb8.Size = New System.Drawing.Size(48, 17)
        Me.chkEnb8.TabIndex = 14
        Me.chkEnb8.Text = "List8"
        Me.chkEnb8.UseVisualStyleBackColor = True
        '
        'dtpTm7
        '
        Me.dtpTm7.CustomFormat = "HH:mm:ss"
        Me.dtpTm7.Enabled = False
        Me.dtpTm7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm7.Location = New System.Drawing.Point(88, 219)
        Me.dtpTm7.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm7.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm7.Name = "dtpTm7"
        Me.dtpTm7.ShowUpDown = True
        Me.dtpTm7.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm7.TabIndex = 13
        Me.dtpTm7.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'chkEnb7
        '
        Me.chkEnb7.AutoSize = True
        Me.chkEnb7.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb7.Location = New System.Drawing.Point(22, 222)
        Me.chkEnb7.Name = "chkEnb7"
        Me.chkEnb7.Size = New System.Drawing.Size(48, 17)
        Me.chkEnb7.TabIndex = 12
        Me.chkEnb7.Text = "List7"
        Me.chkEnb7.UseVisualStyleBackColor = True
        '
        'dtpTm6
        '
        Me.dtpTm6.CustomFormat = "HH:mm:ss"
        Me.dtpTm6.Enabled = False
        Me.dtpTm6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm6.Location = New System.Drawing.Point(88, 186)
        Me.dtpTm6.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm6.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm6.Name = "dtpTm6"
        Me.dtpTm6.ShowUpDown = True
        Me.dtpTm6.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm6.TabIndex = 11
        Me.dtpTm6.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'chkEnb6
        '
        Me.chkEnb6.AutoSize = True
        Me.chkEnb6.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb6.Location = New System.Drawing.Point(22, 189)
        Me.chkEnb6.Name = "chkEnb6"
        Me.chkEnb6.Size = New System.Drawing.Size(48, 17)
        Me.chkEnb6.TabIndex = 10
        Me.chkEnb6.Text = "List6"
        Me.chkEnb6.UseVisualStyleBackColor = True
        '
        'dtpTm5
        '
        Me.dtpTm5.CustomFormat = "HH:mm:ss"
        Me.dtpTm5.Enabled = False
        Me.dtpTm5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm5.Location = New System.Drawing.Point(88, 153)
        Me.dtpTm5.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm5.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm5.Name = "dtpTm5"
        Me.dtpTm5.ShowUpDown = True
        Me.dtpTm5.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm5.TabIndex = 9
        Me.dtpTm5.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'chkEnb5
        '
        Me.chkEnb5.AutoSize = True
        Me.chkEnb5.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb5.Location = New System.Drawing.Point(22, 156)
        Me.chkEnb5.Name = "chkEnb5"
        Me.chkEnb5.Size = New System.Drawing.Size(48, 17)
        Me.chkEnb5.TabIndex = 8
        Me.chkEnb5.Text = "List5"
        Me.chkEnb5.UseVisualStyleBackColor = True
        '
        'dtpTm4
        '
        Me.dtpTm4.CustomFormat = "HH:mm:ss"
        Me.dtpTm4.Enabled = False
        Me.dtpTm4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm4.Location = New System.Drawing.Point(88, 120)
        Me.dtpTm4.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm4.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm4.Name = "dtpTm4"
        Me.dtpTm4.ShowUpDown = True
        Me.dtpTm4.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm4.TabIndex = 7
        Me.dtpTm4.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'chkEnb4
        '
        Me.chkEnb4.AutoSize = True
        Me.chkEnb4.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb4.Location = New System.Drawing.Point(22, 123)
        Me.chkEnb4.Name = "chkEnb4"
        Me.chkEnb4.Size = New System.Drawing.Size(48, 17)
        Me.chkEnb4.TabIndex = 6
        Me.chkEnb4.Text = "List4"
        Me.chkEnb4.UseVisualStyleBackColor = True
        '
        'dtpTm3
        '
        Me.dtpTm3.CustomFormat = "HH:mm:ss"
        Me.dtpTm3.Enabled = False
        Me.dtpTm3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm3.Location = New System.Drawing.Point(88, 87)
        Me.dtpTm3.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm3.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm3.Name = "dtpTm3"
        Me.dtpTm3.ShowUpDown = True
        Me.dtpTm3.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm3.TabIndex = 5
        Me.dtpTm3.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'chkEnb3
        '
        Me.chkEnb3.AutoSize = True
        Me.chkEnb3.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb3.Location = New System.Drawing.Point(22, 90)
        Me.chkEnb3.Name = "chkEnb3"
        Me.chkEnb3.Size = New System.Drawing.Size(48, 17)
        Me.chkEnb3.TabIndex = 4
        Me.chkEnb3.Text = "List3"
        Me.chkEnb3.UseVisualStyleBackColor = True
        '
        'dtpTm2
        '
        Me.dtpTm2.CustomFormat = "HH:mm:ss"
        Me.dtpTm2.Enabled = False
        Me.dtpTm2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm2.Location = New System.Drawing.Point(88, 54)
        Me.dtpTm2.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm2.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm2.Name = "dtpTm2"
        Me.dtpTm2.ShowUpDown = True
        Me.dtpTm2.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm2.TabIndex = 3
        Me.dtpTm2.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'chkEnb2
        '
        Me.chkEnb2.AutoSize = True
        Me.chkEnb2.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb2.Location = New System.Drawing.Point(22, 57)
        Me.chkEnb2.Name = "chkEnb2"
        Me.chkEnb2.Size = New System.Drawing.Size(48, 17)
        Me.chkEnb2.TabIndex = 2
        Me.chkEnb2.Text = "List2"
        Me.chkEnb2.UseVisualStyleBackColor = True
        '
        'dtpTm1
        '
        Me.dtpTm1.CustomFormat = "HH:mm:ss"
        Me.dtpTm1.Enabled = False
        Me.dtpTm1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTm1.Location = New System.Drawing.Point(88, 21)
        Me.dtpTm1.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpTm1.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpTm1.Name = "dtpTm1"
        Me.dtpTm1.ShowUpDown = True
        Me.dtpTm1.Size = New System.Drawing.Size(68, 20)
        Me.dtpTm1.TabIndex = 1
        Me.dtpTm1.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'chkEnb1
        '
        Me.chkEnb1.AutoSize = True
        Me.chkEnb1.ForeColor = System.Drawing.Color.Blue
        Me.chkEnb1.Location = New System.Drawing.Point(22, 24)
        Me.chkEnb1.Name = "chkEnb1"
        Me.chkEnb1.Size = New System.Drawing.Size(48, 17)
        Me.chkEnb1.TabIndex = 0
        Me.chkEnb1.Text = "List1"
        Me.chkEnb1.UseVisualStyleBackColor = True
        '
        'lblDay
        '
        Me.lblDay.AutoSize = True
        Me.lblDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblDay.Location = New System.Drawing.Point(147, 13)
        Me.lblDay.Name = "lblDay"
        Me.lblDay.Size = New System.Drawing.Size(107, 25)
        Me.lblDay.TabIndex = 0
        Me.lblDay.Text = "WorkDay"
        '
        'chkEnbDay
        '
        Me.chkEnbDay.AutoSize = True
        Me.chkEnbDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.chkEnbDay.ForeColor = System.Drawing.Color.DarkViolet
        Me.chkEnbDay.Location = New System.Drawing.Point(43, 40)
        Me.chkEnbDay.Name = "chkEnbDay"
        Me.chkEnbDay.Size = New System.Drawing.Size(78, 24)
        Me.chkEnbDay.TabIndex = 1
        Me.chkEnbDay.Text = "Enable"
        Me.chkEnbDay.UseVisualStyleBackColor = True
        '
        'tbpSMS
        '
        Me.tbpSMS.BackColor = System.Drawing.Color.LightGray
        Me.tbpSMS.Controls.Add(Me.pnlSMSCmd)
        Me.tbpSMS.Location = New System.Drawing.Point(4, 22)
        Me.tbpSMS.Name = "tbpSMS"
        Me.tbpSMS.Size = New System.Drawing.Size(597, 409)
        Me.tbpSMS.TabIndex = 10
        Me.tbpSMS.Text = "SMS Command"
        '
        'pnlSMSCmd
        '
        Me.pnlSMSCmd.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlSMSCmd.Controls.Add(Me.GroupBox6)
        Me.pnlSMSCmd.Controls.Add(Me.Label118)
        Me.pnlSMSCmd.Controls.Add(Me.txtPassword)
        Me.pnlSMSCmd.Controls.Add(Me.chkPassword)
        Me.pnlSMSCmd.Location = New System.Drawing.Point(73, 81)
        Me.pnlSMSCmd.Name = "pnlSMSCmd"
        Me.pnlSMSCmd.Size = New System.Drawing.Size(445, 278)
        Me.pnlSMSCmd.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtUpload)
        Me.GroupBox6.Controls.Add(Me.txtMonitor)
        Me.GroupBox6.Controls.Add(Me.txtRel2Off)
        Me.GroupBox6.Controls.Add(Me.txtRel2On)
        Me.GroupBox6.Controls.Add(Me.txtRel1Off)
        Me.GroupBox6.Controls.Add(Me.txtRel1On)
        Me.GroupBox6.Controls.Add(Me.Label161)
        Me.GroupBox6.Controls.Add(Me.Label162)
        Me.GroupBox6.Controls.Add(Me.Label160)
        Me.GroupBox6.Controls.Add(Me.Label158)
        Me.GroupBox6.Controls.Add(Me.Label155)
        Me.GroupBox6.Controls.Add(Me.Label135)
        Me.GroupBox6.Location = New System.Drawing.Point(58, 56)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(345, 184)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Command"
        '
        'txtUpload
        '
        Me.txtUpload.Location = New System.Drawing.Point(131, 146)
        Me.txtUpload.MaxLength = 11
        Me.txtUpload.Name = "txtUpload"
        Me.txtUpload.Size = New System.Drawing.Size(170, 20)
        Me.txtUpload.TabIndex = 11
        '
        'txtMonitor
        '
        Me.txtMonitor.Location = New System.Drawing.Point(131, 122)
        Me.txtMonitor.MaxLength = 11
        Me.txtMonitor.Name = "txtMonitor"
        Me.txtMonitor.Size = New System.Drawing.Size(170, 20)
        Me.txtMonitor.TabIndex = 10
        '
        'txtRel2Off
        '
        Me.txtRel2Off.Location = New System.Drawing.Point(131, 98)
        Me.txtRel2Off.MaxLength = 11
        Me.txtRel2Off.Name = "txtRel2Off"
        Me.txtRel2Off.Size = New System.Drawing.Size(170, 20)
        Me.txtRel2Off.TabIndex = 9
        '
        'txtRel2On
        '
        Me.txtRel2On.Location = New System.Drawing.Point(131, 74)
        Me.txtRel2On.MaxLength = 11
        Me.txtRel2On.Name = "txtRel2On"
        Me.txtRel2On.Size = New System.Drawing.Size(170, 20)
        Me.txtRel2On.TabIndex = 8
        '
        'txtRel1Off
        '
        Me.txtRel1Off.Location = New System.Drawing.Point(131, 50)
        Me.txtRel1Off.MaxLength = 11
        Me.txtRel1Off.Name = "txtRel1Off"
        Me.txtRel1Off.Size = New System.Drawing.Size(170, 20)
        Me.txtRel1Off.TabIndex = 7
        '
        'txtRel1On
        '
        Me.txtRel1On.Location = New System.Drawing.Point(131, 26)
        Me.txtRel1On.MaxLength = 11
        Me.txtRel1On.Name = "txtRel1On"
        Me.txtRel1On.Size = New System.Drawing.Size(170, 20)
        Me.txtRel1On.TabIndex = 6
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(16, 125)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(68, 13)
        Me.Label161.TabIndex = 4
        Me.Label161.Text = "Monitor Data"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(16, 149)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(67, 13)
        Me.Label162.TabIndex = 5
        Me.Label162.Text = "Upload Data"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(16, 101)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(97, 13)
        Me.Label160.TabIndex = 3
        Me.Label160.Text = "Off Digital Output 2"
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(16, 77)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(97, 13)
        Me.Label158.TabIndex = 2
        Me.Label158.Text = "On Digital Output 2"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(16, 53)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(97, 13)
        Me.Label155.TabIndex = 1
        Me.Label155.Text = "Off Digital Output 1"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(16, 29)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(100, 13)
        Me.Label135.TabIndex = 0
        Me.Label135.Text = "On  Digital Output 1"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(74, 33)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(53, 13)
        Me.Label118.TabIndex = 2
        Me.Label118.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(189, 30)
        Me.txtPassword.MaxLength = 11
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(170, 20)
        Me.txtPassword.TabIndex = 1
        '
        'chkPassword
        '
        Me.chkPassword.AutoSize = True
        Me.chkPassword.Location = New System.Drawing.Point(58, 13)
        Me.chkPassword.Name = "chkPassword"
        Me.chkPassword.Size = New System.Drawing.Size(108, 17)
        Me.chkPassword.TabIndex = 0
        Me.chkPassword.Text = "Enable Password"
        Me.chkPassword.UseVisualStyleBackColor = True
        '
        'tbpMonitor
        '
        Me.tbpMonitor.BackColor = System.Drawing.Color.LightGray
        Me.tbpMonitor.Controls.Add(Me.txtStateUp)
        Me.tbpMonitor.Controls.Add(Me.GroupBox5)
        Me.tbpMonitor.Controls.Add(Me.btnUploadNow)
        Me.tbpMonitor.Location = New System.Drawing.Point(4, 22)
        Me.tbpMonitor.Name = "tbpMonitor"
        Me.tbpMonitor.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpMonitor.Size = New System.Drawing.Size(597, 409)
        Me.tbpMonitor.TabIndex = 8
        Me.tbpMonitor.Text = "Monitor"
        '
        'txtStateUp
        '
        Me.txtStateUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtStateUp.Location = New System.Drawing.Point(47, 218)
        Me.txtStateUp.Multiline = True
        Me.txtStateUp.Name = "txtStateUp"
        Me.txtStateUp.ReadOnly = True
        Me.txtStateUp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStateUp.Size = New System.Drawing.Size(505, 160)
        Me.txtStateUp.TabIndex = 324
        Me.txtStateUp.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox5.Controls.Add(Me.btnPreTot)
        Me.GroupBox5.Controls.Add(Me.txtTot2Value)
        Me.GroupBox5.Controls.Add(Me.Label166)
        Me.GroupBox5.Controls.Add(Me.txtTot1Value)
        Me.GroupBox5.Controls.Add(Me.Label165)
        Me.GroupBox5.Controls.Add(Me.Label164)
        Me.GroupBox5.Controls.Add(Me.txtSignal)
        Me.GroupBox5.Controls.Add(Me.txtMaxRec)
        Me.GroupBox5.Controls.Add(Me.Label46)
        Me.GroupBox5.Controls.Add(Me.txtNumRec)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.Label99)
        Me.GroupBox5.Controls.Add(Me.Label96)
        Me.GroupBox5.Controls.Add(Me.Label94)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.Label87)
        Me.GroupBox5.Controls.Add(Me.Label62)
        Me.GroupBox5.Controls.Add(Me.Label61)
        Me.GroupBox5.Controls.Add(Me.txtDi2Value)
        Me.GroupBox5.Controls.Add(Me.txtDi1Value)
        Me.GroupBox5.Controls.Add(Me.txtAo4Value)
        Me.GroupBox5.Controls.Add(Me.Label56)
        Me.GroupBox5.Controls.Add(Me.txtAi4Value)
        Me.GroupBox5.Controls.Add(Me.txtAo3Value)
        Me.GroupBox5.Controls.Add(Me.Label63)
        Me.GroupBox5.Controls.Add(Me.txtAi3Value)
        Me.GroupBox5.Controls.Add(Me.txtAo2Value)
        Me.GroupBox5.Controls.Add(Me.Label65)
        Me.GroupBox5.Controls.Add(Me.txtAi2Value)
        Me.GroupBox5.Controls.Add(Me.btnMonRead)
        Me.GroupBox5.Controls.Add(Me.txtAo1Value)
        Me.GroupBox5.Controls.Add(Me.lblAiUni)
        Me.GroupBox5.Controls.Add(Me.txtAi1Value)
        Me.GroupBox5.Location = New System.Drawing.Point(47, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(503, 206)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Monitor Input"
        '
        'btnPreTot
        '
        Me.btnPreTot.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPreTot.Enabled = False
        Me.btnPreTot.Location = New System.Drawing.Point(264, 176)
        Me.btnPreTot.Name = "btnPreTot"
        Me.btnPreTot.Size = New System.Drawing.Size(57, 23)
        Me.btnPreTot.TabIndex = 329
        Me.btnPreTot.Text = "Preset"
        Me.btnPreTot.UseVisualStyleBackColor = False
        '
        'txtTot2Value
        '
        Me.txtTot2Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtTot2Value.Location = New System.Drawing.Point(367, 98)
        Me.txtTot2Value.Name = "txtTot2Value"
        Me.txtTot2Value.ReadOnly = True
        Me.txtTot2Value.Size = New System.Drawing.Size(126, 20)
        Me.txtTot2Value.TabIndex = 328
        Me.txtTot2Value.TabStop = False
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.BackColor = System.Drawing.Color.Transparent
        Me.Label166.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label166.ForeColor = System.Drawing.Color.Blue
        Me.Label166.Location = New System.Drawing.Point(261, 99)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(67, 13)
        Me.Label166.TabIndex = 327
        Me.Label166.Text = "Total Input 2"
        '
        'txtTot1Value
        '
        Me.txtTot1Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtTot1Value.Location = New System.Drawing.Point(112, 97)
        Me.txtTot1Value.Name = "txtTot1Value"
        Me.txtTot1Value.ReadOnly = True
        Me.txtTot1Value.Size = New System.Drawing.Size(126, 20)
        Me.txtTot1Value.TabIndex = 326
        Me.txtTot1Value.TabStop = False
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.BackColor = System.Drawing.Color.Transparent
        Me.Label165.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label165.ForeColor = System.Drawing.Color.Blue
        Me.Label165.Location = New System.Drawing.Point(12, 101)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(67, 13)
        Me.Label165.TabIndex = 325
        Me.Label165.Text = "Total Input 1"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.BackColor = System.Drawing.Color.Transparent
        Me.Label164.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label164.ForeColor = System.Drawing.Color.Blue
        Me.Label164.Location = New System.Drawing.Point(12, 153)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(96, 13)
        Me.Label164.TabIndex = 324
        Me.Label164.Text = "Signal Strength (%)"
        '
        'txtSignal
        '
        Me.txtSignal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtSignal.Location = New System.Drawing.Point(112, 149)
        Me.txtSignal.Name = "txtSignal"
        Me.txtSignal.ReadOnly = True
        Me.txtSignal.Size = New System.Drawing.Size(126, 20)
        Me.txtSignal.TabIndex = 323
        Me.txtSignal.TabStop = False
        '
        'txtMaxRec
        '
        Me.txtMaxRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtMaxRec.Location = New System.Drawing.Point(367, 124)
        Me.txtMaxRec.Name = "txtMaxRec"
        Me.txtMaxRec.ReadOnly = True
        Me.txtMaxRec.Size = New System.Drawing.Size(126, 20)
        Me.txtMaxRec.TabIndex = 322
        Me.txtMaxRec.TabStop = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(261, 127)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(101, 13)
        Me.Label46.TabIndex = 321
        Me.Label46.Text = "Maximum of Record"
        '
        'txtNumRec
        '
        Me.txtNumRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtNumRec.Location = New System.Drawing.Point(112, 123)
        Me.txtNumRec.Name = "txtNumRec"
        Me.txtNumRec.ReadOnly = True
        Me.txtNumRec.Size = New System.Drawing.Size(126, 20)
        Me.txtNumRec.TabIndex = 320
        Me.txtNumRec.TabStop = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(12, 127)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(94, 13)
        Me.Label44.TabIndex = 319
        Me.Label44.Text = "Number of Record"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.Blue
        Me.Label99.Location = New System.Drawing.Point(261, 74)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(72, 13)
        Me.Label99.TabIndex = 318
        Me.Label99.Text = "Digital Input 2"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.Blue
        Me.Label96.Location = New System.Drawing.Point(261, 48)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(76, 13)
        Me.Label96.TabIndex = 317
        Me.Label96.Text = "Analog Input 4"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.Blue
        Me.Label94.Location = New System.Drawing.Point(261, 23)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(76, 13)
        Me.Label94.TabIndex = 316
        Me.Label94.Text = "Analog Input 2"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Blue
        Me.Label47.Location = New System.Drawing.Point(12, 49)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(76, 13)
        Me.Label47.TabIndex = 315
        Me.Label47.Text = "Analog Input 3"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Blue
        Me.Label87.Location = New System.Drawing.Point(12, 75)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(72, 13)
        Me.Label87.TabIndex = 314
        Me.Label87.Text = "Digital Input 1"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Blue
        Me.Label62.Location = New System.Drawing.Point(12, 23)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(76, 13)
        Me.Label62.TabIndex = 313
        Me.Label62.Text = "Analog Input 1"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(282, 3)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(16, 13)
        Me.Label61.TabIndex = 312
        Me.Label61.Text = "Ai"
        Me.Label61.Visible = False
        '
        'txtDi2Value
        '
        Me.txtDi2Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtDi2Value.Location = New System.Drawing.Point(367, 72)
        Me.txtDi2Value.Name = "txtDi2Value"
        Me.txtDi2Value.ReadOnly = True
        Me.txtDi2Value.Size = New System.Drawing.Size(126, 20)
        Me.txtDi2Value.TabIndex = 311
        Me.txtDi2Value.TabStop = False
        '
        'txtDi1Value
        '
        Me.txtDi1Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtDi1Value.Location = New System.Drawing.Point(112, 71)
        Me.txtDi1Value.Name = "txtDi1Value"
        Me.txtDi1Value.ReadOnly = True
        Me.txtDi1Value.Size = New System.Drawing.Size(126, 20)
        Me.txtDi1Value.TabIndex = 310
        Me.txtDi1Value.TabStop = False
        '
        'txtAo4Value
        '
        Me.txtAo4Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAo4Value.Location = New System.Drawing.Point(367, 46)
        Me.txtAo4Value.Name = "txtAo4Value"
        Me.txtAo4Value.ReadOnly = True
        Me.txtAo4Value.Size = New System.Drawing.Size(126, 20)
        Me.txtAo4Value.TabIndex = 309
        Me.txtAo4Value.TabStop = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label56.Location = New System.Drawing.Point(363, 3)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(13, 13)
        Me.Label56.TabIndex = 308
        Me.Label56.Text = "4"
        Me.Label56.Visible = False
        '
        'txtAi4Value
        '
        Me.txtAi4Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAi4Value.Location = New System.Drawing.Point(386, 0)
        Me.txtAi4Value.Name = "txtAi4Value"
        Me.txtAi4Value.ReadOnly = True
        Me.txtAi4Value.Size = New System.Drawing.Size(81, 20)
        Me.txtAi4Value.TabIndex = 307
        Me.txtAi4Value.TabStop = False
        Me.txtAi4Value.Visible = False
        '
        'txtAo3Value
        '
        Me.txtAo3Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAo3Value.Location = New System.Drawing.Point(112, 45)
        Me.txtAo3Value.Name = "txtAo3Value"
        Me.txtAo3Value.ReadOnly = True
        Me.txtAo3Value.Size = New System.Drawing.Size(126, 20)
        Me.txtAo3Value.TabIndex = 306
        Me.txtAo3Value.TabStop = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label63.Location = New System.Drawing.Point(344, 3)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(13, 13)
        Me.Label63.TabIndex = 305
        Me.Label63.Text = "3"
        Me.Label63.Visible = False
        '
        'txtAi3Value
        '
        Me.txtAi3Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAi3Value.Location = New System.Drawing.Point(386, 0)
        Me.txtAi3Value.Name = "txtAi3Value"
        Me.txtAi3Value.ReadOnly = True
        Me.txtAi3Value.Size = New System.Drawing.Size(82, 20)
        Me.txtAi3Value.TabIndex = 304
        Me.txtAi3Value.TabStop = False
        Me.txtAi3Value.Visible = False
        '
        'txtAo2Value
        '
        Me.txtAo2Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAo2Value.Location = New System.Drawing.Point(367, 20)
        Me.txtAo2Value.Name = "txtAo2Value"
        Me.txtAo2Value.ReadOnly = True
        Me.txtAo2Value.Size = New System.Drawing.Size(126, 20)
        Me.txtAo2Value.TabIndex = 303
        Me.txtAo2Value.TabStop = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label65.Location = New System.Drawing.Point(323, 3)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(13, 13)
        Me.Label65.TabIndex = 302
        Me.Label65.Text = "2"
        Me.Label65.Visible = False
        '
        'txtAi2Value
        '
        Me.txtAi2Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAi2Value.Location = New System.Drawing.Point(386, 0)
        Me.txtAi2Value.Name = "txtAi2Value"
        Me.txtAi2Value.ReadOnly = True
        Me.txtAi2Value.Size = New System.Drawing.Size(82, 20)
        Me.txtAi2Value.TabIndex = 301
        Me.txtAi2Value.TabStop = False
        Me.txtAi2Value.Visible = False
        '
        'btnMonRead
        '
        Me.btnMonRead.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMonRead.Enabled = False
        Me.btnMonRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnMonRead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMonRead.Location = New System.Drawing.Point(197, 176)
        Me.btnMonRead.Name = "btnMonRead"
        Me.btnMonRead.Size = New System.Drawing.Size(55, 23)
        Me.btnMonRead.TabIndex = 0
        Me.btnMonRead.Text = "Read"
        Me.btnMonRead.UseVisualStyleBackColor = False
        '
        'txtAo1Value
        '
        Me.txtAo1Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAo1Value.Location = New System.Drawing.Point(112, 19)
        Me.txtAo1Value.Name = "txtAo1Value"
        Me.txtAo1Value.ReadOnly = True
        Me.txtAo1Value.Size = New System.Drawing.Size(126, 20)
        Me.txtAo1Value.TabIndex = 299
        Me.txtAo1Value.TabStop = False
        '
        'lblAiUni
        '
        Me.lblAiUni.AutoSize = True
        Me.lblAiUni.BackColor = System.Drawing.Color.Transparent
        Me.lblAiUni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblAiUni.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAiUni.Location = New System.Drawing.Point(304, 3)
        Me.lblAiUni.Name = "lblAiUni"
        Me.lblAiUni.Size = New System.Drawing.Size(13, 13)
        Me.lblAiUni.TabIndex = 298
        Me.lblAiUni.Text = "1"
        Me.lblAiUni.Visible = False
        '
        'txtAi1Value
        '
        Me.txtAi1Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAi1Value.Location = New System.Drawing.Point(386, 0)
        Me.txtAi1Value.Name = "txtAi1Value"
        Me.txtAi1Value.ReadOnly = True
        Me.txtAi1Value.Size = New System.Drawing.Size(82, 20)
        Me.txtAi1Value.TabIndex = 297
        Me.txtAi1Value.TabStop = False
        Me.txtAi1Value.Visible = False
        '
        'btnUploadNow
        '
        Me.btnUploadNow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnUploadNow.Enabled = False
        Me.btnUploadNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnUploadNow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUploadNow.Location = New System.Drawing.Point(253, 380)
        Me.btnUploadNow.Name = "btnUploadNow"
        Me.btnUploadNow.Size = New System.Drawing.Size(92, 23)
        Me.btnUploadNow.TabIndex = 323
        Me.btnUploadNow.Text = "Upload Now"
        Me.btnUploadNow.UseVisualStyleBackColor = False
        '
        'tbpTest
        '
        Me.tbpTest.BackColor = System.Drawing.Color.LightGray
        Me.tbpTest.Controls.Add(Me.pnlCreate)
        Me.tbpTest.Controls.Add(Me.chkRemain)
        Me.tbpTest.Controls.Add(Me.cmbSynData)
        Me.tbpTest.Controls.Add(Me.pnlTest)
        Me.tbpTest.Controls.Add(Me.txtSTest)
        Me.tbpTest.Controls.Add(Me.Panel10)
        Me.tbpTest.Location = New System.Drawing.Point(4, 22)
        Me.tbpTest.Name = "tbpTest"
        Me.tbpTest.Size = New System.Drawing.Size(597, 409)
        Me.tbpTest.TabIndex = 7
        Me.tbpTest.Text = "Sync. Database"
        '
        'pnlCreate
        '
        Me.pnlCreate.Controls.Add(Me.lblTabName)
        Me.pnlCreate.Controls.Add(Me.Label95)
        Me.pnlCreate.Controls.Add(Me.chkBackup)
        Me.pnlCreate.Controls.Add(Me.radUseOld)
        Me.pnlCreate.Controls.Add(Me.radNewTab)
        Me.pnlCreate.Location = New System.Drawing.Point(42, 285)
        Me.pnlCreate.Name = "pnlCreate"
        Me.pnlCreate.Size = New System.Drawing.Size(326, 105)
        Me.pnlCreate.TabIndex = 14
        '
        'lblTabName
        '
        Me.lblTabName.AutoSize = True
        Me.lblTabName.Location = New System.Drawing.Point(128, 78)
        Me.lblTabName.Name = "lblTabName"
        Me.lblTabName.Size = New System.Drawing.Size(107, 13)
        Me.lblTabName.TabIndex = 4
        Me.lblTabName.Text = "wsv_log_CL27_0000"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(33, 78)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(89, 13)
        Me.Label95.TabIndex = 3
        Me.Label95.Text = "Log Table Name:"
        '
        'chkBackup
        '
        Me.chkBackup.AutoSize = True
        Me.chkBackup.Location = New System.Drawing.Point(33, 30)
        Me.chkBackup.Name = "chkBackup"
        Me.chkBackup.Size = New System.Drawing.Size(254, 17)
        Me.chkBackup.TabIndex = 2
        Me.chkBackup.Text = "Backup old log table, If old log table has existed."
        Me.chkBackup.UseVisualStyleBackColor = True
        '
        'radUseOld
        '
        Me.radUseOld.AutoSize = True
        Me.radUseOld.Location = New System.Drawing.Point(16, 53)
        Me.radUseOld.Name = "radUseOld"
        Me.radUseOld.Size = New System.Drawing.Size(123, 17)
        Me.radUseOld.TabIndex = 1
        Me.radUseOld.TabStop = True
        Me.radUseOld.Text = "Use existed log table"
        Me.radUseOld.UseVisualStyleBackColor = True
        '
        'radNewTab
        '
        Me.radNewTab.AutoSize = True
        Me.radNewTab.Checked = True
        Me.radNewTab.Location = New System.Drawing.Point(16, 6)
        Me.radNewTab.Name = "radNewTab"
        Me.radNewTab.Size = New System.Drawing.Size(122, 17)
        Me.radNewTab.TabIndex = 0
        Me.radNewTab.TabStop = True
        Me.radNewTab.Text = "Create new log table"
        Me.radNewTab.UseVisualStyleBackColor = True
        '
        'chkRemain
        '
        Me.chkRemain.AutoSize = True
        Me.chkRemain.Location = New System.Drawing.Point(60, 292)
        Me.chkRemain.Name = "chkRemain"
        Me.chkRemain.Size = New System.Drawing.Size(117, 17)
        Me.chkRemain.TabIndex = 13
        Me.chkRemain.Text = "Remain unsed tags"
        Me.chkRemain.UseVisualStyleBackColor = True
        '
        'cmbSynData
        '
        Me.cmbSynData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSynData.FormattingEnabled = True
        Me.cmbSynData.Items.AddRange(New Object() {"Create New Device", "Edit Existed Device"})
        Me.cmbSynData.Location = New System.Drawing.Point(42, 258)
        Me.cmbSynData.Name = "cmbSynData"
        Me.cmbSynData.Size = New System.Drawing.Size(215, 21)
        Me.cmbSynData.TabIndex = 1
        '
        'pnlTest
        '
        Me.pnlTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTest.Controls.Add(Me.btnTest)
        Me.pnlTest.Enabled = False
        Me.pnlTest.Location = New System.Drawing.Point(434, 375)
        Me.pnlTest.Name = "pnlTest"
        Me.pnlTest.Size = New System.Drawing.Size(113, 31)
        Me.pnlTest.TabIndex = 7
        '
        'btnTest
        '
        Me.btnTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTest.Enabled = False
        Me.btnTest.Location = New System.Drawing.Point(3, 3)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(107, 25)
        Me.btnTest.TabIndex = 7
        Me.btnTest.Text = "Sync. Database"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'txtSTest
        '
        Me.txtSTest.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtSTest.Location = New System.Drawing.Point(42, 134)
        Me.txtSTest.Multiline = True
        Me.txtSTest.Name = "txtSTest"
        Me.txtSTest.ReadOnly = True
        Me.txtSTest.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSTest.Size = New System.Drawing.Size(505, 118)
        Me.txtSTest.TabIndex = 5
        Me.txtSTest.TabStop = False
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel10.Controls.Add(Me.picStUp)
        Me.Panel10.Controls.Add(Me.picStServ)
        Me.Panel10.Controls.Add(Me.picStGPRS)
        Me.Panel10.Controls.Add(Me.lblStUp)
        Me.Panel10.Controls.Add(Me.lblStServ)
        Me.Panel10.Controls.Add(Me.lblStGPRS)
        Me.Panel10.Location = New System.Drawing.Point(42, 13)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(505, 115)
        Me.Panel10.TabIndex = 4
        '
        'picStUp
        '
        Me.picStUp.Location = New System.Drawing.Point(171, 76)
        Me.picStUp.Name = "picStUp"
        Me.picStUp.Size = New System.Drawing.Size(28, 28)
        Me.picStUp.TabIndex = 5
        Me.picStUp.TabStop = False
        '
        'picStServ
        '
        Me.picStServ.Location = New System.Drawing.Point(171, 41)
        Me.picStServ.Name = "picStServ"
        Me.picStServ.Size = New System.Drawing.Size(28, 28)
        Me.picStServ.TabIndex = 4
        Me.picStServ.TabStop = False
        '
        'picStGPRS
        '
        Me.picStGPRS.Location = New System.Drawing.Point(171, 6)
        Me.picStGPRS.Name = "picStGPRS"
        Me.picStGPRS.Size = New System.Drawing.Size(28, 28)
        Me.picStGPRS.TabIndex = 3
        Me.picStGPRS.TabStop = False
        '
        'lblStUp
        '
        Me.lblStUp.AutoSize = True
        Me.lblStUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblStUp.Location = New System.Drawing.Point(224, 82)
        Me.lblStUp.Name = "lblStUp"
        Me.lblStUp.Size = New System.Drawing.Size(142, 16)
        Me.lblStUp.TabIndex = 2
        Me.lblStUp.Text = "Update Data to Server"
        '
        'lblStServ
        '
        Me.lblStServ.AutoSize = True
        Me.lblStServ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblStServ.Location = New System.Drawing.Point(224, 47)
        Me.lblStServ.Name = "lblStServ"
        Me.lblStServ.Size = New System.Drawing.Size(100, 16)
        Me.lblStServ.TabIndex = 1
        Me.lblStServ.Text = "Connect Server"
        '
        'lblStGPRS
        '
        Me.lblStGPRS.AutoSize = True
        Me.lblStGPRS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblStGPRS.Location = New System.Drawing.Point(224, 12)
        Me.lblStGPRS.Name = "lblStGPRS"
        Me.lblStGPRS.Size = New System.Drawing.Size(98, 16)
        Me.lblStGPRS.TabIndex = 0
        Me.lblStGPRS.Text = "Connect GPRS"
        '
        'tbpLogging
        '
        Me.tbpLogging.BackColor = System.Drawing.Color.LightGray
        Me.tbpLogging.Controls.Add(Me.btnClrLog)
        Me.tbpLogging.Controls.Add(Me.btnLogging)
        Me.tbpLogging.Controls.Add(Me.txtLogging)
        Me.tbpLogging.Location = New System.Drawing.Point(4, 22)
        Me.tbpLogging.Name = "tbpLogging"
        Me.tbpLogging.Size = New System.Drawing.Size(597, 409)
        Me.tbpLogging.TabIndex = 9
        Me.tbpLogging.Text = "Logging"
        '
        'btnClrLog
        '
        Me.btnClrLog.Enabled = False
        Me.btnClrLog.Location = New System.Drawing.Point(386, 362)
        Me.btnClrLog.Name = "btnClrLog"
        Me.btnClrLog.Size = New System.Drawing.Size(90, 26)
        Me.btnClrLog.TabIndex = 2
        Me.btnClrLog.Text = "Clear Logging"
        Me.btnClrLog.UseVisualStyleBackColor = True
        '
        'btnLogging
        '
        Me.btnLogging.Enabled = False
    End Sub

End Class
