' The stand-in host's Outlook: it implements the interop stand-in (stubs/OfficeInterop) with the folders
' Contacts, Inbox and Outbox, one explorer and one inspector, and raises their events when Outlook would.
Public Class OutlookApplication
    Implements Outlook._Application, Outlook.NameSpace, Outlook.Inspectors

    Public ReadOnly Folders As New List(Of Folder) From {New Folder("Contacts"), New Folder("Inbox"), New Folder("Outbox")}
    Public ReadOnly Explorer As New ExplorerWindow(Folders(0))
    Public ReadOnly Inspector As New InspectorWindow

    Public Event OptionsPagesAdd(ByVal Pages As Outlook.PropertyPages) Implements Outlook._Application.OptionsPagesAdd
    Public Event NewInspector(ByVal Inspector As Outlook.Inspector) Implements Outlook.Inspectors.NewInspector

    Public Function ActiveExplorer() As Outlook.Explorer Implements Outlook._Application.ActiveExplorer
        Return Explorer
    End Function

    Public Function ActiveInspector() As Outlook.Inspector Implements Outlook._Application.ActiveInspector
        ' Keeps returning the one inspector once an item is opened, as nothing here clears
        ' CurrentItem; Outlook gives Nothing again after its inspector closes.
        Return If(Inspector.CurrentItem Is Nothing, Nothing, Inspector)
    End Function

    Public Function GetNamespace(ByVal Type As String) As Outlook.NameSpace Implements Outlook._Application.GetNamespace
        ' Type is ignored here; Outlook supports only "MAPI".
        Return Me
    End Function

    Public ReadOnly Property Inspectors As Outlook.Inspectors Implements Outlook._Application.Inspectors
        Get
            Return Me
        End Get
    End Property

    Public Function GetDefaultFolder(ByVal FolderType As Outlook.OlDefaultFolders) As Outlook.MAPIFolder Implements Outlook.NameSpace.GetDefaultFolder
        ' FolderType is ignored and Contacts is always returned, whereas Outlook returns the
        ' folder of the type asked for.
        Return Folders(0)
    End Function

    ' Opens an item in the inspector: the explorer loses the focus, and the inspector is created once and activated.
    Public Sub Open(ByVal item As Object)
        Explorer.Deactivated()
        Inspector.CurrentItem = item
        If Not Inspector.Created Then
            Inspector.Created = True
            ' Raised only for the first opened item, because the one inspector is reused; Outlook
            ' raises it for each new inspector window.
            RaiseEvent NewInspector(Inspector)
        End If
        Inspector.Activated()
    End Sub

    Public Sub AddOptionsPages(ByVal pages As Outlook.PropertyPages)
        RaiseEvent OptionsPagesAdd(pages)
    End Sub
End Class

' A folder's items, or the explorer's selection.
Public Class ItemList
    Implements Outlook.Items, Outlook.Selection

    Public ReadOnly Contents As New List(Of Object)

    Public ReadOnly Property Count As Integer Implements Outlook.Items.Count, Outlook.Selection.Count
        Get
            Return Contents.Count
        End Get
    End Property

    Public Function Item(ByVal Index As Object) As Object Implements Outlook.Items.Item, Outlook.Selection.Item
        ' Only a 1-based number works here; Outlook's Items.Item also takes the value of the
        ' default property as a string.
        Return Contents(CInt(Index) - 1)
    End Function

    Public Event ItemAdd(ByVal Item As Object) Implements Outlook.Items.ItemAdd
    Public Event ItemChange(ByVal Item As Object) Implements Outlook.Items.ItemChange
    ''' <summary>
    ''' Nothing here raises ItemRemove; Outlook raises it when an item leaves the folder.
    ''' </summary>
    Public Event ItemRemove() Implements Outlook.Items.ItemRemove

    Public Sub Add(ByVal newItem As Object)
        Contents.Add(newItem)
        RaiseEvent ItemAdd(newItem)
    End Sub

    Public Sub Changed(ByVal changedItem As Object)
        RaiseEvent ItemChange(changedItem)
    End Sub
End Class

Public Class Folder
    Inherits ItemList
    Implements Outlook.MAPIFolder

    Public Sub New(ByVal name As String)
        Me.Name = name
    End Sub

    Public ReadOnly Property Name As String Implements Outlook.MAPIFolder.Name

    Public ReadOnly Property Items As Outlook.Items Implements Outlook.MAPIFolder.Items
        Get
            ' Always the same object, so handlers stay attached; Outlook returns a new Items
            ' object on each call.
            Return Me
        End Get
    End Property
End Class

Public Class ExplorerWindow
    Implements Outlook.Explorer

    Private Current As Folder
    Private ReadOnly Selected As New ItemList

    Public Sub New(ByVal folder As Folder)
        Current = folder
    End Sub

    Public ReadOnly Property CurrentFolder As Outlook.MAPIFolder Implements Outlook.Explorer.CurrentFolder
        Get
            Return Current
        End Get
    End Property

    Public ReadOnly Property Selection As Outlook.Selection Implements Outlook.Explorer.Selection
        Get
            Return Selected
        End Get
    End Property

    Public Event SelectionChange() Implements Outlook.Explorer.SelectionChange
    Public Event FolderSwitch() Implements Outlook.Explorer.FolderSwitch
    Public Event Deactivate() Implements Outlook.Explorer.Deactivate

    Public Sub SwitchTo(ByVal folder As Folder)
        Current = folder
        RaiseEvent FolderSwitch()
        SelectItems(New List(Of Object))
    End Sub

    Public Sub SelectItems(ByVal items As IEnumerable(Of Object))
        Selected.Contents.Clear()
        Selected.Contents.AddRange(items)
        RaiseEvent SelectionChange()
    End Sub

    Public Sub Deactivated()
        RaiseEvent Deactivate()
    End Sub
End Class

Public Class InspectorWindow
    Implements Outlook.Inspector

    Public Property Created As Boolean
    Public Property CurrentItem As Object Implements Outlook.Inspector.CurrentItem

    Public Event Activate() Implements Outlook.Inspector.Activate

    Public Sub Activated()
        RaiseEvent Activate()
    End Sub
End Class

Public Class Contact
    Implements Outlook.ContactItem

    Public Property FullName As String = "" Implements Outlook.ContactItem.FullName
    Public Property BusinessTelephoneNumber As String = "" Implements Outlook.ContactItem.BusinessTelephoneNumber
    Public Property Business2TelephoneNumber As String = "" Implements Outlook.ContactItem.Business2TelephoneNumber
    Public Property HomeTelephoneNumber As String = "" Implements Outlook.ContactItem.HomeTelephoneNumber
    Public Property Home2TelephoneNumber As String = "" Implements Outlook.ContactItem.Home2TelephoneNumber
    Public Property MobileTelephoneNumber As String = "" Implements Outlook.ContactItem.MobileTelephoneNumber
    Public Property CallbackTelephoneNumber As String = "" Implements Outlook.ContactItem.CallbackTelephoneNumber
    Public Property CarTelephoneNumber As String = "" Implements Outlook.ContactItem.CarTelephoneNumber
    Public Property CompanyMainTelephoneNumber As String = "" Implements Outlook.ContactItem.CompanyMainTelephoneNumber
    Public Property PrimaryTelephoneNumber As String = "" Implements Outlook.ContactItem.PrimaryTelephoneNumber
    Public Property RadioTelephoneNumber As String = "" Implements Outlook.ContactItem.RadioTelephoneNumber
    Public Property TTYTDDTelephoneNumber As String = "" Implements Outlook.ContactItem.TTYTDDTelephoneNumber
    Public Property AssistantTelephoneNumber As String = "" Implements Outlook.ContactItem.AssistantTelephoneNumber
    Public Property OtherTelephoneNumber As String = "" Implements Outlook.ContactItem.OtherTelephoneNumber
    Public Property BusinessFaxNumber As String = "" Implements Outlook.ContactItem.BusinessFaxNumber
    Public Property HomeFaxNumber As String = "" Implements Outlook.ContactItem.HomeFaxNumber
    Public Property OtherFaxNumber As String = "" Implements Outlook.ContactItem.OtherFaxNumber

    ' Sets a field by its short name: Business sets BusinessTelephoneNumber, BusinessFax sets BusinessFaxNumber.
    Public Sub SetField(ByVal field As String, ByVal value As String)
        For Each name In {field & "TelephoneNumber", field & "Number", field}
            Dim p = GetType(Contact).GetProperty(name, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
            If p IsNot Nothing Then
                p.SetValue(Me, value)
                Return
            End If
        Next
        Throw New ArgumentException("no contact field " & field)
    End Sub

    Public Overrides Function ToString() As String
        Dim numbers = From p In GetType(Contact).GetProperties() Where p.Name <> "FullName" AndAlso CStr(p.GetValue(Me)) <> ""
                      Select p.Name.Replace("TelephoneNumber", "").Replace("Number", "") & "=" & CStr(p.GetValue(Me))
        Return FullName & If(numbers.Any(), "; " & String.Join("; ", numbers), "")
    End Function
End Class

' An item of Inbox or Outbox: a plain mail item, not a contact.
Public Class MailItem
    Public Property Subject As String

    Public Overrides Function ToString() As String
        Return "(mail) " & Subject
    End Function
End Class
