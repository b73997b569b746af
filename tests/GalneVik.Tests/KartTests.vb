Imports System.IO
Imports DevExpress.XtraEditors.Controls
Imports ObredexForms
Imports ObredexCariForms

''' <summary>
''' The asset card, FrmDemirbas, as the start opens it.
''' </summary>
Public Class KartTests
    ''' <summary>
    ''' Texts of the save prompt and the saved message. KartKurallariTests also compares Mesajlar
    ''' against them through the KT alias.
    ''' </summary>
    Friend Const Sor As String = "Kaydetmek İstediğinizden Emin Misiniz?"
    Friend Const Kaydedildi As String = "Kayıt Başarıyla Kaydedildi."

    ''' <summary>
    ''' Yeni runs before Show so the card starts empty with its lists bound. Show is modeless and
    ''' returns at once, leaving the test to drive the open form; each test closes it itself.
    ''' </summary>
    Friend Shared Function Ac() As FrmDemirbas
        Dim kart As New FrmDemirbas()
        kart.Yeni()
        kart.Show()
        Return kart
    End Function

    ''' <summary>
    ''' Eight hex characters of a new GUID after a fixed prefix give each call its own number,
    ''' keeping tests apart from rows of other tests and runs.
    ''' </summary>
    Friend Shared Function YeniNo() As String
        Return "K-" & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    ''' <summary>
    ''' Sets the three fields Kaydet insists on. Status index 1 is used because index 0 is refused
    ''' as no status, and tests later read back the kind "Masa" as DEMCINS.
    ''' </summary>
    Friend Shared Sub Doldur(kart As FrmDemirbas, no As String)
        kart.txtcbDurum.SelectedIndex = 1
        kart.txtDemirbasNo.Text = no
        kart.txtDemirbasCinsi.Text = "Masa"
    End Sub

    ''' <summary>
    ''' Fills the assignment editor and raises the add button's OnClick through Tetikle, as a click
    ''' on it would.
    ''' </summary>
    Friend Shared Sub Zimmet(kart As FrmDemirbas, tarih As Date, alan As String, eden As String, notu As String)
        kart.txtZimTar.EditValue = tarih
        kart.txtZimTeslimAlan.Text = alan
        kart.txtZimTeslimEden.Text = eden
        kart.txtZimAcik.Text = notu
        Tetikle(kart.btnZimmetEkle, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Returns one column of the card with the given number. The column name is pasted into the SQL
    ''' text and only the number is a parameter. ExecuteScalar gives Nothing when no row matches.
    ''' </summary>
    Friend Shared Function Alan(no As String, kolon As String) As Object
        Return Sorgu("SELECT " & kolon & " FROM TIK_TDEMKART WHERE DEMNO=@p0", no)
    End Function

    Friend Shared Function ZimmetSayisi(id As Object) As Integer
        Return CInt(Sorgu("SELECT COUNT(*) FROM TIK_TDEMZIMMET WHERE DEMZIMDEMID=@p0", CInt(id)))
    End Function

    ''' <summary>
    ''' Reads each data row's note in view order, so after a sort the list follows the sort, not the
    ''' order rows were added.
    ''' </summary>
    Private Shared Function Notlar(kart As FrmDemirbas) As List(Of String)
        Return Enumerable.Range(0, kart.GridView1.DataRowCount).Select(Function(i) kart.GridView1.GetRowCellValue(i, "DEMZIMACIKLAMA").ToString).ToList
    End Function

    ''' <summary>
    ''' Focuses the row and then raises the grid's OnDoubleClick, which is how the pickers and the
    ''' assignment grid take a row.
    ''' </summary>
    Private Shared Sub Sec(grid As DevExpress.XtraGrid.GridControl, satir As Integer)
        DirectCast(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = satir
        Tetikle(grid, "OnDoubleClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub Acilista_personel_kategori_ulke_ve_birim_listeleri_dolar()
        Calistir(
            Sub()
                Dim kart = Ac()
                ' Loading the lists raised no message box.
                Assert.Empty(Mesajlar)
                Dim personel = DirectCast(kart.txtZimTeslimAlan.Properties.DataSource, DataTable)
                Assert.Contains("Ali Yılmaz", personel.AsEnumerable.Select(Function(r) r("name").ToString))
                Assert.NotNull(kart.txtZimTeslimEden.Properties.DataSource)
                Assert.NotNull(kart.txtCbKategori.Properties.DataSource)
                Dim ulkeler = DirectCast(kart.txtCbMensei.Properties.DataSource, DataTable)
                Assert.Contains("Türkiye", ulkeler.AsEnumerable.Select(Function(r) r("BOLGEADI").ToString))
                ' The origin list holds countries, not cities.
                Assert.DoesNotContain("İstanbul", ulkeler.AsEnumerable.Select(Function(r) r("BOLGEADI").ToString))
                Assert.Equal(6, kart.txtCbBirim.Properties.Items.Count)
                kart.Close()
            End Sub)
    End Sub

    ' Yeni clears a filled card, its assignments and the assignment editor (even one holding a
    ' row of the old card) and binds an empty grid that takes a new row.
    <Fact>
    Public Sub Yeni_alanlari_sifirlar_ve_bos_zimmet_tablosu_baglar()
        Calistir(
            Sub()
                Dim kart = Ac()
                Doldur(kart, YeniNo())
                kart.txtKayitNo.Text = "5"
                kart.txtMarka.Text = "Acme"
                kart.txtAlisfiyati.EditValue = 250D
                kart.txtAmortismanDonemiGRP.SelectedIndex = 0
                kart.txtdtAlimTarih.EditValue = #2024-01-15#
                Zimmet(kart, #2024-02-01#, "Ali Yılmaz", "Ayşe Demir", "ilk")
                ' Puts the old card's assignment into the editor, so Yeni must also clear an
                ' editor bound to a row of the previous grid.
                Sec(kart.GridControl1, 0)
                kart.btnYeni.PerformClick()
                Assert.Equal("", kart.txtKayitNo.Text)
                Assert.Equal("", kart.txtDemirbasNo.Text)
                Assert.Equal("", kart.txtDemirbasCinsi.Text)
                Assert.Equal("", kart.txtMarka.Text)
                Assert.Equal(0, kart.txtcbDurum.SelectedIndex)
                ' Yeni resets the depreciation period to index 2, not to the first item.
                Assert.Equal(2, kart.txtAmortismanDonemiGRP.SelectedIndex)
                Assert.Equal(0D, CDec(kart.txtAlisfiyati.EditValue))
                Assert.Null(kart.txtdtAlimTarih.EditValue)
                Assert.Equal(Date.Today, CDate(kart.txtdtGirisTarih.EditValue).Date)
                Assert.Equal(0, kart.GridView1.DataRowCount)
                ' A fresh empty table with the assignment columns is bound, so the Zimmet below
                ' has somewhere to add its row.
                Assert.True(DirectCast(kart.GridControl1.DataSource, DataTable).Columns.Contains("DEMZIMPERID"))
                Zimmet(kart, #2024-03-01#, "Mehmet Kaya", "Ali Yılmaz", "yeni")
                Assert.Equal("Kayıt Listeye Eklendi.", Mesajlar.Last)
                Assert.Equal({"yeni"}, Notlar(kart))
                kart.Close()
            End Sub)
    End Sub

    ' A new card is inserted after the prompt with the typed values (read while Kaydet's saved
    ' message is up, before the update that follows it) and its record no. shows.
    <Fact>
    Public Sub Yeni_kart_kaydedilir()
        Dim no = YeniNo()
        Dim kat = "Kat " & no
        Dim katId As Integer
        Dim r As DataRow = Nothing
        Calistir(
            Sub()
                ' Creates a category with a unique name. SCOPE_IDENTITY returns the new id, which
                ' the saved DEMKATEGORI must equal when the category is picked by its text.
                katId = CInt(Sorgu("INSERT INTO TIK_TDEMKATEGORI(DEMKATACIK) VALUES(@p0); SELECT SCOPE_IDENTITY()", kat))
                Dim kart = Ac()
                Doldur(kart, no)
                kart.txtcbDurum.SelectedIndex = 2
                kart.txtCbKategori.Text = kat
                kart.txtCbBirim.Text = "KUTU"
                kart.txtMarka.Text = "Acme"
                kart.txtCbMensei.Text = "Almanya"
                kart.txtAmortismanDonemiGRP.SelectedIndex = 0
                ' A year typed and left shows through the n0 mask as "2,030".
                kart.txtAmortismanBitis.Text = "2030"
                ' Controls(0) is the editor's inner text box, and raising its OnLeave applies the
                ' n0 mask. The saved DEMAMORBITIS is still 2030, so the group separator never
                ' reaches the database.
                Tetikle(kart.txtAmortismanBitis.Controls(0), "OnLeave", EventArgs.Empty)
                kart.txtdtAlimTarih.EditValue = #2024-01-15#
                kart.txtSatisTarihi.EditValue = #2024-06-20#
                kart.txtAlisCariKodu.Text = "120.001"
                kart.txtAlisfiyati.EditValue = 1000D
                kart.txtAlimKDV.EditValue = 18D
                kart.txtOzelKod2.Text = "MRK"
                ' Okurken fires while the saved message is still up, so Satir reads the freshly
                ' inserted row. The Is Nothing guard keeps that first read if the message comes
                ' again.
                Okurken = Sub(m) If m = Kaydedildi AndAlso r Is Nothing Then r = Satir(no)
                kart.btnKaydet.PerformClick()
                Assert.Equal(Sor, Mesajlar.First)
                ' The record no. shown on the card equals the DEMID of the inserted row.
                Assert.Equal(r("DEMID").ToString, kart.txtKayitNo.Text)
                kart.Close()
            End Sub)
        Assert.Equal(1, CInt(Sorgu("SELECT COUNT(*) FROM TIK_TDEMKART WHERE DEMNO=@p0", no)))
        ' Status index 2 is stored as DEMDURUM 2.
        Assert.Equal(2, CInt(r("DEMDURUM")))
        Assert.Equal("Masa", r("DEMCINS"))
        Assert.Equal(katId, CInt(r("DEMKATEGORI")))
        Assert.Equal("KUTU", r("DEMBIRIM"))
        Assert.Equal("Acme", r("DEMMARKA"))
        Assert.Equal("Almanya", r("DEMMENSEI"))
        ' Depreciation period index 0 is stored as 1; the reload test shows that 1 comes back as
        ' "Aylık".
        Assert.Equal(1, CInt(r("DEMAMORDONEM")))
        Assert.Equal(2030, CInt(r("DEMAMORBITIS")))
        Assert.Equal(#2024-01-15#, CDate(r("DEMALIMTAR")))
        Assert.Equal(#2024-06-20#, CDate(r("DEMSATTAR")))
        Assert.Equal("120.001", r("DEMALIMCARKOD"))
        Assert.Equal(1000D, CDec(r("DEMALIMFIYTUTAR")))
        ' Total = price × (1 + rate/100): 1000 × 1.18 = 1180, the same sum the card shows on
        ' screen.
        Assert.Equal(1180D, CDec(r("DEMALIMGENTOP")))
        Assert.Equal("MRK", r("DEMOZKOD2"))
    End Sub

    ''' <summary>
    ''' Fills a table with every column of the card having the number. Rows(0) throws when no row
    ''' matches, so it is only called after the insert.
    ''' </summary>
    Private Shared Function Satir(no As String) As DataRow
        Dim t As New DataTable
        Using a As New SqlClient.SqlDataAdapter("SELECT * FROM TIK_TDEMKART WHERE DEMNO=@p0", ObredexCommon.Islemler.Command.Connection.ConnectionString)
            a.SelectCommand.Parameters.AddWithValue("@p0", no)
            a.Fill(t)
        End Using
        Return t.Rows(0)
    End Function

    ' A loaded card is updated in place, not written a second time.
    <Fact>
    Public Sub Yuklenen_kart_guncellenir()
        Dim no = YeniNo()
        Calistir(
            Sub()
                Dim kart = Ac()
                Doldur(kart, no)
                kart.btnKaydet.PerformClick()
                kart.Close()
                Dim ikinci = Ac()
                ' Eski loads the saved card by its DEMID, which is read back through Alan.
                ikinci.Eski(CInt(Alan(no, "DEMID")))
                Assert.Equal(no, ikinci.txtDemirbasNo.Text)
                ikinci.txtDemirbasCinsi.Text = "Dolap"
                ikinci.txtModel.Text = "X2"
                Mesajlar.Clear()
                ikinci.btnKaydet.PerformClick()
                ' Exactly prompt and saved message: no duplicate-number message, because the
                ' number belongs to this card.
                Assert.Equal({Sor, Kaydedildi}, Mesajlar)
                ikinci.Close()
            End Sub)
        ' Still one row, with the new kind and model, so Kaydet on a loaded card updates it rather
        ' than inserting.
        Assert.Equal(1, CInt(Sorgu("SELECT COUNT(*) FROM TIK_TDEMKART WHERE DEMNO=@p0", no)))
        Assert.Equal("Dolap", Alan(no, "DEMCINS"))
        Assert.Equal("X2", Alan(no, "DEMMODEL"))
    End Sub

    ' Kaydet ve Yeni writes the card and leaves an empty one.
    <Fact>
    Public Sub Kaydet_ve_yeni_kaydeder_ve_kartı_bosaltir()
        Dim no = YeniNo()
        Calistir(
            Sub()
                Dim kart = Ac()
                Doldur(kart, no)
                Zimmet(kart, #2024-02-01#, "Ali Yılmaz", "Ayşe Demir", "ilk")
                kart.btnKaydetYeni.PerformClick()
                ' Contains is used, not the full sequence, so only the saved message's presence
                ' matters.
                Assert.Contains(Kaydedildi, Mesajlar)
                Assert.Equal("", kart.txtKayitNo.Text)
                Assert.Equal("", kart.txtDemirbasNo.Text)
                Assert.Equal(0, kart.GridView1.DataRowCount)
                kart.Close()
            End Sub)
        Assert.Equal("Masa", Alan(no, "DEMCINS"))
        ' The assignment added before Kaydet ve Yeni was written along with the card.
        Assert.Equal(1, ZimmetSayisi(Alan(no, "DEMID")))
    End Sub

    ' Assignments are added, edited by double-click (the grid sorted by its header), cleared,
    ' deleted after a prompt, and rewritten on save.
    <Fact>
    Public Sub Zimmet_eklenir_duzenlenir_silinir_ve_kaydedilir()
        Dim no = YeniNo()
        Calistir(
            Sub()
                Dim kart = Ac()
                Doldur(kart, no)
                Zimmet(kart, #2024-02-01#, "Ali Yılmaz", "Ayşe Demir", "bir")
                Zimmet(kart, #2024-03-05#, "Mehmet Kaya", "Ali Yılmaz", "iki")
                Assert.Contains("Kayıt Listeye Eklendi.", Mesajlar)
                Assert.Equal({"bir", "iki"}, Notlar(kart))
                ' Adding an assignment clears the receiver editor, ready for the next one.
                Assert.Null(kart.txtZimTeslimAlan.EditValue)
                Dim tablo = kart.GridControl1.Controls.OfType(Of DataGridView).Single
                ' The grid control hosts a DataGridView. Sorting it by the note column,
                ' descending, puts "iki" first, so row handle 0 now means the later assignment,
                ' not the first one added.
                tablo.Sort(tablo.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "DEMZIMACIKLAMA"), ComponentModel.ListSortDirection.Descending)
                kart.GridView1.FocusedRowHandle = 0
                Tetikle(kart.GridControl1, "OnDoubleClick", EventArgs.Empty)
                Assert.Equal("iki", kart.txtZimAcik.Text)
                Assert.Equal("Mehmet Kaya", kart.txtZimTeslimAlan.Text)
                Assert.Equal("Ali Yılmaz", kart.txtZimTeslimEden.Text)
                Assert.Equal(#2024-03-05#, CDate(kart.txtZimTar.EditValue).Date)
                kart.txtZimAcik.Text = "iki düzelt"
                kart.txtZimTeslimEden.Text = "Ayşe Demir"
                ' With an assignment loaded by the double-click, add replaces that row instead of
                ' adding a third. The edited row stays first under the sort.
                Tetikle(kart.btnZimmetEkle, "OnClick", EventArgs.Empty)
                Assert.Equal({"iki düzelt", "bir"}, Notlar(kart))
                kart.txtZimAcik.Text = "yarım"
                kart.txtZimTeslimAlan.Text = "Ali Yılmaz"
                ' btnZimmetYeni empties the editor and the hidden row handle, so a half-typed
                ' assignment is dropped and the next add makes a new row.
                Tetikle(kart.btnZimmetYeni, "OnClick", EventArgs.Empty)
                Assert.Equal("", kart.txtZimAcik.Text)
                Assert.Null(kart.txtZimTeslimAlan.EditValue)
                Assert.Equal("", kart.txtZimHandle.Text)
                kart.GridView1.FocusedRowHandle = 0
                Mesajlar.Clear()
                ' The first delete prompt gets Cancel, so both rows stay. The second delete finds
                ' the queue empty, gets OK and removes row 1, which is "bir" under the sort.
                Cevaplar.Enqueue(DialogResult.Cancel)
                kart.secButonSil.RaiseButtonClick(New ButtonPressedEventArgs(kart.secButonSil.Buttons(0)))
                Assert.Equal(2, kart.GridView1.DataRowCount)
                kart.GridView1.FocusedRowHandle = 1
                kart.secButonSil.RaiseButtonClick(New ButtonPressedEventArgs(kart.secButonSil.Buttons(0)))
                ' One prompt for each of the two deletes, and no other message.
                Assert.Equal(2, Mesajlar.Count)
                Assert.Equal({"iki düzelt"}, Notlar(kart))
                ' Saving rewrites the card's assignments from the grid, so the database must end
                ' with only the edited row.
                kart.btnKaydet.PerformClick()
                kart.Close()
            End Sub)
        Dim id = CInt(Alan(no, "DEMID"))
        Assert.Equal(1, ZimmetSayisi(id))
        ' Receiver id 3 and giver id 2 are the ids the personnel lists hold for the names chosen
        ' during the edit.
        Assert.Equal(3, CInt(Sorgu("SELECT DEMZIMPERID FROM TIK_TDEMZIMMET WHERE DEMZIMDEMID=@p0", id)))
        Assert.Equal(2, CInt(Sorgu("SELECT DEMZIMTESEDEN FROM TIK_TDEMZIMMET WHERE DEMZIMDEMID=@p0", id)))
        Assert.Equal(#2024-03-05#, CDate(Sorgu("SELECT DEMZIMTAR FROM TIK_TDEMZIMMET WHERE DEMZIMDEMID=@p0", id)))
        Assert.Equal("iki düzelt", Sorgu("SELECT DEMZIMACIKLAMA FROM TIK_TDEMZIMMET WHERE DEMZIMDEMID=@p0", id))
    End Sub

    ' The sales date, "Aylık" and assignments added before and after the first save load back once each.
    <Fact>
    Public Sub Geri_yuklenen_kart_satis_tarihi_aylik_ve_iki_zimmetle_gelir()
        Dim no = YeniNo()
        Calistir(
            Sub()
                Dim kart = Ac()
                Doldur(kart, no)
                kart.txtdtAlimTarih.EditValue = #2024-01-15#
                kart.txtSatisTarihi.EditValue = #2024-07-01#
                kart.txtAmortismanDonemiGRP.SelectedIndex = 0
                Zimmet(kart, #2024-02-01#, "Ali Yılmaz", "Ayşe Demir", "önce")
                ' The first save inserts the card; the second updates it. The assignment added
                ' between them must be written once, and the earlier one must not be written
                ' again.
                kart.btnKaydet.PerformClick()
                Zimmet(kart, #2024-04-01#, "Ayşe Demir", "Mehmet Kaya", "sonra")
                kart.btnKaydet.PerformClick()
                kart.Close()
                Dim yuklu = Ac()
                yuklu.Eski(CInt(Alan(no, "DEMID")))
                Assert.Equal(#2024-07-01#, CDate(yuklu.txtSatisTarihi.EditValue).Date)
                Assert.Equal(#2024-01-15#, CDate(yuklu.txtdtAlimTarih.EditValue).Date)
                Assert.Equal("Aylık", yuklu.txtAmortismanDonemiGRP.Properties.Items(yuklu.txtAmortismanDonemiGRP.SelectedIndex).Description)
                ' Sorted before comparing, because only which notes load back is checked, not
                ' their order.
                Assert.Equal({"önce", "sonra"}, Notlar(yuklu).OrderBy(Function(s) s))
                ' Saving the reloaded card once more must still leave exactly two assignment rows.
                yuklu.btnKaydet.PerformClick()
                yuklu.Close()
            End Sub)
        Assert.Equal(2, ZimmetSayisi(Alan(no, "DEMID")))
        ' "Aylık" is index 0 and is stored as 1.
        Assert.Equal(1, CInt(Alan(no, "DEMAMORDONEM")))
    End Sub

    ' The number's button opens the asset picker; the picked card loads with its assignments, also
    ' one written elsewhere with NULL dates and amounts. Saving it, an assignment with no date fails
    ' and leaves its assignment rows as they were.
    <Fact>
    Public Sub Numara_butonu_secilen_karti_zimmetleriyle_yukler()
        Dim no = YeniNo()
        Calistir(
            Sub()
                Dim kart = Ac()
                Doldur(kart, no)
                kart.txtBarkod.Text = "869123"
                Zimmet(kart, #2024-02-01#, "Ali Yılmaz", "Ayşe Demir", "seçilen")
                kart.btnKaydet.PerformClick()
                kart.Close()
                Dim bos = Ac()
                ' Queued before the click, so the picker takes this step once it is shown. The
                ' step filters by the number and double-clicks the first row to pick that card.
                Adimlar.Enqueue(Sub(f As Form)
                    Dim liste = DirectCast(f, FrmListDemirbas)
                    liste.txtAra.Text = no
                    Sec(liste.GridControl1, 0)
                End Sub)
                ' The number editor's first button opens the picker as a modal dialog. Yokla
                ' answers it from inside that dialog's loop, and PerformClick returns once the
                ' dialog is done.
                bos.txtDemirbasNo.PerformClick(bos.txtDemirbasNo.Properties.Buttons(0))
                Assert.Equal({"FrmListDemirbas"}, Acilanlar)
                Assert.Equal(no, bos.txtDemirbasNo.Text)
                ' The record no., barcode and assignments all come from the picked card, not from
                ' what was on the empty card.
                Assert.Equal(Alan(no, "DEMID").ToString, bos.txtKayitNo.Text)
                Assert.Equal("869123", bos.txtBarkod.Text)
                Assert.Equal({"seçilen"}, Notlar(bos))
                Dim eksikNo = YeniNo()
                ' Writes a card with only status, number and kind, so its other columns hold
                ' whatever the table gives them. The two assignments, one of them without a date,
                ' are written next to it directly.
                Dim eksik = CInt(Sorgu("INSERT INTO TIK_TDEMKART (DEMDURUM, DEMNO, DEMCINS) VALUES (1, @p0, 'Masa'); SELECT SCOPE_IDENTITY()", eksikNo))
                Dim zimmetEkle = "INSERT INTO TIK_TDEMZIMMET (DEMZIMDEMID, DEMZIMPERID, DEMZIMTAR, DEMZIMTESEDEN, DEMZIMACIKLAMA) VALUES (@p0, 1, @p1, 2, @p2)"
                ' The date goes in as text for the server to convert.
                Sorgu(zimmetEkle, eksik, "20240201", "eski")
                Sorgu(zimmetEkle, eksik, DBNull.Value, "tarihsiz")
                Adimlar.Enqueue(Sub(f As Form)
                    Dim liste = DirectCast(f, FrmListDemirbas)
                    liste.txtAra.Text = eksikNo
                    Sec(liste.GridControl1, 0)
                End Sub)
                Mesajlar.Clear()
                bos.txtDemirbasNo.PerformClick(bos.txtDemirbasNo.Properties.Buttons(0))
                ' Loading NULL columns raises no message box, and a NULL sales date leaves the
                ' editor's value as Nothing.
                Assert.Empty(Mesajlar)
                Assert.Null(bos.txtSatisTarihi.EditValue)
                Assert.Equal({"eski", "tarihsiz"}, Notlar(bos))
                bos.btnKaydet.PerformClick()
                ' Counted straight from the database while the card is still open, right after the
                ' save.
                Assert.Equal(2, ZimmetSayisi(eksik))
                bos.Close()
            End Sub)
    End Sub

    ' Account codes: picker button, a unique typed part, an ambiguous text and an empty code.
    <Fact>
    Public Sub Cari_kodu_secilir_aranir_ve_temizlenir()
        Calistir(
            Sub()
                Dim kart = Ac()
                ' Row 1 of the account picker gives the first asserted code and name.
                Adimlar.Enqueue(Sub(f As Form) Sec(DirectCast(f, FrmListCarKart).GridControl1, 1))
                kart.txtAlisCariKodu.PerformClick(kart.txtAlisCariKodu.Properties.Buttons(0))
                Assert.Equal("120.002", kart.txtAlisCariKodu.Text)
                Assert.Equal("Deniz Mobilya A.Ş.", kart.txtAlisCariAdi.Text)
                Adimlar.Enqueue(Sub(f As Form) Sec(DirectCast(f, FrmListCarKart).GridControl1, 2))
                kart.txtSatisCariKod.PerformClick(kart.txtSatisCariKod.Properties.Buttons(0))
                Assert.Equal("320.001", kart.txtSatisCariKod.Text)
                Assert.Equal("Ofis Kırtasiye", kart.txtSatisCariAdi.Text)
                ' No step is queued, so Enter on a part of a name must fill code and name from the
                ' single match without a picker, on the sales side.
                kart.txtSatisCariKod.Text = "Bilgisayar"
                Tus(kart.txtSatisCariKod, Keys.Enter)
                Assert.Equal("120.001", kart.txtSatisCariKod.Text)
                Assert.Equal("ABC Bilgisayar Ltd.", kart.txtSatisCariAdi.Text)
                Dim aranan As String = Nothing
                ' Text matching more than one account opens the picker filtered by that text. The
                ' step records the search text, checks the two matches and takes row 0.
                Adimlar.Enqueue(Sub(f As Form)
                    Dim cari = DirectCast(f, FrmListCarKart)
                    aranan = cari.txtAra.Text
                    Assert.Equal(2, cari.GridView1.DataRowCount)
                    Sec(cari.GridControl1, 0)
                End Sub)
                kart.txtAlisCariKodu.Text = "120"
                Tus(kart.txtAlisCariKodu, Keys.Enter)
                Assert.Equal("120", aranan)
                Assert.Equal("120.001", kart.txtAlisCariKodu.Text)
                Assert.Equal("ABC Bilgisayar Ltd.", kart.txtAlisCariAdi.Text)
                ' An empty code with Enter clears only the purchase name; the sales side keeps its
                ' account.
                kart.txtAlisCariKodu.Text = ""
                Tus(kart.txtAlisCariKodu, Keys.Enter)
                Assert.Equal("", kart.txtAlisCariAdi.Text)
                Assert.Equal("ABC Bilgisayar Ltd.", kart.txtSatisCariAdi.Text)
                Assert.Empty(Mesajlar)
                kart.Close()
            End Sub)
    End Sub

    ' Price and rate give VAT amount and total on both sides.
    <Fact>
    Public Sub Kdv_tutari_ve_genel_toplam_hesaplanir()
        Calistir(
            Sub()
                Dim kart = Ac()
                ' 1000 at 18% gives 180 VAT and 1180 total. On the sales side the rate is set
                ' before the price, and 500 at 8% gives 40 and 540, so a change to either field
                ' recomputes the totals.
                kart.txtAlisfiyati.EditValue = 1000D
                kart.txtAlimKDV.EditValue = 18D
                Assert.Equal(180D, CDec(kart.txtAlisKDVtutari.EditValue))
                Assert.Equal(1180D, CDec(kart.txtAlisGenelToplam.EditValue))
                kart.txtSatisKDV.EditValue = 8D
                kart.txtSatisFiyat.EditValue = 500D
                Assert.Equal(40D, CDec(kart.txtSatisKDVTutari.EditValue))
                Assert.Equal(540D, CDec(kart.txtSatisGenelToplam.EditValue))
                kart.Close()
            End Sub)
    End Sub

    ' Each special-code button opens the picker for its own type.
    <Fact>
    Public Sub Ozel_kod_butonlari_kendi_tipini_secer()
        Calistir(
            Sub()
                Dim kart = Ac()
                Dim tipler As New List(Of Integer)
                ' One step is queued before each button's click, so each picker takes its own step
                ' and records the type it was opened for.
                For Each kod In {kart.txtOzelKod1, kart.txtOzelKod2, kart.txtOzelKod3}
                    Adimlar.Enqueue(Sub(f As Form)
                        Dim o = DirectCast(f, FrmListOzkod)
                        tipler.Add(o.Tip)
                        Sec(o.GridControl1, 1)
                    End Sub)
                    kod.PerformClick(kod.Properties.Buttons(0))
                Next
                ' The three buttons open types 1, 2 and 3 in order. Row 1 of each type's list
                ' gives the code asserted for it.
                Assert.Equal({1, 2, 3}, tipler)
                Assert.Equal("IDR", kart.txtOzelKod1.Text)
                Assert.Equal("MRK", kart.txtOzelKod2.Text)
                Assert.Equal("OZ", kart.txtOzelKod3.Text)
                kart.Close()
            End Sub)
    End Sub

    ' Category button 1 reloads the list, button 2 opens the category definitions.
    <Fact>
    Public Sub Kategori_butonlari_listeyi_yeniler_ve_tanimlari_acar()
        Calistir(
            Sub()
                Dim kart = Ac()
                Dim kat = "Kat " & YeniNo()
                ' Inserted after the card opened, so the bound list holds it only once button 1
                ' reloads.
                Sorgu("INSERT INTO TIK_TDEMKATEGORI(DEMKATACIK) VALUES(@p0)", kat)
                Dim adlar = Function() DirectCast(kart.txtCbKategori.Properties.DataSource, DataTable).AsEnumerable.Select(Function(r) r("name").ToString).ToList
                Assert.DoesNotContain(kat, adlar())
                kart.txtCbKategori.PerformClick(kart.txtCbKategori.Properties.Buttons(1))
                Assert.Contains(kat, adlar())
                ' Reloading opens no form.
                Assert.Empty(Acilanlar)
                ' No step waits, so Yokla closes the definitions form with Cancel and notes its
                ' type name.
                kart.txtCbKategori.PerformClick(kart.txtCbKategori.Properties.Buttons(2))
                Assert.Equal({"FrmTanDemirbasKategori"}, Acilanlar)
                kart.Close()
            End Sub)
    End Sub

    ' Yazdır lists the card designs and prints the saved card: a window shows the design's name
    ' and the card's fields.
    <Fact>
    Public Sub Yazdir_kart_dizayniyla_kaydi_basar()
        Dim no = YeniNo()
        Calistir(
            Sub()
                Dim kart = Ac()
                Doldur(kart, no)
                kart.txtMarka.Text = "Acme"
                ' Saved first so that txtKayitNo holds the DEMID the printout shows.
                kart.btnKaydet.PerformClick()
                Dim rapor As String = Nothing, dizaynlar As New List(Of String)
                ' First dialog, the design list: the step gathers every design name, picks row 0
                ' and closes the list.
                Adimlar.Enqueue(Sub(f As Form)
                    Dim d = DirectCast(f, FrmListDizaynTip)
                    For i = 0 To d.GridView1.DataRowCount - 1
                        dizaynlar.Add(d.GridView1.GetRowCellValue(i, "DIZADI").ToString)
                    Next
                    Sec(d.GridControl1, 0)
                    d.btnKapat.PerformClick()
                End Sub)
                ' Second dialog, the report window: the step joins its title and its single
                ' label's text, then closes it.
                Adimlar.Enqueue(Sub(f As Form)
                    rapor = f.Text & vbCrLf & f.Controls.OfType(Of Label).Single.Text
                    f.Close()
                End Sub)
                kart.btnYazdir.PerformClick()
                Assert.Equal({"Demirbaş Kartı"}, dizaynlar)
                Assert.StartsWith("Demirbaş Kartı", rapor)
                Assert.Contains("DEMID: " & kart.txtKayitNo.Text, rapor)
                Assert.Contains("DEMNO: " & no, rapor)
                Assert.Contains("DEMMARKA: Acme", rapor)
                kart.Close()
            End Sub)
    End Sub

    ' Liste opens the asset list.
    <Fact>
    Public Sub Liste_demirbas_listesini_acar()
        Calistir(
            Sub()
                Dim kart = Ac()
                kart.btnListe.PerformClick()
                Assert.Equal({"FrmListDemirbas"}, Acilanlar)
                kart.Close()
            End Sub)
    End Sub

    ' Fotoğraf Ekle adds the files chosen in the open dialog; Sil removes the current image.
    <Fact>
    Public Sub Foto_eklenir_ve_silinir()
        ' A unique temp folder with two 4×4 PNGs gives the open dialog real files to add.
        Dim klasor = Path.Combine(Path.GetTempPath, YeniNo())
        Directory.CreateDirectory(klasor)
        Dim dosyalar = {"a.png", "b.png"}.Select(Function(d) Path.Combine(klasor, d)).ToArray
        For Each d In dosyalar
            Using b As New Bitmap(4, 4)
                b.Save(d, Imaging.ImageFormat.Png)
            End Using
        Next
        Calistir(
            Sub()
                Dim kart = Ac()
                ' Both paths go quoted and space-separated into the dialog's file-name box, the
                ' way a multiple selection is typed.
                Adimlar.Enqueue(Sub(f As Form) DosyaSec(f, """" & dosyalar(0) & """ """ & dosyalar(1) & """"))
                Tetikle(kart.btnFotoEkle, "OnClick", EventArgs.Empty)
                Assert.Empty(Mesajlar)
                Assert.Equal(2, kart.ImageSlider1.Images.Count)
                ' Sil removes the image at CurrentImageIndex. A second Sil removes the one that is
                ' left, so the slider ends empty.
                kart.ImageSlider1.CurrentImageIndex = 1
                Tetikle(kart.btnFotoSil, "OnClick", EventArgs.Empty)
                Assert.Equal(1, kart.ImageSlider1.Images.Count)
                Tetikle(kart.btnFotoSil, "OnClick", EventArgs.Empty)
                Assert.Empty(kart.ImageSlider1.Images)
                kart.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Finds the file-name box as the first ComboBox the user can type into, and the Open button by
    ''' its text with the mnemonic "&amp;" removed. Then it clicks Open, so the dialog must be built
    ''' from ordinary controls.
    ''' </summary>
    Private Shared Sub DosyaSec(f As Form, ad As String)
        Dim hepsi = Tumu(f).ToList
        Dim kutu = hepsi.OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
        kutu.Text = ad
        Dim ac = hepsi.OfType(Of Button).First(Function(b) b.Text.Replace("&", "").StartsWith("Open"))
        Tetikle(ac, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Yields every control below c, depth first, each parent before its own children.
    ''' </summary>
    Private Shared Iterator Function Tumu(c As Control) As IEnumerable(Of Control)
        For Each alt As Control In c.Controls
            Yield alt
            For Each t In Tumu(alt)
                Yield t
            Next
        Next
    End Function

    ' The group's Dışa Ver button writes the assignment grid's captions and rows to the chosen file
    ' (the delete-button column, which has no field, as an empty cell).
    <Fact>
    Public Sub Zimmetler_disa_verilir()
        ' A unique file name, which the export step types into FrmExport.
        Dim dosya = Path.Combine(Path.GetTempPath, YeniNo() & ".csv")
        Calistir(
            Sub()
                Dim kart = Ac()
                Zimmet(kart, #2024-02-01#, "Ali Yılmaz", "Ayşe Demir", "dışa bir")
                Zimmet(kart, #2024-03-01#, "Mehmet Kaya", "Ali Yılmaz", "dışa iki")
                Adimlar.Enqueue(Sub(f As Form)
                    Dim e = DirectCast(f, FrmExport)
                    e.txtDosya.Text = dosya
                    e.btnDisaVer.PerformClick()
                End Sub)
                ' The button is found by its text among GroupControl3's direct child controls.
                Dim dugme = kart.GroupControl3.Controls.OfType(Of Button).First(Function(b) b.Text = "Dışa Ver")
                Tetikle(dugme, "OnClick", EventArgs.Empty)
                Assert.Equal({"FrmExport"}, Acilanlar)
                ' The export ends with the same saved message Kaydet shows.
                Assert.Equal(Kaydedildi, Mesajlar.Last)
                kart.Close()
            End Sub)
        Dim satirlar = File.ReadAllLines(dosya)
        Assert.StartsWith("Tarih;Teslim Alan;Teslim Eden;Açıklama", satirlar(0))
        ' A header line plus one line per assignment. Only the ends of the rows are compared, so
        ' the date cell's format is not checked.
        Assert.Equal(3, satirlar.Length)
        Assert.EndsWith(";Ali Yılmaz;Ayşe Demir;dışa bir;", satirlar(1))
        Assert.EndsWith(";Mehmet Kaya;Ali Yılmaz;dışa iki;", satirlar(2))
    End Sub

    ' Kapat closes the card.
    <Fact>
    Public Sub Kapat_karti_kapatir()
        Calistir(
            Sub()
                Dim kart = Ac()
                kart.btnKapat.PerformClick()
                ' Kapat removed the card from Application.OpenForms.
                Assert.False(Application.OpenForms.Cast(Of Form).Contains(kart))
            End Sub)
    End Sub

End Class
