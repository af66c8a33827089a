' Keeps a web service's phone directory in step with Outlook contacts. Add and change events both
' go to UpdateContact. It does nothing unless a registry flag is on. It then builds one
' "number|full name" line per non-empty phone or fax field, reads the credentials from the
' registry and POSTs the lines as UTF-8 text. Any reply that does not start with "OK" is shown to
' the user. Remove and move events are ignored.
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports AddinExpress.MSO
Imports System.Net
Imports System.Text
Imports System.IO

Public Class OutlookContactsEventsClass
    Inherits AddinExpress.MSO.ADXOutlookItemsEvents


    Public Sub New(ByVal ADXModule As AddinExpress.MSO.ADXAddinModule)
        MyBase.New(ADXModule)
    End Sub

    ''' <summary>
    ''' Add and change share one path, so editing any field of a contact sends all of its numbers
    ''' again, not just the changed one.
    ''' </summary>
    Public Overrides Sub ProcessItemAdd(ByVal Item As Object)
        UpdateContact(Item)
    End Sub

    Public Overrides Sub ProcessItemChange(ByVal Item As Object)
        UpdateContact(Item)
    End Sub

    Private Sub UpdateContact(ByVal Item As Object)
        Dim regpath As String
        Dim phone As String
        Dim c As Outlook.ContactItem
        Dim csv As String
        Dim pin As String
        Dim contactupload As Boolean
        Dim uploadKey As String
        regpath = "HKEY_CURRENT_USER\Software\VirtualOffice\VirtualOfficeAddin"
        ' If the value is absent, the default 0 makes CBool return False. If the whole key is
        ' absent, GetValue returns Nothing, which CBool also turns into False. Either way, uploads
        ' stay off until the flag is set.
        contactupload = CBool(My.Computer.Registry.GetValue(regpath, "ContactUpload", 0))
        If contactupload = False Then
            Exit Sub
        End If

        ' Items that are not contacts in the watched folder fall through and nothing is sent.
        If TypeOf Item Is Outlook.ContactItem Then
            ' Import Outlook Contact item
            c = CType(Item, Outlook.ContactItem)
            ' Lines follow the order of the If chain below. For a contact "Ann Lee" with business
            ' "555-0100" and mobile "555-0199", the text is "555-0100|Ann Lee" CRLF "555-0199|Ann
            ' Lee" CRLF. A number stored in two fields gives two identical lines. A contact with
            ' no numbers leaves the text empty, and it is still posted.
            csv = ""
            If c.BusinessTelephoneNumber <> "" Then
                csv = csv & c.BusinessTelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.Business2TelephoneNumber <> "" Then
                csv = csv & c.Business2TelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.HomeTelephoneNumber <> "" Then
                csv = csv & c.HomeTelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.Home2TelephoneNumber <> "" Then
                csv = csv & c.Home2TelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.MobileTelephoneNumber <> "" Then
                csv = csv & c.MobileTelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.CallbackTelephoneNumber <> "" Then
                csv = csv & c.CallbackTelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.CarTelephoneNumber <> "" Then
                csv = csv & c.CarTelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.CompanyMainTelephoneNumber <> "" Then
                csv = csv & c.CompanyMainTelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.PrimaryTelephoneNumber <> "" Then
                csv = csv & c.PrimaryTelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.RadioTelephoneNumber <> "" Then
                csv = csv & c.RadioTelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.TTYTDDTelephoneNumber <> "" Then
                csv = csv & c.TTYTDDTelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.AssistantTelephoneNumber <> "" Then
                csv = csv & c.AssistantTelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.OtherTelephoneNumber <> "" Then
                csv = csv & c.OtherTelephoneNumber & "|" & c.FullName & vbCrLf
            End If
            If c.BusinessFaxNumber <> "" Then
                csv = csv & c.BusinessFaxNumber & "|" & c.FullName & vbCrLf
            End If
            If c.HomeFaxNumber <> "" Then
                csv = csv & c.HomeFaxNumber & "|" & c.FullName & vbCrLf
            End If
            If c.OtherFaxNumber <> "" Then
                csv = csv & c.OtherFaxNumber & "|" & c.FullName & vbCrLf
            End If
            ' DBNull.Value as the default lets a missing value be told apart from a stored empty
            ' string.
            Dim phoneValue As Object = My.Computer.Registry.GetValue(regpath, "a", System.DBNull.Value)
            Dim pinValue As Object = My.Computer.Registry.GetValue(regpath, "z", System.DBNull.Value)
            If phoneValue Is System.DBNull.Value Or pinValue Is System.DBNull.Value Then
                ' When either setting is missing, the user is prompted and no request is made for
                ' this contact.
                MsgBox("Please configure phone and password under 'Tools > Options > Virtual Office'")
            Else
                phone = CStr(phoneValue)
                pin = CStr(pinValue)
                Try
                    uploadKey = "YOUR_CONTACT_UPLOAD_KEY"
                    ' The credentials go in the query string, escaped so characters such as "&" or
                    ' "+" cannot split or alter the parameters. The body carries only the contact
                    ' lines.
                    Dim url As String = "https://secure.provider.example/contactupload.jsp?m=" & uploadKey & "&a=" & Uri.EscapeDataString(phone) & "&z=" & Uri.EscapeDataString(pin)
                    Dim myRequest As WebRequest = WebRequest.Create(url)
                    myRequest.Method = "POST"
                    Dim bytes As Byte() = Encoding.UTF8.GetBytes(csv)
                    ' The length must be set before GetRequestStream is called, because the body
                    ' size is fixed once writing starts.
                    myRequest.ContentLength = bytes.Length
                    Dim os As Stream = myRequest.GetRequestStream
                    os.Write(bytes, 0, bytes.Length)
                    os.Flush()
                    ' A failed connection or an error status makes this throw, which sends control
                    ' to the Catch below with no reply text.
                    Dim myResponse As WebResponse = myRequest.GetResponse

                    Dim rs As Stream = myResponse.GetResponseStream
                    Dim sr As StreamReader = New StreamReader(rs)

                    ' Read the stream
                    Dim page As String = sr.ReadToEnd

                    sr.Close()
                    os.Close()
                    myResponse.Close()
                    ' Left returns the whole string when it is shorter than two characters, so an
                    ' empty reply is also shown.
                    If Not Left(page, 2) = "OK" Then
                        MsgBox("Response: " & page)
                    End If
                Catch ex As Exception
                    MsgBox("Error updating contacts: " & ex.Message)
                End Try
            End If
        End If
    End Sub




    ''' <summary>
    ''' Deleting a contact removes nothing on the service side.
    ''' </summary>
    Public Overrides Sub ProcessItemRemove()
        Return
    End Sub

    Public Overrides Sub ProcessBeforeFolderMove(ByVal moveTo As Object, ByVal e As ADXCancelEventArgs)
        Return
    End Sub

    ''' <summary>
    ''' Moves are not reported to the service either, and the cancel argument is left untouched, so
    ''' every move goes ahead.
    ''' </summary>
    Public Overrides Sub ProcessBeforeItemMove(ByVal item As Object, ByVal moveTo As Object, ByVal e As ADXCancelEventArgs)
        Return
    End Sub

End Class
