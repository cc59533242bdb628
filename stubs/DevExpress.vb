' Stand-in for the DevExpress WinForms controls that AdisyonPOS uses: thin classes over the
' Windows Forms controls they resemble. Only the members the program calls.
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel

Namespace DevExpress.Utils
    ''' <summary>
    ''' Thin classes over Windows Forms controls that stand in for the DevExpress members the
    ''' program calls, passing appearance, image, tab and selection settings straight to the base
    ''' control.
    ''' </summary>
    Public Enum WordWrap
        [Default]
        Wrap
    End Enum

    ' Colours and font of a control. With an owner, setting Font, ForeColor or BackColor sets
    ' the same property on the owner at once.
    Public Class AppearanceObject
        Private ReadOnly _owner As Control
        Private _font As Font
        Private _foreColor As Color
        Private _backColor As Color

        Public Property BackColor2 As Color
        ''' <summary>
        ''' The Use flags are only stored here, and the setters below push values to the owner
        ''' whatever the flags hold, whereas in DevExpress these flags decide whether an appearance
        ''' value takes effect.
        ''' </summary>
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptionsObject

        Public Sub New(Optional owner As Control = Nothing)
            _owner = owner
        End Sub

        Public Property Font As Font
            Get
                Return If(_owner IsNot Nothing, _owner.Font, _font)
            End Get
            Set(value As Font)
                _font = value
                If _owner IsNot Nothing Then _owner.Font = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return If(_owner IsNot Nothing, _owner.ForeColor, _foreColor)
            End Get
            Set(value As Color)
                _foreColor = value
                If _owner IsNot Nothing Then _owner.ForeColor = value
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return If(_owner IsNot Nothing, _owner.BackColor, _backColor)
            End Get
            Set(value As Color)
                _backColor = value
                If _owner IsNot Nothing Then _owner.BackColor = value
            End Set
        End Property
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptionsObject
        Public Property WordWrap As WordWrap
    End Class

    Public Class FlyoutPanelOptions
        Public Property AnchorType As Win.PopupToolWindowAnchor
        Public Property AnimationType As Win.PopupToolWindowAnimation
    End Class

    Public Class BeakPanelOptions
        Public Property BackColor As Color
    End Class

    ' A panel that stays hidden until ShowPopup.
    Public Class FlyoutPanel
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property Options As New FlyoutPanelOptions
        Public ReadOnly Property OptionsBeakPanel As New BeakPanelOptions
        Public Property OwnerControl As Control

        Public Sub New()
            Appearance = New AppearanceObject(Me)
            Visible = False
        End Sub

        ' Shown large enough to hold every control in it, with a margin of 12: a control left of
        ' its box first widens the panel, which brings a right-anchored one inside.
        Public Sub ShowPopup()
            ' OwnerControl and the anchor and animation options are ignored here, so the panel
            ' just appears where it already sits, unlike DevExpress, which places the popup
            ' relative to its owner control.
            Visible = True
            BringToFront()
            For Each box As Control In Controls
                For Each c As Control In box.Controls
                    If c.Left < 0 Then Width -= c.Left
                Next
                For Each c As Control In box.Controls
                    Width = Math.Max(Width, Width - box.Width + c.Right + 12)
                    Height = Math.Max(Height, Height - box.Height + c.Bottom + 12)
                Next
            Next
        End Sub

        Public Sub HidePopup()
            Visible = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class FlyoutPanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Appearance As AppearanceObject
        Public Property FlyoutPanel As FlyoutPanel

        Public Sub New()
            Appearance = New AppearanceObject(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.Win
    Public Enum PopupToolWindowAnchor
        TopLeft
    End Enum

    Public Enum PopupToolWindowAnimation
        None
    End Enum
End Namespace

Namespace DevExpress.LookAndFeel
    ' Skin settings; kept but inert, there are no skins here.
    Public Class UserLookAndFeel
        Public Property SkinName As String
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        HotFlat
        UltraFlat
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItemPictureEdit
        Implements ISupportInitialize

        Public Property BorderStyle As BorderStyles

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            Appearance = New AppearanceObject(Me)
        End Sub

        Public Property BackgroundImageStore As Image
            Get
                Return BackgroundImage
            End Get
            Set(value As Image)
                BackgroundImage = value
            End Set
        End Property

        Public Property BackgroundImageLayoutStore As ImageLayout
            Get
                Return BackgroundImageLayout
            End Get
            Set(value As ImageLayout)
                BackgroundImageLayout = value
            End Set
        End Property
    End Class

    ' Sets the image of the button it belongs to.
    Public Class ButtonImageOptions
        Private ReadOnly _owner As Button

        Public Sub New(owner As Button)
            _owner = owner
        End Sub

        Public Property Image As Image
            Get
                Return _owner.Image
            End Get
            Set(value As Image)
                _owner.Image = value
                ' Image beside the text rather than drawn over it.
                _owner.TextImageRelation = TextImageRelation.ImageBeforeText
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button

        Private _buttonStyle As BorderStyles

        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public ReadOnly Property ImageOptions As ButtonImageOptions
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            Appearance = New AppearanceObject(Me)
            ImageOptions = New ButtonImageOptions(Me)
        End Sub

        ' UltraFlat and HotFlat give a flat button, the others a standard one.
        Public Property ButtonStyle As BorderStyles
            Get
                Return _buttonStyle
            End Get
            Set(value As BorderStyles)
                _buttonStyle = value
                FlatStyle = If(value = BorderStyles.UltraFlat OrElse value = BorderStyles.HotFlat, FlatStyle.Flat, FlatStyle.Standard)
            End Set
        End Property
    End Class

    Public Class ListBoxControl
        Inherits ListBox

        ' An index outside the list selects nothing, as the program expects of this control.
        Public Shadows Sub SetSelected(ByVal index As Integer, ByVal value As Boolean)
            If index >= 0 AndAlso index < Items.Count Then MyBase.SetSelected(index, value)
        End Sub
    End Class

    ' A picture box whose EditValue is its image, scaled to fit.
    Public Class PictureEdit
        Inherits PictureBox

        Public ReadOnly Property Properties As New Repository.RepositoryItemPictureEdit

        Public Sub New()
            SizeMode = PictureBoxSizeMode.Zoom
        End Sub

        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(value As Object)
                ' A byte array or any other value that is not an Image clears the picture in this
                ' stub, whereas the DevExpress PictureEdit also accepts image bytes as its
                ' EditValue.
                Image = TryCast(value, Image)
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Class XtraTabControl
        Inherits TabControl

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property
    End Class

    Public Class XtraTabPage
        Inherits TabPage
    End Class
End Namespace
