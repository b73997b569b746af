Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon

Namespace ObredexForms

    ''' <summary>
    ''' Lists a module's special codes (OZKOD) of one type; the picked code is added to Result
    ''' and the form closes with OK.
    ''' </summary>
    Public Class FrmListOzkod
        Inherits XtraForm

        ''' <summary>
        ''' One picked code with its description, both trimmed.
        ''' </summary>
        Public Class IResult
            Public Property OzKod As String
            Public Property Aciklama As String
        End Class

        ''' <summary>
        ''' Each pick appends an entry, and the form closes on the first pick. The caller reads the
        ''' list after an OK result.
        ''' </summary>
        Public Result As New List(Of IResult)
        Public Msg As New Obredex.Editors.Messages(Islemler.ApplicationName)
        Public Tip As Integer
        Public Modul As Obredex.Enums.Moduller

        Public GroupControl1 As GroupControl
        Public WithEvents GridControl1 As GridControl
        Public GridView1 As GridView

        ''' <summary>
        ''' The group caption shows the type number so the list's type is visible.
        ''' </summary>
        Public Sub New(ByVal _Tip As Integer, ByVal _Modul As Obredex.Enums.Moduller)
            InitializeComponent()
            Tip = _Tip
            Modul = _Modul
            GroupControl1.Text = "Özel Kod " & _Tip.ToString
        End Sub

        Private Sub InitializeComponent()
            GroupControl1 = New GroupControl With {.Text = "Özel Kodlar", .Dock = DockStyle.Fill}
            GridControl1 = New GridControl With {.Name = "GridControl1", .Dock = DockStyle.Fill}
            GridView1 = New GridView With {.Name = "GridView1"}
            GridView1.GridControl = GridControl1
            GridControl1.MainView = GridView1
            GridControl1.ViewCollection.Add(GridView1)
            GridView1.OptionsBehavior.Editable = False
            GridView1.Columns.AddRange(New GridColumn() {
                New GridColumn With {.Name = "colOZKID", .FieldName = "OZKID", .Caption = "Kayıt No", .Visible = False},
                New GridColumn With {.Name = "colOZKOD", .FieldName = "OZKOD", .Caption = "Özel Kod", .Visible = True, .VisibleIndex = 0, .Width = 150},
                New GridColumn With {.Name = "colOZKACIKLAMA", .FieldName = "OZKACIKLAMA", .Caption = "Açıklama", .Visible = True, .VisibleIndex = 1, .Width = 300}})
            GroupControl1.Controls.Add(GridControl1)
            Controls.Add(GroupControl1)
            Name = "FrmListOzkod"
            Text = "Özel Kod Listesi"
            KeyPreview = True
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(500, 400)
        End Sub

        Private Sub FrmListOzkod_Load(sender As Object, e As EventArgs) Handles Me.Load
            Try
                Dim tGrid As New Obredex.Views.Grid(GridView1)
                tGrid.Indicator()
                List()
                Dim tSaveRestore As New Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
                tSaveRestore.EventObject(GridView1, MyBase.Name)
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Both the module's integer value and the type filter the list, sorted by code. Errors are
        ''' reported, not thrown.
        ''' </summary>
        Public Sub List()
            Try
                Dim cmd As New SqlCommand With {.Connection = New SqlConnection(Islemler.Command.Connection.ConnectionString)}
                cmd.CommandText = "SELECT OZKID, OZKOD, OZKACIKLAMA FROM OZKOD WITH(NOLOCK) " &
                    "WHERE OZKMODUL=@modul AND OZKTIP=@tip ORDER BY OZKOD"
                cmd.Parameters.AddWithValue("@modul", CInt(Modul))
                cmd.Parameters.AddWithValue("@tip", Tip)
                Obredex.Data.DataFill.View(cmd, GridControl1)
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Returns quietly when nothing is focused. GetDataRow can give Nothing, for example when
        ''' the bound rows are not DataRows, so that is checked before reading OZKOD and
        ''' OZKACIKLAMA.
        ''' </summary>
        Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
            Try
                If GridView1.FocusedRowHandle < 0 Then Return
                Dim row As DataRow = GridView1.GetDataRow(GridView1.FocusedRowHandle)
                If row Is Nothing Then Return
                Result.Add(New IResult With {.OzKod = row("OZKOD").ToString.Trim, .Aciklama = row("OZKACIKLAMA").ToString.Trim})
                DialogResult = DialogResult.OK
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Enter reuses the double-click path, and the KeyEventArgs passes as plain EventArgs.
        ''' </summary>
        Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
            Try
                If e.KeyCode = Keys.Enter Then GridControl1_DoubleClick(sender, e)
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Escape closes with nothing added to Result. Because of KeyPreview, this works even while
        ''' the grid has focus.
        ''' </summary>
        Private Sub FrmListOzkod_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            Try
                If e.KeyCode = Keys.Escape Then Close()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub
    End Class
End Namespace
