Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security

Public Class MyCertificatePolicy

    ''' <summary>
    ''' Accepts every server certificate; installed only on the requests of a session whose caller
    ''' asks to ignore certificate errors.
    ''' </summary>
    Friend Shared Function ValidateCertificate(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean

        Return True
    End Function

End Class
