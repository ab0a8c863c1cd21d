<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRTC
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRTC))
        Me.ssRTC = New System.Windows.Forms.StatusStrip()
        Me.tsslRTC = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrClr = New System.Windows.Forms.Timer(Me.components)
        Me.tmrOneSec = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnRTCSync = New System.Windows.Forms.Button()
        Me.lblModule = New System.Windows.Forms.Label()
        Me.lblPC = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.dtpModule = New System.Windows.Forms.DateTimePicker()
        Me.btnCANCEL = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.dtpPC = New System.Windows.Forms.DateTimePicker()
        Me.ssRTC.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ssRTC
        '
        Me.ssRTC.AutoSize = False
        Me.ssRTC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslRTC})
        Me.ssRTC.Location = New System.Drawing.Point(0, 152)
        Me.ssRTC.Name = "ssRTC"
        Me.ssRTC.Size = New System.Drawing.Size(337, 22)
        Me.ssRTC.SizingGrip = False
        Me.ssRTC.Stretch = False
        Me.ssRTC.TabIndex = 27
        Me.ssRTC.Text = "StatusStrip1"
        '
        'tsslRTC
        '
        Me.tsslRTC.AutoSize = False
        Me.tsslRTC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslRTC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsslRTC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsslRTC.Name = "tsslRTC"
        Me.tsslRTC.Size = New System.Drawing.Size(250, 17)
        Me.tsslRTC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsslRTC.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'tmrClr
        '
        Me.tmrClr.Interval = 2000
        '
        'tmrOneSec
        '
        Me.tmrOneSec.Interval = 1000
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(9, 10)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(52, 50)
        Me.PictureBox2.TabIndex = 36
        Me.PictureBox2.TabStop = False
        '
        'btnRTCSync
        '
        Me.btnRTCSync.Location = New System.Drawing.Point(47, 117)
        Me.btnRTCSync.Name = "btnRTCSync"
        Me.btnRTCSync.Size = New System.Drawing.Size(75, 23)
        Me.btnRTCSync.TabIndex = 30
        Me.btnRTCSync.Text = "Sync. Time"
        Me.btnRTCSync.UseVisualStyleBackColor = True
        '
        'lblModule
        '
        Me.lblModule.AutoSize = True
        Me.lblModule.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblModule.Location = New System.Drawing.Point(67, 82)
        Me.lblModule.Name = "lblModule"
        Me.lblModule.Size = New System.Drawing.Size(75, 13)
        Me.lblModule.TabIndex = 35
        Me.lblModule.Text = "Module's Time"
        '
        'lblPC
        '
        Me.lblPC.AutoSize = True
        Me.lblPC.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblPC.Location = New System.Drawing.Point(67, 44)
        Me.lblPC.Name = "lblPC"
        Me.lblPC.Size = New System.Drawing.Size(85, 13)
        Me.lblPC.TabIndex = 34
        Me.lblPC.Text = "Computer's Time"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(287, 34)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(34, 32)
        Me.PictureBox1.TabIndex = 33
        Me.PictureBox1.TabStop = False
        '
        'dtpModule
        '
        Me.dtpModule.CustomFormat = "dd/MM/yyyy  HH:mm:ss"
        Me.dtpModule.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpModule.Location = New System.Drawing.Point(162, 78)
        Me.dtpModule.MaxDate = New Date(2073, 12, 31, 23, 59, 59, 0)
        Me.dtpModule.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpModule.Name = "dtpModule"
        Me.dtpModule.Size = New System.Drawing.Size(153, 20)
        Me.dtpModule.TabIndex = 29
        '
        'btnCANCEL
        '
        Me.btnCANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCANCEL.Location = New System.Drawing.Point(229, 117)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(75, 23)
        Me.btnCANCEL.TabIndex = 32
        Me.btnCANCEL.Text = "Close"
        Me.btnCANCEL.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(138, 117)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(75, 23)
        Me.btnWrite.TabIndex = 31
        Me.btnWrite.Text = "Write"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'dtpPC
        '
        Me.dtpPC.Checked = False
        Me.dtpPC.CustomFormat = "dd/MM/yyyy  HH:mm:ss"
        Me.dtpPC.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPC.Location = New System.Drawing.Point(162, 40)
        Me.dtpPC.Name = "dtpPC"
        Me.dtpPC.Size = New System.Drawing.Size(153, 20)
        Me.dtpPC.TabIndex = 28
        '
        'frmRTC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(337, 174)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnRTCSync)
        Me.Controls.Add(Me.lblModule)
        Me.Controls.Add(Me.lblPC)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.dtpModule)
        Me.Controls.Add(Me.btnCANCEL)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.dtpPC)
        Me.Controls.Add(Me.ssRTC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRTC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set RealTimeClock"
        Me.ssRTC.ResumeLayout(False)
        Me.ssRTC.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssRTC As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslRTC As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrClr As System.Windows.Forms.Timer
    Friend WithEvents tmrOneSec As System.Windows.Forms.Timer
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnRTCSync As System.Windows.Forms.Button
    Friend WithEvents lblModule As System.Windows.Forms.Label
    Friend WithEvents lblPC As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents dtpModule As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCANCEL As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents dtpPC As System.Windows.Forms.DateTimePicker
End Class
