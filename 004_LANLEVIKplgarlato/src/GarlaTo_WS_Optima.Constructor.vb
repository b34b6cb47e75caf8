' Builds a SOAP client proxy whose endpoint comes from application settings and keeps default
' credentials in step with that endpoint. The Url and UseDefaultCredentials setters share a flag
' marking credentials as caller-chosen, so switching from a local-file endpoint to another drops
' default credentials only if no caller set them.
Option Strict On
Option Explicit On



Partial Public Class GarlaTo_WS_Optima
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Public Sub New()
        MyBase.New
        Me.Url = Global.LANLEVIK.pl.garlato.My.MySettings.Default.LANLEVIK_pl_garlato_GarlaTo_WS_Optima
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            Me.UseDefaultCredentials = true
            ' Reset after the line above, because that assignment goes through the shadowing
            ' setter, which marks the flag as explicit.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                MyBase.UseDefaultCredentials = false
            End If
            MyBase.Url = value
        End Set
    End Property
    
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
End Class
