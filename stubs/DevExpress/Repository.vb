' Part of the stand-in for the DevExpress WinForms controls (written for GalneVik; not DevExpress code).
' Editor settings objects ("Properties" of each editor, also usable as grid column editors),
' editor buttons and the small item types they hold.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.Utils
    ''' <summary>Collection that tells its owner when it changes.</summary>
    Public Class NotifyingCollection(Of T)
        Inherits Collection(Of T)
        Friend Changed As Action
        Friend Added As Action(Of T)
        Public Sub AddRange(ParamArray items As T())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Added?.Invoke(item)
            Changed?.Invoke()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed?.Invoke()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed?.Invoke()
        End Sub
    End Class

    Friend Module Loose
        ''' <summary>Equal by Equals, else by string form (so "3" matches 3 and 1 matches CShort(1)).</summary>
        Function Same(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse b Is Nothing OrElse a Is DBNull.Value OrElse b Is DBNull.Value Then
                Return (a Is Nothing OrElse a Is DBNull.Value) AndAlso (b Is Nothing OrElse b Is DBNull.Value)
            End If
            Return a.Equals(b) OrElse String.Equals(Convert.ToString(a).Trim(), Convert.ToString(b).Trim())
        End Function
        ''' <summary>Reads a named member of a row object (DataRowView, DataRow or any object).</summary>
        Function Member(item As Object, name As String) As Object
            If item Is Nothing OrElse String.IsNullOrEmpty(name) Then Return item
            Dim r = TryCast(item, DataRow)
            If r IsNot Nothing Then Return If(r.Table.Columns.Contains(name), r(name), Nothing)
            Dim p = TypeDescriptor.GetProperties(item).Find(name, True)
            Return p?.GetValue(item)
        End Function
        Function Rows(source As Object) As IEnumerable
            If TypeOf source Is DataTable Then Return DirectCast(source, DataTable).DefaultView
            Return If(TryCast(source, IEnumerable), New Object() {})
        End Function
    End Module
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Glyph
        Close
        Up
        Down
        Plus
        Minus
        Ellipsis
        Combo
        Delete
        Clear
    End Enum
    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Style3D
    End Enum
    Public Enum SearchMode
        [Default]
        AutoComplete
        AutoSuggest
    End Enum

    Public Class EditorButtonImageOptions
        Public Property Image As Image
    End Class

    Public Class EditorButton
        Friend Owner As IList
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        ''' <summary>
        ''' The appearance arguments, superTip and toolTipAnchor are taken but not kept here, while
        ''' the DevExpress EditorButton stores them as its appearance, SuperTip and ToolTipAnchor
        ''' settings.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean,
                isLeft As Boolean, imageOptions As EditorButtonImageOptions, shortcut As KeyShortcut,
                appearance As AppearanceObject, appearanceHovered As AppearanceObject,
                appearancePressed As AppearanceObject, appearanceDisabled As AppearanceObject,
                toolTip As String, tag As Object, superTip As Object, toolTipAnchor As ToolTipAnchor)
            Me.Kind = kind
            Me.Caption = caption
            Me.Width = width
            Me.Enabled = enabled
            Me.Visible = visible
            Me.IsLeft = isLeft
            If imageOptions IsNot Nothing Then Me.ImageOptions = imageOptions
            Me.Shortcut = shortcut
            Me.ToolTip = toolTip
            Me.Tag = tag
        End Sub
        Public Property Kind As ButtonPredefines
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property ImageOptions As New EditorButtonImageOptions()
        Public Property Shortcut As KeyShortcut
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        ''' <summary>Position of this button in its editor's Buttons.</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.IndexOf(Me))
            End Get
        End Property
    End Class

    Public Class EditorButtonCollection
        Inherits NotifyingCollection(Of EditorButton)
        Public Sub New()
            Added = Sub(b) b.Owner = Me
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class
    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class RadioGroupItem
        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub
        Public Property Value As Object
        Public Property Description As String = ""
    End Class

    Public Class LookUpColumnInfo
        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String,
                visible As Boolean, alignment As HorzAlignment, sortOrder As DevExpress.Data.ColumnSortOrder, allowSort As DefaultBoolean)
            Me.New(fieldName, caption)
            Me.Width = width
            Me.FormatType = formatType
            Me.FormatString = formatString
            Me.Visible = visible
            Me.Alignment = alignment
            Me.SortOrder = sortOrder
            Me.AllowSort = allowSort
        End Sub
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        Public Property Visible As Boolean = True
        Public Property Alignment As HorzAlignment
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Class MaskSettings
        Private ReadOnly _values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend Changed As Action
        Public Sub [Set](name As String, value As Object)
            _values(name) = value
            Changed?.Invoke()
        End Sub
        Friend Function Value(name As String) As Object
            Dim v As Object = Nothing
            _values.TryGetValue(name, v)
            Return v
        End Function
    End Class

    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Friend Changed As Action
        Private _readOnly As Boolean
        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As BorderStyles
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                Notify()
            End Set
        End Property
        Protected Friend Sub Notify()
            Changed?.Invoke()
        End Sub
        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, so a setter called inside a designer's
        ''' init block raises Changed at once; DevExpress treats the item as loading between the two
        ''' calls and defers change handling until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _maxLength As Integer
        Public Sub New()
            MaskSettings.Changed = AddressOf Notify
        End Sub
        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value
                Notify()
            End Set
        End Property
        ''' <summary>
        ''' Setting NullText, UseMaskAsDisplayFormat or the two format objects raises no Changed in
        ''' this stub, unlike DevExpress, where a property change on an item tells the editors that
        ''' use it.
        ''' </summary>
        Public Property NullText As String = ""
        Public ReadOnly Property MaskSettings As New MaskSettings()
        Public ReadOnly Property DisplayFormat As New FormatInfo()
        Public ReadOnly Property EditFormat As New FormatInfo()
        Public Property UseMaskAsDisplayFormat As Boolean
        Friend ReadOnly Property IsNumeric As Boolean
            Get
                Return MaskSettings.Value("MaskManagerType") Is GetType(DevExpress.Data.Mask.NumericMaskManager)
            End Get
        End Property
        Friend ReadOnly Property AllowNull As Boolean
            Get
                Dim sig = Convert.ToString(MaskSettings.Value("MaskManagerSignature")).Replace(" ", "")
                Return sig.IndexOf("allowNull=False", StringComparison.OrdinalIgnoreCase) < 0
            End Get
        End Property
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private _style As TextEditStyles
        Public Sub New()
            Buttons.Changed = AddressOf Notify
        End Sub
        Public ReadOnly Property Buttons As New EditorButtonCollection()
        Public Property TextEditStyle As TextEditStyles
            Get
                Return _style
            End Get
            Set(value As TextEditStyles)
                _style = value
                Notify()
            End Set
        End Property
        Public Event ButtonClick As ButtonPressedEventHandler
        ''' <summary>Raises ButtonClick with this item as sender.</summary>
        Public Sub RaiseButtonClick(e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(Me, e)
        End Sub
        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemButtonEdit()
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public Sub New()
            Items.Changed = AddressOf Notify
        End Sub
        Public ReadOnly Property Items As New NotifyingCollection(Of Object)()
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public Sub New()
            Items.Changed = AddressOf Notify
        End Sub
        Public ReadOnly Property Items As New NotifyingCollection(Of RadioGroupItem)()
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Private _source As Object, _valueMember As String = "", _displayMember As String = ""
        Private _cache As List(Of KeyValuePair(Of Object, String))
        Public Sub New()
            Columns.Changed = AddressOf Notify
        End Sub
        Public ReadOnly Property Columns As New NotifyingCollection(Of LookUpColumnInfo)()
        Public Property PopupFilterMode As PopupFilterMode
        Public Property PopupSizeable As Boolean = True
        Public Property SearchMode As SearchMode
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                Dim old = TryCast(_source, DataTable)
                If old IsNot Nothing Then
                    RemoveHandler old.RowChanged, AddressOf TableChanged
                    RemoveHandler old.RowDeleted, AddressOf TableChanged
                End If
                _source = value
                Dim t = TryCast(value, DataTable)
                If t IsNot Nothing Then
                    AddHandler t.RowChanged, AddressOf TableChanged
                    AddHandler t.RowDeleted, AddressOf TableChanged
                End If
                TableChanged(Nothing, Nothing)
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "")
                TableChanged(Nothing, Nothing)
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "")
                TableChanged(Nothing, Nothing)
            End Set
        End Property
        Private Sub TableChanged(sender As Object, e As EventArgs)
            _cache = Nothing
            Notify()
        End Sub
        ''' <summary>(value, display text) pairs of the data source rows, in order.</summary>
        Friend Function Entries() As List(Of KeyValuePair(Of Object, String))
            If _cache Is Nothing Then
                _cache = New List(Of KeyValuePair(Of Object, String))
                If _source IsNot Nothing Then
                    Dim vm = If(_valueMember = "", _displayMember, _valueMember)
                    For Each item In Loose.Rows(_source)
                        _cache.Add(New KeyValuePair(Of Object, String)(Loose.Member(item, vm), Convert.ToString(Loose.Member(item, _displayMember))))
                    Next
                End If
            End If
            Return _cache
        End Function
        Friend Function IndexOfValue(value As Object) As Integer
            If value Is Nothing OrElse value Is DBNull.Value Then Return -1
            Dim list = Entries()
            For i = 0 To list.Count - 1
                If Object.Equals(list(i).Key, value) Then Return i
            Next
            For i = 0 To list.Count - 1
                If Loose.Same(list(i).Key, value) Then Return i
            Next
            Return -1
        End Function
        ''' <summary>Display text for a stored value (the value's own text when no row matches).</summary>
        Public Function GetDisplayText(value As Object) As String
            Dim i = IndexOfValue(value)
            Return If(i >= 0, Entries()(i).Value, If(_source Is Nothing, Convert.ToString(value), ""))
        End Function
    End Class
End Namespace
