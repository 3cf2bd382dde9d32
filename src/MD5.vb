''' <summary>
''' Names an account's data folder under %AppData%\SogouExplorer.
''' </summary>
Public Class MD5
    ''' <summary>
    ''' The 32-digit lowercase hexadecimal MD5 of the text's UTF-8 bytes; "" when there is no text.
    ''' </summary>
    Public Shared Function creatMD5(ByVal text As String) As String
        If String.IsNullOrEmpty(text) Then Return ""
        Using hasher As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            Dim hash() As Byte = hasher.ComputeHash(System.Text.Encoding.UTF8.GetBytes(text))
            Return BitConverter.ToString(hash).Replace("-", "").ToLower()
        End Using
    End Function
End Class
