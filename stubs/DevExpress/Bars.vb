' Part of the stand-in for the DevExpress WinForms controls (written for GalneVik; not DevExpress code).
' Bar items, bar manager/bars (tool strips) and the ribbon (a tool strip of its page groups).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraBars
    Public Enum BarLinkUserDefines
        None
        PaintStyle
    End Enum
    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    Public Class BarShortcut
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    Public Class BarItemImageOptions
        Friend Changed As Action
        Private _image, _large As Image
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Changed?.Invoke()
            End Set
        End Property
        Public Property LargeImage As Image
            Get
                Return _large
            End Get
            Set(value As Image)
                _large = value
                Changed?.Invoke()
            End Set
        End Property
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As Object)
            Me.Item = item
            Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As Object
    End Class
    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class BarItem
        Inherits Component
        Private _caption As String = "", _enabled As Boolean = True
        Private ReadOnly _shown As New List(Of KeyValuePair(Of ToolStripButton, Boolean))
        Public Sub New()
            ImageOptions.Changed = AddressOf Refresh
        End Sub
        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property ItemShortcut As BarShortcut
        Public Property RibbonStyle As DevExpress.XtraBars.Ribbon.RibbonItemStyles
        Public ReadOnly Property ImageOptions As New BarItemImageOptions()
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                Refresh()
            End Set
        End Property
        ''' <summary>Disabled items ignore clicks; their shown buttons are disabled too.</summary>
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Refresh()
            End Set
        End Property
        Public Event ItemClick As ItemClickEventHandler
        ''' <summary>Raises ItemClick (only when Enabled), as a click on a shown button does.</summary>
        Public Sub PerformClick()
            If _enabled Then RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, Nothing))
        End Sub
        ''' <summary>Makes a tool strip button that shows and clicks this item.</summary>
        Friend Function CreateButton(large As Boolean) As ToolStripButton
            Dim b As New ToolStripButton() With {.Tag = Me}
            If large Then
                b.TextImageRelation = TextImageRelation.ImageAboveText
                b.ImageScaling = ToolStripItemImageScaling.None
            End If
            AddHandler b.Click, Sub() PerformClick()
            _shown.Add(New KeyValuePair(Of ToolStripButton, Boolean)(b, large))
            Refresh()
            Return b
        End Function
        Friend Sub Forget(b As ToolStripItem)
            _shown.RemoveAll(Function(kv) kv.Key Is b)
        End Sub
        Private Sub Refresh()
            For Each kv In _shown
                kv.Key.Text = _caption
                kv.Key.Enabled = _enabled
                kv.Key.Image = If(kv.Value AndAlso ImageOptions.LargeImage IsNot Nothing, ImageOptions.LargeImage, ImageOptions.Image)
                kv.Key.DisplayStyle = If(kv.Key.Image Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText)
            Next
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class LinkPersistInfo
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.Item = item
            Me.PaintStyle = paintStyle
        End Sub
        ''' <summary>
        ''' In this stub keyTip, mostRecentlyUsed, width and glyph are accepted but not stored, and
        ''' both constructors ignore userDefine. DevExpress keeps these settings on the link.
        ''' </summary>
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, keyTip As String, beginGroup As Boolean, visible As Boolean,
                mostRecentlyUsed As Boolean, width As Integer, glyph As Image, paintStyle As BarItemPaintStyle)
            Me.New(userDefine, item, paintStyle)
            Me.BeginGroup = beginGroup
            Me.Visible = visible
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property PaintStyle As BarItemPaintStyle
        Public Property BeginGroup As Boolean
        Public Property Visible As Boolean = True
    End Class

    ''' <summary>
    ''' These options are only stored here and nothing in this stub reads them. In DevExpress they
    ''' change how the bar behaves and is drawn.
    ''' </summary>
    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
    End Class

    ''' <summary>A tool strip showing its linked items as buttons.</summary>
    Public Class Bar
        Inherits Component
        Friend ReadOnly Strip As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top}
        Private _visible As Boolean = True
        Public Sub New()
            LinksPersistInfo.Added = Sub(link)
                If link.BeginGroup AndAlso Strip.Items.Count > 0 Then Strip.Items.Add(New ToolStripSeparator())
                Dim b = link.Item.CreateButton(False)
                b.Visible = link.Visible
                Strip.Items.Add(b)
            End Sub
        End Sub
        Public Property BarName As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property Manager As BarManager
        Public ReadOnly Property LinksPersistInfo As New NotifyingCollection(Of LinkPersistInfo)()
        Public ReadOnly Property OptionsBar As New BarOptions()
        Public Property Text As String
            Get
                Return Strip.Text
            End Get
            Set(value As String)
                Strip.Text = value
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Strip.Visible = value
                If TypeOf Strip.Parent Is BarDockControl Then Strip.Parent.Visible = value
            End Set
        End Property
    End Class

    Public Class BarDockControl
        Inherits Panel
        Private _manager As BarManager
        Public Property Manager As BarManager
            Get
                Return _manager
            End Get
            Set(value As BarManager)
                _manager = value
                value?.PlaceBars()
            End Set
        End Property
        Protected Overrides Sub OnDockChanged(e As EventArgs)
            MyBase.OnDockChanged(e)
            _manager?.PlaceBars()
        End Sub
    End Class

    ''' <summary>Places its bars at the top of Form (inside the top BarDockControl when there is one).</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Private _form As Control
        Public Sub New()
            Bars.Changed = AddressOf PlaceBars
            DockControls.Changed = AddressOf PlaceBars
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub
        Public ReadOnly Property Bars As New NotifyingCollection(Of Bar)()
        Public ReadOnly Property Items As New NotifyingCollection(Of BarItem)()
        Public ReadOnly Property DockControls As New NotifyingCollection(Of BarDockControl)()
        Public Property MainMenu As Bar
        Public Property MaxItemId As Integer
        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                PlaceBars()
            End Set
        End Property
        Friend Sub PlaceBars()
            Dim host As Control = DockControls.FirstOrDefault(Function(d) d.Dock = DockStyle.Top)
            If host Is Nothing Then host = _form
            If host Is Nothing Then Return
            For Each b In Bars
                b.Manager = Me
                If b.Strip.Parent IsNot host Then host.Controls.Add(b.Strip)
                b.Strip.Dock = If(TypeOf host Is BarDockControl, DockStyle.Fill, DockStyle.Top)
                If TypeOf host Is BarDockControl Then host.Visible = b.Visible
            Next
        End Sub
        ''' <summary>
        ''' DevExpress uses BeginInit and EndInit to hold back layout until initialization ends.
        ''' Here both do nothing, and every change to Bars, DockControls or Form places the bars at
        ''' once.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon
    Public Enum RibbonItemStyles
        [Default]
        Large
        SmallWithText
        SmallWithoutText
        All
    End Enum
    Public Enum ShowPageHeadersMode
        [Default]
        Show
        Hide
        ShowOnMultiplePages
    End Enum
    Public Enum RibbonQuickAccessToolbarLocation
        [Default]
        Above
        Below
        Hidden
    End Enum

    Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm
        Public Property Ribbon As RibbonControl
    End Class

    Public Class RibbonPageGroupItemLinkCollection
        Friend ReadOnly Links As New List(Of KeyValuePair(Of BarItem, Boolean))
        Friend Changed As Action
        Public Sub Add(item As BarItem)
            Add(item, False)
        End Sub
        Public Sub Add(item As BarItem, beginGroup As Boolean)
            Links.Add(New KeyValuePair(Of BarItem, Boolean)(item, beginGroup))
            Changed?.Invoke()
        End Sub
    End Class

    Public Class RibbonPageGroup
        Friend Page As RibbonPage
        Public Sub New()
            ItemLinks.Changed = Sub() Page?.Ribbon?.Rebuild()
        End Sub
        Public Property Name As String = ""
        Public Property AllowTextClipping As Boolean = True
        Public ReadOnly Property ItemLinks As New RibbonPageGroupItemLinkCollection()
    End Class

    Public Class RibbonPage
        Friend Ribbon As RibbonControl
        Public Sub New()
            Groups.Added = Sub(g) g.Page = Me
            Groups.Changed = Sub() Ribbon?.Rebuild()
        End Sub
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public ReadOnly Property Groups As New NotifyingCollection(Of RibbonPageGroup)()
    End Class

    Public Class RibbonToolbar
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    ''' <summary>Docked on top: a line of page captions and a tool strip with the pages' group item links as large buttons.</summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly _headers As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top}
        Private ReadOnly _strip As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Fill, .ImageScalingSize = New Size(32, 32)}
        Public Sub New()
            Dock = DockStyle.Top
            Height = 100
            Controls.Add(_strip)
            Controls.Add(_headers)
            Pages.Added = Sub(p) p.Ribbon = Me
            Pages.Changed = AddressOf Rebuild
        End Sub
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem()
        Public ReadOnly Property Items As New NotifyingCollection(Of BarItem)()
        Public ReadOnly Property Pages As New NotifyingCollection(Of RibbonPage)()
        Public ReadOnly Property Toolbar As New RibbonToolbar()
        Public Property MaxItemId As Integer
        Public Property AllowMdiChildButtons As Boolean = True
        Public Property AllowMinimizeRibbon As Boolean = True
        Public Property ShowApplicationButton As DefaultBoolean
        Public Property ShowDisplayOptionsMenuButton As DefaultBoolean
        Public Property ShowExpandCollapseButton As DefaultBoolean
        Public Property ShowPageHeadersInFormCaption As DefaultBoolean
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property ToolbarLocation As RibbonQuickAccessToolbarLocation

        ''' <summary>
        ''' All pages' groups go into one strip, with the page captions as plain bold labels. This
        ''' differs from DevExpress RibbonControl, which shows page tabs and only the selected
        ''' page's groups.
        ''' </summary>
        Friend Sub Rebuild()
            _headers.Items.Clear()
            For Each old In _strip.Items.OfType(Of ToolStripButton)().ToList()
                DirectCast(old.Tag, BarItem).Forget(old)
            Next
            _strip.Items.Clear()
            For Each p In Pages
                _headers.Items.Add(New ToolStripLabel(p.Text) With {.Font = New Font(_headers.Font, FontStyle.Bold)})
                For Each g In p.Groups
                    If _strip.Items.Count > 0 Then _strip.Items.Add(New ToolStripSeparator())
                    For Each link In g.ItemLinks.Links
                        If link.Value AndAlso _strip.Items.Count > 0 Then _strip.Items.Add(New ToolStripSeparator())
                        _strip.Items.Add(link.Key.CreateButton(True))
                    Next
                Next
            Next
        End Sub
        ''' <summary>
        ''' Empty here, unlike DevExpress, where the pair defers ribbon updates until EndInit. In
        ''' this stub each change to Pages, Groups or ItemLinks rebuilds at once.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
