' Builds the main form and keeps the schedule editor's controls, tree view and in-memory
' configuration in step. The constructor first looks for a "/u=" command-line argument, and if it
' finds one it starts an uninstall and ends the process before any UI exists. Otherwise it creates
' the configuration object, groups the designer controls into indexed arrays and wires
' analog-input range events. The change handlers then use each control's position in those arrays
' to find the matching time list in DayCurrent. They write the new value there and refresh the
' tree node keyed by the day and time-list base names.
Imports System.Xml
Imports CL27_Utility.clsCmnCl27.ucClass
Imports System.ComponentModel
Imports System.Reflection

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private msgTest1 As New clsMsgTest(Me)
    Private InitialFileHelp As String = "CL27 Utility.pdf"
    Private InitialFileName As String = "Initial.xml"
    Private intTmrDispDelayNow As Integer = -1

    Private frmAbout1 As New frmAbout
    Private PathInitialFile As String = ""
    Private StationNo As Integer = 1
#Region "Constants"
    Private ReadOnly SizeBlock_V3_1 As Byte() = New Byte() {&H0, &H30, &H2C, &H41, &H41, &H41, &H41, &H41, &H41, &H41, &H26, _
                                &H4, &H7, &H40, &H1, &H1, &H14, &H14, &H14, &H14, &H9, _
                                &H9, &H9, &H9, &H9, &H9, &H9, &H5, &HB, &H10, &H58, _
                                &H3C, &H3C, &H3C, &H3C, &H0, &H0, &H1E, &H1E, &H1E, &H1E, _
                                &H22, &H22, &H28, &H8, &H30, &H30, &H7, &H20, &H40, &H40, _
                                &H40, &H40, &H40, &H40, &H40, &H40, &H40, &H40, &H40, &H40, _
                                 &H40, &H40, &H40, &H40, &H40, &H40, &H40, &H40, &H8, &H30, _
                                &H21, &H40, &HE, &H30, &H24}
    Private ReadOnly SizeBlock_V3_2 As Byte() = New Byte() {&H0, &H30, &H2C, &H41, &H41, &H41, &H41, &H41, &H41, &H41, &H29, _
                        &H4, &H7, &H40, &H1, &H1, &H14, &H14, &H14, &H14, &H9, _
                        &H9, &H9, &H9, &H9, &H9, &H9, &H5, &HB, &H10, &H58, _
                        &H3C, &H3C, &H3C, &H3C, &H0, &H0, &H1E, &H1E, &H1E, &H1E, _
                        &H22, &H22, &H28, &H8, &H30, &H30, &H7, &H20, &H40, &H40, _
                        &H40, &H40, &H40, &H40, &H40, &H40, &H40, &H40, &H40, &H40, _
                         &H40, &H40, &H40, &H40, &H40, &H40, &H40, &H40, &H8, &H30, _
                        &H21, &H40, &HE, &H30, &H24}

#End Region

#Region "Declarations"

    Private mClientCnt As Integer = 0

#End Region

    ''' <summary>
    ''' Any argument whose text before "=" is "/u" (case-insensitive) runs msiexec with "/x" and the
    ''' text after that "=". End then stops the process, so InitializeComponent is never reached in
    ''' that case.
    ''' </summary>
    Sub New()
        Dim getCmdArgs As String() = Environment.GetCommandLineArgs()
        For Each item1 In getCmdArgs
            Dim parts As String() = item1.Split(New Char() {"="c})
            If parts(0).ToLower = "/u" Then
                Dim ar1 As String = item1.Split(New Char() {"="c})(1)
                Dim SysFolder As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)

                Dim si As New ProcessStartInfo(SysFolder & "\msiexec.exe", "/x " & ar1)

                Diagnostics.Process.Start(si)
                Me.Close()
                Windows.Forms.Application.Exit()
                End
            End If
        Next

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The control arrays and DayCurrent below all refer to this configuration object, so it
        ' has to be created first; editing starts on the first day list.
        Me.dataCfg = New clsDataCfgV2_0_0
        ' Position i in this array matches dtpTm(i) and DayCurrent.TimeLists(i + 1). The handlers
        ' below depend on that order, so do not change it.
        Me.chkEnb = New CheckBox() {Me.chkEnb1, Me.chkEnb2, Me.chkEnb3, Me.chkEnb4, _
                          Me.chkEnb5, Me.chkEnb6, Me.chkEnb7, Me.chkEnb8, _
                          Me.chkEnb9, Me.chkEnb10, Me.chkEnb11, Me.chkEnb12, _
                          Me.chkEnb13, Me.chkEnb14, Me.chkEnb15, Me.chkEnb16}

        Me.dtpTm = New DateTimePicker() {Me.dtpTm1, Me.dtpTm2, Me.dtpTm3, Me.dtpTm4, _
                                         Me.dtpTm5, Me.dtpTm6, Me.dtpTm7, Me.dtpTm8, _
                                         Me.dtpTm9, Me.dtpTm10, Me.dtpTm11, Me.dtpTm12, _
                                         Me.dtpTm13, Me.dtpTm14, Me.dtpTm15, Me.dtpTm16}
        DayCurrent = Me.dataCfg.DayLists(1)
        ' The seven recording arrays are indexed by channel, CH1 to CH7 in order, so one index
        ' picks a channel's checkbox, start and stop pickers, combo box and panel together.
        Me.chkEnaRec = New CheckBox() {Me.chkRecCH1, Me.chkRecCH2, Me.chkRecCH3, Me.chkRecCH4, Me.chkRecCH5, Me.chkRecCH6, Me.chkRecCH7}
        Me.dtpSrRec = New DateTimePicker() {Me.dtpSrCH1, Me.dtpSrCH2, Me.dtpSrCH3, Me.dtpSrCH4, Me.dtpSrCH5, Me.dtpSrCH6, Me.dtpSrCH7}
        Me.dtpSpRec = New DateTimePicker() {Me.dtpSpCH1, Me.dtpSpCH2, Me.dtpSpCH3, Me.dtpSpCH4, Me.dtpSpCH5, Me.dtpSpCH6, Me.dtpSpCH7}
        Me.cmbSpCH = New ComboBox() {Me.cmbSpCH1, Me.cmbSpCH2, Me.cmbSpCH3, Me.cmbSpCH4, Me.cmbSpCH5, Me.cmbSpCH6, Me.cmbSpCH7}
        ' Calibration boxes alternate span then zero for analog inputs 1 to 4, so input n uses
        ' positions 2(n-1) and 2(n-1)+1.
        Me.txtAiCals = New TextBox() {Me.txtAi1Span, Me.txtAi1Zero, Me.txtAi2Span, Me.txtAi2Zero, Me.txtAi3Span, Me.txtAi3Zero, Me.txtAi4Span, Me.txtAi4Zero}
        Me.pnlRecCH = New Panel() {Me.pnlRecCH1, Me.pnlRecCH2, Me.pnlRecCH3, Me.pnlRecCH4, Me.pnlRecCH5, Me.pnlRecCH6, Me.pnlRecCH7}
        regRead = New clsReg
        ' Weekday checkboxes run from Sunday to Saturday.
        Me.chkRecApp = New CheckBox() {chkRecAppSu, chkRecAppMo, chkRecAppTu, chkRecAppWe, chkRecAppTh, chkRecAppFr, chkRecAppSa}
        ' Adding rows is turned off before RowCount is set, so the grid has exactly 16 rows with
        ' no blank new-row line, labelled "Telephone 1" to "Telephone 16".
        Me.dgvRecps.AllowUserToAddRows = False
        Me.dgvRecps.RowCount = 16
        For Each rwT As DataGridViewRow In Me.dgvRecps.Rows
            rwT.HeaderCell.Value = "Telephone " & (rwT.Index + 1).ToString
            rwT.Cells(0).Value = ""
        Next

        ' The analog-input collection is 1-based, and each input's set-point and hysteresis range
        ' events go to a handler of its own.
        AddHandler dataCfg.Ais(1).Ev_RangeSetPoint, AddressOf UpdateNudAi1Spt
        AddHandler dataCfg.Ais(2).Ev_RangeSetPoint, AddressOf UpdateNudAi2Spt
        AddHandler dataCfg.Ais(3).Ev_RangeSetPoint, AddressOf UpdateNudAi3Spt
        AddHandler dataCfg.Ais(4).Ev_RangeSetPoint, AddressOf UpdateNudAi4Spt

        AddHandler dataCfg.Ais(1).Ev_RangeHyster, AddressOf UpdateNudAi1Hys
        AddHandler dataCfg.Ais(2).Ev_RangeHyster, AddressOf UpdateNudAi2Hys
        AddHandler dataCfg.Ais(3).Ev_RangeHyster, AddressOf UpdateNudAi3Hys
        AddHandler dataCfg.Ais(4).Ev_RangeHyster, AddressOf UpdateNudAi4Hys
    End Sub

#Region "GUI Events"
    Private Sub chkEnbDay_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkEnbDay.CheckedChanged
        ' The time-list panel can only be edited while the day is enabled.
        If chkEnbDay.Checked Then
            pnlList.Enabled = True
        Else
            pnlList.Enabled = False
        End If
        ' When the checkbox Tag is "Edit", only the panel state changes and the day's data and
        ' tree icon are left alone.
        If chkEnbDay.Tag = "Edit" Then Return
        DayCurrent.Enable = chkEnbDay.Checked
        Cursor.Current = Cursors.WaitCursor
        trvScd.BeginUpdate()
        Dim indImage As Integer

        ' Image index 1 marks an enabled item and 2 a disabled one; the time-list handlers below
        ' use the same pair.
        If DayCurrent.Enable Then
            indImage = 1
        Else
            indImage = 2
        End If
        ' The day's tree node is looked up by the day's BaseName as its key.
        With trvScd.Nodes(DayCurrent.BaseName)
            .ImageIndex = indImage
            .SelectedImageIndex = indImage
        End With
        Cursor.Current = Cursors.Default
        trvScd.EndUpdate()

    End Sub

    Private Sub chkEnb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        chkEnb1.CheckedChanged, chkEnb2.CheckedChanged, chkEnb3.CheckedChanged, chkEnb4.CheckedChanged, _
        chkEnb5.CheckedChanged, chkEnb6.CheckedChanged, chkEnb7.CheckedChanged, chkEnb8.CheckedChanged, _
        chkEnb9.CheckedChanged, chkEnb10.CheckedChanged, chkEnb11.CheckedChanged, chkEnb12.CheckedChanged, _
        chkEnb13.CheckedChanged, chkEnb14.CheckedChanged, chkEnb15.CheckedChanged, chkEnb16.CheckedChanged

        Dim c As CheckBox = CType(sender, CheckBox)
        ' A Tag of "Edit" makes the handler return before the picker, data or tree are touched.
        If c.Tag = "Edit" Then Return
        ' The sender's position in chkEnb gives both the picker to enable and the time list to
        ' update.
        Dim indChk As Integer = Array.IndexOf(chkEnb, c)
        If c.Checked Then
            dtpTm(indChk).Enabled = True
        Else
            dtpTm(indChk).Enabled = False
        End If

        Dim tlT As clsTimeList = DayCurrent.TimeLists(indChk + 1)
        tlT.Enable = c.Checked

        Cursor.Current = Cursors.WaitCursor
        trvScd.BeginUpdate()
        Dim indImage As Integer
        If tlT.Enable Then
            indImage = 1
        Else
            indImage = 2
        End If
        ' Time-list nodes are children of the day node, keyed by the day BaseName followed
        ' directly by the time-list BaseName.
        With trvScd.Nodes(DayCurrent.BaseName).Nodes(DayCurrent.BaseName & tlT.BaseName)
            .ImageIndex = indImage
            .SelectedImageIndex = indImage
        End With

        Cursor.Current = Cursors.Default
        trvScd.EndUpdate()

    End Sub

    Private Sub chkShowAll_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkShowAll.CheckedChanged
        If chkShowAll.Checked Then
            trvScd.ExpandAll()
        Else
            trvScd.CollapseAll()
        End If
    End Sub

    Private Sub tsbRead_Click(sender As Object, e As EventArgs) Handles tsbRead.Click
        ' Answering No leaves the form and configuration unchanged.
        If MsgBox("Do you want to read config?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return
        Cursor = Cursors.WaitCursor
        ' The form is disabled while the module is read, and the Finally block turns it back on
        ' and restores the cursor even if the read throws.
        EnableFrm(False)
        Try
            If ReadModuleConfig() Then
                ShowTssl("Successfully. Load Config Module.")
                ' Controls are refreshed only after a successful read; a failed read shows a
                ' message box and an exception goes only to the status strip.
                RefreshControl()
            Else
                MessageBox.Show("Not Successfully. Load Config Module", "Load Config Module - " & ProgramName, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ShowTssl("Error! Sub tsmiRead_Click : " & ex.Message)
        Finally
            EnableFrm(True)
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub dtpTm_ValueChanged(sender As Object, e As EventArgs) Handles _
        dtpTm1.ValueChanged, dtpTm2.ValueChanged, dtpTm3.ValueChanged, dtpTm4.ValueChanged, _
        dtpTm5.ValueChanged, dtpTm6.ValueChanged, dtpTm7.ValueChanged, dtpTm8.ValueChanged, _
        dtpTm9.ValueChanged, dtpTm10.ValueChanged, dtpTm11.ValueChanged, dtpTm12.ValueChanged, _
        dtpTm13.ValueChanged, dtpTm14.ValueChanged, dtpTm15.ValueChanged, dtpTm16.ValueChanged
        Dim dtpt As DateTimePicker = CType(sender, DateTimePicker)
        ' The value is written only while the picker's Tag is "EndEdit", so changes made with any
        ' other Tag do not reach the data or the tree.
        If dtpt.Tag <> "EndEdit" Then Return
        Dim indDtp As Integer = Array.IndexOf(dtpTm, dtpt)
        Dim tlT As clsTimeList = DayCurrent.TimeLists(indDtp + 1)
        ' Only the node text changes here; with a time of 07:30 and a base name of "T1", the node
        ' reads "T1 : 07:30:00".
        tlT.Time = dtpt.Value
        Cursor.Current = Cursors.WaitCursor
        trvScd.BeginUpdate()
        Dim indImage As Integer
        If tlT.Enable Then
            indImage = 1
        Else
            indImage = 2
        End If
        With trvScd.Nodes(DayCurrent.BaseName).Nodes(DayCurrent.BaseName & tlT.BaseName)
            .Text = tlT.BaseName & " : " & tlT.Time.TimeOfDay.ToString
        End With

        Cursor.Current = Cursors.Default
        trvScd.EndUpdate()
    End Sub

#End Region
End Class

#Region "Class Reg"
#End Region
