''' <summary>
''' A table on the venue map. The caller fills the labels, puts the table id on LABEL_masa.Tag and
''' sets BackColor to the table's status colour (the labels are transparent).
''' </summary>
Public Class xpmasa

    ' A click anywhere on the table; the sender is LABEL_masa, whose Tag holds the table id.
    Public Event X_Click(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub Masa_Click(sender As Object, e As EventArgs) Handles Me.Click, TableLayoutPanel1.Click, LABEL_masa.Click,
            Label_ustsol.Click, Label_ustsag.Click, Label_altsol.Click, Label_altsag.Click, xp_bilgi.Click
        RaiseEvent X_Click(LABEL_masa, e)
    End Sub

End Class
