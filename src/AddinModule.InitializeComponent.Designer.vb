Option Strict Off
Option Explicit On
Partial Public Class AddinModule
	Inherits AddinExpress.MSO.ADXAddinModule

	'NOTE: The following procedure is required by AddinExpress AddIn Designer
    'It can be modified using the AddinExpress AddIn Designer.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddinModule))
        Me.Icons_VirtualOffice = New System.Windows.Forms.ImageList(Me.components)
        Me.VoExplorerCommandBar = New AddinExpress.MSO.ADXOlExplorerCommandBar(Me.components)
        Me.VoExplorerCtcCommandBarButton = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerCtcCommandBarPopup = New AddinExpress.MSO.ADXCommandBarPopup(Me.components)
        Me.VoExplorerButtonBusPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerButtonBus2Phone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerButtonHomePhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerButtonHome2Phone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerButtonMobilePhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerButtonCallbackPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerButtonCarPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerButtonCompanyPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerButtonPrimaryPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerButtonRadioPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerButtonTtyTtdPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerButtonAssistantPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoExplorerButtonOtherPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorCommandBar = New AddinExpress.MSO.ADXOlInspectorCommandBar(Me.components)
        Me.VoInspectorCtcCommandBarButton = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorCtcCommandBarPopup = New AddinExpress.MSO.ADXCommandBarPopup(Me.components)
        Me.VoInspectorButtonBusPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorButtonBus2Phone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorButtonHomePhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorButtonHome2Phone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorButtonMobilePhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorButtonCallbackPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorButtonCarPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorButtonCompanyPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorButtonPrimaryPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorButtonRadioPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorButtonTtyTtdPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorButtonAssistantPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoInspectorButtonOtherPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextMenu = New AddinExpress.MSO.ADXContextMenu(Me.components)
        Me.VoContextPopup = New AddinExpress.MSO.ADXCommandBarPopup(Me.components)
        Me.VoContextButtonBusPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextButtonBus2Phone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextButtonHomePhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextButtonHome2Phone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextButtonMobilePhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextButtonCallbackPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextButtonCarPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextButtonCompanyPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextButtonPrimaryPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextButtonRadioPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextButtonTtyTtdPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextButtonAssistantPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextButtonOtherPhone = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoContextSeperatorButton = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.VoOutlookEvents = New AddinExpress.MSO.ADXOutlookAppEvents(Me.components)
        Me.VoRibbonTab = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.VoRibbonGroup = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.VoRibbonButton_Default = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonPopup = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.VoRibbonButtonBusPhone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonButtonBus2Phone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonButtonHomePhone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonButtonHome2Phone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonButtonMobilePhone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonButtonCallbackPhone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonButtonCarPhone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonButtonCompanyPhone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonButtonPrimaryPhone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonButtonRadioPhone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonButtonTtyTtdPhone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonButtonAssistantPhone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.VoRibbonButtonOtherPhone = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        '
        'Icons_VirtualOffice
        '
        Me.Icons_VirtualOffice.ImageStream = CType(resources.GetObject("Icons_VirtualOffice.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Icons_VirtualOffice.TransparentColor = System.Drawing.Color.Transparent
        Me.Icons_VirtualOffice.Images.SetKeyName(0, "V_16x16.bmp")
        Me.Icons_VirtualOffice.Images.SetKeyName(1, "V_32x32.bmp")
        Me.Icons_VirtualOffice.Images.SetKeyName(2, "V_64x64.bmp")
        '
        'VoExplorerCommandBar
        '
        Me.VoExplorerCommandBar.CommandBarName = "Virtual Office"
        Me.VoExplorerCommandBar.CommandBarTag = "eb34715d-a754-49ad-8b6d-4c192eba9439"
        Me.VoExplorerCommandBar.Controls.Add(Me.VoExplorerCtcCommandBarButton)
        Me.VoExplorerCommandBar.Controls.Add(Me.VoExplorerCtcCommandBarPopup)
        Me.VoExplorerCommandBar.ItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoExplorerCommandBar.Temporary = True
        Me.VoExplorerCommandBar.UpdateCounter = 22
        '
        'VoExplorerCtcCommandBarButton
        '
        Me.VoExplorerCtcCommandBarButton.Caption = "Click-to-Call"
        Me.VoExplorerCtcCommandBarButton.ControlTag = "7503394e-d052-4e79-b240-7b62d6701321"
        Me.VoExplorerCtcCommandBarButton.Image = 0
        Me.VoExplorerCtcCommandBarButton.ImageList = Me.Icons_VirtualOffice
        Me.VoExplorerCtcCommandBarButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerCtcCommandBarButton.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIcon
        Me.VoExplorerCtcCommandBarButton.Temporary = True
        Me.VoExplorerCtcCommandBarButton.TooltipText = "Call Default Business or Home Phone Number"
        Me.VoExplorerCtcCommandBarButton.UpdateCounter = 54
        '
        'VoExplorerCtcCommandBarPopup
        '
        Me.VoExplorerCtcCommandBarPopup.Caption = "Virtual Office Click-to-Call"
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonBusPhone)
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonBus2Phone)
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonHomePhone)
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonHome2Phone)
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonMobilePhone)
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonCallbackPhone)
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonCarPhone)
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonCompanyPhone)
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonPrimaryPhone)
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonRadioPhone)
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonTtyTtdPhone)
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonAssistantPhone)
        Me.VoExplorerCtcCommandBarPopup.Controls.Add(Me.VoExplorerButtonOtherPhone)
        Me.VoExplorerCtcCommandBarPopup.ControlTag = "b1b178b6-31f5-44a6-b98a-c4a3f9047727"
        Me.VoExplorerCtcCommandBarPopup.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoExplorerCtcCommandBarPopup.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoExplorerCtcCommandBarPopup.OlItemTypeAction = AddinExpress.MSO.ADXOLItemTypeAction.adxOLItemTypeActionDisable
        Me.VoExplorerCtcCommandBarPopup.Temporary = True
        Me.VoExplorerCtcCommandBarPopup.UpdateCounter = 12
        '
        'VoExplorerButtonBusPhone
        '
        Me.VoExplorerButtonBusPhone.Caption = "Business:  "
        Me.VoExplorerButtonBusPhone.ControlTag = "a9c0411c-534d-4bab-8f58-95713f3da4b8"
        Me.VoExplorerButtonBusPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonBusPhone.Temporary = True
        Me.VoExplorerButtonBusPhone.UpdateCounter = 7
        Me.VoExplorerButtonBusPhone.Visible = False
        '
        'VoExplorerButtonBus2Phone
        '
        Me.VoExplorerButtonBus2Phone.Caption = "Business 2:"
        Me.VoExplorerButtonBus2Phone.ControlTag = "a268d042-b4d5-4ce4-83bc-7d5e06d2f905"
        Me.VoExplorerButtonBus2Phone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonBus2Phone.Temporary = True
        Me.VoExplorerButtonBus2Phone.UpdateCounter = 3
        Me.VoExplorerButtonBus2Phone.Visible = False
        '
        'VoExplorerButtonHomePhone
        '
        Me.VoExplorerButtonHomePhone.Caption = "Home:  "
        Me.VoExplorerButtonHomePhone.ControlTag = "a1fecbc9-c9cb-43f9-b350-e887a3dce584"
        Me.VoExplorerButtonHomePhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonHomePhone.Temporary = True
        Me.VoExplorerButtonHomePhone.UpdateCounter = 5
        Me.VoExplorerButtonHomePhone.Visible = False
        '
        'VoExplorerButtonHome2Phone
        '
        Me.VoExplorerButtonHome2Phone.Caption = "Home 2:  "
        Me.VoExplorerButtonHome2Phone.ControlTag = "a6ca5d47-f1ef-4d38-9e9c-5ae059e0a72b"
        Me.VoExplorerButtonHome2Phone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonHome2Phone.Temporary = True
        Me.VoExplorerButtonHome2Phone.UpdateCounter = 4
        Me.VoExplorerButtonHome2Phone.Visible = False
        '
        'VoExplorerButtonMobilePhone
        '
        Me.VoExplorerButtonMobilePhone.Caption = "Mobile:  "
        Me.VoExplorerButtonMobilePhone.ControlTag = "28d2d106-8279-4dd0-8fde-9aa890d4eb39"
        Me.VoExplorerButtonMobilePhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonMobilePhone.Temporary = True
        Me.VoExplorerButtonMobilePhone.UpdateCounter = 5
        Me.VoExplorerButtonMobilePhone.Visible = False
        '
        'VoExplorerButtonCallbackPhone
        '
        Me.VoExplorerButtonCallbackPhone.Caption = "Callback:  "
        Me.VoExplorerButtonCallbackPhone.ControlTag = "b9d0b7b0-ca13-4629-8c24-2fdce4230d75"
        Me.VoExplorerButtonCallbackPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonCallbackPhone.Temporary = True
        Me.VoExplorerButtonCallbackPhone.UpdateCounter = 4
        Me.VoExplorerButtonCallbackPhone.Visible = False
        '
        'VoExplorerButtonCarPhone
        '
        Me.VoExplorerButtonCarPhone.Caption = "Car:  "
        Me.VoExplorerButtonCarPhone.ControlTag = "1b5e58f0-d656-4e7d-b765-74daa564a1df"
        Me.VoExplorerButtonCarPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonCarPhone.Temporary = True
        Me.VoExplorerButtonCarPhone.UpdateCounter = 3
        Me.VoExplorerButtonCarPhone.Visible = False
        '
        'VoExplorerButtonCompanyPhone
        '
        Me.VoExplorerButtonCompanyPhone.Caption = "Company:  "
        Me.VoExplorerButtonCompanyPhone.ControlTag = "865f3f4b-31ca-4cc3-97d3-b8bcec1e681e"
        Me.VoExplorerButtonCompanyPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonCompanyPhone.Temporary = True
        Me.VoExplorerButtonCompanyPhone.UpdateCounter = 4
        Me.VoExplorerButtonCompanyPhone.Visible = False
        '
        'VoExplorerButtonPrimaryPhone
        '
        Me.VoExplorerButtonPrimaryPhone.Caption = "Primary:  "
        Me.VoExplorerButtonPrimaryPhone.ControlTag = "7e812a44-d054-4156-a319-6834772bd4e6"
        Me.VoExplorerButtonPrimaryPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonPrimaryPhone.Temporary = True
        Me.VoExplorerButtonPrimaryPhone.UpdateCounter = 3
        Me.VoExplorerButtonPrimaryPhone.Visible = False
        '
        'VoExplorerButtonRadioPhone
        '
        Me.VoExplorerButtonRadioPhone.Caption = "Radio:  "
        Me.VoExplorerButtonRadioPhone.ControlTag = "65bb1e54-4527-40d9-902a-dc9b421ae41c"
        Me.VoExplorerButtonRadioPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonRadioPhone.Temporary = True
        Me.VoExplorerButtonRadioPhone.UpdateCounter = 3
        Me.VoExplorerButtonRadioPhone.Visible = False
        '
        'VoExplorerButtonTtyTtdPhone
        '
        Me.VoExplorerButtonTtyTtdPhone.Caption = "TTY TTD:"
        Me.VoExplorerButtonTtyTtdPhone.ControlTag = "536872cb-31c1-4e91-a463-d489da342914"
        Me.VoExplorerButtonTtyTtdPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonTtyTtdPhone.Temporary = True
        Me.VoExplorerButtonTtyTtdPhone.UpdateCounter = 3
        Me.VoExplorerButtonTtyTtdPhone.Visible = False
        '
        'VoExplorerButtonAssistantPhone
        '
        Me.VoExplorerButtonAssistantPhone.Caption = "Assistant:  "
        Me.VoExplorerButtonAssistantPhone.ControlTag = "3f76684b-e905-4dea-b8a3-b75d2f4f1269"
        Me.VoExplorerButtonAssistantPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonAssistantPhone.Temporary = True
        Me.VoExplorerButtonAssistantPhone.UpdateCounter = 4
        Me.VoExplorerButtonAssistantPhone.Visible = False
        '
        'VoExplorerButtonOtherPhone
        '
        Me.VoExplorerButtonOtherPhone.Caption = "Other:  "
        Me.VoExplorerButtonOtherPhone.ControlTag = "55f6417b-c706-4429-9cde-6e288af5b456"
        Me.VoExplorerButtonOtherPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoExplorerButtonOtherPhone.Temporary = True
        Me.VoExplorerButtonOtherPhone.UpdateCounter = 3
        Me.VoExplorerButtonOtherPhone.Visible = False
        '
        'VoInspectorCommandBar
        '
        Me.VoInspectorCommandBar.CommandBarName = "Virtual Office"
        Me.VoInspectorCommandBar.CommandBarTag = "2faa0aa6-8ddc-41f7-b79a-f5c903952652"
        Me.VoInspectorCommandBar.Controls.Add(Me.VoInspectorCtcCommandBarButton)
        Me.VoInspectorCommandBar.Controls.Add(Me.VoInspectorCtcCommandBarPopup)
        Me.VoInspectorCommandBar.ItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoInspectorCommandBar.Temporary = True
        Me.VoInspectorCommandBar.UpdateCounter = 26
        '
        'VoInspectorCtcCommandBarButton
        '
        Me.VoInspectorCtcCommandBarButton.Caption = "Click-to-Call"
        Me.VoInspectorCtcCommandBarButton.ControlTag = "3dc7352c-8736-48cf-9511-cab6d7b77913"
        Me.VoInspectorCtcCommandBarButton.Image = 0
        Me.VoInspectorCtcCommandBarButton.ImageList = Me.Icons_VirtualOffice
        Me.VoInspectorCtcCommandBarButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorCtcCommandBarButton.Style = AddinExpress.MSO.ADXMsoButtonStyle.adxMsoButtonIcon
        Me.VoInspectorCtcCommandBarButton.Temporary = True
        Me.VoInspectorCtcCommandBarButton.TooltipText = "Call Default Business or Home Phone Number"
        Me.VoInspectorCtcCommandBarButton.UpdateCounter = 21
        '
        'VoInspectorCtcCommandBarPopup
        '
        Me.VoInspectorCtcCommandBarPopup.Caption = "Virtual Office Click-to-Call"
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonBusPhone)
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonBus2Phone)
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonHomePhone)
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonHome2Phone)
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonMobilePhone)
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonCallbackPhone)
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonCarPhone)
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonCompanyPhone)
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonPrimaryPhone)
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonRadioPhone)
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonTtyTtdPhone)
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonAssistantPhone)
        Me.VoInspectorCtcCommandBarPopup.Controls.Add(Me.VoInspectorButtonOtherPhone)
        Me.VoInspectorCtcCommandBarPopup.ControlTag = "9b5fd712-b422-48a7-bede-b86fefa54ae2"
        Me.VoInspectorCtcCommandBarPopup.Temporary = True
        Me.VoInspectorCtcCommandBarPopup.UpdateCounter = 3
        '
        'VoInspectorButtonBusPhone
        '
        Me.VoInspectorButtonBusPhone.Caption = "Business:  "
        Me.VoInspectorButtonBusPhone.ControlTag = "c911d803-85f9-4232-8cae-aada770a928c"
        Me.VoInspectorButtonBusPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonBusPhone.Temporary = True
        Me.VoInspectorButtonBusPhone.UpdateCounter = 5
        Me.VoInspectorButtonBusPhone.Visible = False
        '
        'VoInspectorButtonBus2Phone
        '
        Me.VoInspectorButtonBus2Phone.Caption = "Business 2:  "
        Me.VoInspectorButtonBus2Phone.ControlTag = "938beef6-f5bf-4e06-954e-9c76505347a7"
        Me.VoInspectorButtonBus2Phone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonBus2Phone.Temporary = True
        Me.VoInspectorButtonBus2Phone.UpdateCounter = 3
        Me.VoInspectorButtonBus2Phone.Visible = False
        '
        'VoInspectorButtonHomePhone
        '
        Me.VoInspectorButtonHomePhone.Caption = "Home:  "
        Me.VoInspectorButtonHomePhone.ControlTag = "6585c19e-fa2e-4a73-ac98-e5595d5a6d22"
        Me.VoInspectorButtonHomePhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonHomePhone.Temporary = True
        Me.VoInspectorButtonHomePhone.UpdateCounter = 3
        Me.VoInspectorButtonHomePhone.Visible = False
        '
        'VoInspectorButtonHome2Phone
        '
        Me.VoInspectorButtonHome2Phone.Caption = "Home 2:  "
        Me.VoInspectorButtonHome2Phone.ControlTag = "0fa3a4a3-2812-4fff-a69b-678240ac3e5f"
        Me.VoInspectorButtonHome2Phone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonHome2Phone.Temporary = True
        Me.VoInspectorButtonHome2Phone.UpdateCounter = 3
        Me.VoInspectorButtonHome2Phone.Visible = False
        '
        'VoInspectorButtonMobilePhone
        '
        Me.VoInspectorButtonMobilePhone.Caption = "Mobile:  "
        Me.VoInspectorButtonMobilePhone.ControlTag = "d9924241-3630-40de-88b4-82dbc73ee97e"
        Me.VoInspectorButtonMobilePhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonMobilePhone.Temporary = True
        Me.VoInspectorButtonMobilePhone.UpdateCounter = 3
        Me.VoInspectorButtonMobilePhone.Visible = False
        '
        'VoInspectorButtonCallbackPhone
        '
        Me.VoInspectorButtonCallbackPhone.Caption = "Callback:  "
        Me.VoInspectorButtonCallbackPhone.ControlTag = "0eb34ee3-4df0-495f-9ef9-cbc18922abb7"
        Me.VoInspectorButtonCallbackPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonCallbackPhone.Temporary = True
        Me.VoInspectorButtonCallbackPhone.UpdateCounter = 3
        Me.VoInspectorButtonCallbackPhone.Visible = False
        '
        'VoInspectorButtonCarPhone
        '
        Me.VoInspectorButtonCarPhone.Caption = "Car:  "
        Me.VoInspectorButtonCarPhone.ControlTag = "f1e05ff6-84ea-4157-97a7-e5bdc90e54ac"
        Me.VoInspectorButtonCarPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonCarPhone.Temporary = True
        Me.VoInspectorButtonCarPhone.UpdateCounter = 3
        Me.VoInspectorButtonCarPhone.Visible = False
        '
        'VoInspectorButtonCompanyPhone
        '
        Me.VoInspectorButtonCompanyPhone.Caption = "Company:  "
        Me.VoInspectorButtonCompanyPhone.ControlTag = "5c95d4cf-8910-46cc-b02b-363a370a8583"
        Me.VoInspectorButtonCompanyPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonCompanyPhone.Temporary = True
        Me.VoInspectorButtonCompanyPhone.UpdateCounter = 3
        Me.VoInspectorButtonCompanyPhone.Visible = False
        '
        'VoInspectorButtonPrimaryPhone
        '
        Me.VoInspectorButtonPrimaryPhone.Caption = "Primary:  "
        Me.VoInspectorButtonPrimaryPhone.ControlTag = "6ed9914e-0e02-4f37-a0c4-990fa2b34d41"
        Me.VoInspectorButtonPrimaryPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonPrimaryPhone.Temporary = True
        Me.VoInspectorButtonPrimaryPhone.UpdateCounter = 3
        Me.VoInspectorButtonPrimaryPhone.Visible = False
        '
        'VoInspectorButtonRadioPhone
        '
        Me.VoInspectorButtonRadioPhone.Caption = "Radio:  "
        Me.VoInspectorButtonRadioPhone.ControlTag = "228fafa5-87c4-446b-83e1-2391c69903a4"
        Me.VoInspectorButtonRadioPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonRadioPhone.Temporary = True
        Me.VoInspectorButtonRadioPhone.UpdateCounter = 4
        Me.VoInspectorButtonRadioPhone.Visible = False
        '
        'VoInspectorButtonTtyTtdPhone
        '
        Me.VoInspectorButtonTtyTtdPhone.Caption = "TTY TTD:"
        Me.VoInspectorButtonTtyTtdPhone.ControlTag = "f0d73455-05ad-4282-ab63-b692e708dcd7"
        Me.VoInspectorButtonTtyTtdPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonTtyTtdPhone.Temporary = True
        Me.VoInspectorButtonTtyTtdPhone.UpdateCounter = 3
        Me.VoInspectorButtonTtyTtdPhone.Visible = False
        '
        'VoInspectorButtonAssistantPhone
        '
        Me.VoInspectorButtonAssistantPhone.Caption = "Assistant:  "
        Me.VoInspectorButtonAssistantPhone.ControlTag = "711c72a2-4a45-41ee-a527-fb3d4215c4ff"
        Me.VoInspectorButtonAssistantPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonAssistantPhone.Temporary = True
        Me.VoInspectorButtonAssistantPhone.UpdateCounter = 3
        Me.VoInspectorButtonAssistantPhone.Visible = False
        '
        'VoInspectorButtonOtherPhone
        '
        Me.VoInspectorButtonOtherPhone.Caption = "Other:  "
        Me.VoInspectorButtonOtherPhone.ControlTag = "ab886836-9a11-444f-b756-135931a46064"
        Me.VoInspectorButtonOtherPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoInspectorButtonOtherPhone.Temporary = True
        Me.VoInspectorButtonOtherPhone.UpdateCounter = 3
        Me.VoInspectorButtonOtherPhone.Visible = False
        '
        'VoContextMenu
        '
        Me.VoContextMenu.CommandBarName = "Context Menu"
        Me.VoContextMenu.CommandBarTag = "c24c0fa6-8b7f-4475-a7fd-f4b6a27820bc"
        Me.VoContextMenu.Controls.Add(Me.VoContextPopup)
        Me.VoContextMenu.Controls.Add(Me.VoContextSeperatorButton)
        Me.VoContextMenu.SupportedApp = AddinExpress.MSO.ADXOfficeHostApp.ohaOutlook
        Me.VoContextMenu.SupportedApps = AddinExpress.MSO.ADXOfficeHostApp.ohaOutlook
        Me.VoContextMenu.Temporary = True
        Me.VoContextMenu.UpdateCounter = 33
        Me.VoContextMenu.UseForRibbon = True
        '
        'VoContextPopup
        '
        Me.VoContextPopup.Before = 1
        Me.VoContextPopup.BeginGroup = True
        Me.VoContextPopup.Caption = "Virtual Office Click-to-Call"
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonBusPhone)
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonBus2Phone)
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonHomePhone)
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonHome2Phone)
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonMobilePhone)
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonCallbackPhone)
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonCarPhone)
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonCompanyPhone)
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonPrimaryPhone)
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonRadioPhone)
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonTtyTtdPhone)
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonAssistantPhone)
        Me.VoContextPopup.Controls.Add(Me.VoContextButtonOtherPhone)
        Me.VoContextPopup.ControlTag = "d8bdd31d-2ef9-4f03-96d7-15ac8708205a"
        Me.VoContextPopup.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextPopup.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextPopup.OlItemTypeAction = AddinExpress.MSO.ADXOLItemTypeAction.adxOLItemTypeActionHide
        Me.VoContextPopup.Priority = 5
        Me.VoContextPopup.Temporary = True
        Me.VoContextPopup.UpdateCounter = 30
        Me.VoContextPopup.Visible = False
        '
        'VoContextButtonBusPhone
        '
        Me.VoContextButtonBusPhone.Caption = "Business:  "
        Me.VoContextButtonBusPhone.ControlTag = "630c21a9-d47d-4b30-bf8a-8bd24164393c"
        Me.VoContextButtonBusPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonBusPhone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonBusPhone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonBusPhone.Temporary = True
        Me.VoContextButtonBusPhone.UpdateCounter = 16
        Me.VoContextButtonBusPhone.Visible = False
        '
        'VoContextButtonBus2Phone
        '
        Me.VoContextButtonBus2Phone.Caption = "Business 2:  "
        Me.VoContextButtonBus2Phone.ControlTag = "aa89c1f5-fe91-4062-85b6-43590c26c8ca"
        Me.VoContextButtonBus2Phone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonBus2Phone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonBus2Phone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonBus2Phone.Temporary = True
        Me.VoContextButtonBus2Phone.UpdateCounter = 5
        Me.VoContextButtonBus2Phone.Visible = False
        '
        'VoContextButtonHomePhone
        '
        Me.VoContextButtonHomePhone.Caption = "Home:  "
        Me.VoContextButtonHomePhone.ControlTag = "b409738c-1ee0-43b7-a6a0-bd291cf9f804"
        Me.VoContextButtonHomePhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonHomePhone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonHomePhone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonHomePhone.Temporary = True
        Me.VoContextButtonHomePhone.UpdateCounter = 5
        Me.VoContextButtonHomePhone.Visible = False
        '
        'VoContextButtonHome2Phone
        '
        Me.VoContextButtonHome2Phone.Caption = "Home 2:  "
        Me.VoContextButtonHome2Phone.ControlTag = "0947c3ec-d9d7-4531-bb15-5d5f3dda6243"
        Me.VoContextButtonHome2Phone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonHome2Phone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonHome2Phone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonHome2Phone.Temporary = True
        Me.VoContextButtonHome2Phone.UpdateCounter = 5
        Me.VoContextButtonHome2Phone.Visible = False
        '
        'VoContextButtonMobilePhone
        '
        Me.VoContextButtonMobilePhone.Caption = "Mobile:  "
        Me.VoContextButtonMobilePhone.ControlTag = "b686ec81-ef1f-418c-9ec1-451c9bbec46a"
        Me.VoContextButtonMobilePhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonMobilePhone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonMobilePhone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonMobilePhone.Temporary = True
        Me.VoContextButtonMobilePhone.UpdateCounter = 5
        Me.VoContextButtonMobilePhone.Visible = False
        '
        'VoContextButtonCallbackPhone
        '
        Me.VoContextButtonCallbackPhone.Caption = "Callback:  "
        Me.VoContextButtonCallbackPhone.ControlTag = "efcca48c-67e0-4e35-8f22-1a3e4a1b2ec8"
        Me.VoContextButtonCallbackPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonCallbackPhone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonCallbackPhone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonCallbackPhone.Temporary = True
        Me.VoContextButtonCallbackPhone.UpdateCounter = 5
        Me.VoContextButtonCallbackPhone.Visible = False
        '
        'VoContextButtonCarPhone
        '
        Me.VoContextButtonCarPhone.Caption = "Car: "
        Me.VoContextButtonCarPhone.ControlTag = "8b963ecc-9cf4-4e64-998f-01dbc169bee1"
        Me.VoContextButtonCarPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonCarPhone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonCarPhone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonCarPhone.Temporary = True
        Me.VoContextButtonCarPhone.UpdateCounter = 6
        Me.VoContextButtonCarPhone.Visible = False
        '
        'VoContextButtonCompanyPhone
        '
        Me.VoContextButtonCompanyPhone.Caption = "Company: "
        Me.VoContextButtonCompanyPhone.ControlTag = "0a6a3e1b-a844-4137-9b68-5acf55b762c3"
        Me.VoContextButtonCompanyPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonCompanyPhone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonCompanyPhone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonCompanyPhone.Temporary = True
        Me.VoContextButtonCompanyPhone.UpdateCounter = 5
        Me.VoContextButtonCompanyPhone.Visible = False
        '
        'VoContextButtonPrimaryPhone
        '
        Me.VoContextButtonPrimaryPhone.Caption = "Primary: "
        Me.VoContextButtonPrimaryPhone.ControlTag = "00570387-54c9-4dec-b715-addf5ae9a5b9"
        Me.VoContextButtonPrimaryPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonPrimaryPhone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonPrimaryPhone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonPrimaryPhone.Temporary = True
        Me.VoContextButtonPrimaryPhone.UpdateCounter = 6
        Me.VoContextButtonPrimaryPhone.Visible = False
        '
        'VoContextButtonRadioPhone
        '
        Me.VoContextButtonRadioPhone.Caption = "Radio:  "
        Me.VoContextButtonRadioPhone.ControlTag = "b251c87c-038a-4323-88c8-92fad021d87e"
        Me.VoContextButtonRadioPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonRadioPhone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonRadioPhone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonRadioPhone.Temporary = True
        Me.VoContextButtonRadioPhone.UpdateCounter = 5
        Me.VoContextButtonRadioPhone.Visible = False
        '
        'VoContextButtonTtyTtdPhone
        '
        Me.VoContextButtonTtyTtdPhone.Caption = "TTY TTD: "
        Me.VoContextButtonTtyTtdPhone.ControlTag = "03918efc-3533-47f0-bafe-0b9f26bb657b"
        Me.VoContextButtonTtyTtdPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonTtyTtdPhone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonTtyTtdPhone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonTtyTtdPhone.Temporary = True
        Me.VoContextButtonTtyTtdPhone.UpdateCounter = 5
        Me.VoContextButtonTtyTtdPhone.Visible = False
        '
        'VoContextButtonAssistantPhone
        '
        Me.VoContextButtonAssistantPhone.Caption = "Assistant: "
        Me.VoContextButtonAssistantPhone.ControlTag = "5ac0e91c-367e-4ba8-92b9-b9ecf2ff534f"
        Me.VoContextButtonAssistantPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonAssistantPhone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonAssistantPhone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonAssistantPhone.Temporary = True
        Me.VoContextButtonAssistantPhone.UpdateCounter = 5
        Me.VoContextButtonAssistantPhone.Visible = False
        '
        'VoContextButtonOtherPhone
        '
        Me.VoContextButtonOtherPhone.Caption = "Other: "
        Me.VoContextButtonOtherPhone.ControlTag = "1d1ecd25-dd51-455f-b778-c54c041fd0a2"
        Me.VoContextButtonOtherPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextButtonOtherPhone.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextButtonOtherPhone.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextButtonOtherPhone.Temporary = True
        Me.VoContextButtonOtherPhone.UpdateCounter = 5
        Me.VoContextButtonOtherPhone.Visible = False
        '
        'VoContextSeperatorButton
        '
        Me.VoContextSeperatorButton.AfterID = 1
        Me.VoContextSeperatorButton.BeginGroup = True
        Me.VoContextSeperatorButton.ControlTag = "2c93efd8-aca4-466d-842a-ccc187051fdd"
        Me.VoContextSeperatorButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoContextSeperatorButton.OlExplorerItemTypes = CType(4, AddinExpress.MSO.ADXOlExplorerItemTypes)
        Me.VoContextSeperatorButton.OlInspectorItemTypes = CType(128L, AddinExpress.MSO.ADXOlInspectorItemTypes)
        Me.VoContextSeperatorButton.OlItemTypeAction = AddinExpress.MSO.ADXOLItemTypeAction.adxOLItemTypeActionHide
        Me.VoContextSeperatorButton.Temporary = True
        Me.VoContextSeperatorButton.UpdateCounter = 16
        Me.VoContextSeperatorButton.Visible = False
        '
        'VoOutlookEvents
        '
        '
        'VoRibbonTab
        '
        Me.VoRibbonTab.Caption = "Contact"
        Me.VoRibbonTab.Controls.Add(Me.VoRibbonGroup)
        Me.VoRibbonTab.Id = "adxRibbonTab_0f1ae925621244558a4cbc98a4d14f5b"
        Me.VoRibbonTab.IdMso = "TabContact"
        Me.VoRibbonTab.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonGroup
        '
        Me.VoRibbonGroup.Caption = "Virtual Office"
        Me.VoRibbonGroup.Controls.Add(Me.VoRibbonButton_Default)
        Me.VoRibbonGroup.Controls.Add(Me.VoRibbonPopup)
        Me.VoRibbonGroup.Id = "adxRibbonGroup_2af7c29eef004526a6c3bae83a0e5b5e"
        Me.VoRibbonGroup.InsertBeforeIdMso = "GroupCommunicate"
        Me.VoRibbonGroup.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        Me.VoRibbonGroup.SuperTip = "Virtual Office"
        '
        'VoRibbonButton_Default
        '
        Me.VoRibbonButton_Default.Id = "adxRibbonButton_cf3de3a27db647a088580a12ed9248e4"
        Me.VoRibbonButton_Default.Image = 0
        Me.VoRibbonButton_Default.ImageList = Me.Icons_VirtualOffice
        Me.VoRibbonButton_Default.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButton_Default.KeyTip = "Cal"
        Me.VoRibbonButton_Default.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        Me.VoRibbonButton_Default.Size = CType(1, AddinExpress.MSO.ADXRibbonXControlSize)
        Me.VoRibbonButton_Default.SuperTip = "Call Default Business or Home Phone Number"
        '
        'VoRibbonPopup
        '
        Me.VoRibbonPopup.Caption = "Click-to-Call"
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonBusPhone)
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonBus2Phone)
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonHomePhone)
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonHome2Phone)
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonMobilePhone)
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonCallbackPhone)
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonCarPhone)
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonCompanyPhone)
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonPrimaryPhone)
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonRadioPhone)
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonTtyTtdPhone)
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonAssistantPhone)
        Me.VoRibbonPopup.Controls.Add(Me.VoRibbonButtonOtherPhone)
        Me.VoRibbonPopup.Id = "adxRibbonMenu_10c9209d48b54670a26a5437d0d36117"
        Me.VoRibbonPopup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonPopup.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonBusPhone
        '
        Me.VoRibbonButtonBusPhone.Caption = "Business: "
        Me.VoRibbonButtonBusPhone.Id = "adxRibbonButton_790c1e91d03d4e45a12dbcaa1a53dff9"
        Me.VoRibbonButtonBusPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonBusPhone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonBus2Phone
        '
        Me.VoRibbonButtonBus2Phone.Caption = "Business 2:  "
        Me.VoRibbonButtonBus2Phone.Id = "adxRibbonButton_4067992a1b1b45caa9a78d805bc1a210"
        Me.VoRibbonButtonBus2Phone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonBus2Phone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonHomePhone
        '
        Me.VoRibbonButtonHomePhone.Caption = "Home: "
        Me.VoRibbonButtonHomePhone.Id = "adxRibbonButton_65b624174ff447e0806f69d158444a58"
        Me.VoRibbonButtonHomePhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonHomePhone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonHome2Phone
        '
        Me.VoRibbonButtonHome2Phone.Caption = "Home 2:"
        Me.VoRibbonButtonHome2Phone.Id = "adxRibbonButton_15ae66544fea4b918acacf1f267e8094"
        Me.VoRibbonButtonHome2Phone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonHome2Phone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonMobilePhone
        '
        Me.VoRibbonButtonMobilePhone.Caption = "Mobile: "
        Me.VoRibbonButtonMobilePhone.Id = "adxRibbonButton_78774ec9172849c3bc5f288b458808a3"
        Me.VoRibbonButtonMobilePhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonMobilePhone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonCallbackPhone
        '
        Me.VoRibbonButtonCallbackPhone.Caption = "Callback: "
        Me.VoRibbonButtonCallbackPhone.Id = "adxRibbonButton_8702b2541c1d4b048e6d43216691bb0e"
        Me.VoRibbonButtonCallbackPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonCallbackPhone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonCarPhone
        '
        Me.VoRibbonButtonCarPhone.Caption = "Car: "
        Me.VoRibbonButtonCarPhone.Id = "adxRibbonButton_691ec71022cd4443b0a9b09852ce459e"
        Me.VoRibbonButtonCarPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonCarPhone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonCompanyPhone
        '
        Me.VoRibbonButtonCompanyPhone.Caption = "Company: "
        Me.VoRibbonButtonCompanyPhone.Id = "adxRibbonButton_04d2dd64a76d448f91ab348d7064ef82"
        Me.VoRibbonButtonCompanyPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonCompanyPhone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonPrimaryPhone
        '
        Me.VoRibbonButtonPrimaryPhone.Caption = "Primary: "
        Me.VoRibbonButtonPrimaryPhone.Id = "adxRibbonButton_c6dc4130814146e28efea2ad96d91317"
        Me.VoRibbonButtonPrimaryPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonPrimaryPhone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonRadioPhone
        '
        Me.VoRibbonButtonRadioPhone.Caption = "Radio: "
        Me.VoRibbonButtonRadioPhone.Id = "adxRibbonButton_106f65a3ca86472483a5c190e3cc07b7"
        Me.VoRibbonButtonRadioPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonRadioPhone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonTtyTtdPhone
        '
        Me.VoRibbonButtonTtyTtdPhone.Caption = "TTY TTD: "
        Me.VoRibbonButtonTtyTtdPhone.Id = "adxRibbonButton_0799fccc99594d3b9e44b6d1d0420d63"
        Me.VoRibbonButtonTtyTtdPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonTtyTtdPhone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonAssistantPhone
        '
        Me.VoRibbonButtonAssistantPhone.Caption = "Assistant: "
        Me.VoRibbonButtonAssistantPhone.Id = "adxRibbonButton_38150b2f88c040e599b4f152ad3e3f36"
        Me.VoRibbonButtonAssistantPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonAssistantPhone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'VoRibbonButtonOtherPhone
        '
        Me.VoRibbonButtonOtherPhone.Caption = "Other: "
        Me.VoRibbonButtonOtherPhone.Id = "adxRibbonButton_393a903d09de445b9586fc3f6933a4de"
        Me.VoRibbonButtonOtherPhone.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.VoRibbonButtonOtherPhone.Ribbons = CType(32L, AddinExpress.MSO.ADXRibbons)
        '
        'AddinModule
        '
        Me.AddinName = "Virtual Office Add-in"
        Me.PageTitle = "Virtual Office"
        Me.PageType = "VirtualOfficeAddin.VirtualOfficeOutlookPropertyPage"
        Me.RegisterForAllUsers = True
        Me.SupportedApps = AddinExpress.MSO.ADXOfficeHostApp.ohaOutlook

    End Sub

End Class
