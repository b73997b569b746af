Imports KT = GalneVik.Tests.KartTests

''' <summary>
''' The asset card's rules: save checks, assignment checks, database errors.
''' </summary>
Public Class KartKurallariTests

    ''' <summary>
    ''' Counts rows straight from the database through Sorgu, not through the card. This lets each
    ''' test check what was really written once Calistir has returned. Counting an empty number
    ''' catches a row that was written with a blank DEMNO.
    ''' </summary>
    Private Shared Function Sayi(no As String) As Integer
        Return CInt(Sorgu("SELECT COUNT(*) FROM TIK_TDEMKART WHERE DEMNO=@p0", no))
    End Function

    ' A refused prompt, no status, an empty number or kind: message, coloured field, nothing written.
    <Fact>
    Public Sub Kaydet_durum_numara_ve_cins_ister()
        ' A fresh number for each test means rows from other tests or earlier runs cannot change
        ' the final counts.
        Dim no = KT.YeniNo()
        Calistir(
            Sub()
                Dim kart = KT.Ac()
                KT.Doldur(kart, no)
                ' The first message box on Kaydet is the save prompt. Answering Cancel stops the
                ' save, so only the prompt is recorded and no record no. appears. Later clicks
                ' find the queue empty and get OK, so the checks behind the prompt run.
                Cevaplar.Enqueue(DialogResult.Cancel)
                kart.btnKaydet.PerformClick()
                Assert.Equal({KT.Sor}, Mesajlar)
                Assert.Equal("", kart.txtKayitNo.Text)

                ' Index 0 counts as no status chosen. Doldur picked index 1, so the first click
                ' failed only because the prompt was refused.
                kart.txtcbDurum.SelectedIndex = 0
                Mesajlar.Clear()
                kart.btnKaydet.PerformClick()
                Assert.Equal({KT.Sor, " Lütfen Demir Başın Durumunu Seçiniz" & vbNewLine & "  "}, Mesajlar)
                Assert.Equal(Color.Turquoise, kart.txtcbDurum.BackColor)

                ' Each case first restores the field the previous case broke, so exactly one check
                ' fails per click and exactly one message follows the prompt.
                kart.txtcbDurum.SelectedIndex = 3
                kart.txtDemirbasNo.Text = ""
                Mesajlar.Clear()
                kart.btnKaydet.PerformClick()
                Assert.Equal({KT.Sor, " Demirbaş Numarası Boş Geçilemez" & vbNewLine & "  "}, Mesajlar)
                Assert.Equal(Color.Turquoise, kart.txtDemirbasNo.BackColor)

                kart.txtDemirbasNo.Text = no
                kart.txtDemirbasCinsi.Text = ""
                Mesajlar.Clear()
                kart.btnKaydet.PerformClick()
                Assert.Equal({KT.Sor, " Demirbaş Cinsi Boş Geçilemez" & vbNewLine & "  "}, Mesajlar)
                Assert.Equal(Color.Turquoise, kart.txtDemirbasCinsi.BackColor)
                Assert.Equal("", kart.txtKayitNo.Text)
                kart.Close()
            End Sub)
        ' Neither the test's number nor a blank number reached the table.
        Assert.Equal(0, Sayi(no))
        Assert.Equal(0, Sayi(""))
    End Sub

    ' A number used before is refused on insert and, on update, when another card has it; the card's own number is accepted.
    <Fact>
    Public Sub Kaydet_baska_kartin_numarasini_reddeder()
        ' Both numbers are saved first. That gives the second half a loaded card (b) whose own
        ' number differs from another saved card's (a).
        Dim a = KT.YeniNo(), b = KT.YeniNo()
        Calistir(
            Sub()
                For Each no In {a, b}
                    Dim k = KT.Ac()
                    KT.Doldur(k, no)
                    k.btnKaydet.PerformClick()
                    k.Close()
                Next
                Dim kart = KT.Ac()
                KT.Doldur(kart, a)
                Mesajlar.Clear()
                kart.btnKaydet.PerformClick()
                Assert.Equal({KT.Sor, String.Format(" {0} Bu Demirbaş Numarası Daha Önce Kullanılmıştır ", a) & vbNewLine & "  "}, Mesajlar)
                Assert.Equal("", kart.txtKayitNo.Text)
                kart.Close()

                Dim yuklu = KT.Ac()
                ' Loads card b by its DEMID and then gives it a's number, so the duplicate check
                ' must also run on update and must skip only the card's own row.
                yuklu.Eski(CInt(KT.Alan(b, "DEMID")))
                yuklu.txtDemirbasNo.Text = a
                yuklu.txtDemirbasCinsi.Text = "Sandalye"
                Mesajlar.Clear()
                yuklu.btnKaydet.PerformClick()
                Assert.Equal({KT.Sor, String.Format(" {0} Bu Demirbaş Numarası Daha Önce Kullanılmıştır ", a) & vbCrLf & "  "}, Mesajlar)
                yuklu.txtDemirbasNo.Text = b
                Mesajlar.Clear()
                ' With its own number back, the update passes the check and is written.
                yuklu.btnKaydet.PerformClick()
                Assert.Equal({KT.Sor, KT.Kaydedildi}, Mesajlar)
                yuklu.Close()
            End Sub)
        ' Each number still has exactly one row. a keeps its kind because the refused update wrote
        ' nothing, while b now holds the kind set on the loaded card.
        Assert.Equal(1, Sayi(a))
        Assert.Equal(1, Sayi(b))
        Assert.Equal("Masa", KT.Alan(a, "DEMCINS"))
        Assert.Equal("Sandalye", KT.Alan(b, "DEMCINS"))
    End Sub

    ' An assignment needs its date, receiver and giver; a missing one shows its message and adds no row.
    <Fact>
    Public Sub Zimmet_tarih_alan_ve_veren_ister()
        Calistir(
            Sub()
                Dim kart = KT.Ac()
                ' dene sets date, receiver and giver, clears Mesajlar, and raises the add button's
                ' OnClick. It then expects exactly that one message and still no grid row.
                Dim dene = Sub(tarih As Object, alan As String, eden As String, mesaj As String)
                               kart.txtZimTar.EditValue = tarih
                               kart.txtZimTeslimAlan.Text = alan
                               kart.txtZimTeslimEden.Text = eden
                               Mesajlar.Clear()
                               Tetikle(kart.btnZimmetEkle, "OnClick", EventArgs.Empty)
                               Assert.Equal({mesaj}, Mesajlar)
                               Assert.Equal(0, kart.GridView1.DataRowCount)
                           End Sub
                ' Each call leaves a different single field empty; the others are filled so only
                ' that check can fire.
                dene(Nothing, "Ali Yılmaz", "Ayşe Demir", "Lütfen Tarih Giriniz..")
                dene(#2024-02-01#, "", "Ayşe Demir", "Lütfen Teslim Alan Personel Seçiniz..")
                dene(#2024-02-01#, "Ali Yılmaz", "", "Lütfen Teslim Eden Personel Seçiniz..")
                kart.Close()
            End Sub)
    End Sub

    ' A database error reaches the screen as its message; a missing id loads nothing and says nothing.
    <Fact>
    Public Sub Veritabani_hatasi_ekranda_gosterilir()
        Dim no = KT.YeniNo()
        Calistir(
            Sub()
                Dim kart = KT.Ac()
                ' An id that no card is expected to have. Eski shows no message and leaves both
                ' the record no. and the number empty.
                kart.Eski(Integer.MaxValue)
                Assert.Empty(Mesajlar)
                Assert.Equal("", kart.txtKayitNo.Text)
                Assert.Equal("", kart.txtDemirbasNo.Text)
                KT.Doldur(kart, no)
                ' A period with a decimal comma fails in the database, not in the card's own
                ' checks. The server's conversion error, naming the value, comes up as a message
                ' box instead of being thrown, so Calistir does not fail.
                kart.txtAmortismanSuresi.Text = "2,5"
                kart.btnKaydet.PerformClick()
                Assert.Contains(Mesajlar, Function(m) m.Contains("Conversion failed") AndAlso m.Contains("2,5"))
                Assert.DoesNotContain(KT.Kaydedildi, Mesajlar)
                Assert.Equal("", kart.txtKayitNo.Text)
                kart.Close()
            End Sub)
        ' The failed save left no row behind.
        Assert.Equal(0, Sayi(no))
    End Sub

End Class
