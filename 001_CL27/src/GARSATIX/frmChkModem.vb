' A modem check window that talks to a GSM modem through frmMain.SendCommand and
' frmMain.ReadCommand, then shows the results in labels, bars or message boxes. Each button
' handler disables pnlBase and shows a wait cursor, then restores both in a Finally block, because
' the serial calls block the UI thread. The signal check turns the +CSQ value into a percentage
' and lights up to five bars through ShowSignalLevel. The USSD handlers must run DisableEcho and
' SetPCchar before sending their query. The public Set* helpers send a single configuration
' command and report success only when the reply ends with OK.
Imports CL27
Namespace Global.GARSATIX
Public Class frmChkModem

    ''' <summary>
    ''' Lights bars from left to right. The Case branches are tested in order, so 1–20 lights one
    ''' bar, 21–40 two, and so on, with anything above 80 lighting all five. For example, 50 falls
    ''' into the &lt;=60 branch and shows three bars. The picSgns array must already be built, which
    ''' is why the constructor fills it before its first call.
    ''' </summary>
    Public Sub ShowSignalLevel(ByVal level As Integer)
        'reset
        Dim sgn As PictureBox
        ' Hides every bar first, so zero or a negative level leaves them all hidden.
        For Each sgn In picSgns
            sgn.Visible = False
        Next
        Select Case level
            Case Is <= 0
            Case Is <= 20
                picSgns(0).Visible = True
            Case Is <= 40
                picSgns(0).Visible = True
                picSgns(1).Visible = True
            Case Is <= 60
                picSgns(0).Visible = True
                picSgns(1).Visible = True
                picSgns(2).Visible = True
            Case Is <= 80
                picSgns(0).Visible = True
                picSgns(1).Visible = True
                picSgns(2).Visible = True
                picSgns(3).Visible = True
            Case Else
                picSgns(0).Visible = True
                picSgns(1).Visible = True
                picSgns(2).Visible = True
                picSgns(3).Visible = True
                picSgns(4).Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Holds the five bar images in display order. ShowSignalLevel uses index 0 for the leftmost
    ''' bar.
    ''' </summary>
    Private picSgns() As PictureBox
    Public Sub New()
        InitializeComponent()
        Me.Text = "Check Signal - " & frmMain.ProgramName
        ' Built after InitializeComponent, because the picSgn controls exist only once the
        ' designer code has run.
        picSgns = New PictureBox() {picSgn1, picSgn2, picSgn3, picSgn4, picSgn5}
        ShowSignalLevel(0)
    End Sub
    Private Sub btnSignal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSignal.Click
        pnlBase.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim s As String, sig As Integer, prec As Double
            Try
                ' Clears the bars before the query, so a failed or undetectable reading never
                ' leaves an old level on screen.
                ShowSignalLevel(0)
                s = frmMain.SendCommand("at+csq", 1000)
                ' Parses only when the reply ends with the final OK line, so an empty reply or an
                ' error reply shows the fallback text instead.
                If s.Length > 0 AndAlso s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
                    ' Takes the text after "CSQ: ", such as "15,0" plus trailing lines, then keeps
                    ' the part before the comma. A reply without "CSQ: " throws on index 1 and
                    ' lands in the inner Catch.
                    s = Split(s, "CSQ: ")(1)
                    sig = Int32.Parse(s.Split(","c)(0))
                    Select Case sig
                        ' 99 is the standard "not known or not detectable" value for +CSQ, so no
                        ' bars are shown.
                        Case 99
                            lblSgn.Text = "Not Detectable"
                        ' Values 0 and 1 show 0.0 % and leave the bars cleared from the reset
                        ' above.
                        Case Is < 2
                            lblSgn.Text = "0.0 % "
                        Case Is > 30
                            ShowSignalLevel(100)
                            lblSgn.Text = "100.0 % "
                        Case Else
                            ' The raw value is scaled against 30. For example, 15 gives 0.5, which
                            ' the "%" format multiplies to "50.0 %", and CInt(50) lights three
                            ' bars. A value of 2 gives "6.7 %" and CInt(6.67) = 7, which lights
                            ' one bar.
                            prec = sig / 30
                            lblSgn.Text = Format(prec, "0.0 %")
                            ShowSignalLevel(CInt(prec * 100))
                    End Select
                Else
                    lblSgn.Text = "Can't check signal."
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error! Sub btnSignal_Click() - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Finally
            pnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnSimChk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSimChk.Click
        Me.Cursor = Cursors.WaitCursor
        pnlBase.Enabled = False
        Dim s As String
        Try
            ' A plain "at" probe is sent first. If the reply does not end with OK, no branch runs
            ' and lblSim keeps its previous text.
            s = frmMain.SendCommand("at", 1000)
            If s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
                s = frmMain.SendCommand("AT+CPIN?", 1000)
                ' A +CME ERROR reply is checked before the empty-reply case. It triggers AT+CFUN=1
                ' (full functionality) and a 2-second delay, then asks the user to retry instead
                ' of reading the PIN state again.
                If s.Contains("+CME ERROR:") Then
                    frmMain.SendCommand("AT+CFUN=1", -1)
                    frmMain.Delay(2000, True)
                    lblSim.Text = "Please Retry again."
                ElseIf s.Length = 0 Then
                    lblSim.Text = "Can't check SIM."
                ElseIf Not s.Contains("READY") Then
                    lblSim.Text = "SIM isn't Ready."
                Else
                    lblSim.Text = "SIM OK."
                End If
            End If
        Catch ex As Exception
            lblSim.Text = "Error! Can't check SIM. "
            lblSim.ForeColor = Color.Black
        Finally
            pnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' ATE0 turns off command echo, so replies hold only the modem's answer. The USSD handlers rely
    ''' on this before parsing.
    ''' </summary>
    Public Function DisableEcho() As Boolean
        Dim s As String
        s = frmMain.SendCommand("ATE0", 1000)
        If Not s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
            MessageBox.Show("Can not set Disable Echo Mode.", "Information - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    Public Function SetPCchar() As Boolean
        Dim s As String
        ' AT+CSCS selects the character set the modem uses for text in its replies. Here it is set
        ' to PCCP437 before any USSD text is read.
        s = frmMain.SendCommand("AT+CSCS=""PCCP437""", 1000)
        If Not s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
            MessageBox.Show("Can not set PC Char.", "Information - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    Private Sub btnMoneyAIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoneyAIS.Click
        pnlBase.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A Return here still passes through the outer Finally, so the panel and cursor are
            ' restored. The helper has already shown its own error box.
            If Not DisableEcho() Then Return
            If Not SetPCchar() Then Return

            Dim s As String, cmd As String
            Try
                cmd = "at+cusd=1,""*121#"""
                ' The immediate reply only acknowledges the request with OK. The USSD answer
                ' arrives later as an unsolicited +CUSD line.
                s = frmMain.SendCommand(cmd, 3000)
                If Not s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
                    MessageBox.Show("Can't check Money.", "Check Money", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                ' Waits up to 10 seconds for that +CUSD line. The closing quote-comma sequence is
                ' passed because it follows the quoted message text in a +CUSD result.
                s = frmMain.ReadCommand(10000, """,")
                If s.Contains("+CUSD:") Then
                    ' Splitting on double quotes and taking index 1 yields the quoted text. For
                    ' example, +CUSD: 0,"ABC",15 gives ABC. This handler shows that text as it is,
                    ' without DecodeUnicode.
                    MessageBox.Show(s.Split(""""c)(1), "Check Money", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Can't check Money.", "Check Money", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error! Can't check Money.", "Check Money", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error! Sub btnMoneyAIS_Click() - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            pnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnTelNumAIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTelNumAIS.Click
        pnlBase.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not DisableEcho() Then Return
            If Not SetPCchar() Then Return

            Dim s As String, cmd As String
            Try
                ' Same flow as the previous handler with a different USSD code, but the quoted
                ' text goes through DecodeUnicode before display.
                cmd = "at+cusd=1,""*545#"""
                s = frmMain.SendCommand(cmd, 3000)
                If Not s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
                    MessageBox.Show("Can't check Telphone Number.", "Check Telphone Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                s = frmMain.ReadCommand(10000, """,")
                If s.Contains("+CUSD:") Then
                    MessageBox.Show(DecodeUnicode(s.Split(""""c)(1)), "Check Telphone Number", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Can't check Telphone Number.", "Check Telphone Number", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error! Can't check Telphone Number.", "Check Telphone Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error! Sub btnAns_Click() - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            pnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnMoneyDtac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoneyDtac.Click
        pnlBase.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not DisableEcho() Then Return
            If Not SetPCchar() Then Return

            Dim s As String, cmd As String
            Try
                ' Same USSD sequence with its own code. The reply text is decoded with
                ' DecodeUnicode, as in the other two handlers.
                cmd = "at+cusd=1,""*101#"""
                s = frmMain.SendCommand(cmd, 3000)
                If Not s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
                    MessageBox.Show("Can't check Money.", "Check Money", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                s = frmMain.ReadCommand(10000, """,")
                If s.Contains("+CUSD:") Then
                    MessageBox.Show(DecodeUnicode(s.Split(""""c)(1)), "Check Money", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Can't check Money.", "Check Money", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error! Can't check Money.", "Check Money", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error! Sub btnMoneyDtac_Click() - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            pnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnTelNumDtac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTelNumDtac.Click
        pnlBase.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not DisableEcho() Then Return
            If Not SetPCchar() Then Return

            Dim s As String, cmd As String
            Try
                ' Same USSD sequence again. Only the code and the message titles differ.
                cmd = "at+cusd=1,""*102#"""
                s = frmMain.SendCommand(cmd, 3000)
                If Not s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
                    MessageBox.Show("Can't check Telphone Number.", "Check Telphone Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                s = frmMain.ReadCommand(10000, """,")
                If s.Contains("+CUSD:") Then
                    MessageBox.Show(DecodeUnicode(s.Split(""""c)(1)), "Check Telphone Number", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Can't check Telphone Number.", "Check Telphone Number", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error! Can't check Telphone Number.", "Check Telphone Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error! Sub btnAns_Click() - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            pnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Function SetCNMI() As Boolean
        Dim s As String
        ' AT+CNMI sets how new-message indications are passed to the computer. With mt=2, incoming
        ' messages are sent directly as +CMT results.
        s = frmMain.SendCommand("at+cnmi=2,2,0,0,0", 1000)
        If Not s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
            MessageBox.Show("Can not set CNMI.", "Information - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Accepts only the exact strings "Text" (AT+CMGF=1) and "PDU" (AT+CMGF=0). Any other value
    ''' sends nothing and falls out of the function, returning the Boolean default of False.
    ''' </summary>
    Public Function SetCMGF(ByVal Mode As String) As Boolean
        Dim s As String
        If Mode = "Text" Then
            s = frmMain.SendCommand("at+cmgf=1", 1000)
            If Not s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
                MessageBox.Show("Can not set CMGF=1.", "Information - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Return True
        ElseIf Mode = "PDU" Then
            s = frmMain.SendCommand("at+cmgf=0", 1000)
            If Not s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
                MessageBox.Show("Can not set CMGF=0.", "Information - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Sends at+wind=16384 to turn the event on and at+wind=0 to turn it off. Either way, it
    ''' returns True only when the reply ends with OK.
    ''' </summary>
    Public Function SetEventSMS(ByVal IsON As Boolean) As Boolean
        Dim s As String
        If IsON Then
            s = frmMain.SendCommand("at+wind=16384", 1000)
            If Not s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
                MessageBox.Show("Can not set Event SMS.", "Information - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Return True
        Else
            s = frmMain.SendCommand("at+wind=0", 1000)
            If Not s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
                MessageBox.Show("Can not set Event SMS.", "Information - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Return True
        End If
    End Function

    Public Function SetEnableServiceSMS() As Boolean
        Dim s As String
        ' AT+CSMS=0 selects message service 0. Like the other helpers, it shows an error box and
        ' returns False when OK is missing.
        s = frmMain.SendCommand("at+csms=0", 1000)
        If Not s.EndsWith(vbCrLf & "OK" & vbCrLf) Then
            MessageBox.Show("Can not Enable Service SMS.", "Information - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    Private Sub btnMoneyTrue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoneyTrue.Click

    End Sub
End Class
End Namespace
