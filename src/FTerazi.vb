Imports lannolix

''' <summary>
''' The barcode and scale dialog. With lblUrun.Tag "0" Tamam adds the product of the typed barcode
''' to bill AdisyonId of table MasaId as the product button does (AdisyonId 0 opens a bill first
''' and leaves its id here); a KG product then stays open asking its weight. With lblUrun.Tag a
''' line's a_sira Tamam writes the typed weight (the scale is a device) as that line's portion.
''' </summary>
Public Class FTerazi

    Public AdisyonId As Long = 0
    Public MasaId As Long = 0
    Public CariId As Long = 0

    Private Sub btnTamam_Click(sender As Object, e As EventArgs) Handles btnTamam.Click
        Dim Sira As Long = CLng(Val(lblUrun.Tag))
        If Sira = 0 Then
            BarkodEkle()
        Else
            AgirlikYaz(Sira)
        End If
    End Sub

    Private Sub btnVazgec_Click(sender As Object, e As EventArgs) Handles btnVazgec.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub BarkodEkle()
        Dim Barkod As String = txtDeger.Text.Trim
        Dim Stok As DataTable = SQL_TABLO("SELECT a_id, a_adi, a_birim FROM " & KUL.tfrm & "stok WHERE a_barkod = @0", New Object() {Barkod})
        If Barkod = "" OrElse Stok.Rows.Count = 0 Then
            MKUTU("Ürün Bulunamadı")
            txtDeger.SelectAll()
            Exit Sub
        End If
        Dim StokId As Long = NULN(Stok, 0, "a_id")

        ' As the product button: the kitchen is resolved before a bill is opened.
        Dim MutfakId As Integer = MUTFAK_BUL(StokId, MasaId)
        If MutfakId = 0 Then
            MKUTU("Seçilen ürünün hangi mutfakta üretileceği belli değil.")
            Exit Sub
        End If
        If AdisyonId = 0 Then AdisyonId = Adisyon_Yeni(MasaId, CariId)

        Dim Msg As String = ""
        If Not UrunBulEkle(MasaId, CariId, AdisyonId, StokId, MutfakId, Msg) Then
            If Msg <> "" Then MKUTU(Msg)
            Exit Sub
        End If

        If NULA(Stok, 0, "a_birim").Trim = "KG" Then
            ' A weighed product: the dialog now asks the weight of the line just added, the
            ' highest a_sira of the table, as AdsUrunEkle numbers it.
            Dim Son As DataTable = SQL_TABLO("SELECT MAX(a_sira) AS EB FROM " & KUL.tfrm & "men_adisyon WHERE a_mid = @0", New Object() {MasaId})
            lblUrun.Tag = NULN(Son, 0, "EB")
            lblUrun.Text = NULA(Stok, 0, "a_adi") & " - Ağırlık (KG)"
            txtDeger.Text = ""
            txtDeger.Focus()
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ' The typed weight becomes the line's portion; a_mik and a_tut follow as in BtnMiktarArttir.
    Private Sub AgirlikYaz(ByVal Sira As Long)
        Dim Agirlik As Double = Val(txtDeger.Text.Trim.Replace(",", "."))
        If Agirlik <= 0 Then
            MKUTU("Ağırlık Giriniz")
            txtDeger.SelectAll()
            Exit Sub
        End If
        If SQL_KOS("UPDATE " & KUL.tfrm & "men_adisyon SET a_porsiyon = @0, a_mik = a_adet * @0, a_tut = a_adet * @0 * a_brf WHERE a_mid = @1 AND a_master_id = @2 AND a_sira = @3",
                   New Object() {Agirlik, MasaId, AdisyonId, Sira}) Then
            Me.DialogResult = DialogResult.OK
        Else
            MKUTU("Ağırlık Kaydedilemedi")
        End If
    End Sub

End Class
