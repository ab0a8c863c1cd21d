Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

' Shared help for tests that drive the program's forms. Reuse it in other test files:
'
' - Ui.Run(Sub() ...)  runs a whole test body on the one thread that owns every form. The
'   program's default instance of frmMain (the form My.Application starts, and the one that
'   clsDataCfgV2_0_0 reports to through frmMain.ShowTssl) is kept per thread, so all tests share
'   that thread. Tests don't run in parallel.
' - App.Start()  is a fresh program start: it drops the default frmMain, creates a new one as
'   My.Application does and shows it, so frmMain_Load runs (Initial.xml is read).
' - App.Member(obj, "name")  reads a Friend or Private member (controls, dialogs, fields) of the
'   program's classes; App.Click(obj, "tsmiSave")  clicks a menu item or button as a user does.
' - Ctl(Of TextBox)(frm, "txtPath")  is App.Member typed; Pump(ms[, done])  lets the program's
'   timers run, as a user waiting does, for ms or until done() is true.
' - Dialogs.During(action, answers...)  runs action while a timer answers each modal window that
'   opens, in order: a String answers a file dialog (typed into its file-name box, then
'   Open/Save pressed); a DialogResult presses that button of a message box; an Action(Of Form)
'   edits any other dialog (e.g. frmAdvSet) and closes it. Windows beyond the answers get OK
'   (message boxes) or Cancel. It returns the text of every window it saw but the file dialogs
'   (a message box's message, else the caption).
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

Public NotInheritable Class Ui
    Private Shared ReadOnly Work As New BlockingCollection(Of Action)
    Private Shared ReadOnly Worker As Thread = StartWorker()

    Private Shared Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each a As Action In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Shared Sub Run(ByVal body As Action)
        Dim err As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             err = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub
End Class

Public NotInheritable Class App
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>The program's My.Forms object (per thread).</summary>
    Private Shared Function MyForms() As Object
        Dim myProject As Type = GetType(Global.CL27.frmMain).Assembly.GetType("CL27.My.MyProject")
        Return myProject.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing, Nothing)
    End Function

    Public Shared Function Start() As Global.CL27.frmMain
        Dim forms As Object = MyForms()
        Dim p As PropertyInfo = forms.GetType().GetProperty("frmMain")
        p.SetValue(forms, Nothing, Nothing)
        Dim frm As Global.CL27.frmMain = CType(p.GetValue(forms, Nothing), Global.CL27.frmMain)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Public Shared Function Member(ByVal obj As Object, ByVal name As String) As Object
        Dim t As Type = obj.GetType()
        Do While t IsNot Nothing
            Dim f As FieldInfo = t.GetField(name, Flags Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(obj)
            Dim p As PropertyInfo = t.GetProperty(name, Flags Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(obj, Nothing)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(obj.GetType().Name, name)
    End Function

    ''' <summary>
    ''' A new file name in the tests' own folder. Mono's file dialogs open in the last folder used
    ''' and read every file there, so they are never sent to the temp folder itself, where the
    ''' runtime's named pipes block that read.
    ''' </summary>
    Public Shared Function TempFile(ByVal ext As String) As String
        Dim dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "cl27-tests")).FullName
        Return IO.Path.Combine(dir, Guid.NewGuid().ToString("N") & ext)
    End Function

    Public Shared Sub Click(ByVal obj As Object, ByVal name As String)
        Dim item As Object = Member(obj, name)
        If TypeOf item Is ToolStripItem Then CType(item, ToolStripItem).PerformClick() Else CType(item, Button).PerformClick()
        Application.DoEvents()
    End Sub
End Class

Public Module TestHelpers
    Public Function Ctl(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return CType(App.Member(owner, name), T)
    End Function

    Public Sub Pump(ByVal ms As Integer, Optional ByVal done As Func(Of Boolean) = Nothing)
        Dim until As Date = Date.Now.AddMilliseconds(ms)
        Do Until Date.Now > until OrElse (done IsNot Nothing AndAlso done())
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub
End Module

Public NotInheritable Class Dialogs
    Public Shared Function During(ByVal action As Action, ByVal ParamArray answers() As Object) As List(Of String)
        Dim seen As New List(Of String)
        Dim pending As New Queue(Of Object)(answers)
        Dim handled As New HashSet(Of Form)
        Using tmr As New System.Windows.Forms.Timer
            tmr.Interval = 100
            AddHandler tmr.Tick, Sub()
                                     Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso Not handled.Contains(x))
                                     ' A dialog still in its Load (Mono's is_loaded) is answered once Load is done.
                                     If f Is Nothing OrElse Not CBool(App.Member(f, "is_loaded")) Then Return
                                     handled.Add(f)
                                     Dim isBox As Boolean = f.GetType().Name = "MessageBoxForm"
                                     If f.GetType().Name <> "DialogForm" Then seen.Add(If(isBox, CStr(App.Member(f, "msgbox_text")), f.Text))
                                     Answer(f, isBox, If(pending.Count > 0, pending.Dequeue(), Nothing))
                                 End Sub
            tmr.Start()
            action()
            tmr.Stop()
        End Using
        Application.DoEvents()
        Return seen
    End Function

    Private Shared Sub Answer(ByVal f As Form, ByVal isBox As Boolean, ByVal ans As Object)
        Dim owner As Object = If(f.GetType().Name = "DialogForm", App.Member(f, "owner"), Nothing)
        If TypeOf ans Is String AndAlso TypeOf owner Is FileDialog Then
            Ctl(Of ComboBox)(owner, "fileNameComboBox").Text = CStr(ans)
            Ctl(Of Button)(owner, "openSaveButton").PerformClick()
        ElseIf TypeOf ans Is Action(Of Form) Then
            CType(ans, Action(Of Form))(f)
        ElseIf TypeOf ans Is DialogResult Then
            f.DialogResult = CType(ans, DialogResult)
        Else
            f.DialogResult = If(isBox, DialogResult.OK, DialogResult.Cancel)
        End If
    End Sub
End Class
