Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Registers the add-in, starts the provider's service replacement and the stand-in host with the add-in loaded,
' and answers the windows that the add-in opens: message boxes (OK unless told otherwise) and Tools > Options.
Public Class Harness
    Implements IDisposable

    ''' <summary>
    ''' Each harness deletes and rewrites this key; together with PROVIDER_ADDRESS and the open
    ''' forms it is process-wide, hence tests here run one at a time.
    ''' </summary>
    Public Const SettingsKey As String = "Software\VirtualOffice\VirtualOfficeAddin"
    Public ReadOnly Output As New StringWriter
    Public ReadOnly ProviderLog As New StringWriter
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>
    ''' Each step is posted on a later tick, and only after the one before has returned.
    ''' </summary>
    Public ReadOnly OptionsSteps As New Queue(Of Action(Of Form))
    Public ReadOnly Host As OutlookHost.Host
    Private ReadOnly Service As ProviderService.Service
    ''' <summary>
    ''' A forms timer ticks on the UI thread, so it also ticks inside the modal loops of message
    ''' boxes and the Options dialog.
    ''' </summary>
    Private ReadOnly Timer As New Timer With {.Interval = 50}
    Private StepRunning As Boolean

    ''' <summary>
    ''' A phone or pin of Nothing leaves that setting out; the service's account is phone 5551234
    ''' with accountPin, so another phone or a pin unlike accountPin gets an ERROR answer.
    ''' </summary>
    Public Sub New(Optional ByVal phone As String = "5551234", Optional ByVal pin As String = "9",
                   Optional ByVal contactUpload As Integer = 0, Optional ByVal serviceUp As Boolean = True,
                   Optional ByVal accountPin As String = "9")
        Registry.CurrentUser.DeleteSubKeyTree(SettingsKey, False)
        Using key = Registry.CurrentUser.CreateSubKey(SettingsKey)
            If phone IsNot Nothing Then key.SetValue("a", phone)
            If pin IsNot Nothing Then key.SetValue("z", pin)
            key.SetValue("ContactUpload", contactUpload)
        End Using
        OutlookHost.Host.RegisterAddins(False)
        ' Port 0 makes the system pick a free loopback port, which is released at once so the
        ' service can bind it.
        Dim free As New TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        ' Set even without the service, so requests then reach a port where nothing listens.
        Environment.SetEnvironmentVariable("PROVIDER_ADDRESS", "http://127.0.0.1:" & port)
        If serviceUp Then
            Service = New ProviderService.Service("127.0.0.1", port, "5551234", accountPin, ProviderLog)
            Service.Start()
        End If
        ' Started before the host, so windows opened while the add-in starts are answered too.
        AddHandler Timer.Tick, AddressOf AnswerWindows
        Timer.Start()
        Host = New OutlookHost.Host(Output)
        Host.Start()
    End Sub

    Public Function Run(ByVal ParamArray commands As String()) As String
        Dim start = Output.ToString().Length
        For Each line In commands
            Host.Execute(line)
        Next
        Return Output.ToString().Substring(start)
    End Function

    ' The number of the control captioned `caption` in the last show, searched from the line after `after`.
    Public Function Number(ByVal shown As String, ByVal caption As String, Optional ByVal after As String = "") As String
        ' With after empty all lines are searched; otherwise lines through the first one
        ' containing after are skipped.
        Dim lines = shown.Split(New String() {vbLf, vbCrLf}, StringSplitOptions.None).SkipWhile(Function(l) Not l.Contains(after)).Skip(If(after = "", 0, 1))
        ' Example: "  3. Call" splits at its first dot into "3" and " Call", matching caption
        ' "Call", so "3" is returned; First throws where nothing matches.
        Dim line = lines.First(Function(l) l.TrimStart().Split(New Char() {"."c}, 2).Last().Trim() = caption)
        Return line.Trim().Split("."c)(0)
    End Function

    ' What the provider's service printed, a trimmed line each.
    Public Function ProviderLines() As String()
        ' Address-book entries that Handle prints indented come back trimmed.
        Return ProviderLog.ToString().Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Trim()).ToArray()
    End Function

    Public Shared Function Occurrences(ByVal text As String, ByVal part As String) As Integer
        Return text.Split(New String() {part}, StringSplitOptions.None).Length - 1
    End Function

    Public Shared Function Setting(ByVal name As String) As Object
        Return Registry.GetValue("HKEY_CURRENT_USER\" & SettingsKey, name, Nothing)
    End Function

    Public Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True).Single()
    End Function

    Public Shared Sub Press(ByVal form As Form, ByVal text As String)
        Dim button = AllControlsOf(form).OfType(Of Button)().Single(Function(b) b.Text = text)
        ' PerformClick does nothing on a disabled button, so pressing a disabled Apply applies
        ' nothing.
        button.PerformClick()
    End Sub

    Public Shared Function AllControlsOf(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControlsOf(c)))
    End Function

    Private Sub AnswerWindows(ByVal sender As Object, ByVal e As EventArgs)
        Dim forms = Application.OpenForms.Cast(Of Form)().ToList()
        ' The box's form type and its private text field are found by name; each tick answers one
        ' window, message boxes first.
        Dim box = forms.FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
        If box IsNot Nothing Then
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
            ' Setting DialogResult closes the box with that answer.
            box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            Return
        End If
        Dim options = forms.OfType(Of OutlookHost.OptionsDialog)().FirstOrDefault()
        If options IsNot Nothing AndAlso OptionsSteps.Count > 0 AndAlso Not StepRunning Then
            ' Posted, so that a message box that the step opens is answered by the next tick.
            Dim nextStep = OptionsSteps.Dequeue()
            StepRunning = True
            options.BeginInvoke(Sub()
                                    nextStep(options)
                                    ' Cleared only when the step returns, so a step waiting on a
                                    ' message box holds back the next one.
                                    StepRunning = False
                                End Sub)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Host.Quit()
        Timer.Dispose()
        ' Service is Nothing when serviceUp was False.
        If Service IsNot Nothing Then Service.Stop()
    End Sub
End Class
