Imports System.Windows.Forms
Imports System.ComponentModel
Imports AddinExpress.MSO

<System.Runtime.InteropServices.Guid("A8D20B1F-1945-4F0C-9939-F367E9D3D749"), System.Runtime.InteropServices.ProgId("VirtualOfficeAddin.AddinModule")>
Partial Public Class AddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    Friend WithEvents Icons_VirtualOffice As ImageList
    Friend WithEvents VoExplorerCommandBar As AddinExpress.MSO.ADXOlExplorerCommandBar
    Friend WithEvents VoExplorerCtcCommandBarButton As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorCommandBar As AddinExpress.MSO.ADXOlInspectorCommandBar
    Friend WithEvents VoInspectorCtcCommandBarButton As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoExplorerCtcCommandBarPopup As AddinExpress.MSO.ADXCommandBarPopup
    Friend WithEvents VoExplorerButtonBusPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoExplorerButtonHomePhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoExplorerButtonMobilePhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextMenu As AddinExpress.MSO.ADXContextMenu
    Friend WithEvents VoOutlookEvents As AddinExpress.MSO.ADXOutlookAppEvents
    Friend WithEvents VoExplorerButtonBus2Phone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoExplorerButtonHome2Phone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoExplorerButtonCallbackPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoExplorerButtonCarPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoExplorerButtonCompanyPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoExplorerButtonPrimaryPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoExplorerButtonRadioPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoExplorerButtonTtyTtdPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoExplorerButtonAssistantPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoExplorerButtonOtherPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorCtcCommandBarPopup As AddinExpress.MSO.ADXCommandBarPopup
    Friend WithEvents VoInspectorButtonBusPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorButtonBus2Phone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorButtonHomePhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorButtonHome2Phone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorButtonMobilePhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorButtonCallbackPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorButtonCarPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorButtonCompanyPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorButtonPrimaryPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorButtonRadioPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorButtonTtyTtdPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorButtonAssistantPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoInspectorButtonOtherPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonBusPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonBus2Phone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonHomePhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonHome2Phone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonMobilePhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonCallbackPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonCarPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonCompanyPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonPrimaryPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonRadioPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonTtyTtdPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonAssistantPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextButtonOtherPhone As AddinExpress.MSO.ADXCommandBarButton
    Friend WithEvents VoContextPopup As AddinExpress.MSO.ADXCommandBarPopup
    Friend WithEvents VoContextSeperatorButton As ADXCommandBarButton
    Friend WithEvents VoRibbonTab As AddinExpress.MSO.ADXRibbonTab
    Friend WithEvents VoRibbonGroup As AddinExpress.MSO.ADXRibbonGroup
    Friend WithEvents VoRibbonButton_Default As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonPopup As AddinExpress.MSO.ADXRibbonMenu
    Friend WithEvents VoRibbonButtonBusPhone As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonButtonBus2Phone As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonButtonHomePhone As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonButtonHome2Phone As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonButtonMobilePhone As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonButtonCallbackPhone As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonButtonCarPhone As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonButtonCompanyPhone As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonButtonPrimaryPhone As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonButtonRadioPhone As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonButtonTtyTtdPhone As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonButtonAssistantPhone As AddinExpress.MSO.ADXRibbonButton
    Friend WithEvents VoRibbonButtonOtherPhone As AddinExpress.MSO.ADXRibbonButton

    Private components As System.ComponentModel.IContainer

    Private ContactsEvents As OutlookContactsEventsClass
End Class
