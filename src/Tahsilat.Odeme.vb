' Runs the payment screen for one table's bill. Load reads the bill's lines into GELEN, shows the
' total, the customer and, when PUAN is on, the customer's point balance. Each payment field,
' button and key feeds Hesapla, which applies the percentage or target discount, adds up the cash
' lines in ListBox1, both card amounts, points and open account, and writes the total, paid and
' remaining labels. Kalan reads the remaining amount back from its label, so handlers call Hesapla
' before they use it. Onayla refuses while anything remains to pay, writes everything in one SQL
' transaction, and uses Tekrar to block a second run.
Imports System.Drawing.Text
Imports DevExpress.XtraEditors
Imports lannolix

Partial Public Class Tahsilat
    Inherits XtraForm

    ''' <summary>
    ''' WS_EX_COMPOSITED makes Windows paint the form and all its child controls double-buffered,
    ''' bottom to top, which cuts flicker when many labels and fields repaint at once.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = (cp.ExStyle Or &H2000000) ' &H2000000 WS_EX_COMPOSITED 
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Puts the customer's point balance into Label43: points earned (a_tip 1, a_kpuan) minus
    ''' points spent (a_tip 2, a_hpuan) minus the a_kpuan of a_tip 3 rows. Example: 500 earned, 120
    ''' spent and 30 of type 3 gives 350. LblPuan_Click later caps a points payment at this value.
    ''' </summary>
    Public Sub PUAN_BUL(ByVal CID As Long)
        Dim SRG As String = ""
        Dim KPUAN, HPUAN, KPUAN1 As Double
        KPUAN = 0
        HPUAN = 0
        KPUAN1 = 0
        Dim TBL As DataTable
        SRG = ""
        ' A SUM with no GROUP BY returns exactly one row even when no rows match, so the
        ' Rows.Count test always passes and the value read is the row's sum.
        SRG = SRG & " SELECT SUM(a_kpuan) AS kpuan" 'KPUAN 
        SRG = SRG & " FROM " & KUL.tfrm & "puancari"
        SRG = SRG & " WHERE (a_cid = " & CID & ") AND (a_tip = 1)"
        TBL = SQL_TABLO(SRG, "T", False, False, False)
        If TBL.Rows.Count > 0 Then
            KPUAN = NULD(TBL, 0, "kpuan")
        Else
            KPUAN = 0
        End If

        SRG = ""
        SRG = SRG & " SELECT SUM(a_hpuan) AS hpuan"
        SRG = SRG & " FROM " & KUL.tfrm & "puancari"
        SRG = SRG & " WHERE (a_cid = " & CID & ") AND (a_tip = 2)"
        TBL = SQL_TABLO(SRG, "T", False, False, False)
        If TBL.Rows.Count > 0 Then
            HPUAN = NULD(TBL, 0, "hpuan")
        Else
            HPUAN = 0
        End If

        SRG = ""
        SRG = SRG & " SELECT SUM(a_kpuan) AS kpuan" 'KPUAN 
        SRG = SRG & " FROM " & KUL.tfrm & "puancari"
        SRG = SRG & " WHERE (a_cid = " & CID & ") AND (a_tip = 3)"
        TBL = SQL_TABLO(SRG, "T", False, False, False)
        If TBL.Rows.Count > 0 Then
            KPUAN1 = NULD(TBL, 0, "kpuan")
        Else
            KPUAN1 = 0
        End If
        ' The subtraction runs before the assignment, so the label gets the numeric balance
        ' converted to text.
        Label43.Text = KPUAN - (HPUAN + KPUAN1)



    End Sub

    ''' <summary>
    ''' Recomputes every total from scratch on each call. It starts from the raw bill sum kept in
    ''' L_Tutar.Tag and not from the displayed total, so calling it repeatedly never stacks the
    ''' discount.
    ''' </summary>
    Public Sub Hesapla()
        Dim G_TUTAR As Double = 0
        Dim ODENEN As Double = 0
        Dim Digers As Double = 0
        Dim NAKIT As Double = 0
        Dim KK As Double = 0
        Dim HEDIYE As Double = 0
        Dim IskTutar As Double = 0
        Dim HedefTutar As Double = 0
        Dim IskOran As Double = 0
        Dim YeniToplam As Double
        ' Resets the displayed total to the raw sum before any discount is applied.
        L_Tutar.Text = L_Tutar.Tag

        G_TUTAR = Val(V_SIL(L_Tutar.Tag))

        IskOran = Tsayi11.D_Deger

        ' A percentage in Tsayi11 is turned into an amount in Tsayi7 and then cleared, so it
        ' applies only once. A negative percentage, set by LblYuzdeArttir_Click, makes YeniToplam
        ' larger than the total and leaves a negative amount that raises the bill.
        If IskOran <> 0 Then 'TOPLAM MATRAH'TAN İNDİRİM YAPIYORUM
            YeniToplam = 0
            For L5 As Integer = 0 To GELEN.Rows.Count - 1 'YENİ MATRAH
                Dim FIYAT As Double = NULD(GELEN, L5, "a_fiyat")
                Dim KDV As Double = NULD(GELEN, L5, "a_kdvoran")
                Dim MIK As Double = NULD(GELEN, L5, "a_mik")
                ' Prices include VAT. The line takes VAT out, applies the percentage and puts VAT
                ' back. Example: 2 at 11.80 with 18% VAT gives 20.00 net, 18.00 after 10%, and
                ' 21.24 with VAT.
                Dim ARA As Double = ((MIK * (FIYAT / (1 + (KDV / 100)))) * (1 - (IskOran / 100)) * (1 + (KDV / 100)))
                Dim YVR As Double = Math.Round(ARA, 2)
                ' Together with the Math.Round above, this rounds each line up to the next cent.
                ' Example: 10.123 rounds to 10.12, which is lower, so it becomes 10.13. A value of
                ' 10.126 rounds to 10.13 and stays.
                If ARA > YVR Then
                    YVR += 0.01
                End If
                YeniToplam += YVR
            Next
            ' The discount amount is the gap between the raw total and the new sum of the
            ' discounted lines.
            Tsayi7.TextBox1.Text = Math.Round(G_TUTAR - YeniToplam, 2)
            Tsayi11.TextBox1.Text = "0"
        End If

        IskTutar = Tsayi7.D_Deger
        HedefTutar = Tsayi8.D_Deger
        ' Open-account amounts are kept apart from ODENEN. They reduce the remaining amount but
        ' are not shown as paid.
        Digers = Tsayi10.D_Deger

        ' A nonzero Tsayi8 is the total the bill should come to. IskTutar becomes the gap, so
        ' G_TUTAR ends equal to it. Example: 250 with 200 gives a discount of 50. It replaces any
        ' amount already in Tsayi7.
        If HedefTutar <> 0 Then
            IskTutar = Math.Round(G_TUTAR - HedefTutar, 2)
            G_TUTAR = Math.Round(G_TUTAR - IskTutar, 2)
            HedefTutar = 0
            Tsayi7.TextBox1.Text = IskTutar
            Tsayi8.TextBox1.Text = 0
        Else
            G_TUTAR = Math.Round(G_TUTAR - IskTutar, 2)
        End If


        NAKIT = Tsayi4.D_Deger
        KK = Tsayi9.D_Deger
        HEDIYE = Tsayi6.D_Deger

        ' Each cash line contributes its TL value, already converted at the rate it was entered
        ' with.
        For A As Integer = 0 To ListBox1.Items.Count - 1
            ' The columns come from the layout built in LblNakit_Click. It writes 12 + 10 + 10 = 32
            ' characters before the converted amount, so changing any width there shifts this
            ' read.
            ODENEN += Val(V_SIL(ListBox1.Items(A).ToString.Substring(32, 10).Trim))
        Next
        ' Tsayi4 and Tsayi9 are the two card amounts that Onayla writes as KREDI KARTI. Tsayi6 is
        ' points.
        ODENEN = ODENEN + NAKIT + KK + HEDIYE


        L_Tutar.Text = Format(G_TUTAR, "##,###.#0")
        L_Odenen.Text = Format(ODENEN, "##,###.#0")
        ' Example: total 250 with a discount of 50 gives 200. Cash lines of 100, card 50 and open
        ' account 50 leave 0. A negative result means overpayment, and Onayla accepts that.
        L_Kalan.Text = Format(G_TUTAR - (ODENEN + Digers), "##,###.#0")

    End Sub

    ''' <summary>
    ''' Each key path runs Onayla only when Tekrar is not already set, which keeps a save in
    ''' progress from starting twice.
    ''' </summary>
    Private Sub Tahsilat_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then

            If Tekrar = True Then
                MKUTU("işlem Zaten Sürüyor. (Tekrar Kontrol)", "T", "Uyarı")
                Exit Sub
            Else
                Onayla()
            End If
        End If

        If e.KeyCode = Keys.F9 Then
            ' F9 converts the remaining TL into the selected currency and adds it as a cash line.
            ' Example: 300 remaining at a rate of 30 gives 10. LblNakit_Click then multiplies it
            ' back to 300 TL.
            Tsayi1.TextBox1.Text = CDbl(L_Kalan.Text) / doviz_kuru(Val(Label16.Tag), TTAR.TARIH)
            LblNakit_Click(sender, e)
            Hesapla()

            If Tekrar = True Then
                MKUTU("işlem Zaten Sürüyor. (Tekrar Kontrol)", "T", "Uyarı")
                Exit Sub
            Else
                Onayla()
            End If

        End If

        If e.KeyCode = Keys.F10 Then
            ' F10 puts the remaining amount on card 1, but only when a bank is set for it in
            ' Label27.
            If Val(Label27.Tag) = 0 Then
                Exit Sub
            End If

            Tsayi4.TextBox1.Text = L_Kalan.Text
            Hesapla()

            If Tekrar = True Then
                MKUTU("işlem Zaten Sürüyor. (Tekrar Kontrol)", "T", "Uyarı")
                Exit Sub
            Else
                Onayla()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets up the fields, then loads the bill for the table in lblMasa.Tag and the bill number in
    ''' lblAdisyon.Text. The customer is taken from the first row.
    ''' </summary>
    Private Sub Tahsilat_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim SRG As String = ""
        Dim S1 As DataTable
        Label52.Tag = KUL.PERSONEL_ID
        Label52.Text = KUL.PERSONEL_ADI

        Dim F1 As New Font("Tahoma", 15.75, FontStyle.Bold)
        Dim C2 As Color = Color.WhiteSmoke

        Tsayi1.TextBox1.Font = F1
        Tsayi4.TextBox1.Font = F1
        Tsayi6.TextBox1.Font = F1
        Tsayi7.TextBox1.Font = F1
        Tsayi8.TextBox1.Font = F1
        Tsayi9.TextBox1.Font = F1
        Tsayi10.TextBox1.Font = F1
        Tsayi11.TextBox1.Font = F1

        Tsayi1.Yukle("Tsayi1", Color.DimGray, C2, Color.DimGray, C2, 50, "0", Me)
        Tsayi4.Yukle("Tsayi4", Color.Black, C2, Color.DimGray, C2, 50, "0", Me)
        Tsayi6.Yukle("Tsayi6", Color.Black, C2, Color.DimGray, C2, 50, "0", Me)
        Tsayi7.Yukle("Tsayi7", Color.DimGray, C2, Color.DimGray, C2, 50, "0", Me)
        Tsayi8.Yukle("Tsayi8", Color.DimGray, C2, Color.DimGray, C2, 50, "0", Me)
        Tsayi9.Yukle("Tsayi9", Color.DimGray, C2, Color.DimGray, C2, 50, "0", Me)
        Tsayi10.Yukle("Tsayi10", Color.DimGray, C2, Color.DimGray, C2, 50, "0", Me)
        Tsayi11.Yukle("Tsayi11", Color.DimGray, C2, Color.DimGray, C2, 50, "0", Me)

        Tsayi1.TextBox1.BorderStyle = BorderStyle.None
        Tsayi4.TextBox1.BorderStyle = BorderStyle.None
        Tsayi6.TextBox1.BorderStyle = BorderStyle.None
        Tsayi7.TextBox1.BorderStyle = BorderStyle.None
        Tsayi8.TextBox1.BorderStyle = BorderStyle.None
        Tsayi9.TextBox1.BorderStyle = BorderStyle.None
        Tsayi10.TextBox1.BorderStyle = BorderStyle.None
        Tsayi11.TextBox1.BorderStyle = BorderStyle.None

        Tsayi7.TextBox1.Text = 0
        Tsayi8.TextBox1.Text = 0
        Tsayi9.TextBox1.Text = 0
        Tsayi10.TextBox1.Text = 0
        Tsayi11.TextBox1.Text = 0

        TextBox2.Yukle("TextBox2", Color.DimGray, C2, Color.DimGray, C2, 255, "", Me)
        TextBox2.Metin.BorderStyle = BorderStyle.None


        ' ENT_GIT links the fields in the chain Tsayi4, Tsayi9, Tsayi7, Tsayi8, Tsayi11, Tsayi1.
        ' The YUK_GIT links run the same chain in reverse.
        Tsayi1.YUK_GIT = Tsayi11
        Tsayi4.ENT_GIT = Tsayi9
        Tsayi4.YUK_GIT = Tsayi1
        Tsayi9.ENT_GIT = Tsayi7
        Tsayi9.YUK_GIT = Tsayi4
        Tsayi7.ENT_GIT = Tsayi8
        Tsayi7.YUK_GIT = Tsayi9
        Tsayi8.ENT_GIT = Tsayi11
        Tsayi8.YUK_GIT = Tsayi7
        Tsayi11.ENT_GIT = Tsayi1
        Tsayi11.YUK_GIT = Tsayi8


        ' A currency id of 0 remains until Label16_Click picks a currency.
        Label16.Tag = 0

        Label27.Text = BankaLocal1.Adi
        Label27.Tag = BankaLocal1.Id

        Label46.Text = BankaLocal2.Adi
        Label46.Tag = BankaLocal2.Id
        Klavyenumpadsiz1.Location = New Point(0, 190)
        Klavyenumpadsiz1.Size = New Size(1000, 328)
        Klavyenumpadsiz1.BringToFront()

        ' For Yazarkasa 4 or 5 the open account is disabled even when the bill has no rows. The
        ' same check is repeated below after the other rules, so no rule can turn it back on.
        Select Case (Yazarkasa)
            Case 4, 5
                lblAcikHesap.Enabled = False
                Tsayi10.Enabled = False
        End Select

        ' The aliases a_fiyat, a_kdvoran and a_mik are the columns Hesapla reads from GELEN for
        ' the percentage discount.
        SRG = "SELECT adisyon.a_sira, stok.a_id, adisyon.a_adet, adisyon.a_porsiyon, adisyon.a_mik, adisyon.a_brf AS a_fiyat, adisyon.a_tut AS a_tutar, adisyon.a_iskoran, adisyon.a_isktutar as a_isktut, 0.00 AS a_kdvtut, 0.00 AS a_tutarkdvsiz, 0.00 AS a_net, 
                     0.00 AS a_giskoran, stok.a_sakdvor AS a_kdvoran, 0.00 AS a_gisktut, Cari.a_id AS a_cariId, Cari.a_adi AS a_cariAdi, Cari.a_bakiye, Cari.a_bakiyetur, stok.a_adi, Masa.a_kod AS a_masa_kod, Masa.a_id AS a_masa_id, 
                     adisyon.a_master_id
              FROM " & KUL.tfrm & "men_adisyon AS adisyon INNER JOIN
                   " & KUL.tfrm & "men_adisyonmas AS AMas ON adisyon.a_master_id = AMas.a_id INNER JOIN
                   " & KUL.tfrm & "stok AS stok ON adisyon.a_sid = stok.a_id INNER JOIN
                   " & KUL.tfrm & "cari AS Cari ON adisyon.a_cid = Cari.a_id LEFT OUTER JOIN
                   " & KUL.tfrm & "men_masa AS Masa ON adisyon.a_mid = Masa.a_id 
            WHERE adisyon.a_mid = " & Val(lblMasa.Tag) & "  AND a_master_id =" & Val(lblAdisyon.Text)
        S1 = SQL_TABLO(SRG, "T", False, False, False)

        If S1.Rows.Count <> 0 Then
            Label38.Tag = NULN(S1, 0, "a_cariId")
            Label38.Text = NULA(S1, 0, "a_cariAdi")
            Lbl_CariBakiye.Text = Format(NULD(S1, 0, "a_bakiye"), "##,###.#0") & " (" & NULA(S1, 0, "a_bakiyetur") & ")"

            L_Tutar.Text = Format(S1.Compute("SUM(a_tutar)", ""), "##,###.#0")
            ' The Tag keeps the unformatted sum. Hesapla and Onayla use it as the undiscounted
            ' total.
            L_Tutar.Tag = S1.Compute("SUM(a_tutar)", "")
            L_Kalan.Text = Val(V_SIL(L_Tutar.Text)) - Val(V_SIL(L_Odenen.Text))
            L_Kalan.Text = Format(Val(L_Kalan.Text), "##,###.#0")

            ' The open account is refused for customer id 1 and for the default customer
            ' CariLocal.
            If Val(Label38.Tag) = 1 Or Val(Label38.Tag) = CariLocal.Id Then
                lblAcikHesap.Enabled = False
                Tsayi10.Enabled = False
            End If

            If KullaniciLocal.AcikHesap = "Hayır" Then
                lblAcikHesap.Enabled = False
                Tsayi10.Enabled = False
            End If

            If KullaniciLocal.Iskonto = "Hayır" Then
                EyazPanel7.Enabled = False
            End If

            Select Case (Yazarkasa)
                Case 4, 5
                    lblAcikHesap.Enabled = False
                    Tsayi10.Enabled = False
            End Select

            GELEN = S1
            ' Without points, both the points button and its field are disabled, so Tsayi6 stays 0
            ' and Onayla writes no point spending.
            If PUAN = False Then
                lblPuan.Enabled = False
                Tsayi6.TextBox1.Enabled = False
            Else
                PUAN_BUL(NULN(S1, 0, "a_cariId"))

            End If
        End If

        Lisan_Yukle("AdisyonPOS", Me)

    End Sub

    ''' <summary>
    ''' Adds one cash line of fixed-width columns: the currency name (12), the amount in that
    ''' currency (10), the rate (10), the TL value (9) and the currency id (20). Hesapla and Onayla
    ''' read those columns back by position.
    ''' </summary>
    Private Sub LblNakit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblNakit.Click
        If Tsayi1.D_Deger = 0 Then Exit Sub
        Dim Satir As String
        ' Dropping the last four characters removes the "[F9]" that Label16_Click appends to the
        ' currency name.
        Satir = Yasla(Label16.Text.Substring(0, Label16.Text.Length - 4), 12, "SOL")
        Satir = Satir & Yasla(Format(Tsayi1.D_Deger, "##,###.#0"), 10, "SAG")
        Satir = Satir & Yasla(doviz_kuru(Val(Label16.Tag), TTAR.TARIH), 10, "SAG")
        ' Example: 10 units at a rate of 30 store a TL value of 300.
        Satir = Satir & Yasla(Format(Tsayi1.D_Deger * doviz_kuru(Val(Label16.Tag), TTAR.TARIH), "##,###.#0"), 9, "SAG")
        Satir = Satir & Yasla(Label16.Tag, 20, "SAG")
        ListBox1.Items.Add(Satir)
        ' The entry field is cleared so the same amount is not added again, and Hesapla then
        ' counts the new line.
        Tsayi1.TextBox1.Text = 0
        Hesapla()
    End Sub


    Private Sub Tsayi1_xLANNOLIX_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Tsayi1.xLANNOLIX_LostFocus
        Hesapla()
    End Sub
    Private Sub Tsayi2_xLANNOLIX_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        Hesapla()
    End Sub
    Private Sub Tsayi3_xLANNOLIX_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        Hesapla()
    End Sub
    ''' <summary>
    ''' Kalan still reflects the previous value of this field, because Hesapla has not run yet.
    ''' Example: a bill of 200 with nothing paid and 250 entered compares 250 with 200, shows the
    ''' warning and zeroes the field. The check is skipped once nothing remains.
    ''' </summary>
    Private Sub Tsayi4_xLANNOLIX_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Tsayi4.xLANNOLIX_LostFocus
        If Val(L_Odenen.Text) <> 0 Then
            If Tsayi4.D_Deger > Kalan() And Kalan() > 0 Then
                MKUTU("Kalan Ödeme Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", "T", "Uyarı")
                Tsayi4.TextBox1.Text = 0
                Exit Sub
            End If
        Else
            If Tsayi4.D_Deger > Val(V_SIL(L_Tutar.Text)) And Kalan() > 0 Then
                MKUTU("Fatura Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", "T", "Uyarı")
                Tsayi4.TextBox1.Text = 0
                Exit Sub
            End If
        End If
        Hesapla()
    End Sub
    Private Sub Tsayi5_xLANNOLIX_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        Hesapla()
    End Sub
    Private Sub Tsayi6_xLANNOLIX_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Tsayi6.xLANNOLIX_LostFocus
        Hesapla()
    End Sub
    Private Sub Tsayi7_xLANNOLIX_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Tsayi7.xLANNOLIX_LostFocus
        Hesapla()
    End Sub
    Private Sub Tsayi8_xLANNOLIX_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Tsayi8.xLANNOLIX_LostFocus
        Hesapla()
    End Sub

    Private Sub Label36_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox2.xLANNOLIX_GotFocus
        Klavyenumpadsiz1.Visible = True
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox2.xLANNOLIX_LostFocus
        Klavyenumpadsiz1.Visible = False

    End Sub

    ''' <summary>
    ''' Picks the bank for card 1 in a modal list. A K_ID of 0 keeps the current bank. The form is
    ''' disposed explicitly because a form shown with ShowDialog is not disposed on close.
    ''' </summary>
    Private Sub Label27_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label27.Click
        Dim F As New Kartlar With {.KTUR = "BANKA"}
        F.ShowDialog()
        If F.K_ID <> 0 Then
            Label27.Tag = F.K_ID
            Label27.Text = F.K_AD
        End If
        F.Dispose()
    End Sub

    Private Sub Label46_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label46.Click
        Dim F As New Kartlar With {.KTUR = "BANKA"}
        F.ShowDialog()
        If F.K_ID <> 0 Then
            Label46.Tag = F.K_ID
            Label46.Text = F.K_AD
        End If
        F.Dispose()
    End Sub

    Private Sub Label48_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Chooses the staff member that Onayla records as a_personelid.
    ''' </summary>
    Private Sub Label52_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label52.Click
        Dim F As New Kartlar With {.KTUR = "PERSONEL"}
        F.ShowDialog()
        If F.K_ID <> 0 Then
            Label52.Tag = F.K_ID
            Label52.Text = F.K_AD
        End If
        F.Dispose()
    End Sub

    Private Sub Tsayi1_xLANNOLIX_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Tsayi1.xLANNOLIX_MouseDown
        Tsayi1.TextBox1.SelectAll()
    End Sub

    Private Sub Tsayi4_xLANNOLIX_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Tsayi4.xLANNOLIX_MouseDown
        Tsayi4.TextBox1.SelectAll()
    End Sub

    Private Sub Tsayi7_xLANNOLIX_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Tsayi7.xLANNOLIX_MouseDown
        Tsayi7.TextBox1.SelectAll()
    End Sub

    Private Sub Tsayi8_xLANNOLIX_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Tsayi8.xLANNOLIX_MouseDown
        Tsayi8.TextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Applies the same limits as Tsayi4_xLANNOLIX_LostFocus, here for the card 2 amount.
    ''' </summary>
    Private Sub Tsayi9_xLANNOLIX_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Tsayi9.xLANNOLIX_LostFocus

        If Val(L_Odenen.Text) <> 0 Then
            If Tsayi9.D_Deger > Kalan() And Kalan() > 0 Then
                MKUTU("Kalan Ödeme Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", "T", "Uyarı")
                Tsayi9.TextBox1.Text = 0
                Exit Sub
            End If
        Else
            If Tsayi9.D_Deger > Val(V_SIL(L_Tutar.Text)) And Kalan() > 0 Then
                MKUTU("Fatura Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", "T", "Uyarı")
                Tsayi9.TextBox1.Text = 0
                Exit Sub
            End If
        End If
        Hesapla()
    End Sub

    Private Sub Tsayi9_xLANNOLIX_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Tsayi9.xLANNOLIX_MouseDown
        Tsayi9.TextBox1.SelectAll()
    End Sub

    Private Sub Tsayi10_xLANNOLIX_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Tsayi10.xLANNOLIX_MouseDown
        Tsayi10.TextBox1.SelectAll()
    End Sub

    Private Sub Tsayi11_StyleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Tsayi11.StyleChanged

    End Sub

    Private Sub Tsayi11_xLANNOLIX_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Tsayi11.xLANNOLIX_LostFocus
        Hesapla()
    End Sub

    Private Sub Tsayi11_xLANNOLIX_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Tsayi11.xLANNOLIX_MouseDown
        Tsayi11.TextBox1.SelectAll()
    End Sub

    Private Sub LblYuzdeArttir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblYuzdeArttir.Click
        ' Only sets the sign, so a negative percentage becomes a surcharge. The change takes
        ' effect on the next Hesapla, for example when Tsayi11 loses focus or lblIndirim is
        ' clicked.
        Tsayi11.TextBox1.Text = Math.Abs(Tsayi11.D_Deger) * -1
    End Sub

    Private Sub LblYuzdeEksilt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblYuzdeEksilt.Click
        Tsayi11.TextBox1.Text = Math.Abs(Tsayi11.D_Deger)
    End Sub

    ' The amount still to pay, as Hesapla last left it.
    Private Function Kalan() As Double
        Return Val(V_SIL(L_Kalan.Text))
    End Function

    ''' <summary>
    ''' Confirms the payment: refused while something remains to pay. In one transaction it writes
    ''' the sale (stkhmas), its payments, the points spent and earned and the open-account balance,
    ''' then closes the bill's lines and the bill and frees its table and the tables joined to it.
    ''' </summary>
    Private Sub Onayla()
        ' Hesapla runs first so that Kalan and the totals are current. Any amount above zero
        ' blocks the save. Zero or overpayment is accepted.
        Hesapla()
        If Kalan() > 0 Then
            MKUTU("Kalan Tutar Ödenmeden Adisyon Kapatılamaz: " & L_Kalan.Text, "T", "Uyarı")
            Exit Sub
        End If
        Tekrar = True
        Dim Prm As New List(Of Object)
        ' Each call stores a value and returns its placeholder, "@0" for the first, "@1" for the
        ' next and so on. Placeholders therefore match Prm by call order, and Prm.ToArray is
        ' passed along with the SQL.
        Dim P = Function(v As Object) As String
                    Prm.Add(v)
                    Return "@" & (Prm.Count - 1)
                End Function
        Dim Masa As String = P(Val(lblMasa.Tag)), Adisyon As String = P(Val(lblAdisyon.Text)), Cari As String = P(Val(Label38.Tag))
        Dim Tarih As String = P(TTAR.TR2UK(TTAR.TARIH())), Saat As String = P(Now.ToLongTimeString)
        ' Tutar is the raw sum and Net the displayed discounted total, so a_iskonto is their
        ' difference. Example: 250 and 200 give 50.
        Dim Tutar As Double = Val(V_SIL(L_Tutar.Tag)), Net As Double = Val(V_SIL(L_Tutar.Text))
        Dim SQ As String = "BEGIN TRY" & vbCrLf & "BEGIN TRANSACTION" & vbCrLf
        SQ &= "INSERT INTO " & KUL.tper & "stkhmas (a_gc, a_tur, a_cid, a_adsid, a_mid, a_tutar, a_iskonto, a_net, a_personelid, a_subeid, a_tarih, a_saat) VALUES ('C', " &
              P(If(RB_Fatura.Checked, "FATURA", "FIS")) & ", " & Cari & ", " & Adisyon & ", " & Masa & ", " & P(Tutar) & ", " & P(Tutar - Net) & ", " & P(Net) & ", " &
              P(Val(Label52.Tag)) & ", " & P(SubeLocal.Id) & ", " & Tarih & ", " & Saat & ")" & vbCrLf
        Dim Odeme = Sub(Tur As String, Doviz As Long, Banka As Long, Miktar As Double, Kur As Double, TL As Double)
                        ' Payment types with a zero TL value write no row.
                        If TL = 0 Then Exit Sub
                        SQ &= "INSERT INTO " & KUL.tper & "tahsilat (a_adsid, a_tur, a_dovizid, a_bankaid, a_tutar, a_kur, a_tltutar) VALUES (" & Adisyon & ", " &
                              P(Tur) & ", " & P(Doviz) & ", " & P(Banka) & ", " & P(Miktar) & ", " & P(Kur) & ", " & P(TL) & ")" & vbCrLf
                    End Sub
        ' A cash line holds the currency's name, the amount, the rate, the TL value and the
        ' currency's id in the widths LblNakit_Click writes.
        For Each Satir As String In ListBox1.Items
            ' The positions match LblNakit_Click: amount at 12, rate at 22, TL value at 32 and
            ' currency id from 41, where 41 is 12 + 10 + 10 + 9.
            Odeme("NAKIT", Val(Satir.Substring(41)), 0, Val(V_SIL(Satir.Substring(12, 10))), Val(Satir.Substring(22, 10)), Val(V_SIL(Satir.Substring(32, 10))))
        Next
        Odeme("KREDI KARTI", 0, Val(Label27.Tag), Tsayi4.D_Deger, 1, Tsayi4.D_Deger)
        Odeme("KREDI KARTI", 0, Val(Label46.Tag), Tsayi9.D_Deger, 1, Tsayi9.D_Deger)
        Odeme("PUAN", 0, 0, Tsayi6.D_Deger, 1, Tsayi6.D_Deger)
        Odeme("ACIK HESAP", 0, 0, Tsayi10.D_Deger, 1, Tsayi10.D_Deger)
        ' Spent points are stored as a_tip 2 a_hpuan, which PUAN_BUL subtracts from the balance.
        If Tsayi6.D_Deger <> 0 Then
            SQ &= "INSERT INTO " & KUL.tfrm & "puancari (a_cid, a_tip, a_hpuan, a_adsid, a_tarih) VALUES (" & Cari & ", 2, " & P(Tsayi6.D_Deger) & ", " & Adisyon & ", " & Tarih & ")" & vbCrLf
        End If
        If PUAN And PYTL > 0 Then
            ' Points are earned on the net total. Example: a Net of 245 with PYTL 10 and PPUAN 1
            ' earns floor(24.5) × 1 = 24 points.
            SQ &= "INSERT INTO " & KUL.tfrm & "puancari (a_cid, a_tip, a_kpuan, a_adsid, a_tarih) VALUES (" & Cari & ", 1, " & P(Math.Floor(Net / PYTL) * PPUAN) & ", " & Adisyon & ", " & Tarih & ")" & vbCrLf
        End If
        If Tsayi10.D_Deger <> 0 Then
            SQ &= "UPDATE " & KUL.tfrm & "cari SET a_bakiye = a_bakiye + " & P(Tsayi10.D_Deger) & " WHERE a_id = " & Cari & vbCrLf
        End If
        ' After the bill's own lines and master are closed, the table is freed only if no other
        ' bill with a_durum 0 is still on it. This bill already counts as closed, because its
        ' master was updated earlier in the same batch.
        SQ &= "UPDATE " & KUL.tfrm & "men_adisyon SET a_durum = " & P(XL_Kapanan) & " WHERE a_mid = " & Masa & " AND a_master_id = " & Adisyon & vbCrLf
        SQ &= "UPDATE " & KUL.tfrm & "men_adisyonmas SET a_durum = 1, a_kilit = 0 WHERE a_id = " & Adisyon & vbCrLf
        SQ &= "UPDATE " & KUL.tfrm & "men_masa SET a_durum = " & P(XL_BOS) & ", a_adsbas = 0, a_adsnosu = 0 WHERE a_id = " & Masa &
              " AND NOT EXISTS (SELECT a_id FROM " & KUL.tfrm & "men_adisyonmas WHERE a_mid = " & Masa & " AND a_durum = 0)" & vbCrLf
        ' Tables joined to this one in men_masbir are freed, and then the join rows are removed.
        SQ &= "UPDATE " & KUL.tfrm & "men_masa SET a_durum = " & P(XL_BOS) & " WHERE a_id IN (SELECT a_ymid FROM " & KUL.tfrm & "men_masbir WHERE a_amid = " & Masa & ")" & vbCrLf
        SQ &= "DELETE FROM " & KUL.tfrm & "men_masbir WHERE a_amid = " & Masa & vbCrLf
        ' Either every statement commits and EB is 1, or any error rolls everything back and EB is
        ' 0. No partial payment is ever kept.
        SQ &= "COMMIT" & vbCrLf & "SELECT 1 as EB" & vbCrLf & "END TRY" & vbCrLf & "BEGIN CATCH" & vbCrLf & "IF @@TRANCOUNT > 0" & vbCrLf & "ROLLBACK" & vbCrLf & "SELECT 0 as EB" & vbCrLf & "END CATCH"
        Dim Sonuc As Boolean = NULN(SQL_TABLO(SQ, Prm.ToArray), 0, "EB") = 1
        ' Tekrar is cleared on both outcomes. After a failure the form stays open so the save can
        ' be tried again.
        Tekrar = False
        If Sonuc Then
            ' Setting DialogResult on a form shown as a dialog closes it and reports success to
            ' the caller.
            DialogResult = DialogResult.OK
        Else
            MKUTU("Tahsilat Kaydedilemedi", "T", "Uyarı")
        End If
    End Sub

    Private Sub BtnOnayla_Click(sender As Object, e As EventArgs) Handles btnOnayla.Click
        If Tekrar = True Then
            MKUTU("işlem Zaten Sürüyor. (Tekrar Kontrol)", "T", "Uyarı")
        Else
            Onayla()
        End If
    End Sub

    Private Sub BtnCikis_Click(sender As Object, e As EventArgs) Handles btnCikis.Click
        ' Closes without writing anything.
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click
        Dim F As New Kartlar With {.KTUR = "DOVIZ"}
        F.ShowDialog()
        If F.K_ID <> 0 Then
            Label16.Tag = F.K_ID
            ' The "[F9]" suffix is the part LblNakit_Click strips off when it builds a cash line.
            Label16.Text = F.K_AD & " Tahsilat      [F9]"
        End If
        F.Dispose()
    End Sub

    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ' Clicking a cash line deletes it, and Hesapla then drops it from the paid total.
        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        Hesapla()
    End Sub

    ' Card 1 (Tsayi4, bank Label27) or card 2 (Tsayi9, bank Label46) takes the remaining.
    Private Sub LblKK_Click(sender As Object, e As EventArgs) Handles lblKK1.Click, lblKK2.Click
        ' Adds the remaining amount to what the card already holds. Example: card 50 with 150
        ' remaining becomes 200. When the bill is overpaid, Kalan is negative and the card amount
        ' goes down. Nothing happens if that card has no bank.
        Dim Kart As eyaz.Tsayi = If(sender Is lblKK1, Tsayi4, Tsayi9)
        If Val(If(sender Is lblKK1, Label27, Label46).Tag) = 0 Then Exit Sub
        Hesapla()
        Kart.TextBox1.Text = Kart.D_Deger + Kalan()
        Hesapla()
    End Sub

    Private Sub LblPuan_Click(sender As Object, e As EventArgs) Handles lblPuan.Click
        Hesapla()
        ' The points payment is capped at the balance PUAN_BUL shows. Example: a balance of 80
        ' with 120 remaining sets 80.
        Tsayi6.TextBox1.Text = Math.Min(Val(Label43.Text), Tsayi6.D_Deger + Kalan())
        Hesapla()
    End Sub

    Private Sub LblAcikHesap_Click(sender As Object, e As EventArgs) Handles lblAcikHesap.Click
        Hesapla()
        ' Charges whatever is left to the customer's open account. Onayla adds this amount to the
        ' customer's a_bakiye.
        Tsayi10.TextBox1.Text = Tsayi10.D_Deger + Kalan()
        Hesapla()
    End Sub

    Private Sub LblIndirim_Click(sender As Object, e As EventArgs) Handles lblIndirim.Click
        Hesapla()
    End Sub

    Private Sub LblParalar_Click(sender As Object, e As EventArgs) Handles lblParalar.Click
        FlyoutPanel1.ShowPopup()
    End Sub

    ' A banknote adds its value to the cash amount.
    Private Sub PcbLira_Click(sender As Object, e As EventArgs) Handles pcbLira5.Click, pcbLira10.Click, pcbLira20.Click, pcbLira50.Click, pcbLira100.Click, pcbLira200.Click
        ' The banknote's value is the part of the control name after "pcbLira". Example:
        ' pcbLira100 adds 100. It changes only the entry field, and lblNakit then turns it into a
        ' cash line.
        Tsayi1.TextBox1.Text = Tsayi1.D_Deger + Val(CType(sender, Control).Name.Substring(7))
    End Sub

    Private Sub BtnPcbVazgec_Click(sender As Object, e As EventArgs) Handles btnPcbVazgec.Click
        FlyoutPanel1.HidePopup()
    End Sub
End Class
