Imports System.IO
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon

Namespace ObredexForms

    ''' <summary>
    ''' Writes the grid view's visible columns and rows, as the text shown on screen, to a
    ''' ';'-separated UTF-8 CSV file.
    ''' </summary>
    Public Class FrmExport
        Inherits XtraForm

        Public Msg As New Obredex.Editors.Messages(Islemler.ApplicationName)
        Public View As GridView
        Public Baslik As String

        Public LabelControl1 As LabelControl
        Public WithEvents txtDosya As ButtonEdit
        Public WithEvents btnDisaVer As SimpleButton
        Public WithEvents btnKapat As SimpleButton

        ''' <summary>
        ''' Builds the suggested path from the trimmed title, or "Liste" when it is empty. Each
        ''' character invalid in a file name becomes '_', so the title "Stok: A" gives "Stok_
        ''' A.csv". The file goes in the user's Documents folder, or in the current directory when
        ''' that folder is unavailable.
        ''' </summary>
        Public Sub New(ByVal _View As GridView, ByVal _Baslik As String)
            InitializeComponent()
            View = _View
            Baslik = If(_Baslik, "").Trim
            Dim ad As String = If(Baslik = "", "Liste", Baslik)
            For Each c As Char In Path.GetInvalidFileNameChars()
                ad = ad.Replace(c, "_"c)
            Next
            Dim klasor As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            ' GetFolderPath returns an empty string when the special folder is not available, so
            ' both the empty case and a missing folder fall back to the process's current
            ' directory.
            If klasor = "" OrElse Not Directory.Exists(klasor) Then klasor = Directory.GetCurrentDirectory()
            txtDosya.Text = Path.Combine(klasor, ad & ".csv")
            ' The caption changes only when a title was given; otherwise the default set in
            ' InitializeComponent stays.
            If Baslik <> "" Then Text = "Dışa Aktar - " & Baslik
        End Sub

        Private Sub InitializeComponent()
            LabelControl1 = New LabelControl With {.Text = "Dosya :", .Location = New Point(12, 18)}
            txtDosya = New ButtonEdit With {.Name = "txtDosya", .Location = New Point(60, 15), .Width = 420}
            txtDosya.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
            btnDisaVer = New SimpleButton With {.Name = "btnDisaVer", .Text = "Dışa Ver", .Location = New Point(300, 50), .Width = 85}
            btnKapat = New SimpleButton With {.Name = "btnKapat", .Text = "Kapat", .Location = New Point(395, 50), .Width = 85}
            Controls.AddRange(New Control() {LabelControl1, txtDosya, btnDisaVer, btnKapat})
            Name = "FrmExport"
            Text = "Dışa Aktar"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(495, 90)
            KeyPreview = True
        End Sub

        ''' <summary>
        ''' Seeds the save dialog from whatever is typed: its file name always, its folder only when
        ''' that folder exists. A stale or relative path therefore still opens the dialog.
        ''' Cancelling leaves the text as it was.
        ''' </summary>
        Private Sub txtDosya_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDosya.ButtonClick
            Try
                Using dlg As New SaveFileDialog With {.Filter = "CSV Dosyası (*.csv)|*.csv|Tüm Dosyalar (*.*)|*.*", .DefaultExt = "csv"}
                    Dim yol As String = txtDosya.Text.Trim
                    If yol <> "" Then
                        dlg.FileName = Path.GetFileName(yol)
                        Dim klasor As String = Path.GetDirectoryName(yol)
                        ' GetDirectoryName gives an empty string for a bare name such as "a.csv",
                        ' and then the dialog keeps its own starting folder.
                        If Not String.IsNullOrEmpty(klasor) AndAlso Directory.Exists(klasor) Then dlg.InitialDirectory = klasor
                    End If
                    If dlg.ShowDialog(Me) = DialogResult.OK Then txtDosya.Text = dlg.FileName
                End Using
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' An empty path is refused and focus goes back to the box. On success, setting
        ''' DialogResult closes the form when it was shown with ShowDialog. Any exception from
        ''' DisaVer, such as a locked file, goes to Msg.Hata and the form stays open.
        ''' </summary>
        Private Sub btnDisaVer_Click(sender As Object, e As EventArgs) Handles btnDisaVer.Click
            Try
                Dim yol As String = txtDosya.Text.Trim
                If yol = "" Then
                    Msg.Mesaj("Lütfen dosya adını giriniz.", True)
                    txtDosya.Focus()
                    Return
                End If
                DisaVer(yol)
                Msg.Mesaj(Msg.Saved, False)
                DialogResult = DialogResult.OK
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' A header line of the visible columns' captions (in display order), then each data
        ''' row's cells as the text shown.
        ''' </summary>
        Public Sub DisaVer(ByVal yol As String)
            ' The visible columns are copied once, so the header and every row use the same
            ' columns in the same order.
            Dim kolonlar As New List(Of GridColumn)
            For Each c As GridColumn In View.VisibleColumns
                kolonlar.Add(c)
            Next
            Dim sb As New StringBuilder
            ' A column with an empty caption is headed by its FieldName instead.
            sb.Append(String.Join(";", kolonlar.Select(Function(c) Alan(If(String.IsNullOrEmpty(c.Caption), c.FieldName, c.Caption)))))
            sb.Append(vbCrLf)
            ' Row handles 0 to DataRowCount - 1 are the data rows in the view's current sorted and
            ' filtered order. Group rows are not among them.
            For i As Integer = 0 To View.DataRowCount - 1
                ' String.Join runs the lambda at once. The copy keeps each call reading this row's
                ' handle.
                Dim satir As Integer = i
                sb.Append(String.Join(";", kolonlar.Select(Function(c) Alan(View.GetRowCellDisplayText(satir, c)))))
                sb.Append(vbCrLf)
            Next
            ' GetFullPath resolves a relative path against the current directory, so
            ' GetDirectoryName yields a real folder. CreateDirectory also creates any missing
            ' parent folders.
            Dim klasor As String = Path.GetDirectoryName(Path.GetFullPath(yol))
            If Not Directory.Exists(klasor) Then Directory.CreateDirectory(klasor)
            ' Writes with a UTF-8 byte order mark so readers can detect the encoding. An existing
            ' file is overwritten.
            File.WriteAllText(yol, sb.ToString, New UTF8Encoding(True))
        End Sub

        ''' <summary>
        ''' Quotes a field only when it contains ';', '"', CR or LF, doubling inner quotes: 5;6
        ''' becomes "5;6" and a"b becomes "a""b". Nothing gives an empty field, and other text is
        ''' returned unchanged.
        ''' </summary>
        Private Shared Function Alan(ByVal deger As String) As String
            If deger Is Nothing Then Return ""
            If deger.IndexOfAny(New Char() {";"c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                Return """" & deger.Replace("""", """""") & """"
            End If
            Return deger
        End Function

        Private Sub FrmExport_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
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
    End Class
End Namespace
