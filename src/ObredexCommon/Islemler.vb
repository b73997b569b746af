Imports System.Data.SqlClient

Namespace ObredexCommon
    ''' <summary>
    ''' What the whole program shares: the start sets these once, and every screen reads them.
    ''' </summary>
    Public NotInheritable Class Islemler
        ''' <summary>
        ''' The shared command; its Connection carries the connection string every screen copies.
        ''' </summary>
        Public Shared Command As SqlCommand
        Public Shared ApplicationName, MasterName, LayoutPath, KulKod As String
    End Class
End Namespace
