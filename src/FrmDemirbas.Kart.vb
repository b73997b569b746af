' Drives a fixed-asset card form: it prepares lookup editors, clears the card for a new record or
' loads an existing one by its id, and saves the card with its list of staff assignments. Yeni and
' Eski both fill the shared DtZimmet table that GridControl1 shows, and the save handler reads
' those rows back through GridView1. Yeni, Eski and the save handler each close and reopen the
' shared Baglan connection before querying, and leave it open afterward unless saving fails. An
' empty txtKayitNo sends a save to Kaydet, a filled one to Guncelle, and the assignment rows are
' rewritten after either.
Imports DevExpress.XtraBars
Imports ObredexCommon
Imports ObredexCommon.Obredex.Data
Imports ObredexCommon.Obredex.Data.Eta
Imports ObredexCommon.Obredex.Data.IK
Imports ObredexCommon.Obredex.Editors
Imports System.Data.SqlClient

Partial Public Class FrmDemirbas
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Dim con As New Obredex.Convert
    ''' <summary>
    ''' Text shown to the user when SqlinsertKontrol or SqlUpdateKontrol returns False before a
    ''' save.
    ''' </summary>
    Dim Mesaj As String = ""
    ''' <summary>
    ''' One table reused for every record shown: it is the grid's data source, Yeni and Eski refill
    ''' it, and the save handler reads its rows through GridView1.
    ''' </summary>
    Dim DtZimmet As New DataTable
    Dim ZimRepo As New IK.ObredexCommon.Data.PrileZo.Repository
    ''' <summary>
    ''' Single connection shared by all queries here; the SQL names its tables with the
    ''' IslemlerDemirbas.ObredexName prefix, so this connection's own catalog does not decide which
    ''' database is read.
    ''' </summary>
    Public Baglan As New SqlClient.SqlConnection(Islemler.Command.Connection.ConnectionString)
    Public Msg As New Obredex.Editors.Messages(Islemler.ApplicationName)
    Public Sub New()
        InitializeComponent()
        Try
            ' Copies Baglan's connection string with the catalog switched to
            ' IslemlerDemirbas.ObredexName, and hands that connection, unopened, to StkBirimCombo
            ' with txtCbBirim as its editor.
            Dim ConStr As SqlConnectionStringBuilder = New SqlConnectionStringBuilder(Me.Baglan.ConnectionString)
            ConStr.InitialCatalog = IslemlerDemirbas.ObredexName
            Dim EConnection As SqlConnection
            EConnection = New SqlConnection(ConStr.ConnectionString)
            Dim StkBirimCombo As Eta.Repository.StkBirimCombo = New Eta.Repository.StkBirimCombo(New SqlCommand With {.Connection = EConnection}, Me.txtCbBirim)


        Catch ex As Exception
        End Try
    End Sub

    Private Sub FrmDemirbas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Both assignment editors get the same personnel lookup for the company in
            ' IslemlerDemirbas.SirketName.
            ZimRepo.LookPersonel(Baglan, IslemlerDemirbas.SirketName, txtZimTeslimAlan)
            ZimRepo.LookPersonel(Baglan, IslemlerDemirbas.SirketName, txtZimTeslimEden)
            Call KategoriList()
            ' Each of the two grid columns gets its own personnel editor instance built from the
            ' same connection and company.
            GridColumn2.ColumnEdit = New IK.ObredexCommon.Data.PrileZo.Repository.PersonelGrid(Baglan, IslemlerDemirbas.SirketName)
            GridColumn3.ColumnEdit = New IK.ObredexCommon.Data.PrileZo.Repository.PersonelGrid(Baglan, IslemlerDemirbas.SirketName)
            Dim Bolgeler = New Eta.Repository.BolgeDoldur(Islemler.Command.Connection, Islemler.MasterName, "", "")
            ' Display and value are both BOLGEADI, so the stored origin is the region name itself;
            ' Eski relies on this when it sets txtCbMensei.Text straight from DEMMENSEI.
            txtCbMensei.Properties.DataSource = Bolgeler.UlkeData()
            txtCbMensei.Properties.DisplayMember = "BOLGEADI"
            txtCbMensei.Properties.ValueMember = "BOLGEADI"
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Sub Yeni()
        Try
            txtKayitNo.Text = ""
            txtcbDurum.SelectedIndex = 0
            txtcbDurum.BackColor = Color.White
            txtcbDurum.ForeColor = Color.Black
            txtDemirbasNo.Text = ""
            txtDemirbasNo.BackColor = Color.White
            txtDemirbasNo.ForeColor = Color.Black
            txtDemirbasCinsi.Text = ""
            txtDemirbasCinsi.BackColor = Color.White
            txtDemirbasCinsi.ForeColor = Color.Black
            txtCbBirim.SelectedItem = Nothing
            txtCbKategori.EditValue = Nothing
            txtBarkod.Text = ""
            txtMarka.Text = ""
            txtModel.Text = ""
            txtCbMensei.EditValue = DBNull.Value
            txtGarantiSuresi.EditValue = Nothing
            ' A new card defaults both its entry date and its assignment date to the current
            ' moment.
            txtdtGirisTarih.EditValue = Date.Now
            txtCbAmortismanTuru.SelectedItem = Nothing
            txtAmortisman.EditValue = CDec(0)
            txtAmortismanSuresi.EditValue = CInt(0)
            txtAmortismanBitis.EditValue = CInt(0)
            txtAmortismanDonemiGRP.SelectedIndex = 2
            txtAciklama1.Text = ""
            txtAciklama2.Text = ""
            txtAciklama3.Text = ""
            txtOzellikler.Text = ""
            txtOzelKod1.Text = ""
            txtOzelKod2.Text = ""
            txtOzelKod3.Text = ""
            txtOzelKod4.Text = ""
            txtOzelKod5.Text = ""
            txtdtAlimTarih.EditValue = Nothing
            txtAlisFaturaNo.Text = ""
            txtAlisCariAdi.Text = ""
            txtSatisCariAdi.Text = ""
            txtAlisfiyati.EditValue = CDec(0)
            txtAlimKDV.EditValue = CDec(0)
            txtAlisKDVtutari.EditValue = CDec(0)
            txtAlisGenelToplam.EditValue = CDec(0)
            txtSatisTarihi.EditValue = Nothing
            txtSatisFaturaNo.Text = ""
            txtSatisCariKod.Text = ""
            txtAlisCariKodu.Text = ""
            txtSatisFiyat.EditValue = CDec(0)
            txtSatisKDV.EditValue = CDec(0)
            txtSatisKDVTutari.EditValue = CDec(0)
            txtSatisGenelToplam.EditValue = CDec(0)
            txtZimTar.EditValue = Date.Now
            txtZimTeslimEden.EditValue = Nothing
            txtZimTeslimAlan.EditValue = Nothing
            txtZimAcik.Text = ""
            txtZimHandle.Text = ""
            txtZimDemId.Text = ""
            ' Opening an already open SqlConnection throws, so the connection is closed first; it
            ' is left open when the method ends.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Komut As SqlCommand = New SqlCommand
            Komut.Connection = Baglan
            ' WHERE 1=0 returns no rows, so the first Fill only gives DtZimmet the assignment
            ' table's columns; on later calls those columns already exist and nothing is added.
            Komut.CommandText = "select * from " & IslemlerDemirbas.ObredexName & "..TIK_TDEMZIMMET WHERE 1=0"
            Dim DaIliski As SqlDataAdapter
            DaIliski = New SqlDataAdapter(Komut)
            DaIliski.Fill(DtZimmet)
            ' Removes any rows kept from the record shown before, so the grid shows an empty
            ' assignment list bound to the same table.
            DtZimmet.Rows.Clear()
            GridControl1.DataSource = DtZimmet
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Sub Eski(Id As Integer)
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Komut As SqlCommand
            Komut = New SqlCommand
            Komut.Connection = Baglan
            Komut.CommandText = "select * from " & IslemlerDemirbas.ObredexName & "..TIK_TDEMKART where DEMID='" & Id & "'"
            Dim Okuyucu As SqlDataReader
            Okuyucu = Komut.ExecuteReader
            ' A NULL column reads as Nothing: its date editor stays empty, CInt, CShort and CDec
            ' give 0, and no depreciation type is chosen, as in Yeni.
            Dim Deger = Function(ad As String) If(IsDBNull(Okuyucu(ad)), Nothing, Okuyucu(ad))
            ' Only the first matching row is used; if none matches, the else branch just closes
            ' the reader and every field keeps its current value.
            If Okuyucu.Read Then
                txtcbDurum.SelectedIndex = CInt(Deger("DEMDURUM"))
                ' ToString turns a NULL column into an empty string, so plain text fields come out
                ' blank rather than failing.
                txtDemirbasNo.Text = Okuyucu("DEMNO").ToString
                txtDemirbasCinsi.Text = Okuyucu("DEMCINS").ToString
                txtCbBirim.Text = Okuyucu("DEMBIRIM").ToString
                txtCbKategori.EditValue = Okuyucu("DEMKATEGORI").ToString
                txtBarkod.Text = Okuyucu("DEMBARKOD").ToString
                txtMarka.Text = Okuyucu("DEMMARKA").ToString
                txtModel.Text = Okuyucu("DEMMODEL").ToString
                txtCbMensei.Text = Okuyucu("DEMMENSEI").ToString
                txtGarantiSuresi.EditValue = Deger("DEMGARANTISURE")
                txtdtGirisTarih.EditValue = Deger("DEMGIRISTAR")
                txtCbAmortismanTuru.SelectedIndex = CInt(If(Deger("DEMAMORTUR"), -1))
                txtAmortisman.EditValue = CDec(Deger("DEMAMORYUZDE"))
                txtAmortismanSuresi.EditValue = CInt(Deger("DEMAMORSURE"))
                txtAmortismanBitis.EditValue = CInt(Deger("DEMAMORBITIS"))
                txtAmortismanDonemiGRP.EditValue = CShort(Deger("DEMAMORDONEM"))
                txtAciklama1.Text = Okuyucu("DEMACIK1").ToString
                txtAciklama2.Text = Okuyucu("DEMACIK2").ToString
                txtAciklama3.Text = Okuyucu("DEMACIK3").ToString
                txtOzelKod1.Text = Okuyucu("DEMOZKOD1").ToString
                txtOzelKod2.Text = Okuyucu("DEMOZKOD2").ToString
                txtOzelKod3.Text = Okuyucu("DEMOZKOD3").ToString
                txtOzelKod4.Text = Okuyucu("DEMOZKOD4").ToString
                txtOzelKod5.Text = Okuyucu("DEMOZKOD5").ToString
                txtOzellikler.Text = Okuyucu("DEMOZELLIK").ToString
                txtdtAlimTarih.EditValue = Deger("DEMALIMTAR")
                txtAlisFaturaNo.Text = Okuyucu("DEMALIMEVRAKNO").ToString
                txtAlisCariKodu.Text = Okuyucu("DEMALIMCARKOD").ToString
                txtAlisCariAdi.Text = Okuyucu("DEMALIMCARUNVAN").ToString
                txtAlisfiyati.EditValue = CDec(Deger("DEMALIMFIYTUTAR"))
                txtAlimKDV.EditValue = CDec(Deger("DEMALIMKDVYUZ"))
                txtAlisKDVtutari.EditValue = CDec(Deger("DEMALIMKDVTUT"))
                txtAlisGenelToplam.EditValue = CDec(Deger("DEMALIMGENTOP"))
                txtSatisTarihi.EditValue = Deger("DEMSATTAR")
                txtSatisFaturaNo.Text = Okuyucu("DEMSATEVRAKNO").ToString
                txtSatisCariKod.Text = Okuyucu("DEMSATCARKOD").ToString
                txtSatisCariAdi.Text = Okuyucu("DEMSATCARUNVAN").ToString
                txtSatisFiyat.EditValue = CDec(Deger("DEMSATFIYTUTAR"))
                txtSatisKDV.EditValue = CDec(Deger("DEMSATKDVYUZ"))
                txtSatisKDVTutari.EditValue = CDec(Deger("DEMSATKDVTUT"))
                txtSatisGenelToplam.EditValue = CDec(Deger("DEMSATGENTOP"))
                ' txtKayitNo is set only after a row was read; its being non-empty is what makes
                ' the next save take the update path.
                txtKayitNo.Text = Id.ToString
                Call demirbaslist(txtKayitNo.Text)
                ' SqlClient allows one open reader per connection unless multiple active result
                ' sets are on, so the reader must close before the adapter runs on Baglan.
                Okuyucu.Close()
                Komut.CommandText = "select * from " & IslemlerDemirbas.ObredexName & "..TIK_TDEMZIMMET WHERE DEMZIMDEMID = '" & Id & "'"
                Dim DaIliski = New SqlDataAdapter(Komut)
                ' Clearing first keeps the previous record's assignments out of the grid; if
                ' DtZimmet has no columns yet, Fill creates them from this query.
                DtZimmet.Rows.Clear()
                DaIliski.Fill(DtZimmet)
            Else
                Okuyucu.Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


    Private Sub btnKaydet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKaydet.ItemClick
        Try
            ' Nothing is written unless the user confirms the save prompt with OK.
            If Msg.Sor(Msg.AskSave, False) = DialogResult.OK Then
                ' The two checks are separate Ifs, not If/Else, so if Kaydet leaves a number in
                ' txtKayitNo, SqlUpdateKontrol and Guncelle also run in the same click.
                If txtKayitNo.Text.Length = 0 Then
                    ' A failed check shows Mesaj and leaves the handler before the assignment
                    ' table is touched.
                    If Not SqlinsertKontrol() Then Msg.Mesaj(Mesaj, True) : Exit Sub
                    Call Kaydet()
                End If
                If txtKayitNo.Text.Length > 0 Then
                    If Not SqlUpdateKontrol() Then Msg.Mesaj(Mesaj, True) : Exit Sub
                    Call Guncelle()
                End If
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim KmtZimmetSil As SqlCommand
                KmtZimmetSil = New SqlCommand
                KmtZimmetSil.Connection = Baglan
                ' Assignment rows are replaced as a whole, in one transaction. Every row for this
                ' record is deleted first, then each grid row is inserted again. If an insert
                ' throws, the loop stops at that row, the error is shown and closing the connection
                ' rolls the delete back.
                KmtZimmetSil.Transaction = Baglan.BeginTransaction()
                ' With an empty grid the loop below never runs, so the commit leaves the record
                ' with no assignment rows at all.
                KmtZimmetSil.CommandText = "DELETE FROM " & IslemlerDemirbas.ObredexName & "..TIK_TDEMZIMMET WHERE DEMZIMDEMID = @DEMZIMDEMID"
                KmtZimmetSil.Parameters.AddWithValue("@DEMZIMDEMID", txtKayitNo.Text)
                KmtZimmetSil.ExecuteNonQuery()
                For i = 0 To GridView1.DataRowCount - 1
                    ' The same command object is reused, so its parameters are cleared on each
                    ' pass; otherwise the names added below would already exist, the first pass's
                    ' copy coming from the delete.
                    KmtZimmetSil.Parameters.Clear()
                    KmtZimmetSil.CommandText = "INSERT INTO " & IslemlerDemirbas.ObredexName & "..TIK_TDEMZIMMET(DEMZIMDEMID,DEMZIMPERID,DEMZIMTAR,DEMZIMTESEDEN,DEMZIMACIKLAMA) " &
                         "VALUES(@DEMZIMDEMID,@DEMZIMPERID," &
                         "@DEMZIMTAR," &
                         "@DEMZIMTESEDEN,@DEMZIMACIKLAMA)"
                    ' Every inserted row takes the record id from txtKayitNo, not from the grid,
                    ' so rows loaded for this record stay attached to it.
                    KmtZimmetSil.Parameters.AddWithValue("@DEMZIMDEMID", txtKayitNo.Text)
                    KmtZimmetSil.Parameters.AddWithValue("@DEMZIMPERID", GridView1.GetRowCellValue(i, "DEMZIMPERID").ToString)
                    ' The cell value goes to text, back through CDate, then out as a four-digit
                    ' year, two-digit month and two-digit day, dropping any time part; an empty
                    ' cell makes CDate throw and ends the save through the Catch.
                    KmtZimmetSil.Parameters.AddWithValue("@DEMZIMTAR", CDate(GridView1.GetRowCellValue(i, "DEMZIMTAR").ToString).ToString("yyyyMMdd"))
                    KmtZimmetSil.Parameters.AddWithValue("@DEMZIMTESEDEN", GridView1.GetRowCellValue(i, "DEMZIMTESEDEN").ToString)
                    KmtZimmetSil.Parameters.AddWithValue("@DEMZIMACIKLAMA", GridView1.GetRowCellValue(i, "DEMZIMACIKLAMA").ToString)
                    KmtZimmetSil.ExecuteNonQuery()
                Next
                ' The commit runs only after every grid row was inserted, so the delete and all
                ' inserts take effect together.
                KmtZimmetSil.Transaction.Commit()

            End If
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

End Class
