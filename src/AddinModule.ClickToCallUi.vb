' These routines drive the click-to-call menus of an Outlook add-in. They fill the Explorer
' toolbar popup and the right-click context popup from one contact's telephone fields, switch the
' Explorer and Inspector/ribbon controls off, and send item clicks to ClickToCall. For each phone
' field, PopulateExplorerClickToCallUi gives a matching Explorer item and context item the same
' caption and Parameter. Each click handler later reads that Parameter back, so the number dialed
' is whatever was stored the last time the item was filled. The disable routines only hide or
' disable controls. Populating sets every item's visibility again, whatever state it was left in.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Extensibility
Imports System.Runtime.InteropServices
Imports AddinExpress.CP
Imports AddinExpress.MSO
Imports AddinExpress.XP
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class AddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

#Region "CTC Functions"

    ''' <summary>
    ''' Fills and shows the Explorer and context click-to-call items for one contact. The add-in
    ''' module's controls carry all state; nothing is returned. Every phone field follows the same
    ''' branch: a non-empty number shows both matching items with a labelled caption and the bare
    ''' number as Parameter, and an empty number hides both. The method therefore never depends on
    ''' what an earlier contact left behind. The contact must not be Nothing, since its properties
    ''' are read at once.
    ''' </summary>
    Private Sub PopulateExplorerClickToCallUi(ByVal contact As Outlook.ContactItem) ' the contact for which we activate CTC functions
        Dim toEnable As Boolean
        ' Only the business and home numbers decide whether the toolbar button is enabled. For
        ' example, a contact with only a mobile number gets a disabled button. The popup is still
        ' enabled below, with just the Mobile item visible. In Visual Basic a Nothing string
        ' compares equal to "", so an unset field counts as empty here and in every check below.
        ' Or is not short-circuiting, so both properties are read every time.
        toEnable = (contact.BusinessTelephoneNumber <> "" _
        Or contact.HomeTelephoneNumber <> "")

        If toEnable Then
            VoExplorerCtcCommandBarButton.Enabled = True
        Else
            VoExplorerCtcCommandBarButton.Enabled = False
        End If
        ' The context popup and the toolbar popup are made available for any contact, even one
        ' with no numbers. In that case every item inside them ends up hidden by the Else branches
        ' below.
        VoContextPopup.Visible = True
        VoExplorerCtcCommandBarPopup.Enabled = True
        ' The same test drives both the Explorer item and the context item, so the two menus
        ' always list the same set of numbers with identical captions.
        If contact.BusinessTelephoneNumber <> "" Then
            With VoExplorerButtonBusPhone
                ' The caption carries a label and two spaces for display, while Parameter keeps
                ' the raw field value for dialing. For example, a business number "+1 555 0100"
                ' shows as "Business:  +1 555 0100", and "+1 555 0100" alone is handed to
                ' ClickToCall.
                .Caption = "Business:  " + contact.BusinessTelephoneNumber
                .Parameter = contact.BusinessTelephoneNumber
                .Visible = True
            End With
            With VoContextButtonBusPhone
                .Caption = "Business:  " + contact.BusinessTelephoneNumber
                .Parameter = contact.BusinessTelephoneNumber
                .Visible = True
            End With
        Else
            ' Hiding is what removes an earlier contact's number from view. The Caption and
            ' Parameter are not cleared, only Visible changes, so the old values stay on the
            ' hidden items until a later contact with this field overwrites them.
            VoExplorerButtonBusPhone.Visible = False
            VoContextButtonBusPhone.Visible = False
        End If
        ' Second business number, handled with the same show-or-hide pattern. Each later block
        ' repeats it for one Outlook contact phone property.
        If contact.Business2TelephoneNumber <> "" Then
            With VoExplorerButtonBus2Phone
                .Caption = "Business 2:  " + contact.Business2TelephoneNumber
                .Parameter = contact.Business2TelephoneNumber
                .Visible = True
            End With
            With VoContextButtonBus2Phone
                .Caption = "Business 2:  " + contact.Business2TelephoneNumber
                .Parameter = contact.Business2TelephoneNumber
                .Visible = True
            End With
        Else
            VoExplorerButtonBus2Phone.Visible = False
            VoContextButtonBus2Phone.Visible = False
        End If
        If contact.HomeTelephoneNumber <> "" Then
            With VoExplorerButtonHomePhone
                .Caption = "Home:  " + contact.HomeTelephoneNumber
                .Parameter = contact.HomeTelephoneNumber
                .Visible = True
            End With
            With VoContextButtonHomePhone
                .Caption = "Home:  " + contact.HomeTelephoneNumber
                .Parameter = contact.HomeTelephoneNumber
                .Visible = True
            End With
        Else
            VoExplorerButtonHomePhone.Visible = False
            VoContextButtonHomePhone.Visible = False
        End If
        If contact.Home2TelephoneNumber <> "" Then
            With VoExplorerButtonHome2Phone
                .Caption = "Home 2:  " + contact.Home2TelephoneNumber
                .Parameter = contact.Home2TelephoneNumber
                .Visible = True
            End With
            With VoContextButtonHome2Phone
                .Caption = "Home 2:  " + contact.Home2TelephoneNumber
                .Parameter = contact.Home2TelephoneNumber
                .Visible = True
            End With
        Else
            VoExplorerButtonHome2Phone.Visible = False
            VoContextButtonHome2Phone.Visible = False
        End If
        If contact.MobileTelephoneNumber <> "" Then
            With VoExplorerButtonMobilePhone
                .Caption = "Mobile:  " + contact.MobileTelephoneNumber
                .Parameter = contact.MobileTelephoneNumber
                .Visible = True
            End With
            With VoContextButtonMobilePhone
                .Caption = "Mobile:  " + contact.MobileTelephoneNumber
                .Parameter = contact.MobileTelephoneNumber
                .Visible = True
            End With
        Else
            VoExplorerButtonMobilePhone.Visible = False
            VoContextButtonMobilePhone.Visible = False
        End If
        ' The label text is the only thing that tells the user which field a number came from.
        ' Parameter holds no field name, so two fields holding the same number dial identically.
        If contact.CallbackTelephoneNumber <> "" Then
            With VoExplorerButtonCallbackPhone
                .Caption = "Callback:  " + contact.CallbackTelephoneNumber
                .Parameter = contact.CallbackTelephoneNumber
                .Visible = True
            End With
            With VoContextButtonCallbackPhone
                .Caption = "Callback:  " + contact.CallbackTelephoneNumber
                .Parameter = contact.CallbackTelephoneNumber
                .Visible = True
            End With
        Else
            VoExplorerButtonCallbackPhone.Visible = False
            VoContextButtonCallbackPhone.Visible = False
        End If
        If contact.CarTelephoneNumber <> "" Then
            With VoExplorerButtonCarPhone
                .Caption = "Car:  " + contact.CarTelephoneNumber
                .Parameter = contact.CarTelephoneNumber
                .Visible = True
            End With
            With VoContextButtonCarPhone
                .Caption = "Car:  " + contact.CarTelephoneNumber
                .Parameter = contact.CarTelephoneNumber
                .Visible = True
            End With
        Else
            VoExplorerButtonCarPhone.Visible = False
            VoContextButtonCarPhone.Visible = False
        End If
        If contact.CompanyMainTelephoneNumber <> "" Then
            With VoExplorerButtonCompanyPhone
                .Caption = "Company:  " + contact.CompanyMainTelephoneNumber
                .Parameter = contact.CompanyMainTelephoneNumber
                .Visible = True
            End With
            With VoContextButtonCompanyPhone
                .Caption = "Company:  " + contact.CompanyMainTelephoneNumber
                .Parameter = contact.CompanyMainTelephoneNumber
                .Visible = True
            End With
        Else
            VoExplorerButtonCompanyPhone.Visible = False
            VoContextButtonCompanyPhone.Visible = False
        End If
        If contact.PrimaryTelephoneNumber <> "" Then
            With VoExplorerButtonPrimaryPhone
                .Caption = "Primary:  " + contact.PrimaryTelephoneNumber
                .Parameter = contact.PrimaryTelephoneNumber
                .Visible = True
            End With
            With VoContextButtonPrimaryPhone
                .Caption = "Primary:  " + contact.PrimaryTelephoneNumber
                .Parameter = contact.PrimaryTelephoneNumber
                .Visible = True
            End With
        Else
            VoExplorerButtonPrimaryPhone.Visible = False
            VoContextButtonPrimaryPhone.Visible = False
        End If
        If contact.RadioTelephoneNumber <> "" Then
            With VoExplorerButtonRadioPhone
                .Caption = "Radio:  " + contact.RadioTelephoneNumber
                .Parameter = contact.RadioTelephoneNumber
                .Visible = True
            End With
            With VoContextButtonRadioPhone
                .Caption = "Radio:  " + contact.RadioTelephoneNumber
                .Parameter = contact.RadioTelephoneNumber
                .Visible = True
            End With
        Else
            VoExplorerButtonRadioPhone.Visible = False
            VoContextButtonRadioPhone.Visible = False
        End If
        ' The caption label is written as it stands here. The dialed value is the
        ' TTYTDDTelephoneNumber property, not the label.
        If contact.TTYTDDTelephoneNumber <> "" Then
            With VoExplorerButtonTtyTtdPhone
                .Caption = "TTY TTD:  " + contact.TTYTDDTelephoneNumber
                .Parameter = contact.TTYTDDTelephoneNumber
                .Visible = True
            End With
            With VoContextButtonTtyTtdPhone
                .Caption = "TTY TTD:  " + contact.TTYTDDTelephoneNumber
                .Parameter = contact.TTYTDDTelephoneNumber
                .Visible = True
            End With
        Else
            VoExplorerButtonTtyTtdPhone.Visible = False
            VoContextButtonTtyTtdPhone.Visible = False
        End If
        If contact.AssistantTelephoneNumber <> "" Then
            With VoExplorerButtonAssistantPhone
                .Caption = "Assistant:  " + contact.AssistantTelephoneNumber
                .Parameter = contact.AssistantTelephoneNumber
                .Visible = True
            End With
            With VoContextButtonAssistantPhone
                .Caption = "Assistant:  " + contact.AssistantTelephoneNumber
                .Parameter = contact.AssistantTelephoneNumber
                .Visible = True
            End With
        Else
            VoExplorerButtonAssistantPhone.Visible = False
            VoContextButtonAssistantPhone.Visible = False
        End If
        ' Last field in the sequence. Because every block sets Visible on both its items, the
        ' order of blocks affects only execution order, never the final state.
        If contact.OtherTelephoneNumber <> "" Then
            With VoExplorerButtonOtherPhone
                .Caption = "Other:  " + contact.OtherTelephoneNumber
                .Parameter = contact.OtherTelephoneNumber
                .Visible = True
            End With
            With VoContextButtonOtherPhone
                .Caption = "Other:  " + contact.OtherTelephoneNumber
                .Parameter = contact.OtherTelephoneNumber
                .Visible = True
            End With
        Else
            VoExplorerButtonOtherPhone.Visible = False
            VoContextButtonOtherPhone.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Puts the Inspector side into a fully inactive state. It disables the ribbon default button,
    ''' the ribbon popup, and the Inspector command bar button and popup. It also hides every
    ''' per-number item on both the Inspector command bar and the ribbon. Unlike the Explorer
    ''' populate routine, this touches neither captions nor Parameters. Any item shown again later
    ''' must have its Parameter set before a click is meaningful, because the handlers dial whatever
    ''' value it holds.
    ''' </summary>
    Private Sub DisableInspectorClickToCallUi()
        ' Containers are disabled first and the items hidden after. The end state is the same
        ' either way, since each line sets one independent property.
        VoRibbonButton_Default.Enabled = False
        VoRibbonPopup.Enabled = False
        VoInspectorCtcCommandBarButton.Enabled = False
        VoInspectorCtcCommandBarPopup.Enabled = False
        VoInspectorButtonBusPhone.Visible = False
        VoInspectorButtonBus2Phone.Visible = False
        VoInspectorButtonHomePhone.Visible = False
        VoInspectorButtonHome2Phone.Visible = False
        VoInspectorButtonMobilePhone.Visible = False
        VoInspectorButtonCallbackPhone.Visible = False
        VoInspectorButtonCarPhone.Visible = False
        VoInspectorButtonCompanyPhone.Visible = False
        VoInspectorButtonPrimaryPhone.Visible = False
        VoInspectorButtonRadioPhone.Visible = False
        VoInspectorButtonTtyTtdPhone.Visible = False
        VoInspectorButtonAssistantPhone.Visible = False
        VoInspectorButtonOtherPhone.Visible = False
        ' The ribbon items mirror the Inspector command bar items one for one, so both sets must
        ' be hidden to keep the two surfaces consistent.
        VoRibbonButtonBusPhone.Visible = False
        VoRibbonButtonBus2Phone.Visible = False
        VoRibbonButtonHomePhone.Visible = False
        VoRibbonButtonHome2Phone.Visible = False
        VoRibbonButtonMobilePhone.Visible = False
        VoRibbonButtonCallbackPhone.Visible = False
        VoRibbonButtonCarPhone.Visible = False
        VoRibbonButtonCompanyPhone.Visible = False
        VoRibbonButtonPrimaryPhone.Visible = False
        VoRibbonButtonRadioPhone.Visible = False
        VoRibbonButtonTtyTtdPhone.Visible = False
        VoRibbonButtonAssistantPhone.Visible = False
        VoRibbonButtonOtherPhone.Visible = False
    End Sub

    ''' <summary>
    ''' The Explorer counterpart: hides the context popup, disables the toolbar button and popup,
    ''' and hides every number item in both. PopulateExplorerClickToCallUi undoes this. It shows the
    ''' context popup again and shows only the items whose fields are set, so calling it after this
    ''' method leaves no stale items.
    ''' </summary>
    Private Sub DisableExplorerClickToCallUi()
        ' Hiding the context popup here is reversed only by PopulateExplorerClickToCallUi, which
        ' sets it visible again whenever a contact is filled.
        VoContextPopup.Visible = False
        VoExplorerCtcCommandBarButton.Enabled = False
        VoExplorerCtcCommandBarPopup.Enabled = False
        ' Only Visible changes for these items. Their Caption and Parameter keep the last
        ' contact's values.
        VoContextButtonBusPhone.Visible = False
        VoContextButtonBus2Phone.Visible = False
        VoContextButtonHomePhone.Visible = False
        VoContextButtonHome2Phone.Visible = False
        VoContextButtonMobilePhone.Visible = False
        VoContextButtonCallbackPhone.Visible = False
        VoContextButtonCarPhone.Visible = False
        VoContextButtonCompanyPhone.Visible = False
        VoContextButtonPrimaryPhone.Visible = False
        VoContextButtonRadioPhone.Visible = False
        VoContextButtonTtyTtdPhone.Visible = False
        VoContextButtonAssistantPhone.Visible = False
        VoContextButtonOtherPhone.Visible = False
        VoExplorerButtonBusPhone.Visible = False
        VoExplorerButtonBus2Phone.Visible = False
        VoExplorerButtonHomePhone.Visible = False
        VoExplorerButtonHome2Phone.Visible = False
        VoExplorerButtonMobilePhone.Visible = False
        VoExplorerButtonCallbackPhone.Visible = False
        VoExplorerButtonCarPhone.Visible = False
        VoExplorerButtonCompanyPhone.Visible = False
        VoExplorerButtonPrimaryPhone.Visible = False
        VoExplorerButtonRadioPhone.Visible = False
        VoExplorerButtonTtyTtdPhone.Visible = False
        VoExplorerButtonAssistantPhone.Visible = False
        VoExplorerButtonOtherPhone.Visible = False
    End Sub
#End Region

#Region "ClickToCall UI Handlers"
    ''' <summary>
    ''' Each context handler is bound by Handles to exactly one item and ignores sender. It reads
    ''' that item's Parameter at click time, so it dials the number stored by the most recent
    ''' populate call for this field. The Explorer item for the same field holds an identical
    ''' Parameter, so clicking either menu gives the same call.
    ''' </summary>
    Private Sub VoContextButtonAssistantPhone_Click(ByVal sender As System.Object) Handles VoContextButtonAssistantPhone.Click
        ' Parameter is passed as stored, without trimming or validation. Any checking of the
        ' number falls to ClickToCall.
        ClickToCall(VoContextButtonAssistantPhone.Parameter)
    End Sub

    Private Sub VoContextButtonBus2Phone_Click(ByVal sender As System.Object) Handles VoContextButtonBus2Phone.Click
        ClickToCall(VoContextButtonBus2Phone.Parameter)
    End Sub

    Private Sub VoContextButtonBusPhone_Click(ByVal sender As System.Object) Handles VoContextButtonBusPhone.Click
        ClickToCall(VoContextButtonBusPhone.Parameter)
    End Sub

    Private Sub VoContextButtonCallbackPhone_Click(ByVal sender As System.Object) Handles VoContextButtonCallbackPhone.Click
        ClickToCall(VoContextButtonCallbackPhone.Parameter)
    End Sub

    Private Sub VoContextButtonCarPhone_Click(ByVal sender As System.Object) Handles VoContextButtonCarPhone.Click
        ClickToCall(VoContextButtonCarPhone.Parameter)
    End Sub

    Private Sub VoContextButtonCompanyPhone_Click(ByVal sender As System.Object) Handles VoContextButtonCompanyPhone.Click
        ClickToCall(VoContextButtonCompanyPhone.Parameter)
    End Sub

    Private Sub VoContextButtonHome2Phone_Click(ByVal sender As System.Object) Handles VoContextButtonHome2Phone.Click
        ClickToCall(VoContextButtonHome2Phone.Parameter)
    End Sub

    ''' <summary>
    ''' The Explorer toolbar handlers work the same way as the context ones. Each reads the
    ''' Parameter set on its own item in PopulateExplorerClickToCallUi and forwards it unchanged.
    ''' </summary>
    Private Sub VoExplorerButtonAssistantPhone_Click(ByVal sender As System.Object) Handles VoExplorerButtonAssistantPhone.Click
        ClickToCall(VoExplorerButtonAssistantPhone.Parameter)
    End Sub

    Private Sub VoExplorerButtonBus2Phone_Click(ByVal sender As System.Object) Handles VoExplorerButtonBus2Phone.Click
        ClickToCall(VoExplorerButtonBus2Phone.Parameter)
    End Sub

    Private Sub VoExplorerButtonBusPhone_Click(ByVal sender As System.Object) Handles VoExplorerButtonBusPhone.Click
        ClickToCall(VoExplorerButtonBusPhone.Parameter)
    End Sub

    Private Sub VoExplorerButtonCallbackPhone_Click(ByVal sender As System.Object) Handles VoExplorerButtonCallbackPhone.Click
        ClickToCall(VoExplorerButtonCallbackPhone.Parameter)
    End Sub

    Private Sub VoExplorerButtonCarPhone_Click(ByVal sender As System.Object) Handles VoExplorerButtonCarPhone.Click
        ClickToCall(VoExplorerButtonCarPhone.Parameter)
    End Sub

    Private Sub VoExplorerButtonCompanyPhone_Click(ByVal sender As System.Object) Handles VoExplorerButtonCompanyPhone.Click
        ClickToCall(VoExplorerButtonCompanyPhone.Parameter)
    End Sub

    Private Sub VoExplorerButtonHome2Phone_Click(ByVal sender As System.Object) Handles VoExplorerButtonHome2Phone.Click
        ClickToCall(VoExplorerButtonHome2Phone.Parameter)
    End Sub

    ''' <summary>
    ''' The home number is one of the two fields that also decide whether the Explorer toolbar
    ''' button is enabled. Its handler still only forwards the stored Parameter.
    ''' </summary>
    Private Sub VoExplorerButtonHomePhone_Click(ByVal sender As System.Object) Handles VoExplorerButtonHomePhone.Click
        ClickToCall(VoExplorerButtonHomePhone.Parameter)
    End Sub

    Private Sub VoExplorerButtonMobilePhone_Click(ByVal sender As System.Object) Handles VoExplorerButtonMobilePhone.Click
        ClickToCall(VoExplorerButtonMobilePhone.Parameter)
    End Sub

    ''' <summary>
    ''' Other is the last field filled by the populate routine, and its handler follows the same
    ''' read-and-forward pattern.
    ''' </summary>
    Private Sub VoExplorerButtonOtherPhone_Click(ByVal sender As System.Object) Handles VoExplorerButtonOtherPhone.Click
        ClickToCall(VoExplorerButtonOtherPhone.Parameter)
    End Sub

    Private Sub VoExplorerButtonPrimaryPhone_Click(ByVal sender As System.Object) Handles VoExplorerButtonPrimaryPhone.Click
        ClickToCall(VoExplorerButtonPrimaryPhone.Parameter)
    End Sub

    Private Sub VoExplorerButtonRadioPhone_Click(ByVal sender As System.Object) Handles VoExplorerButtonRadioPhone.Click
        ClickToCall(VoExplorerButtonRadioPhone.Parameter)
    End Sub

    Private Sub VoExplorerButtonTtyTtdPhone_Click(ByVal sender As System.Object) Handles VoExplorerButtonTtyTtdPhone.Click
        ClickToCall(VoExplorerButtonTtyTtdPhone.Parameter)
    End Sub

    ''' <summary>
    ''' The Inspector handlers read Parameters that no routine in this region assigns.
    ''' DisableInspectorClickToCallUi only hides these items. The value dialed is whatever the
    ''' item's Parameter holds when it is clicked.
    ''' </summary>
    Private Sub VoInspectorButtonAssistantPhone_Click(ByVal sender As System.Object) Handles VoInspectorButtonAssistantPhone.Click
        ClickToCall(VoInspectorButtonAssistantPhone.Parameter)
    End Sub

    Private Sub VoInspectorButtonBus2Phone_Click(ByVal sender As System.Object) Handles VoInspectorButtonBus2Phone.Click
        ClickToCall(VoInspectorButtonBus2Phone.Parameter)
    End Sub

    Private Sub VoInspectorButtonBusPhone_Click(ByVal sender As System.Object) Handles VoInspectorButtonBusPhone.Click
        ClickToCall(VoInspectorButtonBusPhone.Parameter)
    End Sub

    Private Sub VoInspectorButtonCallbackPhone_Click(ByVal sender As System.Object) Handles VoInspectorButtonCallbackPhone.Click
        ClickToCall(VoInspectorButtonCallbackPhone.Parameter)
    End Sub

    Private Sub VoInspectorButtonCarPhone_Click(ByVal sender As System.Object) Handles VoInspectorButtonCarPhone.Click
        ClickToCall(VoInspectorButtonCarPhone.Parameter)
    End Sub

    Private Sub VoInspectorButtonCompanyPhone_Click(ByVal sender As System.Object) Handles VoInspectorButtonCompanyPhone.Click
        ClickToCall(VoInspectorButtonCompanyPhone.Parameter)
    End Sub

    Private Sub VoInspectorButtonHome2Phone_Click(ByVal sender As System.Object) Handles VoInspectorButtonHome2Phone.Click
        ClickToCall(VoInspectorButtonHome2Phone.Parameter)
    End Sub

    Private Sub VoInspectorButtonHomePhone_Click(ByVal sender As System.Object) Handles VoInspectorButtonHomePhone.Click
        ClickToCall(VoInspectorButtonHomePhone.Parameter)
    End Sub

    Private Sub VoInspectorButtonMobilePhone_Click(ByVal sender As System.Object) Handles VoInspectorButtonMobilePhone.Click
        ClickToCall(VoInspectorButtonMobilePhone.Parameter)
    End Sub

    Private Sub VoInspectorButtonOtherPhone_Click(ByVal sender As System.Object) Handles VoInspectorButtonOtherPhone.Click
        ClickToCall(VoInspectorButtonOtherPhone.Parameter)
    End Sub

    Private Sub VoInspectorButtonPrimaryPhone_Click(ByVal sender As System.Object) Handles VoInspectorButtonPrimaryPhone.Click
        ClickToCall(VoInspectorButtonPrimaryPhone.Parameter)
    End Sub

    Private Sub VoInspectorButtonRadioPhone_Click(ByVal sender As System.Object) Handles VoInspectorButtonRadioPhone.Click
        ClickToCall(VoInspectorButtonRadioPhone.Parameter)
    End Sub

    ''' <summary>
    ''' Same read-and-forward pattern as every other handler. The item's own Parameter is the only
    ''' input passed to ClickToCall.
    ''' </summary>
    Private Sub VoInspectorButtonTtyTtdPhone_Click(ByVal sender As System.Object) Handles VoInspectorButtonTtyTtdPhone.Click
        ClickToCall(VoInspectorButtonTtyTtdPhone.Parameter)
    End Sub
#End Region
End Class
