' Shows a module's real-time clock beside the PC clock, and writes either a typed time or the PC's
' current time to the module. A one-second timer reads the module clock into frmMain.dataCfg.RTC
' and copies it to dtpModule. It skips the read while dtpModule has focus. Writes stop that timer,
' send the date through saveFrmControl, then restart it. ShowTssl posts status text that tmrClr
' later clears.
Imports System.Windows.Forms

Public Class frmRTC

    ''' <summary>
    ''' On success the decoded date is left in frmMain.dataCfg.RTC. Every failure, whether a thrown
    ''' error or a Nothing reply, comes back as False.
    ''' </summary>
    Public Shared Function ReadRTC() As Boolean

        Dim data() As Byte
        Try
            data = frmMain.SendCommandBase(frmMain.enmPID.Read, 12, Nothing, 10000)
            If data Is Nothing Then
                Return False
            End If

            With frmMain.dataCfg
                .RTC = ToDate(data, 0)
            End With
            Return True

        Catch When Err.Number = 57

            Return False
        Catch ex As Exception

            Return False
        End Try

    End Function
    Private Sub tmrOneSec_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOneSec.Tick
        dtpPC.Value = Now
        ' Tag marks a read in progress, so a tick that arrives during one returns at once. The
        ' Finally clears Tag, including on the focused-picker exit below.
        If tmrOneSec.Tag = "Reading" Then Exit Sub
        Try
            tmrOneSec.Tag = "Reading"
            ' The read is skipped while the user edits dtpModule, so the typed value is not
            ' replaced.
            If dtpModule.Focused = True Then Exit Sub

            If Not ReadRTC() Then
                tsslRTC.Text = "Cann't read Real Time Clock"
                Exit Sub
            End If

            ' DateTimeOutOfRange returns True when the year is within range. Otherwise focus moves
            ' to dtpModule, so later ticks skip reading until the user leaves it.
            If DateTimeOutOfRange() Then
                dtpModule.Value = frmMain.dataCfg.RTC
            Else
                dtpModule.Focus()
            End If
        Catch ex As Exception
            tsslRTC.Text = "Cann't read Real Time Clock"
        Finally
            tmrOneSec.Tag = ""
        End Try
    End Sub

    Private Sub frmRealTimeClock_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' The timer is flipped rather than set from Visible, so it runs while shown only if it was
        ' off before the first show.
        If tmrOneSec.Enabled = True Then
            tmrOneSec.Enabled = False
        Else
            tmrOneSec.Enabled = True
        End If
    End Sub


    Private Sub dtpPC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpPC.KeyDown
        Select Case e.KeyCode
            ' dtpPC only displays the PC time and is refreshed every tick, so these keys are
            ' swallowed here and KeyPress drops all typed characters.
            Case Keys.Up, Keys.Down, Keys.Home, Keys.End
                e.Handled = True
        End Select
    End Sub
    Private Sub dtpPC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpPC.KeyPress
        e.Handled = True
    End Sub

    Private Delegate Sub Event1(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Event2 As Event1
    Private Function saveFrmControl(ByVal dtpSetup As Date) As Boolean

        Dim data() As Byte
        Try
            data = frmMain.SendCommand(frmMain.enmPID.SetRealTimeclock, 12, GetBytes(dtpSetup), 10000, 1, "")
            If data Is Nothing Then
                Return False 'TimeOut
            End If
            ' If the first byte is neither the ack nor the nak code, control falls to the end and
            ' the function returns False. Callers then overwrite the nak message with their own.
            If data(0) = frmMain.enmPID.AckAdjust Then
                Return True 'Ack
            ElseIf data(0) = frmMain.enmPID.NakAdjust Then
                ShowTssl("Module isn't Ack.")
                Return False ' Nak
            End If

        Catch ex As Exception

            Return False   ' Not completed Download
        End Try

    End Function
    ''' <summary>
    ''' Passes years 2009 to 2073 inclusive. A non-Christian PC calendar is shown the same limits
    ''' plus 543. For example, a year of 2008 sets the "less than 2009" (or 2552) text and returns
    ''' False.
    ''' </summary>
    Private Function DateTimeOutOfRange() As Boolean
        Dim bolPass As Boolean = True
        If frmMain.dataCfg.RTC.Year < 2009 Then
            tsslRTC.Text = "Program can't Support " & _
                            " Year Less than " & IIf(Func.CalendaPC = enmCalenda.Christian, "2009", "2552") & _
                            ". Please Set Date & Time Again."
            bolPass = False
        ElseIf frmMain.dataCfg.RTC.Year > 2073 Then
            tsslRTC.Text = "Program can't Support " & _
                           " Year More than " & IIf(Func.CalendaPC = enmCalenda.Christian, "2073", "2616") & _
                           ". Please Set Date & Time Again."
            bolPass = False
        End If
        Return bolPass
    End Function
    Private Sub RefreshControl()
        If Not DateTimeOutOfRange() Then Exit Sub

        dtpModule.Value = frmMain.dataCfg.RTC

    End Sub
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Paused so no tick reads the clock during the write. It is re-enabled after the Try
            ' even on failure, because exceptions are caught.
            tmrOneSec.Enabled = False
            Dim tmpDate As Date = dtpModule.Value
            If saveFrmControl(tmpDate) Then
                ShowTssl("Successful. Save Time & Date.")

            Else
                ShowTssl("Not Successful. Save Time & Date. Please Try Again.")
            End If


        Catch ex As Exception

            ShowTssl("Error! Not Successful. Save Time & Date.  " & ex.ToString)
        End Try
        tmrOneSec.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmRealTimeClock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Set RealTimeClock - " & frmMain.ProgramName
        btnRTCSync.Select()
        btnRTCSync.Focus()

    End Sub

    Private Sub btnRTCSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRTCSync.Click

        Me.Cursor = Cursors.WaitCursor
        Try
            tmrOneSec.Enabled = False

            If saveFrmControl(Now) Then
                dtpModule.Value = Now
                ShowTssl("Successful. Save Time & Date.")

            Else
                ShowTssl("Can't Save Time & Date.")
            End If

        Catch ex As Exception

            ShowTssl("Error!  Not Successful. Save Time & Date." & ex.ToString)

        End Try

        tmrOneSec.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ShowTssl(ByVal strShow As String)
        ' Disabling and then re-enabling restarts tmrClr's interval, so each new message gets the
        ' full display time before it is cleared.
        tmrClr.Enabled = False
        tsslRTC.Text = strShow
        tmrClr.Enabled = True
    End Sub

    Private Sub tmrClr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClr.Tick

        tsslRTC.Text = ""
        tmrClr.Enabled = False
    End Sub

    Private Sub dtpModule_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpModule.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Moving focus to btnWrite afterwards also lets the one-second read resume.
                Event2 = New Event1(AddressOf btnWrite_Click)
                Event2.Invoke(sender, e)
                btnWrite.Focus()

        End Select

    End Sub
    Private Sub dtpModule_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpModule.KeyPress
        Dim keycode As Integer = Asc(e.KeyChar)
        ' Only "0" to "9" (codes 48 to 57) reach the picker; separators, letters and control
        ' characters are dropped.
        If keycode < 48 OrElse keycode > 57 Then
            e.Handled = True
        End If
    End Sub

    Private Sub btnCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCEL.Click
        Me.Close()
    End Sub

End Class
