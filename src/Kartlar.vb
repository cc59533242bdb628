Imports lannolix

''' <summary>
''' The pick-a-row dialog. KTUR says which rows: "MASA" (the branch's tables other than Gelen_ID),
''' "URUNIPTAL" (cancel reasons), "BANKA", "PERSONEL" (users), "DOVIZ", "CARI" and "ADISYON" (the
''' open bills of table Gelen_ID, named by their id). After ShowDialog K_ID/K_AD hold the picked
''' row, K_ID 0 when the dialog was closed without a pick.
''' </summary>
Public Class Kartlar

    Public KTUR As String = ""
    Public Gelen_ID As Long = 0
    Public K_ID As Long = 0
    Public K_AD As String = ""

    Private Sub Kartlar_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim sq As String = ""
        Select Case KTUR
            Case "MASA"
                sq = "SELECT a_id, a_adi FROM " & KUL.tfrm & "men_masa WHERE a_sube = @1 AND a_id <> @0 ORDER BY a_sira"
                Me.Text = "Masa Seçiniz"
            Case "URUNIPTAL"
                sq = "SELECT a_id, a_adi FROM " & KUL.tfrm & "men_iptalneden ORDER BY a_id"
                Me.Text = "İptal Nedeni Seçiniz"
            Case "BANKA"
                sq = "SELECT a_id, a_adi FROM " & KUL.tfrm & "banka ORDER BY a_adi"
                Me.Text = "Banka Seçiniz"
            Case "PERSONEL"
                sq = "SELECT a_id, a_adi FROM tbl_user ORDER BY a_adi"
                Me.Text = "Personel Seçiniz"
            Case "DOVIZ"
                sq = "SELECT a_id, a_adi FROM " & KUL.tfrm & "doviz ORDER BY a_id"
                Me.Text = "Döviz Seçiniz"
            Case "CARI"
                sq = "SELECT a_id, a_adi FROM " & KUL.tfrm & "cari ORDER BY a_adi"
                Me.Text = "Cari Seçiniz"
            Case "ADISYON"
                sq = "SELECT a_id, a_id AS a_adi FROM " & KUL.tfrm & "men_adisyonmas WHERE a_mid = @0 AND a_durum = 0 ORDER BY a_id"
                Me.Text = "Adisyon Seçiniz"
        End Select

        lstKart.DisplayMember = "a_adi"
        lstKart.ValueMember = "a_id"
        lstKart.DataSource = SQL_TABLO(sq, New Object() {Gelen_ID, General.SubeLocal.Id})
    End Sub

    Private Sub btnSec_Click(sender As Object, e As EventArgs) Handles btnSec.Click, lstKart.DoubleClick
        If lstKart.SelectedIndex < 0 Then Exit Sub
        Dim r As DataRowView = CType(lstKart.SelectedItem, DataRowView)
        K_ID = CLng(r("a_id"))
        K_AD = r("a_adi").ToString
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnVazgec_Click(sender As Object, e As EventArgs) Handles btnVazgec.Click
        K_ID = 0
        K_AD = ""
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
