Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports AddinExpress.MSO
Imports Microsoft.VisualBasic

Partial Public Class AddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    'Right-Click Context Menu support
    Private Sub VoContextButtonHomePhone_Click(ByVal sender As System.Object) Handles VoContextButtonHomePhone.Click
        ' Context buttons pass their Parameter value, while ribbon buttons pass Description.
        ' Whatever fills these properties before the button is shown decides what ClickToCall
        ' receives; the caption is never read.
        ClickToCall(VoContextButtonHomePhone.Parameter)
    End Sub

    ''' <summary>
    ''' The context menu and the ribbon each have a mobile phone button, and they read different
    ''' properties: Parameter here and Description on the ribbon. If only one of the two is filled,
    ''' the same phone type sends ClickToCall two different strings.
    ''' </summary>
    Private Sub VoContextButtonMobilePhone_Click(ByVal sender As System.Object) Handles VoContextButtonMobilePhone.Click
        ' Each handler reads the button named in its Handles clause rather than sender. A copied
        ' handler that keeps the old button name passes the other button's value.
        ClickToCall(VoContextButtonMobilePhone.Parameter)
    End Sub

    ''' <summary>
    ''' The sender argument exists only because the Click event passes it; it is never used to tell
    ''' buttons apart.
    ''' </summary>
    Private Sub VoContextButtonOtherPhone_Click(ByVal sender As System.Object) Handles VoContextButtonOtherPhone.Click
        ' Parameter goes to ClickToCall as it is, with no trimming or empty check at this point,
        ' so any cleanup of the value is left to ClickToCall or to whatever set Parameter.
        ClickToCall(VoContextButtonOtherPhone.Parameter)
    End Sub

    Private Sub VoContextButtonPrimaryPhone_Click(ByVal sender As System.Object) Handles VoContextButtonPrimaryPhone.Click
        ' The property is read when the click happens, so ClickToCall gets the latest value
        ' assigned, not the value from when the menu was built.
        ClickToCall(VoContextButtonPrimaryPhone.Parameter)
    End Sub

    ''' <summary>
    ''' The context menu has six buttons (home, mobile, other, primary, radio and TTY/TDD), while
    ''' the ribbon has thirteen, so some phone types can only be called from the ribbon.
    ''' </summary>
    Private Sub VoContextButtonRadioPhone_Click(ByVal sender As System.Object) Handles VoContextButtonRadioPhone.Click
        ClickToCall(VoContextButtonRadioPhone.Parameter)
    End Sub

    ''' <summary>
    ''' A new context phone type needs a matching handler in this same one-line form; a button
    ''' without one does nothing when clicked.
    ''' </summary>
    Private Sub VoContextButtonTtyTtdPhone_Click(ByVal sender As System.Object) Handles VoContextButtonTtyTtdPhone.Click
        ClickToCall(VoContextButtonTtyTtdPhone.Parameter)
    End Sub

    Private Sub VoRibbonButtonAssistantPhone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonAssistantPhone.OnClick
        ' The control and pressed arguments are ignored. An empty Description reaches ClickToCall
        ' unchanged.
        ClickToCall(VoRibbonButtonAssistantPhone.Description)
    End Sub

    ''' <summary>
    ''' Bus2 and Bus are separate buttons with separate handlers, so renaming either field means
    ''' editing its Handles clause to match.
    ''' </summary>
    Private Sub VoRibbonButtonBus2Phone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonBus2Phone.OnClick
        ClickToCall(VoRibbonButtonBus2Phone.Description)
    End Sub


    ''' <summary>
    ''' Handlers are not in field order, so match each one to its button by the Handles clause, not
    ''' by position.
    ''' </summary>
    Private Sub VoRibbonButtonBusPhone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonBusPhone.OnClick
        ClickToCall(VoRibbonButtonBusPhone.Description)
    End Sub

    ''' <summary>
    ''' The callback, car and company buttons exist only on the ribbon and have no context menu
    ''' handlers.
    ''' </summary>
    Private Sub VoRibbonButtonCallbackPhone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonCallbackPhone.OnClick
        ClickToCall(VoRibbonButtonCallbackPhone.Description)
    End Sub

    Private Sub VoRibbonButtonCarPhone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonCarPhone.OnClick
        ClickToCall(VoRibbonButtonCarPhone.Description)
    End Sub

    Private Sub VoRibbonButtonCompanyPhone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonCompanyPhone.OnClick
        ClickToCall(VoRibbonButtonCompanyPhone.Description)
    End Sub

    ''' <summary>
    ''' Home2 and Home are separate ribbon buttons, so each one passes its own Description, even
    ''' though both go to the same ClickToCall.
    ''' </summary>
    Private Sub VoRibbonButtonHome2Phone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonHome2Phone.OnClick
        ClickToCall(VoRibbonButtonHome2Phone.Description)
    End Sub

    ''' <summary>
    ''' This ribbon button has a matching context button, VoContextButtonHomePhone, which sends
    ''' Parameter instead of Description.
    ''' </summary>
    Private Sub VoRibbonButtonHomePhone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonHomePhone.OnClick
        ClickToCall(VoRibbonButtonHomePhone.Description)
    End Sub

    Private Sub VoRibbonButtonMobilePhone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonMobilePhone.OnClick
        ClickToCall(VoRibbonButtonMobilePhone.Description)
    End Sub

    Private Sub VoRibbonButtonOtherPhone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonOtherPhone.OnClick
        ClickToCall(VoRibbonButtonOtherPhone.Description)
    End Sub

    ''' <summary>
    ''' Handles clauses wire the ribbon handlers without any shared routing, so adding a button here
    ''' needs a new method, not an edit to an existing one.
    ''' </summary>
    Private Sub VoRibbonButtonPrimaryPhone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonPrimaryPhone.OnClick
        ClickToCall(VoRibbonButtonPrimaryPhone.Description)
    End Sub

    Private Sub VoRibbonButtonRadioPhone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonRadioPhone.OnClick
        ClickToCall(VoRibbonButtonRadioPhone.Description)
    End Sub

    ''' <summary>
    ''' The last ribbon handler follows the same pattern as the others: it ignores sender, control
    ''' and pressed, and sends only this button's Description.
    ''' </summary>
    Private Sub VoRibbonButtonTtyTtdPhone_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles VoRibbonButtonTtyTtdPhone.OnClick
        ClickToCall(VoRibbonButtonTtyTtdPhone.Description)
    End Sub

End Class
