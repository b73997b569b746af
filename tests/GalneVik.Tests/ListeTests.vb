Imports System.IO
Imports ObredexCommon
Imports ObredexForms

''' <summary>
''' The asset list, FrmListDemirbas, in browse and picker mode.
''' </summary>
Public Class ListeTests

    ''' <summary>A unique token (hex, no letter i) for names and numbers.</summary>
    Friend Shared Function Benzersiz() As String
        ' Format "N" gives 32 hex digits with no hyphens. The first 8 contain only 0-9 and a-f, so
        ' upper-casing them gives the same result in any culture.
        Return Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    ''' <summary>Inserts a card with every field the card's load reads; gives its DEMID.</summary>
    Friend Shared Function YeniKart(no As String, cins As String, Optional kategori As Integer = 0) As Integer
        ' Dates are written as yyyyMMdd strings and DEMDURUM as 1, which the picker test checks.
        ' The category defaults to 0 when none is given.
        Return CInt(Sorgu("INSERT INTO TIK_TDEMKART (DEMDURUM, DEMNO, DEMCINS, DEMBIRIM, DEMKATEGORI, DEMGARANTISURE, DEMGIRISTAR, " &
            "DEMAMORTUR, DEMAMORYUZDE, DEMAMORSURE, DEMAMORBITIS, DEMAMORDONEM, DEMALIMTAR, DEMALIMFIYTUTAR, DEMALIMKDVYUZ, " &
            "DEMALIMKDVTUT, DEMALIMGENTOP, DEMSATTAR, DEMSATFIYTUTAR, DEMSATKDVYUZ, DEMSATKDVTUT, DEMSATGENTOP) VALUES " &
            "(1, @p0, @p1, 'ADET', @p2, '20250101', '20250102', 0, 0, 0, 0, 2, '20250103', 0, 0, 0, 0, '20250104', 0, 0, 0, 0); " &
            "SELECT SCOPE_IDENTITY()", no, cins, kategori))
    End Function

    ''' <summary>
    ''' The form is shown before the search text is set, so the text change filters an already
    ''' loaded grid.
    ''' </summary>
    Private Shared Function Ac(Optional secici As Boolean = False, Optional ara As String = Nothing) As FrmListDemirbas
        Dim liste As New FrmListDemirbas(secici)
        liste.Show()
        If ara IsNot Nothing Then liste.txtAra.Text = ara
        Return liste
    End Function

    ''' <summary>The DEMIDs the grid shows, in order.</summary>
    Private Shared Function Idler(liste As FrmListDemirbas) As List(Of Integer)
        ' Row order follows the grid. Tests whose order is not fixed sort the result before
        ' comparing.
        Return Enumerable.Range(0, liste.GridView1.DataRowCount).Select(Function(i) CInt(liste.GridView1.GetRowCellValue(i, "DEMID"))).ToList
    End Function

    Private Shared Sub Odakla(liste As FrmListDemirbas, id As Integer)
        ' IndexOf gives -1 when the id is not listed.
        liste.GridView1.FocusedRowHandle = Idler(liste).IndexOf(id)
    End Sub

    ''' <summary>A step that checks the opened card shows this record, then closes it.</summary>
    Private Shared Function KartBekle(id As Integer, no As String) As Action(Of Form)
        ' Checks that the opened card shows both the record number and the asset number, then
        ' closes it so the click that opened it can return.
        Return Sub(f As Form)
                   Dim kart = DirectCast(f, FrmDemirbas)
                   Assert.Equal(id.ToString, kart.txtKayitNo.Text)
                   Assert.Equal(no, kart.txtDemirbasNo.Text)
                   f.Close()
               End Sub
    End Function

    <Fact>
    Public Sub Arama_cins_ve_numarada_her_yerde_eslesir_her_tusta_yeniden_listeler()
        Calistir(
            Sub()
                Dim u = Benzersiz()
                Dim masa = YeniKart("A" & u, "Masa"), dolap = YeniKart("B" & u & "Z", "Dolap")
                Dim liste = Ac()
                Assert.Contains(masa, Idler(liste))
                ' Both cards match the bare token, because the search looks in the kind and the
                ' number.
                liste.txtAra.Text = u
                Assert.Equal({masa, dolap}, Idler(liste).OrderBy(Function(x) x))
                ' "olapB" plus the token matches Dolap only as the kind followed directly by its
                ' number "B…Z", so the search runs over kind and number joined together.
                liste.txtAra.Text = "olapB" & u
                Assert.Equal({dolap}, Idler(liste))
                ' A partial token still matches, since "MasaA" plus the first four characters is a
                ' run inside Masa's joined text.
                liste.txtAra.Text = "asaA" & u.Substring(0, 4)
                Assert.Equal({masa}, Idler(liste))
                ' "MasaB" joins Masa with the other card's number prefix, so it matches nothing.
                liste.txtAra.Text = "MasaB" & u
                Assert.Empty(Idler(liste))
                Assert.Empty(Mesajlar)
                ' A query that fails, here on an unreachable server, shows its error.
                Dim baglanti = Islemler.Command.Connection
                ' Points the shared command at port 1 on the local machine with a two-second
                ' timeout so the next search fails quickly. The Finally block puts back the real
                ' connection for everything after it.
                Islemler.Command.Connection = New SqlClient.SqlConnection(New SqlClient.SqlConnectionStringBuilder(baglanti.ConnectionString) With {.DataSource = "127.0.0.1,1", .ConnectTimeout = 2}.ToString)
                Try
                    liste.txtAra.Text = u
                Finally
                    Islemler.Command.Connection = baglanti
                End Try
                ' The failed search gives exactly one message.
                Assert.Single(Mesajlar)
                liste.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub Gezinme_cift_tik_Enter_ve_Duzenle_karti_o_kayitla_acar_Yeni_bos_kart_acar()
        Calistir(
            Sub()
                Dim u = Benzersiz()
                Dim a = YeniKart("A" & u, "Ekran"), b = YeniKart("B" & u, "Klavye")
                Dim liste = Ac(False, u)
                ' Steps are queued before each action that opens a card and are used in order, one
                ' per opened form.
                Adimlar.Enqueue(KartBekle(b, "B" & u))
                Odakla(liste, b)
                Tetikle(liste.GridControl1, "OnDoubleClick", EventArgs.Empty)
                Adimlar.Enqueue(KartBekle(a, "A" & u))
                Odakla(liste, a)
                ' Enter on the grid opens the focused card the same way a double click does.
                Tus(liste.GridControl1, Keys.Enter)
                Adimlar.Enqueue(KartBekle(b, "B" & u))
                Odakla(liste, b)
                liste.btnDuzenle.PerformClick()
                Adimlar.Enqueue(Sub(f As Form)
                                    Dim kart = DirectCast(f, FrmDemirbas)
                                    Assert.Equal("", kart.txtKayitNo.Text)
                                    Assert.Equal("", kart.txtDemirbasNo.Text)
                                    f.Close()
                                End Sub)
                ' BarButtonItem1 opens an empty card with no record number.
                liste.BarButtonItem1.PerformClick()
                Assert.Equal({"FrmDemirbas", "FrmDemirbas", "FrmDemirbas", "FrmDemirbas"}, Acilanlar)
                Assert.Empty(Adimlar)
                Assert.Empty(Mesajlar)
                liste.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub Gezinme_Yenile_Yazdir_DisaVer_dugme_durumu_Kapat_ve_Escape()
        Calistir(
            Sub()
                Dim u = Benzersiz()
                Dim a = YeniKart("A" & u, "Yazici")
                Dim liste = Ac(False, u)
                ' This card is inserted after the list loaded, so it appears only after
                ' BarButtonItem3 refreshes the list.
                Dim b = YeniKart("B" & u, "Tarayici")
                Assert.Equal({a}, Idler(liste))
                liste.BarButtonItem3.PerformClick()
                Assert.Contains(b, Idler(liste))
                ' Printing opens a design picker first, set to the Demirbas module and record b.
                ' Its print button opens a second form whose title and label are captured as the
                ' page text.
                Adimlar.Enqueue(Sub(f As Form)
                                    Dim dizayn = DirectCast(f, FrmListDizaynTip)
                                    Assert.Equal(Obredex.Enums.Design.Moduller.Demirbas, dizayn.Modul)
                                    Assert.Equal(b.ToString, dizayn.KayitNo)
                                    dizayn.btnYazdir.PerformClick()
                                    f.Close()
                                End Sub)
                Dim sayfa As String = Nothing
                Adimlar.Enqueue(Sub(f As Form)
                                    sayfa = f.Text & vbCrLf & f.Controls.OfType(Of Label).Single.Text
                                    f.Close()
                                End Sub)
                Odakla(liste, b)
                liste.btnYazdir.PerformClick()
                Assert.StartsWith("Demirbaş Listesi", sayfa)
                Assert.Contains("DEMNO: B" & u, sayfa)
                Dim dosya = Path.Combine(Path.GetTempPath, u & ".csv")
                Adimlar.Enqueue(Sub(f As Form)
                                    Dim disa = DirectCast(f, FrmExport)
                                    Assert.Same(liste.GridView1, disa.View)
                                    disa.DisaVer(dosya)
                                    f.Close()
                                End Sub)
                ' Dışa Ver here is a plain Button inside GroupControl2, found by its caption
                ' rather than by a field.
                liste.GroupControl2.Controls.OfType(Of Button).Single(Function(d) d.Text = "Dışa Ver").PerformClick()
                Assert.Contains("B" & u, File.ReadAllText(dosya))
                File.Delete(dosya)
                Assert.Equal({"FrmListDizaynTip", "XtraForm", "FrmExport"}, Acilanlar)
                ' A search with no matches disables Edit and Print, and a matching search enables
                ' them again.
                liste.txtAra.Text = "yok" & u
                Assert.False(liste.btnDuzenle.Enabled)
                Assert.False(liste.btnYazdir.Enabled)
                liste.txtAra.Text = u
                Assert.True(liste.btnDuzenle.Enabled)
                Assert.True(liste.btnYazdir.Enabled)
                Assert.Empty(Mesajlar)
                ' BarButtonItem5 closes the list, and Escape on the grid does the same on a second
                ' list.
                liste.BarButtonItem5.PerformClick()
                Assert.True(liste.IsDisposed)
                Dim ikinci = Ac()
                Tus(ikinci.GridControl1, Keys.Escape)
                Assert.True(ikinci.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub Secici_cubuk_gizli_cift_tik_ve_Enter_secilen_karti_Result_ile_dondurur()
        Calistir(
            Sub()
                Dim u = Benzersiz()
                Dim a = YeniKart("A" & u, "Monitor"), b = YeniKart("B" & u, "Kasa")
                For Each olay In {"cift", "enter"}
                    ' Picker mode. Each pass uses a new form so double click and Enter are tested
                    ' separately.
                    Dim liste As New FrmListDemirbas(True)
                    Assert.False(liste.Bar2.Visible)
                    Adimlar.Enqueue(Sub(f As Form)
                                        liste.txtAra.Text = u
                                        Odakla(liste, b)
                                        If olay = "cift" Then Tetikle(liste.GridControl1, "OnDoubleClick", EventArgs.Empty) Else Tus(liste.GridControl1, Keys.Enter)
                                        ' Cancel ends the dialog if the event did not, so a
                                        ' failure cannot leave the modal open.
                                        If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                    End Sub)
                    Assert.Equal(DialogResult.OK, liste.ShowDialog())
                    ' Result is a collection, and Single requires exactly one chosen card.
                    Dim r = liste.Result.Single
                    Assert.Equal(b, r.DemId)
                    Assert.Equal("B" & u, r.DemNo)
                    Assert.Equal("Kasa", r.DemCins)
                    Assert.Equal(1, r.DemDurum)
                    liste.Dispose()
                Next
                ' Picking returns the card to the caller without opening any other form.
                Assert.Empty(Acilanlar.Where(Function(n) n <> "FrmListDemirbas"))
                Assert.Empty(Mesajlar)
            End Sub)
    End Sub

    <Fact>
    Public Sub Duzen_kullaniciya_gore_saklanir_ve_geri_yuklenir_gostergede_satir_numarasi()
        Calistir(
            Sub()
                ' The layout file sits in a folder named after the user code under LayoutPath.
                Dim dosya = Path.Combine(Islemler.LayoutPath, Islemler.KulKod, "FrmListDemirbas_GridView1.xml")
                Dim u = Benzersiz()
                YeniKart("A" & u, "Lamba") : YeniKart("B" & u, "Lamba")
                Dim liste = Ac(False, u)
                Dim satirlar = liste.GridControl1.Controls.OfType(Of DataGridView).Single.Rows
                ' The grid is a DataGridView hosted in GridControl1, and its row headers number
                ' the rows from 1.
                Assert.Equal({"1", "2"}, satirlar.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.HeaderCell.Value)))
                Dim genislik = liste.colDEMCINS.Width
                ' The extra 37 is only a recognisable width, so the restored value cannot equal
                ' the default by chance.
                liste.colDEMCINS.Width = genislik + 37
                liste.colDEMMARKA.VisibleIndex = 0
                ' Closing the form writes the layout. Reopening it must restore both the width and
                ' the column order.
                liste.Close()
                Assert.True(File.Exists(dosya))
                Dim yine = Ac()
                Assert.Equal(genislik + 37, yine.colDEMCINS.Width)
                Assert.Equal(0, yine.colDEMMARKA.VisibleIndex)
                ' Another user code has no saved file, so it gets the default width. The test
                ' restores the user code to "1" afterwards.
                Islemler.KulKod = "2"
                Try
                    Dim baska = Ac()
                    Assert.Equal(genislik, baska.colDEMCINS.Width)
                    baska.Close()
                Finally
                    Islemler.KulKod = "1"
                End Try
                yine.Close()
                ' Deleting the file lets later tests start from the default layout.
                File.Delete(dosya)
            End Sub)
    End Sub

    <Fact>
    Public Sub Kural_arama_yildiz_joker_tirnak_guvenli()
        Calistir(
            Sub()
                Dim u = Benzersiz()
                ' The second card's number contains a quote, to check that quotes in the search
                ' are matched as plain text.
                Dim a = YeniKart("A" & u, "Sandalye"), q = YeniKart("C'" & u, "Sehpa")
                ' The star works as a wildcard. "Sand*" plus the token spans "alyeA" in
                ' "SandalyeA…".
                Dim liste = Ac(False, "Sand*" & u)
                Assert.Equal({a}, Idler(liste))
                ' A leading star with the token matches both cards.
                liste.txtAra.Text = "*" & u
                Assert.Equal({a, q}, Idler(liste).OrderBy(Function(x) x))
                liste.txtAra.Text = "C'" & u
                Assert.Equal({q}, Idler(liste))
                ' The quote is matched literally, so "A'" plus the token finds nothing and
                ' produces no error message.
                liste.txtAra.Text = "A'" & u
                Assert.Empty(Idler(liste))
                Assert.Empty(Mesajlar)
                liste.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub Kural_duzen_dosyasi_yoksa_varsayilan_acilir_kapanista_yazilir()
        Calistir(
            Sub()
                Dim dosya = Path.Combine(Islemler.LayoutPath, Islemler.KulKod, "FrmListDemirbas_GridView1.xml")
                ' Removing any saved layout forces the default columns, in which DEMNO sits at
                ' visible index 2.
                If File.Exists(dosya) Then File.Delete(dosya)
                Dim u = Benzersiz()
                Dim a = YeniKart("A" & u, "Pano")
                Dim liste = Ac(False, u)
                Assert.Equal({a}, Idler(liste))
                Assert.Equal(2, liste.colDEMNO.VisibleIndex)
                liste.Close()
                ' Closing writes the layout file even when none existed at open.
                Assert.True(File.Exists(dosya))
                File.Delete(dosya)
            End Sub)
    End Sub

End Class
