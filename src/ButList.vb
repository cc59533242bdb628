''' <summary>
''' The features panel: one pButton (Tip G2) per DTX row; a tap adds the feature's a_adi to the
''' line's note in TextBox1.
''' </summary>
Public Class ButList

    ' The features offered (a_sid, a_kod, a_adi), set before Yukle_0Sifir.
    Public DTX As DataTable

    Private ReadOnly Yazi As New Font("Tahoma", 10)

    ' Builds the buttons afresh from DTX.
    Public Sub Yukle_0Sifir()
        For Each c As Control In FlowLayoutPanel1.Controls.Cast(Of Control).ToList
            c.Dispose()
        Next
        FlowLayoutPanel1.Controls.Clear()
        If DTX Is Nothing Then Exit Sub
        For i As Integer = 0 To DTX.Rows.Count - 1
            Dim b As New pButton With {.Size = New Size(120, 50)}
            b.Yukle("G2", DTX.Rows(i)("a_adi").ToString, i, Yazi, Color.Empty, Color.Empty)
            AddHandler b.XLB_Click, AddressOf Ozellik_Click
            FlowLayoutPanel1.Controls.Add(b)
        Next
    End Sub

    ' The sender is the pButton's inner control; its parent holds the feature's name in Metin.
    Private Sub Ozellik_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim Ad As String = CType(CType(sender, Control).Parent, pButton).Metin
        If TextBox1.Text.Trim = "" Then
            TextBox1.Text = Ad
        Else
            TextBox1.Text &= ", " & Ad
        End If
    End Sub

End Class
