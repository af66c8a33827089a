' Stand-in for the Add-in Express library (namespace AddinExpress.MSO): the command bars, context menu,
' ribbon parts and Outlook property page that the add-in's designers create. Each keeps what the add-in sets
' on it, joins the module's container, and raises its click when the host clicks it.
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Imitates the Add-in Express command bars, context menu, ribbon controls and Outlook options
''' page. Controls nest through their Controls lists, and buttons raise their click only when
''' PerformClick is called. The page passes Outlook's Dirty query and Apply call to its own events,
''' and it finds its PropertyPageSite by walking up its parents.
''' </summary>
Public Enum ADXOlExplorerItemTypes
    olContactItem = 4
End Enum

Public Enum ADXOlInspectorItemTypes
    olContactItem = 128
End Enum

Public Enum ADXOLItemTypeAction
    adxOLItemTypeActionHide
    adxOLItemTypeActionDisable
End Enum

Public Enum ADXMsoButtonStyle
    adxMsoButtonIcon = 1
End Enum

Public Enum ADXRibbons
    msrOutlookContact = 32
End Enum

Public Enum ADXRibbonXControlSize
    Large = 1
End Enum

Public Interface IRibbonControl
End Interface

Public MustInherit Class ADXComponent
    Inherits Component

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    Public Property Caption As String = ""
    Public Property Enabled As Boolean = True
    Public Property Visible As Boolean = True
    Public ReadOnly Property Controls As New List(Of ADXComponent)
End Class

' A command bar of the explorer, of the inspector, or the context menu.
Public Class ADXCommandBar
    Inherits ADXComponent

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    Public Property CommandBarName As String
    Public Property CommandBarTag As String
    Public Property Temporary As Boolean
    Public Property UpdateCounter As Integer
End Class

Public Class ADXOlExplorerCommandBar
    Inherits ADXCommandBar

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    Public Property ItemTypes As ADXOlExplorerItemTypes
End Class

Public Class ADXOlInspectorCommandBar
    Inherits ADXCommandBar

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    Public Property ItemTypes As ADXOlInspectorItemTypes
End Class

Public Class ADXContextMenu
    Inherits ADXCommandBar

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    Public Property SupportedApp As ADXOfficeHostApp
    Public Property SupportedApps As ADXOfficeHostApp
    Public Property UseForRibbon As Boolean
End Class

Public MustInherit Class ADXCommandBarControl
    Inherits ADXComponent

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    Public Property ControlTag As String
    Public Property Temporary As Boolean
    Public Property UpdateCounter As Integer
    Public Property BeginGroup As Boolean
    Public Property ImageTransparentColor As Color
    Public Property OlExplorerItemTypes As ADXOlExplorerItemTypes
    Public Property OlInspectorItemTypes As ADXOlInspectorItemTypes
    Public Property OlItemTypeAction As ADXOLItemTypeAction
End Class

Public Class ADXCommandBarButton
    Inherits ADXCommandBarControl

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    Public Property Parameter As String = ""
    Public Property TooltipText As String
    Public Property Style As ADXMsoButtonStyle
    Public Property Image As Integer
    Public Property ImageList As ImageList
    Public Property AfterID As Integer

    Public Event Click(ByVal sender As Object)

    Public Sub PerformClick()
        RaiseEvent Click(Me)
    End Sub
End Class

Public Class ADXCommandBarPopup
    Inherits ADXCommandBarControl

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    Public Property Before As Integer
    Public Property Priority As Integer
End Class

Public MustInherit Class ADXRibbonControl
    Inherits ADXComponent
    Implements IRibbonControl

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    Public Property Id As String
    Public Property Ribbons As ADXRibbons
    Public Property SuperTip As String
    Public Property ImageTransparentColor As Color
End Class

Public Class ADXRibbonTab
    Inherits ADXRibbonControl

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    Public Property IdMso As String
End Class

Public Class ADXRibbonGroup
    Inherits ADXRibbonControl

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    Public Property InsertBeforeIdMso As String
End Class

Public Class ADXRibbonMenu
    Inherits ADXRibbonControl

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub
End Class

Public Class ADXRibbonButton
    Inherits ADXRibbonControl

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    Public Property Description As String = ""
    Public Property KeyTip As String
    Public Property Size As ADXRibbonXControlSize
    Public Property Image As Integer
    Public Property ImageList As ImageList

    Public Event OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean)

    Public Sub PerformClick()
        RaiseEvent OnClick(Me, Me, False)
    End Sub
End Class

Public Class ADXDirtyEventArgs
    Inherits EventArgs
    Public Property Dirty As Boolean
End Class

' A page of Outlook's Tools > Options dialog. Its site is the host's dialog that holds it.
Public Class ADXOlPropertyPage
    Inherits UserControl
    Implements Outlook.PropertyPage

    Public Event Apply As EventHandler
    Public Event Dirty As EventHandler(Of ADXDirtyEventArgs)

    ' Tells the dialog that the page's state changed; the dialog then asks whether it is dirty.
    Protected Sub OnStatusChange()
        Dim site = Parent
        While site IsNot Nothing AndAlso Not TypeOf site Is Outlook.PropertyPageSite
            site = site.Parent
        End While
        If site IsNot Nothing Then CType(site, Outlook.PropertyPageSite).OnStatusChange()
    End Sub

    Private ReadOnly Property IsDirty As Boolean Implements Outlook.PropertyPage.Dirty
        Get
            Dim e As New ADXDirtyEventArgs
            RaiseEvent Dirty(Me, e)
            Return e.Dirty
        End Get
    End Property

    Private Sub ApplyPage() Implements Outlook.PropertyPage.Apply
        RaiseEvent Apply(Me, EventArgs.Empty)
    End Sub
End Class
