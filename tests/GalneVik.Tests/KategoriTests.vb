Imports ObredexForms

''' <summary>
''' The category screen, FrmTanDemirbasKategori, in Tanim and List mode.
''' </summary>
Public Class KategoriTests
    ''' <summary>
    ''' These texts must match the form's messages character for character, because the tests
    ''' compare the collected Mesajlar against them directly.
    ''' </summary>
    Private Const Bos = "Kategori Açıklaması Boş Geçilemez"
    Private Const Ayni = "Kategori Adı Daha Önce Kullanılmıştır..."
    Private Const Kullanilmis = "Kullanılmış Kategori Üzerinde Silme İşlemi Yapılamaz..."
    ''' <summary>
    ''' The expected AskSave, Saved and AskDelete texts are read from this Messages instance rather
    ''' than written out as literals, so they follow whatever that type returns.
    ''' </summary>
    Private Shared ReadOnly Msg As New ObredexCommon.Obredex.Editors.Messages("")

    ''' <summary>
    ''' Inserts a category straight into the table, bypassing the form. It returns the new DEMKATID,
    ''' which SCOPE_IDENTITY reads in the same batch as the insert.
    ''' </summary>
    Private Shared Function YeniKategori(ad As String) As Integer
        Return CInt(Sorgu("INSERT INTO TIK_TDEMKATEGORI (DEMKATACIK) VALUES (@p0); SELECT SCOPE_IDENTITY()", ad))
    End Function

    ''' <summary>
    ''' The delete test asserts Nothing here, so it depends on the scalar query returning Nothing
    ''' when no row has the id.
    ''' </summary>
    Private Shared Function Ad(id As Integer) As Object
        Return Sorgu("SELECT DEMKATACIK FROM TIK_TDEMKATEGORI WHERE DEMKATID = @p0", id)
    End Function

    ''' <summary>
    ''' The form is shown before it is returned so its load fills the grid. Sec needs the rows to be
    ''' present.
    ''' </summary>
    Private Shared Function Ac(Optional tip As FrmTanDemirbasKategori.FormType = FrmTanDemirbasKategori.FormType.Tanim) As FrmTanDemirbasKategori
        Dim frm As New FrmTanDemirbasKategori(tip)
        frm.Show()
        Return frm
    End Function

    ''' <summary>Focuses the row of this category and double-clicks it.</summary>
    Private Shared Sub Sec(frm As FrmTanDemirbasKategori, id As Integer)
        ' First throws if the grid has no row with this id, so a missing category fails at this
        ' lookup rather than later with the wrong record loaded.
        Dim v = frm.GridView1
        v.FocusedRowHandle = Enumerable.Range(0, v.DataRowCount).First(Function(i) CInt(v.GetRowCellValue(i, "DEMKATID")) = id)
        ' Raising OnDoubleClick on the grid control stands for the user's double click, which
        ' loads the focused row into the edit fields.
        Tetikle(frm.GridControl1, "OnDoubleClick", EventArgs.Empty)
    End Sub

    Private Shared Sub Kaydet(frm As FrmTanDemirbasKategori, ad As String)
        frm.txtAciklama.Text = ad
        ' The tests treat BarButtonItem1 as Save. Its question and result messages end up in
        ' Mesajlar.
        frm.BarButtonItem1.PerformClick()
    End Sub

    <Fact>
    Public Sub Tanim_Yeni_Kaydet_ekler_cift_tik_yukler_Kaydet_gunceller_Sil_siler()
        Calistir(
            Sub()
                Dim u = ListeTests.Benzersiz()
                Dim frm = Ac()
                ' A fresh Tanim form has no record loaded, so Delete starts disabled.
                Assert.False(frm.btnSil.Enabled)
                frm.txtAciklama.Text = "taslak"
                ' BarButtonItem3 acts as New and must clear the typed draft.
                frm.BarButtonItem3.PerformClick()
                Assert.Equal("", frm.txtAciklama.Text)
                Kaydet(frm, "Sandalye " & u)
                ' Saving a new name asks first and confirms second, in that order.
                Assert.Equal({Msg.AskSave, Msg.Saved}, Mesajlar)
                Dim id = CInt(Sorgu("SELECT DEMKATID FROM TIK_TDEMKATEGORI WHERE DEMKATACIK = @p0", "Sandalye " & u))
                ' After a new save the form loads no record, so the record number stays empty
                ' until a row is double-clicked.
                Assert.Equal("", frm.txtKayitNo.Text)
                Sec(frm, id)
                Assert.Equal("Sandalye " & u, frm.txtAciklama.Text)
                Assert.Equal(id.ToString, frm.txtKayitNo.Text)
                Assert.True(frm.btnSil.Enabled)
                ' With a record loaded, Save updates that row in place. The count of 1 for names
                ' ending in u shows that no second row was inserted.
                Kaydet(frm, "Koltuk " & u)
                Assert.Equal("Koltuk " & u, Ad(id))
                Assert.Equal(1, CInt(Sorgu("SELECT COUNT(*) FROM TIK_TDEMKATEGORI WHERE DEMKATACIK LIKE @p0", "%" & u)))
                Sec(frm, id)
                Mesajlar.Clear()
                ' Deleting asks once. Afterwards the row is gone from the table and the grid, and
                ' the form is back to its empty, Delete-disabled state.
                frm.btnSil.PerformClick()
                Assert.Equal({Msg.AskDelete}, Mesajlar)
                Assert.Null(Ad(id))
                Assert.Equal("", frm.txtKayitNo.Text)
                Assert.False(frm.btnSil.Enabled)
                Assert.DoesNotContain(id, Enumerable.Range(0, frm.GridView1.DataRowCount).Select(Function(i) CInt(frm.GridView1.GetRowCellValue(i, "DEMKATID"))))
                frm.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub Tanim_DisaVer_listeyi_disa_verir_Kapat_kapatir()
        Calistir(
            Sub()
                Dim frm = Ac()
                ' The step receives the FrmExport that the click opens. It checks that the form
                ' was handed this grid's view, then closes it so the click can return.
                Adimlar.Enqueue(Sub(f As Form)
                                    Assert.Same(frm.GridView1, DirectCast(f, FrmExport).View)
                                    f.Close()
                                End Sub)
                frm.BtnDisaVer.PerformClick()
                Assert.Equal({"FrmExport"}, Acilanlar)
                ' An empty queue shows the step was used, so the export form did open.
                Assert.Empty(Adimlar)
                frm.BarButtonItem4.PerformClick()
                Assert.True(frm.IsDisposed)
                Assert.Empty(Mesajlar)
            End Sub)
    End Sub

    <Fact>
    Public Sub Liste_modu_secici_cift_tik_Id_ve_Aciklama_dondurur()
        Calistir(
            Sub()
                Dim u = ListeTests.Benzersiz()
                Dim id = YeniKategori("Raf " & u)
                ' The form is built without Show because ShowDialog below displays it modally.
                Dim frm As New FrmTanDemirbasKategori(FrmTanDemirbasKategori.FormType.List)
                Assert.False(frm.Bar2.Visible)
                ' Runs inside the modal dialog. The double click should set OK and close the
                ' dialog; if it does not, setting Cancel ends the dialog so the assertion fails
                ' instead of the test hanging.
                Adimlar.Enqueue(Sub(f As Form)
                                    Assert.False(frm.GroupControl2.Visible)
                                    Sec(frm, id)
                                    If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                End Sub)
                Assert.Equal(DialogResult.OK, frm.ShowDialog())
                Assert.Equal(id, frm.Result.Id)
                Assert.Equal("Raf " & u, frm.Result.Aciklama)
                Assert.Empty(Mesajlar)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub Kural_ad_bos_olamaz_buyuk_kucuk_harf_ve_bosluk_farki_ayni_sayilir_kendi_adi_kabul()
        Calistir(
            Sub()
                Dim u = ListeTests.Benzersiz()
                Dim dolap = YeniKategori("Ahşap Dolap " & u), raf = YeniKategori("Metal Raf " & u)
                Dim sayi = Function() CInt(Sorgu("SELECT COUNT(*) FROM TIK_TDEMKATEGORI WHERE DEMKATACIK LIKE @p0", "%" & u))
                Dim frm = Ac()
                ' A name made only of spaces is rejected before the save question, so Bos is the
                ' only message.
                Kaydet(frm, "   ")
                Assert.Equal({Bos}, Mesajlar)
                Mesajlar.Clear()
                ' Case and spaces are ignored when names are compared. " aHŞaP   dOLAP" followed
                ' by the upper-case token collides with "Ahşap Dolap " plus the token. Nothing is
                ' written, so the count stays 2.
                Kaydet(frm, " aHŞaP   dOLAP" & u.ToUpper)
                Assert.Equal({Msg.AskSave, Ayni}, Mesajlar)
                Assert.Equal(2, sayi())
                ' With Metal Raf loaded, renaming it to the other category's name with the space
                ' removed still counts as a duplicate, and the stored name is unchanged.
                Sec(frm, raf)
                Mesajlar.Clear()
                Kaydet(frm, "AHŞAPDOLAP " & u)
                Assert.Equal({Msg.AskSave, Ayni}, Mesajlar)
                Assert.Equal("Metal Raf " & u, Ad(raf))
                Mesajlar.Clear()
                ' A record may be renamed to a spacing variant of its own name. The text is stored
                ' exactly as typed, double space included.
                Kaydet(frm, "metal  raf " & u)
                Assert.Equal({Msg.AskSave, Msg.Saved}, Mesajlar)
                Assert.Equal("metal  raf " & u, Ad(raf))
                Assert.Equal(2, sayi())
                frm.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub Kural_kartta_kullanilan_kategori_silinmez()
        Calistir(
            Sub()
                Dim u = ListeTests.Benzersiz()
                Dim id = YeniKategori("Beyaz Esya " & u)
                ' A card that refers to this category is what blocks the delete below.
                ListeTests.YeniKart("K" & u, "Buzdolabı", id)
                Dim frm = Ac()
                Sec(frm, id)
                frm.btnSil.PerformClick()
                ' The question is asked first, and the refusal comes only after it is accepted.
                Assert.Equal({Msg.AskDelete, Kullanilmis}, Mesajlar)
                Assert.Equal("Beyaz Esya " & u, Ad(id))
                frm.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub Kural_reddedilen_sorular_hicbir_sey_yazmaz()
        Calistir(
            Sub()
                Dim u = ListeTests.Benzersiz()
                Dim id = YeniKategori("Masa " & u)
                Dim frm = Ac()
                ' Each queued answer is used by the next question, so every Cancel here refuses
                ' exactly one save or delete.
                Cevaplar.Enqueue(DialogResult.Cancel)
                Kaydet(frm, "Yeni " & u)
                Assert.Equal(0, CInt(Sorgu("SELECT COUNT(*) FROM TIK_TDEMKATEGORI WHERE DEMKATACIK = @p0", "Yeni " & u)))
                Sec(frm, id)
                Cevaplar.Enqueue(DialogResult.Cancel)
                Kaydet(frm, "Degisik " & u)
                Assert.Equal("Masa " & u, Ad(id))
                Cevaplar.Enqueue(DialogResult.Cancel)
                frm.btnSil.PerformClick()
                Assert.Equal("Masa " & u, Ad(id))
                ' All three questions were asked, and each refusal stopped its write.
                Assert.Equal({Msg.AskSave, Msg.AskSave, Msg.AskDelete}, Mesajlar)
                frm.Close()
            End Sub)
    End Sub

End Class
