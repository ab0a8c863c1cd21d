''' <summary>
''' Follows a module's text replies through seven expected steps and reports them to the main form.
''' strInBuff appends each chunk to strIn; the caller then passes one message to Package along with
''' how many leading characters of strIn it used. A match for the current step is invoked on the UI
''' thread through threadRfhStepTest and advances the step.
''' </summary>
Public Class clsMsgTest
    Private m_strInBuff As String = ""
    Private m_strIn As String = ""
    Private colTxtTest As Collection
    Private m_inxStep As Integer = 1
    Private m_frmMain As frmMain


    Public Sub Package(ByVal StrPack As String, inxTerminate As Integer)
        System.Console.WriteLine("StrPack: " & StrPack)
        System.Console.WriteLine("strIn Bef: " & m_strIn)

        ' An inxTerminate larger than strIn's length makes Remove throw.
        m_strIn = m_strIn.Remove(0, inxTerminate)

        System.Console.WriteLine("strIn Aff: " & m_strIn)

        ' colTxtTest is a one-based Collection, so step 1 is its first text; after step 7 the step
        ' wraps back to 1.
        If StrPack.Contains(colTxtTest(m_inxStep).ToString) Then
            System.Console.WriteLine("Invoke!!! : " & StrPack)
            m_frmMain.Invoke(m_frmMain.threadRfhStepTest, m_inxStep)
            m_inxStep += 1
            If m_inxStep > colTxtTest.Count Then m_inxStep = 1
        ElseIf StrPack.Contains("+CL27: END OF ") Then
            System.Console.WriteLine("Invoke!!! : " & StrPack)
            ' An end marker out of turn reports the step plus 7, e.g. 10 at step 3.
            m_frmMain.Invoke(m_frmMain.threadRfhStepTest, m_inxStep + 7)
        End If
    End Sub

    Public Property strInBuff() As String
        Get
            Return m_strInBuff
        End Get
        Set(value As String)
            m_strInBuff = value
            m_strIn += value
        End Set
    End Property

    Public ReadOnly Property strIn() As String
        Get
            Return m_strIn
        End Get

    End Property

    Public Sub New(ByVal frmMain1 As frmMain)
        m_frmMain = frmMain1
        colTxtTest = New Collection
        With colTxtTest
            .Add("+CL27: START TO ", "ConGPRS")
            .Add("+DHCP: MODULE'S IP IS ", "ResGPRS")
            .Add("+DNS: QUERY IP FROM HOST NAME ", "ConServ")
            .Add("+TCP: CONNECTION IS ESTABLISHED", "ResServ")
            .Add("+HTTP: SEND DATA TO THE SERVER", "UpCFG")
            .Add("+HTTP: COMPLETE TO ", "ResUpCFG")
            .Add("+CL27: END OF ", "Finish")
        End With
    End Sub

End Class
