' The stand-in host: plays Outlook's part for the add-ins registered in Outlook's add-ins key. It loads them,
' connects them with the stand-in Outlook, takes a user's typed commands, and lists and clicks the command
' bars, context menu and ribbon that the add-ins create through the Add-in Express stand-in.
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

''' <summary>
''' Plays Outlook for the stub add-ins. Start creates each add-in listed with LoadBehavior 3 by its
''' ProgId and connects it to an OutlookApplication. Execute turns each typed command into a folder,
''' item, inspector or options action. ShowControls numbers the visible add-in controls so that
''' Click can press one later after checking again that it and its parents are visible and enabled.
''' Quit calls shutdown and disconnection on the loaded add-ins.
''' </summary>
Public Class Host
    Private Const AddinsKey As String = "Software\Microsoft\Office\Outlook\Addins"

    Public ReadOnly Outlook As New OutlookApplication
    Public ReadOnly Addins As New List(Of ADXAddinModule)
    Private ReadOnly Out As TextWriter
    Private ReadOnly Shown As New List(Of ShownControl)

    Private Class ShownControl
        Public Control As ADXComponent
        Public Path As List(Of ADXComponent)
        Public Inspector As Boolean
    End Class

    Public Sub New(ByVal out As TextWriter)
        Me.Out = out
    End Sub

    ' The registration step: calls the register (or unregister) functions of the COM classes beside the host.
    Public Shared Sub RegisterAddins(ByVal unregister As Boolean)
        Dim attribute = If(unregister, GetType(ComUnregisterFunctionAttribute), GetType(ComRegisterFunctionAttribute))
        For Each asm In LoadAssemblies()
            Dim types As Type()
            Try
                types = asm.GetTypes()
            Catch ex As ReflectionTypeLoadException
                Continue For
            End Try
            For Each t In types
                For Each m In t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.DeclaredOnly)
                    If m.IsDefined(attribute, False) Then m.Invoke(Nothing, New Object() {t})
                Next
            Next
        Next
    End Sub

    Private Shared Function LoadAssemblies() As List(Of Assembly)
        Dim found As New List(Of Assembly)
        For Each file In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.dll")
            Try
                found.Add(Assembly.LoadFrom(file))
            Catch ex As BadImageFormatException
            End Try
        Next
        Return found
    End Function

    ' Outlook's start: every add-in with LoadBehavior 3 is created by its ProgId, connected, and told that startup is complete.
    Public Sub Start()
        ProviderRedirect.Register()
        ' Without COM, CreateObject finds a ProgId among the loaded assemblies: those beside the host.
        LoadAssemblies()
        For Each root In {Registry.CurrentUser, Registry.LocalMachine}
            Using key = root.OpenSubKey(AddinsKey)
                If key Is Nothing Then Continue For
                For Each progId In key.GetSubKeyNames()
                    Using addinKey = key.OpenSubKey(progId)
                        ' Only LoadBehavior 3 loads here; Outlook also acts on other values, such
                        ' as 9 for an add-in loaded on demand.
                        If CInt(addinKey.GetValue("LoadBehavior", 0)) <> 3 Then Continue For
                        Try
                            Dim addin = CType(CreateObject(progId), ADXAddinModule)
                            addin.OnConnection(Outlook)
                            Addins.Add(addin)
                            Out.WriteLine("Loaded add-in " & CStr(addinKey.GetValue("FriendlyName", progId)) & " (" & progId & ")")
                        Catch ex As Exception
                            Out.WriteLine("Could not load add-in " & progId & ": " & ex.Message)
                        End Try
                    End Using
                Next
            End Using
        Next
        If Addins.Count = 0 Then Out.WriteLine("No add-in is registered.")
        For Each addin In Addins
            addin.OnStartupComplete()
        Next
    End Sub

    Public Sub Quit()
        For Each addin In Addins
            addin.OnBeginShutdown()
            addin.OnDisconnection()
        Next
        Addins.Clear()
        Out.WriteLine("Outlook closed.")
    End Sub

    ' Runs one typed command; returns False once the user quits.
    Public Function Execute(ByVal line As String) As Boolean
        Dim words = line.Trim().Split(New Char() {" "c}, 2)
        Dim rest = If(words.Length > 1, words(1).Trim(), "")
        Try
            Select Case words(0).ToLowerInvariant()
                Case ""
                Case "quit"
                    Quit()
                    Return False
                Case "folder"
                    Dim folder = Outlook.Folders.Find(Function(f) String.Equals(f.Name, rest, StringComparison.OrdinalIgnoreCase))
                    If folder Is Nothing Then
                        Out.WriteLine("No folder " & rest & "; folders: Contacts, Inbox, Outbox")
                    Else
                        Outlook.Explorer.SwitchTo(folder)
                        Out.WriteLine("Folder " & folder.Name)
                    End If
                Case "list"
                    List()
                Case "add"
                    Add(rest)
                Case "edit"
                    Edit(rest)
                Case "select"
                    Dim items = (From n In rest.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries) Select ItemAt(n)).ToList()
                    Outlook.Explorer.SelectItems(items)
                    Out.WriteLine("Selected " & items.Count & " item(s)")
                Case "open"
                    Outlook.Open(ItemAt(rest))
                    Out.WriteLine("Opened " & Outlook.Inspector.CurrentItem.ToString())
                Case "close"
                    Outlook.Inspector.CurrentItem = Nothing
                    Out.WriteLine("Inspector closed")
                Case "show"
                    ShowControls()
                Case "click"
                    Click(CInt(rest))
                Case "options"
                    Using dialog As New OptionsDialog
                        Outlook.AddOptionsPages(dialog)
                        dialog.ShowDialog()
                    End Using
                    Out.WriteLine("Options closed")
                Case Else
                    Out.WriteLine("Commands: folder NAME, list, add NAME; Field=value…, edit N; Field=value…, select N…, open N, close, show, click K, options, quit")
            End Select
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is ArgumentException
            Out.WriteLine("Error: " & ex.Message)
        End Try
        Return True
    End Function

    Private ReadOnly Property Current As Folder
        Get
            Return CType(Outlook.Explorer.CurrentFolder, Folder)
        End Get
    End Property

    Private Function ItemAt(ByVal number As String) As Object
        Dim index = CInt(number)
        If index < 1 OrElse index > Current.Count Then Throw New ArgumentException("no item " & number & " in " & Current.Name)
        Return Current.Item(index)
    End Function

    Private Sub List()
        Out.WriteLine(Current.Name & ": " & Current.Count & " item(s)")
        For i = 1 To Current.Count
            Out.WriteLine(i & ". " & Current.Item(i).ToString())
        Next
    End Sub

    ' In Contacts: "Full Name; Field=value; …"; in another folder: a mail item with that subject.
    Private Sub Add(ByVal text As String)
        If Current Is Outlook.Folders(0) Then
            Dim contact As New Contact
            Dim parts = text.Split(";"c)
            contact.FullName = parts(0).Trim()
            SetFields(contact, parts.Skip(1))
            Current.Add(contact)
            Out.WriteLine("Added contact " & Current.Count & ". " & contact.ToString())
        Else
            Current.Add(New MailItem With {.Subject = text})
            Out.WriteLine("Added mail " & Current.Count & ". " & text)
        End If
    End Sub

    Private Sub Edit(ByVal text As String)
        Dim parts = text.Split(";"c)
        Dim contact = TryCast(ItemAt(parts(0).Trim()), Contact)
        If contact Is Nothing Then Throw New ArgumentException("item " & parts(0).Trim() & " is not a contact")
        SetFields(contact, parts.Skip(1))
        Current.Changed(contact)
        Out.WriteLine("Changed " & contact.ToString())
    End Sub

    Private Shared Sub SetFields(ByVal contact As Contact, ByVal assignments As IEnumerable(Of String))
        For Each assignment In assignments
            Dim pair = assignment.Split(New Char() {"="c}, 2)
            If pair.Length <> 2 Then Throw New ArgumentException("expected Field=value, got " & assignment.Trim())
            contact.SetField(pair(0).Trim(), pair(1).Trim())
        Next
    End Sub

    ' Lists every visible control of the add-ins' bars and ribbon, numbered for click; the inspector's only while one is open.
    Private Sub ShowControls()
        Shown.Clear()
        Dim inspectorOpen = Outlook.ActiveInspector() IsNot Nothing
        For Each addin In Addins
            For Each c In addin.GetContainer().Components
                Dim title As String = Nothing
                Dim inspector = False
                If TypeOf c Is ADXOlExplorerCommandBar Then
                    title = "Explorer command bar " & CType(c, ADXCommandBar).CommandBarName
                ElseIf TypeOf c Is ADXContextMenu Then
                    ' The context menu is listed whenever it is visible, while Outlook shows one
                    ' only when the user right-clicks.
                    title = "Context menu"
                ElseIf TypeOf c Is ADXOlInspectorCommandBar Then
                    title = "Inspector command bar " & CType(c, ADXCommandBar).CommandBarName
                    inspector = True
                ElseIf TypeOf c Is ADXRibbonTab Then
                    title = "Ribbon tab " & CType(c, ADXRibbonTab).Caption
                    ' Each ribbon tab is listed only while an inspector is open, whatever its
                    ' Ribbons value, whereas Outlook shows a tab in the ribbons it names, which
                    ' can be the explorer's.
                    inspector = True
                End If
                If title Is Nothing OrElse (inspector AndAlso Not inspectorOpen) Then Continue For
                Dim bar = CType(c, ADXComponent)
                If Not bar.Visible Then Continue For
                Out.WriteLine(title)
                ShowChildren(bar, New List(Of ADXComponent) From {bar}, inspector, 1)
            Next
        Next
        If Shown.Count = 0 Then Out.WriteLine("No add-in controls")
    End Sub

    Private Sub ShowChildren(ByVal parent As ADXComponent, ByVal path As List(Of ADXComponent), ByVal inspector As Boolean, ByVal depth As Integer)
        For Each control In parent.Controls
            If Not control.Visible Then Continue For
            Shown.Add(New ShownControl With {.Control = control, .Path = path, .Inspector = inspector})
            Out.WriteLine(New String(" "c, depth * 2) & Shown.Count & ". " & Label(control) & If(control.Enabled, "", " (disabled)"))
            ShowChildren(control, New List(Of ADXComponent)(path) From {control}, inspector, depth + 1)
        Next
    End Sub

    Private Shared Function Label(ByVal control As ADXComponent) As String
        If control.Caption <> "" Then Return control.Caption
        If TypeOf control Is ADXRibbonControl Then Return CType(control, ADXRibbonControl).SuperTip
        If TypeOf control Is ADXCommandBarButton Then Return CType(control, ADXCommandBarButton).TooltipText
        Return ""
    End Function

    ' Clicks control K of the last show, as Outlook would: not when it or a popup around it is hidden or disabled now.
    Private Sub Click(ByVal number As Integer)
        If number < 1 OrElse number > Shown.Count Then
            Out.WriteLine("No control " & number & "; use show")
            Return
        End If
        Dim target = Shown(number - 1)
        If target.Inspector AndAlso Outlook.ActiveInspector() Is Nothing Then
            Out.WriteLine("Refused: no inspector is open")
            Return
        End If
        For Each c In target.Path.Concat({target.Control})
            If Not c.Visible OrElse Not c.Enabled Then
                Out.WriteLine("Refused: " & Label(c) & If(c.Visible, " is disabled", " is hidden"))
                Return
            End If
        Next
        Out.WriteLine("Clicked " & Label(target.Control))
        If TypeOf target.Control Is ADXCommandBarButton Then
            CType(target.Control, ADXCommandBarButton).PerformClick()
        ElseIf TypeOf target.Control Is ADXRibbonButton Then
            CType(target.Control, ADXRibbonButton).PerformClick()
        End If
    End Sub
End Class
