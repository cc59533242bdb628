Imports System.Reflection

' FMain: the bill's buttons and labels: send, print, cancel, complimentary, portion, notes, bill list, merging, customer, keys.
Public Class FMainDugmeTests

    ' Table 1 full with open bill 7.
    Private Const Ads7 As String = "INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_tarih, a_saat, a_durum) VALUES (7, 1, '2026-12-15', '12:00:00', 0)"
    ''' <summary>
    ''' Table 1 is marked DOLU to match its open bill 7.
    ''' </summary>
    Private Const Dolu1 As String = "UPDATE F01_men_masa SET a_durum = 'DOLU' WHERE a_id = 1"
    ' A feature for every product: UrunDetay lists the features of a new line.
    Private Const Ozellik As String = "INSERT INTO F01_men_ozellik VALUES (-1453, '1', 'Acılı')"

    <Fact>
    Public Sub Gonder_MutfakFisiYazar()
        Veritabani(Ads7, Dolu1, "INSERT INTO F01_men_mutfak VALUES (2, 'Izgara', 1)",
                   Satir(1, 7, 1, 1, 60, "*"), Satir(1, 7, 2, 2, 280, "*"), Satir(1, 7, 3, 4, 10, ""),
                   "UPDATE F01_men_adisyon SET a_mutfakid = 2 WHERE a_sira = 2")
        Using F = Ana()
            MasaAc(F, 1)
            Tikla(F.btnKilitle)
            Dim Fis = Fisler()
            ' There is one slip per kitchen: Çorba goes on the first, and Kebap on the one headed
            ' Izgara.
            Assert.Equal(2, Fis.Length)
            Assert.Contains("x Çorba", Fis(0))
            Assert.DoesNotContain("Kebap", Fis(0))
            Assert.Contains("Izgara", Fis(1))
            Assert.Contains("x Kebap", Fis(1))
            ' The line sent before is not sent again.
            Assert.DoesNotContain(Fis, Function(s) s.Contains("x Su"))
            ' After the send, no line keeps the pending mark, the bill is unlocked and the form
            ' has switched to the list page.
            Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_men_adisyon WHERE a_yildiz = '*'"))
            Assert.Equal(0L, Oku("SELECT a_kilit FROM F01_men_adisyonmas WHERE a_id = 7"))
            Assert.Same(F.tbListe, F.XtraTabControl1.SelectedTabPage)
        End Using
    End Sub

    <Fact>
    Public Sub Yazdir_AdisyonFisiYazar()
        ' Two lines, 60 and 280, plus a footer text in adsyazek for the printed bill.
        Veritabani(Ads7, Dolu1, Satir(1, 7, 1, 1, 60, ""), Satir(1, 7, 2, 2, 280, ""),
                   "INSERT INTO F01_men_adsyazek VALUES (0, 'Yine bekleriz')")
        Using F = Ana()
            MasaAc(F, 1)
            Tikla(F.btnYazdir)
            ' Single fails unless printing writes exactly one slip; that slip totals 60 + 280 =
            ' 340.00 TL and carries the footer, and the table's a_adsbas becomes 1.
            Dim Fis As String = Fisler().Single
            Assert.Contains("Adisyon: 7", Fis)
            Assert.Contains("Kebap", Fis)
            Assert.Contains("Toplam: 340.00 TL", Fis)
            Assert.Contains("Yine bekleriz", Fis)
            Assert.Equal(1L, Oku("SELECT a_adsbas FROM F01_men_masa WHERE a_id = 1"))
        End Using
    End Sub

    <Fact>
    Public Sub Iptal_SatiriSiler()
        Veritabani(Ads7, Dolu1, Ozellik, Satir(1, 7, 1, 1, 60, "*"), Satir(1, 7, 2, 2, 280, ""),
                   "INSERT INTO F01_men_iptalneden VALUES (1, 'Bekledi'), (2, 'Vazgeçti')")
        Using F = Ana()
            MasaAc(F, 1)
            ' The newest line is listed first: 0 the sent Kebap, 1 the new Çorba.
            F.lbUrunListesi.SetSelected(1, True)
            ' Closed without a pick: a reason asked for the new line would keep it; else this
            ' answers the sent line's dialog below.
            KartSec(0)
            Tikla(F.btnIptal)
            ' The pending line goes without a reason: it is deleted, nothing enters F01_men_iptal
            ' and no slip is written.
            Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_men_adisyon WHERE a_sira = 1"))
            Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_men_iptal"))
            Assert.Empty(Fisler())

            F.lbUrunListesi.SetSelected(0, True)
            Tikla(F.btnIptal)
            ' The sent line's reason dialog was closed without a pick, so the line stays.
            Assert.Equal(1L, Oku("SELECT COUNT(*) FROM F01_men_adisyon"))

            F.lbUrunListesi.SetSelected(0, True)
            ' With reason 2 picked, the line is deleted; a cancel record keeps its bill, line,
            ' product, reason and amount 280, and a slip naming the reason is written.
            KartSec(2)
            Tikla(F.btnIptal)
            Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_men_adisyon"))
            Assert.Equal(2L, Oku("SELECT a_nedenid FROM F01_men_iptal WHERE a_master_id = 7 AND a_sira = 2 AND a_sid = 2"))
            Assert.Equal(280.0, Oku("SELECT a_tut FROM F01_men_iptal"))
            Assert.Contains("Vazgeçti", Fisler().Single)
            Assert.Equal(0, F.lbUrunListesi.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Ikram_SatirUcretsizOlur()
        Veritabani(Ads7, Dolu1, Satir(1, 7, 1, 1, 60, ""), Satir(1, 7, 2, 2, 280, ""))
        Using F = Ana()
            MasaAc(F, 1)
            F.lbUrunListesi.SetSelected(1, True)
            Tikla(F.btnIkram)
            ' The treat sets a_satdurum to 1 and zeroes amount plus a_brf on that line only, so
            ' the total falls from 340 to 280.
            Assert.Equal(1L, Oku("SELECT a_satdurum FROM F01_men_adisyon WHERE a_sira = 1"))
            Assert.Equal(0.0, Oku("SELECT a_tut + a_brf FROM F01_men_adisyon WHERE a_sira = 1"))
            Assert.Equal(280.0, Oku("SELECT a_tut FROM F01_men_adisyon WHERE a_sira = 2"))
            Assert.Equal("280.00 TL", F.lblToplam.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Porsiyon_YarimAdimlarla()
        ' Two Kebap (line 1, listed second) and a Çorba; no features: the line's detail opens all the same.
        Veritabani(Ads7, Dolu1, Satir(1, 7, 1, 2, 280, "*"), Satir(1, 7, 2, 1, 60, "*"),
                   "UPDATE F01_men_adisyon SET a_adet = 2, a_mik = 2, a_tut = 560 WHERE a_sira = 1")
        Using F = Ana()
            MasaAc(F, 1)
            ' Index 1 is the Kebap line; after one step up, portion 1.5 on two items gives
            ' quantity 3 and amount 3 × 280 = 840, and the selection stays on that line.
            F.lbUrunListesi.SetSelected(1, True)
            Tikla(F.btnPorsiyonArttir)
            Assert.Equal({1.5, 3.0, 840.0}, Porsiyon())
            Assert.Equal(1, F.lbUrunListesi.SelectedIndex)
            ' Three steps down from 1.5 give 1.0, then 0.5, and then stay at 0.5; two items then
            ' give quantity 1 and 280, so the total is 280 + 60 = 340.
            For i As Integer = 1 To 3
                Tikla(F.btnPorsiyonAzalt)
            Next
            Assert.Equal({0.5, 1.0, 280.0}, Porsiyon())
            Assert.Equal(1, F.lbUrunListesi.SelectedIndex)
            Assert.Equal("340.00 TL", F.lblToplam.Text)
        End Using
    End Sub

    Private Function Porsiyon() As Double()
        Dim dt As DataTable = SQL_TABLO("SELECT a_porsiyon, a_mik, a_tut FROM F01_men_adisyon WHERE a_sira = 1", New Object() {})
        Return dt.Rows(0).ItemArray.Select(Function(o) CDbl(o)).ToArray
    End Function

    ' Answers the next FAdsAck with note Metin, saved.
    Private Sub NotYaz(ByVal Metin As String)
        ' Registered before the click that opens the dialog, since the dialog is modal.
        Cevapla(Of FAdsAck)(Sub(a)
                                a.txtAck.Text = Metin
                                Tikla(a.btnKaydet)
                            End Sub)
    End Sub

    <Fact>
    Public Sub AdisyonNotu_Kaydedilir()
        Veritabani(Ads7, Dolu1, Satir(1, 7, 1, 1, 60, ""))
        Using F = Ana()
            MasaAc(F, 1)
            ' The note is queued first; clicking the bill label opens FAdsAck, and the note lands
            ' on header 7 and in lblAdsAciklama.
            NotYaz("Doğum günü, pasta 20:00")
            Tikla(F.lblAdisyon)
            Assert.Equal("Doğum günü, pasta 20:00", Oku("SELECT a_not FROM F01_men_adisyonmas WHERE a_id = 7"))
            Assert.Equal("Doğum günü, pasta 20:00", F.lblAdsAciklama.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SatirNotu_Kaydedilir()
        Veritabani(Ads7, Dolu1, Ozellik, Satir(1, 7, 1, 1, 60, "*"), Satir(1, 7, 2, 2, 280, "*"))
        Using F = Ana()
            MasaAc(F, 1)
            F.lbUrunListesi.SetSelected(1, True)
            NotYaz("Az tuzlu")
            Tikla(F.ButList1.TextBox1)
            Assert.Equal("Az tuzlu", Oku("SELECT a_not FROM F01_men_adisyon WHERE a_sira = 1"))
            Assert.Equal("", Oku("SELECT a_not FROM F01_men_adisyon WHERE a_sira = 2"))
            Assert.Equal("Az tuzlu", F.ButList1.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Ozellik_SatirNotunaKaydedilir()
        ' Product 1 gets a second feature next to the one for every product, so its line shows two
        ' feature buttons.
        Veritabani(Ads7, Dolu1, Ozellik, "INSERT INTO F01_men_ozellik VALUES (1, '2', 'Sıcak')", Satir(1, 7, 1, 1, 60, "*"))
        Using F = Ana()
            MasaAc(F, 1)
            F.lbUrunListesi.SetSelected(0, True)
            ' Clicking every feature button of the selected line and then hiding the panel joins
            ' the picks with a comma into the line's note, and returns to the product browser
            ' page.
            For Each b In F.ButList1.FlowLayoutPanel1.Controls.OfType(Of pButton).ToList
                Tikla(b.Button1)
            Next
            Tikla(F.pcOzellikGizle)
            Assert.Equal("Acılı, Sıcak", Oku("SELECT a_not FROM F01_men_adisyon WHERE a_sira = 1"))
            Assert.Same(F.tbUrunGezgini, F.tcMenuListeleri.SelectedTabPage)
        End Using
    End Sub

    <Fact>
    Public Sub AdisyonListesi_IkinciAdisyonuAcar()
        ' Bills 7 and 8 are both open on table 1, and opening the table shows bill 7.
        Veritabani(Ads7, Dolu1, "UPDATE F01_men_masa SET a_acsaat = '2026-12-15 12:00' WHERE a_id = 1", "INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_tarih, a_saat, a_durum) VALUES (8, 1, '2026-12-15', '12:30:00', 0)",
                   Satir(1, 7, 1, 1, 60, ""), Satir(1, 8, 1, 2, 280, ""))
        Using F = Ana()
            MasaAc(F, 1)
            Assert.Equal("7", F.lblAdisyon.Text)
            ' Picking bill 8 from the list moves the lock from bill 7 to bill 8 and shows bill 8
            ' with its 280 total.
            KartSec(8)
            Tikla(F.lblAdisyonListesi)
            Assert.Equal("8", F.lblAdisyon.Text)
            Assert.Equal("280.00 TL", F.lblToplam.Text)
            Assert.Equal(0L, Oku("SELECT a_kilit FROM F01_men_adisyonmas WHERE a_id = 7"))
            Assert.Equal(1L, Oku("SELECT a_kilit FROM F01_men_adisyonmas WHERE a_id = 8"))
            ' A new bill on the full table: the table keeps its opening time, the header its order time no more.
            Tikla(F.lblYeniAdisyon)
            ' The new bill takes number 9 and has no order time yet, and the table records 9 as
            ' its bill number.
            Assert.Equal({"9", ""}, {F.lblAdisyon.Text, F.lblSiparis.Text})
            Assert.Equal("9 2026-12-15 12:00", Oku("SELECT a_adsnosu || ' ' || a_acsaat FROM F01_men_masa WHERE a_id = 1"))
        End Using
    End Sub

    <Fact>
    Public Sub Birlestir_VeCoz()
        Veritabani(Ads7, Dolu1, Satir(1, 7, 1, 1, 60, ""))
        Using F = Ana()
            MasaAc(F, 1)
            Assert.Equal("Masa Birleştir", F.lblMasaBirlestir.Text)
            KartSec(2)
            ' Merging with table 2 stores the pair in masbir, marks table 2 BİRLEŞİK and turns the
            ' label into the unmerge action; a second click undoes all three.
            Tikla(F.lblMasaBirlestir)
            Assert.Equal(2L, Oku("SELECT a_ymid FROM F01_men_masbir WHERE a_amid = 1"))
            Assert.Equal("BİRLEŞİK", Oku("SELECT a_durum FROM F01_men_masa WHERE a_id = 2"))
            Assert.Equal("Masaları Çöz", F.lblMasaBirlestir.Text)
            Tikla(F.lblMasaBirlestir)
            Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_men_masbir"))
            Assert.Equal("BOŞ", Oku("SELECT a_durum FROM F01_men_masa WHERE a_id = 2"))
            Assert.Equal("Masa Birleştir", F.lblMasaBirlestir.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Birlestir_Reddedilir()
        Veritabani(Ads7, Dolu1, "UPDATE tbl_user SET a_masabirles = 'Hayır'")
        ' Table 2 is answered only if the missing permission is ignored; else it answers the pick below.
        KartSec(2)
        Using F = Ana()
            MasaAc(F, 1)
            ' The message box answer is queued before the click, so SonMesaj holds the refusal
            ' text.
            MesajCevapla()
            Tikla(F.lblMasaBirlestir)
            Assert.Equal("Masa Birleştirme Yetkiniz Yok", SonMesaj)
            Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_men_masbir"))
        End Using
        ' With the permission, a table that is not empty is refused.
        Veritabani(Ads7, Dolu1, "UPDATE F01_men_masa SET a_durum = 'DOLU' WHERE a_id = 2")
        Using F = Ana()
            MasaAc(F, 1)
            MesajCevapla()
            ' Table 2 is DOLU, so the merge is refused: no pair is stored, table 2 keeps its state
            ' and the label keeps its text.
            Tikla(F.lblMasaBirlestir)
            Assert.Equal("Seçilen Masa Boş Değil", SonMesaj)
            Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_men_masbir"))
            Assert.Equal("DOLU", Oku("SELECT a_durum FROM F01_men_masa WHERE a_id = 2"))
            Assert.Equal("Masa Birleştir", F.lblMasaBirlestir.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Cari_PaketAdisyonunaYazilir()
        ' Bill 9 is a package bill on table -5 with customer 1, and its one line is marked PAKET.
        Veritabani("INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_tarih, a_saat, a_cid, a_durum) VALUES (9, -5, '2026-12-15', '12:00:00', 1, 0)",
                   Satir(-5, 9, 1, 1, 60, ""), "UPDATE F01_men_adisyon SET a_yer = 'PAKET'")
        Using F = Ana()
            Dim Paketler = F.pnlMekanlar.Controls.OfType(Of DevExpress.XtraEditors.SimpleButton).First(Function(b) b.Text = "PAKETLER")
            Tikla(Paketler)
            ' Opens the existing package, which is the first button other than the new-package
            ' one.
            Tikla(F.pnlPaket.Controls.OfType(Of DevExpress.XtraEditors.SimpleButton).First(Function(b) b.Text <> "YENI PAKET"))
            Assert.Equal("9", F.lblAdisyon.Text)
            KartSec(2)
            ' Customer 2 is picked here and written to the header and to every line of bill 9;
            ' both the label and, after the package list is reopened, the package button then show
            ' the new customer's name.
            Tikla(F.PictureEdit1)
            Assert.Equal(2L, Oku("SELECT a_cid FROM F01_men_adisyonmas WHERE a_id = 9"))
            Assert.Equal(2L, Oku("SELECT a_cid FROM F01_men_adisyon WHERE a_master_id = 9"))
            Assert.Equal("Ayşe", F.lblCari.Text)
            Tikla(Paketler)
            Assert.Contains(F.pnlPaket.Controls.Cast(Of Control), Function(b) b.Text.Contains("Ayşe"))
        End Using
    End Sub

    <Fact>
    Public Sub SayfaTusu_Yutulur()
        Veritabani()
        Using F = Ana()
            ' OnKeyDown is Protected on Control, so it is reached through reflection to feed keys
            ' straight to each tab control.
            Dim TusBas = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
            For Each Sekme As TabControl In {F.tcMasa, F.XtraTabControl1}
                Dim Sayfa = Sekme.SelectedTab
                ' An arrow switches the page only while the tab strip has the focus.
                Sekme.Focus()
                ' Ctrl+Tab, Ctrl+PageDown, Ctrl+Shift+Tab and Right must each leave the same page
                ' selected.
                For Each Tus In {Keys.Control Or Keys.Tab, Keys.Control Or Keys.PageDown, Keys.Control Or Keys.Shift Or Keys.Tab, Keys.Right}
                    TusBas.Invoke(Sekme, New Object() {New KeyEventArgs(Tus)})
                    Assert.Same(Sayfa, Sekme.SelectedTab)
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Cikis_AdisyonuBirakir()
        Veritabani(Ads7, Dolu1, Satir(1, 7, 1, 1, 60, ""))
        Using F = Ana()
            MasaAc(F, 1)
            ' Opening the table locks bill 7; leaving through btnCikis must unlock it and dispose
            ' the form.
            Assert.Equal(1L, Oku("SELECT a_kilit FROM F01_men_adisyonmas WHERE a_id = 7"))
            Tikla(F.btnCikis)
            Assert.Equal(0L, Oku("SELECT a_kilit FROM F01_men_adisyonmas WHERE a_id = 7"))
            Assert.True(F.IsDisposed)
        End Using
    End Sub
End Class
