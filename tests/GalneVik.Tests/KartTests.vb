''' <summary>
''' The asset card, FrmDemirbas, as the start opens it.
''' </summary>
Public Class KartTests

    Private Shared Function Ac() As FrmDemirbas
        Dim kart As New FrmDemirbas()
        kart.Yeni()
        kart.Show()
        Return kart
    End Function

    <Fact>
    Public Sub Acilista_personel_kategori_ulke_ve_birim_listeleri_dolar()
        Calistir(
            Sub()
                Dim kart = Ac()
                Assert.Empty(Mesajlar)
                Dim personel = DirectCast(kart.txtZimTeslimAlan.Properties.DataSource, DataTable)
                Assert.Contains("Ali Yılmaz", personel.AsEnumerable.Select(Function(r) r("name").ToString))
                Assert.NotNull(kart.txtZimTeslimEden.Properties.DataSource)
                Assert.NotNull(kart.txtCbKategori.Properties.DataSource)
                Dim ulkeler = DirectCast(kart.txtCbMensei.Properties.DataSource, DataTable)
                Assert.Contains("Türkiye", ulkeler.AsEnumerable.Select(Function(r) r("BOLGEADI").ToString))
                Assert.DoesNotContain("İstanbul", ulkeler.AsEnumerable.Select(Function(r) r("BOLGEADI").ToString))
                Assert.Equal(6, kart.txtCbBirim.Properties.Items.Count)
                kart.Close()
            End Sub)
    End Sub

End Class
