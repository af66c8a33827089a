Imports System.Net
Imports AddinExpress.MSO
Imports Microsoft.Win32
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleElement


Partial Class VirtualOfficeOutlookPropertyPage

    ''' <summary>
    ''' Set only while Load fills the controls from stored values, so those programmatic Text and
    ''' Checked assignments do not reach OnStatusChange through the change handlers below.
    ''' </summary>
    Private IgnoreStatusChanges As Boolean
    ''' <summary>
    ''' Full path with the hive name, the form that My.Computer.Registry.GetValue and SetValue
    ''' expect; every setting on this page is a value under this one key.
    ''' </summary>
    Private keyPath As String = "HKEY_CURRENT_USER\Software\VirtualOffice\VirtualOfficeAddin"

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub VirtualOfficeOutlookPropertyPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IgnoreStatusChanges = True

        Try

            My.Computer.Registry.CurrentUser.CreateSubKey(keyPath).Close()

            ' Phone and password come back as empty strings when the values are absent, so a first
            ' run shows blank boxes.
            PhoneTextBox.Text = My.Computer.Registry.GetValue(keyPath, "a", "")
            PassTextBox.Text = My.Computer.Registry.GetValue(keyPath, "z", "")

            Dim contactUpload As Boolean
            ' The default of 1 means an absent value reads as True.
            contactUpload = My.Computer.Registry.GetValue(keyPath, "ContactUpload", 1)
            Dim contactUploadNotPresent As Boolean = False

            Try
                ' An absent value returns the default "" and makes this True; if the comparison
                ' with a stored number throws, the flag stays False and the stored number decides
                ' alone.
                contactUploadNotPresent = My.Computer.Registry.GetValue(keyPath, "ContactUpload", "") = ""
            Catch ex As Exception

            End Try


            ' The box starts checked when the stored value is nonzero or missing. For example, a
            ' stored 0 leaves it unchecked, and a fresh install shows it checked.
            If contactUpload Or contactUploadNotPresent Then
                ContactsSyncCheckBox.Checked = True
            Else
                ContactsSyncCheckBox.Checked = False
            End If


        Catch ex As Exception
            MsgBox("Error loading properties: " & ex.Message)
        End Try


        ' Reset after the outer Try, so even a failed load lets later user edits call
        ' OnStatusChange.
        IgnoreStatusChanges = False
    End Sub

    Private Sub VirtualOfficeOutlookPropertyPage_Apply(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Apply
        My.Computer.Registry.SetValue(keyPath, "a", PhoneTextBox.Text.Trim)
        My.Computer.Registry.SetValue(keyPath, "z", PassTextBox.Text.Trim)

        ' Read before ContactUpload is overwritten below, so an off-to-on change can be detected.
        Dim contactUploadWasOn As Boolean = CBool(My.Computer.Registry.GetValue(keyPath, "ContactUpload", 0))

        If ContactsSyncCheckBox.Checked Then

            ' Uploads cannot be switched on without both a phone number and a password; the stored
            ' flag is forced to 0 even though the box stays checked.
            If PhoneTextBox.Text.Trim = "" Or PassTextBox.Text.Trim = "" Then
                My.Computer.Registry.SetValue(keyPath, "ContactUpload", 0)
                MsgBox("Please set a valid phone number and password before enabling Contact Uploads")
            Else
                My.Computer.Registry.SetValue(keyPath, "ContactUpload", 1)

                If Not contactUploadWasOn Then
                    ' A full reload is scheduled only on the change from off to on; re-applying
                    ' with uploads already on adds nothing.
                    My.Computer.Registry.SetValue(keyPath, "FullContactReloadNeeded", 1)
                End If

            End If

        Else
            My.Computer.Registry.SetValue(keyPath, "ContactUpload", 0)
        End If

        ' The flag is reread rather than taken from the branch above, so a reload left pending by
        ' an earlier Apply is retried now. That happens after a failed upload or a cancelled
        ' progress dialog, as long as uploads are still on.
        Dim fullContactReloadNeeded As Boolean = CBool(My.Computer.Registry.GetValue(keyPath, "FullContactReloadNeeded", 0))

        If fullContactReloadNeeded And CBool(My.Computer.Registry.GetValue(keyPath, "ContactUpload", 0)) Then
            PerformFullContactReload()
        End If

    End Sub

    ''' <summary>
    ''' Sends every phone and fax number in the default Outlook contacts folder to the upload
    ''' service as one POST, and clears FullContactReloadNeeded only on an "OK" reply or when the
    ''' user declines.
    ''' </summary>
    Private Sub PerformFullContactReload()

        ' check prerequisites
        Dim localPhone As String = CType(My.Computer.Registry.GetValue(keyPath, "a", ""), String)
        ' Reread from the registry, which Apply has just written with trimmed text.
        Dim pin As String = CType(My.Computer.Registry.GetValue(keyPath, "z", ""), String)

        If localPhone = "" Or pin = "" Then
            MsgBox("Please configure phone number and password before performing a contact upload")
            Exit Sub
        End If

        ' tell user what will happen and give chance to exit

        Dim confirmMessage As String = "Virtual Office Addin will now perform an initial upload of your existing contacts."
        Dim confirmationResponse As MsgBoxResult = MsgBox(confirmMessage, MsgBoxStyle.OkCancel, "Initial Contact Upload")

        If confirmationResponse <> MsgBoxResult.Ok Then
            ' Declining clears the pending flag, so later Applies do not ask again until uploads
            ' are switched off and on.
            My.Computer.Registry.SetValue(keyPath, "FullContactReloadNeeded", 0)
            Exit Sub
        End If

        ' Show progress

        Dim progressDialog As ContactUploadProgressDialog = New ContactUploadProgressDialog

        ' Shown modelessly, because all the work runs on the UI thread; the DoEvents calls let the
        ' dialog paint and register its cancel button.
        progressDialog.Show(ContactsSeparator)
        Application.DoEvents()

        ' Get Contacts folder and buffer for collecting data
        Dim myOLApplication As Outlook._Application = CType(ADXAddinModule.CurrentInstance, AddinModule).OutlookApp
        Dim myNamespace As Outlook.NameSpace = myOLApplication.GetNamespace("MAPI")
        Dim outlookFolder As Outlook.MAPIFolder = myNamespace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
        ' Each line is number|full name followed by CRLF, one per non-empty number field. A
        ' contact with only business and mobile numbers adds two lines.
        Dim dataBuffer As String = ""

        ' Get contact details into buffer
        For i = 1 To outlookFolder.Items.Count

            Try

                ' Outlook Items are 1-based and may hold non-contact items, which are skipped
                ' without updating progress.
                If Not TypeOf outlookFolder.Items.Item(i) Is Outlook.ContactItem Then
                    Continue For
                End If

                Dim currentContact As Outlook.ContactItem = CType(outlookFolder.Items.Item(i), Outlook.ContactItem)

                progressDialog.StatusLabel.Text = "Processing: " & i & " of " & outlookFolder.Items.Count
                progressDialog.ContactLabel.Text = "Contact: " & currentContact.FullName

                If currentContact.BusinessTelephoneNumber <> "" Then dataBuffer += currentContact.BusinessTelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.Business2TelephoneNumber <> "" Then dataBuffer += currentContact.Business2TelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.HomeTelephoneNumber <> "" Then dataBuffer += currentContact.HomeTelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.Home2TelephoneNumber <> "" Then dataBuffer += currentContact.Home2TelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.MobileTelephoneNumber <> "" Then dataBuffer += currentContact.MobileTelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.CallbackTelephoneNumber <> "" Then dataBuffer += currentContact.CallbackTelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.CarTelephoneNumber <> "" Then dataBuffer += currentContact.CarTelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.CompanyMainTelephoneNumber <> "" Then dataBuffer += currentContact.CompanyMainTelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.PrimaryTelephoneNumber <> "" Then dataBuffer += currentContact.PrimaryTelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.RadioTelephoneNumber <> "" Then dataBuffer += currentContact.RadioTelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.TTYTDDTelephoneNumber <> "" Then dataBuffer += currentContact.TTYTDDTelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.AssistantTelephoneNumber <> "" Then dataBuffer += currentContact.AssistantTelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.OtherTelephoneNumber <> "" Then dataBuffer += currentContact.OtherTelephoneNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.BusinessFaxNumber <> "" Then dataBuffer += currentContact.BusinessFaxNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.HomeFaxNumber <> "" Then dataBuffer += currentContact.HomeFaxNumber & "|" & currentContact.FullName & vbCrLf
                If currentContact.OtherFaxNumber <> "" Then dataBuffer += currentContact.OtherFaxNumber & "|" & currentContact.FullName & vbCrLf

                ' Collection fills 0–80% of the bar, and the rest is left for the upload. The
                ' division is floating-point, so item 50 of 200 gives 20.
                progressDialog.SetProgress((i / outlookFolder.Items.Count) * 80)
                Application.DoEvents()

                ' Checked after each contact. Cancelling skips the upload entirely and leaves
                ' FullContactReloadNeeded set.
                If progressDialog.cancelled Then
                    progressDialog.Hide()
                    Exit Sub
                End If

            Catch ex As Exception
                ' A failure on one item is reported, and the loop continues with the next.
                MsgBox("Error processing contact: " & ex.Message)
            End Try

        Next

        progressDialog.StatusLabel.Text = "Uploading..."
        progressDialog.ContactLabel.Text = ""

        Application.DoEvents()

        Try

            ' Check whether the first upload has already been completed
            Dim firstContactUploadCompleted = CBool(My.Computer.Registry.GetValue(keyPath, "FirstContactUploadCompleted", 0))


            ' Build URL

            Dim serviceKey As String = "YOUR_SERVICE_KEY"

            ' Phone and password are escaped, because they travel in the query string while the
            ' contact data goes in the body.
            Dim uploadURL As String = "https://secure.voiceprovider.example/contactupload.jsp?m=" & serviceKey & "&a=" & Uri.EscapeDataString(localPhone) & "&z=" & Uri.EscapeDataString(pin)

            If Not firstContactUploadCompleted Then
                ' add=true is sent on every attempt until one upload succeeds and
                ' FirstContactUploadCompleted is written.
                uploadURL = uploadURL & "&add=true"
            End If

            '  Create command request

            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(uploadURL)

            request.Method = "POST"

            ' Create and write post data
            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(dataBuffer)
            ' ContentLength must be the UTF-8 byte count, not the string length, because names
            ' with non-ASCII characters take more than one byte per character.
            request.ContentLength = byteArray.Length
            Dim objStream As System.IO.Stream = request.GetRequestStream()
            objStream.Write(byteArray, 0, byteArray.Length)

            objStream.Flush()


            ' Fetch response
            progressDialog.SetProgress(90)
            progressDialog.StatusLabel.Text = "Processing Response..."
            Application.DoEvents()
            ' Blocks the UI thread until the server replies.
            Dim response As System.Net.WebResponse = request.GetResponse()
            Dim responseStream As System.IO.Stream = response.GetResponseStream
            Dim reader As New System.IO.StreamReader(responseStream)
            Dim responseHTML As String = reader.ReadToEnd


            reader.Close()

            objStream.Close()

            response.Close()


            progressDialog.SetProgress(100)
            progressDialog.StatusLabel.Text = "Complete."
            Application.DoEvents()

            ' Success means only that the reply body begins with "OK". Anything else is shown to
            ' the user, and both registry flags are left unchanged, so the next Apply retries.
            If Strings.Left(responseHTML, 2) <> "OK" Then
                MsgBox("Response: " & responseHTML)
            Else
                ' if first operation and success then write registry to show that it has been done!
                If Not firstContactUploadCompleted Then
                    My.Computer.Registry.SetValue(keyPath, "FirstContactUploadCompleted", 1)
                End If

                ' Cleared only here and on a declined confirmation.
                My.Computer.Registry.SetValue(keyPath, "FullContactReloadNeeded", 0)

                progressDialog.Hide()
                MsgBox("Contact upload successfully completed.")
            End If

        Catch ex As Exception
            MsgBox("Error uploading contacts: " & ex.Message)
        End Try

        ' Reached after both a successful and a failed upload, but not after a cancel during
        ' collection.
        progressDialog.Close()


    End Sub

    Private Sub VirtualOfficeOutlookPropertyPage_Dirty(ByVal sender As Object, ByVal e As AddinExpress.MSO.ADXDirtyEventArgs) Handles Me.Dirty
        ' Every Dirty query reports the page as changed.
        e.Dirty = True
    End Sub

    Private Sub PhoneTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PhoneTextBox.TextChanged
        ' Edits made while Load is filling the page are ignored.
        If Not IgnoreStatusChanges Then
            OnStatusChange()
        End If
    End Sub

    Private Sub PassTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PassTextBox.TextChanged
        If Not IgnoreStatusChanges Then
            OnStatusChange()
        End If
    End Sub

    Private Sub ContactsSyncCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactsSyncCheckBox.CheckedChanged
        ' Same guard as the text boxes: only user changes to the checkbox are forwarded.
        If Not IgnoreStatusChanges Then
            OnStatusChange()
        End If
    End Sub
End Class
