' Stand-in for the Add-in Express library (namespace AddinExpress.MSO), which no registry here serves: the
' add-in module base, its registration, and the Outlook event classes, working against the Outlook interop
' stand-in that the host (stubs/OutlookHost) implements.
Imports Microsoft.Win32

''' <summary>
''' Imitates the Add-in Express module and event classes over the interop interfaces. OnConnection
''' keeps the host and records the module as CurrentInstance. It then offers the options page and
''' connects each ADXOutlookAppEvents in the module's container, and OnDisconnection undoes these
''' steps. ADXRegister and ADXUnregister write and delete the module's entry under Outlook's Addins
''' key.
''' </summary>
Public Enum ADXOfficeHostApp
    ohaOutlook = 2
End Enum

Public Enum ADXOlDefaultFolders
    olFolderContacts = 10
End Enum

Public Class ADXAddinModule
    Inherits Component

    Private Const AddinsKey As String = "Software\Microsoft\Office\Outlook\Addins\"
    Private Host As Outlook._Application

    Public Shared Property CurrentInstance As ADXAddinModule
    Public Property AddinName As String
    Public Property PageTitle As String
    Public Property PageType As String
    Public Property RegisterForAllUsers As Boolean
    Public Property SupportedApps As ADXOfficeHostApp

    Public Event AddinStartupComplete As EventHandler
    Public Event AddinBeginShutdown As EventHandler

    Public ReadOnly Property HostApplication As Object
        Get
            Return Host
        End Get
    End Property

    Public Overridable Function GetContainer() As IContainer
        Return Nothing
    End Function

    Public Overridable Sub UninstallControls()
    End Sub

    ' Writes the Outlook add-in key named by the type's ProgId, for all users when the module asks for it.
    Public Shared Sub ADXRegister(ByVal t As Type)
        Dim addin = CType(Activator.CreateInstance(t), ADXAddinModule)
        Using key = RootKey(addin).CreateSubKey(AddinsKey & ProgIdOf(t))
            key.SetValue("FriendlyName", addin.AddinName)
            key.SetValue("LoadBehavior", 3)
        End Using
    End Sub

    Public Shared Sub ADXUnregister(ByVal t As Type)
        Dim addin = CType(Activator.CreateInstance(t), ADXAddinModule)
        addin.UninstallControls()
        RootKey(addin).DeleteSubKeyTree(AddinsKey & ProgIdOf(t), False)
    End Sub

    Private Shared Function RootKey(ByVal addin As ADXAddinModule) As RegistryKey
        Return If(addin.RegisterForAllUsers, Registry.LocalMachine, Registry.CurrentUser)
    End Function

    Private Shared Function ProgIdOf(ByVal t As Type) As String
        Dim progId = CType(Attribute.GetCustomAttribute(t, GetType(Runtime.InteropServices.ProgIdAttribute)), Runtime.InteropServices.ProgIdAttribute)
        Return If(progId Is Nothing, t.FullName, progId.Value)
    End Function

    ' The host's connection calls, in the order Outlook makes them.
    Public Sub OnConnection(ByVal application As Object)
        Host = CType(application, Outlook._Application)
        CurrentInstance = Me
        AddHandler Host.OptionsPagesAdd, AddressOf AddOptionsPage
        For Each appEvents In Components(Of ADXOutlookAppEvents)()
            appEvents.Connect(Host)
        Next
    End Sub

    Public Sub OnStartupComplete()
        RaiseEvent AddinStartupComplete(Me, EventArgs.Empty)
    End Sub

    Public Sub OnBeginShutdown()
        RaiseEvent AddinBeginShutdown(Me, EventArgs.Empty)
    End Sub

    Public Sub OnDisconnection()
        For Each appEvents In Components(Of ADXOutlookAppEvents)()
            appEvents.Disconnect()
        Next
        RemoveHandler Host.OptionsPagesAdd, AddressOf AddOptionsPage
        Host = Nothing
    End Sub

    Private Function Components(Of T)() As IEnumerable(Of T)
        Dim found As New List(Of T)
        If GetContainer() IsNot Nothing Then
            For Each c In GetContainer().Components
                If TypeOf c Is T Then found.Add(CType(c, T))
            Next
        End If
        Return found
    End Function

    Private Sub AddOptionsPage(ByVal pages As Outlook.PropertyPages)
        If String.IsNullOrEmpty(PageType) Then Return
        Dim page = Activator.CreateInstance(Me.GetType().Assembly.GetType(PageType, True))
        pages.Add(page, PageTitle)
    End Sub
End Class

''' <summary>
''' This stub has no Cancel property, unlike Add-in Express, whose handlers set Cancel to stop the
''' pending action.
''' </summary>
Public Class ADXCancelEventArgs
    Inherits EventArgs
End Class

' Passes on the explorer and inspector events of the connected Outlook.
Public Class ADXOutlookAppEvents
    Inherits Component

    Private Explorer As Outlook.Explorer
    Private Inspectors As Outlook.Inspectors
    Private ReadOnly Watched As New Dictionary(Of Outlook.Inspector, Outlook.Inspector.ActivateEventHandler)

    Public Event ExplorerSelectionChange(ByVal sender As Object, ByVal explorer As Object)
    Public Event ExplorerViewSwitch(ByVal sender As Object, ByVal explorer As Object)
    Public Event ExplorerDeactivate(ByVal sender As Object, ByVal explorer As Object)
    Public Event InspectorActivate(ByVal sender As Object, ByVal inspector As Object, ByVal folderName As String)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    Friend Sub Connect(ByVal host As Outlook._Application)
        Explorer = host.ActiveExplorer()
        Inspectors = host.Inspectors
        AddHandler Explorer.SelectionChange, AddressOf OnSelectionChange
        AddHandler Explorer.FolderSwitch, AddressOf OnFolderSwitch
        AddHandler Explorer.Deactivate, AddressOf OnDeactivate
        AddHandler Inspectors.NewInspector, AddressOf OnNewInspector
    End Sub

    Friend Sub Disconnect()
        If Explorer Is Nothing Then Return
        RemoveHandler Explorer.SelectionChange, AddressOf OnSelectionChange
        RemoveHandler Explorer.FolderSwitch, AddressOf OnFolderSwitch
        RemoveHandler Explorer.Deactivate, AddressOf OnDeactivate
        RemoveHandler Inspectors.NewInspector, AddressOf OnNewInspector
        For Each watch In Watched
            RemoveHandler watch.Key.Activate, watch.Value
        Next
        Watched.Clear()
        Explorer = Nothing
    End Sub

    Private Sub OnSelectionChange()
        RaiseEvent ExplorerSelectionChange(Me, Explorer)
    End Sub

    ''' <summary>
    ''' ExplorerViewSwitch is raised here on Outlook's FolderSwitch event, which fires when the
    ''' explorer shows another folder; Outlook's ViewSwitch, for a change of view, is not watched.
    ''' </summary>
    Private Sub OnFolderSwitch()
        RaiseEvent ExplorerViewSwitch(Me, Explorer)
    End Sub

    Private Sub OnDeactivate()
        RaiseEvent ExplorerDeactivate(Me, Explorer)
    End Sub

    ' The folder named is the explorer's, from which the item was opened.
    Private Sub OnNewInspector(ByVal inspector As Outlook.Inspector)
        Dim handler As Outlook.Inspector.ActivateEventHandler =
            Sub() RaiseEvent InspectorActivate(Me, inspector, Explorer.CurrentFolder.Name)
        Watched.Add(inspector, handler)
        AddHandler inspector.Activate, handler
    End Sub
End Class

' Listens to the items of one default folder of the host application.
Public MustInherit Class ADXOutlookItemsEvents
    Private ReadOnly AddinModule As ADXAddinModule
    Private Items As Outlook.Items

    Public Sub New(ByVal addinModule As ADXAddinModule)
        Me.AddinModule = addinModule
    End Sub

    ''' <summary>
    ''' eventClassReleasesComObjects is ignored in this stub; in Add-in Express it decides whether
    ''' the event class releases the COM objects passed to the handlers.
    ''' </summary>
    Public Sub ConnectTo(ByVal folder As ADXOlDefaultFolders, ByVal eventClassReleasesComObjects As Boolean)
        RemoveConnection()
        Dim host = CType(AddinModule.HostApplication, Outlook._Application)
        Items = host.GetNamespace("MAPI").GetDefaultFolder(CType(folder, Outlook.OlDefaultFolders)).Items
        AddHandler Items.ItemAdd, AddressOf ProcessItemAdd
        AddHandler Items.ItemChange, AddressOf ProcessItemChange
        AddHandler Items.ItemRemove, AddressOf ProcessItemRemove
    End Sub

    Public Sub RemoveConnection()
        If Items Is Nothing Then Return
        RemoveHandler Items.ItemAdd, AddressOf ProcessItemAdd
        RemoveHandler Items.ItemChange, AddressOf ProcessItemChange
        RemoveHandler Items.ItemRemove, AddressOf ProcessItemRemove
        Items = Nothing
    End Sub

    Public MustOverride Sub ProcessItemAdd(ByVal Item As Object)
    Public MustOverride Sub ProcessItemChange(ByVal Item As Object)
    Public MustOverride Sub ProcessItemRemove()
    Public MustOverride Sub ProcessBeforeFolderMove(ByVal moveTo As Object, ByVal e As ADXCancelEventArgs)
    Public MustOverride Sub ProcessBeforeItemMove(ByVal item As Object, ByVal moveTo As Object, ByVal e As ADXCancelEventArgs)
End Class
