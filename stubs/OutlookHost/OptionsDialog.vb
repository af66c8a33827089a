' The stand-in host's Tools > Options dialog: a tab for each page that an add-in adds, and OK, Cancel and Apply.
' Apply is enabled once a page reports a change and answers that it is dirty.
Public Class OptionsDialog
    Inherits Form
    Implements Outlook.PropertyPages, Outlook.PropertyPageSite

    Private ReadOnly Tabs As New TabControl With {.Dock = DockStyle.Fill}
    Private ReadOnly Pages As New List(Of Outlook.PropertyPage)
    Private ReadOnly ApplyButton As New Button With {.Text = "Apply", .Enabled = False, .Dock = DockStyle.Right}

    Public Sub New()
        Text = "Options"
        ClientSize = New Drawing.Size(440, 420)
        Dim okButton As New Button With {.Text = "OK", .Dock = DockStyle.Right}
        Dim cancel As New Button With {.Text = "Cancel", .Dock = DockStyle.Right, .DialogResult = DialogResult.Cancel}
        Dim buttons As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        buttons.Controls.AddRange(New Control() {okButton, cancel, ApplyButton})
        Controls.Add(Tabs)
        Controls.Add(buttons)
        CancelButton = cancel
        AddHandler ApplyButton.Click, Sub() ApplyPages()
        AddHandler okButton.Click, Sub()
                                       ApplyPages()
                                       DialogResult = DialogResult.OK
                                   End Sub
    End Sub

    Public Sub Add(ByVal Page As Object, ByVal Title As String) Implements Outlook.PropertyPages.Add
        Dim tab As New TabPage(Title)
        ' Page must be a control object here; Outlook's Add also accepts an ActiveX control's
        ' ProgID as a string, which fails this cast.
        Dim control = CType(Page, Control)
        control.Dock = DockStyle.Fill
        tab.Controls.Add(control)
        Tabs.TabPages.Add(tab)
        Pages.Add(CType(Page, Outlook.PropertyPage))
    End Sub

    Public Sub OnStatusChange() Implements Outlook.PropertyPageSite.OnStatusChange
        ApplyButton.Enabled = Pages.Any(Function(p) p.Dirty)
    End Sub

    Private Sub ApplyPages()
        If Not ApplyButton.Enabled Then Return
        ApplyButton.Enabled = False
        For Each page In Pages
            If page.Dirty Then page.Apply()
        Next
    End Sub
End Class
