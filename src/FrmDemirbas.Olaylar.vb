' Handles the events of a card form for an item with a number, kind, status, purchase and sale
' accounts and prices, photos, and a grid of hand-over rows (date, receiving person, delivering
' person, note). SqlUpdateKontrol checks the required fields and that no other card uses the
' number, leaving the reason in Mesaj. Hand-over rows live in the shared DtZimmet table:
' demirbaslist fills it, a grid double-click copies a row into the editors and stores its handle
' in txtZimHandle, and btnZimmetEkle then either adds a row or updates that one before YeniZimmet
' clears the editors. Each query here closes Baglan if open, reopens it, and closes it when done.
' Most handlers send errors to Msg.Hata.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports ObredexForms
Imports ObredexCariForms
Imports GalneVik.IK.ObredexCommon.Data.PrileZo

Partial Class FrmDemirbas
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns True only when the card may be saved. Checks run in order and stop at the first
    ''' failure, so Mesaj holds exactly one reason and only the failing editor is recoloured. Errors
    ''' are rethrown to the caller instead of going to Msg.Hata.
    ''' </summary>
    Public Function SqlUpdateKontrol() As Boolean
        Try
            Mesaj = ""
            Dim sayac As Integer = 0
            Dim sq As SqlCommand
            ' Index 0 is treated as "nothing chosen", the same as empty text.
            If txtcbDurum.SelectedIndex = 0 Or txtcbDurum.Text.Length < 1 Then
                Mesaj &= " Lütfen Demir Başın Durumunu Seçiniz" & vbCrLf & "  "
                txtcbDurum.BackColor = Color.Turquoise
                txtcbDurum.ForeColor = Color.WhiteSmoke
                Return False
            End If

            ' In VB, comparing a string with Nothing also matches "", so an empty box fails here.
            If txtDemirbasNo.Text = Nothing Then
                Mesaj &= " Demirbaş Numarası Boş Geçilemez" & vbCrLf & "  "
                txtDemirbasNo.BackColor = Color.Turquoise
                txtDemirbasNo.ForeColor = Color.WhiteSmoke
                Return False
            End If
            If txtDemirbasCinsi.Text = Nothing Then
                Mesaj &= " Demirbaş Cinsi Boş Geçilemez" & vbCrLf & "  "
                txtDemirbasCinsi.BackColor = Color.Turquoise
                txtDemirbasCinsi.ForeColor = Color.WhiteSmoke
                Return False
            End If
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If
            Baglan.Open()
            sq = New SqlCommand()
            sq.Connection = Baglan
            ' Any other card with the same DEMNO blocks the save. Excluding the current DEMID lets
            ' an existing card keep its own number. The schema prefix comes from ObredexName, while
            ' user values go through parameters.
            sq.CommandText = "select * from " & ObredexName & "..TIK_TDEMKART where  DEMNO=@demno and DEMID<>@demid"
            sq.Parameters.AddWithValue("@demno", If(txtDemirbasNo.Text, ""))
            sq.Parameters.AddWithValue("@demid", If(txtKayitNo.Text, ""))
            ' When no other card matches, ExecuteScalar returns Nothing, which converts to 0, so
            ' the check passes.
            sayac = sq.ExecuteScalar()
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If
            ' A positive result means another card already holds this number. The message names
            ' the number typed by the user.
            If sayac > 0 Then
                Mesaj &= String.Format(" {0} Bu Demirbaş Numarası Daha Önce Kullanılmıştır ", txtDemirbasNo.Text) & vbCrLf & "  "
                Return False
            End If

            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub btnKaydetYeni_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKaydetYeni.ItemClick
        Try
            ' Yeni only runs if the save handler returns without raising. If it raises, the form
            ' keeps its contents and the error goes to Msg.Hata.
            btnKaydet_ItemClick(sender, e)
            Yeni()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the hand-over rows of the card whose id is given and binds them to the grid. It also
    ''' writes the id into txtKayitNo, so later adds and edits are tied to this card.
    ''' </summary>
    Public Sub demirbaslist(ByVal id As String)

        Try
            txtKayitNo.Text = id.ToString()
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If
            Baglan.Open()
            Dim sqlcom As New SqlCommand
            sqlcom.Connection = Baglan
            Dim da As New SqlDataAdapter(sqlcom)
            sqlcom.CommandText = "select * from " & ObredexName & "..TIK_TDEMZIMMET WHERE DEMZIMDEMID = @id"
            sqlcom.Parameters.AddWithValue("@id", If(id, ""))
            ' Fill adds to the rows already in the table, so it is cleared first. DtZimmet must
            ' already exist.
            DtZimmet.Rows.Clear()
            da.Fill(DtZimmet)
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Me.GridControl1.DataSource = DtZimmet
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtSatisCariKod_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSatisCariKod.ButtonClick
        Try
            ' The first selected row of the picker supplies both the sale account's code and its
            ' title.
            Dim Cari As New FrmListCarKart(True)
            If Cari.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtSatisCariAdi.Text = Cari.Result.Item(0).Unvan1
                txtSatisCariKod.Text = Cari.Result.Item(0).CarKod
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnZimmetEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZimmetEkle.Click
        Try
            ' Each required editor is checked in turn. The first empty one gets a message and
            ' focus, and nothing is added or changed.
            If txtZimTar.EditValue = Nothing Then
                Msg.Mesaj("Lütfen Tarih Giriniz..", True)
                txtZimTar.Focus() : Exit Sub
            End If

            If txtZimTeslimAlan.EditValue = Nothing Then
                Msg.Mesaj("Lütfen Teslim Alan Personel Seçiniz..", True)
                txtZimTeslimAlan.Focus() : Exit Sub
            End If

            If txtZimTeslimEden.EditValue = Nothing Then
                Msg.Mesaj("Lütfen Teslim Eden Personel Seçiniz..", True)
                txtZimTeslimEden.Focus() : Exit Sub
            End If

            If txtZimHandle.Text.Trim = "" Then
                ' An empty handle means add mode. Values follow the table's column order, with 0
                ' in the first column. When the card has no record number yet, it is linked to
                ' card 0.
                DtZimmet.Rows.Add(0, If(txtKayitNo.Text = "", 0, txtKayitNo.Text), txtZimTeslimAlan.EditValue, txtZimTar.EditValue,
                  txtZimTeslimEden.EditValue, txtZimAcik.Text)

            Else
                ' The handle saved on double-click is the grid's row handle, so the grid gives the
                ' DataTable row behind it, whatever the grid's sort order.
                Dim iIndex As Integer = CType(txtZimHandle.Text.Trim, Integer)

                ' Edit mode overwrites every editable column of the row chosen by the last
                ' double-click.
                GridView1.GetDataRow(iIndex).Item("DEMZIMDEMID") = If(txtKayitNo.Text = "", 0, txtKayitNo.Text)
                GridView1.GetDataRow(iIndex).Item("DEMZIMPERID") = txtZimTeslimAlan.EditValue
                GridView1.GetDataRow(iIndex).Item("DEMZIMTAR") = txtZimTar.EditValue
                GridView1.GetDataRow(iIndex).Item("DEMZIMTESEDEN") = txtZimTeslimEden.EditValue
                GridView1.GetDataRow(iIndex).Item("DEMZIMACIKLAMA") = txtZimAcik.Text

            End If
            ' This clears the Added/Modified state of every row in DtZimmet, so any later code
            ' that reads row states sees them all as unchanged.
            DtZimmet.AcceptChanges()
            Msg.Mesaj(Msg.AskAdd, False)
            ' Clearing txtZimHandle here returns the next btnZimmetEkle to add mode.
            YeniZimmet()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Public Sub YeniZimmet()
        Try
            txtZimAcik.Text = ""
            txtZimTeslimAlan.EditValue = Nothing
            txtZimTeslimEden.EditValue = Nothing
            ' The date is preset to the current time, so a date is already present when the user
            ' presses add.
            txtZimTar.EditValue = Now
            txtZimHandle.Text = ""
            txtZimDemId.Text = ""
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnYeni_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYeni.ItemClick
        Try
            Yeni()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the category editor's list through ZimRepo, using the shared connection and
    ''' SirketName.
    ''' </summary>
    Public Sub KategoriList()
        Try
            ZimRepo.LookKategori(Baglan, SirketName, txtCbKategori)
        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridControl1.DoubleClick
        Try
            ' Negative handles are skipped, so only data rows are loaded into the editors.
            If GridView1.FocusedRowHandle >= 0 Then
                txtZimAcik.Text = GridView1.GetFocusedRowCellValue("DEMZIMACIKLAMA").ToString
                ' Cells are turned into text and then converted. An empty cell gives "", which
                ' fails to convert, and the error goes to Msg.Hata with the editors partly filled.
                txtZimTeslimEden.EditValue = CType(GridView1.GetFocusedRowCellValue("DEMZIMTESEDEN").ToString, Integer)
                txtZimTeslimAlan.EditValue = CType(GridView1.GetFocusedRowCellValue("DEMZIMPERID").ToString, Integer)
                txtZimTar.EditValue = CType(GridView1.GetFocusedRowCellValue("DEMZIMTAR").ToString, Date)
                ' Storing the handle switches btnZimmetEkle from adding to updating this row.
                txtZimHandle.Text = CType(GridView1.FocusedRowHandle, String)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnZimmetYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZimmetYeni.Click
        Try
            YeniZimmet()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtDemirbasNo_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDemirbasNo.ButtonClick
        Try
            Dim Kart As New FrmListDemirbas(True)
            If Kart.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtDemirbasNo.Text = Kart.Result.Item(0).DemNo
                ' txtKayitNo is set before Eski runs, so everything tied to the record number
                ' refers to the picked card.
                txtKayitNo.Text = CType(Kart.Result.Item(0).DemId, String)
                Eski(Kart.Result.Item(0).DemId)
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub secButonSil_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles secButonSil.ButtonClick
        Try
            If Msg.Sor("Seçili Satırı Silmek İstediğinizden Emin Misiniz..", False) = DialogResult.OK Then
                ' Removes the selected rows from the grid's data source, DtZimmet. Nothing is
                ' deleted in the database here.
                GridView1.DeleteSelectedRows()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GroupControl3_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl3.CustomButtonClick
        Try
            ' Only the button tagged 0 is handled. It exports the hand-over grid, using the
            ' group's caption as the title.
            If e.Button.Properties.Tag = 0 Then
                Dim frmExport As New FrmExport(GridView1, GroupControl3.Text)
                frmExport.ShowDialog()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtAlisCariKodu_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAlisCariKodu.ButtonClick
        Try
            Dim Cari As New FrmListCarKart(True)
            If Cari.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtAlisCariAdi.Text = Cari.Result.Item(0).Unvan1
                txtAlisCariKodu.Text = Cari.Result.Item(0).CarKod
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtCbKategori_Properties_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtCbKategori.ButtonClick
        Try
            ' Button 1 reloads the category list. Button 2 opens the category definition form, but
            ' the list is not reloaded when it closes, so new categories appear after button 1 is
            ' pressed. Other buttons do nothing.
            If e.Button.Index = 1 Then
                KategoriList()
            ElseIf e.Button.Index = 2 Then
                Dim DemirKategori As New FrmTanDemirbasKategori(FrmTanDemirbasKategori.FormType.Tanim)
                DemirKategori.ShowDialog()
            End If

        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Resolves the typed account text of either account box. sender must be a ButtonEdit, and its
    ''' name decides which title box is filled: txtSatisCariKod fills the sale title, and any other
    ''' box fills the purchase title.
    ''' </summary>
    Sub CariGetir(sender As Object)
        Try
            Dim txtCariAdi As DevExpress.XtraEditors.TextEdit

            txtCariAdi = If(TryCast(sender, ButtonEdit).Name = "txtSatisCariKod", txtSatisCariAdi, txtAlisCariAdi)

            ' Blank text just clears the matching title box and runs no query.
            If TryCast(sender, ButtonEdit).Text.Trim = "" Then
                txtCariAdi.Text = ""
            Else

                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim sqlcmd As New SqlClient.SqlCommand
                sqlcmd.Connection = Baglan
                ' Code and title are joined with nothing between them, so the search can match
                ' across the join. For example, code 120 and title X give "120X", which matches
                ' "0X".
                sqlcmd.CommandText = "select count(*) from " & ObredexName & "..CARKART WHERE CARKOD + '' + CARUNVAN LIKE '%' + @ara + '%'"
                sqlcmd.Parameters.AddWithValue("@ara", TryCast(sender, ButtonEdit).Text.Trim)
                Dim kac As Integer = sqlcmd.ExecuteScalar
                ' Exactly one match fills code and title directly. Zero or several matches fall
                ' through to the picker.
                If kac = 1 Then
                    ' The same command is reused, so @ara keeps its value for this second query.
                    sqlcmd.CommandText = "select top 1 *  from " & ObredexName & "..CARKART WHERE CARKOD + '' + CARUNVAN LIKE '%' + @ara + '%'"
                    Dim rd As SqlDataReader = sqlcmd.ExecuteReader
                    If rd.Read Then
                        TryCast(sender, ButtonEdit).Text = rd("CARKOD").ToString.Trim
                        txtCariAdi.Text = rd("CARUNVAN").ToString.Trim
                        rd.Close()
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Else
                        rd.Close()
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()

                    End If
                Else
                    ' The connection is closed before the modal picker opens, so it is not held
                    ' open while the user chooses. The picker's search box starts with the typed
                    ' text.
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Dim CariLists As New FrmListCarKart(True)
                    CariLists.txtAra.Text = TryCast(sender, ButtonEdit).Text.Trim
                    If CariLists.ShowDialog = Windows.Forms.DialogResult.OK Then
                        TryCast(sender, ButtonEdit).Text = CariLists.Result.Item(0).CarKod.Trim
                        txtCariAdi.Text = CariLists.Result.Item(0).Unvan1.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtSatisCariKod_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAlisCariKodu.KeyDown, txtSatisCariKod.KeyDown
        Try
            ' Enter in either account box resolves it through CariGetir.
            If e.KeyCode = Keys.Enter Then
                CariGetir(sender)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on changes to either price or rate, so the tax and total follow both. An empty editor
    ''' counts as 0. Example: price 200 at rate 18 gives tax 200*18/100 = 36 and total 200*1.18 =
    ''' 236.
    ''' </summary>
    Private Sub txtAlimKDV_TextChanged(sender As Object, e As EventArgs) Handles txtAlisfiyati.TextChanged, txtAlimKDV.TextChanged
        Try
            Dim OranBuyuk As Decimal
            OranBuyuk = If(txtAlimKDV.EditValue Is Nothing, 0, txtAlimKDV.EditValue)
            Dim Fiyat As Decimal = If(txtAlisfiyati.EditValue Is Nothing, 0, txtAlisfiyati.EditValue)

            txtAlisKDVtutari.EditValue = Fiyat * OranBuyuk / 100
            ' The rate becomes a multiplier here. For example, 18 becomes 1.18.
            OranBuyuk = (OranBuyuk / 100) + 1
            txtAlisGenelToplam.EditValue = Fiyat * OranBuyuk
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same calculation as the purchase side, applied to the sale fields.
    ''' </summary>
    Private Sub txtsatisKDV_TextChanged(sender As Object, e As EventArgs) Handles txtSatisFiyat.TextChanged, txtSatisKDV.TextChanged
        Try
            Dim OranBuyuk As Decimal
            OranBuyuk = If(txtSatisKDV.EditValue Is Nothing, 0, txtSatisKDV.EditValue)
            Dim Fiyat As Decimal = If(txtSatisFiyat.EditValue Is Nothing, 0, txtSatisFiyat.EditValue)

            txtSatisKDVTutari.EditValue = Fiyat * OranBuyuk / 100
            OranBuyuk = (OranBuyuk / 100) + 1
            txtSatisGenelToplam.EditValue = Fiyat * OranBuyuk
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKapat_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            ' Any error while closing is ignored.
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtOzelKod2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtOzelKod2.ButtonClick, txtOzelKod3.ButtonClick, txtOzelKod1.ButtonClick
        Try

            ' The box's Tag picks which special-code type the picker lists. All three boxes share
            ' this handler.
            Dim tip As Integer = CType(TryCast(sender, ButtonEdit).Tag, Integer)
            Dim o As New FrmListOzkod(tip, ObredexCommon.Obredex.Enums.Moduller.DemirKart)
            If o.ShowDialog = Windows.Forms.DialogResult.OK Then
                TryCast(sender, ButtonEdit).Text = o.Result.Item(0).OzKod.Trim
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnYazdir_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYazdir.ItemClick
        Try
            ' Opens the design/print list for the card currently in txtKayitNo.
            Dim s As New FrmListDizaynTip(ObredexCommon.Obredex.Enums.Design.Moduller.DemirCard,
                                               txtKayitNo.Text.Trim, "", "")
            s.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


    Private Sub btnListe_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnListe.ItemClick
        Try
            ' Opened with False and no result is read, so this only shows the list.
            Dim DemListe As New FrmListDemirbas(False)
            DemListe.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnFotoEkle_Click(sender As Object, e As EventArgs) Handles btnFotoEkle.Click
        Try
            Dim dialog As New OpenFileDialog
            dialog.Multiselect = True
            If dialog.ShowDialog = DialogResult.OK Then
                For Each filePath As String In dialog.FileNames
                    ' Image.FromFile keeps each file open until the image is disposed. If a file
                    ' is not a readable image, the loop stops there and images already added
                    ' remain.
                    ImageSlider1.Images.Add(Image.FromFile(filePath))
                Next
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnFotoSil_Click(sender As Object, e As EventArgs) Handles btnFotoSil.Click
        Try
            ' With no images, the current index is invalid and the error goes to Msg.Hata. The
            ' removed image is disposed, which releases its file.
            Dim Resim As Image = ImageSlider1.Images(ImageSlider1.CurrentImageIndex)
            ' The image is read before RemoveAt because after removal the same index refers to
            ' another image, or to none.
            ImageSlider1.Images.RemoveAt(ImageSlider1.CurrentImageIndex)
            Resim.Dispose()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
