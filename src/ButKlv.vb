''' <summary>
''' The number pad: digits, the decimal separator, back-space and clear, typed into the TextBox1
''' of the eyaz.Tsayi on the same form that last had the focus.
''' </summary>
Public Class ButKlv

    Private Hedef As TextBox
    Private Ayrac As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

    Private Sub ButKlv_Load(sender As Object, e As EventArgs) Handles Me.Load
        btnAyrac.Text = Ayrac
        Dim f As Form = FindForm()
        If f IsNot Nothing Then Bagla(f)
    End Sub

    Private Sub Bagla(ByVal Ust As Control)
        For Each c As Control In Ust.Controls
            If TypeOf c Is eyaz.Tsayi Then AddHandler CType(c, eyaz.Tsayi).TextBox1.Enter, AddressOf Kutu_Enter
            Bagla(c)
        Next
    End Sub

    Private Sub Kutu_Enter(sender As Object, e As EventArgs)
        Hedef = CType(sender, TextBox)
    End Sub

    Private Sub Tus_Click(sender As Object, e As EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click,
            btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btnAyrac.Click, btnGeri.Click, btnC.Click
        If Hedef Is Nothing Then Exit Sub
        If sender Is btnC Then
            Hedef.Text = ""
        ElseIf sender Is btnGeri Then
            If Hedef.SelectionLength > 0 Then
                Hedef.SelectedText = ""
            ElseIf Hedef.Text.Length > 0 Then
                Hedef.Text = Hedef.Text.Substring(0, Hedef.Text.Length - 1)
            End If
        Else
            Dim Tus As String = CType(sender, Button).Text
            ' A selection (a box whose text was selected on entering) is replaced; otherwise the key
            ' is appended, and a second separator is ignored.
            If Hedef.SelectionLength > 0 Then
                Hedef.SelectedText = Tus
            ElseIf Not (sender Is btnAyrac AndAlso Hedef.Text.Contains(Ayrac)) Then
                Hedef.Text &= Tus
            End If
        End If
        Hedef.SelectionStart = Hedef.Text.Length
        Hedef.SelectionLength = 0
    End Sub

End Class
