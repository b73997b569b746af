Imports System.Globalization
Imports System.IO
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Namespace ObredexCommon.Obredex

    ''' <summary>
    ''' Turns editor values into the text the SQL parameters carry, read by SQL Server the same
    ''' under any language setting.
    ''' </summary>
    Public Class Convert
        ''' <summary>
        ''' A date as eight digits (yyyyMMdd). An empty value gives "", which SQL Server stores as
        ''' 1900-01-01.
        ''' </summary>
        Public Function DateToSting(value As Object) As String
            If Bos(value) Then Return ""
            Return CDate(value).ToString("yyyyMMdd", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' A number with '.' as its decimal separator. An empty value gives "0".
        ''' </summary>
        Public Function DecimalToSting(value As Object) As String
            If Bos(value) Then Return "0"
            Return CDec(value).ToString(CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Bos(value As Object) As Boolean
            Return value Is Nothing OrElse IsDBNull(value) OrElse value.ToString.Trim = ""
        End Function
    End Class

End Namespace

Namespace ObredexCommon.Obredex.Enums
    Public Enum Moduller
        DemirKart = 1
    End Enum

    Public Class Design
        ''' <summary>
        ''' The modules whose print designs are kept apart.
        ''' </summary>
        Public Enum Moduller
            Demirbas = 1
            DemirCard = 2
        End Enum
    End Class
End Namespace

Namespace ObredexCommon.Obredex.Editors

    ''' <summary>
    ''' The message boxes every screen shows, captioned with the application's name.
    ''' </summary>
    Public Class Messages
        Private ReadOnly Baslik As String

        Public ReadOnly Property AskSave As String = "Kaydetmek İstediğinizden Emin Misiniz?"
        Public ReadOnly Property AskAdd As String = "Kayıt Listeye Eklendi."
        Public ReadOnly Property AskDelete As String = "Silmek İstediğinizden Emin Misiniz?"
        Public ReadOnly Property Saved As String = "Kayıt Başarıyla Kaydedildi."

        Public Sub New(applicationName As String)
            Baslik = applicationName
        End Sub

        Public Sub Hata(ex As Exception)
            XtraMessageBox.Show(ex.Message, Baslik, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        Public Sub Mesaj(text As String, hata As Boolean)
            XtraMessageBox.Show(text, Baslik, MessageBoxButtons.OK, If(hata, MessageBoxIcon.Warning, MessageBoxIcon.Information))
        End Sub

        ''' <summary>
        ''' Asks the question; OK means the user confirmed.
        ''' </summary>
        Public Function Sor(text As String, hata As Boolean) As DialogResult
            Return XtraMessageBox.Show(text, Baslik, MessageBoxButtons.OKCancel, If(hata, MessageBoxIcon.Warning, MessageBoxIcon.Question))
        End Function
    End Class

    ''' <summary>
    ''' Keeps each user's grid layouts in LayoutPath\KulKod, one file per form and view.
    ''' </summary>
    Public Class SaveRestore
        Private ReadOnly Klasor As String

        Public Sub New(layoutPath As String, kulKod As String)
            Klasor = Path.Combine(If(layoutPath, ""), If(kulKod, ""))
        End Sub

        ''' <summary>
        ''' Restores the layout saved under this name now, and saves it when the grid's form closes.
        ''' </summary>
        Public Sub EventObject(view As GridView, name As String)
            Dim dosya As String = Path.Combine(Klasor, name & "_" & view.Name & ".xml")
            If File.Exists(dosya) Then view.RestoreLayoutFromXml(dosya)
            AddHandler view.GridControl.FindForm().FormClosing,
                Sub(sender As Object, e As FormClosingEventArgs)
                    Directory.CreateDirectory(Klasor)
                    view.SaveLayoutToXml(dosya)
                End Sub
        End Sub
    End Class

End Namespace

Namespace ObredexCommon.Obredex.Views
    Public Class Grid
        Private ReadOnly View As GridView

        Public Sub New(view As GridView)
            Me.View = view
        End Sub

        ''' <summary>
        ''' Numbers the rows in the indicator, from 1; a width above 0 also sets its width.
        ''' </summary>
        Public Sub Indicator(Optional width As Integer = 0)
            If width > 0 Then View.IndicatorWidth = width
            AddHandler View.CustomDrawRowIndicator,
                Sub(sender As Object, e As RowIndicatorCustomDrawEventArgs)
                    If e.RowHandle >= 0 Then e.Info.DisplayText = (e.RowHandle + 1).ToString
                End Sub
        End Sub
    End Class
End Namespace

Namespace ObredexCommon.Obredex.Data
    Public Class DataFill
        ''' <summary>
        ''' Runs the command on its own connection, closed again afterwards, and shows the rows in
        ''' the grid.
        ''' </summary>
        Public Shared Sub View(command As SqlCommand, grid As GridControl)
            Dim tablo As New DataTable
            Try
                If command.Connection.State = ConnectionState.Open Then command.Connection.Close()
                command.Connection.Open()
                Using adp As New SqlDataAdapter(command)
                    adp.Fill(tablo)
                End Using
            Finally
                command.Connection.Close()
            End Try
            grid.DataSource = tablo
        End Sub
    End Class
End Namespace

Namespace ObredexCommon.Obredex.Data.Eta
    Public Class Repository

        ''' <summary>
        ''' Fills the combo with the stock unit names of the command's catalog.
        ''' </summary>
        Public Class StkBirimCombo
            Public Sub New(command As SqlCommand, combo As ComboBoxEdit)
                command.CommandText = "SELECT BIRIMADI FROM STKBIRIM ORDER BY BIRIMID"
                Dim tablo As New DataTable
                Using adp As New SqlDataAdapter(command)
                    adp.Fill(tablo)
                End Using
                combo.Properties.Items.Clear()
                For Each satir As DataRow In tablo.Rows
                    combo.Properties.Items.Add(satir("BIRIMADI").ToString)
                Next
            End Sub
        End Class

        ''' <summary>
        ''' Regions of one catalog: countries are the regions with no parent.
        ''' </summary>
        Public Class BolgeDoldur
            Private ReadOnly Baglanti As SqlConnection
            Private ReadOnly Katalog As String

            Public Sub New(connection As SqlConnection, catalog As String, ulke As String, il As String)
                Baglanti = connection
                Katalog = catalog
            End Sub

            ''' <summary>
            ''' The countries, with BOLGEKOD and BOLGEADI, by name.
            ''' </summary>
            Public Function UlkeData() As DataTable
                Dim komut As New SqlCommand("SELECT BOLGEKOD, BOLGEADI FROM " & Katalog & "..BOLGE WHERE BOLGEUSTKOD = @ust ORDER BY BOLGEADI",
                                            New SqlConnection(Baglanti.ConnectionString))
                komut.Parameters.AddWithValue("@ust", "")
                Dim tablo As New DataTable
                Using adp As New SqlDataAdapter(komut)
                    adp.Fill(tablo)
                End Using
                Return tablo
            End Function
        End Class

    End Class
End Namespace
