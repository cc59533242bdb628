' Lets the user view and edit a note, either on one men_adisyonmas record or on one men_adisyon
' line, chosen by FormTur. FormTur and txtAck.Tag must both be set before the form loads, because
' Load and save read the record key from them. Load fills txtAck with the stored note, and save
' writes it back and hides the form only on success.
Imports lannolix

Public Class FAdsAck
    Public FormTur As String
    Private Sub btnCikis_Click(sender As Object, e As EventArgs) Handles btnCikis.Click
        ' Hides rather than closes, so the form instance and its FormTur and Tag stay set for the
        ' next show.
        Me.Hide()
    End Sub

    Private Sub btnAra_Click(sender As Object, e As EventArgs) Handles btnAra.Click
        ' Empties the text and then runs the save, which stores an empty note.
        txtAck.Text = ""
        btnKaydet.PerformClick()
    End Sub

    Private Sub btnKaydet_Click(sender As Object, e As EventArgs) Handles btnKaydet.Click
        Dim sql As String = ""

        If Me.FormTur = "Adisyon" Then
            ' Doubling single quotes keeps apostrophes inside the N'...' Unicode literal, and Val
            ' gives 0 for a non-numeric Tag.
            sql = "UPDATE " & KUL.tfrm & "men_adisyonmas SET a_not = N'" & txtAck.Text.Replace("'", "''") & "' WHERE a_id =" & Val(txtAck.Tag)

            If SQL_KOS(sql, False) = True Then
                Me.Hide()
            Else
                MKUTU("Açıklama Düzeltilemedi", "T", "Uyarı")
            End If
        Else
            ' Tag holds three comma-separated keys. For example, "12,3,5" gives a_mid 12,
            ' a_master_id 3 and a_sira 5, and fewer than three parts makes s(1) or s(2) throw.
            Dim s() As String = txtAck.Tag.ToString.Split(","c)
            sql = ""
            sql = "UPDATE " & KUL.tfrm & "men_adisyon"
            sql &= " SET "
            sql &= " a_not = N'" & txtAck.Text.Replace("'", "''") & "'"
            sql &= " WHERE a_mid =" & Val(s(0))
            sql &= " AND a_master_id =" & Val(s(1))
            sql &= " AND a_sira =" & Val(s(2))

            If SQL_KOS(sql, False) = True Then
                Me.Hide()
            Else
                MKUTU("Not Düzeltilemedi", "T", "Uyarı")
            End If
        End If
    End Sub

    Private Sub FAdsAck_Load(sender As Object, e As EventArgs) Handles Me.Load
        Lisan_Yukle("AdisyonPOS", Me)

        If Me.FormTur = "Adisyon" Then
            txtAck.Text = VT_BILGI(KUL.tfrm & "men_adisyonmas", "a_id", "a_not", Val(txtAck.Tag))

            Me.Text = "Adisyon Mesajı"
        Else
            Dim sqlEk As String
            Dim s() As String = txtAck.Tag.ToString.Split(","c)
            Dim ses As DataTable

            sqlEk = "SELECT a_not FROM " & KUL.tfrm & "men_adisyon"
            sqlEk &= " WHERE a_mid =" & Val(s(0))
            sqlEk &= " AND a_master_id =" & Val(s(1))
            sqlEk &= " AND a_sira =" & Val(s(2))

            ses = SQL_TABLO(sqlEk, "T", False, False, False)

            ' Takes a_not from the first returned row.
            txtAck.Text = NULA(ses, 0, "a_not")
            Me.Text = "Ürün Detay Bilgisi"
        End If
    End Sub
End Class
