Imports System.Data.SqlClient
Imports ObredexCariForms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon
Imports ObredexCommon.DateTimeConverter
Imports ObredexCommon.DevexpressKontrol.Kontroller
Imports ObredexCommon.DevexpressKontrol
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevieceController

Partial Public Class FrmDemirbas
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "SQL INSERT KAYDET"
    ''' <summary>
    ''' Saves the form as a new asset row and shows the new row's identity in txtKayitNo. Run
    ''' SqlinsertKontrol first; this method repeats none of its checks and raises nothing to the
    ''' caller, since errors go to Msg.Hata.
    ''' </summary>
    Private Sub Kaydet()
        Dim cmdInsertStajyer As SqlCommand
        Dim LastId As Integer = 0
        ' Closing before opening gives a fresh open connection even when an earlier call threw
        ' before reaching its own Close and left Baglan open.
        If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Baglan.Open()

        cmdInsertStajyer = New SqlCommand

        cmdInsertStajyer.Connection = Baglan
        Try
            ' The database name is joined into the text; only the column values are parameters.
            ' SELECT SCOPE_IDENTITY() returns the identity made by this INSERT in this scope, so
            ' identities made by triggers or other sessions are not picked up.
            cmdInsertStajyer.CommandText = "INSERT INTO " & IslemlerDemirbas.ObredexName & "..TIK_TDEMKART(DEMDURUM,DEMNO,DEMCINS,DEMBIRIM,
                        DEMKATEGORI,DEMBARKOD, DEMMARKA,DEMMODEL,
                        DEMMENSEI,DEMGARANTISURE,DEMGIRISTAR,DEMAMORTUR,
                        DEMAMORYUZDE,DEMAMORSURE,DEMAMORBITIS,
                        DEMAMORDONEM,
                        DEMACIK1,DEMACIK2,DEMACIK3,DEMOZKOD1,
                        DEMOZKOD2,DEMOZKOD3,DEMOZKOD4,DEMOZKOD5,
                        DEMOZELLIK,DEMALIMTAR,DEMALIMEVRAKNO,DEMALIMCARKOD,
                        DEMALIMCARUNVAN,DEMALIMFIYTUTAR,DEMALIMKDVYUZ,DEMALIMKDVTUT,
                        DEMALIMGENTOP,DEMSATTAR,DEMSATEVRAKNO,DEMSATCARKOD,
                        DEMSATCARUNVAN,DEMSATFIYTUTAR,DEMSATKDVYUZ,DEMSATKDVTUT,
                        DEMSATGENTOP) 
                    VALUES(@DEMDURUM,@DEMNO,@DEMCINS,@DEMBIRIM,
                    @DEMKATEGORI,@DEMBARKOD, @DEMMARKA,@DEMMODEL,
                    @DEMMENSEI,@DEMGARANTISURE,@DEMGIRISTAR,
                    @DEMAMORTUR,@DEMAMORYUZDE,@DEMAMORSURE,@DEMAMORBITIS,
                    @DEMAMORDONEM,
                    @DEMACIK1,@DEMACIK2,@DEMACIK3,@DEMOZKOD1,
                    @DEMOZKOD2,@DEMOZKOD3,@DEMOZKOD4,@DEMOZKOD5,
                    @DEMOZELLIK,
                    @DEMALIMTAR,@DEMALIMEVRAKNO,@DEMALIMCARKOD,
                    @DEMALIMCARUNVAN,@DEMALIMFIYTUTAR,@DEMALIMKDVYUZ,@DEMALIMKDVTUT,
                    @DEMALIMGENTOP,@DEMSATTAR,@DEMSATEVRAKNO,@DEMSATCARKOD,
                    @DEMSATCARUNVAN,@DEMSATFIYTUTAR,@DEMSATKDVYUZ,@DEMSATKDVTUT,
                    @DEMSATGENTOP) SELECT SCOPE_IDENTITY()"

            ' SqlClient matches parameters by name, so the order of these calls need not follow
            ' the column list. The status and depreciation type are stored as the combo's
            ' SelectedIndex, so reordering those combo items changes the meaning of rows already
            ' saved.
            ParametreEkle(cmdInsertStajyer, "@DEMDURUM", txtcbDurum.SelectedIndex)
            ParametreEkle(cmdInsertStajyer, "@DEMNO", txtDemirbasNo.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMCINS", txtDemirbasCinsi.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMBIRIM", txtCbBirim.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMKATEGORI", txtCbKategori.EditValue)
            ParametreEkle(cmdInsertStajyer, "@DEMBARKOD", txtBarkod.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMMARKA", txtMarka.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMMODEL", txtModel.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMMENSEI", txtCbMensei.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMGARANTISURE", con.DateToSting(txtGarantiSuresi.EditValue))
            ParametreEkle(cmdInsertStajyer, "@DEMGIRISTAR", con.DateToSting(txtdtGirisTarih.EditValue))
            ParametreEkle(cmdInsertStajyer, "@DEMAMORTUR", txtCbAmortismanTuru.SelectedIndex)
            ParametreEkle(cmdInsertStajyer, "@DEMAMORYUZDE", con.DecimalToSting(txtAmortisman.EditValue))
            ParametreEkle(cmdInsertStajyer, "@DEMAMORSURE", txtAmortismanSuresi.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMAMORBITIS", txtAmortismanBitis.EditValue)
            ParametreEkle(cmdInsertStajyer, "@DEMAMORDONEM", txtAmartismanDonemiGRP.EditValue)
            ParametreEkle(cmdInsertStajyer, "@DEMACIK1", txtAciklama1.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMACIK2", txtAcikalama2.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMACIK3", txtAciklama3.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMOZKOD1", txtOzelKod1.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMOZKOD2", txtOzelKod2.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMOZKOD3", txtOzelKod3.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMOZKOD4", txtOzelKod4.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMOZKOD5", txtOzelKod5.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMOZELLIK", txtOzellikler.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMALIMTAR", con.DateToSting(txtdtAlimTarih.EditValue))
            ParametreEkle(cmdInsertStajyer, "@DEMALIMEVRAKNO", txtAlisFaturaNo.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMALIMCARKOD", txtAlisCariKodu.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMALIMCARUNVAN", txtAlisCariAdi.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMALIMFIYTUTAR", con.DecimalToSting(txtAlisfiyati.EditValue))
            ParametreEkle(cmdInsertStajyer, "@DEMALIMKDVYUZ", con.DecimalToSting(txtAlimKDV.EditValue))
            ParametreEkle(cmdInsertStajyer, "@DEMALIMKDVTUT", con.DecimalToSting(txtAlisKDVtutari.EditValue))
            ParametreEkle(cmdInsertStajyer, "@DEMALIMGENTOP", con.DecimalToSting(txtAlisGenelToplam.EditValue))
            ParametreEkle(cmdInsertStajyer, "@DEMSATTAR", con.DateToSting(txtSatisTarihi.EditValue))
            ParametreEkle(cmdInsertStajyer, "@DEMSATEVRAKNO", txtSatisFaturaNo.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMSATCARKOD", txtSatisCariKod.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMSATCARUNVAN", txtSatisCariAdi.Text)
            ParametreEkle(cmdInsertStajyer, "@DEMSATFIYTUTAR", con.DecimalToSting(txtSatisFiyat.EditValue))
            ParametreEkle(cmdInsertStajyer, "@DEMSATKDVYUZ", con.DecimalToSting(txtSatisKDV.EditValue))
            ' An empty sales VAT amount is stored as 0 instead of going through DecimalToSting.
            ParametreEkle(cmdInsertStajyer, "@DEMSATKDVTUT", If(txtSatisKDVTutari.EditValue = Nothing, 0, con.DecimalToSting(txtSatisKDVTutari.EditValue)))
            ParametreEkle(cmdInsertStajyer, "@DEMSATGENTOP", con.DecimalToSting(txtSatisGenelToplam.EditValue))

            ' The INSERT returns no result set, so ExecuteScalar reads the value from the SELECT.
            ' SCOPE_IDENTITY is numeric and is converted to Integer here.
            LastId = cmdInsertStajyer.ExecuteScalar()
            ' Guncelle uses txtKayitNo as DEMID, so a later save on this form updates the row just
            ' inserted.
            txtKayitNo.Text = LastId
            ' The connection is closed here only on success. After an exception it stays open
            ' until the next call closes it at the start.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Mesaj(Msg.Saved, False)


        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub
#End Region
#Region "SQL UPDATE GUNCELLE"
    ''' <summary>
    ''' Overwrites every column of the row whose DEMID equals txtKayitNo with the current form
    ''' values. The affected row count is not read, so the saved message is shown whatever it is.
    ''' </summary>
    Private Sub Guncelle()
        Dim cmdUpdateStajyer As SqlCommand
        Try

            ' Same close-then-open step as in Kaydet, for a connection left open by a failed call.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            cmdUpdateStajyer = New SqlCommand


            cmdUpdateStajyer.Connection = Baglan

            cmdUpdateStajyer.CommandText = "
                                        UPDATE " & IslemlerDemirbas.ObredexName & "..TIK_TDEMKART
                                           SET [DEMDURUM] =     @DEMDURUM
                                              ,[DEMNO] =        @DEMNO
                                              ,[DEMCINS] =      @DEMCINS
                                              ,[DEMBIRIM] =    @DEMBIRIM
                                              ,[DEMKATEGORI] =  @DEMKATEGORI
                                              ,[DEMBARKOD] =    @DEMBARKOD
                                              ,[DEMMARKA] =     @DEMMARKA
                                              ,[DEMMODEL] =     @DEMMODEL
                                              ,[DEMMENSEI] =    @DEMMENSEI
                                              ,[DEMGARANTISURE] =@DEMGARANTISURE
                                              ,[DEMGIRISTAR] =  @DEMGIRISTAR
                                              ,[DEMAMORTUR] =   @DEMAMORTUR
                                              ,[DEMAMORYUZDE] = @DEMAMORYUZDE
                                              ,[DEMAMORSURE] =  @DEMAMORSURE
                                              ,[DEMAMORBITIS] = @DEMAMORBITIS
                                              ,[DEMAMORDONEM] =  @DEMAMORDONEM
                                              ,[DEMACIK1] =     @DEMACIK1
                                              ,[DEMACIK2] =     @DEMACIK2
                                              ,[DEMACIK3] =     @DEMACIK3
                                              ,[DEMOZKOD1] =    @DEMOZKOD1
                                              ,[DEMOZKOD2] =    @DEMOZKOD2
                                              ,[DEMOZKOD3] =    @DEMOZKOD3
                                              ,[DEMOZKOD4] =    @DEMOZKOD4
                                              ,[DEMOZKOD5] =    @DEMOZKOD5
                                              ,[DEMOZELLIK] =   @DEMOZELLIK
                                              ,[DEMALIMTAR] =   @DEMALIMTAR
                                              ,[DEMALIMEVRAKNO]=@DEMALIMEVRAKNO
                                              ,[DEMALIMCARKOD] =@DEMALIMCARKOD
                                              ,[DEMALIMCARUNVAN]=@DEMALIMCARUNVAN
                                              ,[DEMALIMFIYTUTAR]=@DEMALIMFIYTUTAR
                                              ,[DEMALIMKDVYUZ] =@DEMALIMKDVYUZ
                                              ,[DEMALIMKDVTUT] = @DEMALIMKDVTUT
                                              ,[DEMALIMGENTOP] = @DEMALIMGENTOP
                                              ,[DEMSATTAR] =    @DEMSATTAR
                                              ,[DEMSATEVRAKNO] =@DEMSATEVRAKNO
                                              ,[DEMSATCARKOD] = @DEMSATCARKOD
                                              ,[DEMSATCARUNVAN] = @DEMSATCARUNVAN
                                              ,[DEMSATFIYTUTAR] = @DEMSATFIYTUTAR
                                              ,[DEMSATKDVYUZ] = @DEMSATKDVYUZ
                                              ,[DEMSATKDVTUT] = @DEMSATKDVTUT
                                              ,[DEMSATGENTOP] =   @DEMSATGENTOP
                                         WHERE DEMID=@DEMID"

            ParametreEkle(cmdUpdateStajyer, "@DEMDURUM", txtcbDurum.SelectedIndex)
            ParametreEkle(cmdUpdateStajyer, "@DEMNO", txtDemirbasNo.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMCINS", txtDemirbasCinsi.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMBIRIM", txtCbBirim.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMKATEGORI", txtCbKategori.EditValue)
            ParametreEkle(cmdUpdateStajyer, "@DEMBARKOD", txtBarkod.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMMARKA", txtMarka.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMMODEL", txtModel.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMMENSEI", txtCbMensei.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMGARANTISURE", con.DateToSting(txtGarantiSuresi.EditValue))
            ParametreEkle(cmdUpdateStajyer, "@DEMGIRISTAR", con.DateToSting(txtdtGirisTarih.EditValue))
            ParametreEkle(cmdUpdateStajyer, "@DEMAMORTUR", txtCbAmortismanTuru.SelectedIndex)
            ParametreEkle(cmdUpdateStajyer, "@DEMAMORYUZDE", con.DecimalToSting(txtAmortisman.EditValue))
            ' The period takes EditValue here, while Kaydet takes Text for the same column.
            ParametreEkle(cmdUpdateStajyer, "@DEMAMORSURE", txtAmortismanSuresi.EditValue)
            ParametreEkle(cmdUpdateStajyer, "@DEMAMORBITIS", txtAmortismanBitis.EditValue)
            ParametreEkle(cmdUpdateStajyer, "@DEMAMORDONEM", txtAmartismanDonemiGRP.EditValue)
            ParametreEkle(cmdUpdateStajyer, "@DEMACIK1", txtAciklama1.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMACIK2", txtAcikalama2.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMACIK3", txtAciklama3.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMOZKOD1", txtOzelKod1.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMOZKOD2", txtOzelKod2.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMOZKOD3", txtOzelKod3.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMOZKOD4", txtOzelKod4.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMOZKOD5", txtOzelKod5.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMOZELLIK", txtOzellikler.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMALIMTAR", con.DateToSting(txtdtAlimTarih.EditValue))
            ParametreEkle(cmdUpdateStajyer, "@DEMALIMEVRAKNO", txtAlisFaturaNo.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMALIMCARKOD", txtAlisCariKodu.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMALIMCARUNVAN", txtAlisCariAdi.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMALIMFIYTUTAR", con.DecimalToSting(txtAlisfiyati.EditValue))
            ParametreEkle(cmdUpdateStajyer, "@DEMALIMKDVYUZ", con.DecimalToSting(txtAlimKDV.EditValue))
            ParametreEkle(cmdUpdateStajyer, "@DEMALIMKDVTUT", con.DecimalToSting(txtAlisKDVtutari.EditValue))
            ParametreEkle(cmdUpdateStajyer, "@DEMALIMGENTOP", con.DecimalToSting(txtAlisGenelToplam.EditValue))
            ParametreEkle(cmdUpdateStajyer, "@DEMSATTAR", con.DateToSting(txtSatisTarihi.EditValue))
            ParametreEkle(cmdUpdateStajyer, "@DEMSATEVRAKNO", txtSatisFaturaNo.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMSATCARKOD", txtSatisCariKod.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMSATCARUNVAN", txtSatisCariAdi.Text)
            ParametreEkle(cmdUpdateStajyer, "@DEMSATFIYTUTAR", con.DecimalToSting(txtSatisFiyat.EditValue))
            ParametreEkle(cmdUpdateStajyer, "@DEMSATKDVYUZ", con.DecimalToSting(txtSatisKDV.EditValue))
            ParametreEkle(cmdUpdateStajyer, "@DEMSATKDVTUT", If(txtSatisKDVTutari.EditValue = Nothing, 0, con.DecimalToSting(txtSatisKDVTutari.EditValue)))
            ParametreEkle(cmdUpdateStajyer, "@DEMSATGENTOP", con.DecimalToSting(txtSatisGenelToplam.EditValue))
            ' The key is sent as text like every other parameter, and SQL Server converts it to
            ' the DEMID column type.
            ParametreEkle(cmdUpdateStajyer, "@DEMID", txtKayitNo.Text)

            cmdUpdateStajyer.ExecuteNonQuery()
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Mesaj(Msg.Saved, False)
        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Joining with "" turns every value into a string, so Nothing is sent as an empty string, not
    ''' NULL, and numbers and indexes such as -1 are sent as text. SQL Server then converts the text
    ''' to each column's type, and the command fails if it cannot.
    ''' </summary>
    Private Sub ParametreEkle(komut As SqlCommand, ad As String, deger As Object)
        komut.Parameters.AddWithValue(ad, "" & deger)
    End Sub

    ''' <summary>
    ''' Returns False at the first failed check and leaves one message in Mesaj for the caller to
    ''' show. The failing editor is coloured, and this method never resets that colour. Database
    ''' errors are rethrown to the caller.
    ''' </summary>
    Public Function SqlinsertKontrol() As Boolean
        Try
            ' Mesaj is cleared so a message from an earlier failed check does not carry over.
            Mesaj = ""
            Dim kontrolAdedi As Integer = 0
            Dim cdDemirbas As SqlCommand


            ' Index 0 counts as "not chosen", so the first status item can never be saved. Or
            ' evaluates both sides, which is harmless here.
            If txtcbDurum.SelectedIndex = 0 Or txtcbDurum.Text.Length < 1 Then
                Mesaj &= " Lütfen Demir Başın Durumunu Seçiniz" & vbNewLine & "  "
                txtcbDurum.BackColor = Color.Turquoise
                txtcbDurum.ForeColor = Color.WhiteSmoke
                Return False
            End If
            ' In VB a String compared with = Nothing is also True for "", so an empty box fails
            ' this check.
            If txtDemirbasNo.Text = Nothing Then
                Mesaj &= " Demirbaş Numarası Boş Geçilemez" & vbNewLine & "  "
                txtDemirbasNo.BackColor = Color.Turquoise
                txtDemirbasNo.ForeColor = Color.WhiteSmoke
                Return False
            End If
            If txtDemirbasCinsi.Text = Nothing Then
                Mesaj &= " Demirbaş Cinsi Boş Geçilemez" & vbNewLine & "  "
                txtDemirbasCinsi.BackColor = Color.Turquoise
                txtDemirbasCinsi.ForeColor = Color.WhiteSmoke
                Return False
            End If

            ''Kaydı kontrol etmek için tam uyum gerekiyor. % olarak eşslesme istersen = yerine like kullanmak gerekiyor   
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            cdDemirbas = New SqlCommand
            cdDemirbas.Connection = Baglan
            ' The match is exact, as the comment above says. Every row is searched, including the
            ' one being edited.
            cdDemirbas.CommandText = "select * from " & IslemlerDemirbas.ObredexName & "..TIK_TDEMKART where  DEMNO=@DEMNO"
            cdDemirbas.Parameters.AddWithValue("@DEMNO", txtDemirbasNo.Text)
            ' With no matching row, ExecuteScalar returns Nothing, which converts to 0 and lets
            ' the check pass. With a match, the value compared is the first column of the first
            ' row returned.
            kontrolAdedi = cdDemirbas.ExecuteScalar
            If Baglan.State = ConnectionState.Open Then Baglan.Close()

            ' Only the duplicate message is added here; this failure leaves the field's colour
            ' unchanged.
            If kontrolAdedi > 0 Then
                Mesaj &= String.Format(" {0} Bu Demirbaş Numarası Daha Önce Kullanılmıştır ", txtDemirbasNo.Text) & vbNewLine & "  "
                Return False
            End If

            Return True

        Catch ex As Exception
            Throw ex

        End Try

    End Function


End Class
