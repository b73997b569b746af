''' <summary>
''' Shares two module-wide name strings, which stay Nothing until assigned.
''' </summary>
Public Module IslemlerDemirbas
    Public SirketName, ObredexName As String
End Module
