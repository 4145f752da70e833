Imports System.Text

Public Class base64

    '文字列の UTF-8 バイト列を Base64 にする
    Public Shared Function Encode(sText As String) As String
        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(sText))
    End Function

End Class
