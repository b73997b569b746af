' Part of the stand-in for the DevExpress WinForms controls (written for GalneVik; not DevExpress code).
' Forms, message box, labels, buttons, panels, group boxes, tabs and the image slider.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form
        ''' <summary>
        ''' IconOptions images are only stored here. Nothing copies them to the form's Icon, while
        ''' DevExpress's XtraForm shows IconOptions.Image as the window icon.
        ''' </summary>
        Public ReadOnly Property IconOptions As New FormIconOptions()

        ''' <summary>A key that is the ItemShortcut of a shown, enabled bar item clicks that item, whichever control has focus.</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Dim item = ShownBarItems(Me).FirstOrDefault(Function(i) i.Enabled AndAlso i.ItemShortcut IsNot Nothing AndAlso i.ItemShortcut.Key = keyData)
            If item Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
            item.PerformClick()
            Return True
        End Function

        Private Shared Iterator Function ShownBarItems(parent As Control) As IEnumerable(Of DevExpress.XtraBars.BarItem)
            For Each c As Control In parent.Controls
                If Not c.Visible Then Continue For
                If TypeOf c Is ToolStrip Then
                    For Each b In DirectCast(c, ToolStrip).Items.OfType(Of ToolStripButton)()
                        If b.Available AndAlso TypeOf b.Tag Is DevExpress.XtraBars.BarItem Then Yield DirectCast(b.Tag, DevExpress.XtraBars.BarItem)
                    Next
                End If
                For Each i In ShownBarItems(c)
                    Yield i
                Next
            Next
        End Function
    End Class
    Public Class FormIconOptions
        Public Property Image As Image
        Public Property LargeImage As Image
    End Class

    Public NotInheritable Class XtraMessageBox
        Private Sub New()
        End Sub
        ''' <summary>Shows a modal XtraMessageBoxForm and returns the answer clicked.</summary>
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Using f As New XtraMessageBoxForm(text, caption, buttons, icon)
                Return f.ShowDialog()
            End Using
        End Function
    End Class

    Public Class XtraMessageBoxForm
        Inherits XtraForm
        ''' <summary>
        ''' The icon argument is ignored here, so the box shows no icon, while DevExpress's
        ''' XtraMessageBox shows the matching icon. The button captions below are also fixed
        ''' strings, while DevExpress takes them from its localizer.
        ''' </summary>
        Public Sub New(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon)
            MessageText = If(text, "")
            Me.Text = If(caption, "")
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False
            Dim answers As New List(Of KeyValuePair(Of String, DialogResult))
            Dim add = Sub(t As String, r As DialogResult) answers.Add(New KeyValuePair(Of String, DialogResult)(t, r))
            Select Case buttons
                Case MessageBoxButtons.OKCancel : add("Tamam", DialogResult.OK) : add("İptal", DialogResult.Cancel)
                Case MessageBoxButtons.YesNo : add("Evet", DialogResult.Yes) : add("Hayır", DialogResult.No)
                Case MessageBoxButtons.YesNoCancel : add("Evet", DialogResult.Yes) : add("Hayır", DialogResult.No) : add("İptal", DialogResult.Cancel)
                Case MessageBoxButtons.RetryCancel : add("Yeniden Dene", DialogResult.Retry) : add("İptal", DialogResult.Cancel)
                Case MessageBoxButtons.AbortRetryIgnore : add("Durdur", DialogResult.Abort) : add("Yeniden Dene", DialogResult.Retry) : add("Yoksay", DialogResult.Ignore)
                Case Else : add("Tamam", DialogResult.OK)
            End Select
            Dim lbl As New LabelControl With {.Text = MessageText, .AutoSize = True, .MaximumSize = New Size(460, 0), .Location = New Point(16, 18)}
            Controls.Add(lbl)
            Dim textSize = lbl.GetPreferredSize(New Size(460, 0))
            Dim top = 18 + Math.Max(textSize.Height, 20) + 18
            Dim width = Math.Max(textSize.Width + 40, answers.Count * 96 + 24)
            ClientSize = New Size(width, top + 40)
            Dim x = width - answers.Count * 96
            For Each a In answers
                Dim b As New SimpleButton With {.Text = a.Key, .DialogResult = a.Value, .Size = New Size(88, 26), .Location = New Point(x, top)}
                Controls.Add(b)
                If AcceptButton Is Nothing Then AcceptButton = b
                If a.Value = DialogResult.Cancel OrElse a.Value = DialogResult.No Then CancelButton = b
                x += 96
            Next
        End Sub
        Public ReadOnly Property MessageText As String
    End Class

    ''' <summary>Button drawn here, since Mono leaves out the text of short buttons.</summary>
    Friend Class SmallButton
        Inherits Button
        Public Sub New()
            TabStop = False
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(SystemColors.Control)
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            If Image IsNot Nothing Then
                e.Graphics.DrawImage(Image, (Width - Image.Width) \ 2, (Height - Image.Height) \ 2)
            Else
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, SystemColors.GrayText),
                        TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            End If
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
    End Class

    Public Class ImageOptionsHolder
        Public Property Image As Image
    End Class

    Public Class SimpleButton
        Inherits Button
        ''' <summary>
        ''' ImageOptions.Image is stored but never drawn on the button here. DevExpress's
        ''' SimpleButton paints that image on the button.
        ''' </summary>
        Public ReadOnly Property ImageOptions As New ImageOptionsHolder()
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        ''' <summary>
        ''' BorderStyle is stored but never read, so the panel draws the same way for every value.
        ''' DevExpress's PanelControl paints the border this property names.
        ''' </summary>
        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SeparatorControl
        Inherits Control
        Implements ISupportInitialize
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim y = ClientSize.Height \ 2
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, y, ClientSize.Width, y)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel with a caption header; CustomHeaderButtons show as buttons in the header.</summary>
    Public Class GroupControl
        Inherits PanelControl
        Private Const HeaderHeight As Integer = 21
        Private ReadOnly _headerButtons As New List(Of Button)
        Public Sub New()
            Padding = New Padding(2, HeaderHeight + 2, 2, 2)
            CustomHeaderButtons.Changed = AddressOf LayoutHeader
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub
        ''' <summary>
        ''' The caption image is never painted, and CustomHeaderButtonsLocation and GroupStyle below
        ''' are stored but ignored. Header buttons always follow the caption text and show only
        ''' their Caption, while DevExpress places them by the location setting and can draw their
        ''' images.
        ''' </summary>
        Public ReadOnly Property CaptionImageOptions As New ImageOptionsHolder()
        Public ReadOnly Property CustomHeaderButtons As New NotifyingCollection(Of ButtonPanel.IBaseButton)()
        Public Property CustomHeaderButtonsLocation As GroupElementLocation
        Public Property GroupStyle As GroupStyle
        Public Event CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs)

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                LayoutHeader()
                Invalidate()
            End Set
        End Property

        Private Sub LayoutHeader()
            For Each b In _headerButtons
                Controls.Remove(b)
                b.Dispose()
            Next
            _headerButtons.Clear()
            Dim x = 8 + TextRenderer.MeasureText(If(Text, ""), Font).Width + 8
            For Each hb In CustomHeaderButtons
                Dim target = hb
                Dim btn As New SmallButton With {.Text = hb.Properties.Caption, .Height = HeaderHeight - 2, .Top = 1, .Left = x,
                    .Visible = hb.Properties.Visible, .Enabled = hb.Properties.Enabled}
                btn.Width = TextRenderer.MeasureText(btn.Text, btn.Font).Width + 20
                x += btn.Width + 4
                AddHandler btn.Click, Sub() RaiseEvent CustomButtonClick(Me, New DevExpress.XtraBars.Docking2010.BaseButtonEventArgs(target))
                _headerButtons.Add(btn)
                Controls.Add(btn)
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim header As New Rectangle(0, 0, ClientSize.Width, HeaderHeight)
            e.Graphics.FillRectangle(SystemBrushes.ControlLight, header)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            TextRenderer.DrawText(e.Graphics, Text, New Font(Font, FontStyle.Bold), New Rectangle(6, 0, ClientSize.Width - 6, HeaderHeight),
                    ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.ButtonPanel
    Public Class ButtonProperties
        Public Property Caption As String = ""
        Public Property Tag As Object
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
    End Class
    Public Interface IBaseButton
        ReadOnly Property Properties As ButtonProperties
    End Interface
End Namespace

Namespace DevExpress.XtraEditors.ButtonsPanelControl
    Public Class ButtonImageOptions
        Public Property Image As Image
    End Class
    Public Class GroupBoxButton
        Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton
        ''' <summary>
        ''' Only caption, enabled, visible and tag are kept. The width, image, style, tool tip,
        ''' checked state and group index arguments are dropped, though DevExpress's GroupBoxButton
        ''' uses them.
        ''' </summary>
        Public Sub New(caption As String, useCaption As Boolean, imageOptions As ButtonImageOptions, style As DevExpress.XtraBars.Docking2010.ButtonStyle,
                toolTip As String, width As Integer, enabled As Boolean, superTip As Object, visible As Boolean,
                checked As Boolean, useImage As Boolean, tag As Object, groupIndex As Integer)
            Properties.Caption = caption
            Properties.Enabled = enabled
            Properties.Visible = visible
            Properties.Tag = tag
        End Sub
        Public ReadOnly Property Properties As New DevExpress.XtraEditors.ButtonPanel.ButtonProperties() Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton.Properties
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    ''' <summary>Shows one image of Images at a time (click to go to the next one).</summary>
    Public Class ImageSlider
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly _box As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}
        Private _index As Integer = -1
        Public Sub New()
            Controls.Add(_box)
            Images.Changed = Sub() CurrentImageIndex = If(Images.Count = 0, -1, Math.Min(Math.Max(_index, 0), Images.Count - 1))
            AddHandler _box.Click, Sub() If Images.Count > 0 Then CurrentImageIndex = (_index + 1) Mod Images.Count
        End Sub
        Public ReadOnly Property Images As New NotifyingCollection(Of Image)()
        ''' <summary>
        ''' LayoutMode is never read here. Images are always zoomed to fit, whatever mode is set.
        ''' </summary>
        Public Property LayoutMode As DevExpress.Utils.Drawing.ImageLayoutMode
        Public Property CurrentImageIndex As Integer
            Get
                Return _index
            End Get
            Set(value As Integer)
                _index = If(value >= 0 AndAlso value < Images.Count, value, If(Images.Count = 0, -1, _index))
                _box.Image = If(_index >= 0, Images(_index), Nothing)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XtraTabPage
        Inherits TabPage
        Private _visible As Boolean = True, _home As TabControl, _homeIndex As Integer
        ''' <summary>
        ''' The tab image set through ImageOptions is never shown on the tab header in this stub.
        ''' </summary>
        Public ReadOnly Property ImageOptions As New DevExpress.XtraEditors.ImageOptionsHolder()
        ''' <summary>False takes the page out of its tab control; True puts it back.</summary>
        Public Property PageVisible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If value = _visible Then Return
                _visible = value
                ' Hiding removes the page from TabPages here, so its Parent becomes Nothing and
                ' later pages shift down one index. DevExpress keeps a hidden page in TabPages and
                ' only hides its header.
                If Not value Then
                    _home = TryCast(Parent, TabControl)
                    If _home IsNot Nothing Then
                        _homeIndex = _home.TabPages.IndexOf(Me)
                        _home.TabPages.Remove(Me)
                    End If
                ElseIf _home IsNot Nothing Then
                    _home.TabPages.Insert(Math.Min(_homeIndex, _home.TabPages.Count), Me)
                End If
            End Set
        End Property
    End Class
End Namespace
