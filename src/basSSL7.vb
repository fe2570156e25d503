''' <summary>
''' Accepts a server certificate only when SslPolicyErrors is None, so a name mismatch, untrusted
''' chain or missing certificate each reject it.
''' </summary>
Module basSSL7

    Public Function OnRemoteCertificateValidationCallback(ByVal sender As Object, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean

        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function

End Module
