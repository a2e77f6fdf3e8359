Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security

Public Class MyCertificatePolicy

    ''' <summary>
    ''' Accepts a server certificate only when the TLS check reported no errors.
    ''' </summary>
    Friend Shared Function ValidateCertificate(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean

        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

End Class
