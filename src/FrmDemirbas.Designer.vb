Partial Class FrmDemirbas
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDemirbas))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject45 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject46 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject47 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject48 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions13 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject49 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject50 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject51 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject52 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions14 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject53 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject54 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject55 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject56 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions15 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject57 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject58 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject59 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject60 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions16 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject61 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject62 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject63 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject64 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDemirbasCinsi = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBarkod = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtModel = New DevExpress.XtraEditors.TextEdit()
        Me.txtCbBirim = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.SeparatorControl1 = New DevExpress.XtraEditors.SeparatorControl()
        Me.txtdtAlimTarih = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAlisCariAdi = New DevExpress.XtraEditors.TextEdit()
        Me.txtAlisGenelToplam = New DevExpress.XtraEditors.TextEdit()
        Me.txtAlisKDVtutari = New DevExpress.XtraEditors.TextEdit()
        Me.txtAlimKDV = New DevExpress.XtraEditors.TextEdit()
        Me.txtAlisfiyati = New DevExpress.XtraEditors.TextEdit()
        Me.txtAlisFaturaNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtAlisCariKodu = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.SeparatorControl2 = New DevExpress.XtraEditors.SeparatorControl()
        Me.txtSatisTarihi = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSatisCariAdi = New DevExpress.XtraEditors.TextEdit()
        Me.txtSatisFiyat = New DevExpress.XtraEditors.TextEdit()
        Me.txtSatisFaturaNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtSatisGenelToplam = New DevExpress.XtraEditors.TextEdit()
        Me.txtSatisCariKod = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtSatisKDVTutari = New DevExpress.XtraEditors.TextEdit()
        Me.txtSatisKDV = New DevExpress.XtraEditors.TextEdit()
        Me.txtcbDurum = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.txtOzellikler = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCbKategori = New DevExpress.XtraEditors.LookUpEdit()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtAmortismanDonemiGRP = New DevExpress.XtraEditors.RadioGroup()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.btnKaydet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKaydetYeni = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYeni = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.btnListe = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYazdir = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.txtOzelKod5 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtOzelKod4 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtOzelKod2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtOzelKod3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtOzelKod1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCbMensei = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl44 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl43 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl42 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCbAmortismanTuru = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl40 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl41 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAciklama3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAciklama2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAciklama1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAmortismanBitis = New DevExpress.XtraEditors.TextEdit()
        Me.txtAmortismanSuresi = New DevExpress.XtraEditors.TextEdit()
        Me.txtAmortisman = New DevExpress.XtraEditors.TextEdit()
        Me.txtMarka = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl46 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl45 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKayitNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtdtGirisTarih = New DevExpress.XtraEditors.DateEdit()
        Me.txtGarantiSuresi = New DevExpress.XtraEditors.DateEdit()
        Me.txtDemirbasNo = New DevExpress.XtraEditors.ButtonEdit()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secButonSil = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.txtZimDemId = New DevExpress.XtraEditors.TextEdit()
        Me.txtZimHandle = New DevExpress.XtraEditors.TextEdit()
        Me.btnZimmetYeni = New DevExpress.XtraEditors.SimpleButton()
        Me.btnZimmetEkle = New DevExpress.XtraEditors.SimpleButton()
        Me.txtZimTar = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.txtZimAcik = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl37 = New DevExpress.XtraEditors.LabelControl()
        Me.txtZimTeslimEden = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl38 = New DevExpress.XtraEditors.LabelControl()
        Me.txtZimTeslimAlan = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl39 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.ImageSlider1 = New DevExpress.XtraEditors.Controls.ImageSlider()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.btnFotoEkle = New DevExpress.XtraEditors.SimpleButton()
        Me.btnFotoSil = New DevExpress.XtraEditors.SimpleButton()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        CType(Me.txtDemirbasCinsi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarkod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtModel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCbBirim.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtdtAlimTarih.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtdtAlimTarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAlisCariAdi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAlisGenelToplam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAlisKDVtutari.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAlimKDV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAlisfiyati.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAlisFaturaNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAlisCariKodu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.SeparatorControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSatisTarihi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSatisTarihi.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSatisCariAdi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSatisFiyat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSatisFaturaNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSatisGenelToplam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSatisCariKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSatisKDVTutari.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSatisKDV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtcbDurum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOzellikler.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCbKategori.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.txtAmortismanDonemiGRP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOzelKod5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOzelKod4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOzelKod2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOzelKod3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOzelKod1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCbMensei.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCbAmortismanTuru.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAciklama3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAciklama2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAciklama1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAmortismanBitis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAmortismanSuresi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAmortisman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMarka.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKayitNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtdtGirisTarih.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtdtGirisTarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGarantiSuresi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGarantiSuresi.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDemirbasNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secButonSil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.txtZimDemId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZimHandle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZimTar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZimTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZimAcik.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZimTeslimEden.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZimTeslimAlan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ImageSlider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(13, 42)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl1.TabIndex = 26
        Me.LabelControl1.Text = "Demirbaş No"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(13, 68)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(69, 13)
        Me.LabelControl2.TabIndex = 27
        Me.LabelControl2.Text = "Demirbaş Cinsi"
        '
        'txtDemirbasCinsi
        '
        Me.txtDemirbasCinsi.EnterMoveNextControl = True
        Me.txtDemirbasCinsi.Location = New System.Drawing.Point(112, 65)
        Me.txtDemirbasCinsi.Name = "txtDemirbasCinsi"
        Me.txtDemirbasCinsi.Size = New System.Drawing.Size(493, 20)
        Me.txtDemirbasCinsi.TabIndex = 2
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(13, 146)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(33, 13)
        Me.LabelControl3.TabIndex = 30
        Me.LabelControl3.Text = "Barkod"
        '
        'txtBarkod
        '
        Me.txtBarkod.EnterMoveNextControl = True
        Me.txtBarkod.Location = New System.Drawing.Point(112, 143)
        Me.txtBarkod.Name = "txtBarkod"
        Me.txtBarkod.Size = New System.Drawing.Size(191, 20)
        Me.txtBarkod.TabIndex = 5
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(13, 198)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl4.TabIndex = 32
        Me.LabelControl4.Text = "Model"
        '
        'txtModel
        '
        Me.txtModel.EnterMoveNextControl = True
        Me.txtModel.Location = New System.Drawing.Point(112, 195)
        Me.txtModel.Name = "txtModel"
        Me.txtModel.Size = New System.Drawing.Size(191, 20)
        Me.txtModel.TabIndex = 7
        '
        'txtCbBirim
        '
        Me.txtCbBirim.EnterMoveNextControl = True
        Me.txtCbBirim.Location = New System.Drawing.Point(112, 91)
        Me.txtCbBirim.Name = "txtCbBirim"
        Me.txtCbBirim.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtCbBirim.Properties.Items.AddRange(New Object() {"ADET", "KUTU", "10'LU KUTU", "12'Lİ KUTU", "KOLİ", "24'LÜ KOLİ", "48'Lİ KOLİ", "PAKET", "ÇUVAL", "BALYA", "TON", "KİLOGRAM", "GRAM", "LİTRE", "METRE", "SANTİMETRE", "METRE KARE", "METRE KÜP", "DESİMETRE KÜP", "SAAT", "GENEL BİRİM", "KONTEYNER", "RULO"})
        Me.txtCbBirim.Size = New System.Drawing.Size(191, 20)
        Me.txtCbBirim.TabIndex = 3
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(13, 94)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(22, 13)
        Me.LabelControl5.TabIndex = 28
        Me.LabelControl5.Text = "Birim"
        '
        'GroupControl1
        '
        Me.GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl1.Controls.Add(Me.SeparatorControl1)
        Me.GroupControl1.Controls.Add(Me.txtdtAlimTarih)
        Me.GroupControl1.Controls.Add(Me.LabelControl10)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.LabelControl23)
        Me.GroupControl1.Controls.Add(Me.LabelControl22)
        Me.GroupControl1.Controls.Add(Me.LabelControl21)
        Me.GroupControl1.Controls.Add(Me.LabelControl11)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.txtAlisCariAdi)
        Me.GroupControl1.Controls.Add(Me.txtAlisGenelToplam)
        Me.GroupControl1.Controls.Add(Me.txtAlisKDVtutari)
        Me.GroupControl1.Controls.Add(Me.txtAlimKDV)
        Me.GroupControl1.Controls.Add(Me.txtAlisfiyati)
        Me.GroupControl1.Controls.Add(Me.txtAlisFaturaNo)
        Me.GroupControl1.Controls.Add(Me.txtAlisCariKodu)
        Me.GroupControl1.Location = New System.Drawing.Point(4, 4)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(610, 269)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Alış Bilgileri"
        '
        'SeparatorControl1
        '
        Me.SeparatorControl1.Location = New System.Drawing.Point(13, 134)
        Me.SeparatorControl1.Name = "SeparatorControl1"
        Me.SeparatorControl1.Size = New System.Drawing.Size(587, 23)
        Me.SeparatorControl1.TabIndex = 12
        '
        'txtdtAlimTarih
        '
        Me.txtdtAlimTarih.EditValue = Nothing
        Me.txtdtAlimTarih.EnterMoveNextControl = True
        Me.txtdtAlimTarih.Location = New System.Drawing.Point(106, 33)
        Me.txtdtAlimTarih.Name = "txtdtAlimTarih"
        EditorButtonImageOptions1.Image = My.Resources.Resources.adateoccurring_16x161
        Me.txtdtAlimTarih.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtdtAlimTarih.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtdtAlimTarih.Size = New System.Drawing.Size(216, 24)
        Me.txtdtAlimTarih.TabIndex = 0
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(13, 114)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl10.TabIndex = 11
        Me.LabelControl10.Text = "Cari Ünvan"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(13, 88)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl8.TabIndex = 10
        Me.LabelControl8.Text = "Cari Kodu"
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(13, 240)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl23.TabIndex = 16
        Me.LabelControl23.Text = "Genel Toplam"
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(13, 214)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl22.TabIndex = 15
        Me.LabelControl22.Text = "Kdv Tutarı"
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(13, 188)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl21.TabIndex = 14
        Me.LabelControl21.Text = "Kdv (%)"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(13, 162)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl11.TabIndex = 13
        Me.LabelControl11.Text = "Alış Fiyatı"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(13, 62)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl7.TabIndex = 9
        Me.LabelControl7.Text = "Fatura No"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(13, 36)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl6.TabIndex = 8
        Me.LabelControl6.Text = "Alım Tarihi"
        '
        'txtAlisCariAdi
        '
        Me.txtAlisCariAdi.EnterMoveNextControl = True
        Me.txtAlisCariAdi.Location = New System.Drawing.Point(106, 111)
        Me.txtAlisCariAdi.Name = "txtAlisCariAdi"
        Me.txtAlisCariAdi.Size = New System.Drawing.Size(494, 20)
        Me.txtAlisCariAdi.TabIndex = 3
        '
        'txtAlisGenelToplam
        '
        Me.txtAlisGenelToplam.EnterMoveNextControl = True
        Me.txtAlisGenelToplam.Location = New System.Drawing.Point(106, 237)
        Me.txtAlisGenelToplam.Name = "txtAlisGenelToplam"
        Me.txtAlisGenelToplam.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAlisGenelToplam.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAlisGenelToplam.Properties.DisplayFormat.FormatString = "n2"
        Me.txtAlisGenelToplam.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAlisGenelToplam.Properties.EditFormat.FormatString = "n2"
        Me.txtAlisGenelToplam.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAlisGenelToplam.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtAlisGenelToplam.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.txtAlisGenelToplam.Properties.MaskSettings.Set("mask", "n2")
        Me.txtAlisGenelToplam.Properties.ReadOnly = True
        Me.txtAlisGenelToplam.Properties.UseMaskAsDisplayFormat = True
        Me.txtAlisGenelToplam.Size = New System.Drawing.Size(216, 20)
        Me.txtAlisGenelToplam.TabIndex = 7
        '
        'txtAlisKDVtutari
        '
        Me.txtAlisKDVtutari.EnterMoveNextControl = True
        Me.txtAlisKDVtutari.Location = New System.Drawing.Point(106, 211)
        Me.txtAlisKDVtutari.Name = "txtAlisKDVtutari"
        Me.txtAlisKDVtutari.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAlisKDVtutari.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAlisKDVtutari.Properties.DisplayFormat.FormatString = "n2"
        Me.txtAlisKDVtutari.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAlisKDVtutari.Properties.EditFormat.FormatString = "n2"
        Me.txtAlisKDVtutari.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAlisKDVtutari.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtAlisKDVtutari.Properties.MaskSettings.Set("mask", "n")
        Me.txtAlisKDVtutari.Properties.ReadOnly = True
        Me.txtAlisKDVtutari.Properties.UseMaskAsDisplayFormat = True
        Me.txtAlisKDVtutari.Size = New System.Drawing.Size(216, 20)
        Me.txtAlisKDVtutari.TabIndex = 6
        '
        'txtAlimKDV
        '
        Me.txtAlimKDV.EnterMoveNextControl = True
        Me.txtAlimKDV.Location = New System.Drawing.Point(106, 185)
        Me.txtAlimKDV.Name = "txtAlimKDV"
        Me.txtAlimKDV.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAlimKDV.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAlimKDV.Properties.DisplayFormat.FormatString = "n2"
        Me.txtAlimKDV.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAlimKDV.Properties.EditFormat.FormatString = "n2"
        Me.txtAlimKDV.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAlimKDV.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtAlimKDV.Properties.MaskSettings.Set("mask", "n")
        Me.txtAlimKDV.Properties.UseMaskAsDisplayFormat = True
        Me.txtAlimKDV.Size = New System.Drawing.Size(216, 20)
        Me.txtAlimKDV.TabIndex = 5
        '
        'txtAlisfiyati
        '
        Me.txtAlisfiyati.EnterMoveNextControl = True
        Me.txtAlisfiyati.Location = New System.Drawing.Point(106, 159)
        Me.txtAlisfiyati.Name = "txtAlisfiyati"
        Me.txtAlisfiyati.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAlisfiyati.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAlisfiyati.Properties.DisplayFormat.FormatString = "n2"
        Me.txtAlisfiyati.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAlisfiyati.Properties.EditFormat.FormatString = "n2"
        Me.txtAlisfiyati.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAlisfiyati.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtAlisfiyati.Properties.MaskSettings.Set("mask", "n2")
        Me.txtAlisfiyati.Properties.UseMaskAsDisplayFormat = True
        Me.txtAlisfiyati.Size = New System.Drawing.Size(216, 20)
        Me.txtAlisfiyati.TabIndex = 4
        '
        'txtAlisFaturaNo
        '
        Me.txtAlisFaturaNo.EnterMoveNextControl = True
        Me.txtAlisFaturaNo.Location = New System.Drawing.Point(106, 59)
        Me.txtAlisFaturaNo.Name = "txtAlisFaturaNo"
        Me.txtAlisFaturaNo.Size = New System.Drawing.Size(216, 20)
        Me.txtAlisFaturaNo.TabIndex = 1
        '
        'txtAlisCariKodu
        '
        Me.txtAlisCariKodu.EnterMoveNextControl = True
        Me.txtAlisCariKodu.Location = New System.Drawing.Point(106, 85)
        Me.txtAlisCariKodu.Name = "txtAlisCariKodu"
        EditorButtonImageOptions2.Image = My.Resources.Resources.employee_16x16
        Me.txtAlisCariKodu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtAlisCariKodu.Size = New System.Drawing.Size(216, 24)
        Me.txtAlisCariKodu.TabIndex = 2
        '
        'GroupControl2
        '
        Me.GroupControl2.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl2.Controls.Add(Me.SeparatorControl2)
        Me.GroupControl2.Controls.Add(Me.txtSatisTarihi)
        Me.GroupControl2.Controls.Add(Me.LabelControl12)
        Me.GroupControl2.Controls.Add(Me.LabelControl13)
        Me.GroupControl2.Controls.Add(Me.LabelControl26)
        Me.GroupControl2.Controls.Add(Me.LabelControl14)
        Me.GroupControl2.Controls.Add(Me.LabelControl25)
        Me.GroupControl2.Controls.Add(Me.LabelControl24)
        Me.GroupControl2.Controls.Add(Me.LabelControl16)
        Me.GroupControl2.Controls.Add(Me.LabelControl17)
        Me.GroupControl2.Controls.Add(Me.txtSatisCariAdi)
        Me.GroupControl2.Controls.Add(Me.txtSatisFiyat)
        Me.GroupControl2.Controls.Add(Me.txtSatisFaturaNo)
        Me.GroupControl2.Controls.Add(Me.txtSatisGenelToplam)
        Me.GroupControl2.Controls.Add(Me.txtSatisCariKod)
        Me.GroupControl2.Controls.Add(Me.txtSatisKDVTutari)
        Me.GroupControl2.Controls.Add(Me.txtSatisKDV)
        Me.GroupControl2.Location = New System.Drawing.Point(4, 311)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(610, 269)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Satış Bilgileri"
        '
        'SeparatorControl2
        '
        Me.SeparatorControl2.Location = New System.Drawing.Point(13, 137)
        Me.SeparatorControl2.Name = "SeparatorControl2"
        Me.SeparatorControl2.Size = New System.Drawing.Size(587, 23)
        Me.SeparatorControl2.TabIndex = 12
        '
        'txtSatisTarihi
        '
        Me.txtSatisTarihi.EditValue = Nothing
        Me.txtSatisTarihi.EnterMoveNextControl = True
        Me.txtSatisTarihi.Location = New System.Drawing.Point(106, 33)
        Me.txtSatisTarihi.Name = "txtSatisTarihi"
        EditorButtonImageOptions3.Image = My.Resources.Resources.adateoccurring_16x162
        Me.txtSatisTarihi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtSatisTarihi.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtSatisTarihi.Size = New System.Drawing.Size(216, 24)
        Me.txtSatisTarihi.TabIndex = 0
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(13, 114)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl12.TabIndex = 11
        Me.LabelControl12.Text = "Cari Ünvan"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(13, 88)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl13.TabIndex = 10
        Me.LabelControl13.Text = "Cari Kodu"
        '
        'LabelControl26
        '
        Me.LabelControl26.Location = New System.Drawing.Point(13, 241)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl26.TabIndex = 16
        Me.LabelControl26.Text = "Genel Toplam"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(13, 163)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl14.TabIndex = 13
        Me.LabelControl14.Text = "Satış Fiyatı"
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(13, 215)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl25.TabIndex = 15
        Me.LabelControl25.Text = "Kdv Tutarı"
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(13, 189)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl24.TabIndex = 14
        Me.LabelControl24.Text = "Kdv (%)"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(13, 62)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl16.TabIndex = 9
        Me.LabelControl16.Text = "Fatura No"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(13, 36)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl17.TabIndex = 8
        Me.LabelControl17.Text = "Satış Tarihi"
        '
        'txtSatisCariAdi
        '
        Me.txtSatisCariAdi.EnterMoveNextControl = True
        Me.txtSatisCariAdi.Location = New System.Drawing.Point(106, 111)
        Me.txtSatisCariAdi.Name = "txtSatisCariAdi"
        Me.txtSatisCariAdi.Size = New System.Drawing.Size(494, 20)
        Me.txtSatisCariAdi.TabIndex = 3
        '
        'txtSatisFiyat
        '
        Me.txtSatisFiyat.EnterMoveNextControl = True
        Me.txtSatisFiyat.Location = New System.Drawing.Point(106, 160)
        Me.txtSatisFiyat.Name = "txtSatisFiyat"
        Me.txtSatisFiyat.Properties.Appearance.Options.UseTextOptions = True
        Me.txtSatisFiyat.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtSatisFiyat.Properties.DisplayFormat.FormatString = "n2"
        Me.txtSatisFiyat.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSatisFiyat.Properties.EditFormat.FormatString = "n2"
        Me.txtSatisFiyat.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSatisFiyat.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtSatisFiyat.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.txtSatisFiyat.Properties.MaskSettings.Set("mask", "n2")
        Me.txtSatisFiyat.Properties.UseMaskAsDisplayFormat = True
        Me.txtSatisFiyat.Size = New System.Drawing.Size(216, 20)
        Me.txtSatisFiyat.TabIndex = 4
        '
        'txtSatisFaturaNo
        '
        Me.txtSatisFaturaNo.EnterMoveNextControl = True
        Me.txtSatisFaturaNo.Location = New System.Drawing.Point(106, 59)
        Me.txtSatisFaturaNo.Name = "txtSatisFaturaNo"
        Me.txtSatisFaturaNo.Size = New System.Drawing.Size(216, 20)
        Me.txtSatisFaturaNo.TabIndex = 1
        '
        'txtSatisGenelToplam
        '
        Me.txtSatisGenelToplam.EnterMoveNextControl = True
        Me.txtSatisGenelToplam.Location = New System.Drawing.Point(106, 238)
        Me.txtSatisGenelToplam.Name = "txtSatisGenelToplam"
        Me.txtSatisGenelToplam.Properties.Appearance.Options.UseTextOptions = True
        Me.txtSatisGenelToplam.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtSatisGenelToplam.Properties.DisplayFormat.FormatString = "n2"
        Me.txtSatisGenelToplam.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSatisGenelToplam.Properties.EditFormat.FormatString = "n2"
        Me.txtSatisGenelToplam.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSatisGenelToplam.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtSatisGenelToplam.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.txtSatisGenelToplam.Properties.MaskSettings.Set("mask", "n2")
        Me.txtSatisGenelToplam.Properties.ReadOnly = True
        Me.txtSatisGenelToplam.Properties.UseMaskAsDisplayFormat = True
        Me.txtSatisGenelToplam.Size = New System.Drawing.Size(216, 20)
        Me.txtSatisGenelToplam.TabIndex = 7
        '
        'txtSatisCariKod
        '
        Me.txtSatisCariKod.EnterMoveNextControl = True
        Me.txtSatisCariKod.Location = New System.Drawing.Point(106, 85)
        Me.txtSatisCariKod.Name = "txtSatisCariKod"
        EditorButtonImageOptions4.Image = My.Resources.Resources.employee_16x161
        Me.txtSatisCariKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtSatisCariKod.Size = New System.Drawing.Size(216, 24)
        Me.txtSatisCariKod.TabIndex = 2
        '
        'txtSatisKDVTutari
        '
        Me.txtSatisKDVTutari.EnterMoveNextControl = True
        Me.txtSatisKDVTutari.Location = New System.Drawing.Point(106, 212)
        Me.txtSatisKDVTutari.Name = "txtSatisKDVTutari"
        Me.txtSatisKDVTutari.Properties.Appearance.Options.UseTextOptions = True
        Me.txtSatisKDVTutari.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtSatisKDVTutari.Properties.DisplayFormat.FormatString = "n2"
        Me.txtSatisKDVTutari.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSatisKDVTutari.Properties.EditFormat.FormatString = "n2"
        Me.txtSatisKDVTutari.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSatisKDVTutari.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtSatisKDVTutari.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.txtSatisKDVTutari.Properties.MaskSettings.Set("mask", "n2")
        Me.txtSatisKDVTutari.Properties.ReadOnly = True
        Me.txtSatisKDVTutari.Properties.UseMaskAsDisplayFormat = True
        Me.txtSatisKDVTutari.Size = New System.Drawing.Size(216, 20)
        Me.txtSatisKDVTutari.TabIndex = 6
        '
        'txtSatisKDV
        '
        Me.txtSatisKDV.EnterMoveNextControl = True
        Me.txtSatisKDV.Location = New System.Drawing.Point(106, 186)
        Me.txtSatisKDV.Name = "txtSatisKDV"
        Me.txtSatisKDV.Properties.Appearance.Options.UseTextOptions = True
        Me.txtSatisKDV.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtSatisKDV.Properties.DisplayFormat.FormatString = "n2"
        Me.txtSatisKDV.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSatisKDV.Properties.EditFormat.FormatString = "n2"
        Me.txtSatisKDV.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSatisKDV.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtSatisKDV.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.txtSatisKDV.Properties.MaskSettings.Set("mask", "n2")
        Me.txtSatisKDV.Properties.UseMaskAsDisplayFormat = True
        Me.txtSatisKDV.Size = New System.Drawing.Size(216, 20)
        Me.txtSatisKDV.TabIndex = 5
        '
        'txtcbDurum
        '
        Me.txtcbDurum.EnterMoveNextControl = True
        Me.txtcbDurum.Location = New System.Drawing.Point(112, 13)
        Me.txtcbDurum.Name = "txtcbDurum"
        Me.txtcbDurum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtcbDurum.Properties.Items.AddRange(New Object() {"Lütfen Durumu Seçiniz", "Kullanılıyor", "Satıldı", "Hurda", "Pasif"})
        Me.txtcbDurum.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.txtcbDurum.Size = New System.Drawing.Size(191, 20)
        Me.txtcbDurum.TabIndex = 0
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(13, 16)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(31, 13)
        Me.LabelControl18.TabIndex = 25
        Me.LabelControl18.Text = "Durum"
        '
        'txtOzellikler
        '
        Me.txtOzellikler.EnterMoveNextControl = True
        Me.txtOzellikler.Location = New System.Drawing.Point(112, 486)
        Me.txtOzellikler.Name = "txtOzellikler"
        Me.txtOzellikler.Size = New System.Drawing.Size(493, 90)
        Me.txtOzellikler.TabIndex = 19
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(13, 488)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(42, 13)
        Me.LabelControl19.TabIndex = 43
        Me.LabelControl19.Text = "Özellikler"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(13, 120)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl20.TabIndex = 29
        Me.LabelControl20.Text = "Kategori"
        '
        'txtCbKategori
        '
        Me.txtCbKategori.EnterMoveNextControl = True
        Me.txtCbKategori.Location = New System.Drawing.Point(112, 117)
        Me.txtCbKategori.Name = "txtCbKategori"
        EditorButtonImageOptions5.Image = CType(resources.GetObject("EditorButtonImageOptions5.Image"), System.Drawing.Image)
        EditorButtonImageOptions6.Image = CType(resources.GetObject("EditorButtonImageOptions6.Image"), System.Drawing.Image)
        Me.txtCbKategori.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, True, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, True, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtCbKategori.Properties.NullText = ""
        Me.txtCbKategori.Properties.PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.StartsWith
        Me.txtCbKategori.Properties.PopupSizeable = False
        Me.txtCbKategori.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoSuggest
        Me.txtCbKategori.Size = New System.Drawing.Size(191, 24)
        Me.txtCbKategori.TabIndex = 4
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 158)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(622, 637)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage4})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.txtAmortismanDonemiGRP)
        Me.XtraTabPage1.Controls.Add(Me.txtOzelKod5)
        Me.XtraTabPage1.Controls.Add(Me.txtOzelKod4)
        Me.XtraTabPage1.Controls.Add(Me.txtOzelKod2)
        Me.XtraTabPage1.Controls.Add(Me.txtOzelKod3)
        Me.XtraTabPage1.Controls.Add(Me.txtOzelKod1)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl9)
        Me.XtraTabPage1.Controls.Add(Me.txtcbDurum)
        Me.XtraTabPage1.Controls.Add(Me.txtCbMensei)
        Me.XtraTabPage1.Controls.Add(Me.txtCbKategori)
        Me.XtraTabPage1.Controls.Add(Me.txtOzellikler)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl44)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl1)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl43)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl18)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl42)
        Me.XtraTabPage1.Controls.Add(Me.txtCbAmortismanTuru)
        Me.XtraTabPage1.Controls.Add(Me.txtCbBirim)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl40)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl41)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl2)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl15)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl31)
        Me.XtraTabPage1.Controls.Add(Me.txtDemirbasCinsi)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl20)
        Me.XtraTabPage1.Controls.Add(Me.txtAciklama3)
        Me.XtraTabPage1.Controls.Add(Me.txtAciklama2)
        Me.XtraTabPage1.Controls.Add(Me.txtAciklama1)
        Me.XtraTabPage1.Controls.Add(Me.txtAmortismanBitis)
        Me.XtraTabPage1.Controls.Add(Me.txtAmortismanSuresi)
        Me.XtraTabPage1.Controls.Add(Me.txtAmortisman)
        Me.XtraTabPage1.Controls.Add(Me.txtModel)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl5)
        Me.XtraTabPage1.Controls.Add(Me.txtMarka)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl27)
        Me.XtraTabPage1.Controls.Add(Me.txtBarkod)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl30)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl3)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl29)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl35)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl19)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl46)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl33)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl34)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl28)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl45)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl32)
        Me.XtraTabPage1.Controls.Add(Me.txtKayitNo)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl4)
        Me.XtraTabPage1.Controls.Add(Me.txtdtGirisTarih)
        Me.XtraTabPage1.Controls.Add(Me.txtGarantiSuresi)
        Me.XtraTabPage1.Controls.Add(Me.txtDemirbasNo)
        Me.XtraTabPage1.ImageOptions.Image = CType(resources.GetObject("XtraTabPage1.ImageOptions.Image"), System.Drawing.Image)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(620, 593)
        Me.XtraTabPage1.Text = "Demirbaş Bilgileri"
        '
        'txtAmortismanDonemiGRP
        '
        Me.txtAmortismanDonemiGRP.EnterMoveNextControl = True
        Me.txtAmortismanDonemiGRP.Location = New System.Drawing.Point(112, 377)
        Me.txtAmortismanDonemiGRP.MenuManager = Me.RibbonControl1
        Me.txtAmortismanDonemiGRP.Name = "txtAmortismanDonemiGRP"
        Me.txtAmortismanDonemiGRP.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1%, Short), "Aylık"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2%, Short), "3 Aylık"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(3%, Short), "Yıllık")})
        Me.txtAmortismanDonemiGRP.Size = New System.Drawing.Size(493, 24)
        Me.txtAmortismanDonemiGRP.TabIndex = 15
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AllowMdiChildButtons = False
        Me.RibbonControl1.AllowMinimizeRibbon = False
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.btnKaydet, Me.btnKaydetYeni, Me.BarButtonItem3, Me.BarButtonItem4, Me.btnYeni, Me.btnKapat, Me.btnListe, Me.btnYazdir})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 9
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowDisplayOptionsMenuButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersInFormCaption = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(1170, 158)
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        Me.RibbonControl1.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Hidden
        '
        'btnKaydet
        '
        Me.btnKaydet.Caption = "Kaydet"
        Me.btnKaydet.Id = 1
        Me.btnKaydet.ImageOptions.Image = CType(resources.GetObject("btnKaydet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKaydet.ImageOptions.LargeImage = CType(resources.GetObject("btnKaydet.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKaydet.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.btnKaydet.Name = "btnKaydet"
        '
        'btnKaydetYeni
        '
        Me.btnKaydetYeni.Caption = "Kaydet Yeni"
        Me.btnKaydetYeni.Id = 2
        Me.btnKaydetYeni.ImageOptions.Image = CType(resources.GetObject("btnKaydetYeni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKaydetYeni.ImageOptions.LargeImage = CType(resources.GetObject("btnKaydetYeni.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKaydetYeni.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys))
        Me.btnKaydetYeni.Name = "btnKaydetYeni"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Kategori Tanım"
        Me.BarButtonItem3.Id = 3
        Me.BarButtonItem3.ImageOptions.Image = CType(resources.GetObject("BarButtonItem3.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem3.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem3.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Yeni"
        Me.BarButtonItem4.Id = 4
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'btnYeni
        '
        Me.btnYeni.Caption = "Yeni"
        Me.btnYeni.Id = 5
        Me.btnYeni.ImageOptions.Image = CType(resources.GetObject("btnYeni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeni.ImageOptions.LargeImage = CType(resources.GetObject("btnYeni.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYeni.Name = "btnYeni"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat"
        Me.btnKapat.Id = 6
        Me.btnKapat.ImageOptions.Image = CType(resources.GetObject("btnKapat.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKapat.ImageOptions.LargeImage = CType(resources.GetObject("btnKapat.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.btnKapat.Name = "btnKapat"
        Me.btnKapat.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnListe
        '
        Me.btnListe.Caption = "Liste"
        Me.btnListe.Id = 7
        Me.btnListe.ImageOptions.Image = CType(resources.GetObject("btnListe.ImageOptions.Image"), System.Drawing.Image)
        Me.btnListe.ImageOptions.LargeImage = CType(resources.GetObject("btnListe.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnListe.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F6)
        Me.btnListe.Name = "btnListe"
        '
        'btnYazdir
        '
        Me.btnYazdir.Caption = "Yazdır"
        Me.btnYazdir.Id = 8
        Me.btnYazdir.ImageOptions.Image = CType(resources.GetObject("btnYazdir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYazdir.ImageOptions.LargeImage = CType(resources.GetObject("btnYazdir.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYazdir.Name = "btnYazdir"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "RibbonPage1"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.AllowTextClipping = False
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnKaydet)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnKaydetYeni)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnYeni, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnYazdir, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnListe)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.AllowTextClipping = False
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnKapat)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        '
        'txtOzelKod5
        '
        Me.txtOzelKod5.EnterMoveNextControl = True
        Me.txtOzelKod5.Location = New System.Drawing.Point(440, 221)
        Me.txtOzelKod5.Name = "txtOzelKod5"
        Me.txtOzelKod5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Up, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        CType(Me.txtOzelKod5.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 40
        Me.txtOzelKod5.Size = New System.Drawing.Size(165, 20)
        Me.txtOzelKod5.TabIndex = 24
        '
        'txtOzelKod4
        '
        Me.txtOzelKod4.EnterMoveNextControl = True
        Me.txtOzelKod4.Location = New System.Drawing.Point(440, 195)
        Me.txtOzelKod4.Name = "txtOzelKod4"
        Me.txtOzelKod4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Up, "", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        CType(Me.txtOzelKod4.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 40
        Me.txtOzelKod4.Size = New System.Drawing.Size(165, 20)
        Me.txtOzelKod4.TabIndex = 23
        '
        'txtOzelKod2
        '
        Me.txtOzelKod2.EnterMoveNextControl = True
        Me.txtOzelKod2.Location = New System.Drawing.Point(440, 143)
        Me.txtOzelKod2.Name = "txtOzelKod2"
        Me.txtOzelKod2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Up, "", -1, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        CType(Me.txtOzelKod2.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 40
        Me.txtOzelKod2.Size = New System.Drawing.Size(165, 20)
        Me.txtOzelKod2.TabIndex = 21
        Me.txtOzelKod2.Tag = "2"
        '
        'txtOzelKod3
        '
        Me.txtOzelKod3.EnterMoveNextControl = True
        Me.txtOzelKod3.Location = New System.Drawing.Point(440, 169)
        Me.txtOzelKod3.Name = "txtOzelKod3"
        Me.txtOzelKod3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Up, "", -1, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        CType(Me.txtOzelKod3.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 40
        Me.txtOzelKod3.Size = New System.Drawing.Size(165, 20)
        Me.txtOzelKod3.TabIndex = 22
        Me.txtOzelKod3.Tag = "3"
        '
        'txtOzelKod1
        '
        Me.txtOzelKod1.EnterMoveNextControl = True
        Me.txtOzelKod1.Location = New System.Drawing.Point(440, 117)
        Me.txtOzelKod1.MenuManager = Me.RibbonControl1
        Me.txtOzelKod1.Name = "txtOzelKod1"
        Me.txtOzelKod1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Up, "", -1, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        CType(Me.txtOzelKod1.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 40
        Me.txtOzelKod1.Size = New System.Drawing.Size(165, 20)
        Me.txtOzelKod1.TabIndex = 20
        Me.txtOzelKod1.Tag = "1"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(13, 250)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl9.TabIndex = 34
        Me.LabelControl9.Text = "Garanti Süresi"
        '
        'txtCbMensei
        '
        Me.txtCbMensei.EnterMoveNextControl = True
        Me.txtCbMensei.Location = New System.Drawing.Point(112, 221)
        Me.txtCbMensei.Name = "txtCbMensei"
        Me.txtCbMensei.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtCbMensei.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BOLGEADI", "Bölge Adı"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BOLGEADI", "Bölge Adı", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.txtCbMensei.Properties.NullText = ""
        Me.txtCbMensei.Properties.PopupSizeable = False
        Me.txtCbMensei.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.txtCbMensei.Size = New System.Drawing.Size(191, 20)
        Me.txtCbMensei.TabIndex = 8
        '
        'LabelControl44
        '
        Me.LabelControl44.Location = New System.Drawing.Point(355, 16)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl44.TabIndex = 45
        Me.LabelControl44.Text = "Kayıt No"
        '
        'LabelControl43
        '
        Me.LabelControl43.Location = New System.Drawing.Point(355, 224)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl43.TabIndex = 50
        Me.LabelControl43.Text = "Özel Kod 5"
        '
        'LabelControl42
        '
        Me.LabelControl42.Location = New System.Drawing.Point(355, 198)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl42.TabIndex = 49
        Me.LabelControl42.Text = "Özel Kod 4"
        '
        'txtCbAmortismanTuru
        '
        Me.txtCbAmortismanTuru.EnterMoveNextControl = True
        Me.txtCbAmortismanTuru.Location = New System.Drawing.Point(112, 299)
        Me.txtCbAmortismanTuru.Name = "txtCbAmortismanTuru"
        Me.txtCbAmortismanTuru.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtCbAmortismanTuru.Properties.Items.AddRange(New Object() {"1-Normal", "2-Azalan Bakiye"})
        Me.txtCbAmortismanTuru.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.txtCbAmortismanTuru.Size = New System.Drawing.Size(191, 20)
        Me.txtCbAmortismanTuru.TabIndex = 11
        '
        'LabelControl40
        '
        Me.LabelControl40.Location = New System.Drawing.Point(355, 146)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl40.TabIndex = 47
        Me.LabelControl40.Text = "Özel Kod 2"
        '
        'LabelControl41
        '
        Me.LabelControl41.Location = New System.Drawing.Point(355, 172)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl41.TabIndex = 48
        Me.LabelControl41.Text = "Özel Kod 3"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(355, 120)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl15.TabIndex = 46
        Me.LabelControl15.Text = "Özel Kod 1"
        '
        'LabelControl31
        '
        Me.LabelControl31.Location = New System.Drawing.Point(13, 224)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(33, 13)
        Me.LabelControl31.TabIndex = 33
        Me.LabelControl31.Text = "Menşei"
        '
        'txtAciklama3
        '
        Me.txtAciklama3.EnterMoveNextControl = True
        Me.txtAciklama3.Location = New System.Drawing.Point(112, 460)
        Me.txtAciklama3.Name = "txtAciklama3"
        Me.txtAciklama3.Size = New System.Drawing.Size(493, 20)
        Me.txtAciklama3.TabIndex = 18
        '
        'txtAciklama2
        '
        Me.txtAciklama2.EnterMoveNextControl = True
        Me.txtAciklama2.Location = New System.Drawing.Point(112, 434)
        Me.txtAciklama2.Name = "txtAciklama2"
        Me.txtAciklama2.Size = New System.Drawing.Size(493, 20)
        Me.txtAciklama2.TabIndex = 17
        '
        'txtAciklama1
        '
        Me.txtAciklama1.EnterMoveNextControl = True
        Me.txtAciklama1.Location = New System.Drawing.Point(112, 408)
        Me.txtAciklama1.Name = "txtAciklama1"
        Me.txtAciklama1.Size = New System.Drawing.Size(493, 20)
        Me.txtAciklama1.TabIndex = 16
        '
        'txtAmortismanBitis
        '
        Me.txtAmortismanBitis.EnterMoveNextControl = True
        Me.txtAmortismanBitis.Location = New System.Drawing.Point(414, 350)
        Me.txtAmortismanBitis.Name = "txtAmortismanBitis"
        Me.txtAmortismanBitis.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAmortismanBitis.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAmortismanBitis.Properties.DisplayFormat.FormatString = "n0"
        Me.txtAmortismanBitis.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAmortismanBitis.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtAmortismanBitis.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.txtAmortismanBitis.Properties.MaskSettings.Set("mask", "n0")
        Me.txtAmortismanBitis.Properties.UseMaskAsDisplayFormat = True
        Me.txtAmortismanBitis.Size = New System.Drawing.Size(191, 20)
        Me.txtAmortismanBitis.TabIndex = 14
        '
        'txtAmortismanSuresi
        '
        Me.txtAmortismanSuresi.EnterMoveNextControl = True
        Me.txtAmortismanSuresi.Location = New System.Drawing.Point(112, 350)
        Me.txtAmortismanSuresi.Name = "txtAmortismanSuresi"
        Me.txtAmortismanSuresi.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAmortismanSuresi.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAmortismanSuresi.Properties.DisplayFormat.FormatString = "n0"
        Me.txtAmortismanSuresi.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAmortismanSuresi.Properties.EditFormat.FormatString = "n0"
        Me.txtAmortismanSuresi.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAmortismanSuresi.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtAmortismanSuresi.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.txtAmortismanSuresi.Properties.MaskSettings.Set("mask", "n0")
        Me.txtAmortismanSuresi.Properties.NullText = "0"
        Me.txtAmortismanSuresi.Size = New System.Drawing.Size(191, 20)
        Me.txtAmortismanSuresi.TabIndex = 13
        '
        'txtAmortisman
        '
        Me.txtAmortisman.EnterMoveNextControl = True
        Me.txtAmortisman.Location = New System.Drawing.Point(112, 324)
        Me.txtAmortisman.Name = "txtAmortisman"
        Me.txtAmortisman.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAmortisman.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAmortisman.Properties.DisplayFormat.FormatString = "N2"
        Me.txtAmortisman.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAmortisman.Properties.EditFormat.FormatString = "N2"
        Me.txtAmortisman.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAmortisman.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtAmortisman.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.txtAmortisman.Properties.MaskSettings.Set("mask", "n2")
        Me.txtAmortisman.Properties.NullText = "0,00"
        Me.txtAmortisman.Size = New System.Drawing.Size(191, 20)
        Me.txtAmortisman.TabIndex = 12
        '
        'txtMarka
        '
        Me.txtMarka.EnterMoveNextControl = True
        Me.txtMarka.Location = New System.Drawing.Point(112, 169)
        Me.txtMarka.Name = "txtMarka"
        Me.txtMarka.Size = New System.Drawing.Size(191, 20)
        Me.txtMarka.TabIndex = 6
        '
        'LabelControl27
        '
        Me.LabelControl27.Location = New System.Drawing.Point(13, 172)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl27.TabIndex = 31
        Me.LabelControl27.Text = "Marka"
        '
        'LabelControl30
        '
        Me.LabelControl30.Location = New System.Drawing.Point(13, 463)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl30.TabIndex = 42
        Me.LabelControl30.Text = "Açıklama 3"
        '
        'LabelControl29
        '
        Me.LabelControl29.Location = New System.Drawing.Point(13, 437)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl29.TabIndex = 41
        Me.LabelControl29.Text = "Açıklama 2"
        '
        'LabelControl35
        '
        Me.LabelControl35.Location = New System.Drawing.Point(315, 353)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(80, 13)
        Me.LabelControl35.TabIndex = 51
        Me.LabelControl35.Text = "Amortisman Bitişi"
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(13, 381)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(94, 13)
        Me.LabelControl46.TabIndex = 39
        Me.LabelControl46.Text = "Amortisman Dönemi"
        '
        'LabelControl33
        '
        Me.LabelControl33.Location = New System.Drawing.Point(13, 353)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(88, 13)
        Me.LabelControl33.TabIndex = 38
        Me.LabelControl33.Text = "Amortisman Süresi"
        '
        'LabelControl34
        '
        Me.LabelControl34.Location = New System.Drawing.Point(13, 276)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl34.TabIndex = 35
        Me.LabelControl34.Text = "Giriş Tarihi"
        '
        'LabelControl28
        '
        Me.LabelControl28.Location = New System.Drawing.Point(13, 411)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl28.TabIndex = 40
        Me.LabelControl28.Text = "Açıklama 1"
        '
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(13, 302)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl45.TabIndex = 36
        Me.LabelControl45.Text = "Amortisman Türü"
        '
        'LabelControl32
        '
        Me.LabelControl32.Location = New System.Drawing.Point(13, 327)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl32.TabIndex = 37
        Me.LabelControl32.Text = "Amortisman (%)"
        '
        'txtKayitNo
        '
        Me.txtKayitNo.Enabled = False
        Me.txtKayitNo.EnterMoveNextControl = True
        Me.txtKayitNo.Location = New System.Drawing.Point(440, 13)
        Me.txtKayitNo.Name = "txtKayitNo"
        Me.txtKayitNo.Size = New System.Drawing.Size(165, 20)
        Me.txtKayitNo.TabIndex = 44
        '
        'txtdtGirisTarih
        '
        Me.txtdtGirisTarih.EditValue = Nothing
        Me.txtdtGirisTarih.EnterMoveNextControl = True
        Me.txtdtGirisTarih.Location = New System.Drawing.Point(112, 273)
        Me.txtdtGirisTarih.Name = "txtdtGirisTarih"
        EditorButtonImageOptions12.Image = My.Resources.Resources.adateoccurring_16x16
        Me.txtdtGirisTarih.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtdtGirisTarih.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtdtGirisTarih.Properties.MaskSettings.Set("mask", "d")
        Me.txtdtGirisTarih.Size = New System.Drawing.Size(191, 24)
        Me.txtdtGirisTarih.TabIndex = 10
        '
        'txtGarantiSuresi
        '
        Me.txtGarantiSuresi.EditValue = Nothing
        Me.txtGarantiSuresi.EnterMoveNextControl = True
        Me.txtGarantiSuresi.Location = New System.Drawing.Point(112, 247)
        Me.txtGarantiSuresi.Name = "txtGarantiSuresi"
        Me.txtGarantiSuresi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtGarantiSuresi.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtGarantiSuresi.Properties.MaskSettings.Set("mask", "d")
        Me.txtGarantiSuresi.Size = New System.Drawing.Size(191, 20)
        Me.txtGarantiSuresi.TabIndex = 9
        '
        'txtDemirbasNo
        '
        Me.txtDemirbasNo.EnterMoveNextControl = True
        Me.txtDemirbasNo.Location = New System.Drawing.Point(112, 39)
        Me.txtDemirbasNo.Name = "txtDemirbasNo"
        Me.txtDemirbasNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject49, SerializableAppearanceObject50, SerializableAppearanceObject51, SerializableAppearanceObject52, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtDemirbasNo.Size = New System.Drawing.Size(191, 20)
        Me.txtDemirbasNo.TabIndex = 1
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.GroupControl1)
        Me.XtraTabPage2.Controls.Add(Me.GroupControl2)
        Me.XtraTabPage2.ImageOptions.Image = CType(resources.GetObject("XtraTabPage2.ImageOptions.Image"), System.Drawing.Image)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(620, 593)
        Me.XtraTabPage2.Text = "Detay Bilgi"
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.GroupControl3)
        Me.XtraTabPage3.Controls.Add(Me.PanelControl3)
        Me.XtraTabPage3.ImageOptions.Image = CType(resources.GetObject("XtraTabPage3.ImageOptions.Image"), System.Drawing.Image)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(620, 593)
        Me.XtraTabPage3.Text = "Zimmetler"
        '
        'GroupControl3
        '
        Me.GroupControl3.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl3.Controls.Add(Me.GridControl1)
        ButtonImageOptions1.Image = CType(resources.GetObject("ButtonImageOptions1.Image"), System.Drawing.Image)
        Me.GroupControl3.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Dışa Ver", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "0", -1)})
        Me.GroupControl3.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 166)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(620, 427)
        Me.GroupControl3.TabIndex = 1
        Me.GroupControl3.Text = "Zimmetler"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 23)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.RibbonControl1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secButonSil})
        Me.GridControl1.Size = New System.Drawing.Size(616, 402)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.IndicatorWidth = 40
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        Me.GridView1.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.RowHeight = 35
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Tarih"
        Me.GridColumn1.FieldName = "DEMZIMTAR"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "DEMZIMTAR", "{0}")})
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 94
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Teslim Alan"
        Me.GridColumn2.FieldName = "DEMZIMPERID"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 117
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Teslim Eden"
        Me.GridColumn3.FieldName = "DEMZIMTESEDEN"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 100
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Açıklama"
        Me.GridColumn4.FieldName = "DEMZIMACIKLAMA"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        '
        'GridColumn5
        '
        Me.GridColumn5.ColumnEdit = Me.secButonSil
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        '
        'secButonSil
        '
        Me.secButonSil.AutoHeight = False
        Me.secButonSil.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.secButonSil.Name = "secButonSil"
        Me.secButonSil.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.txtZimDemId)
        Me.PanelControl3.Controls.Add(Me.txtZimHandle)
        Me.PanelControl3.Controls.Add(Me.btnZimmetYeni)
        Me.PanelControl3.Controls.Add(Me.btnZimmetEkle)
        Me.PanelControl3.Controls.Add(Me.txtZimTar)
        Me.PanelControl3.Controls.Add(Me.LabelControl36)
        Me.PanelControl3.Controls.Add(Me.txtZimAcik)
        Me.PanelControl3.Controls.Add(Me.LabelControl37)
        Me.PanelControl3.Controls.Add(Me.txtZimTeslimEden)
        Me.PanelControl3.Controls.Add(Me.LabelControl38)
        Me.PanelControl3.Controls.Add(Me.txtZimTeslimAlan)
        Me.PanelControl3.Controls.Add(Me.LabelControl39)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(620, 166)
        Me.PanelControl3.TabIndex = 0
        '
        'txtZimDemId
        '
        Me.txtZimDemId.EnterMoveNextControl = True
        Me.txtZimDemId.Location = New System.Drawing.Point(435, 55)
        Me.txtZimDemId.Name = "txtZimDemId"
        Me.txtZimDemId.Size = New System.Drawing.Size(151, 20)
        Me.txtZimDemId.TabIndex = 11
        '
        'txtZimHandle
        '
        Me.txtZimHandle.EnterMoveNextControl = True
        Me.txtZimHandle.Location = New System.Drawing.Point(435, 29)
        Me.txtZimHandle.Name = "txtZimHandle"
        Me.txtZimHandle.Size = New System.Drawing.Size(151, 20)
        Me.txtZimHandle.TabIndex = 10
        '
        'btnZimmetYeni
        '
        Me.btnZimmetYeni.ImageOptions.Image = CType(resources.GetObject("btnZimmetYeni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnZimmetYeni.Location = New System.Drawing.Point(263, 114)
        Me.btnZimmetYeni.Name = "btnZimmetYeni"
        Me.btnZimmetYeni.Size = New System.Drawing.Size(148, 46)
        Me.btnZimmetYeni.TabIndex = 5
        Me.btnZimmetYeni.Text = "Yeni"
        '
        'btnZimmetEkle
        '
        Me.btnZimmetEkle.ImageOptions.Image = CType(resources.GetObject("btnZimmetEkle.ImageOptions.Image"), System.Drawing.Image)
        Me.btnZimmetEkle.Location = New System.Drawing.Point(109, 114)
        Me.btnZimmetEkle.Name = "btnZimmetEkle"
        Me.btnZimmetEkle.Size = New System.Drawing.Size(148, 46)
        Me.btnZimmetEkle.TabIndex = 4
        Me.btnZimmetEkle.Text = "Ekle"
        '
        'txtZimTar
        '
        Me.txtZimTar.EditValue = Nothing
        Me.txtZimTar.EnterMoveNextControl = True
        Me.txtZimTar.Location = New System.Drawing.Point(109, 8)
        Me.txtZimTar.MenuManager = Me.RibbonControl1
        Me.txtZimTar.Name = "txtZimTar"
        EditorButtonImageOptions14.Image = My.Resources.Resources.adateoccurring_16x163
        Me.txtZimTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions14, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject53, SerializableAppearanceObject54, SerializableAppearanceObject55, SerializableAppearanceObject56, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtZimTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtZimTar.Size = New System.Drawing.Size(131, 24)
        Me.txtZimTar.TabIndex = 0
        '
        'LabelControl36
        '
        Me.LabelControl36.Location = New System.Drawing.Point(9, 9)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl36.TabIndex = 6
        Me.LabelControl36.Text = "Tarih"
        '
        'txtZimAcik
        '
        Me.txtZimAcik.EnterMoveNextControl = True
        Me.txtZimAcik.Location = New System.Drawing.Point(109, 88)
        Me.txtZimAcik.MenuManager = Me.RibbonControl1
        Me.txtZimAcik.Name = "txtZimAcik"
        Me.txtZimAcik.Size = New System.Drawing.Size(506, 20)
        Me.txtZimAcik.TabIndex = 3
        '
        'LabelControl37
        '
        Me.LabelControl37.Location = New System.Drawing.Point(9, 36)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl37.TabIndex = 7
        Me.LabelControl37.Text = "Teslim Alan"
        '
        'txtZimTeslimEden
        '
        Me.txtZimTeslimEden.EnterMoveNextControl = True
        Me.txtZimTeslimEden.Location = New System.Drawing.Point(109, 61)
        Me.txtZimTeslimEden.Name = "txtZimTeslimEden"
        EditorButtonImageOptions15.Image = My.Resources.Resources.employee_16x163
        Me.txtZimTeslimEden.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions15, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject57, SerializableAppearanceObject58, SerializableAppearanceObject59, SerializableAppearanceObject60, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtZimTeslimEden.Properties.NullText = ""
        Me.txtZimTeslimEden.Size = New System.Drawing.Size(261, 24)
        Me.txtZimTeslimEden.TabIndex = 2
        '
        'LabelControl38
        '
        Me.LabelControl38.Location = New System.Drawing.Point(9, 62)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(56, 13)
        Me.LabelControl38.TabIndex = 8
        Me.LabelControl38.Text = "Teslim Eden"
        '
        'txtZimTeslimAlan
        '
        Me.txtZimTeslimAlan.EnterMoveNextControl = True
        Me.txtZimTeslimAlan.Location = New System.Drawing.Point(109, 35)
        Me.txtZimTeslimAlan.MenuManager = Me.RibbonControl1
        Me.txtZimTeslimAlan.Name = "txtZimTeslimAlan"
        EditorButtonImageOptions16.Image = My.Resources.Resources.employee_16x162
        Me.txtZimTeslimAlan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions16, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject61, SerializableAppearanceObject62, SerializableAppearanceObject63, SerializableAppearanceObject64, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtZimTeslimAlan.Properties.NullText = ""
        Me.txtZimTeslimAlan.Size = New System.Drawing.Size(261, 24)
        Me.txtZimTeslimAlan.TabIndex = 1
        '
        'LabelControl39
        '
        Me.LabelControl39.Location = New System.Drawing.Point(9, 89)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl39.TabIndex = 9
        Me.LabelControl39.Text = "Açıklama"
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.ImageOptions.Image = CType(resources.GetObject("XtraTabPage4.ImageOptions.Image"), System.Drawing.Image)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.PageVisible = False
        Me.XtraTabPage4.Size = New System.Drawing.Size(620, 593)
        Me.XtraTabPage4.Text = "Dokümanlar"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.ImageSlider1)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(622, 158)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Padding = New System.Windows.Forms.Padding(7)
        Me.PanelControl1.Size = New System.Drawing.Size(548, 637)
        Me.PanelControl1.TabIndex = 1
        '
        'ImageSlider1
        '
        Me.ImageSlider1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageSlider1.LayoutMode = DevExpress.Utils.Drawing.ImageLayoutMode.Squeeze
        Me.ImageSlider1.Location = New System.Drawing.Point(7, 7)
        Me.ImageSlider1.Name = "ImageSlider1"
        Me.ImageSlider1.Size = New System.Drawing.Size(534, 573)
        Me.ImageSlider1.TabIndex = 0
        Me.ImageSlider1.Text = "ImageSlider1"
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.btnFotoEkle)
        Me.PanelControl2.Controls.Add(Me.btnFotoSil)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(7, 580)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(534, 50)
        Me.PanelControl2.TabIndex = 1
        '
        'btnFotoEkle
        '
        Me.btnFotoEkle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFotoEkle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFotoEkle.ImageOptions.Image = CType(resources.GetObject("btnFotoEkle.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFotoEkle.Location = New System.Drawing.Point(313, 4)
        Me.btnFotoEkle.Name = "btnFotoEkle"
        Me.btnFotoEkle.Size = New System.Drawing.Size(105, 41)
        Me.btnFotoEkle.TabIndex = 0
        Me.btnFotoEkle.Text = "Fotoğraf Ekle"
        '
        'btnFotoSil
        '
        Me.btnFotoSil.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFotoSil.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFotoSil.ImageOptions.Image = CType(resources.GetObject("btnFotoSil.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFotoSil.Location = New System.Drawing.Point(424, 4)
        Me.btnFotoSil.Name = "btnFotoSil"
        Me.btnFotoSil.Size = New System.Drawing.Size(105, 41)
        Me.btnFotoSil.TabIndex = 1
        Me.btnFotoSil.Text = "Fotoğraf Sil"
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'FrmDemirbas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1170, 795)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Name = "FrmDemirbas"
        Me.Ribbon = Me.RibbonControl1
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Demirbaş Kartı"
        CType(Me.txtDemirbasCinsi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarkod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtModel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCbBirim.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtdtAlimTarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtdtAlimTarih.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAlisCariAdi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAlisGenelToplam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAlisKDVtutari.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAlimKDV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAlisfiyati.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAlisFaturaNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAlisCariKodu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.SeparatorControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSatisTarihi.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSatisTarihi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSatisCariAdi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSatisFiyat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSatisFaturaNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSatisGenelToplam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSatisCariKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSatisKDVTutari.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSatisKDV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtcbDurum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOzellikler.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCbKategori.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage1.PerformLayout()
        CType(Me.txtAmortismanDonemiGRP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOzelKod5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOzelKod4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOzelKod2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOzelKod3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOzelKod1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCbMensei.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCbAmortismanTuru.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAciklama3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAciklama2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAciklama1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAmortismanBitis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAmortismanSuresi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAmortisman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMarka.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKayitNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtdtGirisTarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtdtGirisTarih.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGarantiSuresi.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGarantiSuresi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDemirbasNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secButonSil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.txtZimDemId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZimHandle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZimTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZimTar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZimAcik.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZimTeslimEden.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZimTeslimAlan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.ImageSlider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
