#Region "Imports"
Imports System
Imports System.Threading
Imports System.ComponentModel
Imports CL27.frmMain
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'gpbScdRec
        '
        Me.gpbScdRec.Location = New System.Drawing.Point(86, 17)
        Me.gpbScdRec.Name = "gpbScdRec"
        Me.gpbScdRec.Size = New System.Drawing.Size(415, 272)
        Me.gpbScdRec.TabIndex = 0
        Me.gpbScdRec.TabStop = False
        Me.gpbScdRec.Text = "Weekly Schedule"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(36, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(26, 13)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "Day"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(115, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(55, 13)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Start Time"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(215, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 13)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "Stop Time"
        '
        'pnlRecCH7
        '
        Me.pnlRecCH7.Controls.Add(Me.Label69)
        Me.pnlRecCH7.Controls.Add(Me.dtpSrCH7)
        Me.pnlRecCH7.Controls.Add(Me.dtpSpCH7)
        Me.pnlRecCH7.Controls.Add(Me.cmbSpCH7)
        Me.pnlRecCH7.Enabled = False
        Me.pnlRecCH7.Location = New System.Drawing.Point(110, 198)
        Me.pnlRecCH7.Name = "pnlRecCH7"
        Me.pnlRecCH7.Size = New System.Drawing.Size(285, 26)
        Me.pnlRecCH7.TabIndex = 13
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(80, 6)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(16, 13)
        Me.Label69.TabIndex = 1
        Me.Label69.Text = "to"
        '
        'dtpSrCH7
        '
        Me.dtpSrCH7.CustomFormat = "HH:mm:ss"
        Me.dtpSrCH7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSrCH7.Location = New System.Drawing.Point(5, 3)
        Me.dtpSrCH7.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSrCH7.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSrCH7.Name = "dtpSrCH7"
        Me.dtpSrCH7.ShowUpDown = True
        Me.dtpSrCH7.Size = New System.Drawing.Size(68, 20)
        Me.dtpSrCH7.TabIndex = 0
        Me.dtpSrCH7.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'dtpSpCH7
        '
        Me.dtpSpCH7.CustomFormat = "HH:mm:ss"
        Me.dtpSpCH7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSpCH7.Location = New System.Drawing.Point(105, 3)
        Me.dtpSpCH7.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSpCH7.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSpCH7.Name = "dtpSpCH7"
        Me.dtpSpCH7.ShowUpDown = True
        Me.dtpSpCH7.Size = New System.Drawing.Size(68, 20)
        Me.dtpSpCH7.TabIndex = 2
        Me.dtpSpCH7.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'cmbSpCH7
        '
        Me.cmbSpCH7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpCH7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbSpCH7.FormattingEnabled = True
        Me.cmbSpCH7.Items.AddRange(New Object() {"Same Day", "Next Day"})
        Me.cmbSpCH7.Location = New System.Drawing.Point(185, 2)
        Me.cmbSpCH7.Name = "cmbSpCH7"
        Me.cmbSpCH7.Size = New System.Drawing.Size(90, 21)
        Me.cmbSpCH7.TabIndex = 3
        '
        'pnlRecCH6
        '
        Me.pnlRecCH6.Controls.Add(Me.Label68)
        Me.pnlRecCH6.Controls.Add(Me.dtpSrCH6)
        Me.pnlRecCH6.Controls.Add(Me.dtpSpCH6)
        Me.pnlRecCH6.Controls.Add(Me.cmbSpCH6)
        Me.pnlRecCH6.Enabled = False
        Me.pnlRecCH6.Location = New System.Drawing.Point(110, 171)
        Me.pnlRecCH6.Name = "pnlRecCH6"
        Me.pnlRecCH6.Size = New System.Drawing.Size(285, 26)
        Me.pnlRecCH6.TabIndex = 11
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(80, 6)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(16, 13)
        Me.Label68.TabIndex = 1
        Me.Label68.Text = "to"
        '
        'dtpSrCH6
        '
        Me.dtpSrCH6.CustomFormat = "HH:mm:ss"
        Me.dtpSrCH6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSrCH6.Location = New System.Drawing.Point(5, 3)
        Me.dtpSrCH6.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSrCH6.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSrCH6.Name = "dtpSrCH6"
        Me.dtpSrCH6.ShowUpDown = True
        Me.dtpSrCH6.Size = New System.Drawing.Size(68, 20)
        Me.dtpSrCH6.TabIndex = 0
        Me.dtpSrCH6.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'dtpSpCH6
        '
        Me.dtpSpCH6.CustomFormat = "HH:mm:ss"
        Me.dtpSpCH6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSpCH6.Location = New System.Drawing.Point(105, 3)
        Me.dtpSpCH6.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSpCH6.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSpCH6.Name = "dtpSpCH6"
        Me.dtpSpCH6.ShowUpDown = True
        Me.dtpSpCH6.Size = New System.Drawing.Size(68, 20)
        Me.dtpSpCH6.TabIndex = 2
        Me.dtpSpCH6.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'cmbSpCH6
        '
        Me.cmbSpCH6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpCH6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbSpCH6.FormattingEnabled = True
        Me.cmbSpCH6.Items.AddRange(New Object() {"Same Day", "Next Day"})
        Me.cmbSpCH6.Location = New System.Drawing.Point(185, 2)
        Me.cmbSpCH6.Name = "cmbSpCH6"
        Me.cmbSpCH6.Size = New System.Drawing.Size(90, 21)
        Me.cmbSpCH6.TabIndex = 3
        '
        'pnlRecCH5
        '
        Me.pnlRecCH5.Controls.Add(Me.Label67)
        Me.pnlRecCH5.Controls.Add(Me.dtpSrCH5)
        Me.pnlRecCH5.Controls.Add(Me.dtpSpCH5)
        Me.pnlRecCH5.Controls.Add(Me.cmbSpCH5)
        Me.pnlRecCH5.Enabled = False
        Me.pnlRecCH5.Location = New System.Drawing.Point(110, 144)
        Me.pnlRecCH5.Name = "pnlRecCH5"
        Me.pnlRecCH5.Size = New System.Drawing.Size(285, 26)
        Me.pnlRecCH5.TabIndex = 9
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(80, 6)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(16, 13)
        Me.Label67.TabIndex = 1
        Me.Label67.Text = "to"
        '
        'dtpSrCH5
        '
        Me.dtpSrCH5.CustomFormat = "HH:mm:ss"
        Me.dtpSrCH5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSrCH5.Location = New System.Drawing.Point(5, 3)
        Me.dtpSrCH5.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSrCH5.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSrCH5.Name = "dtpSrCH5"
        Me.dtpSrCH5.ShowUpDown = True
        Me.dtpSrCH5.Size = New System.Drawing.Size(68, 20)
        Me.dtpSrCH5.TabIndex = 0
        Me.dtpSrCH5.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'dtpSpCH5
        '
        Me.dtpSpCH5.CustomFormat = "HH:mm:ss"
        Me.dtpSpCH5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSpCH5.Location = New System.Drawing.Point(105, 3)
        Me.dtpSpCH5.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSpCH5.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSpCH5.Name = "dtpSpCH5"
        Me.dtpSpCH5.ShowUpDown = True
        Me.dtpSpCH5.Size = New System.Drawing.Size(68, 20)
        Me.dtpSpCH5.TabIndex = 2
        Me.dtpSpCH5.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'cmbSpCH5
        '
        Me.cmbSpCH5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpCH5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbSpCH5.FormattingEnabled = True
        Me.cmbSpCH5.Items.AddRange(New Object() {"Same Day", "Next Day"})
        Me.cmbSpCH5.Location = New System.Drawing.Point(185, 2)
        Me.cmbSpCH5.Name = "cmbSpCH5"
        Me.cmbSpCH5.Size = New System.Drawing.Size(90, 21)
        Me.cmbSpCH5.TabIndex = 3
        '
        'pnlRecCH4
        '
        Me.pnlRecCH4.Controls.Add(Me.Label66)
        Me.pnlRecCH4.Controls.Add(Me.dtpSrCH4)
        Me.pnlRecCH4.Controls.Add(Me.dtpSpCH4)
        Me.pnlRecCH4.Controls.Add(Me.cmbSpCH4)
        Me.pnlRecCH4.Enabled = False
        Me.pnlRecCH4.Location = New System.Drawing.Point(110, 117)
        Me.pnlRecCH4.Name = "pnlRecCH4"
        Me.pnlRecCH4.Size = New System.Drawing.Size(285, 26)
        Me.pnlRecCH4.TabIndex = 7
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(80, 6)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(16, 13)
        Me.Label66.TabIndex = 1
        Me.Label66.Text = "to"
        '
        'dtpSrCH4
        '
        Me.dtpSrCH4.CustomFormat = "HH:mm:ss"
        Me.dtpSrCH4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSrCH4.Location = New System.Drawing.Point(5, 3)
        Me.dtpSrCH4.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSrCH4.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSrCH4.Name = "dtpSrCH4"
        Me.dtpSrCH4.ShowUpDown = True
        Me.dtpSrCH4.Size = New System.Drawing.Size(68, 20)
        Me.dtpSrCH4.TabIndex = 0
        Me.dtpSrCH4.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'dtpSpCH4
        '
        Me.dtpSpCH4.CustomFormat = "HH:mm:ss"
        Me.dtpSpCH4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSpCH4.Location = New System.Drawing.Point(105, 3)
        Me.dtpSpCH4.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSpCH4.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSpCH4.Name = "dtpSpCH4"
        Me.dtpSpCH4.ShowUpDown = True
        Me.dtpSpCH4.Size = New System.Drawing.Size(68, 20)
        Me.dtpSpCH4.TabIndex = 2
        Me.dtpSpCH4.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'cmbSpCH4
        '
        Me.cmbSpCH4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpCH4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbSpCH4.FormattingEnabled = True
        Me.cmbSpCH4.Items.AddRange(New Object() {"Same Day", "Next Day"})
        Me.cmbSpCH4.Location = New System.Drawing.Point(185, 2)
        Me.cmbSpCH4.Name = "cmbSpCH4"
        Me.cmbSpCH4.Size = New System.Drawing.Size(90, 21)
        Me.cmbSpCH4.TabIndex = 3
        '
        'pnlRecCH3
        '
        Me.pnlRecCH3.Controls.Add(Me.Label59)
        Me.pnlRecCH3.Controls.Add(Me.dtpSrCH3)
        Me.pnlRecCH3.Controls.Add(Me.dtpSpCH3)
        Me.pnlRecCH3.Controls.Add(Me.cmbSpCH3)
        Me.pnlRecCH3.Enabled = False
        Me.pnlRecCH3.Location = New System.Drawing.Point(110, 90)
        Me.pnlRecCH3.Name = "pnlRecCH3"
        Me.pnlRecCH3.Size = New System.Drawing.Size(285, 26)
        Me.pnlRecCH3.TabIndex = 5
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(80, 6)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(16, 13)
        Me.Label59.TabIndex = 1
        Me.Label59.Text = "to"
        '
        'dtpSrCH3
        '
        Me.dtpSrCH3.CustomFormat = "HH:mm:ss"
        Me.dtpSrCH3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSrCH3.Location = New System.Drawing.Point(5, 3)
        Me.dtpSrCH3.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSrCH3.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSrCH3.Name = "dtpSrCH3"
        Me.dtpSrCH3.ShowUpDown = True
        Me.dtpSrCH3.Size = New System.Drawing.Size(68, 20)
        Me.dtpSrCH3.TabIndex = 0
        Me.dtpSrCH3.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'dtpSpCH3
        '
        Me.dtpSpCH3.CustomFormat = "HH:mm:ss"
        Me.dtpSpCH3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSpCH3.Location = New System.Drawing.Point(105, 3)
        Me.dtpSpCH3.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSpCH3.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSpCH3.Name = "dtpSpCH3"
        Me.dtpSpCH3.ShowUpDown = True
        Me.dtpSpCH3.Size = New System.Drawing.Size(68, 20)
        Me.dtpSpCH3.TabIndex = 2
        Me.dtpSpCH3.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'cmbSpCH3
        '
        Me.cmbSpCH3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpCH3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbSpCH3.FormattingEnabled = True
        Me.cmbSpCH3.Items.AddRange(New Object() {"Same Day", "Next Day"})
        Me.cmbSpCH3.Location = New System.Drawing.Point(185, 2)
        Me.cmbSpCH3.Name = "cmbSpCH3"
        Me.cmbSpCH3.Size = New System.Drawing.Size(90, 21)
        Me.cmbSpCH3.TabIndex = 3
        '
        'pnlRecCH2
        '
        Me.pnlRecCH2.Controls.Add(Me.Label57)
        Me.pnlRecCH2.Controls.Add(Me.dtpSrCH2)
        Me.pnlRecCH2.Controls.Add(Me.dtpSpCH2)
        Me.pnlRecCH2.Controls.Add(Me.cmbSpCH2)
        Me.pnlRecCH2.Enabled = False
        Me.pnlRecCH2.Location = New System.Drawing.Point(110, 63)
        Me.pnlRecCH2.Name = "pnlRecCH2"
        Me.pnlRecCH2.Size = New System.Drawing.Size(285, 26)
        Me.pnlRecCH2.TabIndex = 3
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(80, 6)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(16, 13)
        Me.Label57.TabIndex = 1
        Me.Label57.Text = "to"
        '
        'dtpSrCH2
        '
        Me.dtpSrCH2.CustomFormat = "HH:mm:ss"
        Me.dtpSrCH2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSrCH2.Location = New System.Drawing.Point(5, 3)
        Me.dtpSrCH2.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSrCH2.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSrCH2.Name = "dtpSrCH2"
        Me.dtpSrCH2.ShowUpDown = True
        Me.dtpSrCH2.Size = New System.Drawing.Size(68, 20)
        Me.dtpSrCH2.TabIndex = 0
        Me.dtpSrCH2.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'dtpSpCH2
        '
        Me.dtpSpCH2.CustomFormat = "HH:mm:ss"
        Me.dtpSpCH2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSpCH2.Location = New System.Drawing.Point(105, 3)
        Me.dtpSpCH2.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSpCH2.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSpCH2.Name = "dtpSpCH2"
        Me.dtpSpCH2.ShowUpDown = True
        Me.dtpSpCH2.Size = New System.Drawing.Size(68, 20)
        Me.dtpSpCH2.TabIndex = 2
        Me.dtpSpCH2.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'cmbSpCH2
        '
        Me.cmbSpCH2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpCH2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbSpCH2.FormattingEnabled = True
        Me.cmbSpCH2.Items.AddRange(New Object() {"Same Day", "Next Day"})
        Me.cmbSpCH2.Location = New System.Drawing.Point(185, 2)
        Me.cmbSpCH2.Name = "cmbSpCH2"
        Me.cmbSpCH2.Size = New System.Drawing.Size(90, 21)
        Me.cmbSpCH2.TabIndex = 3
        '
        'pnlRecCH1
        '
        Me.pnlRecCH1.Controls.Add(Me.Label24)
        Me.pnlRecCH1.Controls.Add(Me.dtpSrCH1)
        Me.pnlRecCH1.Controls.Add(Me.dtpSpCH1)
        Me.pnlRecCH1.Controls.Add(Me.cmbSpCH1)
        Me.pnlRecCH1.Enabled = False
        Me.pnlRecCH1.Location = New System.Drawing.Point(110, 36)
        Me.pnlRecCH1.Name = "pnlRecCH1"
        Me.pnlRecCH1.Size = New System.Drawing.Size(285, 26)
        Me.pnlRecCH1.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(80, 6)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 13)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "to"
        '
        'dtpSrCH1
        '
        Me.dtpSrCH1.CustomFormat = "HH:mm:ss"
        Me.dtpSrCH1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSrCH1.Location = New System.Drawing.Point(5, 3)
        Me.dtpSrCH1.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSrCH1.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSrCH1.Name = "dtpSrCH1"
        Me.dtpSrCH1.ShowUpDown = True
        Me.dtpSrCH1.Size = New System.Drawing.Size(68, 20)
        Me.dtpSrCH1.TabIndex = 0
        Me.dtpSrCH1.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'dtpSpCH1
        '
        Me.dtpSpCH1.CustomFormat = "HH:mm:ss"
        Me.dtpSpCH1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSpCH1.Location = New System.Drawing.Point(105, 3)
        Me.dtpSpCH1.MaxDate = New Date(2009, 1, 1, 23, 59, 59, 0)
        Me.dtpSpCH1.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dtpSpCH1.Name = "dtpSpCH1"
        Me.dtpSpCH1.ShowUpDown = True
        Me.dtpSpCH1.Size = New System.Drawing.Size(68, 20)
        Me.dtpSpCH1.TabIndex = 2
        Me.dtpSpCH1.Value = New Date(2009, 1, 1, 0, 0, 0, 0)
        '
        'cmbSpCH1
        '
        Me.cmbSpCH1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpCH1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbSpCH1.FormattingEnabled = True
        Me.cmbSpCH1.Items.AddRange(New Object() {"Same Day", "Next Day"})
        Me.cmbSpCH1.Location = New System.Drawing.Point(185, 2)
        Me.cmbSpCH1.Name = "cmbSpCH1"
        Me.cmbSpCH1.Size = New System.Drawing.Size(90, 21)
        Me.cmbSpCH1.TabIndex = 3
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(295, 18)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(48, 13)
        Me.Label43.TabIndex = 17
        Me.Label43.Text = "Stop Day"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label45.Location = New System.Drawing.Point(20, 232)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(235, 13)
        Me.Label45.TabIndex = 18
        Me.Label45.Text = "Same Day: recording stops on the day it starts."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label21.Location = New System.Drawing.Point(20, 249)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(237, 13)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Next Day: recording stops on the following day."
        '
        'chkRecCH4
        '
        Me.chkRecCH4.AutoSize = True
        Me.chkRecCH4.ForeColor = System.Drawing.Color.Blue
        Me.chkRecCH4.Location = New System.Drawing.Point(20, 122)
        Me.chkRecCH4.Name = "chkRecCH4"
        Me.chkRecCH4.Size = New System.Drawing.Size(83, 17)
        Me.chkRecCH4.TabIndex = 6
        Me.chkRecCH4.Text = "Wednesday"
        Me.chkRecCH4.UseVisualStyleBackColor = True
        '
        'chkRecCH7
        '
        Me.chkRecCH7.AutoSize = True
        Me.chkRecCH7.ForeColor = System.Drawing.Color.Blue
        Me.chkRecCH7.Location = New System.Drawing.Point(20, 203)
        Me.chkRecCH7.Name = "chkRecCH7"
        Me.chkRecCH7.Size = New System.Drawing.Size(68, 17)
        Me.chkRecCH7.TabIndex = 12
        Me.chkRecCH7.Text = "Saturday"
        Me.chkRecCH7.UseVisualStyleBackColor = True
        '
        'chkRecCH3
        '
        Me.chkRecCH3.AutoSize = True
        Me.chkRecCH3.ForeColor = System.Drawing.Color.Blue
        Me.chkRecCH3.Location = New System.Drawing.Point(20, 95)
        Me.chkRecCH3.Name = "chkRecCH3"
        Me.chkRecCH3.Size = New System.Drawing.Size(67, 17)
        Me.chkRecCH3.TabIndex = 4
        Me.chkRecCH3.Text = "Tuesday"
        Me.chkRecCH3.UseVisualStyleBackColor = True
        '
        'chkRecCH6
        '
        Me.chkRecCH6.AutoSize = True
        Me.chkRecCH6.ForeColor = System.Drawing.Color.Blue
        Me.chkRecCH6.Location = New System.Drawing.Point(20, 176)
        Me.chkRecCH6.Name = "chkRecCH6"
        Me.chkRecCH6.Size = New System.Drawing.Size(54, 17)
        Me.chkRecCH6.TabIndex = 10
        Me.chkRecCH6.Text = "Friday"
        Me.chkRecCH6.UseVisualStyleBackColor = True
        '
        'chkRecCH2
        '
        Me.chkRecCH2.AutoSize = True
        Me.chkRecCH2.ForeColor = System.Drawing.Color.Blue
        Me.chkRecCH2.Location = New System.Drawing.Point(20, 68)
        Me.chkRecCH2.Name = "chkRecCH2"
        Me.chkRecCH2.Size = New System.Drawing.Size(64, 17)
        Me.chkRecCH2.TabIndex = 2
        Me.chkRecCH2.Text = "Monday"
        Me.chkRecCH2.UseVisualStyleBackColor = True
        '
        'chkRecCH5
        '
        Me.chkRecCH5.AutoSize = True
        Me.chkRecCH5.ForeColor = System.Drawing.Color.Blue
        Me.chkRecCH5.Location = New System.Drawing.Point(20, 149)
        Me.chkRecCH5.Name = "chkRecCH5"
        Me.chkRecCH5.Size = New System.Drawing.Size(70, 17)
        Me.chkRecCH5.TabIndex = 8
        Me.chkRecCH5.Text = "Thursday"
        Me.chkRecCH5.UseVisualStyleBackColor = True
        '
        'chkRecCH1
        '
        Me.chkRecCH1.AutoSize = True
        Me.chkRecCH1.ForeColor = System.Drawing.Color.Blue
        Me.chkRecCH1.Location = New System.Drawing.Point(20, 41)
        Me.chkRecCH1.Name = "chkRecCH1"
        Me.chkRecCH1.Size = New System.Drawing.Size(62, 17)
        Me.chkRecCH1.TabIndex = 0
        Me.chkRecCH1.Text = "Sunday"
        Me.chkRecCH1.UseVisualStyleBackColor = True
        '
        'tbpRecApo
        '
        Me.tbpRecApo.BackColor = System.Drawing.Color.LightGray
        Me.tbpRecApo.Controls.Add(Me.GroupBox4)
        Me.tbpRecApo.Controls.Add(Me.GroupBox3)
        Me.tbpRecApo.Location = New System.Drawing.Point(4, 4)
        Me.tbpRecApo.Name = "tbpRecApo"
        Me.tbpRecApo.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRecApo.Size = New System.Drawing.Size(587, 307)
        Me.tbpRecApo.TabIndex = 2
        Me.tbpRecApo.Text = "Appointment"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox4.Controls.Add(Me.clbRecApp)
        Me.GroupBox4.Location = New System.Drawing.Point(222, 36)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(313, 224)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Appointment Time"
        '
        'clbRecApp
        '
        Me.clbRecApp.CheckOnClick = True
        Me.clbRecApp.ColumnWidth = 135
        Me.clbRecApp.FormattingEnabled = True
        Me.clbRecApp.Items.AddRange(New Object() {"00:00", "01:00", "02:00", "03:00", "04:00", "05:00", "06:00", "07:00", "08:00", "09:00", "10:00", "11:00", "12:00", "13:00", "14:00", "15:00", "16:00", "17:00", "18:00", "19:00", "20:00", "21:00", "22:00", "23:00"})
        Me.clbRecApp.Location = New System.Drawing.Point(16, 24)
        Me.clbRecApp.MultiColumn = True
        Me.clbRecApp.Name = "clbRecApp"
        Me.clbRecApp.Size = New System.Drawing.Size(281, 184)
        Me.clbRecApp.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox3.Controls.Add(Me.chkRecAppSu)
        Me.GroupBox3.Controls.Add(Me.chkRecAppMo)
        Me.GroupBox3.Controls.Add(Me.chkRecAppTu)
        Me.GroupBox3.Controls.Add(Me.chkRecAppWe)
        Me.GroupBox3.Controls.Add(Me.chkRecAppSa)
        Me.GroupBox3.Controls.Add(Me.chkRecAppTh)
        Me.GroupBox3.Controls.Add(Me.chkRecAppFr)
        Me.GroupBox3.Location = New System.Drawing.Point(52, 36)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(150, 224)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Appointment Day"
        '
        'chkRecAppSu
        '
        Me.chkRecAppSu.AutoSize = True
        Me.chkRecAppSu.ForeColor = System.Drawing.Color.Blue
        Me.chkRecAppSu.Location = New System.Drawing.Point(24, 26)
        Me.chkRecAppSu.Name = "chkRecAppSu"
        Me.chkRecAppSu.Size = New System.Drawing.Size(62, 17)
        Me.chkRecAppSu.TabIndex = 0
        Me.chkRecAppSu.Text = "Sunday"
        Me.chkRecAppSu.UseVisualStyleBackColor = True
        '
        'chkRecAppMo
        '
        Me.chkRecAppMo.AutoSize = True
        Me.chkRecAppMo.ForeColor = System.Drawing.Color.Blue
        Me.chkRecAppMo.Location = New System.Drawing.Point(24, 53)
        Me.chkRecAppMo.Name = "chkRecAppMo"
        Me.chkRecAppMo.Size = New System.Drawing.Size(64, 17)
        Me.chkRecAppMo.TabIndex = 1
        Me.chkRecAppMo.Text = "Monday"
        Me.chkRecAppMo.UseVisualStyleBackColor = True
        '
        'chkRecAppTu
        '
        Me.chkRecAppTu.AutoSize = True
        Me.chkRecAppTu.ForeColor = System.Drawing.Color.Blue
        Me.chkRecAppTu.Location = New System.Drawing.Point(24, 80)
        Me.chkRecAppTu.Name = "chkRecAppTu"
        Me.chkRecAppTu.Size = New System.Drawing.Size(67, 17)
        Me.chkRecAppTu.TabIndex = 2
        Me.chkRecAppTu.Text = "Tuesday"
        Me.chkRecAppTu.UseVisualStyleBackColor = True
        '
        'chkRecAppWe
        '
        Me.chkRecAppWe.AutoSize = True
        Me.chkRecAppWe.ForeColor = System.Drawing.Color.Blue
        Me.chkRecAppWe.Location = New System.Drawing.Point(24, 107)
        Me.chkRecAppWe.Name = "chkRecAppWe"
        Me.chkRecAppWe.Size = New System.Drawing.Size(83, 17)
        Me.chkRecAppWe.TabIndex = 3
        Me.chkRecAppWe.Text = "Wednesday"
        Me.chkRecAppWe.UseVisualStyleBackColor = True
        '
        'chkRecAppSa
        '
        Me.chkRecAppSa.AutoSize = True
        Me.chkRecAppSa.ForeColor = System.Drawing.Color.Blue
        Me.chkRecAppSa.Location = New System.Drawing.Point(24, 188)
        Me.chkRecAppSa.Name = "chkRecAppSa"
        Me.chkRecAppSa.Size = New System.Drawing.Size(68, 17)
        Me.chkRecAppSa.TabIndex = 6
        Me.chkRecAppSa.Text = "Saturday"
        Me.chkRecAppSa.UseVisualStyleBackColor = True
        '
        'chkRecAppTh
        '
        Me.chkRecAppTh.AutoSize = True
        Me.chkRecAppTh.ForeColor = System.Drawing.Color.Blue
        Me.chkRecAppTh.Location = New System.Drawing.Point(24, 134)
        Me.chkRecAppTh.Name = "chkRecAppTh"
        Me.chkRecAppTh.Size = New System.Drawing.Size(70, 17)
        Me.chkRecAppTh.TabIndex = 4
        Me.chkRecAppTh.Text = "Thursday"
        Me.chkRecAppTh.UseVisualStyleBackColor = True
        '
        'chkRecAppFr
        '
        Me.chkRecAppFr.AutoSize = True
        Me.chkRecAppFr.ForeColor = System.Drawing.Color.Blue
        Me.chkRecAppFr.Location = New System.Drawing.Point(24, 161)
        Me.chkRecAppFr.Name = "chkRecAppFr"
        Me.chkRecAppFr.Size = New System.Drawing.Size(54, 17)
        Me.chkRecAppFr.TabIndex = 5
        Me.chkRecAppFr.Text = "Friday"
        Me.chkRecAppFr.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Location = New System.Drawing.Point(22, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Record Channel"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.chkAi1Recx)
        Me.Panel7.Controls.Add(Me.chkAi4Recx)
        Me.Panel7.Controls.Add(Me.chkAi2Recx)
        Me.Panel7.Controls.Add(Me.chkAi3Recx)
        Me.Panel7.Controls.Add(Me.chkDi1Recx)
        Me.Panel7.Controls.Add(Me.chkDi2Recx)
        Me.Panel7.Location = New System.Drawing.Point(120, 8)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(360, 28)
        Me.Panel7.TabIndex = 1
        '
        'chkAi1Recx
        '
        Me.chkAi1Recx.AutoSize = True
        Me.chkAi1Recx.ForeColor = System.Drawing.Color.Blue
        Me.chkAi1Recx.Location = New System.Drawing.Point(6, 6)
        Me.chkAi1Recx.Name = "chkAi1Recx"
        Me.chkAi1Recx.Size = New System.Drawing.Size(39, 17)
        Me.chkAi1Recx.TabIndex = 0
        Me.chkAi1Recx.Text = "A1"
        Me.chkAi1Recx.UseVisualStyleBackColor = True
        '
        'chkAi4Recx
        '
        Me.chkAi4Recx.AutoSize = True
        Me.chkAi4Recx.ForeColor = System.Drawing.Color.Blue
        Me.chkAi4Recx.Location = New System.Drawing.Point(180, 6)
        Me.chkAi4Recx.Name = "chkAi4Recx"
        Me.chkAi4Recx.Size = New System.Drawing.Size(39, 17)
        Me.chkAi4Recx.TabIndex = 3
        Me.chkAi4Recx.Text = "A4"
        Me.chkAi4Recx.UseVisualStyleBackColor = True
        '
        'chkAi2Recx
        '
        Me.chkAi2Recx.AutoSize = True
        Me.chkAi2Recx.ForeColor = System.Drawing.Color.Blue
        Me.chkAi2Recx.Location = New System.Drawing.Point(64, 6)
        Me.chkAi2Recx.Name = "chkAi2Recx"
        Me.chkAi2Recx.Size = New System.Drawing.Size(39, 17)
        Me.chkAi2Recx.TabIndex = 1
        Me.chkAi2Recx.Text = "A2"
        Me.chkAi2Recx.UseVisualStyleBackColor = True
        '
        'chkAi3Recx
        '
        Me.chkAi3Recx.AutoSize = True
        Me.chkAi3Recx.ForeColor = System.Drawing.Color.Blue
        Me.chkAi3Recx.Location = New System.Drawing.Point(122, 6)
        Me.chkAi3Recx.Name = "chkAi3Recx"
        Me.chkAi3Recx.Size = New System.Drawing.Size(39, 17)
        Me.chkAi3Recx.TabIndex = 2
        Me.chkAi3Recx.Text = "A3"
        Me.chkAi3Recx.UseVisualStyleBackColor = True
        '
        'chkDi1Recx
        '
        Me.chkDi1Recx.AutoSize = True
        Me.chkDi1Recx.ForeColor = System.Drawing.Color.Blue
        Me.chkDi1Recx.Location = New System.Drawing.Point(238, 6)
        Me.chkDi1Recx.Name = "chkDi1Recx"
        Me.chkDi1Recx.Size = New System.Drawing.Size(46, 17)
        Me.chkDi1Recx.TabIndex = 4
        Me.chkDi1Recx.Text = "CT1"
        Me.chkDi1Recx.UseVisualStyleBackColor = True
        '
        'chkDi2Recx
        '
        Me.chkDi2Recx.AutoSize = True
        Me.chkDi2Recx.ForeColor = System.Drawing.Color.Blue
        Me.chkDi2Recx.Location = New System.Drawing.Point(296, 6)
        Me.chkDi2Recx.Name = "chkDi2Recx"
        Me.chkDi2Recx.Size = New System.Drawing.Size(46, 17)
        Me.chkDi2Recx.TabIndex = 5
        Me.chkDi2Recx.Text = "CT2"
        Me.chkDi2Recx.UseVisualStyleBackColor = True
        '
        'tbpAlarm
        '
        Me.tbpAlarm.BackColor = System.Drawing.Color.LightGray
        Me.tbpAlarm.Controls.Add(Me.dgvRecps)
        Me.tbpAlarm.Controls.Add(Me.tbcAlarm)
        Me.tbpAlarm.Location = New System.Drawing.Point(4, 22)
        Me.tbpAlarm.Name = "tbpAlarm"
        Me.tbpAlarm.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpAlarm.Size = New System.Drawing.Size(597, 409)
        Me.tbpAlarm.TabIndex = 5
        Me.tbpAlarm.Text = "Alarm"
        '
        'dgvRecps
        '
        Me.dgvRecps.AllowUserToAddRows = False
        Me.dgvRecps.AllowUserToDeleteRows = False
        Me.dgvRecps.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvRecps.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.dgvRecps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRecps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6})
        Me.dgvRecps.Location = New System.Drawing.Point(74, 266)
        Me.dgvRecps.Name = "dgvRecps"
        Me.dgvRecps.RowHeadersWidth = 100
        Me.dgvRecps.Size = New System.Drawing.Size(449, 137)
        Me.dgvRecps.TabIndex = 1
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Telephone Number"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 15
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tbcAlarm
        '
        Me.tbcAlarm.Controls.Add(Me.tbpAi1Alarm)
        Me.tbcAlarm.Controls.Add(Me.tbpAi2Alarm)
        Me.tbcAlarm.Controls.Add(Me.tbpAi3Alarm)
        Me.tbcAlarm.Controls.Add(Me.tbpAi4Alarm)
        Me.tbcAlarm.Controls.Add(Me.tbpDi1Alarm)
        Me.tbcAlarm.Controls.Add(Me.tbpDi2Alarm)
        Me.tbcAlarm.Location = New System.Drawing.Point(74, 6)
        Me.tbcAlarm.Name = "tbcAlarm"
        Me.tbcAlarm.SelectedIndex = 0
        Me.tbcAlarm.Size = New System.Drawing.Size(449, 255)
        Me.tbcAlarm.TabIndex = 0
        '
        'tbpAi1Alarm
        '
        Me.tbpAi1Alarm.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbpAi1Alarm.Controls.Add(Me.pnlAi1SubAlarm)
        Me.tbpAi1Alarm.Controls.Add(Me.pnlAi1Alarm)
        Me.tbpAi1Alarm.Location = New System.Drawing.Point(4, 22)
        Me.tbpAi1Alarm.Name = "tbpAi1Alarm"
        Me.tbpAi1Alarm.Size = New System.Drawing.Size(441, 229)
        Me.tbpAi1Alarm.TabIndex = 0
        Me.tbpAi1Alarm.Text = "A1"
        Me.tbpAi1Alarm.UseVisualStyleBackColor = True
        '
        'pnlAi1SubAlarm
        '
        Me.pnlAi1SubAlarm.Controls.Add(Me.chkDo2Alm)
        Me.pnlAi1SubAlarm.Controls.Add(Me.chkDo1Alm)
        Me.pnlAi1SubAlarm.Controls.Add(Me.chkAi2Arm)
        Me.pnlAi1SubAlarm.Controls.Add(Me.pnlAi2ArmHide)
        Me.pnlAi1SubAlarm.Controls.Add(Me.chkAi1Arm)
        Me.pnlAi1SubAlarm.Controls.Add(Me.pnlAi1ArmHide)
        Me.pnlAi1SubAlarm.Location = New System.Drawing.Point(3, 29)
        Me.pnlAi1SubAlarm.Name = "pnlAi1SubAlarm"
        Me.pnlAi1SubAlarm.Size = New System.Drawing.Size(435, 200)
        Me.pnlAi1SubAlarm.TabIndex = 2
        '
        'chkDo2Alm
        '
        Me.chkDo2Alm.AutoSize = True
        Me.chkDo2Alm.ForeColor = System.Drawing.Color.Blue
        Me.chkDo2Alm.Location = New System.Drawing.Point(250, 102)
        Me.chkDo2Alm.Name = "chkDo2Alm"
        Me.chkDo2Alm.Size = New System.Drawing.Size(120, 17)
        Me.chkDo2Alm.TabIndex = 5
        Me.chkDo2Alm.Text = "On Digital Output 2"
        Me.chkDo2Alm.UseVisualStyleBackColor = True
        '
        'chkDo1Alm
        '
        Me.chkDo1Alm.AutoSize = True
        Me.chkDo1Alm.ForeColor = System.Drawing.Color.Blue
        Me.chkDo1Alm.Location = New System.Drawing.Point(250, 3)
        Me.chkDo1Alm.Name = "chkDo1Alm"
        Me.chkDo1Alm.Size = New System.Drawing.Size(120, 17)
        Me.chkDo1Alm.TabIndex = 1
        Me.chkDo1Alm.Text = "On Digital Output 1"
        Me.chkDo1Alm.UseVisualStyleBackColor = True
        '
        'chkAi2Arm
        '
        Me.chkAi2Arm.AutoSize = True
        Me.chkAi2Arm.ForeColor = System.Drawing.Color.Blue
        Me.chkAi2Arm.Location = New System.Drawing.Point(28, 102)
        Me.chkAi2Arm.Name = "chkAi2Arm"
        Me.chkAi2Arm.Size = New System.Drawing.Size(113, 17)
        Me.chkAi2Arm.TabIndex = 4
        Me.chkAi2Arm.Text = "Enable Alarm A1.2"
        Me.chkAi2Arm.UseVisualStyleBackColor = True
        '
        'pnlAi2ArmHide
        '
        Me.pnlAi2ArmHide.Controls.Add(Me.nudAi2Hys)
        Me.pnlAi2ArmHide.Controls.Add(Me.txtAi2MsgNor)
        Me.pnlAi2ArmHide.Controls.Add(Me.Label102)
        Me.pnlAi2ArmHide.Controls.Add(Me.Label146)
        Me.pnlAi2ArmHide.Controls.Add(Me.nudAi2Sp)
        Me.pnlAi2ArmHide.Controls.Add(Me.Label108)
        Me.pnlAi2ArmHide.Controls.Add(Me.Label104)
        Me.pnlAi2ArmHide.Controls.Add(Me.txtAi2MsgArm)
        Me.pnlAi2ArmHide.Controls.Add(Me.cmbAi2ArmMode)
        Me.pnlAi2ArmHide.Controls.Add(Me.Label145)
        Me.pnlAi2ArmHide.Location = New System.Drawing.Point(0, 121)
        Me.pnlAi2ArmHide.Name = "pnlAi2ArmHide"
        Me.pnlAi2ArmHide.Size = New System.Drawing.Size(435, 73)
        Me.pnlAi2ArmHide.TabIndex = 6
        '
        'nudAi2Hys
        '
        Me.nudAi2Hys.DecimalPlaces = 3
        Me.nudAi2Hys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi2Hys.Location = New System.Drawing.Point(354, 4)
        Me.nudAi2Hys.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.nudAi2Hys.Name = "nudAi2Hys"
        Me.nudAi2Hys.Size = New System.Drawing.Size(71, 20)
        Me.nudAi2Hys.TabIndex = 1
        '
        'txtAi2MsgNor
        '
        Me.txtAi2MsgNor.Location = New System.Drawing.Point(117, 50)
        Me.txtAi2MsgNor.MaxLength = 64
        Me.txtAi2MsgNor.Name = "txtAi2MsgNor"
        Me.txtAi2MsgNor.Size = New System.Drawing.Size(308, 20)
        Me.txtAi2MsgNor.TabIndex = 7
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.Blue
        Me.Label102.Location = New System.Drawing.Point(286, 6)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(55, 13)
        Me.Label102.TabIndex = 11
        Me.Label102.Text = "Hysteresis"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label146.ForeColor = System.Drawing.Color.Blue
        Me.Label146.Location = New System.Drawing.Point(26, 53)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(86, 13)
        Me.Label146.TabIndex = 255
        Me.Label146.Text = "Normal Message"
        '
        'nudAi2Sp
        '
        Me.nudAi2Sp.DecimalPlaces = 3
        Me.nudAi2Sp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.nudAi2Sp.Location = New System.Drawing.Point(209, 3)
        Me.nudAi2Sp.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAi2Sp.Name = "nudAi2Sp"
        Me.nudAi2Sp.Size = New System.Drawing.Size(71, 20)
        Me.nudAi2Sp.TabIndex = 0
        Me.nudAi2Sp.Tag = ""
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.ForeColor = System.Drawing.Color.Blue
        Me.Label108.Location = New System.Drawing.Point(26, 29)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(79, 13)
        Me.Label108.TabIndex = 254
        Me.Label108.Text = "Alarm Message"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.Blue
    End Sub
#End Region

End Class
