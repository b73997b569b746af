' Builds DevExpress lookup editors that let a user pick a personnel record, an inventory card or a
' category by name while the stored value is its id. Three DataTable subclasses each run one
' ordered SELECT against a table in the given catalog, filling themselves with an id and a name
' column. The grid repository items and the Look methods both use one of these tables as the data
' source. They hide the id column, show name, and bind ValueMember to id and DisplayMember to
' name, so the query aliases and these member names must stay in step.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel

Namespace IK.ObredexCommon.Data.PrileZo
    Public Class Repository


#Region "Grid Lookups"

        ''' <summary>
        ''' Repository item for grid cells that queries personnel once, in its constructor, so its
        ''' list reflects the data at creation time.
        ''' </summary>
        Public Class PersonelGrid
            Inherits RepositoryItemLookUpEdit

            ''' <summary>
            ''' Field names must match the id and name aliases produced by the Personel query.
            ''' </summary>
            Dim ClmId As New LookUpColumnInfo("id", "Id")
            Dim ClmName As New LookUpColumnInfo("name", "Adı Soyadı")

            Public Sub New(Connection As SqlConnection, Catalog As String)
                Try
                    ' Id stays bound as the value member but is hidden from the dropdown.
                    ClmId.Visible = False
                    Columns.Add(ClmId)
                    Columns.Add(ClmName)
                    ' The query runs synchronously here, so a database failure makes the
                    ' constructor fail.
                    DataSource = New Personel(Connection, Catalog)
                    ValueMember = "id"
                    DisplayMember = "name"
                Catch ex As Exception
                    Throw ex
                End Try
            End Sub

        End Class

        ''' <summary>
        ''' Same pattern as PersonelGrid, bound to Envanter rows.
        ''' </summary>
        Public Class EnvanterGrid
            Inherits RepositoryItemLookUpEdit

            Dim ClmId As New LookUpColumnInfo("id", "Id")
            Dim ClmName As New LookUpColumnInfo("name", "Adı")

            Public Sub New(Connection As SqlConnection, Catalog As String)
                Try
                    ClmId.Visible = False
                    Columns.Add(ClmId)
                    Columns.Add(ClmName)
                    DataSource = New Envanter(Connection, Catalog)
                    ValueMember = "id"
                    DisplayMember = "name"
                Catch ex As Exception
                    Throw ex
                End Try
            End Sub

        End Class

        ''' <summary>
        ''' Same pattern as PersonelGrid, bound to Kategori rows.
        ''' </summary>
        Public Class KategoriGrid
            Inherits RepositoryItemLookUpEdit

            Dim ClmId As New LookUpColumnInfo("id", "Id")
            Dim ClmName As New LookUpColumnInfo("name", "Adı")

            Public Sub New(Connection As SqlConnection, Catalog As String)
                Try
                    ClmId.Visible = False
                    Columns.Add(ClmId)
                    Columns.Add(ClmName)
                    DataSource = New Kategori(Connection, Catalog)
                    ValueMember = "id"
                    DisplayMember = "name"
                Catch ex As Exception
                    Throw ex
                End Try
            End Sub

        End Class

#End Region


#Region "DataTable"


        ''' <summary>
        ''' The constructor fills the table completely; a query with no matches leaves it with id
        ''' and name columns and no rows.
        ''' </summary>
        Public Class Personel
            Inherits DataTable
            Public Sub New(Con As SqlConnection, Catalog As String)
                Dim sqlcon As New SqlConnection
                Try
                    ' Only the connection string is copied into a separate connection, so the
                    ' caller's connection is neither opened nor closed here.
                    sqlcon.ConnectionString = Con.ConnectionString
                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                    sqlcon.Open()
                    Dim command As New SqlCommand
                    command.Connection = sqlcon
                    ' Catalog goes into a three-part name with an empty schema part, so the table
                    ' resolves in that database's default schema. Under SQL Server's default
                    ' settings, a NULL first or last name makes the whole name NULL.
                    command.CommandText = "SELECT PERID id,PERADI + ' ' + PERSOYAD name FROM " & Catalog & "..TIK_PERSONEL WITH(NOLOCK) " & vbCrLf &
                                            "order by PERID"
                    Dim adpt As New SqlDataAdapter(command)
                    ' Fill creates the id and name columns from the result schema and adds one row
                    ' per record, ordered by id.
                    adpt.Fill(Me)
                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                Catch ex As Exception
                    ' A failed query closes the connection too.
                    sqlcon.Close()
                    ' A bare Throw keeps the original stack trace.
                    Throw
                End Try
            End Sub
        End Class

        Public Class Envanter
            Inherits DataTable
            Public Sub New(Con As SqlConnection, Catalog As String)
                Dim sqlcon As New SqlConnection
                Try
                    sqlcon.ConnectionString = Con.ConnectionString
                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                    sqlcon.Open()
                    Dim command As New SqlCommand
                    command.Connection = sqlcon
                    ' The inventory description column DEMCINS is exposed as name for display.
                    command.CommandText = "select DEMID id, DEMCINS name from " & Catalog & "..TIK_TDEMKART WITH(NOLOCK) ORDER BY DEMID"
                    Dim adpt As New SqlDataAdapter(command)
                    adpt.Fill(Me)
                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                Catch ex As Exception
                    sqlcon.Close()
                    Throw
                End Try
            End Sub
        End Class


        Public Class Kategori
            Inherits DataTable
            Public Sub New(Con As SqlConnection, Catalog As String)
                Dim sqlcon As New SqlConnection
                Try
                    sqlcon.ConnectionString = Con.ConnectionString
                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                    sqlcon.Open()
                    Dim command As New SqlCommand
                    command.Connection = sqlcon
                    ' The category description DEMKATACIK is exposed as name for display.
                    command.CommandText = "select DEMKATID id, DEMKATACIK name from " & Catalog & "..TIK_TDEMKATEGORI WITH(NOLOCK) ORDER BY DEMKATID"
                    Dim adpt As New SqlDataAdapter(command)
                    adpt.Fill(Me)
                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                Catch ex As Exception
                    sqlcon.Close()
                    Throw
                End Try
            End Sub
        End Class


#End Region


#Region "Lookup Edit"

        ''' <summary>
        ''' Rebinds an existing LookUpEdit. Clearing Columns first keeps repeated calls from
        ''' stacking duplicate columns, and each call runs a fresh query.
        ''' </summary>
        Public Sub LookPersonel(Con As SqlConnection, Catalog As String, look As LookUpEdit)
            Try
                look.Properties.Columns.Clear()
                Dim ClmId As New LookUpColumnInfo("id", "Id")
                Dim ClmName As New LookUpColumnInfo("name", "Adı Soyadı")
                ClmId.Visible = False
                look.Properties.Columns.Add(ClmId)
                look.Properties.Columns.Add(ClmName)
                ' If the query throws, the columns have already been replaced but DataSource keeps
                ' its previous value.
                look.Properties.DataSource = New Personel(Con, Catalog)
                look.Properties.ValueMember = "id"
                look.Properties.DisplayMember = "name"
            Catch ex As Exception
                Throw
            End Try
        End Sub


        ''' <summary>
        ''' Same steps as LookPersonel, loading Envanter rows.
        ''' </summary>
        Public Sub LookEnvanter(Con As SqlConnection, Catalog As String, look As LookUpEdit)
            Try
                look.Properties.Columns.Clear()
                Dim ClmId As New LookUpColumnInfo("id", "Id")
                Dim ClmName As New LookUpColumnInfo("name", "Adı")
                ClmId.Visible = False
                look.Properties.Columns.Add(ClmId)
                look.Properties.Columns.Add(ClmName)
                look.Properties.DataSource = New Envanter(Con, Catalog)
                look.Properties.ValueMember = "id"
                look.Properties.DisplayMember = "name"
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Same steps as LookPersonel, loading Kategori rows.
        ''' </summary>
        Public Sub LookKategori(Con As SqlConnection, Catalog As String, look As LookUpEdit)
            Try
                look.Properties.Columns.Clear()
                Dim ClmId As New LookUpColumnInfo("id", "Id")
                Dim ClmName As New LookUpColumnInfo("name", "Adı")
                ClmId.Visible = False
                look.Properties.Columns.Add(ClmId)
                look.Properties.Columns.Add(ClmName)
                look.Properties.DataSource = New Kategori(Con, Catalog)
                look.Properties.ValueMember = "id"
                look.Properties.DisplayMember = "name"
            Catch ex As Exception
                Throw
            End Try
        End Sub

#End Region


    End Class

End Namespace
