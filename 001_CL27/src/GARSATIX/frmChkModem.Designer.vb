Imports CL27
Namespace Global.GARSATIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChkModem
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChkModem))
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnGPRSDtac = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnSMSDtac = New System.Windows.Forms.Button
        Me.btnMoneyAIS = New System.Windows.Forms.Button
        Me.btnTelNumAIS = New System.Windows.Forms.Button
        Me.btnMoneyTrue = New System.Windows.Forms.Button
        Me.btnTelNumTrue = New System.Windows.Forms.Button
        Me.btnMoneyDtac = New System.Windows.Forms.Button
        Me.btnTelNumDtac = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblSim = New System.Windows.Forms.Label
        Me.btnSimChk = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblSgn = New System.Windows.Forms.Label
        Me.btnSignal = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.picSgn5 = New System.Windows.Forms.PictureBox
        Me.picSgn4 = New System.Windows.Forms.PictureBox
        Me.picSgn3 = New System.Windows.Forms.PictureBox
        Me.picSgn2 = New System.Windows.Forms.PictureBox
        Me.picSgn1 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.pnlBase.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picSgn5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSgn4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSgn3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSgn2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSgn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.GroupBox2)
        Me.pnlBase.Controls.Add(Me.GroupBox4)
        Me.pnlBase.Controls.Add(Me.btnClose)
        Me.pnlBase.Controls.Add(Me.GroupBox1)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(431, 195)
        Me.pnlBase.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.btnGPRSDtac)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.btnSMSDtac)
        Me.GroupBox2.Controls.Add(Me.btnMoneyAIS)
        Me.GroupBox2.Controls.Add(Me.btnTelNumAIS)
        Me.GroupBox2.Controls.Add(Me.btnMoneyTrue)
        Me.GroupBox2.Controls.Add(Me.btnTelNumTrue)
        Me.GroupBox2.Controls.Add(Me.btnMoneyDtac)
        Me.GroupBox2.Controls.Add(Me.btnTelNumDtac)
        Me.GroupBox2.Location = New System.Drawing.Point(181, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(247, 91)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Service"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "True :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "AIS :"
        '
        'btnGPRSDtac
        '
        Me.btnGPRSDtac.BackColor = System.Drawing.SystemColors.Control
        Me.btnGPRSDtac.Location = New System.Drawing.Point(193, 63)
        Me.btnGPRSDtac.Name = "btnGPRSDtac"
        Me.btnGPRSDtac.Size = New System.Drawing.Size(48, 20)
        Me.btnGPRSDtac.TabIndex = 10
        Me.btnGPRSDtac.Text = "GPRS"
        Me.btnGPRSDtac.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Detac :"
        '
        'btnSMSDtac
        '
        Me.btnSMSDtac.BackColor = System.Drawing.SystemColors.Control
        Me.btnSMSDtac.Location = New System.Drawing.Point(149, 63)
        Me.btnSMSDtac.Name = "btnSMSDtac"
        Me.btnSMSDtac.Size = New System.Drawing.Size(40, 20)
        Me.btnSMSDtac.TabIndex = 9
        Me.btnSMSDtac.Text = "SMS"
        Me.btnSMSDtac.UseVisualStyleBackColor = True
        '
        'btnMoneyAIS
        '
        Me.btnMoneyAIS.BackColor = System.Drawing.SystemColors.Control
        Me.btnMoneyAIS.Location = New System.Drawing.Point(54, 20)
        Me.btnMoneyAIS.Name = "btnMoneyAIS"
        Me.btnMoneyAIS.Size = New System.Drawing.Size(48, 20)
        Me.btnMoneyAIS.TabIndex = 1
        Me.btnMoneyAIS.Text = "Money"
        Me.btnMoneyAIS.UseVisualStyleBackColor = True
        '
        'btnTelNumAIS
        '
        Me.btnTelNumAIS.BackColor = System.Drawing.SystemColors.Control
        Me.btnTelNumAIS.Location = New System.Drawing.Point(106, 20)
        Me.btnTelNumAIS.Name = "btnTelNumAIS"
        Me.btnTelNumAIS.Size = New System.Drawing.Size(39, 20)
        Me.btnTelNumAIS.TabIndex = 2
        Me.btnTelNumAIS.Text = "Tel"
        Me.btnTelNumAIS.UseVisualStyleBackColor = True
        '
        'btnMoneyTrue
        '
        Me.btnMoneyTrue.BackColor = System.Drawing.SystemColors.Control
        Me.btnMoneyTrue.Location = New System.Drawing.Point(54, 41)
        Me.btnMoneyTrue.Name = "btnMoneyTrue"
        Me.btnMoneyTrue.Size = New System.Drawing.Size(48, 20)
        Me.btnMoneyTrue.TabIndex = 4
        Me.btnMoneyTrue.Text = "Money"
        Me.btnMoneyTrue.UseVisualStyleBackColor = True
        '
        'btnTelNumTrue
        '
        Me.btnTelNumTrue.BackColor = System.Drawing.SystemColors.Control
        Me.btnTelNumTrue.Location = New System.Drawing.Point(106, 41)
        Me.btnTelNumTrue.Name = "btnTelNumTrue"
        Me.btnTelNumTrue.Size = New System.Drawing.Size(39, 20)
        Me.btnTelNumTrue.TabIndex = 5
        Me.btnTelNumTrue.Text = "Tel"
        Me.btnTelNumTrue.UseVisualStyleBackColor = True
        '
        'btnMoneyDtac
        '
        Me.btnMoneyDtac.BackColor = System.Drawing.SystemColors.Control
        Me.btnMoneyDtac.Location = New System.Drawing.Point(54, 63)
        Me.btnMoneyDtac.Name = "btnMoneyDtac"
        Me.btnMoneyDtac.Size = New System.Drawing.Size(48, 20)
        Me.btnMoneyDtac.TabIndex = 7
        Me.btnMoneyDtac.Text = "Money"
        Me.btnMoneyDtac.UseVisualStyleBackColor = True
        '
        'btnTelNumDtac
        '
        Me.btnTelNumDtac.BackColor = System.Drawing.SystemColors.Control
        Me.btnTelNumDtac.Location = New System.Drawing.Point(106, 63)
        Me.btnTelNumDtac.Name = "btnTelNumDtac"
        Me.btnTelNumDtac.Size = New System.Drawing.Size(39, 20)
        Me.btnTelNumDtac.TabIndex = 8
        Me.btnTelNumDtac.Text = "Tel"
        Me.btnTelNumDtac.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblSim)
        Me.GroupBox4.Controls.Add(Me.btnSimChk)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Location = New System.Drawing.Point(181, 109)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(157, 73)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "SIM card"
        '
        'lblSim
        '
        Me.lblSim.AutoSize = True
        Me.lblSim.Location = New System.Drawing.Point(48, 21)
        Me.lblSim.Name = "lblSim"
        Me.lblSim.Size = New System.Drawing.Size(16, 13)
        Me.lblSim.TabIndex = 1
        Me.lblSim.Text = "..."
        '
        'btnSimChk
        '
        Me.btnSimChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSimChk.Location = New System.Drawing.Point(35, 46)
        Me.btnSimChk.Name = "btnSimChk"
        Me.btnSimChk.Size = New System.Drawing.Size(55, 21)
        Me.btnSimChk.TabIndex = 2
        Me.btnSimChk.Text = "Check"
        Me.btnSimChk.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(6, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Status"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Location = New System.Drawing.Point(344, 153)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblSgn)
        Me.GroupBox1.Controls.Add(Me.btnSignal)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.picSgn5)
        Me.GroupBox1.Controls.Add(Me.picSgn4)
        Me.GroupBox1.Controls.Add(Me.picSgn3)
        Me.GroupBox1.Controls.Add(Me.picSgn2)
        Me.GroupBox1.Controls.Add(Me.picSgn1)
        Me.GroupBox1.Controls.Add(Me.PictureBox8)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(163, 170)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Check Signal"
        '
        'lblSgn
        '
        Me.lblSgn.AutoSize = True
        Me.lblSgn.Location = New System.Drawing.Point(55, 111)
        Me.lblSgn.Name = "lblSgn"
        Me.lblSgn.Size = New System.Drawing.Size(16, 13)
        Me.lblSgn.TabIndex = 1
        Me.lblSgn.Text = "..."
        '
        'btnSignal
        '
        Me.btnSignal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSignal.Location = New System.Drawing.Point(54, 143)
        Me.btnSignal.Name = "btnSignal"
        Me.btnSignal.Size = New System.Drawing.Size(55, 21)
        Me.btnSignal.TabIndex = 2
        Me.btnSignal.Text = "Check"
        Me.btnSignal.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(13, 111)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Level :"
        '
        'picSgn5
        '
        Me.picSgn5.Image = CType(resources.GetObject("picSgn5.Image"), System.Drawing.Image)
        Me.picSgn5.Location = New System.Drawing.Point(124, 38)
        Me.picSgn5.Name = "picSgn5"
        Me.picSgn5.Size = New System.Drawing.Size(11, 50)
        Me.picSgn5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSgn5.TabIndex = 24
        Me.picSgn5.TabStop = False
        Me.picSgn5.Visible = False
        '
        'picSgn4
        '
        Me.picSgn4.Image = CType(resources.GetObject("picSgn4.Image"), System.Drawing.Image)
        Me.picSgn4.Location = New System.Drawing.Point(111, 48)
        Me.picSgn4.Name = "picSgn4"
        Me.picSgn4.Size = New System.Drawing.Size(11, 40)
        Me.picSgn4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSgn4.TabIndex = 23
        Me.picSgn4.TabStop = False
        Me.picSgn4.Visible = False
        '
        'picSgn3
        '
        Me.picSgn3.Image = CType(resources.GetObject("picSgn3.Image"), System.Drawing.Image)
        Me.picSgn3.Location = New System.Drawing.Point(98, 58)
        Me.picSgn3.Name = "picSgn3"
        Me.picSgn3.Size = New System.Drawing.Size(11, 30)
        Me.picSgn3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSgn3.TabIndex = 22
        Me.picSgn3.TabStop = False
        Me.picSgn3.Visible = False
        '
        'picSgn2
        '
        Me.picSgn2.Image = CType(resources.GetObject("picSgn2.Image"), System.Drawing.Image)
        Me.picSgn2.Location = New System.Drawing.Point(85, 68)
        Me.picSgn2.Name = "picSgn2"
        Me.picSgn2.Size = New System.Drawing.Size(11, 20)
        Me.picSgn2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSgn2.TabIndex = 21
        Me.picSgn2.TabStop = False
        Me.picSgn2.Visible = False
        '
        'picSgn1
        '
        Me.picSgn1.Image = CType(resources.GetObject("picSgn1.Image"), System.Drawing.Image)
        Me.picSgn1.Location = New System.Drawing.Point(72, 78)
        Me.picSgn1.Name = "picSgn1"
        Me.picSgn1.Size = New System.Drawing.Size(11, 10)
        Me.picSgn1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSgn1.TabIndex = 20
        Me.picSgn1.TabStop = False
        Me.picSgn1.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(38, 38)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(26, 50)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 19
        Me.PictureBox8.TabStop = False
        '
        'frmChkModem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 195)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmChkModem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Check Modem"
        Me.pnlBase.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picSgn5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSgn4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSgn3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSgn2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSgn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSgn As System.Windows.Forms.Label
    Friend WithEvents btnSignal As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents picSgn5 As System.Windows.Forms.PictureBox
    Friend WithEvents picSgn4 As System.Windows.Forms.PictureBox
    Friend WithEvents picSgn3 As System.Windows.Forms.PictureBox
    Friend WithEvents picSgn2 As System.Windows.Forms.PictureBox
    Friend WithEvents picSgn1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSim As System.Windows.Forms.Label
    Friend WithEvents btnSimChk As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnGPRSDtac As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSMSDtac As System.Windows.Forms.Button
    Friend WithEvents btnMoneyAIS As System.Windows.Forms.Button
    Friend WithEvents btnTelNumAIS As System.Windows.Forms.Button
    Friend WithEvents btnMoneyTrue As System.Windows.Forms.Button
    Friend WithEvents btnTelNumTrue As System.Windows.Forms.Button
    Friend WithEvents btnMoneyDtac As System.Windows.Forms.Button
    Friend WithEvents btnTelNumDtac As System.Windows.Forms.Button
End Class
End Namespace
