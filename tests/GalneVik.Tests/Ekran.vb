Imports System.Reflection
Imports System.Threading
Imports DevExpress.XtraEditors

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one UI thread, joined by the program's own start (Program.Ayarla),
''' and plays the user at the dialogs they open: each message box is read into Mesajlar and
''' answered from Cevaplar (OK when empty); each other modal form gets the next step of Adimlar,
''' or is closed and noted in Acilanlar when no step waits.
''' </summary>
Public Module Ekran
    Public ReadOnly Mesajlar As New List(Of String)
    Public ReadOnly Cevaplar As New Queue(Of DialogResult)
    Public ReadOnly Adimlar As New Queue(Of Action(Of Form))
    Public ReadOnly Acilanlar As New List(Of String)
    ''' <summary>
    ''' Called with each message box's text while the box is still up, before it is answered.
    ''' </summary>
    Public Okurken As Action(Of String)
    Private ReadOnly Goruldu As New HashSet(Of Form)
    Private Kapi As Form
    Private AdimHatasi As Exception
    Private Saat As System.Threading.Timer
    ' Mono's own mark that a form's Load has finished and Shown was raised.
    Private ReadOnly Gosterildi As FieldInfo = GetType(Form).GetField("shown_raised", BindingFlags.Instance Or BindingFlags.NonPublic)

    Private Sub Baslat()
        If Kapi IsNot Nothing Then Return
        Dim hazir As New ManualResetEvent(False)
        Dim ui As New Thread(
            Sub()
                Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
                AddHandler Application.ThreadException, Sub(sender, e) AdimHatasi = e.Exception
                GalneVik.Program.Ayarla()
                Kapi = New Form
                Dim tutamak = Kapi.Handle
                ' A thread timer posting to the UI thread keeps answering inside nested dialog loops.
                Saat = New System.Threading.Timer(Sub() Kapi.BeginInvoke(New MethodInvoker(AddressOf Yokla)), Nothing, 50, 50)
                hazir.Set()
                Application.Run()
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        hazir.WaitOne()
    End Sub

    ''' <summary>
    ''' Runs the step on the UI thread; what it throws, or what a dialog step threw, fails the test.
    ''' </summary>
    Public Sub Calistir(adim As Action)
        Baslat()
        Dim hata As Exception = Nothing
        Kapi.Invoke(New MethodInvoker(
            Sub()
                Mesajlar.Clear() : Cevaplar.Clear() : Adimlar.Clear() : Acilanlar.Clear()
                Okurken = Nothing
                AdimHatasi = Nothing
                Try
                    adim()
                Catch ex As Exception
                    hata = ex
                End Try
                If hata Is Nothing Then hata = AdimHatasi
            End Sub))
        If hata IsNot Nothing Then Throw New Exception(hata.ToString, hata)
    End Sub

    Private Sub Yokla()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f Is Kapi OrElse Not f.Visible OrElse Goruldu.Contains(f) Then Continue For
            If TypeOf f Is XtraMessageBoxForm Then
                Goruldu.Add(f)
                Mesajlar.Add(DirectCast(f, XtraMessageBoxForm).MessageText)
                If Okurken IsNot Nothing Then Okurken(Mesajlar.Last)
                f.DialogResult = If(Cevaplar.Count > 0, Cevaplar.Dequeue(), DialogResult.OK)
            ElseIf f.Modal AndAlso (Adimlar.Count = 0 OrElse CBool(Gosterildi.GetValue(f))) Then
                Goruldu.Add(f)
                Acilanlar.Add(f.GetType.Name)
                If Adimlar.Count = 0 Then f.DialogResult = DialogResult.Cancel : Continue For
                Try
                    Adimlar.Dequeue()(f)
                Catch ex As Exception
                    AdimHatasi = ex
                    f.DialogResult = DialogResult.Cancel
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Raises what a user's mouse or keys raise on a control, e.g. OnDoubleClick or OnKeyDown.
    ''' </summary>
    Public Sub Tetikle(kontrol As Object, olay As String, e As EventArgs)
        kontrol.GetType.GetMethod(olay, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {e.GetType}, Nothing).Invoke(kontrol, {e})
    End Sub

    Public Sub Tus(kontrol As Object, tus As Keys)
        Tetikle(kontrol, "OnKeyDown", New KeyEventArgs(tus))
    End Sub

    ''' <summary>
    ''' One value from the test database.
    ''' </summary>
    Public Function Sorgu(sql As String, ParamArray degerler() As Object) As Object
        Using baglanti As New SqlClient.SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString)
            baglanti.Open()
            Dim komut As New SqlClient.SqlCommand(sql, baglanti)
            For i = 0 To degerler.Length - 1
                komut.Parameters.AddWithValue("@p" & i, degerler(i))
            Next
            Return komut.ExecuteScalar()
        End Using
    End Function
End Module
