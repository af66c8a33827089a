' Replacement for the provider's web service, which can't be had here: a small server on a loopback address
' for one account (phone and PIN). ctc.jsp places a call by printing it; contactupload.jsp keeps the uploaded
' numbers in the account's address book. It commands no phones.
Imports System.Net
Imports System.Web

Public Class Service
    Private ReadOnly Listener As New HttpListener
    Private ReadOnly Phone As String
    Private ReadOnly Pin As String
    Private ReadOnly Log As TextWriter

    ' The address book: number to full name, in upload order.
    Public ReadOnly Book As New Dictionary(Of String, String)

    Public Sub New(ByVal address As String, ByVal port As Integer, ByVal phone As String, ByVal pin As String, ByVal log As TextWriter)
        Me.Phone = phone
        Me.Pin = pin
        Me.Log = log
        Listener.Prefixes.Add("http://" & address & ":" & port & "/")
    End Sub

    Public Sub Start()
        Listener.Start()
        Listener.BeginGetContext(AddressOf Received, Nothing)
    End Sub

    Public Sub [Stop]()
        Listener.Close()
    End Sub

    Private Sub Received(ByVal result As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            context = Listener.EndGetContext(result)
            Listener.BeginGetContext(AddressOf Received, Nothing)
        Catch ex As Exception When TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is HttpListenerException
            Return
        End Try
        Dim status = 200
        Dim answer As String
        SyncLock Book
            Dim body = New StreamReader(context.Request.InputStream, Text.Encoding.UTF8).ReadToEnd()
            answer = Handle(context.Request.HttpMethod, context.Request.Url, body)
        End SyncLock
        If answer Is Nothing Then
            status = 404
            answer = "Not found"
        End If
        Dim bytes = Text.Encoding.UTF8.GetBytes(answer)
        context.Response.StatusCode = status
        context.Response.ContentType = "text/plain; charset=utf-8"
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub

    ' The answer to one request, or Nothing where no such page exists.
    Public Function Handle(ByVal method As String, ByVal url As Uri, ByVal body As String) As String
        Dim query = HttpUtility.ParseQueryString(url.Query)
        Dim page = url.AbsolutePath.ToLowerInvariant()
        If page = "/ctc.jsp" AndAlso method = "GET" Then
            Dim refused = CheckAccount(query)
            If refused IsNot Nothing Then Return refused
            If String.IsNullOrEmpty(query("c")) Then Return "ERROR no number to call"
            Log.WriteLine("Call from " & Phone & " to " & query("c"))
            Return "OK"
        ElseIf page = "/contactupload.jsp" AndAlso method = "POST" Then
            Dim refused = CheckAccount(query)
            If refused IsNot Nothing Then Return refused
            Dim replace = query("add") = "true"
            If replace Then Book.Clear()
            Dim count = 0
            For Each line In body.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim parts = line.Split(New Char() {"|"c}, 2)
                Book(parts(0)) = If(parts.Length > 1, parts(1), "")
                count += 1
            Next
            Log.WriteLine("Upload of " & count & " number(s)" & If(replace, ", address book replaced", "") & "; address book:")
            For Each entry In Book
                Log.WriteLine("  " & entry.Key & "|" & entry.Value)
            Next
            Return "OK"
        End If
        Return Nothing
    End Function

    Private Function CheckAccount(ByVal query As Specialized.NameValueCollection) As String
        If query("a") <> Phone Then Return "ERROR unknown phone number"
        If query("z") <> Pin Then Return "ERROR wrong password"
        Return Nothing
    End Function
End Class
