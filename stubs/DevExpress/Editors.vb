' Part of the stand-in for the DevExpress WinForms controls (written for GalneVik; not DevExpress code).
' Data editors: each is a UserControl wrapping a real WinForms input control.
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Enum PopupFilterMode
        [Default]
        StartsWith
        Contains
    End Enum

    Public MustInherit Class BaseEdit
        Inherits UserControl
        Protected Friend Inner As Control
        Protected ReadOnly Props As RepositoryItem
        Private _buttons As New List(Of Control)
        Private _shownButtons As EditorButtonCollection, _click As Action(Of EditorButton)

        Protected Sub New(props As RepositoryItem, inner As Control)
            Me.Props = props
            Me.Inner = inner
            inner.Dock = DockStyle.Fill
            Controls.Add(inner)
            Size = New Size(100, 20)
            AddHandler inner.KeyDown, AddressOf InnerKeyDown
            AddHandler inner.TextChanged, Sub(s, e)
                InnerTextChanged()
                OnTextChanged(EventArgs.Empty)
            End Sub
            props.Changed = AddressOf PropertiesChanged
        End Sub

        Public Property EnterMoveNextControl As Boolean
        Public Property MenuManager As Object

        Public Overrides Property Text As String
            Get
                Return Inner.Text
            End Get
            Set(value As String)
                Inner.Text = value
            End Set
        End Property

        Public Overridable Property EditValue As Object
            Get
                Return If(Text = "", Nothing, Text)
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse value Is DBNull.Value, "", value.ToString())
            End Set
        End Property

        Public Overrides Property BackColor As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(value As Color)
                MyBase.BackColor = value
                If Inner IsNot Nothing Then Inner.BackColor = value
            End Set
        End Property

        Public Overrides Property ForeColor As Color
            Get
                Return MyBase.ForeColor
            End Get
            Set(value As Color)
                MyBase.ForeColor = value
                If Inner IsNot Nothing Then Inner.ForeColor = value
            End Set
        End Property

        Public Shadows Function Focus() As Boolean
            Return Inner.Focus()
        End Function

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Inner.Focus()
        End Sub

        Protected Overridable Sub InnerTextChanged()
        End Sub

        Protected Overridable Sub PropertiesChanged()
        End Sub

        Private Sub InnerKeyDown(sender As Object, e As KeyEventArgs)
            OnKeyDown(e)
            If Not e.Handled AndAlso e.KeyCode = Keys.Enter AndAlso EnterMoveNextControl AndAlso Not TypeOf Me Is MemoEdit Then
                e.Handled = True
                e.SuppressKeyPress = True
                Parent?.SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        ''' <summary>A key that is the Shortcut of one of the shown editor buttons clicks that button.</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Dim eb = _shownButtons?.FirstOrDefault(Function(b) b.Enabled AndAlso b.Visible AndAlso b.Shortcut IsNot Nothing AndAlso b.Shortcut.Key = keyData)
            If eb Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
            _click(eb)
            Return True
        End Function

        ''' <summary>Shows the given editor buttons as real buttons beside the inner control.</summary>
        Protected Sub ShowButtons(buttons As EditorButtonCollection, skipCombo As Boolean, click As Action(Of EditorButton))
            _shownButtons = buttons
            _click = click
            For Each b In _buttons
                Controls.Remove(b)
                b.Dispose()
            Next
            _buttons.Clear()
            For Each eb In buttons
                If skipCombo AndAlso eb.Kind = ButtonPredefines.Combo Then Continue For
                Dim btn As New SmallButton With {.Width = If(eb.Width > 0, eb.Width, 22), .Tag = eb,
                    .Dock = DockStyle.Right, .Enabled = eb.Enabled, .Visible = eb.Visible,
                    .Image = eb.ImageOptions?.Image, .Text = If(eb.ImageOptions?.Image IsNot Nothing, eb.Caption, If(eb.Caption <> "", eb.Caption, GlyphText(eb.Kind)))}
                Dim target = eb
                AddHandler btn.Click, Sub() click(target)
                _buttons.Add(btn)
                Controls.Add(btn)
            Next
        End Sub

        Friend Shared Function GlyphText(kind As ButtonPredefines) As String
            Select Case kind
                Case ButtonPredefines.Up : Return "^"
                Case ButtonPredefines.Down, ButtonPredefines.Combo : Return "v"
                Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear : Return "X"
                Case ButtonPredefines.Plus, ButtonPredefines.Glyph : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case Else : Return "..."
            End Select
        End Function
    End Class

    Public Class TextEdit
        Inherits BaseEdit
        Private _value As Object, _setting As Boolean

        Public Sub New()
            Me.New(New RepositoryItemTextEdit())
        End Sub
        Protected Sub New(props As RepositoryItemTextEdit)
            MyBase.New(props, New TextBox())
            AddHandler Inner.KeyPress, AddressOf BoxKeyPress
            AddHandler Inner.Leave, Sub() If Properties.IsNumeric AndAlso _value IsNot Nothing Then EditValue = _value
        End Sub

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(Props, RepositoryItemTextEdit)
            End Get
        End Property

        Protected ReadOnly Property Box As TextBox
            Get
                Return DirectCast(Inner, TextBox)
            End Get
        End Property

        ''' <summary>The text, or a Decimal (Nothing when empty) for a numeric mask, shown through DisplayFormat.</summary>
        Public Overrides Property EditValue As Object
            Get
                If Not Properties.IsNumeric Then Return Box.Text
                If _value Is Nothing AndAlso Not Properties.AllowNull Then Return 0D
                Return _value
            End Get
            Set(value As Object)
                If Not Properties.IsNumeric Then
                    MyBase.EditValue = value
                    Return
                End If
                _value = ToDecimal(value)
                _setting = True
                Try
                    Box.Text = If(_value Is Nothing, "", Properties.DisplayFormat.Format(_value))
                Finally
                    _setting = False
                End Try
            End Set
        End Property

        Protected Overrides Sub InnerTextChanged()
            If Properties.IsNumeric AndAlso Not _setting Then _value = ToDecimal(Box.Text)
        End Sub

        Protected Overrides Sub PropertiesChanged()
            Box.ReadOnly = Properties.ReadOnly
            ' In DevExpress a MaxLength of 0 means no limit. Here it falls back to the TextBox
            ' default of 32767 characters.
            Box.MaxLength = If(Properties.MaxLength > 0, Properties.MaxLength, 32767)
            If Properties.IsNumeric Then _value = ToDecimal(Box.Text)
        End Sub

        Private Shared Function ToDecimal(value As Object) As Object
            If value Is Nothing OrElse value Is DBNull.Value Then Return Nothing
            If TypeOf value Is String Then
                Dim s = DirectCast(value, String).Trim()
                Dim d As Decimal
                If s = "" Then Return Nothing
                If Decimal.TryParse(s, NumberStyles.Number, CultureInfo.CurrentCulture, d) OrElse
                        Decimal.TryParse(s, NumberStyles.Number, CultureInfo.InvariantCulture, d) Then Return d
                Return Nothing
            End If
            Return Convert.ToDecimal(value)
        End Function

        Private Sub BoxKeyPress(sender As Object, e As KeyPressEventArgs)
            If Properties.IsNumeric AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso "-.,".IndexOf(e.KeyChar) < 0 Then e.Handled = True
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            MyBase.New(New RepositoryItemMemoEdit())
            Box.Multiline = True
            Box.AcceptsReturn = True
            Box.ScrollBars = ScrollBars.Vertical
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(Props, RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    Public Class ButtonEdit
        Inherits TextEdit
        Public Sub New()
            MyBase.New(New RepositoryItemButtonEdit())
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(Props, RepositoryItemButtonEdit)
            End Get
        End Property
        Public Event ButtonClick As ButtonPressedEventHandler
        ''' <summary>Clicks one of this editor's buttons (as a user click on it would).</summary>
        Public Sub PerformClick(button As EditorButton)
            Dim e As New ButtonPressedEventArgs(button)
            Properties.RaiseButtonClick(Me, e)
            RaiseEvent ButtonClick(Me, e)
        End Sub
        Protected Overrides Sub PropertiesChanged()
            MyBase.PropertiesChanged()
            ShowButtons(Properties.Buttons, False, AddressOf PerformClick)
        End Sub
    End Class

    Public Class DateEdit
        Inherits BaseEdit
        Public Sub New()
            ' DateEdit never overrides PropertiesChanged, so nothing set on its Properties reaches
            ' the picker. Its Text also always uses the short date pattern, while DevExpress's
            ' DateEdit applies its repository settings and display format.
            MyBase.New(New RepositoryItemDateEdit(), New DateTimePicker With {.ShowCheckBox = True, .Format = DateTimePickerFormat.Short, .Checked = False})
        End Sub
        Public ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(Props, RepositoryItemDateEdit)
            End Get
        End Property
        Private ReadOnly Property Picker As DateTimePicker
            Get
                Return DirectCast(Inner, DateTimePicker)
            End Get
        End Property
        ''' <summary>A Date, or Nothing when cleared.</summary>
        Public Overrides Property EditValue As Object
            Get
                Return If(Picker.Checked, CObj(Picker.Value), Nothing)
            End Get
            Set(value As Object)
                If value Is Nothing OrElse value Is DBNull.Value OrElse (TypeOf value Is String AndAlso CStr(value).Trim() = "") Then
                    Picker.Checked = False
                Else
                    Dim d = CDate(value)
                    If d < Picker.MinDate Then d = Picker.MinDate
                    If d > Picker.MaxDate Then d = Picker.MaxDate
                    Picker.Value = d
                    Picker.Checked = True
                End If
                OnTextChanged(EventArgs.Empty)
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return If(Picker.Checked, Picker.Value.ToShortDateString(), "")
            End Get
            Set(value As String)
                EditValue = value
            End Set
        End Property
    End Class

    Public Class ComboBoxEdit
        Inherits BaseEdit
        Public Sub New()
            MyBase.New(New RepositoryItemComboBox(), New ComboBox())
        End Sub
        Public ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return DirectCast(Props, RepositoryItemComboBox)
            End Get
        End Property
        Private ReadOnly Property Combo As ComboBox
            Get
                Return DirectCast(Inner, ComboBox)
            End Get
        End Property
        Protected Overrides Sub PropertiesChanged()
            Dim sel = Combo.SelectedIndex
            Combo.DropDownStyle = If(Properties.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            Combo.Items.Clear()
            For Each i In Properties.Items
                Combo.Items.Add(i)
            Next
            If sel < Combo.Items.Count Then Combo.SelectedIndex = sel
            ' ReadOnly disables the inner combo here, so it greys out and cannot take focus. In
            ' DevExpress a read-only editor stays enabled and focusable and only refuses changes.
            Combo.Enabled = Not Properties.ReadOnly
        End Sub
        Public Property SelectedIndex As Integer
            Get
                Return Combo.SelectedIndex
            End Get
            Set(value As Integer)
                Combo.SelectedIndex = If(value < Combo.Items.Count, value, -1)
                If value < 0 AndAlso Combo.DropDownStyle = ComboBoxStyle.DropDown Then Combo.Text = ""
            End Set
        End Property
        Public Property SelectedItem As Object
            Get
                Return Combo.SelectedItem
            End Get
            Set(value As Object)
                SelectedIndex = IndexOf(value)
            End Set
        End Property
        Private Function IndexOf(value As Object) As Integer
            If value Is Nothing Then Return -1
            For i = 0 To Combo.Items.Count - 1
                If Loose.Same(Combo.Items(i), value) Then Return i
            Next
            Return -1
        End Function
        Public Overrides Property Text As String
            Get
                Return Combo.Text
            End Get
            Set(value As String)
                Dim i = IndexOf(value)
                If i >= 0 OrElse Combo.DropDownStyle = ComboBoxStyle.DropDownList Then SelectedIndex = i
                If i < 0 AndAlso Combo.DropDownStyle = ComboBoxStyle.DropDown Then Combo.Text = value
            End Set
        End Property
        Public Overrides Property EditValue As Object
            Get
                Return If(Combo.SelectedIndex >= 0, Combo.SelectedItem, If(Combo.Text = "", Nothing, Combo.Text))
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse value Is DBNull.Value, "", value.ToString())
            End Set
        End Property
    End Class

    Public Class RadioGroup
        Inherits BaseEdit
        Private _index As Integer = -1
        Private ReadOnly _radios As New List(Of RadioButton)
        Public Sub New()
            ' RadioGroup reads only Items from its Properties and never ReadOnly, so the user can
            ' still change the choice. DevExpress's RadioGroup blocks changes when its Properties
            ' are read-only.
            MyBase.New(New RepositoryItemRadioGroup(), New Panel())
            AddHandler Inner.Resize, Sub() PlaceRadios()
        End Sub
        Public ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return DirectCast(Props, RepositoryItemRadioGroup)
            End Get
        End Property
        Protected Overrides Sub PropertiesChanged()
            For Each r In _radios
                Inner.Controls.Remove(r)
                r.Dispose()
            Next
            _radios.Clear()
            For i = 0 To Properties.Items.Count - 1
                Dim n = i
                Dim r As New RadioButton With {.Text = Properties.Items(i).Description, .Checked = (i = _index), .AutoCheck = True}
                AddHandler r.CheckedChanged, Sub()
                    If r.Checked AndAlso _index <> n Then
                        _index = n
                        OnTextChanged(EventArgs.Empty)
                    End If
                End Sub
                _radios.Add(r)
                Inner.Controls.Add(r)
            Next
            PlaceRadios()
        End Sub
        Private Sub PlaceRadios()
            If _radios.Count = 0 Then Return
            Dim w = Math.Max(20, Inner.ClientSize.Width \ _radios.Count)
            For i = 0 To _radios.Count - 1
                _radios(i).SetBounds(i * w + 2, 0, w - 2, Math.Max(16, Inner.ClientSize.Height))
            Next
        End Sub
        Public Property SelectedIndex As Integer
            Get
                Return _index
            End Get
            Set(value As Integer)
                _index = If(value >= 0 AndAlso value < Properties.Items.Count, value, -1)
                For i = 0 To _radios.Count - 1
                    _radios(i).Checked = (i = _index)
                Next
            End Set
        End Property
        ''' <summary>The selected item's Value; setting it selects the item with an equal Value.</summary>
        Public Overrides Property EditValue As Object
            Get
                Return If(_index >= 0, Properties.Items(_index).Value, Nothing)
            End Get
            Set(value As Object)
                Dim found = -1
                For i = 0 To Properties.Items.Count - 1
                    If Loose.Same(Properties.Items(i).Value, value) Then
                        found = i
                        Exit For
                    End If
                Next
                SelectedIndex = found
            End Set
        End Property
    End Class

    Public Class LookUpEdit
        Inherits BaseEdit
        Private _value As Object, _pendingText As String, _busy As Boolean

        Public Sub New()
            ' The popup is a plain drop-down list of display texts, one per entry, rather than
            ' DevExpress's popup grid with columns and a header.
            MyBase.New(New RepositoryItemLookUpEdit(), New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList})
            AddHandler Combo.SelectedIndexChanged, AddressOf ComboPicked
        End Sub
        Public ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return DirectCast(Props, RepositoryItemLookUpEdit)
            End Get
        End Property
        Private ReadOnly Property Combo As ComboBox
            Get
                Return DirectCast(Inner, ComboBox)
            End Get
        End Property
        Public Event ButtonClick As ButtonPressedEventHandler
        ''' <summary>Clicks one of this editor's buttons (as a user click on it would).</summary>
        Public Sub PerformClick(button As EditorButton)
            Dim e As New ButtonPressedEventArgs(button)
            Properties.RaiseButtonClick(Me, e)
            RaiseEvent ButtonClick(Me, e)
        End Sub

        Protected Overrides Sub PropertiesChanged()
            ShowButtons(Properties.Buttons, True, AddressOf PerformClick)
            _busy = True
            Try
                Combo.Items.Clear()
                For Each kv In Properties.Entries()
                    Combo.Items.Add(kv.Value)
                Next
            Finally
                _busy = False
            End Try
            If _value Is Nothing AndAlso Not String.IsNullOrEmpty(_pendingText) Then Text = _pendingText Else ShowValue()
        End Sub

        Private Sub ShowValue()
            _busy = True
            Try
                Dim i = Properties.IndexOfValue(_value)
                If Combo.SelectedIndex <> i Then Combo.SelectedIndex = i
            Finally
                _busy = False
            End Try
            OnTextChanged(EventArgs.Empty)
        End Sub

        Private Sub ComboPicked(sender As Object, e As EventArgs)
            If _busy OrElse Combo.SelectedIndex < 0 Then Return
            _pendingText = Nothing
            _value = Properties.Entries()(Combo.SelectedIndex).Key
        End Sub

        ''' <summary>The chosen row's ValueMember value.</summary>
        Public Overrides Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                _pendingText = Nothing
                ShowValue()
            End Set
        End Property

        ''' <summary>The shown DisplayMember text; setting it chooses the row with that text.</summary>
        Public Overrides Property Text As String
            Get
                Return Combo.Text
            End Get
            Set(value As String)
                Dim list = Properties.Entries()
                For i = 0 To list.Count - 1
                    If Loose.Same(list(i).Value, value) Then
                        EditValue = list(i).Key
                        Return
                    End If
                Next
                _value = Nothing
                ShowValue()
                _pendingText = value
            End Set
        End Property
    End Class
End Namespace
