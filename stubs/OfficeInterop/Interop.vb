' Stand-in for the Office interop assemblies (Microsoft.Office.Interop.Outlook, .Excel and .Word), which no
' registry here serves. It declares only the types, members and events that the add-in and the Add-in
' Express stand-in use, named as in Outlook's object model; the stand-in host (stubs/OutlookHost) implements
' them, as Outlook does.
Namespace Outlook

    Public Enum OlDefaultFolders
        olFolderContacts = 10
    End Enum

    Public Interface _Application
        Function ActiveExplorer() As Explorer
        Function ActiveInspector() As Inspector
        Function GetNamespace(ByVal Type As String) As [NameSpace]
        ReadOnly Property Inspectors As Inspectors
        Event OptionsPagesAdd(ByVal Pages As PropertyPages)
    End Interface

    Public Interface [NameSpace]
        Function GetDefaultFolder(ByVal FolderType As OlDefaultFolders) As MAPIFolder
    End Interface

    Public Interface MAPIFolder
        ReadOnly Property Name As String
        ReadOnly Property Items As Items
    End Interface

    Public Interface Items
        ReadOnly Property Count As Integer
        Function Item(ByVal Index As Object) As Object
        Event ItemAdd(ByVal Item As Object)
        Event ItemChange(ByVal Item As Object)
        Event ItemRemove()
    End Interface

    Public Interface Selection
        ReadOnly Property Count As Integer
        Function Item(ByVal Index As Object) As Object
    End Interface

    Public Interface Explorer
        ReadOnly Property CurrentFolder As MAPIFolder
        ReadOnly Property Selection As Selection
        Event SelectionChange()
        Event FolderSwitch()
        Event Deactivate()
    End Interface

    Public Interface Inspectors
        Event NewInspector(ByVal Inspector As Inspector)
    End Interface

    Public Interface Inspector
        ReadOnly Property CurrentItem As Object
        Event Activate()
    End Interface

    Public Interface ContactItem
        Property FullName As String
        Property BusinessTelephoneNumber As String
        Property Business2TelephoneNumber As String
        Property HomeTelephoneNumber As String
        Property Home2TelephoneNumber As String
        Property MobileTelephoneNumber As String
        Property CallbackTelephoneNumber As String
        Property CarTelephoneNumber As String
        Property CompanyMainTelephoneNumber As String
        Property PrimaryTelephoneNumber As String
        Property RadioTelephoneNumber As String
        Property TTYTDDTelephoneNumber As String
        Property AssistantTelephoneNumber As String
        Property OtherTelephoneNumber As String
        Property BusinessFaxNumber As String
        Property HomeFaxNumber As String
        Property OtherFaxNumber As String
    End Interface

    ' Tools > Options: Outlook asks each add-in for its pages, and a page tells its site when its state changes.
    Public Interface PropertyPages
        Sub Add(ByVal Page As Object, ByVal Title As String)
    End Interface

    Public Interface PropertyPage
        ReadOnly Property Dirty As Boolean
        Sub Apply()
    End Interface

    Public Interface PropertyPageSite
        Sub OnStatusChange()
    End Interface

End Namespace

Namespace Excel
    Public Interface _Application
    End Interface
End Namespace

Namespace Word
    Public Interface _Application
    End Interface
End Namespace
