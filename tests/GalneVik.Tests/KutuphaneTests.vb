Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Threading
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports ObredexCommon
Imports GalneVik.IK.ObredexCommon.Data.PrileZo

''' <summary>
''' The library calls: Repository's lookups, grid editors and tables, and Obredex.Convert.
''' </summary>
Public Class KutuphaneTests

    ''' <summary>Staff, card and category ids with the names each should show.</summary>
    Private Shared Function Ornekler() As (Personel As Integer, Kart As Integer, Kategori As Integer, Cins As String, KatAd As String)
        ' The token keeps the new card and category names unique across runs. The staff row is
        ' expected to exist already as Ali Yılmaz.
        Dim u = ListeTests.Benzersiz()
        Dim per = CInt(Sorgu("SELECT PERID FROM TIK_PERSONEL WHERE PERADI = N'Ali' AND PERSOYAD = N'Yılmaz'"))
        Dim kat = CInt(Sorgu("INSERT INTO TIK_TDEMKATEGORI (DEMKATACIK) VALUES (@p0); SELECT SCOPE_IDENTITY()", "Kat " & u))
        ' The card is created in the new category. The tuple pairs each id with the text a lookup
        ' should show for it.
        Return (per, ListeTests.YeniKart("N" & u, "Cins " & u, kat), kat, "Cins " & u, "Kat " & u)
    End Function

    Private Shared Function Baglanti() As SqlConnection
        ' Gives a new connection built from the shared command's connection string. The lookup
        ' test checks that this connection is left closed.
        Return New SqlConnection(Islemler.Command.Connection.ConnectionString)
    End Function

    <Fact>
    Public Sub Look_cagrilari_LookUpEdit_i_gizli_id_ve_ad_gosterimiyle_kurar()
        Calistir(
            Sub()
                Dim o = Ornekler()
                Dim repo As New Repository
                Dim con = Baglanti()
                ' Each case holds a Look method, an id and the name that id should display, and
                ' all of them go through the same assertions.
                Dim durumlar As (Action(Of SqlConnection, String, LookUpEdit), Integer, String)() = {
                    (AddressOf repo.LookPersonel, o.Personel, "Ali Yılmaz"), (AddressOf repo.LookEnvanter, o.Kart, o.Cins),
                    (AddressOf repo.LookKategori, o.Kategori, o.KatAd)}
                For Each durum In durumlar
                    Dim look As New LookUpEdit
                    durum.Item1(con, IslemlerDemirbas.SirketName, look)
                    ' The second call on the same editor checks that repeating the setup leaves
                    ' exactly two columns rather than adding more.
                    durum.Item1(con, IslemlerDemirbas.SirketName, look)
                    Dim p = look.Properties
                    Assert.Equal({"id", "name"}, p.Columns.Select(Function(c) c.FieldName))
                    Assert.Equal({False, True}, p.Columns.Select(Function(c) c.Visible))
                    Assert.Equal("id", p.ValueMember)
                    Assert.Equal("name", p.DisplayMember)
                    ' Setting the id as EditValue must show the name, which proves ValueMember and
                    ' DisplayMember are bound to the loaded rows.
                    look.EditValue = durum.Item2
                    Assert.Equal(durum.Item3, look.Text)
                Next
                ' After all the Look calls, the connection they were given is still closed.
                Assert.Equal(ConnectionState.Closed, con.State)
            End Sub)
    End Sub

    <Fact>
    Public Sub Grid_editorleri_idler_icin_adlari_gosterir()
        Calistir(
            Sub()
                Dim o = Ornekler()
                Dim con = Baglanti(), k = IslemlerDemirbas.SirketName
                Dim durumlar As (RepositoryItemLookUpEdit, Integer, String)() = {
                    (New Repository.PersonelGrid(con, k), o.Personel, "Ali Yılmaz"), (New Repository.EnvanterGrid(con, k), o.Kart, o.Cins),
                    (New Repository.KategoriGrid(con, k), o.Kategori, o.KatAd)}
                For Each durum In durumlar
                    Dim ed = durum.Item1
                    Assert.Equal({"id", "name"}, ed.Columns.Select(Function(c) c.FieldName))
                    Assert.False(ed.Columns(0).Visible)
                    ' GetDisplayText turns an id into its name without a bound control.
                    Assert.Equal(durum.Item3, ed.GetDisplayText(durum.Item2))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Tablolar_id_ve_ad_verir_personel_adi_ad_bosluk_soyad()
        Calistir(
            Sub()
                Dim o = Ornekler()
                Dim con = Baglanti(), k = IslemlerDemirbas.SirketName
                ' The filter string selects by id, and Single requires exactly one row per id in
                ' each table.
                Dim ad = Function(t As DataTable, id As Integer) t.Select("id = " & id).Single()("name")
                Dim personel As New Repository.Personel(con, k)
                Assert.Equal({"id", "name"}, personel.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
                Assert.Equal("Ali Yılmaz", ad(personel, o.Personel))
                Dim u = ListeTests.Benzersiz()
                ' The name column is PERADI, a space, then PERSOYAD. For example "Zeynep 1a2b3c4d"
                ' and "Şahin" become "Zeynep 1a2b3c4d Şahin". A new Personel table is built after
                ' the insert so the row is included.
                Dim yeni = CInt(Sorgu("INSERT INTO TIK_PERSONEL (PERADI, PERSOYAD) VALUES (@p0, @p1); SELECT SCOPE_IDENTITY()", "Zeynep " & u, "Şahin"))
                Assert.Equal("Zeynep " & u & " Şahin", ad(New Repository.Personel(con, k), yeni))
                Assert.Equal(o.Cins, ad(New Repository.Envanter(con, k), o.Kart))
                Assert.Equal(o.KatAd, ad(New Repository.Kategori(con, k), o.Kategori))
            End Sub)
    End Sub

    <Fact>
    Public Sub Kural_Convert_tarih_yyyyMMdd_sayi_noktali_bos_degerler()
        Dim c As New Obredex.Convert
        Dim eski = Thread.CurrentThread.CurrentCulture
        ' tr-TR uses a comma as its decimal separator, so the point expected below shows the
        ' output does not follow the thread culture. The Finally block restores the culture for
        ' other tests.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("tr-TR")
        Try
            ' The time of day is dropped, leaving yyyyMMdd.
            Assert.Equal("20240305", c.DateToSting(New Date(2024, 3, 5, 14, 30, 0)))
            Assert.Equal("1234.5", c.DecimalToSting(1234.5D))
            Assert.Equal("-0.25", c.DecimalToSting(-0.25D))
            ' Nothing, DBNull, the empty string and blanks all give "" as a date and "0" as a
            ' decimal.
            For Each bos In {Nothing, DBNull.Value, "", "  "}
                Assert.Equal("", c.DateToSting(bos))
                Assert.Equal("0", c.DecimalToSting(bos))
            Next
        Finally
            Thread.CurrentThread.CurrentCulture = eski
        End Try
    End Sub

End Class
