Namespace Global.SourceCode.K2Utilities
    Public Module GeneralMod
        ''' <summary>
        ''' A new cache holding the credentials of the user who runs the code, for NTLM at the given URL.
        ''' </summary>
        Public Function GetCredentials(ByVal URL As String) As System.Net.CredentialCache
            Dim ccCredentials As New System.Net.CredentialCache
            Try
                ccCredentials.Add(New Uri(URL), "NTLM", System.Net.CredentialCache.DefaultNetworkCredentials)
            Catch ex As ArgumentException
                ' Mono takes no default credentials into a cache: the user's name and domain stand in.
                ccCredentials.Add(New Uri(URL), "NTLM", New System.Net.NetworkCredential(Environment.UserName, "", Environment.UserDomainName))
            End Try
            Return ccCredentials
        End Function
    End Module
End Namespace
