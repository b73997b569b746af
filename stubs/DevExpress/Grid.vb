' Part of the stand-in for the DevExpress WinForms controls (written for GalneVik; not DevExpress code).
' GridControl hosts a DataGridView bound through a BindingSource; GridView holds the column model.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid
    ''' <summary>
    ''' Columns, views and summary items are modelled over a WinForms DataGridView: GridControl
    ''' binds DataSource through a BindingSource, and GridView turns its visible columns into
    ''' DataGridView columns in Rebuild once the control's handle exists. Focus is read from and
    ''' written to the BindingSource position, and CheckFocus raises FocusedRowObjectChanged unless
    ''' the handle and row match the last ones reported.
    ''' </summary>
    Public Class GridSummaryItem
        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub
        Public Property SummaryType As DevExpress.Data.SummaryItemType
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
    End Class
    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem
        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub
    End Class

    Friend Class GridInner
        Inherits DataGridView
        Friend Owner As GridControl
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Owner.RaiseKeyDown(e)
            If Not e.Handled Then MyBase.OnKeyDown(e)
        End Sub
        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If (keyData And Keys.KeyCode) = Keys.Enter AndAlso Not IsCurrentCellInEditMode Then
                Owner.RaiseKeyDown(New KeyEventArgs(keyData))
                Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function
    End Class

    ''' <summary>Shows MainView's columns over DataSource in a DataGridView.</summary>
    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize
        Friend Const InvalidRowHandle As Integer = Integer.MinValue
        Friend ReadOnly Grid As New GridInner With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
            .MultiSelect = False, .BackgroundColor = SystemColors.Window}
        Friend ReadOnly Source As New BindingSource()
        Private _view As BaseView

        Public Sub New()
            Grid.Owner = Me
            BindingContext = New BindingContext()
            Controls.Add(Grid)
            Grid.DataSource = Source
            AddHandler Grid.DoubleClick, Sub(s, e) OnDoubleClick(e)
        End Sub

        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        Public ReadOnly Property ViewCollection As New NotifyingCollection(Of BaseView)()
        Public ReadOnly Property RepositoryItems As New NotifyingCollection(Of RepositoryItem)()
        Public Property MenuManager As Object

        Public Property MainView As BaseView
            Get
                Return _view
            End Get
            Set(value As BaseView)
                If _view Is value Then Return
                _view = value
                If value IsNot Nothing Then value.GridControl = Me
            End Set
        End Property

        ''' <summary>A DataTable (or other list); with no columns in the view, one column per table column is made.</summary>
        Public Property DataSource As Object
            Get
                Return Source.DataSource
            End Get
            Set(value As Object)
                Dim gv = TryCast(_view, GridView)
                Dim table = If(TryCast(value, DataTable), TryCast(value, DataView)?.Table)
                If gv IsNot Nothing AndAlso gv.Columns.Count = 0 AndAlso table IsNot Nothing Then
                    For Each dc As DataColumn In table.Columns
                        gv.Columns.Add(New GridColumn With {.FieldName = dc.ColumnName, .Caption = dc.ColumnName, .Name = "col" & dc.ColumnName, .Visible = True})
                    Next
                End If
                If gv IsNot Nothing Then gv.FocusReported = False
                Source.DataSource = value
                gv?.Rebuild()
            End Set
        End Property

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            TryCast(_view, GridView)?.Rebuild()
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing here, so initialisation is not batched, unlike
        ''' DevExpress, which defers layout updates between these calls.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Private _grid As GridControl
        Public Property Name As String = ""
        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                If _grid Is value Then Return
                _grid = value
                If value IsNot Nothing Then
                    value.MainView = Me
                    Attach(value)
                End If
            End Set
        End Property
        Protected Overridable Sub Attach(grid As GridControl)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class FocusedRowObjectChangedEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    Public Class GridColumn
        Inherits Component
        Friend View As GridView
        Private _field As String = "", _caption As String = "", _visible As Boolean, _index As Integer = -1, _width As Integer = 75, _edit As RepositoryItem
        Public Property Name As String = ""
        Public ReadOnly Property DisplayFormat As New FormatInfo()
        Public ReadOnly Property OptionsColumn As New OptionsColumn()
        ''' <summary>
        ''' Summary items are only stored and no footer is drawn, so they show nothing, unlike
        ''' DevExpress, which shows column summaries in the view footer when ShowFooter is on.
        ''' </summary>
        Public ReadOnly Property Summary As New NotifyingCollection(Of DevExpress.XtraGrid.GridSummaryItem)()
        Private Sub Changed()
            View?.LayoutChanged()
        End Sub
        Public Property FieldName As String
            Get
                Return _field
            End Get
            Set(value As String)
                _field = If(value, "")
                Changed()
            End Set
        End Property
        ''' <summary>Header text (FieldName when empty).</summary>
        Public Property Caption As String
            Get
                Return If(_caption = "", _field, _caption)
            End Get
            Set(value As String)
                _caption = If(value, "")
                Changed()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Changed()
            End Set
        End Property
        Friend Sub SetWidthQuiet(value As Integer)
            _width = value
        End Sub
        Public Property ColumnEdit As RepositoryItem
            Get
                Return _edit
            End Get
            Set(value As RepositoryItem)
                _edit = value
                Changed()
            End Set
        End Property
        ''' <summary>True gives the column a place at the end of the visible ones; False sets VisibleIndex to -1.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Not value Then
                    _index = -1
                ElseIf _index < 0 Then
                    _index = If(View Is Nothing, 0, View.Columns.Where(Function(c) c IsNot Me AndAlso c._visible).Select(Function(c) c._index + 1).DefaultIfEmpty(0).Max())
                End If
                Changed()
            End Set
        End Property
        Public Property VisibleIndex As Integer
            Get
                Return _index
            End Get
            Set(value As Integer)
                _index = Math.Max(value, -1)
                _visible = value >= 0
                Changed()
            End Set
        End Property
    End Class

    Public Class GridColumnCollection
        Inherits NotifyingCollection(Of GridColumn)
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    ''' <summary>
    ''' GridView never reads any of these options, so the group panel, auto filter row, footer,
    ''' even-row and vertical-line settings change nothing on screen, unlike DevExpress, where each
    ''' alters what the grid draws.
    ''' </summary>
    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ColumnHeaderAutoHeight As DefaultBoolean
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowFooter As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowVerticalLines As DefaultBoolean
    End Class
    Public Class GridOptionsBehavior
        Friend Changed As Action
        Private _editable As Boolean = True
        ''' <summary>False makes the grid cells read-only.</summary>
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                _editable = value
                Changed?.Invoke()
            End Set
        End Property
    End Class
    Public Class GridViewAppearances
        Public ReadOnly Property HeaderPanel As New AppearanceObject()
    End Class

    Public Class IndicatorInfo
        Public Property DisplayText As String
    End Class
    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Info As New IndicatorInfo()
        ''' <summary>
        ''' Handled is never read; only Info.DisplayText is copied into the row header cell, unlike
        ''' DevExpress, where setting Handled stops the default indicator painting.
        ''' </summary>
        Public Property Handled As Boolean
    End Class

    Public Class GridView
        Inherits BaseView
        Private _dirty As Boolean = True, _building As Boolean, _lastRow As Object, _lastHandle As Integer, _indicatorWidth As Integer = -1
        ''' <summary>False until FocusedRowObjectChanged is raised for the bound data source.</summary>
        Friend FocusReported As Boolean

        Public Sub New()
            Columns.Added = Sub(c) c.View = Me
            Columns.Changed = AddressOf LayoutChanged
            OptionsBehavior.Changed = AddressOf LayoutChanged
        End Sub

        Public ReadOnly Property Columns As New GridColumnCollection()
        Public ReadOnly Property OptionsView As New GridOptionsView()
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior()
        Public ReadOnly Property Appearance As New GridViewAppearances()
        ''' <summary>
        ''' Never read here, unlike DevExpress, where it sets the column header row height.
        ''' </summary>
        Public Property ColumnPanelRowHeight As Integer = -1
        Public Property RowHeight As Integer = -1
        ''' <summary>Width of the row header (indicator) column.</summary>
        Public Property IndicatorWidth As Integer
            Get
                Return _indicatorWidth
            End Get
            Set(value As Integer)
                _indicatorWidth = value
                LayoutChanged()
            End Set
        End Property

        Public Event FocusedRowObjectChanged(sender As Object, e As FocusedRowObjectChangedEventArgs)
        Public Event CustomDrawRowIndicator(sender As Object, e As RowIndicatorCustomDrawEventArgs)

        Private ReadOnly Property Source As BindingSource
            Get
                Return GridControl?.Source
            End Get
        End Property

        Protected Overrides Sub Attach(grid As GridControl)
            Dim g = grid.Grid
            AddHandler grid.Source.PositionChanged, AddressOf CheckFocus
            AddHandler grid.Source.ListChanged, AddressOf CheckFocus
            AddHandler grid.Source.DataSourceChanged, AddressOf CheckFocus
            AddHandler g.CurrentCellChanged, Sub()
                If g.CurrentCell IsNot Nothing AndAlso g.CurrentCell.RowIndex < grid.Source.Count AndAlso grid.Source.Position <> g.CurrentCell.RowIndex Then grid.Source.Position = g.CurrentCell.RowIndex
            End Sub
            AddHandler g.CellFormatting, AddressOf CellFormatting
            AddHandler g.CellContentClick, AddressOf CellContentClick
            AddHandler g.ColumnWidthChanged, Sub(s, e)
                If Not _building Then TryCast(e.Column.Tag, GridColumn)?.SetWidthQuiet(e.Column.Width)
            End Sub
            AddHandler g.DataBindingComplete, Sub() UpdateIndicators(0, g.Rows.Count - 1)
            AddHandler g.RowPrePaint, Sub(s, e) UpdateIndicators(e.RowIndex, e.RowIndex)
            LayoutChanged()
        End Sub

        Friend Sub LayoutChanged()
            _dirty = True
            If GridControl IsNot Nothing AndAlso GridControl.IsHandleCreated Then Rebuild()
        End Sub

        ''' <summary>Recreates the DataGridView columns from the visible columns.</summary>
        Friend Sub Rebuild()
            If GridControl Is Nothing OrElse _building Then Return
            Dim g = GridControl.Grid
            _building = True
            Try
                g.Columns.Clear()
                For Each c In VisibleColumns
                    Dim dc As DataGridViewColumn
                    Dim be = TryCast(c.ColumnEdit, RepositoryItemButtonEdit)
                    ' A button editor becomes a button column showing only its first button's
                    ' caption or glyph text, with no text box for the value, unlike DevExpress,
                    ' which shows the editor's text area beside all its buttons.
                    If be IsNot Nothing AndAlso Not TypeOf be Is RepositoryItemLookUpEdit Then
                        Dim first = be.Buttons.FirstOrDefault()
                        dc = New DataGridViewButtonColumn With {.UseColumnTextForButtonValue = True,
                            .Text = If(first Is Nothing, "...", If(first.Caption <> "", first.Caption, DevExpress.XtraEditors.BaseEdit.GlyphText(first.Kind)))}
                    Else
                        dc = New DataGridViewTextBoxColumn With {.DataPropertyName = c.FieldName}
                        ' Lookup columns are read-only text cells here, unlike DevExpress, where a
                        ' lookup editor lets the user pick a value from its dropdown.
                        dc.ReadOnly = Not c.OptionsColumn.AllowEdit OrElse TypeOf c.ColumnEdit Is RepositoryItemLookUpEdit
                    End If
                    dc.Name = If(c.Name <> "", c.Name, c.FieldName)
                    dc.HeaderText = c.Caption
                    dc.Width = Math.Max(c.Width, 5)
                    dc.Tag = c
                    dc.SortMode = If(TypeOf dc Is DataGridViewButtonColumn, DataGridViewColumnSortMode.NotSortable, DataGridViewColumnSortMode.Automatic)
                    g.Columns.Add(dc)
                Next
                g.ReadOnly = Not OptionsBehavior.Editable
                g.RowHeadersWidth = If(_indicatorWidth > 4, _indicatorWidth, 41)
                If RowHeight > 0 Then g.RowTemplate.Height = RowHeight
                _dirty = False
            Finally
                _building = False
            End Try
            UpdateIndicators(0, g.Rows.Count - 1)
            CheckFocus(Nothing, EventArgs.Empty)
        End Sub

        ''' <summary>Visible columns in display (VisibleIndex) order.</summary>
        Public ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Return Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
            End Get
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return If(Source Is Nothing, 0, Source.Count)
            End Get
        End Property

        ''' <summary>Index (display order) of the focused data row; negative when there is none.</summary>
        Public Property FocusedRowHandle As Integer
            Get
                If Source Is Nothing OrElse Source.Count = 0 OrElse Source.Position < 0 Then Return GridControl.InvalidRowHandle
                Return Source.Position
            End Get
            Set(value As Integer)
                If Source Is Nothing OrElse value < 0 OrElse value >= Source.Count Then Return
                Source.Position = value
                Dim g = GridControl.Grid
                If value < g.Rows.Count AndAlso g.Columns.Count > 0 Then
                    Dim cell = g.Rows(value).Cells.Cast(Of DataGridViewCell)().FirstOrDefault(Function(c) c.Visible)
                    If cell IsNot Nothing AndAlso g.CurrentCell IsNot cell Then g.CurrentCell = cell
                End If
            End Set
        End Property

        Private Function RowObject(rowHandle As Integer) As Object
            If Source Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= Source.Count Then Return Nothing
            Return Source(rowHandle)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Return TryCast(RowObject(rowHandle), DataRowView)?.Row
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        ''' <summary>The cell's value; Nothing for a column with no field name.</summary>
        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim o = RowObject(rowHandle)
            Return If(o Is Nothing OrElse String.IsNullOrEmpty(fieldName), Nothing, Loose.Member(o, fieldName))
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(FocusedRowHandle, fieldName)
        End Function

        ''' <summary>The text the grid shows for that cell (a lookup column shows its display text, others their DisplayFormat).</summary>
        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            Return DisplayText(column, GetRowCellValue(rowHandle, column.FieldName))
        End Function

        Private Shared Function DisplayText(column As GridColumn, value As Object) As String
            Dim lookup = TryCast(column?.ColumnEdit, RepositoryItemLookUpEdit)
            If lookup IsNot Nothing Then Return lookup.GetDisplayText(value)
            Return If(value Is Nothing OrElse value Is DBNull.Value, "", column.DisplayFormat.Format(value))
        End Function

        ''' <summary>Removes the focused row from its table.</summary>
        Public Sub DeleteSelectedRows()
            Dim h = FocusedRowHandle
            If h < 0 Then Return
            Dim row = GetDataRow(h)
            If row IsNot Nothing Then row.Table.Rows.Remove(row) Else Source.RemoveAt(h)
        End Sub

        ''' <summary>
        ''' Only Name, FieldName, VisibleIndex, Visible and Width are written, under a GridLayout
        ''' root, unlike DevExpress, whose layout files use a different schema holding many more
        ''' view settings, so files from one cannot be restored by the other.
        ''' </summary>
        Public Sub SaveLayoutToXml(path As String)
            Dim doc As New XDocument(New XElement("GridLayout",
                Columns.Select(Function(c) New XElement("Column", New XAttribute("Name", c.Name), New XAttribute("FieldName", c.FieldName),
                    New XAttribute("VisibleIndex", c.VisibleIndex), New XAttribute("Visible", c.Visible), New XAttribute("Width", c.Width)))))
            doc.Save(path)
        End Sub

        ''' <summary>Applies saved Visible, VisibleIndex and Width to the columns with the same Name (or FieldName).</summary>
        Public Sub RestoreLayoutFromXml(path As String)
            Dim doc = XDocument.Load(path)
            For Each x In doc.Root.Elements("Column")
                Dim name = CStr(x.Attribute("Name")), field = CStr(x.Attribute("FieldName"))
                Dim col = Columns.FirstOrDefault(Function(c) Not String.IsNullOrEmpty(name) AndAlso c.Name = name)
                If col Is Nothing AndAlso Not String.IsNullOrEmpty(field) Then col = Columns(field)
                If col Is Nothing Then Continue For
                If x.Attribute("Width") IsNot Nothing Then col.Width = CInt(x.Attribute("Width"))
                If x.Attribute("VisibleIndex") IsNot Nothing Then col.VisibleIndex = CInt(x.Attribute("VisibleIndex"))
                If x.Attribute("Visible") IsNot Nothing Then col.Visible = CBool(x.Attribute("Visible"))
            Next
            LayoutChanged()
        End Sub

        Private Sub CheckFocus(sender As Object, e As EventArgs)
            Dim h = FocusedRowHandle
            Dim o = RowObject(h)
            If TypeOf o Is DataRowView Then o = DirectCast(o, DataRowView).Row
            If FocusReported AndAlso h = _lastHandle AndAlso o Is _lastRow Then Return
            FocusReported = True
            _lastHandle = h
            _lastRow = o
            RaiseEvent FocusedRowObjectChanged(Me, New FocusedRowObjectChangedEventArgs(h, o))
        End Sub

        Private Sub UpdateIndicators(first As Integer, last As Integer)
            If GridControl Is Nothing Then Return
            Dim g = GridControl.Grid
            For i = Math.Max(first, 0) To Math.Min(last, g.Rows.Count - 1)
                Dim e As New RowIndicatorCustomDrawEventArgs(i)
                RaiseEvent CustomDrawRowIndicator(Me, e)
                If e.Info.DisplayText IsNot Nothing AndAlso Not Object.Equals(g.Rows(i).HeaderCell.Value, e.Info.DisplayText) Then g.Rows(i).HeaderCell.Value = e.Info.DisplayText
            Next
        End Sub

        Private Sub CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim c = TryCast(GridControl.Grid.Columns(e.ColumnIndex).Tag, GridColumn)
            If TypeOf c?.ColumnEdit Is RepositoryItemLookUpEdit OrElse (c IsNot Nothing AndAlso c.DisplayFormat.FormatType <> FormatType.None) Then
                e.Value = DisplayText(c, e.Value)
                e.FormattingApplied = True
            End If
        End Sub

        Private Sub CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim c = TryCast(GridControl.Grid.Columns(e.ColumnIndex).Tag, GridColumn)
            Dim be = TryCast(c?.ColumnEdit, RepositoryItemButtonEdit)
            If be Is Nothing OrElse TypeOf be Is RepositoryItemLookUpEdit Then Return
            FocusedRowHandle = e.RowIndex
            be.RaiseButtonClick(New ButtonPressedEventArgs(be.Buttons.FirstOrDefault()))
        End Sub
    End Class
End Namespace
