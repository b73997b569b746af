<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmListDemirbas
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmListDemirbas))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.txtAra = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colDEMID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMDURUM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMCINS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMBIRIM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMKATEGORI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMBARKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMMARKA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMMODEL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMMENSEI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMGARANTISURE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMGIRISTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMAMORTUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMAMORYUZDE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMAMORSURE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMAMORBITIS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMAMORDONEM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMACIK1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMACIK2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMACIK3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMOZKOD1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMOZKOD2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMOZKOD3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMOZKOD4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMOZKOD5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMOZELLIK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMALIMTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMALIMEVRAKNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMALIMCARKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMALIMCARUNVAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMALIMFIYTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMALIMKDVYUZ = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMALIMKDVTUT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMALIMGENTOP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMSATTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMSATEVRAKNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMSATCARKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMSATCARUNVAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMSATFIYTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMSATKDVYUZ = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMSATKDVTUT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDEMSATGENTOP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDuzenle = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYazdir = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtAra.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl1.Controls.Add(Me.txtAra)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.GroupStyle = DevExpress.Utils.GroupStyle.Title
        Me.GroupControl1.Location = New System.Drawing.Point(0, 24)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(821, 54)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Filtre"
        '
        'txtAra
        '
        Me.txtAra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAra.Location = New System.Drawing.Point(0, 22)
        Me.txtAra.Name = "txtAra"
        Me.txtAra.Properties.AutoHeight = False
        Me.txtAra.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtAra.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis)})
        Me.txtAra.Size = New System.Drawing.Size(821, 32)
        Me.txtAra.TabIndex = 0
        '
        'GroupControl2
        '
        Me.GroupControl2.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl2.Controls.Add(Me.GridControl1)
        ButtonImageOptions1.Image = CType(resources.GetObject("ButtonImageOptions1.Image"), System.Drawing.Image)
        Me.GroupControl2.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Dışa Ver", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.GroupControl2.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.GroupStyle = DevExpress.Utils.GroupStyle.Title
        Me.GroupControl2.Location = New System.Drawing.Point(0, 78)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(821, 624)
        Me.GroupControl2.TabIndex = 0
        Me.GroupControl2.Text = "Liste"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 22)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(821, 602)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.HeaderPanel.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Critical
        Me.GridView1.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView1.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView1.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView1.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridView1.ColumnPanelRowHeight = 35
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colDEMID, Me.colDEMDURUM, Me.colDEMNO, Me.colDEMCINS, Me.colDEMBIRIM, Me.colDEMKATEGORI, Me.colDEMBARKOD, Me.colDEMMARKA, Me.colDEMMODEL, Me.colDEMMENSEI, Me.colDEMGARANTISURE, Me.colDEMGIRISTAR, Me.colDEMAMORTUR, Me.colDEMAMORYUZDE, Me.colDEMAMORSURE, Me.colDEMAMORBITIS, Me.colDEMAMORDONEM, Me.colDEMACIK1, Me.colDEMACIK2, Me.colDEMACIK3, Me.colDEMOZKOD1, Me.colDEMOZKOD2, Me.colDEMOZKOD3, Me.colDEMOZKOD4, Me.colDEMOZKOD5, Me.colDEMOZELLIK, Me.colDEMALIMTAR, Me.colDEMALIMEVRAKNO, Me.colDEMALIMCARKOD, Me.colDEMALIMCARUNVAN, Me.colDEMALIMFIYTUTAR, Me.colDEMALIMKDVYUZ, Me.colDEMALIMKDVTUT, Me.colDEMALIMGENTOP, Me.colDEMSATTAR, Me.colDEMSATEVRAKNO, Me.colDEMSATCARKOD, Me.colDEMSATCARUNVAN, Me.colDEMSATFIYTUTAR, Me.colDEMSATKDVYUZ, Me.colDEMSATKDVTUT, Me.colDEMSATGENTOP})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.IndicatorWidth = 45
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        Me.GridView1.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colDEMID
        '
        Me.colDEMID.Caption = "Kayıt No"
        Me.colDEMID.FieldName = "DEMID"
        Me.colDEMID.Name = "colDEMID"
        Me.colDEMID.Visible = True
        Me.colDEMID.VisibleIndex = 0
        '
        'colDEMDURUM
        '
        Me.colDEMDURUM.Caption = "Durum"
        Me.colDEMDURUM.FieldName = "DEMDURUM"
        Me.colDEMDURUM.Name = "colDEMDURUM"
        Me.colDEMDURUM.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "DEMDURUM", "{0}")})
        Me.colDEMDURUM.Visible = True
        Me.colDEMDURUM.VisibleIndex = 1
        '
        'colDEMNO
        '
        Me.colDEMNO.Caption = "Demirbaş No"
        Me.colDEMNO.FieldName = "DEMNO"
        Me.colDEMNO.Name = "colDEMNO"
        Me.colDEMNO.Visible = True
        Me.colDEMNO.VisibleIndex = 2
        '
        'colDEMCINS
        '
        Me.colDEMCINS.Caption = "Cinsi"
        Me.colDEMCINS.FieldName = "DEMCINS"
        Me.colDEMCINS.Name = "colDEMCINS"
        Me.colDEMCINS.Visible = True
        Me.colDEMCINS.VisibleIndex = 3
        '
        'colDEMBIRIM
        '
        Me.colDEMBIRIM.Caption = "Birim"
        Me.colDEMBIRIM.FieldName = "DEMBIRIM"
        Me.colDEMBIRIM.Name = "colDEMBIRIM"
        Me.colDEMBIRIM.Visible = True
        Me.colDEMBIRIM.VisibleIndex = 4
        '
        'colDEMKATEGORI
        '
        Me.colDEMKATEGORI.Caption = "Kategori"
        Me.colDEMKATEGORI.FieldName = "DEMKATEGORI"
        Me.colDEMKATEGORI.Name = "colDEMKATEGORI"
        Me.colDEMKATEGORI.Visible = True
        Me.colDEMKATEGORI.VisibleIndex = 5
        Me.colDEMKATEGORI.Width = 118
        '
        'colDEMBARKOD
        '
        Me.colDEMBARKOD.Caption = "Barkod"
        Me.colDEMBARKOD.FieldName = "DEMBARKOD"
        Me.colDEMBARKOD.Name = "colDEMBARKOD"
        Me.colDEMBARKOD.Visible = True
        Me.colDEMBARKOD.VisibleIndex = 6
        '
        'colDEMMARKA
        '
        Me.colDEMMARKA.Caption = "Marka"
        Me.colDEMMARKA.FieldName = "DEMMARKA"
        Me.colDEMMARKA.Name = "colDEMMARKA"
        Me.colDEMMARKA.Visible = True
        Me.colDEMMARKA.VisibleIndex = 7
        '
        'colDEMMODEL
        '
        Me.colDEMMODEL.Caption = "Model"
        Me.colDEMMODEL.FieldName = "DEMMODEL"
        Me.colDEMMODEL.Name = "colDEMMODEL"
        Me.colDEMMODEL.Visible = True
        Me.colDEMMODEL.VisibleIndex = 8
        '
        'colDEMMENSEI
        '
        Me.colDEMMENSEI.Caption = "Menşei"
        Me.colDEMMENSEI.FieldName = "DEMMENSEI"
        Me.colDEMMENSEI.Name = "colDEMMENSEI"
        Me.colDEMMENSEI.Visible = True
        Me.colDEMMENSEI.VisibleIndex = 9
        '
        'colDEMGARANTISURE
        '
        Me.colDEMGARANTISURE.Caption = "Garanti Süresi"
        Me.colDEMGARANTISURE.DisplayFormat.FormatString = "d"
        Me.colDEMGARANTISURE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDEMGARANTISURE.FieldName = "DEMGARANTISURE"
        Me.colDEMGARANTISURE.Name = "colDEMGARANTISURE"
        Me.colDEMGARANTISURE.Visible = True
        Me.colDEMGARANTISURE.VisibleIndex = 10
        '
        'colDEMGIRISTAR
        '
        Me.colDEMGIRISTAR.Caption = "Giriş Tarihi"
        Me.colDEMGIRISTAR.DisplayFormat.FormatString = "d"
        Me.colDEMGIRISTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDEMGIRISTAR.FieldName = "DEMGIRISTAR"
        Me.colDEMGIRISTAR.Name = "colDEMGIRISTAR"
        Me.colDEMGIRISTAR.Visible = True
        Me.colDEMGIRISTAR.VisibleIndex = 11
        '
        'colDEMAMORTUR
        '
        Me.colDEMAMORTUR.Caption = "Amortisman Türü"
        Me.colDEMAMORTUR.FieldName = "DEMAMORTUR"
        Me.colDEMAMORTUR.Name = "colDEMAMORTUR"
        Me.colDEMAMORTUR.Visible = True
        Me.colDEMAMORTUR.VisibleIndex = 12
        '
        'colDEMAMORYUZDE
        '
        Me.colDEMAMORYUZDE.Caption = "Amortisman (%)"
        Me.colDEMAMORYUZDE.DisplayFormat.FormatString = "n2"
        Me.colDEMAMORYUZDE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colDEMAMORYUZDE.FieldName = "DEMAMORYUZDE"
        Me.colDEMAMORYUZDE.Name = "colDEMAMORYUZDE"
        Me.colDEMAMORYUZDE.Visible = True
        Me.colDEMAMORYUZDE.VisibleIndex = 13
        '
        'colDEMAMORSURE
        '
        Me.colDEMAMORSURE.Caption = "Amortisman Süresi"
        Me.colDEMAMORSURE.FieldName = "DEMAMORSURE"
        Me.colDEMAMORSURE.Name = "colDEMAMORSURE"
        Me.colDEMAMORSURE.Visible = True
        Me.colDEMAMORSURE.VisibleIndex = 14
        '
        'colDEMAMORBITIS
        '
        Me.colDEMAMORBITIS.Caption = "Amortisman Bitiş"
        Me.colDEMAMORBITIS.FieldName = "DEMAMORBITIS"
        Me.colDEMAMORBITIS.Name = "colDEMAMORBITIS"
        Me.colDEMAMORBITIS.Visible = True
        Me.colDEMAMORBITIS.VisibleIndex = 15
        '
        'colDEMAMORDONEM
        '
        Me.colDEMAMORDONEM.Caption = "Amortisman Dönem"
        Me.colDEMAMORDONEM.FieldName = "DEMAMORDONEM"
        Me.colDEMAMORDONEM.Name = "colDEMAMORDONEM"
        Me.colDEMAMORDONEM.Visible = True
        Me.colDEMAMORDONEM.VisibleIndex = 16
        '
        'colDEMACIK1
        '
        Me.colDEMACIK1.Caption = "Açıklama 1"
        Me.colDEMACIK1.FieldName = "DEMACIK1"
        Me.colDEMACIK1.Name = "colDEMACIK1"
        Me.colDEMACIK1.Visible = True
        Me.colDEMACIK1.VisibleIndex = 17
        '
        'colDEMACIK2
        '
        Me.colDEMACIK2.Caption = "Açıklama 2"
        Me.colDEMACIK2.FieldName = "DEMACIK2"
        Me.colDEMACIK2.Name = "colDEMACIK2"
        Me.colDEMACIK2.Visible = True
        Me.colDEMACIK2.VisibleIndex = 18
        '
        'colDEMACIK3
        '
        Me.colDEMACIK3.Caption = "Açıklama 3"
        Me.colDEMACIK3.FieldName = "DEMACIK3"
        Me.colDEMACIK3.Name = "colDEMACIK3"
        Me.colDEMACIK3.Visible = True
        Me.colDEMACIK3.VisibleIndex = 19
        '
        'colDEMOZKOD1
        '
        Me.colDEMOZKOD1.Caption = "Özel Kod 1"
        Me.colDEMOZKOD1.FieldName = "DEMOZKOD1"
        Me.colDEMOZKOD1.Name = "colDEMOZKOD1"
        Me.colDEMOZKOD1.Visible = True
        Me.colDEMOZKOD1.VisibleIndex = 20
        '
        'colDEMOZKOD2
        '
        Me.colDEMOZKOD2.Caption = "Özel Kod 2"
        Me.colDEMOZKOD2.FieldName = "DEMOZKOD2"
        Me.colDEMOZKOD2.Name = "colDEMOZKOD2"
        Me.colDEMOZKOD2.Visible = True
        Me.colDEMOZKOD2.VisibleIndex = 21
        '
        'colDEMOZKOD3
        '
        Me.colDEMOZKOD3.Caption = "Özel Kod 3"
        Me.colDEMOZKOD3.FieldName = "DEMOZKOD3"
        Me.colDEMOZKOD3.Name = "colDEMOZKOD3"
        Me.colDEMOZKOD3.Visible = True
        Me.colDEMOZKOD3.VisibleIndex = 22
        '
        'colDEMOZKOD4
        '
        Me.colDEMOZKOD4.Caption = "Özel Kod 4"
        Me.colDEMOZKOD4.FieldName = "DEMOZKOD4"
        Me.colDEMOZKOD4.Name = "colDEMOZKOD4"
        Me.colDEMOZKOD4.OptionsColumn.ShowInCustomizationForm = False
        '
        'colDEMOZKOD5
        '
        Me.colDEMOZKOD5.Caption = "Özel Kod 5"
        Me.colDEMOZKOD5.FieldName = "DEMOZKOD5"
        Me.colDEMOZKOD5.Name = "colDEMOZKOD5"
        Me.colDEMOZKOD5.OptionsColumn.ShowInCustomizationForm = False
        '
        'colDEMOZELLIK
        '
        Me.colDEMOZELLIK.Caption = "Özellikler"
        Me.colDEMOZELLIK.FieldName = "DEMOZELLIK"
        Me.colDEMOZELLIK.Name = "colDEMOZELLIK"
        Me.colDEMOZELLIK.Visible = True
        Me.colDEMOZELLIK.VisibleIndex = 23
        '
        'colDEMALIMTAR
        '
        Me.colDEMALIMTAR.Caption = "Alım Tarihi"
        Me.colDEMALIMTAR.DisplayFormat.FormatString = "d"
        Me.colDEMALIMTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDEMALIMTAR.FieldName = "DEMALIMTAR"
        Me.colDEMALIMTAR.Name = "colDEMALIMTAR"
        Me.colDEMALIMTAR.Visible = True
        Me.colDEMALIMTAR.VisibleIndex = 24
        '
        'colDEMALIMEVRAKNO
        '
        Me.colDEMALIMEVRAKNO.Caption = "Alım Evrak No"
        Me.colDEMALIMEVRAKNO.FieldName = "DEMALIMEVRAKNO"
        Me.colDEMALIMEVRAKNO.Name = "colDEMALIMEVRAKNO"
        Me.colDEMALIMEVRAKNO.Visible = True
        Me.colDEMALIMEVRAKNO.VisibleIndex = 25
        '
        'colDEMALIMCARKOD
        '
        Me.colDEMALIMCARKOD.Caption = "Alım Cari Kod"
        Me.colDEMALIMCARKOD.FieldName = "DEMALIMCARKOD"
        Me.colDEMALIMCARKOD.Name = "colDEMALIMCARKOD"
        Me.colDEMALIMCARKOD.Visible = True
        Me.colDEMALIMCARKOD.VisibleIndex = 26
        '
        'colDEMALIMCARUNVAN
        '
        Me.colDEMALIMCARUNVAN.Caption = "Alım Cari Unvan"
        Me.colDEMALIMCARUNVAN.FieldName = "DEMALIMCARUNVAN"
        Me.colDEMALIMCARUNVAN.Name = "colDEMALIMCARUNVAN"
        Me.colDEMALIMCARUNVAN.Visible = True
        Me.colDEMALIMCARUNVAN.VisibleIndex = 27
        '
        'colDEMALIMFIYTUTAR
        '
        Me.colDEMALIMFIYTUTAR.Caption = "Alım Fiyat Tutar"
        Me.colDEMALIMFIYTUTAR.DisplayFormat.FormatString = "n2"
        Me.colDEMALIMFIYTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colDEMALIMFIYTUTAR.FieldName = "DEMALIMFIYTUTAR"
        Me.colDEMALIMFIYTUTAR.Name = "colDEMALIMFIYTUTAR"
        Me.colDEMALIMFIYTUTAR.Visible = True
        Me.colDEMALIMFIYTUTAR.VisibleIndex = 28
        '
        'colDEMALIMKDVYUZ
        '
        Me.colDEMALIMKDVYUZ.Caption = "Alım KDV (%)"
        Me.colDEMALIMKDVYUZ.DisplayFormat.FormatString = "n2"
        Me.colDEMALIMKDVYUZ.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colDEMALIMKDVYUZ.FieldName = "DEMALIMKDVYUZ"
        Me.colDEMALIMKDVYUZ.Name = "colDEMALIMKDVYUZ"
        Me.colDEMALIMKDVYUZ.Visible = True
        Me.colDEMALIMKDVYUZ.VisibleIndex = 29
        '
        'colDEMALIMKDVTUT
        '
        Me.colDEMALIMKDVTUT.Caption = "Alım KDV Tutar"
        Me.colDEMALIMKDVTUT.DisplayFormat.FormatString = "n2"
        Me.colDEMALIMKDVTUT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colDEMALIMKDVTUT.FieldName = "DEMALIMKDVTUT"
        Me.colDEMALIMKDVTUT.Name = "colDEMALIMKDVTUT"
        Me.colDEMALIMKDVTUT.Visible = True
        Me.colDEMALIMKDVTUT.VisibleIndex = 30
        '
        'colDEMALIMGENTOP
        '
        Me.colDEMALIMGENTOP.Caption = "Alım Genel Toplam"
        Me.colDEMALIMGENTOP.DisplayFormat.FormatString = "n2"
        Me.colDEMALIMGENTOP.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colDEMALIMGENTOP.FieldName = "DEMALIMGENTOP"
        Me.colDEMALIMGENTOP.Name = "colDEMALIMGENTOP"
        Me.colDEMALIMGENTOP.Visible = True
        Me.colDEMALIMGENTOP.VisibleIndex = 31
        '
        'colDEMSATTAR
        '
        Me.colDEMSATTAR.Caption = "Satış Tarihi"
        Me.colDEMSATTAR.DisplayFormat.FormatString = "d"
        Me.colDEMSATTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDEMSATTAR.FieldName = "DEMSATTAR"
        Me.colDEMSATTAR.Name = "colDEMSATTAR"
        Me.colDEMSATTAR.Visible = True
        Me.colDEMSATTAR.VisibleIndex = 32
        '
        'colDEMSATEVRAKNO
        '
        Me.colDEMSATEVRAKNO.Caption = "Satış Evrak No"
        Me.colDEMSATEVRAKNO.FieldName = "DEMSATEVRAKNO"
        Me.colDEMSATEVRAKNO.Name = "colDEMSATEVRAKNO"
        Me.colDEMSATEVRAKNO.Visible = True
        Me.colDEMSATEVRAKNO.VisibleIndex = 33
        '
        'colDEMSATCARKOD
        '
        Me.colDEMSATCARKOD.Caption = "Satış Cari Kod"
        Me.colDEMSATCARKOD.FieldName = "DEMSATCARKOD"
        Me.colDEMSATCARKOD.Name = "colDEMSATCARKOD"
        Me.colDEMSATCARKOD.Visible = True
        Me.colDEMSATCARKOD.VisibleIndex = 34
        '
        'colDEMSATCARUNVAN
        '
        Me.colDEMSATCARUNVAN.Caption = "Satış Cari Unvan"
        Me.colDEMSATCARUNVAN.FieldName = "DEMSATCARUNVAN"
        Me.colDEMSATCARUNVAN.Name = "colDEMSATCARUNVAN"
        Me.colDEMSATCARUNVAN.Visible = True
        Me.colDEMSATCARUNVAN.VisibleIndex = 35
        '
        'colDEMSATFIYTUTAR
        '
        Me.colDEMSATFIYTUTAR.Caption = "Satış Fiyat Tutar"
        Me.colDEMSATFIYTUTAR.DisplayFormat.FormatString = "n2"
        Me.colDEMSATFIYTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colDEMSATFIYTUTAR.FieldName = "DEMSATFIYTUTAR"
        Me.colDEMSATFIYTUTAR.Name = "colDEMSATFIYTUTAR"
        Me.colDEMSATFIYTUTAR.Visible = True
        Me.colDEMSATFIYTUTAR.VisibleIndex = 36
        '
        'colDEMSATKDVYUZ
        '
        Me.colDEMSATKDVYUZ.Caption = "Satış KDV (%)"
        Me.colDEMSATKDVYUZ.DisplayFormat.FormatString = "n2"
        Me.colDEMSATKDVYUZ.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colDEMSATKDVYUZ.FieldName = "DEMSATKDVYUZ"
        Me.colDEMSATKDVYUZ.Name = "colDEMSATKDVYUZ"
        Me.colDEMSATKDVYUZ.Visible = True
        Me.colDEMSATKDVYUZ.VisibleIndex = 37
        '
        'colDEMSATKDVTUT
        '
        Me.colDEMSATKDVTUT.Caption = "Satış KDV Tutar"
        Me.colDEMSATKDVTUT.DisplayFormat.FormatString = "n2"
        Me.colDEMSATKDVTUT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colDEMSATKDVTUT.FieldName = "DEMSATKDVTUT"
        Me.colDEMSATKDVTUT.Name = "colDEMSATKDVTUT"
        Me.colDEMSATKDVTUT.Visible = True
        Me.colDEMSATKDVTUT.VisibleIndex = 38
        '
        'colDEMSATGENTOP
        '
        Me.colDEMSATGENTOP.Caption = "Satış Genel Toplam"
        Me.colDEMSATGENTOP.DisplayFormat.FormatString = "n2"
        Me.colDEMSATGENTOP.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colDEMSATGENTOP.FieldName = "DEMSATGENTOP"
        Me.colDEMSATGENTOP.Name = "colDEMSATGENTOP"
        Me.colDEMSATGENTOP.Visible = True
        Me.colDEMSATGENTOP.VisibleIndex = 39
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.btnDuzenle, Me.btnYazdir, Me.BarButtonItem5, Me.BarButtonItem3})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 6
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem1, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDuzenle, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem3, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYazdir, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem5, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Yeni Demirbaş"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'btnDuzenle
        '
        Me.btnDuzenle.Caption = "Düzenle"
        Me.btnDuzenle.Id = 1
        Me.btnDuzenle.ImageOptions.Image = CType(resources.GetObject("BarButtonItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDuzenle.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDuzenle.Name = "btnDuzenle"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Yenile"
        Me.BarButtonItem3.Id = 5
        Me.BarButtonItem3.ImageOptions.Image = CType(resources.GetObject("BarButtonItem3.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem3.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem3.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem3.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'btnYazdir
        '
        Me.btnYazdir.Caption = "Yazdır"
        Me.btnYazdir.Id = 3
        Me.btnYazdir.ImageOptions.Image = CType(resources.GetObject("BarButtonItem4.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYazdir.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem4.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYazdir.Name = "btnYazdir"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "Kapat"
        Me.BarButtonItem5.Id = 4
        Me.BarButtonItem5.ImageOptions.Image = CType(resources.GetObject("BarButtonItem5.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem5.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem5.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem5.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(821, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 702)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(821, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 678)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(821, 24)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 678)
        '
        'FrmListDemirbas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(821, 702)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = CType(resources.GetObject("FrmListDemirbas.IconOptions.Image"), System.Drawing.Image)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmListDemirbas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Demirbaş Listesi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.txtAra.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtAra As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colDEMID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMDURUM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMCINS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMBIRIM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMKATEGORI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMBARKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMMARKA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMMODEL As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMMENSEI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMGARANTISURE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMGIRISTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMAMORTUR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMAMORYUZDE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMAMORSURE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMAMORBITIS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMAMORDONEM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMACIK1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMACIK2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMACIK3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMOZKOD1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMOZKOD2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMOZKOD3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMOZKOD4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMOZKOD5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMOZELLIK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMALIMTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMALIMEVRAKNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMALIMCARKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMALIMCARUNVAN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMALIMFIYTUTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMALIMKDVYUZ As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMALIMKDVTUT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMALIMGENTOP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMSATTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMSATEVRAKNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMSATCARKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMSATCARUNVAN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMSATFIYTUTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMSATKDVYUZ As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMSATKDVTUT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDEMSATGENTOP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDuzenle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYazdir As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
End Class
