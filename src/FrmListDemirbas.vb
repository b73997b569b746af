' Lists the records of the TIK_TDEMKART table, filtered by the search box, and lets the user pick
' or edit one. The constructor flag FormDialog chooses the mode. In dialog mode the Bar2 toolbar
' is hidden, and double-click or Enter adds the focused row to Result and closes with OK.
' Otherwise the same gesture opens FrmDemirbas for that row's DEMID. List rebuilds and reruns the
' query on load, on every search keystroke and on the refresh button.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors

Public Class FrmListDemirbas
    ''' <summary>
    ''' Holds the four columns copied from a chosen row so a caller can read them after the dialog
    ''' closes.
    ''' </summary>
    Public Class IResult
        Public Property DemId As Integer
        Public Property DemDurum As Integer
        Public Property DemNo As String
        Public Property DemCins As String
    End Class
    ''' <summary>
    ''' Each confirmed selection appends one entry, and nothing here clears it, so the caller reads
    ''' it after DialogResult OK.
    ''' </summary>
    Public Result As New List(Of IResult)
    Public FormDialog As Boolean = False
    Public Baglan As New SqlConnection(Islemler.Command.Connection.ConnectionString)
    Public Msg As New Obredex.Editors.Messages(Islemler.ApplicationName)
    Public Sub New(Optional ByVal _FormDialog As Boolean = False)

        ' Bu çağrı Windows Form Tasarımcısı için gereklidir.
        InitializeComponent()

        ' InitializeComponent() çağrısından sonra başlatmalarınızı ekleyin.
        FormDialog = _FormDialog
        If FormDialog = True Then
            Bar2.Visible = False
        Else
            Bar2.Visible = True
        End If
    End Sub
    Private Sub FrmListDemirbas_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Sets up the row indicator and fills the grid before the per-user layout is attached
            ' under the form's name.
            Dim tGrid As New Obredex.Views.Grid(GridView1)
            tGrid.Indicator()
            List()
            Dim tSaveRestore As New Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
            tSaveRestore.EventObject(GridView1, MyBase.Name)
        Catch ex As Exception

        End Try
    End Sub

    Sub List()
        Try
            ' DEMCINS and DEMNO are joined and matched anywhere against the search text. A typed
            ' '*' becomes the SQL wildcard '%', and single quotes are doubled so they stay inside
            ' the literal. For example, "ab*12" gives LIKE '%ab%12%', and empty text gives '%%'.
            Islemler.Command.CommandText = "select * from " & IslemlerDemirbas.ObredexName & "..TIK_TDEMKART WITH(NOLOCK) " & vbCrLf &
                "WHERE DEMCINS  + '' + DEMNO LIKE '%' + '" & txtAra.Text.Trim.Replace("*"c, "%"c).Replace("'", "''") & "' + '%' "

            Obredex.Data.DataFill.View(Islemler.Command, GridControl1)
        Catch ex As Exception
            ' Query failures are reported through Msg.
            Msg.Hata(ex)
        End Try
    End Sub


    Private Sub GroupControl2_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl2.CustomButtonClick
        Try
            Dim frm As New ObredexForms.FrmExport(GridView1, MyBase.Name)
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            If FormDialog = True Then
                ' A negative handle means no data row is focused, so nothing is returned and the
                ' dialog stays open.
                If GridView1.FocusedRowHandle >= 0 Then
                    Dim row = GridView1.GetDataRow(GridView1.FocusedRowHandle)
                    Result.Add(New IResult With {
                               .DemId = CInt(row("DEMID")),
                               .DemDurum = CInt(row("DEMDURUM").ToString()),
                               .DemNo = CStr(row("DEMNO")),
                               .DemCins = CStr(row(colDEMCINS.FieldName))
                               })
                    ' When the form is shown with ShowDialog, setting DialogResult closes it.
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            Else
                Dim frm As New FrmDemirbas()
                ' In list mode the focused DEMID is handed to FrmDemirbas through Eski before it
                ' is shown.
                frm.Eski(CInt((GridView1.GetFocusedRowCellValue("DEMID")).ToString))
                frm.ShowDialog()
                frm.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
        Try
            ' Enter takes the same path as double-click, so in dialog mode it confirms the
            ' selection.
            If e.KeyCode = Keys.Enter Then GridControl1_DoubleClick(sender, e)
            If e.KeyCode = Keys.Escape Then Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtAra_TextChanged(sender As Object, e As EventArgs) Handles txtAra.TextChanged
        Try

            ' Reruns the query on each change of the search text.
            List()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarButtonItem5_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem5.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnDuzenle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDuzenle.ItemClick
        Try
            ' Reuses the double-click path, so in dialog mode this button selects rather than
            ' edits.
            GridControl1_DoubleClick(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try
            Dim frm As New FrmDemirbas()
            frm.Yeni()
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarButtonItem3_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        Try
            List()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnYazdir_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYazdir.ItemClick
        Try
            ' Relies on a focused row for DEMID. The handler below disables this button when no
            ' row is focused.
            Dim frm As New ObredexForms.FrmListDizaynTip(Obredex.Enums.Design.Moduller.Demirbas, GridView1.GetFocusedRowCellValue("DEMID").ToString().Trim, "", "")
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridView1_FocusedRowObjectChanged(sender As Object, e As FocusedRowObjectChangedEventArgs) Handles GridView1.FocusedRowObjectChanged
        Try
            ' Keeps the edit and print buttons enabled only while a data row has focus.
            If GridView1.FocusedRowHandle < 0 Then
                btnDuzenle.Enabled = False
                btnYazdir.Enabled = False
            Else
                btnDuzenle.Enabled = True
                btnYazdir.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
