' Sends the add-in's requests for the provider's https addresses to the provider's service replacement
' (stubs/ProviderService), at the address that the PROVIDER_ADDRESS environment variable names.
Imports System.Net

Public Class ProviderRedirect
    Implements IWebRequestCreate

    Private Shared ReadOnly ProviderHosts As String() = {"secure.callprovider.example", "secure.provider.example", "secure.voiceprovider.example"}
    Private Shared Registered As Boolean

    Public Shared ReadOnly Property Address As String
        Get
            Return If(Environment.GetEnvironmentVariable("PROVIDER_ADDRESS"), "http://127.0.0.1:8089/").TrimEnd("/"c)
        End Get
    End Property

    Public Shared Sub Register()
        If Registered Then Return
        Registered = True
        For Each name In ProviderHosts
            WebRequest.RegisterPrefix("https://" & name & "/", New ProviderRedirect)
        Next
    End Sub

    Public Function Create(ByVal uri As Uri) As WebRequest Implements IWebRequestCreate.Create
        Return WebRequest.CreateDefault(New Uri(Address & uri.PathAndQuery))
    End Function
End Class
