' Declares the fields of the main window's partial class: controls held in WithEvents fields, plus
' form-level state shared across the class, such as timeout flags, a configuration object, control
' arrays and delegate fields. The DesignerGenerated attribute ties the class to the Windows Forms
' designer, and the fields themselves only hold references. The arrays, dataCfg, regRead and the
' delegates start as Nothing, so they must be assigned before any method reads them.
#Region "Imports directives"
Imports System.IO
Imports System.Threading
Imports CL27.CL27_Utility.clsDevice
Imports System.ComponentModel
Imports System.IO.Ports

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for non-control components in the designer pattern; it is declared without New, so
    ''' it stays Nothing until assigned, and any disposal that walks it has to allow for Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ' Declare serial port
    'Component Status strip construct
    'Label Status strip
    'Progress Status strip
    'Declare Toolstrip
    ' Declare Button in tool strip
    'Declare Menustrip
    ' ToolStrip Menu Item File
    ' ToolStrip Menu Item Module
    ' Toolstrip Menu Item Help
    ' Declare Timer
    ' Define SplitContainer
    Friend WithEvents nudTgNum6 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' WithEvents lets methods attach to these controls with Handles clauses; assigning a new
    ''' control to such a field detaches handlers from the old instance and attaches them to the new
    ''' one, so a control replaced at run time keeps its handlers.
    ''' </summary>
    Friend WithEvents nudTgNum5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTgNum4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTgNum2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnRecInx As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtFRecInx As System.Windows.Forms.TextBox
    Friend WithEvents txtRRecInx As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each dialog instance keeps its own FileName and InitialDirectory between ShowDialog calls,
    ''' so separate dialogs keep the last-used paths of different file kinds apart.
    ''' </summary>
    Friend WithEvents sfdl1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ofdl1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tsmiLdData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents nudMaxUpload As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents sfdCfg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnAi4Cal As System.Windows.Forms.Button
    Friend WithEvents btnAi2Cal As System.Windows.Forms.Button
    Friend WithEvents tbcRecMode As System.Windows.Forms.TabControl
    Friend WithEvents tbpRecCon As System.Windows.Forms.TabPage
    Friend WithEvents tbpRecScd As System.Windows.Forms.TabPage
    Friend WithEvents tbpRecApo As System.Windows.Forms.TabPage
    Friend WithEvents chkRecAppSa As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecAppFr As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecAppTh As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecAppWe As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecAppTu As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecAppMo As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecAppSu As System.Windows.Forms.CheckBox
    Friend WithEvents clbRecApp As System.Windows.Forms.CheckedListBox
    ''' <summary>
    ''' SelectedIndex of a ComboBox is -1 while nothing is selected, so any code that indexes by it
    ''' must handle -1.
    ''' </summary>
    Friend WithEvents cmbRecMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dtpSrLf As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbInvRec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAvrgMeasure As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlRecMode As System.Windows.Forms.Panel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update controls
    ''' directly, but a slow handler freezes the window and delays the next Tick.
    ''' </summary>
    Friend WithEvents tmrFnhTest As System.Windows.Forms.Timer
    Friend WithEvents sfdTest As System.Windows.Forms.SaveFileDialog
    Friend WithEvents imlStTest As System.Windows.Forms.ImageList
    Friend WithEvents tbpTest As System.Windows.Forms.TabPage
    Friend WithEvents txtSTest As System.Windows.Forms.TextBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents picStUp As System.Windows.Forms.PictureBox
    Friend WithEvents picStServ As System.Windows.Forms.PictureBox
    Friend WithEvents picStGPRS As System.Windows.Forms.PictureBox
    Friend WithEvents lblStUp As System.Windows.Forms.Label
    Friend WithEvents lblStServ As System.Windows.Forms.Label
    Friend WithEvents lblStGPRS As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' These scaling bounds are kept as text, so arithmetic on them needs a parse; empty or
    ''' non-numeric input makes Double.Parse throw, whereas Double.TryParse returns False.
    ''' </summary>
    Friend WithEvents txtAi1MinScal As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtAi1MaxScal As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents txtAi4MinScal As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents txtAi4MaxScal As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents txtAi3MinScal As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents txtAi3MaxScal As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtAi2MinScal As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents txtAi2MaxScal As System.Windows.Forms.TextBox
    Friend WithEvents tbpMonitor As System.Windows.Forms.TabPage
    Friend WithEvents pnlTest As System.Windows.Forms.Panel
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents btnPreTot As System.Windows.Forms.Button
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label168 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between Minimum and Maximum; assigning a value outside
    ''' that range in code throws ArgumentOutOfRangeException instead of clamping.
    ''' </summary>
    Friend WithEvents nudTgNum8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTgNum7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents tsmiUpgradeFirmware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents btnHwWrite As System.Windows.Forms.Button
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents txtHwVer As System.Windows.Forms.TextBox

#Region "Declare Send Message Control"

    '3. Khai bao handle de xu ly doc ghi file help

    '4. Flag checks timeout when listening message
    Public timeOutFlag As Boolean
    ''' <summary>
    ''' Both flags start as False and, being Public, can be set or cleared by any code that holds a
    ''' reference to the form.
    ''' </summary>
    Public tmoUploadFlag As Boolean
    ' Time delay change to other tab with waiting write data
    ''' <summary>
    ''' This field is Public and is Nothing until assigned. Any read of dataCfg before a
    ''' configuration has been created or loaded throws a NullReferenceException.
    ''' </summary>
    Public dataCfg As clsDataCfgV2_0_0
    ''' <summary>
    ''' A class-level Dim is Private, and this field is Nothing until a clsDayList is assigned.
    ''' </summary>
    Dim DayCurrent As clsDayList
    ''' <summary>
    ''' These arrays are declared without bounds, so each one is Nothing until an array is created;
    ''' indexing one before that throws NullReferenceException, and index 0 is the first element.
    ''' </summary>
    Dim chkEnb() As CheckBox
    Dim chkEnaRec() As CheckBox
    Dim dtpTm() As DateTimePicker
#End Region
    Dim dtpSrRec() As DateTimePicker
    Dim dtpSpRec() As DateTimePicker
    Dim cmbSpCH() As ComboBox
    Dim txtAiCals() As TextBox
    Dim pnlRecCH() As Panel
    Dim regRead As clsReg
    ''' <summary>
    ''' Declared Private explicitly, which gives the same access as the Dim fields around it.
    ''' </summary>
    Private chkRecApp() As CheckBox
    Dim Inner As Boolean
    ''' <summary>
    ''' A delegate field is Nothing until assigned; calling it directly or passing it to
    ''' Control.Invoke while it is Nothing throws, so it must be set before first use.
    ''' </summary>
    Dim threadSafeDelegate As ShowMessageDelegate
    ''' <summary>
    ''' Unlike threadSafeDelegate, this field is Public, so code outside the form can read or
    ''' replace it, and replacing it changes which method later calls reach.
    ''' </summary>
    Public threadRfhStepTest As RfhStepTestDelegate
End Class
