' Lists and maintains category records in TIK_TDEMKATEGORI through a DevExpress grid and two
' editors. Constructed in List mode, the form hides its editing controls and works as a picker:
' double-clicking a row fills Result and closes with OK. In Tanim mode, double-clicking loads the
' row into txtAciklama and txtKayitNo. Saving then inserts when txtKayitNo is empty and updates
' otherwise. Deleting is refused while TIK_TDEMKART rows reference the category, and each
' successful save or delete clears the editors with Yeni and reloads the grid with Listegetir.
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports ObredexCommon
Imports ObredexCommon.Islemler

Public Class FrmTanDemirbasKategori
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Mode fixed in the constructor; the double-click handler reads it to choose between returning
    ''' a pick and loading the editors.
    ''' </summary>
    Dim Type As FormType
    ''' <summary>
    ''' Holds the picked row's id and description; callers should read Result only after the dialog
    ''' returns OK.
    ''' </summary>
    Public Class IResult
        Property Id As Integer
        Property Aciklama As String
    End Class
    Public Result As New FrmTanDemirbasKategori.IResult
    ''' <summary>
    ''' Dedicated connection built from the shared Command's connection string, opened and closed
    ''' around each save or delete, while Listegetir goes through Command itself.
    ''' </summary>
    Public Baglan As New SqlConnection(Command.Connection.ConnectionString)
    Public Msg As New Obredex.Editors.Messages(ApplicationName)
    Public Enum FormType
        List = 0
        Tanim
    End Enum
    Sub New(ByVal _FormType As FormType)


        InitializeComponent()
        ' Any exception here is swallowed, so the form still opens in whatever state was reached.
        Try
            Type = _FormType
            ' Picker mode needs no editing group or save/delete bar.
            If (_FormType = FormType.List) Then
                GroupControl2.Visible = False
                Bar2.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmTanDemirbasKategori_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim Layout As New Obredex.Editors.SaveRestore(LayoutPath, KulKod)
            Dim View As New Obredex.Views.Grid(GridView1)
            ' Grid layout is saved and restored per user under the form's Name.
            Layout.EventObject(GridView1, Name)
            View.Indicator(45)
            Listegetir()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub btnSil_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSil.ItemClick
        Try
            If Msg.Sor(Msg.AskDelete, False) = Windows.Forms.DialogResult.OK Then
                Sil()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As System.EventArgs) Handles GridControl1.DoubleClick
        Try
            ' Negative handles are not data rows, so GetDataRow would have nothing to return.
            If Not GridView1.FocusedRowHandle < 0 Then
                Dim row As DataRow = GridView1.GetDataRow(GridView1.FocusedRowHandle)

                If Type = FormType.List Then
                    ' Values are read through the grid columns' FieldName, so the column bindings
                    ' must match the table's column names.
                    Result.Aciklama = row(GridDEMKATACIK.FieldName)
                    Result.Id = row(GridDEMKATID.FieldName)
                    DialogResult = DialogResult.OK
                Else
                    txtAciklama.Text = row(GridDEMKATACIK.FieldName)
                    txtKayitNo.Text = row(GridDEMKATID.FieldName)
                End If


            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try
            Dim say As Integer = 0

            ' A blank or whitespace-only description is rejected before any connection is opened.
            If Not txtAciklama.Text.Trim = "" Then
                If Msg.Sor(Msg.AskSave, False) = Windows.Forms.DialogResult.OK Then


                Else
                    Exit Sub
                End If
            Else
                Msg.Mesaj("Kategori Açıklaması Boş Geçilemez", True)
                txtAciklama.Focus()

                Exit Sub
            End If
            ' Closing a connection left open avoids Open throwing on an already open connection.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan

            ' An empty record number means a new record; a filled one means an update of that id.
            If txtKayitNo.Text.Trim = "" Then
                ' Names are compared with spaces removed and uppercased on both sides, so "Ofis
                ' Masa" collides with an existing "OFISMASA".
                cmd.CommandText = "select  COUNT(*) from " & ObredexName & _
                              "..TIK_TDEMKATEGORI WHERE REPLACE(UPPER(DEMKATACIK),' ','')=@AciklamaAnahtar"
                cmd.Parameters.AddWithValue("@AciklamaAnahtar", txtAciklama.Text.Trim.Replace(" ", "").ToUpper)
                say = cmd.ExecuteScalar

                If say <> 0 Then
                    Msg.Mesaj("Kategori Adı Daha Önce Kullanılmıştır...", True)
                    txtAciklama.Focus()
                    Baglan.Close()
                    Exit Sub
                End If
                cmd.CommandText = " INSERT INTO " & ObredexName & "..TIK_TDEMKATEGORI(DEMKATACIK) VALUES(@Aciklama)"
                ' The stored text is the untrimmed editor text, while the duplicate key above was
                ' trimmed.
                cmd.Parameters.AddWithValue("@Aciklama", txtAciklama.Text)

                cmd.ExecuteNonQuery()
            Else
                ' Excluding the edited id lets a record be re-saved under its own unchanged name.
                cmd.CommandText = "select COUNT(*) from " & ObredexName & _
                              "..TIK_TDEMKATEGORI WHERE DEMKATID <> @KayitNo AND REPLACE(UPPER(DEMKATACIK),' ','')=@AciklamaAnahtar"
                ' Parameters accumulate on the same command, so @KayitNo added here is also used
                ' by the UPDATE below.
                cmd.Parameters.AddWithValue("@KayitNo", txtKayitNo.Text)
                cmd.Parameters.AddWithValue("@AciklamaAnahtar", txtAciklama.Text.Trim.Replace(" ", "").ToUpper)
                say = cmd.ExecuteScalar

                If say <> 0 Then
                    Msg.Mesaj("Kategori Adı Daha Önce Kullanılmıştır...", True)
                    txtAciklama.Focus()
                    Baglan.Close()

                    Exit Sub
                End If
                cmd.CommandText = "update " & ObredexName & "..TIK_TDEMKATEGORI set   DEMKATACIK=@Aciklama" & vbCrLf & _
                                  "Where DEMKATID=@KayitNo"
                cmd.Parameters.AddWithValue("@Aciklama", txtAciklama.Text)

                cmd.ExecuteNonQuery()
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            ' Clearing the editors returns the form to new-record mode, and the empty txtKayitNo
            ' disables delete.
            Yeni()
            Msg.Mesaj(Msg.Saved, False)
            Listegetir()
        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    Private Sub Yeni()
        Try
            txtAciklama.Text = ""

            txtKayitNo.Text = ""
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the record whose id is in txtKayitNo after a reference check against TIK_TDEMKART.
    ''' </summary>
    Private Sub Sil()

        Try

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan

            cmd.CommandText = "SELECT COUNT(*) FROM " & ObredexName & "..TIK_TDEMKART WHERE DEMKATEGORI = @KayitNo"
            cmd.Parameters.AddWithValue("@KayitNo", txtKayitNo.Text)
            Dim kul As Integer = cmd.ExecuteScalar
            ' The early exit closes the connection itself because the common close below is
            ' skipped.
            If kul > 0 Then Msg.Mesaj("Kullanılmış Kategori Üzerinde Silme İşlemi Yapılamaz...", True) : Baglan.Close() : Exit Sub
            ' Reuses the @KayitNo parameter already bound for the reference count.
            cmd.CommandText = " delete from " & ObredexName & "..TIK_TDEMKATEGORI  Where DEMKATID=@KayitNo"
            cmd.ExecuteNonQuery()
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Yeni()
            Listegetir()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub Listegetir()
        Try
            ' Loads every column, so the grid's FieldName bindings must exist in the table.
            Command.CommandText = "SELECT *  FROM " & ObredexName & "..TIK_TDEMKATEGORI"
            Obredex.Data.DataFill.View(Command, GridControl1)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem3_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        Try
            Yeni()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtKayitNo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtKayitNo.TextChanged
        Try
            ' Delete is available only while a record id is loaded, whether it comes from a
            ' double-click or is cleared by Yeni.
            If txtKayitNo.Text.Trim = "" Then
                btnSil.Enabled = False
            Else
                btnSil.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarButtonItem4_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        Try
            Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnDisaVer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnDisaVer.ItemClick
        Try
            ' Exports the grid view as currently shown, under the given title.
            Dim frm As New ObredexForms.FrmExport(GridView1, "Demirbaş Kategorileri")
            frm.ShowDialog()
        Catch ex As Exception

            Msg.Hata(ex)
        End Try

    End Sub
End Class
