' Part of the stand-in for the DevExpress WinForms controls (written for GalneVik; not DevExpress code).
' Shared enums and plain option/appearance classes named by the designers.
Imports System.ComponentModel
Imports System.Drawing

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum
    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum
    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum
    Public Enum ToolTipAnchor
        [Default]
        [Object]
        Cursor
    End Enum
    Public Enum GroupStyle
        [Default]
        Title
    End Enum
    Public Enum GroupElementLocation
        [Default]
        BeforeText
        AfterText
    End Enum

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class
    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class
    Public Class AppearanceObject
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public ReadOnly Property Options As New AppearanceOptions()
        Public ReadOnly Property TextOptions As New TextOptions()
    End Class
    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class
    Public Class KeyShortcut
        Public Sub New(key As System.Windows.Forms.Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As System.Windows.Forms.Keys
    End Class
    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        ''' <summary>The value's text through FormatString in the current culture, when FormatType fits the value.</summary>
        Friend Function Format(value As Object) As String
            Dim fits As Boolean
            Select Case FormatType
                Case FormatType.DateTime : fits = TypeOf value Is Date
                Case FormatType.Numeric : fits = TypeOf value IsNot Date AndAlso TypeOf value Is IFormattable
            End Select
            If Not fits OrElse FormatString = "" Then Return Convert.ToString(value)
            Return DirectCast(value, IFormattable).ToString(FormatString, Globalization.CultureInfo.CurrentCulture)
        End Function
    End Class
End Namespace

Namespace DevExpress.Utils.Drawing
    Public Enum ImageLayoutMode
        [Default]
        Stretch
        Squeeze
        ZoomInside
    End Enum
End Namespace

Namespace DevExpress.Utils.Behaviors
    Public Class BehaviorManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Class DXSkinColors
        Public Class ForeColors
            ''' <summary>
            ''' Critical is fixed to Firebrick in this stub, whereas DevExpress DXSkinColors values
            ''' follow the active skin.
            ''' </summary>
            Public Shared ReadOnly Property Critical As Color = Color.Firebrick
        End Class
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum
End Namespace

Namespace DevExpress.Data.Mask
    ''' <summary>Marker type: a TextEdit whose MaskManagerType is this keeps a Decimal EditValue.</summary>
    Public Class NumericMaskManager
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking2010
    Public Enum ButtonStyle
        PushButton
        CheckButton
    End Enum
    Public Class BaseButtonEventArgs
        Inherits EventArgs
        Public Sub New(button As DevExpress.XtraEditors.ButtonPanel.IBaseButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As DevExpress.XtraEditors.ButtonPanel.IBaseButton
    End Class
End Namespace
