' Stand-in for the maker's own controls (eyaz / lannolix) that AdisyonPOS uses: an on-screen
' keyboard, a panel, and number and text boxes built on a TextBox. Only the members the program calls.

Namespace lannolix

    ' On-screen keyboard: a device-like control, not rebuilt here; a plain control.
    Public Class eklavye
        Inherits UserControl
    End Class

End Namespace

Namespace eyaz

    ' On-screen keyboard: a device-like control, not rebuilt here; a plain control.
    Public Class eklavye
        Inherits UserControl
    End Class

    Public Class eyazPanel
        Inherits Panel

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub
    End Class

    ' Colours set by Yukle: the first pair while the box has the focus, the second pair otherwise.
    Friend Class KutuRenk
        Private ReadOnly _odakYazi, _odakZemin, _yazi, _zemin As Color

        Public Sub New(odakYazi As Color, odakZemin As Color, yazi As Color, zemin As Color)
            _odakYazi = odakYazi
            _odakZemin = odakZemin
            _yazi = yazi
            _zemin = zemin
        End Sub

        Public Sub Boya(box As TextBox, odakta As Boolean)
            box.ForeColor = If(odakta, _odakYazi, _yazi)
            box.BackColor = If(odakta, _odakZemin, _zemin)
        End Sub
    End Class

    ' Number box.
    Public Class Tsayi
        Inherits UserControl

        Public WithEvents TextBox1 As New TextBox With {.Dock = DockStyle.Fill}
        Public ENT_GIT As Tsayi
        Public YUK_GIT As Tsayi
        Private _renk As KutuRenk

        Public Event xLANNOLIX_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        Public Event xLANNOLIX_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

        Public Sub New()
            Controls.Add(TextBox1)
        End Sub

        ' The number typed, read as the library reads a formatted number.
        Public ReadOnly Property D_Deger As Double
            Get
                Return Val(lannolix.V_SIL(TextBox1.Text))
            End Get
        End Property

        Public Sub Yukle(Ad As String, OnYazi As Color, OnZemin As Color, Yazi As Color, Zemin As Color, Uzunluk As Integer, Deger As String, Form As Form)
            _renk = New KutuRenk(OnYazi, OnZemin, Yazi, Zemin)
            _renk.Boya(TextBox1, TextBox1.Focused)
            TextBox1.MaxLength = Uzunluk
            TextBox1.Text = Deger
        End Sub

        Private Sub TextBox1_Enter(sender As Object, e As EventArgs) Handles TextBox1.Enter
            If _renk IsNot Nothing Then _renk.Boya(TextBox1, True)
        End Sub

        Private Sub TextBox1_Leave(sender As Object, e As EventArgs) Handles TextBox1.Leave
            If _renk IsNot Nothing Then _renk.Boya(TextBox1, False)
            RaiseEvent xLANNOLIX_LostFocus(Me, e)
        End Sub

        Private Sub TextBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBox1.MouseDown
            RaiseEvent xLANNOLIX_MouseDown(Me, e)
        End Sub

        ' Enter moves to ENT_GIT, Up arrow to YUK_GIT.
        Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
            Dim hedef As Tsayi = Nothing
            If e.KeyCode = Keys.Enter Then hedef = ENT_GIT
            If e.KeyCode = Keys.Up Then hedef = YUK_GIT
            If hedef IsNot Nothing Then
                e.SuppressKeyPress = True
                hedef.TextBox1.Focus()
            End If
        End Sub
    End Class

    ' Multiline text box.
    Public Class Tmetin
        Inherits UserControl

        Public WithEvents Metin As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True}
        Private _renk As KutuRenk

        Public Event xLANNOLIX_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Public Event xLANNOLIX_LostFocus(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            Controls.Add(Metin)
        End Sub

        Public Sub Yukle(Ad As String, OnYazi As Color, OnZemin As Color, Yazi As Color, Zemin As Color, Uzunluk As Integer, Deger As String, Form As Form)
            _renk = New KutuRenk(OnYazi, OnZemin, Yazi, Zemin)
            _renk.Boya(Metin, Metin.Focused)
            Metin.MaxLength = Uzunluk
            Metin.Text = Deger
        End Sub

        Private Sub Metin_Enter(sender As Object, e As EventArgs) Handles Metin.Enter
            If _renk IsNot Nothing Then _renk.Boya(Metin, True)
            RaiseEvent xLANNOLIX_GotFocus(Me, e)
        End Sub

        Private Sub Metin_Leave(sender As Object, e As EventArgs) Handles Metin.Leave
            If _renk IsNot Nothing Then _renk.Boya(Metin, False)
            RaiseEvent xLANNOLIX_LostFocus(Me, e)
        End Sub
    End Class

End Namespace
