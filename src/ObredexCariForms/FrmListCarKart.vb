Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon

Namespace ObredexCariForms

    ''' <summary>
    ''' The account list (CARKART). In picker mode the row double-clicked or entered is added to
    ''' Result and the form closes with OK; in browse mode the same list is shown without picking.
    ''' </summary>
    Public Class FrmListCarKart
        Inherits XtraForm

        ''' <summary>
        ''' One picked account, filled by Sec from the focused row's CARKOD and CARUNVAN with
        ''' surrounding spaces trimmed.
        ''' </summary>
        Public Class IResult
            Public Property CarKod As String
            Public Property Unvan1 As String
        End Class

        ''' <summary>
        ''' Sec only appends to this list and nothing in this class clears it, so a caller reads it
        ''' after an OK result and a reused instance keeps earlier picks.
        ''' </summary>
        Public Result As New List(Of IResult)
        ''' <summary>
        ''' When False, Sec returns at once, so Enter and double-click pick nothing and the form
        ''' never closes with OK.
        ''' </summary>
        Public FormDialog As Boolean = False
        Public Msg As New Obredex.Editors.Messages(Islemler.ApplicationName)

        Public GroupControl1 As GroupControl
        Public GroupControl2 As GroupControl
        Public WithEvents txtAra As ButtonEdit
        Public WithEvents GridControl1 As GridControl
        Public GridView1 As GridView
        ''' <summary>
        ''' Stays False until Load has run its first List, so TextChanged cannot query the database
        ''' before the form has loaded.
        ''' </summary>
        Private Yuklendi As Boolean = False

        Public Sub New(Optional ByVal _FormDialog As Boolean = False)
            InitializeComponent()
            FormDialog = _FormDialog
        End Sub

        Private Sub InitializeComponent()
            GroupControl1 = New GroupControl With {.Text = "Filtre", .Dock = DockStyle.Top, .Height = 54}
            GroupControl2 = New GroupControl With {.Text = "Cari Hesaplar", .Dock = DockStyle.Fill}
            txtAra = New ButtonEdit With {.Name = "txtAra", .Dock = DockStyle.Fill}
            txtAra.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
            GridControl1 = New GridControl With {.Name = "GridControl1", .Dock = DockStyle.Fill}
            GridView1 = New GridView With {.Name = "GridView1"}
            GridView1.GridControl = GridControl1
            GridControl1.MainView = GridView1
            GridControl1.ViewCollection.Add(GridView1)
            GridView1.OptionsBehavior.Editable = False
            GridView1.Columns.AddRange(New GridColumn() {
                New GridColumn With {.Name = "colCARID", .FieldName = "CARID", .Caption = "Kayıt No", .Visible = False},
                New GridColumn With {.Name = "colCARKOD", .FieldName = "CARKOD", .Caption = "Cari Kodu", .Visible = True, .VisibleIndex = 0, .Width = 150},
                New GridColumn With {.Name = "colCARUNVAN", .FieldName = "CARUNVAN", .Caption = "Ünvanı", .Visible = True, .VisibleIndex = 1, .Width = 400}})
            GroupControl1.Controls.Add(txtAra)
            GroupControl2.Controls.Add(GridControl1)
            Controls.Add(GroupControl2)
            Controls.Add(GroupControl1)
            Name = "FrmListCarKart"
            Text = "Cari Hesap Listesi"
            KeyPreview = True
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(700, 450)
        End Sub

        Private Sub FrmListCarKart_Load(sender As Object, e As EventArgs) Handles Me.Load
            Try
                ' The order matters: row numbering is hooked up first, the grid is then filled,
                ' and only then is the flag set and the saved layout restored onto the loaded
                ' columns.
                Dim tGrid As New Obredex.Views.Grid(GridView1)
                tGrid.Indicator()
                List()
                Yuklendi = True
                Dim tSaveRestore As New Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
                tSaveRestore.EventObject(GridView1, MyBase.Name)
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Lists the accounts whose code or title contains the searched text; '*' is a wildcard.
        ''' </summary>
        Public Sub List()
            Try
                ' Each call gets a new connection built from the shared command's connection
                ' string, and DataFill opens and closes it.
                Dim cmd As New SqlCommand With {.Connection = New SqlConnection(Islemler.Command.Connection.ConnectionString)}
                cmd.CommandText = "SELECT CARID, CARKOD, CARUNVAN FROM CARKART WITH(NOLOCK) " &
                    "WHERE CARKOD LIKE @ara OR CARUNVAN LIKE @ara ORDER BY CARKOD"
                ' A search of "ab*c" becomes "%ab%c%", which matches "ab" followed later by "c".
                ' An empty box gives "%%", which lists every row whose code or title is not NULL.
                cmd.Parameters.AddWithValue("@ara", "%" & txtAra.Text.Trim.Replace("*"c, "%"c) & "%")
                Obredex.Data.DataFill.View(cmd, GridControl1)
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        Private Sub Sec()
            Try
                ' A negative handle means no data row is focused, for example when the grid is
                ' empty.
                If Not FormDialog OrElse GridView1.FocusedRowHandle < 0 Then Return
                Dim row As DataRow = GridView1.GetDataRow(GridView1.FocusedRowHandle)
                If row Is Nothing Then Return
                Result.Add(New IResult With {.CarKod = row("CARKOD").ToString.Trim, .Unvan1 = row("CARUNVAN").ToString.Trim})
                ' Setting DialogResult on a form shown with ShowDialog closes it and returns OK.
                DialogResult = DialogResult.OK
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        Private Sub txtAra_TextChanged(sender As Object, e As EventArgs) Handles txtAra.TextChanged
            Try
                ' Every keystroke runs a new query.
                If Yuklendi Then List()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        Private Sub txtAra_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAra.ButtonClick
            Try
                List()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        Private Sub txtAra_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAra.KeyDown
            Try
                ' Down moves focus into the grid so the arrow keys can choose a row. Enter picks
                ' the focused row without leaving the box.
                If e.KeyCode = Keys.Down Then GridControl1.Focus()
                If e.KeyCode = Keys.Enter Then Sec()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
            Try
                Sec()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
            Try
                If e.KeyCode = Keys.Enter Then Sec()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        Private Sub FrmListCarKart_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            Try
                ' KeyPreview, set in InitializeComponent, lets the form see Escape while focus is
                ' in the box or the grid.
                If e.KeyCode = Keys.Escape Then Close()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub
    End Class
End Namespace
