' Lets a user dial an Outlook contact's telephone number through a web click-to-call service. Once
' startup completes, the module attaches ContactsEvents to the default Contacts folder, and it
' detaches that handler when shutdown begins. Explorer selection changes and inspector activation
' decide whether the call buttons are enabled and, in inspectors, which per-number buttons are
' shown. The explorer and inspector buttons each pick one contact and pass it to ClickToCall.
' ClickToCall reads the caller's settings from the current user's registry, sends one HTTPS GET
' request and shows a message box for any reply that does not begin with "OK".
Imports AddinExpress.MSO

Partial Public Class AddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    ''' <summary>
    ''' Creates the component container on the first request and returns that same instance on every
    ''' later call, so all components share one container.
    ''' </summary>
    Public Overrides Function GetContainer() As System.ComponentModel.IContainer
        If components Is Nothing Then
            components = New System.ComponentModel.Container()
        End If
        Return components
    End Function

    ''' <summary>
    ''' These COM registration hooks pass the registered type to the Add-in Express helpers, which
    ''' do the registration and unregistration work.
    ''' </summary>
    <System.Runtime.InteropServices.ComRegisterFunction()> _
    Public Shared Sub AddinRegister(ByVal t As Type)
        AddinExpress.MSO.ADXAddinModule.ADXRegister(t)
    End Sub

    <System.Runtime.InteropServices.ComUnregisterFunction()> _
    Public Shared Sub AddinUnregister(ByVal t As Type)
        AddinExpress.MSO.ADXAddinModule.ADXUnregister(t)
    End Sub

    Public Overrides Sub UninstallControls()
        MyBase.UninstallControls()
    End Sub

    ''' <summary>
    ''' ContactsEvents is created before InitializeComponent and bound to this module. It is not
    ''' connected to any folder until AddinStartupComplete fires.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ContactsEvents = New OutlookContactsEventsClass(Me)
        InitializeComponent()
    End Sub

    ' Returns an instance of the Excel.Application type.
    Public ReadOnly Property ExcelApp() As Excel._Application
        Get
            Return CType(HostApplication, Excel._Application)
        End Get
    End Property

    ' Returns an instance of the Outlook.Application type.
    Public ReadOnly Property OutlookApp() As Outlook._Application
        Get
            Return CType(HostApplication, Outlook._Application)
        End Get
    End Property

    ' Returns an instance of the Word.Application type.
    Public ReadOnly Property WordApp() As Word._Application
        Get
            Return CType(HostApplication, Word._Application)
        End Get
    End Property

    ''' <summary>
    ''' Connecting only after startup completes ensures the host's folders are available when the
    ''' default Contacts folder is resolved.
    ''' </summary>
    Private Sub AddinModule_AddinStartupComplete(ByVal sender As Object, ByVal e As EventArgs) Handles Me.AddinStartupComplete
        ContactsEvents.ConnectTo(ADXOlDefaultFolders.olFolderContacts, True)
    End Sub

    ''' <summary>
    ''' Setting the field to Nothing after removing the connection makes a repeated shutdown call
    ''' skip the removal instead of removing it twice.
    ''' </summary>
    Private Sub AddinModule_AddinBeginShutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.AddinBeginShutdown
        If Not ContactsEvents Is Nothing Then
            ContactsEvents.RemoveConnection()
            ContactsEvents = Nothing
        End If
    End Sub

    ' ***************************
    ' (explorer) contacts command bar
    '
    Private Sub VoExplorerCtcCommandBarButton_Click(ByVal sender As System.Object) Handles VoExplorerCtcCommandBarButton.Click
        Try
            ' With nothing selected the click does nothing. With several items selected, only the
            ' first one is dialed.
            If OutlookApp.ActiveExplorer.Selection.Count < 1 Then
                Return
            End If

            Dim contact As Outlook.ContactItem
            ' If the first selected item is not a contact, this cast throws and the empty Catch
            ' ignores it, so the click silently does nothing.
            contact = CType(OutlookApp.ActiveExplorer.Selection.Item(1), Outlook.ContactItem)
            ClickToCall(contact)
        Catch ex As Exception

        End Try
    End Sub

    ' ***************************
    ' (inspector) contacts ribbon
    '
    Private Sub VoRibbonButton_Default_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) _
            Handles VoRibbonButton_Default.OnClick
        ' The ribbon is the contact inspector's, so it calls the open item as the inspector's
        ' command bar button does.
        VoInspectorCtcCommandBarButton_Click(sender)
    End Sub

    ' ***************************
    ' (inspector) contacts command bar
    '
    Private Sub VoInspectorCtcCommandBarButton_Click(ByVal sender As System.Object) Handles VoInspectorCtcCommandBarButton.Click
        Try
            ' ActiveInspector is Nothing when no item window is open. As in the explorer handler,
            ' a current item that is not a contact fails the cast and is ignored.
            If OutlookApp.ActiveInspector Is Nothing Then
                Return
            End If

            Dim contact As Outlook.ContactItem
            contact = CType(OutlookApp.ActiveInspector.CurrentItem, Outlook.ContactItem)
            ClickToCall(contact)
        Catch ex As Exception

        End Try
    End Sub

    ' ***************************
    ' Click To Call contacts helper
    '
    Private Sub ClickToCall(ByVal contact As Outlook.ContactItem)
        ' The business number takes priority over the home number. For example, with business
        ' "555-0100" and home "555-0199", 555-0100 is dialed; with an empty business number,
        ' 555-0199 is dialed; with both empty, nothing happens and no message is shown. These are
        ' the same two fields that PopulateInspectorClickToCallUi uses to enable the default
        ' button.
        If contact.BusinessTelephoneNumber <> "" Then
            Me.ClickToCall(contact.BusinessTelephoneNumber)
        ElseIf contact.HomeTelephoneNumber <> "" Then
            Me.ClickToCall(contact.HomeTelephoneNumber)
        End If
    End Sub

    Private Sub ClickToCall(ByVal number As String)
        Try
            ' The current user's hive is used, so each Windows user has separate phone and PIN
            ' settings.
            Dim regLocation As String = "HKEY_CURRENT_USER\Software\VirtualOffice\VirtualOfficeAddin"
            ' DBNull.Value is the default for a missing value, and GetValue returns Nothing when the
            ' key itself is missing, so the check below can tell an absent setting from one that is
            ' present.
            Dim phoneNum As Object = My.Computer.Registry.GetValue(regLocation, "a", DBNull.Value)
            ' The value named "z" is read in the same way as "a". Both values must be present
            ' before any request is sent.
            Dim pin As Object = My.Computer.Registry.GetValue(regLocation, "z", DBNull.Value)

            ' A missing key (Nothing) and a missing value (DBNull) both lead to the configuration
            ' prompt, and the method returns without any network call.
            If phoneNum Is Nothing Or pin Is Nothing Or phoneNum Is DBNull.Value Or pin Is DBNull.Value Then
                MsgBox("Please configure phone and password under 'Tools > Options > Virtual Office'")
                Return
            End If

            ' This key is placed in the query as is, without escaping, so it must contain only
            ' characters that are valid in a URL query.
            Dim CTC_SERVICE_KEY As String = "YOUR_CTC_SERVICE_KEY"

            ' With phone 5551234, PIN 9 and number 555-0100, the query ends
            ' "a=5551234&z=9&c=555-0100"; each value is escaped, so a number such as "+1 555 0100"
            ' reaches the service as stored in the contact.
            Dim reqUrl As String = "https://secure.callprovider.example/ctc.jsp?" & _
            "m=" & CTC_SERVICE_KEY & "&" & _
            "a=" & Uri.EscapeDataString(CStr(phoneNum)) & "&" & _
            "z=" & Uri.EscapeDataString(CStr(pin)) & "&" & _
            "c=" & Uri.EscapeDataString(number)

            ' GetResponse sends the GET request and blocks the Outlook UI thread until the reply
            ' arrives. An HTTP error status or a network failure raises a WebException, which the
            ' Catch below turns into a message.
            Dim req As System.Net.WebRequest = System.Net.WebRequest.Create(reqUrl)
            Dim rsp As System.Net.WebResponse = req.GetResponse()
            Dim stream As System.IO.Stream = rsp.GetResponseStream()
            Dim reader As System.IO.StreamReader = New System.IO.StreamReader(stream)
            ' The whole reply body is read into one string. StreamReader decodes it as UTF-8
            ' unless a byte order mark indicates another encoding.
            Dim strResponse As String = reader.ReadToEnd()
            ' Closing the reader also closes the underlying response stream, and closing the
            ' response then releases the connection.
            reader.Close()
            rsp.Close()

            ' success code is specifically "OK"
            If Left(strResponse, 2) <> "OK" Then
                ' For example, a reply of "OK 42" shows nothing, "ERROR bad pin" shows "Response:
                ' ERROR bad pin", and an empty reply shows "Response: " because Left returns "".
                MsgBox("Response: " & strResponse)
            End If
        Catch ex As Exception
            ' The message includes the number that was being dialed, so the user can tell which
            ' call failed.
            MsgBox("Error calling '" + number + "' : " + ex.Message)
        End Try

    End Sub

    ' ***************************
    ' Explorer enable ClickToCall UI
    '
    Private Sub VoOutlookEvents_ExplorerViewSwitch(ByVal sender As System.Object, ByVal explorer As Object) Handles VoOutlookEvents.ExplorerViewSwitch
    End Sub

    Private Sub VoOutlookEvents_ExplorerDeactivate(ByVal sender As System.Object, ByVal explorer As Object) Handles VoOutlookEvents.ExplorerDeactivate
    End Sub

    ''' <summary>
    ''' The explorer argument is typed as Object, so CurrentFolder, selection and item are resolved
    ''' by late binding at run time. A missing member on an unexpected item therefore throws, and
    ''' the Catch handles it by disabling the UI.
    ''' </summary>
    Private Sub VoOutlookEvents_ExplorerSelectionChange(ByVal sender As System.Object, ByVal explorer As Object) Handles VoOutlookEvents.ExplorerSelectionChange
        ' special scenario when we enter an edit contact mode in Explorer
        ' the selection we can get changes then to the IPM.Contact.InlineEditor that has no properties
        ' and we just switch off the UI

        If explorer.CurrentFolder.Name = "Outbox" Then
            ' don't enable UI for editing the autoreply for Outlook accounts.
            ' otherwise the outlook autoreply editor continuously pop-ups
            DisableExplorerClickToCallUi()
            ' The folder is matched by its display name, and the comparison is case-sensitive, so
            ' only a folder named exactly "Outbox" takes this path.
            Return
        End If

        Dim item
        Dim contact As Outlook.ContactItem
        Try
            ' Both an empty selection and a multiple selection disable the UI, so it is enabled
            ' only when exactly one item is selected.
            If explorer.selection.count <> 1 Then
                DisableExplorerClickToCallUi()
                Return
            End If

            item = explorer.selection.item(1)
            ' TypeOf is checked before the assignment so that any non-contact item, such as a mail
            ' or task, disables the UI instead of causing an implicit conversion failure.
            If Not TypeOf item Is Outlook.ContactItem Then
                DisableExplorerClickToCallUi()
                Return
            End If

            ' The late-bound item is converted to ContactItem here, which is safe because of the
            ' TypeOf check just above.
            contact = item
            PopulateExplorerClickToCallUi(contact)

        Catch ex As Exception
            DisableExplorerClickToCallUi()
        End Try
    End Sub

    ' ***************************
    ' Inspector enable ClickToCall UI
    '
    Private Sub VoOutlookEvents_InspectorActivate(ByVal sender As System.Object, ByVal inspector As Object, ByVal folderName As String) Handles VoOutlookEvents.InspectorActivate
        ' Reading CurrentItem through the late-bound inspector can throw. In that case, and for
        ' any item that is not a contact, the inspector UI is disabled.
        Try
            Dim item As Object = inspector.CurrentItem
            If Not TypeOf item Is Outlook.ContactItem Then
                DisableInspectorClickToCallUi()
                Return
            End If

            Dim contact As Outlook.ContactItem = CType(item, Outlook.ContactItem)
            PopulateInspectorClickToCallUi(contact)
        Catch ex As Exception
            DisableInspectorClickToCallUi()
        End Try
    End Sub

    ''' <summary>
    ''' The default button and the popups are set separately. The default button is enabled only
    ''' when the business or home number exists, because those are the only fields
    ''' ClickToCall(contact) dials.
    ''' </summary>
    Private Sub PopulateInspectorClickToCallUi(ByVal contact As Outlook.ContactItem)
        Dim ctcButtonEnable As Boolean = _
            contact.BusinessTelephoneNumber <> "" _
            Or contact.HomeTelephoneNumber <> ""
        If ctcButtonEnable Then
            VoInspectorCtcCommandBarButton.Enabled = True
            VoRibbonButton_Default.Enabled = True
        Else
            VoInspectorCtcCommandBarButton.Enabled = False
            VoRibbonButton_Default.Enabled = False
        End If

        ' Both popups are enabled even when the contact has no number. In that case every
        ' per-number button below is hidden, so the popup opens empty.
        VoInspectorCtcCommandBarPopup.Enabled = True
        VoRibbonPopup.Enabled = True

        ' Every number type below follows the same pattern. When the number is present, the
        ' caption joins the label and the number; Parameter on the command bar button and
        ' Description on the ribbon button hold only the number; and both buttons are shown. When
        ' the number is empty, both buttons are hidden. The two button families are therefore
        ' always updated together.
        If contact.BusinessTelephoneNumber <> "" Then
            VoInspectorButtonBusPhone.Caption = "Business:  " & contact.BusinessTelephoneNumber
            VoInspectorButtonBusPhone.Parameter = contact.BusinessTelephoneNumber
            VoInspectorButtonBusPhone.Visible = True

            VoRibbonButtonBusPhone.Caption = "Business:  " & contact.BusinessTelephoneNumber
            VoRibbonButtonBusPhone.Description = contact.BusinessTelephoneNumber
            VoRibbonButtonBusPhone.Visible = True
        Else
            VoInspectorButtonBusPhone.Visible = False
            VoRibbonButtonBusPhone.Visible = False
        End If

        ' If a second contact has no Business 2 number, this branch hides the Business 2 buttons,
        ' so they do not keep the caption left over from the previously activated contact.
        If contact.Business2TelephoneNumber <> "" Then
            VoInspectorButtonBus2Phone.Caption = "Business 2:  " & contact.Business2TelephoneNumber
            VoInspectorButtonBus2Phone.Parameter = contact.Business2TelephoneNumber
            VoInspectorButtonBus2Phone.Visible = True

            VoRibbonButtonBus2Phone.Caption = "Business 2:  " & contact.Business2TelephoneNumber
            VoRibbonButtonBus2Phone.Description = contact.Business2TelephoneNumber
            VoRibbonButtonBus2Phone.Visible = True
        Else
            VoInspectorButtonBus2Phone.Visible = False
            VoRibbonButtonBus2Phone.Visible = False
        End If

        If contact.HomeTelephoneNumber <> "" Then
            VoInspectorButtonHomePhone.Caption = "Home:  " & contact.HomeTelephoneNumber
            VoInspectorButtonHomePhone.Parameter = contact.HomeTelephoneNumber
            VoInspectorButtonHomePhone.Visible = True

            VoRibbonButtonHomePhone.Caption = "Home:  " & contact.HomeTelephoneNumber
            VoRibbonButtonHomePhone.Description = contact.HomeTelephoneNumber
            VoRibbonButtonHomePhone.Visible = True
        Else
            VoInspectorButtonHomePhone.Visible = False
            VoRibbonButtonHomePhone.Visible = False
        End If

        If contact.Home2TelephoneNumber <> "" Then
            VoInspectorButtonHome2Phone.Caption = "Home 2:  " & contact.Home2TelephoneNumber
            VoInspectorButtonHome2Phone.Parameter = contact.Home2TelephoneNumber
            VoInspectorButtonHome2Phone.Visible = True

            VoRibbonButtonHome2Phone.Caption = "Home 2:  " & contact.Home2TelephoneNumber
            VoRibbonButtonHome2Phone.Description = contact.Home2TelephoneNumber
            VoRibbonButtonHome2Phone.Visible = True
        Else
            VoInspectorButtonHome2Phone.Visible = False
            VoRibbonButtonHome2Phone.Visible = False
        End If

        If contact.MobileTelephoneNumber <> "" Then
            VoInspectorButtonMobilePhone.Caption = "Mobile:  " & contact.MobileTelephoneNumber
            VoInspectorButtonMobilePhone.Parameter = contact.MobileTelephoneNumber
            VoInspectorButtonMobilePhone.Visible = True

            VoRibbonButtonMobilePhone.Caption = "Mobile:  " & contact.MobileTelephoneNumber
            VoRibbonButtonMobilePhone.Description = contact.MobileTelephoneNumber
            VoRibbonButtonMobilePhone.Visible = True
        Else
            VoInspectorButtonMobilePhone.Visible = False
            VoRibbonButtonMobilePhone.Visible = False
        End If

        If contact.CallbackTelephoneNumber <> "" Then
            VoInspectorButtonCallbackPhone.Caption = "Callback:  " & contact.CallbackTelephoneNumber
            VoInspectorButtonCallbackPhone.Parameter = contact.CallbackTelephoneNumber
            VoInspectorButtonCallbackPhone.Visible = True

            VoRibbonButtonCallbackPhone.Caption = "Callback:  " & contact.CallbackTelephoneNumber
            VoRibbonButtonCallbackPhone.Description = contact.CallbackTelephoneNumber
            VoRibbonButtonCallbackPhone.Visible = True
        Else
            VoInspectorButtonCallbackPhone.Visible = False
            VoRibbonButtonCallbackPhone.Visible = False
        End If

        If contact.CarTelephoneNumber <> "" Then
            VoInspectorButtonCarPhone.Caption = "Car:  " & contact.CarTelephoneNumber
            VoInspectorButtonCarPhone.Parameter = contact.CarTelephoneNumber
            VoInspectorButtonCarPhone.Visible = True

            VoRibbonButtonCarPhone.Caption = "Car:  " & contact.CarTelephoneNumber
            VoRibbonButtonCarPhone.Description = contact.CarTelephoneNumber
            VoRibbonButtonCarPhone.Visible = True
        Else
            VoInspectorButtonCarPhone.Visible = False
            VoRibbonButtonCarPhone.Visible = False
        End If

        If contact.CompanyMainTelephoneNumber <> "" Then
            VoInspectorButtonCompanyPhone.Caption = "Company:  " & contact.CompanyMainTelephoneNumber
            VoInspectorButtonCompanyPhone.Parameter = contact.CompanyMainTelephoneNumber
            VoInspectorButtonCompanyPhone.Visible = True

            VoRibbonButtonCompanyPhone.Caption = "Company:  " & contact.CompanyMainTelephoneNumber
            VoRibbonButtonCompanyPhone.Description = contact.CompanyMainTelephoneNumber
            VoRibbonButtonCompanyPhone.Visible = True
        Else
            VoInspectorButtonCompanyPhone.Visible = False
            VoRibbonButtonCompanyPhone.Visible = False
        End If

        If contact.PrimaryTelephoneNumber <> "" Then
            VoInspectorButtonPrimaryPhone.Caption = "Primary:  " & contact.PrimaryTelephoneNumber
            VoInspectorButtonPrimaryPhone.Parameter = contact.PrimaryTelephoneNumber
            VoInspectorButtonPrimaryPhone.Visible = True

            VoRibbonButtonPrimaryPhone.Caption = "Primary:  " & contact.PrimaryTelephoneNumber
            VoRibbonButtonPrimaryPhone.Description = contact.PrimaryTelephoneNumber
            VoRibbonButtonPrimaryPhone.Visible = True
        Else
            VoInspectorButtonPrimaryPhone.Visible = False
            VoRibbonButtonPrimaryPhone.Visible = False
        End If

        If contact.RadioTelephoneNumber <> "" Then
            VoInspectorButtonRadioPhone.Caption = "Radio:  " & contact.RadioTelephoneNumber
            VoInspectorButtonRadioPhone.Parameter = contact.RadioTelephoneNumber
            VoInspectorButtonRadioPhone.Visible = True

            VoRibbonButtonRadioPhone.Caption = "Radio:  " & contact.RadioTelephoneNumber
            VoRibbonButtonRadioPhone.Description = contact.RadioTelephoneNumber
            VoRibbonButtonRadioPhone.Visible = True
        Else
            VoInspectorButtonRadioPhone.Visible = False
            VoRibbonButtonRadioPhone.Visible = False
        End If

        ' The caption label reads "TTY TTD" while the source field is TTYTDDTelephoneNumber. Only
        ' the caption text differs; the stored number comes directly from that field.
        If contact.TTYTDDTelephoneNumber <> "" Then
            VoInspectorButtonTtyTtdPhone.Caption = "TTY TTD:  " & contact.TTYTDDTelephoneNumber
            VoInspectorButtonTtyTtdPhone.Parameter = contact.TTYTDDTelephoneNumber
            VoInspectorButtonTtyTtdPhone.Visible = True

            VoRibbonButtonTtyTtdPhone.Caption = "TTY TTD:  " & contact.TTYTDDTelephoneNumber
            VoRibbonButtonTtyTtdPhone.Description = contact.TTYTDDTelephoneNumber
            VoRibbonButtonTtyTtdPhone.Visible = True
        Else
            VoInspectorButtonTtyTtdPhone.Visible = False
            VoRibbonButtonTtyTtdPhone.Visible = False
        End If

        If contact.AssistantTelephoneNumber <> "" Then
            VoInspectorButtonAssistantPhone.Caption = "Assistant:  " & contact.AssistantTelephoneNumber
            VoInspectorButtonAssistantPhone.Parameter = contact.AssistantTelephoneNumber
            VoInspectorButtonAssistantPhone.Visible = True

            VoRibbonButtonAssistantPhone.Caption = "Assistant:  " & contact.AssistantTelephoneNumber
            VoRibbonButtonAssistantPhone.Description = contact.AssistantTelephoneNumber
            VoRibbonButtonAssistantPhone.Visible = True
        Else
            VoInspectorButtonAssistantPhone.Visible = False
            VoRibbonButtonAssistantPhone.Visible = False
        End If

        ' Other is the last number type handled, and no number fields are read after this point. A
        ' contact with only an Other number therefore shows just this button, while its default
        ' button stays disabled.
        If contact.OtherTelephoneNumber <> "" Then
            VoInspectorButtonOtherPhone.Caption = "Other:  " & contact.OtherTelephoneNumber
            VoInspectorButtonOtherPhone.Parameter = contact.OtherTelephoneNumber
            VoInspectorButtonOtherPhone.Visible = True

            VoRibbonButtonOtherPhone.Caption = "Other:  " & contact.OtherTelephoneNumber
            VoRibbonButtonOtherPhone.Description = contact.OtherTelephoneNumber
            VoRibbonButtonOtherPhone.Visible = True
        Else
            VoInspectorButtonOtherPhone.Visible = False
            VoRibbonButtonOtherPhone.Visible = False
        End If
    End Sub

End Class
