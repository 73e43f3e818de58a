Namespace Global.SourceCode.K2Utilities
    Public Module GeneralMod
        ''' <summary>
        ''' A new cache holding the credentials of the user who runs the code, for NTLM at the given URL.
        ''' </summary>
        Public Function GetCredentials(ByVal URL As String) As System.Net.CredentialCache
            Dim ccCredentials As New System.Net.CredentialCache
            ccCredentials.Add(New Uri(URL), "NTLM", System.Net.CredentialCache.DefaultNetworkCredentials)
            Return ccCredentials
        End Function
    End Module
End Namespace
