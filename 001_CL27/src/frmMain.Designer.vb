Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.tbcMain = New System.Windows.Forms.TabControl
        Me.tbpServDevCfg = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkAutoName = New System.Windows.Forms.CheckBox
        Me.txtTabName = New System.Windows.Forms.TextBox
        Me.txtGrpKey = New System.Windows.Forms.TextBox
        Me.txtGrpName = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtDevName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.nudRemPort = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.txtHostIP = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbpInputCfg = New System.Windows.Forms.TabPage
        Me.gpbDi1Input = New System.Windows.Forms.GroupBox
        Me.chkDi1Rec = New System.Windows.Forms.CheckBox
        Me.txtTot1Name = New System.Windows.Forms.TextBox
        Me.lbTot1Name = New System.Windows.Forms.Label
        Me.chkTot1Rec = New System.Windows.Forms.CheckBox
        Me.numDi1Point = New System.Windows.Forms.NumericUpDown
        Me.txtDi1Multiply = New System.Windows.Forms.TextBox
        Me.lbDi1Point = New System.Windows.Forms.Label
        Me.lbDi1Multiply = New System.Windows.Forms.Label
        Me.txtDi1Unit = New System.Windows.Forms.TextBox
        Me.Label140 = New System.Windows.Forms.Label
        Me.radDi1Status = New System.Windows.Forms.RadioButton
        Me.radDi1Counter = New System.Windows.Forms.RadioButton
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtDi1Name = New System.Windows.Forms.TextBox
        Me.gpbAi4Input = New System.Windows.Forms.GroupBox
        Me.chkAi4Rec = New System.Windows.Forms.CheckBox
        Me.numAi4Point = New System.Windows.Forms.NumericUpDown
        Me.Label139 = New System.Windows.Forms.Label
        Me.txtAi4Unit = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.txtAi4MinScal = New System.Windows.Forms.TextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.txtAi4MaxScal = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.txtAi4Name = New System.Windows.Forms.TextBox
        Me.gpbAi3Input = New System.Windows.Forms.GroupBox
        Me.chkAi3Rec = New System.Windows.Forms.CheckBox
        Me.numAi3Point = New System.Windows.Forms.NumericUpDown
        Me.Label134 = New System.Windows.Forms.Label
        Me.txtAi3Unit = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.txtAi3MinScal = New System.Windows.Forms.TextBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.txtAi3MaxScal = New System.Windows.Forms.TextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.txtAi3Name = New System.Windows.Forms.TextBox
        Me.gpbDi2Input = New System.Windows.Forms.GroupBox
        Me.chkDi2Rec = New System.Windows.Forms.CheckBox
        Me.txtTot2Name = New System.Windows.Forms.TextBox
        Me.lbTot2Name = New System.Windows.Forms.Label
        Me.chkTot2Rec = New System.Windows.Forms.CheckBox
        Me.numDi2Point = New System.Windows.Forms.NumericUpDown
        Me.txtDi2Multiply = New System.Windows.Forms.TextBox
        Me.lbDi2Point = New System.Windows.Forms.Label
        Me.lbDi2Multiply = New System.Windows.Forms.Label
        Me.txtDi2Unit = New System.Windows.Forms.TextBox
        Me.Label141 = New System.Windows.Forms.Label
        Me.radDi2Status = New System.Windows.Forms.RadioButton
        Me.radDi2Counter = New System.Windows.Forms.RadioButton
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtDi2Name = New System.Windows.Forms.TextBox
        Me.gpbAi2Input = New System.Windows.Forms.GroupBox
        Me.chkAi2Rec = New System.Windows.Forms.CheckBox
        Me.numAi2Point = New System.Windows.Forms.NumericUpDown
        Me.Label130 = New System.Windows.Forms.Label
        Me.txtAi2Unit = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtAi2MinScal = New System.Windows.Forms.TextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.txtAi2MaxScal = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtAi2Name = New System.Windows.Forms.TextBox
        Me.gpbAi1Input = New System.Windows.Forms.GroupBox
        Me.chkAi1Rec = New System.Windows.Forms.CheckBox
        Me.numAi1Point = New System.Windows.Forms.NumericUpDown
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtAi1Unit = New System.Windows.Forms.TextBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtAi1MinScal = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtAi1MaxScal = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtAi1Name = New System.Windows.Forms.TextBox
        Me.tbpRecordCfg = New System.Windows.Forms.TabPage
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.pnlRecMode = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.chkAverage = New System.Windows.Forms.CheckBox
        Me.cmbAvrgMeasure = New System.Windows.Forms.ComboBox
        Me.cmbInvRec = New System.Windows.Forms.ComboBox
        Me.lblUnitAvr = New System.Windows.Forms.Label
        Me.pnlRecInv = New System.Windows.Forms.Panel
        Me.numSecond = New System.Windows.Forms.NumericUpDown
        Me.numMinute = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.numHour = New System.Windows.Forms.NumericUpDown
        Me.Label144 = New System.Windows.Forms.Label
        Me.Label143 = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.cmbRecMode = New System.Windows.Forms.ComboBox
        Me.tbcRecMode = New System.Windows.Forms.TabControl
        Me.tbpRecCon = New System.Windows.Forms.TabPage
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.dtpSrLf = New System.Windows.Forms.DateTimePicker
        Me.tbpRecScd = New System.Windows.Forms.TabPage
        Me.gpbScdRec = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.pnlRecCH7 = New System.Windows.Forms.Panel
        Me.Label69 = New System.Windows.Forms.Label
        Me.dtpSrCH7 = New System.Windows.Forms.DateTimePicker
        Me.dtpSpCH7 = New System.Windows.Forms.DateTimePicker
        Me.cmbSpCH7 = New System.Windows.Forms.ComboBox
        Me.pnlRecCH6 = New System.Windows.Forms.Panel
        Me.Label68 = New System.Windows.Forms.Label
        Me.dtpSrCH6 = New System.Windows.Forms.DateTimePicker
        Me.dtpSpCH6 = New System.Windows.Forms.DateTimePicker
        Me.cmbSpCH6 = New System.Windows.Forms.ComboBox
        Me.pnlRecCH5 = New System.Windows.Forms.Panel
        Me.Label67 = New System.Windows.Forms.Label
        Me.dtpSrCH5 = New System.Windows.Forms.DateTimePicker
        Me.dtpSpCH5 = New System.Windows.Forms.DateTimePicker
        Me.cmbSpCH5 = New System.Windows.Forms.ComboBox
        Me.pnlRecCH4 = New System.Windows.Forms.Panel
        Me.Label66 = New System.Windows.Forms.Label
        Me.dtpSrCH4 = New System.Windows.Forms.DateTimePicker
        Me.dtpSpCH4 = New System.Windows.Forms.DateTimePicker
        Me.cmbSpCH4 = New System.Windows.Forms.ComboBox
        Me.pnlRecCH3 = New System.Windows.Forms.Panel
        Me.Label59 = New System.Windows.Forms.Label
        Me.dtpSrCH3 = New System.Windows.Forms.DateTimePicker
        Me.dtpSpCH3 = New System.Windows.Forms.DateTimePicker
        Me.cmbSpCH3 = New System.Windows.Forms.ComboBox
        Me.pnlRecCH2 = New System.Windows.Forms.Panel
        Me.Label57 = New System.Windows.Forms.Label
        Me.dtpSrCH2 = New System.Windows.Forms.DateTimePicker
        Me.dtpSpCH2 = New System.Windows.Forms.DateTimePicker
        Me.cmbSpCH2 = New System.Windows.Forms.ComboBox
        Me.pnlRecCH1 = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.dtpSrCH1 = New System.Windows.Forms.DateTimePicker
        Me.dtpSpCH1 = New System.Windows.Forms.DateTimePicker
        Me.cmbSpCH1 = New System.Windows.Forms.ComboBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.chkRecCH4 = New System.Windows.Forms.CheckBox
        Me.chkRecCH7 = New System.Windows.Forms.CheckBox
        Me.chkRecCH3 = New System.Windows.Forms.CheckBox
        Me.chkRecCH6 = New System.Windows.Forms.CheckBox
        Me.chkRecCH2 = New System.Windows.Forms.CheckBox
        Me.chkRecCH5 = New System.Windows.Forms.CheckBox
        Me.chkRecCH1 = New System.Windows.Forms.CheckBox
        Me.tbpRecApo = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.clbRecApp = New System.Windows.Forms.CheckedListBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkRecAppSu = New System.Windows.Forms.CheckBox
        Me.chkRecAppMo = New System.Windows.Forms.CheckBox
        Me.chkRecAppTu = New System.Windows.Forms.CheckBox
        Me.chkRecAppWe = New System.Windows.Forms.CheckBox
        Me.chkRecAppSa = New System.Windows.Forms.CheckBox
        Me.chkRecAppTh = New System.Windows.Forms.CheckBox
        Me.chkRecAppFr = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.chkAi1Recx = New System.Windows.Forms.CheckBox
        Me.chkAi4Recx = New System.Windows.Forms.CheckBox
        Me.chkAi2Recx = New System.Windows.Forms.CheckBox
        Me.chkAi3Recx = New System.Windows.Forms.CheckBox
        Me.chkDi1Recx = New System.Windows.Forms.CheckBox
        Me.chkDi2Recx = New System.Windows.Forms.CheckBox
        Me.tbpAlarm = New System.Windows.Forms.TabPage
        Me.dgvRecps = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tbcAlarm = New System.Windows.Forms.TabControl
        Me.tbpAi1Alarm = New System.Windows.Forms.TabPage
        Me.pnlAi1SubAlarm = New System.Windows.Forms.Panel
        Me.chkDo2Alm = New System.Windows.Forms.CheckBox
        Me.chkDo1Alm = New System.Windows.Forms.CheckBox
        Me.chkAi2Arm = New System.Windows.Forms.CheckBox
        Me.pnlAi2ArmHide = New System.Windows.Forms.Panel
        Me.nudAi2Hys = New System.Windows.Forms.NumericUpDown
        Me.txtAi2MsgNor = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label146 = New System.Windows.Forms.Label
        Me.nudAi2Sp = New System.Windows.Forms.NumericUpDown
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.txtAi2MsgArm = New System.Windows.Forms.TextBox
        Me.cmbAi2ArmMode = New System.Windows.Forms.ComboBox
        Me.Label145 = New System.Windows.Forms.Label
        Me.chkAi1Arm = New System.Windows.Forms.CheckBox
        Me.pnlAi1ArmHide = New System.Windows.Forms.Panel
        Me.Label109 = New System.Windows.Forms.Label
        Me.txtAi1MsgArm = New System.Windows.Forms.TextBox
        Me.nudAi1Hys = New System.Windows.Forms.NumericUpDown
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.txtAi1MsgNor = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.cmbAi1ArmMode = New System.Windows.Forms.ComboBox
        Me.nudAi1Sp = New System.Windows.Forms.NumericUpDown
        Me.Label74 = New System.Windows.Forms.Label
        Me.pnlAi1Alarm = New System.Windows.Forms.Panel
        Me.Label97 = New System.Windows.Forms.Label
        Me.lblAi1Arm = New System.Windows.Forms.Label
        Me.nudAi1ArmTmOut = New System.Windows.Forms.NumericUpDown
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.tbpAi2Alarm = New System.Windows.Forms.TabPage
        Me.pnlAi2Alarm = New System.Windows.Forms.Panel
        Me.pnlAi2SubAlarm = New System.Windows.Forms.Panel
        Me.chkAi4Arm = New System.Windows.Forms.CheckBox
        Me.pnlAi4ArmHide = New System.Windows.Forms.Panel
        Me.cmbAi4ArmMode = New System.Windows.Forms.ComboBox
        Me.Label148 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.nudAi4Hys = New System.Windows.Forms.NumericUpDown
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtAi4MsgNor = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.txtAi4MsgArm = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.nudAi4Sp = New System.Windows.Forms.NumericUpDown
        Me.chkAi3Arm = New System.Windows.Forms.CheckBox
        Me.pnlAi3ArmHide = New System.Windows.Forms.Panel
        Me.txtAi3MsgNor = New System.Windows.Forms.TextBox
        Me.Label147 = New System.Windows.Forms.Label
        Me.cmbAi3ArmMode = New System.Windows.Forms.ComboBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.nudAi3Hys = New System.Windows.Forms.NumericUpDown
        Me.Label103 = New System.Windows.Forms.Label
        Me.nudAi3Sp = New System.Windows.Forms.NumericUpDown
        Me.Label105 = New System.Windows.Forms.Label
        Me.txtAi3MsgArm = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblAi2Arm = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.nudAi2ArmTmOut = New System.Windows.Forms.NumericUpDown
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.tbpAi3Alarm = New System.Windows.Forms.TabPage
        Me.pnlAi3SubAlarm = New System.Windows.Forms.Panel
        Me.chkAi6Arm = New System.Windows.Forms.CheckBox
        Me.chkAi5Arm = New System.Windows.Forms.CheckBox
        Me.pnlAi6ArmHide = New System.Windows.Forms.Panel
        Me.txtAi6MsgNor = New System.Windows.Forms.TextBox
        Me.cmbAi6ArmMode = New System.Windows.Forms.ComboBox
        Me.Label150 = New System.Windows.Forms.Label
        Me.Label149 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.nudAi6Hys = New System.Windows.Forms.NumericUpDown
        Me.txtAi6MsgArm = New System.Windows.Forms.TextBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.nudAi6Sp = New System.Windows.Forms.NumericUpDown
        Me.Label111 = New System.Windows.Forms.Label
        Me.pnlAi5ArmHide = New System.Windows.Forms.Panel
        Me.cmbAi5ArmMode = New System.Windows.Forms.ComboBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.txtAi5MsgNor = New System.Windows.Forms.TextBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.nudAi5Hys = New System.Windows.Forms.NumericUpDown
        Me.txtAi5MsgArm = New System.Windows.Forms.TextBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.nudAi5Sp = New System.Windows.Forms.NumericUpDown
        Me.Label121 = New System.Windows.Forms.Label
        Me.pnlAi3Alarm = New System.Windows.Forms.Panel
        Me.lblAi3Arm = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label116 = New System.Windows.Forms.Label
        Me.nudAi3ArmTmOut = New System.Windows.Forms.NumericUpDown
        Me.Label115 = New System.Windows.Forms.Label
        Me.tbpAi4Alarm = New System.Windows.Forms.TabPage
        Me.pnlAi4SubAlarm = New System.Windows.Forms.Panel
        Me.chkAi8Arm = New System.Windows.Forms.CheckBox
        Me.chkAi7Arm = New System.Windows.Forms.CheckBox
        Me.pnlAi8ArmHide = New System.Windows.Forms.Panel
        Me.cmbAi8ArmMode = New System.Windows.Forms.ComboBox
        Me.Label152 = New System.Windows.Forms.Label
        Me.txtAi8MsgNor = New System.Windows.Forms.TextBox
        Me.Label151 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.txtAi8MsgArm = New System.Windows.Forms.TextBox
        Me.nudAi8Hys = New System.Windows.Forms.NumericUpDown
        Me.Label123 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.nudAi8Sp = New System.Windows.Forms.NumericUpDown
        Me.pnlAi7ArmHide = New System.Windows.Forms.Panel
        Me.cmbAi7ArmMode = New System.Windows.Forms.ComboBox
        Me.txtAi7MsgNor = New System.Windows.Forms.TextBox
        Me.Label122 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.nudAi7Hys = New System.Windows.Forms.NumericUpDown
        Me.txtAi7MsgArm = New System.Windows.Forms.TextBox
        Me.Label132 = New System.Windows.Forms.Label
        Me.nudAi7Sp = New System.Windows.Forms.NumericUpDown
        Me.Label133 = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.pnlAi4Alarm = New System.Windows.Forms.Panel
        Me.lblAi4Arm = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.nudAi4ArmTmOut = New System.Windows.Forms.NumericUpDown
        Me.Label127 = New System.Windows.Forms.Label
        Me.tbpDi1Alarm = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.pnlDi1SubAlarm = New System.Windows.Forms.Panel
        Me.pnlDi1Hide = New System.Windows.Forms.Panel
        Me.Label153 = New System.Windows.Forms.Label
        Me.nudDi1ArmTmOut = New System.Windows.Forms.NumericUpDown
        Me.Label154 = New System.Windows.Forms.Label
        Me.lblBi1MsgLo = New System.Windows.Forms.Label
        Me.nudCt1Sp = New System.Windows.Forms.NumericUpDown
        Me.txtBi1MsgHi = New System.Windows.Forms.TextBox
        Me.txtBi1MsgLo = New System.Windows.Forms.TextBox
        Me.Label156 = New System.Windows.Forms.Label
        Me.Label157 = New System.Windows.Forms.Label
        Me.Label159 = New System.Windows.Forms.Label
        Me.lblCt1Arm = New System.Windows.Forms.Label
        Me.chkDi1Arm = New System.Windows.Forms.CheckBox
        Me.tbpDi2Alarm = New System.Windows.Forms.TabPage
        Me.pnlDi2Alarm = New System.Windows.Forms.Panel
        Me.pnlDi2SubAlarm = New System.Windows.Forms.Panel
        Me.pnlDi2Hide = New System.Windows.Forms.Panel
        Me.Label107 = New System.Windows.Forms.Label
        Me.nudDi2ArmTmOut = New System.Windows.Forms.NumericUpDown
        Me.Label137 = New System.Windows.Forms.Label
        Me.txtBi2MsgLo = New System.Windows.Forms.TextBox
        Me.txtBi2MsgHi = New System.Windows.Forms.TextBox
        Me.lblBi2MsgLo = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.nudCt2Sp = New System.Windows.Forms.NumericUpDown
        Me.chkDi2Arm = New System.Windows.Forms.CheckBox
        Me.lblCt2Arm = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.tbpUploadCfg = New System.Windows.Forms.TabPage
        Me.cmbUpMode = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbcUpMode = New System.Windows.Forms.TabControl
        Me.tbpInv = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.nudUpInv = New System.Windows.Forms.NumericUpDown
        Me.tbpSchd = New System.Windows.Forms.TabPage
        Me.spcschedule = New System.Windows.Forms.SplitContainer
        Me.trvScd = New System.Windows.Forms.TreeView
        Me.imlICO = New System.Windows.Forms.ImageList(Me.components)
        Me.chkShowAll = New System.Windows.Forms.CheckBox
        Me.pnlList = New System.Windows.Forms.Panel
        Me.dtpTm16 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb16 = New System.Windows.Forms.CheckBox
        Me.dtpTm15 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb15 = New System.Windows.Forms.CheckBox
        Me.dtpTm14 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb14 = New System.Windows.Forms.CheckBox
        Me.dtpTm13 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb13 = New System.Windows.Forms.CheckBox
        Me.dtpTm12 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb12 = New System.Windows.Forms.CheckBox
        Me.dtpTm11 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb11 = New System.Windows.Forms.CheckBox
        Me.dtpTm10 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb10 = New System.Windows.Forms.CheckBox
        Me.dtpTm9 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb9 = New System.Windows.Forms.CheckBox
        Me.dtpTm8 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb8 = New System.Windows.Forms.CheckBox
        Me.dtpTm7 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb7 = New System.Windows.Forms.CheckBox
        Me.dtpTm6 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb6 = New System.Windows.Forms.CheckBox
        Me.dtpTm5 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb5 = New System.Windows.Forms.CheckBox
        Me.dtpTm4 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb4 = New System.Windows.Forms.CheckBox
        Me.dtpTm3 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb3 = New System.Windows.Forms.CheckBox
        Me.dtpTm2 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb2 = New System.Windows.Forms.CheckBox
        Me.dtpTm1 = New System.Windows.Forms.DateTimePicker
        Me.chkEnb1 = New System.Windows.Forms.CheckBox
        Me.lblDay = New System.Windows.Forms.Label
        Me.chkEnbDay = New System.Windows.Forms.CheckBox
        Me.tbpSMS = New System.Windows.Forms.TabPage
        Me.pnlSMSCmd = New System.Windows.Forms.Panel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtUpload = New System.Windows.Forms.TextBox
        Me.txtMonitor = New System.Windows.Forms.TextBox
        Me.txtRel2Off = New System.Windows.Forms.TextBox
        Me.txtRel2On = New System.Windows.Forms.TextBox
        Me.txtRel1Off = New System.Windows.Forms.TextBox
        Me.txtRel1On = New System.Windows.Forms.TextBox
        Me.Label161 = New System.Windows.Forms.Label
        Me.Label162 = New System.Windows.Forms.Label
        Me.Label160 = New System.Windows.Forms.Label
        Me.Label158 = New System.Windows.Forms.Label
        Me.Label155 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.chkPassword = New System.Windows.Forms.CheckBox
        Me.tbpMonitor = New System.Windows.Forms.TabPage
        Me.txtStateUp = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnPreTot = New System.Windows.Forms.Button
        Me.txtTot2Value = New System.Windows.Forms.TextBox
        Me.Label166 = New System.Windows.Forms.Label
        Me.txtTot1Value = New System.Windows.Forms.TextBox
        Me.Label165 = New System.Windows.Forms.Label
        Me.Label164 = New System.Windows.Forms.Label
        Me.txtSignal = New System.Windows.Forms.TextBox
        Me.txtMaxRec = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtNumRec = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.txtDi2Value = New System.Windows.Forms.TextBox
        Me.txtDi1Value = New System.Windows.Forms.TextBox
        Me.txtAo4Value = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtAi4Value = New System.Windows.Forms.TextBox
        Me.txtAo3Value = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.txtAi3Value = New System.Windows.Forms.TextBox
        Me.txtAo2Value = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.txtAi2Value = New System.Windows.Forms.TextBox
        Me.btnMonRead = New System.Windows.Forms.Button
        Me.txtAo1Value = New System.Windows.Forms.TextBox
        Me.lblAiUni = New System.Windows.Forms.Label
        Me.txtAi1Value = New System.Windows.Forms.TextBox
        Me.btnUploadNow = New System.Windows.Forms.Button
        Me.tbpTest = New System.Windows.Forms.TabPage
        Me.pnlCreate = New System.Windows.Forms.Panel
        Me.lblTabName = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.chkBackup = New System.Windows.Forms.CheckBox
        Me.radUseOld = New System.Windows.Forms.RadioButton
        Me.radNewTab = New System.Windows.Forms.RadioButton
        Me.chkRemain = New System.Windows.Forms.CheckBox
        Me.cmbSynData = New System.Windows.Forms.ComboBox
        Me.pnlTest = New System.Windows.Forms.Panel
        Me.btnTest = New System.Windows.Forms.Button
        Me.txtSTest = New System.Windows.Forms.TextBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.picStUp = New System.Windows.Forms.PictureBox
        Me.picStServ = New System.Windows.Forms.PictureBox
        Me.picStGPRS = New System.Windows.Forms.PictureBox
        Me.lblStUp = New System.Windows.Forms.Label
        Me.lblStServ = New System.Windows.Forms.Label
        Me.lblStGPRS = New System.Windows.Forms.Label
        Me.tbpLogging = New System.Windows.Forms.TabPage
        Me.btnClrLog = New System.Windows.Forms.Button
        Me.btnLogging = New System.Windows.Forms.Button
        Me.txtLogging = New System.Windows.Forms.TextBox
        Me.tbpInnerCfg = New System.Windows.Forms.TabPage
        Me.pnlInner = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.btnHwWrite = New System.Windows.Forms.Button
        Me.Label169 = New System.Windows.Forms.Label
        Me.txtHwVer = New System.Windows.Forms.TextBox
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.btnWrType = New System.Windows.Forms.Button
        Me.Label163 = New System.Windows.Forms.Label
        Me.cmbAiType = New System.Windows.Forms.ComboBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.nudMaxUpload = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.btnRecInx = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtFRecInx = New System.Windows.Forms.TextBox
        Me.txtRRecInx = New System.Windows.Forms.TextBox
        Me.pnlSetSerial = New System.Windows.Forms.Panel
        Me.Label167 = New System.Windows.Forms.Label
        Me.Label168 = New System.Windows.Forms.Label
        Me.nudTgNum8 = New System.Windows.Forms.NumericUpDown
        Me.nudTgNum7 = New System.Windows.Forms.NumericUpDown
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.nudTgNum6 = New System.Windows.Forms.NumericUpDown
        Me.nudTgNum5 = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudTgNum4 = New System.Windows.Forms.NumericUpDown
        Me.nudTgNum3 = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudTgNum2 = New System.Windows.Forms.NumericUpDown
        Me.nudTgNum1 = New System.Windows.Forms.NumericUpDown
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnWriteSerial = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSerialNum = New System.Windows.Forms.TextBox
        Me.pnlSetADC = New System.Windows.Forms.Panel
        Me.btnTeachMinIn = New System.Windows.Forms.Button
        Me.btnTeachMaxIn = New System.Windows.Forms.Button
        Me.cmbTeachMinIn = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.cmbTeachMaxIn = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label55 = New System.Windows.Forms.Label
        Me.lsvRegArm = New System.Windows.Forms.ListView
        Me.Label54 = New System.Windows.Forms.Label
        Me.lsvRegRec = New System.Windows.Forms.ListView
        Me.Label53 = New System.Windows.Forms.Label
        Me.lsvRegUp = New System.Windows.Forms.ListView
        Me.Label52 = New System.Windows.Forms.Label
        Me.lsvRegInput = New System.Windows.Forms.ListView
        Me.pnlSetAiScal = New System.Windows.Forms.Panel
        Me.btnAi4Cal = New System.Windows.Forms.Button
        Me.btnAi2Cal = New System.Windows.Forms.Button
        Me.txtAi4Zero = New System.Windows.Forms.TextBox
        Me.txtAi4Span = New System.Windows.Forms.TextBox
        Me.txtAi3Zero = New System.Windows.Forms.TextBox
        Me.txtAi3Span = New System.Windows.Forms.TextBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.btnAi3Cal = New System.Windows.Forms.Button
        Me.txtAi2Zero = New System.Windows.Forms.TextBox
        Me.txtAi2Span = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtAi1Zero = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtAi1Span = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.btnAi1Cal = New System.Windows.Forms.Button
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tspb1 = New System.Windows.Forms.ToolStripProgressBar
        Me.tspTool = New System.Windows.Forms.ToolStrip
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbWrite = New System.Windows.Forms.ToolStripButton
        Me.tsbRead = New System.Windows.Forms.ToolStripButton
        Me.tsbReboot = New System.Windows.Forms.ToolStripButton
        Me.tsbRTC = New System.Windows.Forms.ToolStripButton
        Me.tsbChkMdm = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbCon = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.msp1 = New System.Windows.Forms.MenuStrip
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSave = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiLdData = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiImport = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExport = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiModule = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRead = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiWrite = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiReboot = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiAdv = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiTool = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRemoteConfig = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUpgradeFirmware = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrClr = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTmOut = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDelayConnect = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDispDelay = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.sfdl1 = New System.Windows.Forms.SaveFileDialog
        Me.ofdl1 = New System.Windows.Forms.OpenFileDialog
        Me.sfdCfg = New System.Windows.Forms.SaveFileDialog
        Me.tmrFnhTest = New System.Windows.Forms.Timer(Me.components)
        Me.sfdTest = New System.Windows.Forms.SaveFileDialog
        Me.imlStTest = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrUpload = New System.Windows.Forms.Timer(Me.components)
        Me.svHex = New System.Windows.Forms.SaveFileDialog
        Me.opnHex = New System.Windows.Forms.OpenFileDialog
        Me.pnlBase.SuspendLayout()
        Me.tbcMain.SuspendLayout()
        Me.tbpServDevCfg.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudRemPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpInputCfg.SuspendLayout()
        Me.gpbDi1Input.SuspendLayout()
        CType(Me.numDi1Point, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbAi4Input.SuspendLayout()
        CType(Me.numAi4Point, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbAi3Input.SuspendLayout()
        CType(Me.numAi3Point, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbDi2Input.SuspendLayout()
        CType(Me.numDi2Point, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbAi2Input.SuspendLayout()
        CType(Me.numAi2Point, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbAi1Input.SuspendLayout()
        CType(Me.numAi1Point, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpRecordCfg.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnlRecMode.SuspendLayout()
        Me.pnlRecInv.SuspendLayout()
        CType(Me.numSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcRecMode.SuspendLayout()
        Me.tbpRecCon.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.tbpRecScd.SuspendLayout()
        Me.gpbScdRec.SuspendLayout()
        Me.pnlRecCH7.SuspendLayout()
        Me.pnlRecCH6.SuspendLayout()
        Me.pnlRecCH5.SuspendLayout()
        Me.pnlRecCH4.SuspendLayout()
        Me.pnlRecCH3.SuspendLayout()
        Me.pnlRecCH2.SuspendLayout()
        Me.pnlRecCH1.SuspendLayout()
        Me.tbpRecApo.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.tbpAlarm.SuspendLayout()
        CType(Me.dgvRecps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcAlarm.SuspendLayout()
        Me.tbpAi1Alarm.SuspendLayout()
        Me.pnlAi1SubAlarm.SuspendLayout()
        Me.pnlAi2ArmHide.SuspendLayout()
        CType(Me.nudAi2Hys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAi2Sp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAi1ArmHide.SuspendLayout()
        CType(Me.nudAi1Hys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAi1Sp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAi1Alarm.SuspendLayout()
        CType(Me.nudAi1ArmTmOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpAi2Alarm.SuspendLayout()
        Me.pnlAi2Alarm.SuspendLayout()
        Me.pnlAi2SubAlarm.SuspendLayout()
        Me.pnlAi4ArmHide.SuspendLayout()
        CType(Me.nudAi4Hys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAi4Sp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAi3ArmHide.SuspendLayout()
        CType(Me.nudAi3Hys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAi3Sp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAi2ArmTmOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpAi3Alarm.SuspendLayout()
        Me.pnlAi3SubAlarm.SuspendLayout()
        Me.pnlAi6ArmHide.SuspendLayout()
        CType(Me.nudAi6Hys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAi6Sp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAi5ArmHide.SuspendLayout()
        CType(Me.nudAi5Hys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAi5Sp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAi3Alarm.SuspendLayout()
        CType(Me.nudAi3ArmTmOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpAi4Alarm.SuspendLayout()
        Me.pnlAi4SubAlarm.SuspendLayout()
        Me.pnlAi8ArmHide.SuspendLayout()
        CType(Me.nudAi8Hys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAi8Sp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAi7ArmHide.SuspendLayout()
        CType(Me.nudAi7Hys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAi7Sp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAi4Alarm.SuspendLayout()
        CType(Me.nudAi4ArmTmOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpDi1Alarm.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlDi1SubAlarm.SuspendLayout()
        Me.pnlDi1Hide.SuspendLayout()
        CType(Me.nudDi1ArmTmOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCt1Sp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpDi2Alarm.SuspendLayout()
        Me.pnlDi2Alarm.SuspendLayout()
        Me.pnlDi2SubAlarm.SuspendLayout()
        Me.pnlDi2Hide.SuspendLayout()
        CType(Me.nudDi2ArmTmOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCt2Sp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpUploadCfg.SuspendLayout()
        Me.tbcUpMode.SuspendLayout()
        Me.tbpInv.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.nudUpInv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpSchd.SuspendLayout()
        Me.spcschedule.Panel1.SuspendLayout()
        Me.spcschedule.Panel2.SuspendLayout()
        Me.spcschedule.SuspendLayout()
        Me.pnlList.SuspendLayout()
        Me.tbpSMS.SuspendLayout()
        Me.pnlSMSCmd.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tbpMonitor.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tbpTest.SuspendLayout()
        Me.pnlCreate.SuspendLayout()
        Me.pnlTest.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.picStUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStServ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStGPRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpLogging.SuspendLayout()
        Me.tbpInnerCfg.SuspendLayout()
        Me.pnlInner.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.nudMaxUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.pnlSetSerial.SuspendLayout()
        CType(Me.nudTgNum8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTgNum7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTgNum6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTgNum5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTgNum4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTgNum3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTgNum2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTgNum1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlSetADC.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlSetAiScal.SuspendLayout()
        Me.ToolStripStatusLabel2.SuspendLayout()
        Me.tspTool.SuspendLayout()
        Me.msp1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.tbcMain)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(608, 512)
        Me.pnlBase.TabIndex = 0
        '
        'tbcMain
        '
        Me.tbcMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcMain.Controls.Add(Me.tbpServDevCfg)
        Me.tbcMain.Controls.Add(Me.tbpInputCfg)
        Me.tbcMain.Controls.Add(Me.tbpRecordCfg)
        Me.tbcMain.Controls.Add(Me.tbpAlarm)
        Me.tbcMain.Controls.Add(Me.tbpUploadCfg)
        Me.tbcMain.Controls.Add(Me.tbpSMS)
        Me.tbcMain.Controls.Add(Me.tbpMonitor)
        Me.tbcMain.Controls.Add(Me.tbpTest)
        Me.tbcMain.Controls.Add(Me.tbpLogging)
        Me.tbcMain.Controls.Add(Me.tbpInnerCfg)
        Me.tbcMain.Location = New System.Drawing.Point(3, 52)
        Me.tbcMain.Name = "tbcMain"
        Me.tbcMain.SelectedIndex = 0
        Me.tbcMain.Size = New System.Drawing.Size(605, 435)
        Me.tbcMain.TabIndex = 0
        '
        'tbpServDevCfg
        '
        Me.tbpServDevCfg.BackColor = System.Drawing.Color.LightGray
        Me.tbpServDevCfg.Controls.Add(Me.GroupBox2)
        Me.tbpServDevCfg.Controls.Add(Me.GroupBox1)
        Me.tbpServDevCfg.Location = New System.Drawing.Point(4, 22)
        Me.tbpServDevCfg.Name = "tbpServDevCfg"
        Me.tbpServDevCfg.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpServDevCfg.Size = New System.Drawing.Size(597, 409)
        Me.tbpServDevCfg.TabIndex = 0
        Me.tbpServDevCfg.Text = "Server && Device"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox2.Controls.Add(Me.chkAutoName)
        Me.GroupBox2.Controls.Add(Me.txtTabName)
        Me.GroupBox2.Controls.Add(Me.txtGrpKey)
        Me.GroupBox2.Controls.Add(Me.txtGrpName)
        Me.GroupBox2.Controls.Add(Me.Label60)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtDevName)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(41, 46)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(504, 197)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Device Config"
        '
        'chkAutoName
        '
        Me.chkAutoName.AutoSize = True
        Me.chkAutoName.Location = New System.Drawing.Point(33, 129)
        Me.chkAutoName.Name = "chkAutoName"
        Me.chkAutoName.Size = New System.Drawing.Size(176, 17)
        Me.chkAutoName.TabIndex = 8
        Me.chkAutoName.Text = "Create table name automatically"
        Me.chkAutoName.UseVisualStyleBackColor = True
        '
        'txtTabName
        '
        Me.txtTabName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtTabName.Location = New System.Drawing.Point(112, 156)
        Me.txtTabName.MaxLength = 32
        Me.txtTabName.Name = "txtTabName"
        Me.txtTabName.Size = New System.Drawing.Size(240, 20)
        Me.txtTabName.TabIndex = 7
        '
        'txtGrpKey
        '
        Me.txtGrpKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtGrpKey.Location = New System.Drawing.Point(112, 96)
        Me.txtGrpKey.MaxLength = 32
        Me.txtGrpKey.Name = "txtGrpKey"
        Me.txtGrpKey.Size = New System.Drawing.Size(240, 20)
        Me.txtGrpKey.TabIndex = 6
        '
        'txtGrpName
        '
        Me.txtGrpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtGrpName.Location = New System.Drawing.Point(112, 66)
        Me.txtGrpName.MaxLength = 32
        Me.txtGrpName.Name = "txtGrpName"
        Me.txtGrpName.Size = New System.Drawing.Size(240, 20)
        Me.txtGrpName.TabIndex = 5
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label60.Location = New System.Drawing.Point(33, 159)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(65, 13)
        Me.Label60.TabIndex = 4
        Me.Label60.Text = "Table Name"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label42.Location = New System.Drawing.Point(33, 99)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(57, 13)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "Group Key"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label18.Location = New System.Drawing.Point(33, 69)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Group Name"
        '
        'txtDevName
        '
        Me.txtDevName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDevName.Location = New System.Drawing.Point(112, 36)
        Me.txtDevName.MaxLength = 32
        Me.txtDevName.Name = "txtDevName"
        Me.txtDevName.Size = New System.Drawing.Size(240, 20)
        Me.txtDevName.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(33, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Device Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox1.Controls.Add(Me.nudRemPort)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtPath)
        Me.GroupBox1.Controls.Add(Me.txtHostIP)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(41, 274)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(504, 99)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Server Config"
        '
        'nudRemPort
        '
        Me.nudRemPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.nudRemPort.Location = New System.Drawing.Point(417, 29)
        Me.nudRemPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudRemPort.Name = "nudRemPort"
        Me.nudRemPort.Size = New System.Drawing.Size(63, 20)
        Me.nudRemPort.TabIndex = 7
        Me.nudRemPort.Value = New Decimal(New Integer() {59999, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(33, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "HOST Name"
        '
        'txtPath
        '
        Me.txtPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPath.Location = New System.Drawing.Point(112, 58)
        Me.txtPath.MaxLength = 64
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(240, 20)
        Me.txtPath.TabIndex = 3
        '
        'txtHostIP
        '
        Me.txtHostIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtHostIP.Location = New System.Drawing.Point(112, 28)
        Me.txtHostIP.MaxLength = 32
        Me.txtHostIP.Name = "txtHostIP"
        Me.txtHostIP.Size = New System.Drawing.Size(240, 20)
        Me.txtHostIP.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label9.Location = New System.Drawing.Point(33, 61)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Path"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(371, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Port"
        '
        'tbpInputCfg
        '
        Me.tbpInputCfg.BackColor = System.Drawing.Color.LightGray
        Me.tbpInputCfg.Controls.Add(Me.gpbDi1Input)
        Me.tbpInputCfg.Controls.Add(Me.gpbAi4Input)
        Me.tbpInputCfg.Controls.Add(Me.gpbAi3Input)
        Me.tbpInputCfg.Controls.Add(Me.gpbDi2Input)
        Me.tbpInputCfg.Controls.Add(Me.gpbAi2Input)
        Me.tbpInputCfg.Controls.Add(Me.gpbAi1Input)
        Me.tbpInputCfg.Location = New System.Drawing.Point(4, 22)
        Me.tbpInputCfg.Name = "tbpInputCfg"
        Me.tbpInputCfg.Size = New System.Drawing.Size(597, 409)
        Me.tbpInputCfg.TabIndex = 4
        Me.tbpInputCfg.Text = "Input"
        '
        'gpbDi1Input
        '
        Me.gpbDi1Input.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbDi1Input.Controls.Add(Me.chkDi1Rec)
        Me.gpbDi1Input.Controls.Add(Me.txtTot1Name)
        Me.gpbDi1Input.Controls.Add(Me.lbTot1Name)
        Me.gpbDi1Input.Controls.Add(Me.chkTot1Rec)
        Me.gpbDi1Input.Controls.Add(Me.numDi1Point)
        Me.gpbDi1Input.Controls.Add(Me.txtDi1Multiply)
        Me.gpbDi1Input.Controls.Add(Me.lbDi1Point)
        Me.gpbDi1Input.Controls.Add(Me.lbDi1Multiply)
        Me.gpbDi1Input.Controls.Add(Me.txtDi1Unit)
        Me.gpbDi1Input.Controls.Add(Me.Label140)
        Me.gpbDi1Input.Controls.Add(Me.radDi1Status)
        Me.gpbDi1Input.Controls.Add(Me.radDi1Counter)
        Me.gpbDi1Input.Controls.Add(Me.Label30)
        Me.gpbDi1Input.Controls.Add(Me.Label35)
        Me.gpbDi1Input.Controls.Add(Me.txtDi1Name)
        Me.gpbDi1Input.Location = New System.Drawing.Point(31, 240)
        Me.gpbDi1Input.Name = "gpbDi1Input"
        Me.gpbDi1Input.Size = New System.Drawing.Size(247, 156)
        Me.gpbDi1Input.TabIndex = 9
        Me.gpbDi1Input.TabStop = False
        Me.gpbDi1Input.Text = "CT1"
        '
        'chkDi1Rec
        '
        Me.chkDi1Rec.AutoSize = True
        Me.chkDi1Rec.Location = New System.Drawing.Point(6, 0)
        Me.chkDi1Rec.Name = "chkDi1Rec"
        Me.chkDi1Rec.Size = New System.Drawing.Size(46, 17)
        Me.chkDi1Rec.TabIndex = 257
        Me.chkDi1Rec.Text = "CT1"
        Me.chkDi1Rec.UseVisualStyleBackColor = True
        '
        'txtTot1Name
        '
        Me.txtTot1Name.Enabled = False
        Me.txtTot1Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtTot1Name.Location = New System.Drawing.Point(92, 125)
        Me.txtTot1Name.MaxLength = 32
        Me.txtTot1Name.Name = "txtTot1Name"
        Me.txtTot1Name.Size = New System.Drawing.Size(135, 20)
        Me.txtTot1Name.TabIndex = 256
        '
        'lbTot1Name
        '
        Me.lbTot1Name.AutoSize = True
        Me.lbTot1Name.ForeColor = System.Drawing.Color.Blue
        Me.lbTot1Name.Location = New System.Drawing.Point(30, 128)
        Me.lbTot1Name.Name = "lbTot1Name"
        Me.lbTot1Name.Size = New System.Drawing.Size(35, 13)
        Me.lbTot1Name.TabIndex = 255
        Me.lbTot1Name.Text = "Name"
        '
        'chkTot1Rec
        '
        Me.chkTot1Rec.AutoSize = True
        Me.chkTot1Rec.Enabled = False
        Me.chkTot1Rec.ForeColor = System.Drawing.Color.Blue
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
        Me.InitializeComponentPart8()
    End Sub
End Class
