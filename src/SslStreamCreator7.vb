' Opens a TLS client connection and lets event handlers decide whether the server certificate is
' accepted. CreateStream connects a TcpClient, wraps its stream in an SslStream and runs the
' client handshake. During the handshake the validation callback builds a
' RemoteCertificationValidationArgs, raises RemoteCertificationValidation and returns that
' object's IsAccept. IsAccept starts False, so with no handler attached, or none setting it to
' True, the handshake fails and CreateStream throws.
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates

Public Class SslStreamCreator7
    ''' <summary>
    ''' Raised inside AuthenticateAsClient each time the certificate is checked; all handlers share
    ''' one args object, so the last one to set IsAccept decides.
    ''' </summary>
    Public Event RemoteCertificationValidation(ByVal sender As Object, ByVal e As RemoteCertificationValidationArgs)

    ''' <summary>
    ''' The port is fixed at 443. RemoteHost is also the name checked against the certificate.
    ''' Closing the SslStream also closes the connection; a failed connect or handshake closes it.
    ''' </summary>
    Public Function CreateStream(ByVal RemoteHost As String) As SslStream
        Dim tcpClient As TcpClient = New TcpClient()
        Try
            tcpClient.Connect(RemoteHost, 443)
            Dim cb As RemoteCertificateValidationCallback = AddressOf Me.ConnectionRemoteCertificateValidationCallback
            Dim sslStream As SslStream = New SslStream(tcpClient.GetStream(), False, cb)
            sslStream.AuthenticateAsClient(RemoteHost)
            Return sslStream
        Catch
            ' Closes the socket on any failure, a rejected certificate included, then rethrows the
            ' original exception unchanged.
            tcpClient.Close()
            Throw
        End Try
    End Function

    Private Function ConnectionRemoteCertificateValidationCallback(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Dim e As RemoteCertificationValidationArgs = New RemoteCertificationValidationArgs(certificate, chain, sslPolicyErrors)
        RaiseEvent RemoteCertificationValidation(Me, e)
        ' The result rests on IsAccept alone; SslPolicyErrors is only handed to the handlers for
        ' them to inspect.
        Return e.IsAccept
    End Function
End Class

Public Class RemoteCertificationValidationArgs
    Inherits EventArgs

    Private _certificate As X509Certificate
    Private _chain As X509Chain
    Private _errors As SslPolicyErrors
    Public ReadOnly Property Certificate As X509Certificate
        Get
            Return _certificate
        End Get
    End Property

    Public ReadOnly Property Chain As X509Chain
        Get
            Return _chain
        End Get
    End Property

    Public ReadOnly Property SslPolicyErrors As SslPolicyErrors
        Get
            Return _errors
        End Get
    End Property

    Private _isAccept As Boolean = False
    Public Property IsAccept As Boolean
        Get
            Return _isAccept
        End Get
        Set(value As Boolean)
            _isAccept = value
        End Set
    End Property

    Friend Sub New(ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal errors As SslPolicyErrors)
        _certificate = certificate
        _chain = chain
        _errors = errors
        Me.IsAccept = False
    End Sub
End Class
