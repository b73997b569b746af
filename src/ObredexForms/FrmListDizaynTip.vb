Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon

Namespace ObredexForms

    ''' <summary>
    ''' Lists the print designs (DIZAYN) saved for the module; prints record KayitNo with the
    ''' chosen design (preview).
    ''' </summary>
    Public Class FrmListDizaynTip
        Inherits XtraForm

        Public Msg As New Obredex.Editors.Messages(Islemler.ApplicationName)
        ''' <summary>
        ''' Its integer value selects the DIZMODUL rows that List shows.
        ''' </summary>
        Public Modul As Obredex.Enums.Design.Moduller
        ''' <summary>
        ''' Trimmed and never Nothing. Yazdir parses it as the DEMID of the record to print.
        ''' </summary>
        Public KayitNo As String
        Public Parametre1 As String
        Public Parametre2 As String

        Public GroupControl1 As GroupControl
        Public PanelControl1 As PanelControl
        Public WithEvents GridControl1 As GridControl
        Public GridView1 As GridView
        Public WithEvents btnYazdir As SimpleButton
        Public WithEvents btnKapat As SimpleButton

        ''' <summary>
        ''' A Nothing record number is stored as "" so the TryParse in Yazdir fails cleanly instead
        ''' of throwing.
        ''' </summary>
        Public Sub New(ByVal _Modul As Obredex.Enums.Design.Moduller, ByVal _KayitNo As String, ByVal _A As String, ByVal _B As String)
            InitializeComponent()
            Modul = _Modul
            KayitNo = If(_KayitNo, "").Trim
            Parametre1 = _A
            Parametre2 = _B
        End Sub

        Private Sub InitializeComponent()
            GroupControl1 = New GroupControl With {.Text = "Dizaynlar", .Dock = DockStyle.Fill}
            PanelControl1 = New PanelControl With {.Dock = DockStyle.Bottom, .Height = 40}
            GridControl1 = New GridControl With {.Name = "GridControl1", .Dock = DockStyle.Fill}
            GridView1 = New GridView With {.Name = "GridView1"}
            GridView1.GridControl = GridControl1
            GridControl1.MainView = GridView1
            GridControl1.ViewCollection.Add(GridView1)
            GridView1.OptionsBehavior.Editable = False
            GridView1.Columns.AddRange(New GridColumn() {
                New GridColumn With {.Name = "colDIZID", .FieldName = "DIZID", .Caption = "Kayıt No", .Visible = False},
                New GridColumn With {.Name = "colDIZADI", .FieldName = "DIZADI", .Caption = "Dizayn Adı", .Visible = True, .VisibleIndex = 0, .Width = 300}})
            btnYazdir = New SimpleButton With {.Name = "btnYazdir", .Text = "Yazdır", .Location = New Point(200, 8), .Width = 85}
            btnKapat = New SimpleButton With {.Name = "btnKapat", .Text = "Kapat", .Location = New Point(295, 8), .Width = 85}
            PanelControl1.Controls.Add(btnYazdir)
            PanelControl1.Controls.Add(btnKapat)
            GroupControl1.Controls.Add(GridControl1)
            Controls.Add(GroupControl1)
            Controls.Add(PanelControl1)
            Name = "FrmListDizaynTip"
            Text = "Dizayn Seçimi"
            KeyPreview = True
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(390, 350)
        End Sub

        ''' <summary>
        ''' Order of setup: the row indicator, then the designs are loaded, then GridView1 and the
        ''' form's Name are handed to SaveRestore, which is built with the shared layout path and
        ''' user code.
        ''' </summary>
        Private Sub FrmListDizaynTip_Load(sender As Object, e As EventArgs) Handles Me.Load
            Try
                Dim tGrid As New Obredex.Views.Grid(GridView1)
                tGrid.Indicator()
                List()
                Dim tSaveRestore As New Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
                tSaveRestore.EventObject(GridView1, MyBase.Name)
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Reads on a new connection built from the shared command's connection string, filtered by
        ''' the module's integer value and sorted by name. NOLOCK lets the read skip waiting on
        ''' locks, so it may also see uncommitted rows. Errors are reported here rather than thrown,
        ''' so Load still goes on to set up SaveRestore.
        ''' </summary>
        Public Sub List()
            Try
                Dim cmd As New SqlCommand With {.Connection = New SqlConnection(Islemler.Command.Connection.ConnectionString)}
                cmd.CommandText = "SELECT DIZID, DIZADI FROM DIZAYN WITH(NOLOCK) WHERE DIZMODUL=@modul ORDER BY DIZADI"
                cmd.Parameters.AddWithValue("@modul", CInt(Modul))
                Obredex.Data.DataFill.View(cmd, GridControl1)
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Prints the record with the focused design. An unsaved card (empty or non-numeric
        ''' record no.) is not printed.
        ''' </summary>
        Public Sub Yazdir()
            ' The checks run in order and each shows a message and stops: record number, designs
            ' present, a focused design, then the record found in the database. For example, "12a"
            ' fails TryParse, while "0012" parses to 12.
            Dim id As Integer
            If Not Integer.TryParse(KayitNo, id) Then
                Msg.Mesaj("Yazdırılacak kayıt bulunamadı. Lütfen önce kaydı kaydediniz.", True)
                Return
            End If
            If GridView1.DataRowCount = 0 Then
                Msg.Mesaj("Bu modül için kayıtlı dizayn bulunamadı.", True)
                Return
            End If
            ' A negative handle means no data row is focused, for example in an empty grid or on a
            ' group row.
            If GridView1.FocusedRowHandle < 0 Then
                Msg.Mesaj("Lütfen bir dizayn seçiniz.", True)
                Return
            End If
            ' The design's name, not its DIZID, is what reaches Onizle, where it serves as the
            ' title.
            Dim dizayn As String = GridView1.GetFocusedRowCellValue("DIZADI").ToString.Trim
            Dim dt As New DataTable
            Using con As New SqlConnection(Islemler.Command.Connection.ConnectionString)
                ' Fetches the whole record by DEMID. If several rows matched, only the first would
                ' be printed.
                Dim cmd As New SqlCommand("SELECT * FROM TIK_TDEMKART WHERE DEMID=@id", con)
                cmd.Parameters.AddWithValue("@id", id)
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            If dt.Rows.Count = 0 Then
                Msg.Mesaj("Kayıt bulunamadı.", True)
                Return
            End If
            Onizle(dizayn, dt.Rows(0))
        End Sub

        Private Sub btnYazdir_Click(sender As Object, e As EventArgs) Handles btnYazdir.Click
            Try
                Yazdir()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' A double click anywhere on the grid acts on the focused row, but only when a data row is
        ''' focused.
        ''' </summary>
        Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
            Try
                If GridView1.FocusedRowHandle >= 0 Then Yazdir()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Enter goes straight to Yazdir, which makes its own checks.
        ''' </summary>
        Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
            Try
                If e.KeyCode = Keys.Enter Then Yazdir()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' KeyPreview is set in InitializeComponent, so the form sees Escape even while the grid
        ''' has focus.
        ''' </summary>
        Private Sub FrmListDizaynTip_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            Try
                If e.KeyCode = Keys.Escape Then Close()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        Private Sub btnKapat_Click(sender As Object, e As EventArgs) Handles btnKapat.Click
            Try
                Close()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

#Region "Rapor"
        ' STAND-IN: this region stands in for the maker's report designer/renderer, which is not
        ' rebuilt. It shows the page on screen in a plain preview window titled with the design's
        ' name: the name, then one "COLUMN: value" line per field of the record.

        Private Sub Onizle(ByVal baslik As String, ByVal row As DataRow)
            ' The title is the first line. DBNull fields show as empty, and other values as
            ' trimmed text.
            Dim satirlar As New List(Of String) From {baslik}
            For Each c As DataColumn In row.Table.Columns
                satirlar.Add(c.ColumnName & ": " & If(row.IsNull(c), "", Convert.ToString(row(c)).Trim))
            Next
            ' AutoScroll with an auto-sized label lets a record with many columns scroll. Using
            ' disposes the preview window once ShowDialog returns.
            Using onizleme As New XtraForm With {.Text = baslik, .Size = New Size(800, 600), .StartPosition = FormStartPosition.CenterScreen, .AutoScroll = True}
                onizleme.Controls.Add(New Label With {.AutoSize = True, .Padding = New Padding(10), .Text = String.Join(vbCrLf, satirlar)})
                onizleme.ShowDialog(Me)
            End Using
        End Sub
#End Region
    End Class
End Namespace
