' The program's hidden string table. Its data is not in these sources and is not decoded here:
' every id reads as an empty string, so the lists built from it stay empty.
Namespace Global.ConfigCrypto
    Public Class EncodedStringTable
        Public Shared Function GetString(ByVal id As Integer) As String
            Return ""
        End Function
    End Class
End Namespace
