' Stores the fixed-asset card shown on this form in the TIK_TDEMKART table of the database named
' by IslemlerDemirbas.ObredexName, and checks the form's key fields. SqlinsertKontrol checks
' status, number and kind and rejects a number that already exists, leaving its reason in the
' shared Mesaj field. Kaydet inserts a new row and writes the generated identity into txtKayitNo.
' Guncelle rewrites every column of the row whose DEMID equals txtKayitNo, so it depends on that
' box holding an existing row's id, such as the one Kaydet writes. Each method closes and reopens
' the shared Baglan connection itself, and all form values are bound as strings through
' ParametreEkle.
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
    ''' Builds one INSERT from the current editor values and reads back the new row's identity in
    ''' the same round trip. Baglan is opened before the Try, so a failure to open reaches the
    ''' caller instead of Msg.Hata; every later failure is shown to the user and Kaydet returns
    ''' normally, leaving txtKayitNo unchanged.
    ''' </summary>
    Private Sub Kaydet()
        Dim cmdInsertDemirbas As SqlCommand
        Dim LastId As Integer = 0
        ' SqlConnection.Open throws if the connection is already open, so any state left by an
        ' earlier call or failure is cleared first.
        If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Baglan.Open()

        cmdInsertDemirbas = New SqlCommand

        cmdInsertDemirbas.Connection = Baglan
        Try
            ' The database name is concatenated into the text because identifiers cannot be
            ' parameters, and the two dots pick the default schema. The column list and the VALUES
            ' list must stay in the same order, and each @ name needs a matching ParametreEkle
            ' call below, or the insert fails or fills the wrong columns. SCOPE_IDENTITY returns
            ' only the identity made by this statement's scope, not one from another session.
            cmdInsertDemirbas.CommandText = "INSERT INTO " & IslemlerDemirbas.ObredexName & "..TIK_TDEMKART(DEMDURUM,DEMNO,DEMCINS,DEMBIRIM,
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

            ' The combo's position is stored, not its text: the third item is saved as "2".
            ' Reordering the combo's items therefore changes the meaning of rows already saved.
            ParametreEkle(cmdInsertDemirbas, "@DEMDURUM", txtcbDurum.SelectedIndex)
            ParametreEkle(cmdInsertDemirbas, "@DEMNO", txtDemirbasNo.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMCINS", txtDemirbasCinsi.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMBIRIM", txtCbBirim.Text)
            ' Category stores the editor's EditValue, while unit and origin store the displayed
            ' Text. An empty editor reaches the column as an empty string, not NULL, because of
            ' ParametreEkle.
            ParametreEkle(cmdInsertDemirbas, "@DEMKATEGORI", txtCbKategori.EditValue)
            ParametreEkle(cmdInsertDemirbas, "@DEMBARKOD", txtBarkod.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMMARKA", txtMarka.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMMODEL", txtModel.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMMENSEI", txtCbMensei.Text)
            ' Dates and amounts are passed through con's helpers, so the column receives whatever
            ' string those helpers return. SQL Server must then be able to convert that string to
            ' the column's type.
            ParametreEkle(cmdInsertDemirbas, "@DEMGARANTISURE", con.DateToSting(txtGarantiSuresi.EditValue))
            ParametreEkle(cmdInsertDemirbas, "@DEMGIRISTAR", con.DateToSting(txtdtGirisTarih.EditValue))
            ParametreEkle(cmdInsertDemirbas, "@DEMAMORTUR", txtCbAmortismanTuru.SelectedIndex)
            ParametreEkle(cmdInsertDemirbas, "@DEMAMORYUZDE", con.DecimalToSting(txtAmortisman.EditValue))
            ParametreEkle(cmdInsertDemirbas, "@DEMAMORSURE", txtAmortismanSuresi.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMAMORBITIS", txtAmortismanBitis.EditValue)
            ParametreEkle(cmdInsertDemirbas, "@DEMAMORDONEM", txtAmortismanDonemiGRP.EditValue)
            ParametreEkle(cmdInsertDemirbas, "@DEMACIK1", txtAciklama1.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMACIK2", txtAciklama2.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMACIK3", txtAciklama3.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMOZKOD1", txtOzelKod1.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMOZKOD2", txtOzelKod2.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMOZKOD3", txtOzelKod3.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMOZKOD4", txtOzelKod4.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMOZKOD5", txtOzelKod5.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMOZELLIK", txtOzellikler.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMALIMTAR", con.DateToSting(txtdtAlimTarih.EditValue))
            ParametreEkle(cmdInsertDemirbas, "@DEMALIMEVRAKNO", txtAlisFaturaNo.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMALIMCARKOD", txtAlisCariKodu.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMALIMCARUNVAN", txtAlisCariAdi.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMALIMFIYTUTAR", con.DecimalToSting(txtAlisfiyati.EditValue))
            ParametreEkle(cmdInsertDemirbas, "@DEMALIMKDVYUZ", con.DecimalToSting(txtAlimKDV.EditValue))
            ParametreEkle(cmdInsertDemirbas, "@DEMALIMKDVTUT", con.DecimalToSting(txtAlisKDVtutari.EditValue))
            ParametreEkle(cmdInsertDemirbas, "@DEMALIMGENTOP", con.DecimalToSting(txtAlisGenelToplam.EditValue))
            ParametreEkle(cmdInsertDemirbas, "@DEMSATTAR", con.DateToSting(txtSatisTarihi.EditValue))
            ParametreEkle(cmdInsertDemirbas, "@DEMSATEVRAKNO", txtSatisFaturaNo.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMSATCARKOD", txtSatisCariKod.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMSATCARUNVAN", txtSatisCariAdi.Text)
            ParametreEkle(cmdInsertDemirbas, "@DEMSATFIYTUTAR", con.DecimalToSting(txtSatisFiyat.EditValue))
            ParametreEkle(cmdInsertDemirbas, "@DEMSATKDVYUZ", con.DecimalToSting(txtSatisKDV.EditValue))
            ' Only this amount gets an explicit default. When the editor holds Nothing, or any
            ' value equal to Nothing under late binding such as 0, the literal 0 is bound, so the
            ' parameter becomes "0".
            ParametreEkle(cmdInsertDemirbas, "@DEMSATKDVTUT", If(txtSatisKDVTutari.EditValue = Nothing, 0, con.DecimalToSting(txtSatisKDVTutari.EditValue)))
            ParametreEkle(cmdInsertDemirbas, "@DEMSATGENTOP", con.DecimalToSting(txtSatisGenelToplam.EditValue))

            ' SCOPE_IDENTITY yields a decimal value, which is converted implicitly into the
            ' Integer LastId. Writing it to txtKayitNo gives Guncelle the id it needs to update
            ' this same row.
            LastId = cmdInsertDemirbas.ExecuteScalar()
            txtKayitNo.Text = LastId
            ' The connection is closed only on this success path. After an exception it stays open
            ' until the next method in this file closes it before opening.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            ' The saved message appears only after the new id is on the form.
            Msg.Mesaj(Msg.Saved, False)


        Catch ex As Exception
            ' No rethrow, so the caller cannot tell a failed insert from a successful one.
            Msg.Hata(ex)
        End Try

    End Sub
#End Region
#Region "SQL UPDATE GUNCELLE"
    ''' <summary>
    ''' Overwrites all editable columns of the row identified by txtKayitNo with the current editor
    ''' values. Unlike Kaydet, the open is inside the Try, so connection errors are also shown
    ''' through Msg.Hata.
    ''' </summary>
    Private Sub Guncelle()
        Dim cmdUpdateDemirbas As SqlCommand
        Try

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            cmdUpdateDemirbas = New SqlCommand


            cmdUpdateDemirbas.Connection = Baglan

            ' The SET list covers the same columns as Kaydet's INSERT. Adding or removing a column
            ' means changing both statements and both parameter blocks.
            cmdUpdateDemirbas.CommandText = "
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

            ' These bindings follow Kaydet's line for line, so a row saved and then updated from
            ' the same form gets the same strings, except for DEMAMORSURE.
            ParametreEkle(cmdUpdateDemirbas, "@DEMDURUM", txtcbDurum.SelectedIndex)
            ParametreEkle(cmdUpdateDemirbas, "@DEMNO", txtDemirbasNo.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMCINS", txtDemirbasCinsi.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMBIRIM", txtCbBirim.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMKATEGORI", txtCbKategori.EditValue)
            ParametreEkle(cmdUpdateDemirbas, "@DEMBARKOD", txtBarkod.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMMARKA", txtMarka.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMMODEL", txtModel.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMMENSEI", txtCbMensei.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMGARANTISURE", con.DateToSting(txtGarantiSuresi.EditValue))
            ParametreEkle(cmdUpdateDemirbas, "@DEMGIRISTAR", con.DateToSting(txtdtGirisTarih.EditValue))
            ParametreEkle(cmdUpdateDemirbas, "@DEMAMORTUR", txtCbAmortismanTuru.SelectedIndex)
            ParametreEkle(cmdUpdateDemirbas, "@DEMAMORYUZDE", con.DecimalToSting(txtAmortisman.EditValue))
            ' The period takes EditValue here, while Kaydet takes Text for the same column.
            ParametreEkle(cmdUpdateDemirbas, "@DEMAMORSURE", txtAmortismanSuresi.EditValue)
            ParametreEkle(cmdUpdateDemirbas, "@DEMAMORBITIS", txtAmortismanBitis.EditValue)
            ParametreEkle(cmdUpdateDemirbas, "@DEMAMORDONEM", txtAmortismanDonemiGRP.EditValue)
            ParametreEkle(cmdUpdateDemirbas, "@DEMACIK1", txtAciklama1.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMACIK2", txtAciklama2.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMACIK3", txtAciklama3.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMOZKOD1", txtOzelKod1.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMOZKOD2", txtOzelKod2.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMOZKOD3", txtOzelKod3.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMOZKOD4", txtOzelKod4.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMOZKOD5", txtOzelKod5.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMOZELLIK", txtOzellikler.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMALIMTAR", con.DateToSting(txtdtAlimTarih.EditValue))
            ParametreEkle(cmdUpdateDemirbas, "@DEMALIMEVRAKNO", txtAlisFaturaNo.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMALIMCARKOD", txtAlisCariKodu.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMALIMCARUNVAN", txtAlisCariAdi.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMALIMFIYTUTAR", con.DecimalToSting(txtAlisfiyati.EditValue))
            ParametreEkle(cmdUpdateDemirbas, "@DEMALIMKDVYUZ", con.DecimalToSting(txtAlimKDV.EditValue))
            ParametreEkle(cmdUpdateDemirbas, "@DEMALIMKDVTUT", con.DecimalToSting(txtAlisKDVtutari.EditValue))
            ParametreEkle(cmdUpdateDemirbas, "@DEMALIMGENTOP", con.DecimalToSting(txtAlisGenelToplam.EditValue))
            ParametreEkle(cmdUpdateDemirbas, "@DEMSATTAR", con.DateToSting(txtSatisTarihi.EditValue))
            ParametreEkle(cmdUpdateDemirbas, "@DEMSATEVRAKNO", txtSatisFaturaNo.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMSATCARKOD", txtSatisCariKod.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMSATCARUNVAN", txtSatisCariAdi.Text)
            ParametreEkle(cmdUpdateDemirbas, "@DEMSATFIYTUTAR", con.DecimalToSting(txtSatisFiyat.EditValue))
            ParametreEkle(cmdUpdateDemirbas, "@DEMSATKDVYUZ", con.DecimalToSting(txtSatisKDV.EditValue))
            ParametreEkle(cmdUpdateDemirbas, "@DEMSATKDVTUT", If(txtSatisKDVTutari.EditValue = Nothing, 0, con.DecimalToSting(txtSatisKDVTutari.EditValue)))
            ParametreEkle(cmdUpdateDemirbas, "@DEMSATGENTOP", con.DecimalToSting(txtSatisGenelToplam.EditValue))
            ' The key is taken as text from txtKayitNo and bound as a string like every other
            ' value. SQL Server converts it for the comparison with DEMID.
            ParametreEkle(cmdUpdateDemirbas, "@DEMID", txtKayitNo.Text)

            ' The affected-row count is discarded. An id that matches no row updates nothing, and
            ' the saved message below still appears.
            cmdUpdateDemirbas.ExecuteNonQuery()
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Mesaj(Msg.Saved, False)
        Catch ex As Exception
            ' Errors are shown, not rethrown, so Guncelle always returns normally to its caller.
            Msg.Hata(ex)

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Every value goes through this helper. Concatenating with "" turns any value into a String,
    ''' and Nothing into "". AddWithValue therefore types every parameter as NVarChar, and the
    ''' server converts each one to its column type. For example, SelectedIndex 2 is sent as "2",
    ''' and an empty editor is sent as "" rather than NULL.
    ''' </summary>
    Private Sub ParametreEkle(komut As SqlCommand, ad As String, deger As Object)
        komut.Parameters.AddWithValue(ad, "" & deger)
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. Mesaj is cleared at the start, and each failing
    ''' check appends one reason and returns at once, so Mesaj holds at most one message. The first
    ''' three checks also color their editor; this method never restores the colors. Database errors
    ''' are rethrown to the caller, not shown.
    ''' </summary>
    Public Function SqlinsertKontrol() As Boolean
        Try
            Mesaj = ""
            Dim kontrolAdedi As Integer = 0
            Dim cdDemirbas As SqlCommand


            ' Index 0 counts as no status chosen, so the first item can never pass. An empty Text
            ' is also rejected. Or evaluates both sides, which is harmless here because neither
            ' has side effects.
            If txtcbDurum.SelectedIndex = 0 Or txtcbDurum.Text.Length < 1 Then
                Mesaj &= " Lütfen Demir Başın Durumunu Seçiniz" & vbNewLine & "  "
                txtcbDurum.BackColor = Color.Turquoise
                txtcbDurum.ForeColor = Color.WhiteSmoke
                Return False
            End If
            ' In Visual Basic, comparing a String with Nothing is also True for "", so an empty
            ' box is caught here. A box holding only spaces passes.
            If txtDemirbasNo.Text = Nothing Then
                Mesaj &= " Demirbaş Numarası Boş Geçilemez" & vbNewLine & "  "
                txtDemirbasNo.BackColor = Color.Turquoise
                txtDemirbasNo.ForeColor = Color.WhiteSmoke
                Return False
            End If
            ' Same rule as the number check: empty text fails, whitespace passes.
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
            cdDemirbas.CommandText = "select * from " & IslemlerDemirbas.ObredexName & "..TIK_TDEMKART where  DEMNO=@DEMNO"
            cdDemirbas.Parameters.AddWithValue("@DEMNO", txtDemirbasNo.Text)
            ' ExecuteScalar returns the first column of the first matching row, not a count. With
            ' no match it returns Nothing, which converts to 0 and lets the check pass. The
            ' duplicate test below works only when that first column holds a positive number.
            kontrolAdedi = cdDemirbas.ExecuteScalar
            If Baglan.State = ConnectionState.Open Then Baglan.Close()

            ' A duplicate adds its message but, unlike the checks above, does not color the number
            ' box.
            If kontrolAdedi > 0 Then
                Mesaj &= String.Format(" {0} Bu Demirbaş Numarası Daha Önce Kullanılmıştır ", txtDemirbasNo.Text) & vbNewLine & "  "
                Return False
            End If

            Return True

        Catch ex As Exception
            ' Rethrowing sends connection and query failures to the caller. Baglan may be left
            ' open, and the next method in this file closes it before opening.
            Throw ex

        End Try

    End Function


End Class
