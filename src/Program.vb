Imports System.Configuration
Imports System.Data.SqlClient

''' <summary>
''' The start: reads the settings, sets the shared command and catalog names, then opens the asset
''' card as the main window.
''' </summary>
Public Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Ayarla()
        Dim Kart As New FrmDemirbas()
        Kart.Yeni()
        Application.Run(Kart)
    End Sub

    ''' <summary>
    ''' Takes the connection string and names from App.config.
    ''' </summary>
    Public Sub Ayarla()
        Dim Ayar = ConfigurationManager.AppSettings
        ObredexCommon.Islemler.Command = New SqlCommand With {
            .Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("Obredex").ConnectionString)}
        ObredexCommon.Islemler.ApplicationName = Ayar("ApplicationName")
        ObredexCommon.Islemler.MasterName = Ayar("MasterName")
        ObredexCommon.Islemler.LayoutPath = Ayar("LayoutPath")
        ObredexCommon.Islemler.KulKod = Ayar("KulKod")
        IslemlerDemirbas.SirketName = Ayar("SirketName")
        IslemlerDemirbas.ObredexName = Ayar("ObredexName")
    End Sub
End Module
