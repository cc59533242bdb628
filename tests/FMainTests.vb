' FMain: the start, the venues, opening a bill and filling it, and the rules they rest on.
Public Class FMainTests

    <Fact>
    Public Sub Baslangic_MekanDugmeleri()
        Veritabani()
        Using F = Ana()
            ' The two venues from the base rows come first, in id order, followed by the two fixed
            ' buttons. The other tests tap Controls(2) and Controls(3) because of this order.
            Assert.Equal({"Salon", "Bahçe", "TUMU", "PAKETLER"}, F.pnlMekanlar.Controls.Cast(Of Control).Select(Function(c) c.Text).ToArray)
            ' The demo-mode flag is expected to be on with the test database, and the fifty-sale
            ' limit test depends on that.
            Assert.True(demo_mod)
            ' Veritabani sets KUL.KOD to "1", so the label shows the name of user row 1.
            Assert.Equal("Ali", F.LblKullanici.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Tasima_AdisyonBaskaMasayaGecer()
        ' Bill 7 is open (a_durum 0) on table 1 with one sent line, and table 1 is marked DOLU so
        ' the map shows it as taken.
        Veritabani("INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_tarih, a_saat, a_durum) VALUES (7, 1, '2026-12-15', '12:00:00', 0)",
                   "UPDATE F01_men_masa SET a_durum = 'DOLU' WHERE a_id = 1",
                   Satir(1, 7, 1, 1, 60, ""))
        Using F = Ana()
            ' Tapping a taken table loads its open bill into the detail labels.
            MasaAc(F, 1)
            Assert.Equal("7", F.lblAdisyon.Text)
            ' The answer is queued before the tap because the table picker opens modally inside
            ' the click handler, where only the timer can reach it. The timer picks table 2.
            KartSec(2)
            Tikla(F.lblMasaDegistir)
            ' The move rewrites the table id on the bill header and on every line of the bill. The
            ' states of the two tables then swap.
            Assert.Equal(2L, Oku("SELECT a_mid FROM F01_men_adisyonmas WHERE a_id = 7"))
            Assert.Equal(2L, Oku("SELECT a_mid FROM F01_men_adisyon WHERE a_master_id = 7"))
            Assert.Equal("BOŞ", Oku("SELECT a_durum FROM F01_men_masa WHERE a_id = 1"))
            Assert.Equal("DOLU", Oku("SELECT a_durum FROM F01_men_masa WHERE a_id = 2"))
            ' lblMasa.Tag carries the current table id as a Long, not as text.
            Assert.Equal(2L, F.lblMasa.Tag)
        End Using
    End Sub

    ' Taps the button with text Metin in the product browser.
    Private Sub Urun(ByVal F As FMain, ByVal Metin As String)
        ' First throws when no button has that text, so a missing product fails the test. Products
        ' sit behind their group button, which is why callers tap the group first.
        Tikla(F.ButPan1.FlowLayoutPanel1.Controls.OfType(Of pButton).First(Function(b) b.Metin = Metin).Button1)
    End Sub

    ''' <summary>
    ''' This stamps every line of tables 1 and 2 written before it with the current local date and
    ''' time, so those lines count as fresh. Lines added after it in a setup list keep the fixed
    ''' date that Satir writes.
    ''' </summary>
    Private Const Simdi As String = "UPDATE F01_men_adisyon SET a_tarih = date('now', 'localtime'), a_saat = time('now', 'localtime') WHERE a_mid IN (1, 2)"

    <Fact>
    Public Sub Mekan_IzgaraVeHaritaDurumRenkleri()
        ' The open lines are 60 on table 1, 40 on table 2 and 15 on table 3, which gives 115. The
        ' 500 line is closed and the 1000 line is on branch 2, so both stay out of the total.
        Veritabani("INSERT INTO tbl_user (a_id, a_adi) VALUES (2, 'Veli')",
                   "UPDATE F01_men_masa SET a_durum = 'DOLU', a_kisisay = 4 WHERE a_id IN (1, 2, 3)",
                   "UPDATE F01_men_masa SET a_adsbas = 1 WHERE a_id = 2",
                   "INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_durum) VALUES (7, 1, 0), (8, 2, 0), (9, 3, 0)",
                   Satir(1, 7, 1, 1, 60, ""), Satir(2, 8, 1, 1, 40, ""), Satir(3, 9, 1, 1, 15, ""), Simdi,
                   Satir(1, 6, 2, 1, 500, ""), "UPDATE F01_men_adisyon SET a_durum = 'KAPANAN' WHERE a_master_id = 6",
                   Satir(4, 10, 1, 1, 1000, ""), "UPDATE F01_men_adisyon SET a_subeid = 2 WHERE a_mid = 4")
        Using F = Ana()
            ' The dictionary is keyed by the label text of each map control, so it must be rebuilt
            ' after any venue tap disposes the old controls.
            Dim Harita = F.PB1.Controls.OfType(Of xpmasa).ToDictionary(Function(m) m.LABEL_masa.Text)
            ' Table 1, full and with a fresh line, is yellow. Table 2, whose a_adsbas is 1, is
            ' light sky blue.
            Assert.Equal(Color.Yellow, Harita("M1").BackColor)
            Assert.Equal(Color.LightSkyBlue, Harita("M2").BackColor)
            ' The info line of table 1 shows the name of user 1, who wrote its line.
            Assert.Equal("Ali", Harita("M1").xp_bilgi.Text)
            ' The total counts the open lines of this branch alone.
            Assert.Equal("115.00", F.LblAdisyonToplam.Text)
            ' A line older than the wait limit (30 minutes) turns the table coral.
            SQL_KOS("UPDATE F01_men_adisyon SET a_saat = '08:00:00', a_tarih = '2026-01-01' WHERE a_mid = 1")
            ' Marking table 2 as joined turns it red once the map is redrawn.
            SQL_KOS("UPDATE F01_men_masa SET a_durum = 'BİRLEŞİK' WHERE a_id = 2")
            ' Controls(2) is the TUMU button. The tap rebuilds the map with every table and
            ' disposes the controls held in Harita.
            Tikla(F.pnlMekanlar.Controls(2))
            Assert.True(Harita("M1").IsDisposed)
            Harita = F.PB1.Controls.OfType(Of xpmasa).ToDictionary(Function(m) m.LABEL_masa.Text)
            ' Each full table counts "SS" from its own newest line.
            Assert.NotEqual(Harita("M3").Label_ustsag.Text, Harita("M1").Label_ustsag.Text)
            Assert.Equal(Color.LightCoral, Harita("M1").BackColor)
            Assert.Equal(Color.Red, Harita("M2").BackColor)

            ' Setting the view to 1 makes the next venue tap draw SimpleButtons in pnlMasaListesi
            ' instead of the map.
            General.MasaGorunumLocal = 1
            Tikla(F.pnlMekanlar.Controls(2))
            Dim Izgara = F.pnlMasaListesi.Controls.OfType(Of SimpleButton).ToArray
            ' Tables come in a_sira order. Only the first two characters are compared because each
            ' button's text carries more after the name.
            Assert.Equal({"M1", "M2", "M3"}, Izgara.Select(Function(b) Left(b.Text, 2)).ToArray)
            ' In the list, the late table 1 and the joined table 2 both get maroon text, where the
            ' map gives them coral and red.
            Assert.Equal(Color.Maroon, Izgara(0).ForeColor)
            Assert.Equal(Color.Maroon, Izgara(1).ForeColor)
            SQL_KOS("UPDATE F01_men_masa SET a_durum = 'DOLU' WHERE a_id = 2")
            Tikla(F.pnlMekanlar.Controls(2))
            Assert.True(Izgara(0).IsDisposed)
            ' With table 2 full again and its line fresh, its rebuilt button turns green.
            Assert.Equal(Color.Green, F.pnlMasaListesi.Controls(1).ForeColor)
            ' Redrawing the tables leaves the branch total unchanged.
            Assert.Equal("115.00", F.LblAdisyonToplam.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Paketler_AcikPaketAdisyonlari()
        ' Packages live on negative table ids. Bill 7 on -5 holds one unsent line, -6 holds a
        ' closed line, and -8 holds a line of branch 2. Every line is set to PAKET for customer 2.
        Veritabani("INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_saat, a_durum) VALUES (7, -5, '12:30:00', 0)",
                   Satir(-5, 7, 1, 1, 60, "*"), Satir(-6, 6, 1, 1, 500, ""), Satir(-8, 8, 1, 1, 1000, "*"), "UPDATE F01_men_adisyon SET a_yer = 'PAKET', a_cid = 2",
                   "UPDATE F01_men_adisyon SET a_durum = 'KAPANAN' WHERE a_mid = -6", "UPDATE F01_men_adisyon SET a_subeid = 2 WHERE a_mid = -8")
        Using F = Ana()
            ' Controls(3) is the PAKETLER button, which switches the table tabs to the package
            ' page.
            Tikla(F.pnlMekanlar.Controls(3))
            Assert.Equal(F.tbPaket, F.tcMasa.SelectedTabPage)
            ' Only package -5 is listed, after the fixed new-package button. Its text is the bill
            ' id, the customer's name, a blank line and the total.
            Assert.Equal({"YENI PAKET", "7" & vbCrLf & "Ayşe" & vbCrLf & vbCrLf & "60.00 TL"}, F.pnlPaket.Controls.Cast(Of Control).Select(Function(c) c.Text).ToArray)
            Assert.Equal("60.00", F.LblAdisyonToplam.Text)
            ' This control is kept to prove that the list is rebuilt, not reused, on the next tap.
            Dim Eski As Control = F.pnlPaket.Controls(1)
            Tikla(F.pnlPaket.Controls(1))
            Assert.Equal("7", F.lblAdisyon.Text)
            ' The package's negative id stands where a table id would.
            Assert.Equal(-5L, F.lblMasa.Tag)
            ' A new package gets a new negative id of its own.
            Tikla(F.pnlMekanlar.Controls(3))
            Assert.True(Eski.IsDisposed)
            Tikla(F.pnlPaket.Controls(0))
            ' The new id is only checked to fall in a negative range. No bill exists yet, so
            ' lblAdisyon reads 0 until a product is added.
            Assert.InRange(Val(F.lblMasa.Tag), -1000059, -1)
            Assert.NotEqual(-1453, Val(F.lblMasa.Tag))
            Assert.Equal("0", F.lblAdisyon.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MasaAc_AdisyonuGosterirVeKilitler()
        ' Bill 7 has a note and two unsent lines of 60 and 280, so the header shows 340.00 TL.
        Veritabani("INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_saat, a_not, a_durum) VALUES (7, 1, '12:30:00', 'Cam kenarı', 0)",
                   Satir(1, 7, 1, 1, 60, "*"), Satir(1, 7, 2, 2, 280, "*"))
        Using F = Ana()
            MasaAc(F, 1)
            ' Opening the table switches to the detail tab and lists the product names of the
            ' lines in order.
            Assert.Equal(F.tpDetay, F.XtraTabControl1.SelectedTabPage)
            Assert.Equal({"7", "M1", "12:30:00", "Cam kenarı", "Peşin", "340.00 TL"}, {F.lblAdisyon.Text, F.lblMasa.Text, F.lblASaat.Text, F.lblAdsAciklama.Text, F.lblCari.Text, F.lblToplam.Text})
            Assert.Equal({"Kebap", "Çorba"}, F.lbUrunListesi.Items.Cast(Of DataRowView).Select(Function(r) r("a_adi")).ToArray)
            ' Opening the table writes the id of the signed-in user (1) into a_kilit.
            Assert.Equal(1L, Oku("SELECT a_kilit FROM F01_men_adisyonmas WHERE a_id = 7"))
        End Using
    End Sub

    <Fact>
    Public Sub MasaAc_BaskasininKilitliAdisyonuReddedilir()
        ' User 2 holds the lock on bill 7 through a_kilit.
        Veritabani("INSERT INTO tbl_user (a_id, a_adi) VALUES (2, 'Veli')",
                   "INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_saat, a_durum, a_kilit) VALUES (7, 1, '12:30:00', 0, 2)")
        Using F = Ana()
            ' The answer is queued before the tap because the message box opens modally while
            ' MasaAc runs.
            MesajCevapla()
            MasaAc(F, 1)
            ' The refusal names the user holding the lock. The form stays on the list tab and the
            ' lock is left as it was.
            Assert.Contains("Veli", SonMesaj)
            Assert.Equal(F.tbListe, F.XtraTabControl1.SelectedTabPage)
            Assert.Equal(2L, Oku("SELECT a_kilit FROM F01_men_adisyonmas WHERE a_id = 7"))
        End Using
    End Sub

    <Fact>
    Public Sub Urun_AdisyonAcarVeStokFiyatiylaEkler()
        Veritabani()
        Using F = Ana()
            MasaAc(F, 1)
            ' A free table opens with no bill. The header is written only when the first product
            ' goes in.
            Assert.Equal("0", F.lblAdisyon.Text)
            Urun(F, "Yemek")
            Urun(F, "Kebap")
            ' The new bill is the only open header on table 1.
            Dim Ads As Long = Oku("SELECT a_id FROM F01_men_adisyonmas WHERE a_mid = 1 AND a_durum = 0")
            Assert.Equal(Ads.ToString, F.lblAdisyon.Text)
            Assert.Equal("DOLU", Oku("SELECT a_durum FROM F01_men_masa WHERE a_id = 1"))
            Dim dt = SQL_TABLO("SELECT a_yildiz, a_sid, a_brf, a_tut, a_isktutar, a_iskoran, a_mutfakid, a_cid FROM F01_men_adisyon WHERE a_master_id = " & Ads)
            ' Kebap's stock price is 280 and its discounted price is 250. So the line stores a
            ' discount amount of 30 and a rate of 30 x 100 / 280, about 10.71, with kitchen 1 and
            ' the default customer 1.
            Assert.Equal(New Object() {"*", 2L, 280.0, 280.0, 30.0, 3000 / 280, 1L, 1L}, dt.Rows.Cast(Of DataRow).Single.ItemArray)
            Assert.Equal(1, F.lbUrunListesi.Items.Count)
            ' Where the decimal separator is a comma, fractional numbers still go in.
            Dim Kultur = Threading.Thread.CurrentThread.CurrentCulture
            ' Under tr-TR the decimal separator is a comma, which is what the call below is run
            ' against.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("tr-TR")
            Dim Eklendi As Boolean = AdsUrunEkle("*", 1, 2, 1, 0.5, 280, "", XL_Bekleyen, 1, 1, "PORSİYON", 10.5, 14.5, 0, Ads)
            ' The culture is restored straight after the call, so the following query and joins
            ' run in the culture the test started with.
            Threading.Thread.CurrentThread.CurrentCulture = Kultur
            Assert.True(Eklendi)
            Assert.Equal("0.5 140 10.5 14.5", String.Join(" ", SQL_TABLO("SELECT a_porsiyon, a_tut, a_iskoran, a_isktutar FROM F01_men_adisyon WHERE a_sira = 2", New Object() {}).Rows(0).ItemArray))
        End Using
    End Sub

    <Fact>
    Public Sub Urun_MutfaksizUrunEklenmez()
        Veritabani()
        Using F = Ana()
            MasaAc(F, 1)
            ' Su is in the İçecek group and has no row in F01_men_urunmutfak.
            Urun(F, "İçecek")
            MesajCevapla()
            Urun(F, "Su")
            Assert.Equal("Seçilen ürünün hangi mutfakta üretileceği belli değil.", SonMesaj)
            ' The kitchen check comes before the bill is opened, so neither a header nor a line is
            ' written.
            Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_men_adisyonmas"))
            Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_men_adisyon"))
        End Using
    End Sub

    <Fact>
    Public Sub Menu_ParcalariniEkler()
        ' Menu 1 has two parts: one unit of stock 1 at 50 and two units of stock 2 at 240.
        Veritabani("INSERT INTO F01_men_menu VALUES (1, 'Menü')", "INSERT INTO F01_men_menudet VALUES (1, 1, 1, 50), (1, 2, 2, 240)")
        Using F = Ana()
            MasaAc(F, 1)
            Urun(F, "Menü")
            Dim dt = SQL_TABLO("SELECT a_sid, a_adet, a_brf, a_tut FROM F01_men_adisyon ORDER BY a_sira", New Object() {})
            ' Each part becomes its own line at the menu's price, not the stock price (60 and
            ' 280), so 50 + 2 x 240 = 530.
            Assert.Equal({"1 1 50 50", "2 2 240 480"}, dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToArray)
            Assert.Equal("530.00 TL", F.lblToplam.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Miktar_ArttirVeAzalt()
        Veritabani("INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_saat, a_durum) VALUES (7, 1, '12:30:00', 0)", Satir(1, 7, 1, 1, 60, "*"))
        Using F = Ana()
            MasaAc(F, 1)
            ' The quantity buttons act on the selected line, so a line must be selected first.
            F.lbUrunListesi.SetSelected(0, True)
            Tikla(F.btnMiktarArttir)
            ' Quantity and total move together: 2 x 60 = 120.
            Assert.Equal("2 120", String.Join(" ", SQL_TABLO("SELECT a_adet, a_tut FROM F01_men_adisyon", New Object() {}).Rows(0).ItemArray))
            Tikla(F.btnMiktarAzalt)
            Assert.Equal("1 60", String.Join(" ", SQL_TABLO("SELECT a_adet, a_tut FROM F01_men_adisyon", New Object() {}).Rows(0).ItemArray))
            ' The last unit of a line not yet sent goes without a reason.
            Tikla(F.btnMiktarAzalt)
            ' The line is deleted outright and no cancel record is written.
            Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_men_adisyon"))
            Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_men_iptal"))
        End Using
    End Sub

    <Fact>
    Public Sub Miktar_GonderilmisSatirNedenleAzalir()
        Veritabani("INSERT INTO F01_men_iptalneden VALUES (3, 'Vazgeçti')", "INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_saat, a_durum) VALUES (7, 1, '12:30:00', 0)",
                   Satir(1, 7, 1, 1, 60, ""), "UPDATE F01_men_adisyon SET a_adet = 2, a_mik = 2, a_tut = 120")
        Using F = Ana()
            MasaAc(F, 1)
            F.lbUrunListesi.SetSelected(0, True)
            ' Closing the reason picker without a pick cancels the decrease, so the quantity stays
            ' 2.
            KartSec(0)
            Tikla(F.btnMiktarAzalt)
            Assert.Equal(2L, Oku("SELECT a_adet FROM F01_men_adisyon"))
            KartSec(3)
            Tikla(F.btnMiktarAzalt)
            ' With reason 3 chosen, one unit goes: 2 x 60 becomes 1 x 60, and a_mik follows
            ' a_adet.
            Assert.Equal("1 1 60", String.Join(" ", SQL_TABLO("SELECT a_adet, a_mik, a_tut FROM F01_men_adisyon", New Object() {}).Rows(0).ItemArray))
            ' The cancel record holds the stock, one unit, the reason and user 1. Exactly one slip
            ' is printed, and it names the reason.
            Assert.Equal("1 1 3 1", String.Join(" ", SQL_TABLO("SELECT a_sid, a_adet, a_nedenid, a_userid FROM F01_men_iptal", New Object() {}).Rows(0).ItemArray))
            Assert.Contains("Vazgeçti", Fisler().Single)
        End Using
    End Sub

    <Fact>
    Public Sub MUTFAK_BUL_TekCokluVeYerinMutfagi()
        ' This adds kitchen 2, links stock 4 to both kitchens, and sets a_xursur to 5 on every
        ' stock.
        Veritabani("INSERT INTO F01_men_mutfak VALUES (2, 'Bar', 1)", "INSERT INTO F01_men_urunmutfak VALUES (4, 1), (4, 2)", "UPDATE F01_stok SET a_xursur = 5")
        ' Stock 1 is linked to kitchen 1 alone, so that kitchen comes back with no load
        ' comparison.
        Assert.Equal(1, MUTFAK_BUL(1, 1))
        ' With several kitchens the least loaded one wins: kitchen 1 holds 2 x 5 waiting, kitchen 2 none.
        SQL_KOS(Satir(1, 7, 1, 1, 60, "*"))
        SQL_KOS("UPDATE F01_men_adisyon SET a_mik = 2, a_mutfakid = 1")
        Assert.Equal(2, MUTFAK_BUL(4, 1))
        SQL_KOS(Satir(1, 7, 2, 1, 60, "*"))
        SQL_KOS("UPDATE F01_men_adisyon SET a_mik = 1, a_mutfakid = 2 WHERE a_sira = 2")
        ' Kitchen 1 holds 2 x 5 = 10 and kitchen 2 now holds 1 x 5 = 5, so kitchen 2 still wins.
        Assert.Equal(2, MUTFAK_BUL(4, 1))
        SQL_KOS("UPDATE F01_men_adisyon SET a_mik = 3 WHERE a_sira = 2")
        ' At 3 x 5 = 15 against 10, kitchen 1 is now the lighter one.
        Assert.Equal(1, MUTFAK_BUL(4, 1))
        ' The venue's own kitchen overrides the load.
        SQL_KOS("UPDATE F01_men_masayer SET a_gec_mut = 2 WHERE a_id = 1")
        Assert.Equal(2, MUTFAK_BUL(4, 1))
        ' A stock with no kitchen link gives 0.
        Assert.Equal(0, MUTFAK_BUL(99, 1))
    End Sub

    <Fact>
    Public Sub Demo_EllidenFazlaSatistaUrunEklenmez()
        ' A recursive CTE writes fifty sale headers with a_gc 'C', the count the demo limit is
        ' tested against.
        Veritabani("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 50) INSERT INTO F01_01_stkhmas (a_gc) SELECT 'C' FROM n")
        Using F = Ana()
            MasaAc(F, 1)
            Urun(F, "Yemek")
            Urun(F, "Çorba")
            ' At exactly fifty sales the product still goes in.
            Assert.Equal(1L, Oku("SELECT COUNT(*) FROM F01_men_adisyon"))
            ' The fifty-first sale header makes the next product get refused, with a message and
            ' no new line.
            SQL_KOS("INSERT INTO F01_01_stkhmas (a_gc) VALUES ('C')")
            MesajCevapla()
            Urun(F, "Çorba")
            Assert.Contains("Demo", SonMesaj)
            Assert.Equal(1L, Oku("SELECT COUNT(*) FROM F01_men_adisyon"))
        End Using
    End Sub
End Class
