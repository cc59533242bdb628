' Tahsilat: taking the payment and closing the bill, and the rules of Hesapla and Onayla.
Public Class TahsilatTests

    ' Bill 7 of customer Cari open on table 1: Çorba 60 and Kebap 250 (310), and the test's rows.
    Private Sub Hazirla(ByVal Cari As Long, ParamArray Ek() As String)
        ' The customer update runs last, after the test's extra rows, so any line those rows add
        ' is also booked to customer Cari.
        Veritabani({"INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_tarih, a_saat, a_cid, a_durum) VALUES (7, 1, '2026-12-15', '12:00:00', " & Cari & ", 0)",
                    "UPDATE F01_men_masa SET a_durum = 'DOLU', a_adsbas = 1, a_adsnosu = 7 WHERE a_id = 1",
                    Satir(1, 7, 1, 1, 60, ""), Satir(1, 7, 2, 2, 250, "")}.Concat(Ek).Concat({"UPDATE F01_men_adisyon SET a_cid = " & Cari}).ToArray)
    End Sub

    ' Starts FMain, opens table 1 and taps "Masa Kapat"; Yap works the Tahsilat it opens.
    Private Function Kapat(ByVal Yap As Action(Of Tahsilat)) As FMain
        ' The form is returned still open, and the caller's Using disposes it after the database
        ' checks.
        Dim F = Ana()
        MasaAc(F, 1)
        ' The answer is queued before the tap because Masa Kapat opens Tahsilat modally. Yap then
        ' runs on it from the timer.
        Cevapla(Of Tahsilat)(Yap)
        Tikla(F.btnMasaKapat)
        Return F
    End Function

    ' Runs Yap and returns the text of the message box it opened (answered with Tamam), or "".
    Private Function Mesaj(ByVal Yap As Action) As String
        Dim Metin As String = ""
        ' Unlike MesajCevapla, this timer stays live for the whole of Yap and answers every box
        ' named MKUTU. So Metin ends with the text of the last box.
        Dim Saat As New Timer With {.Interval = 30}
        AddHandler Saat.Tick, Sub()
                                  Dim m = Application.OpenForms.OfType(Of Form).FirstOrDefault(Function(x) x.Visible And x.Name = "MKUTU")
                                  If m Is Nothing Then Exit Sub
                                  Metin = m.Controls.OfType(Of Label).First.Text
                                  Tikla(m.Controls.OfType(Of Button).First)
                              End Sub
        Saat.Start()
        ' Yap runs synchronously. The timer only ticks while a modal box pumps messages, so each
        ' box is answered while Yap waits on it.
        Yap()
        ' This gives a pending tick one last run before the timer is disposed.
        Application.DoEvents()
        Saat.Dispose()
        Return Metin
    End Function

    ' Types Deger into the box and leaves it, as a user does: the message and what the box holds.
    Private Function Gir(ByVal t As Tahsilat, ByVal s As eyaz.Tsayi, ByVal Deger As String) As String
        ' A refused amount returns the message and the reset box, such as "...:0". An accepted
        ' amount returns an empty message and the kept value, such as ":1000".
        Return Mesaj(Sub()
                         s.TextBox1.Focus()
                         s.TextBox1.Text = Deger
                         ' Focusing ListBox1 makes the box lose focus, which runs its validation
                         ' just as leaving it by hand would.
                         t.ListBox1.Focus()
                     End Sub) & ":" & s.TextBox1.Text
    End Function

    ' The payments of bill 7, "kind:currency:bank:amount:rate:TL" each.
    Private Function Tahsilatlar() As String
        ' IFNULL turns the NULL that group_concat gives for no rows into an empty string, which is
        ' what the refused-payment test compares against.
        Return Oku("SELECT IFNULL(group_concat(a_tur || ':' || a_dovizid || ':' || a_bankaid || ':' || a_tutar || ':' || a_kur || ':' || a_tltutar, ' '), '') FROM F01_01_tahsilat WHERE a_adsid = 7")
    End Function

    <Fact>
    Public Sub Nakit_AdisyonuKapatir()
        Hazirla(1)
        ' The flag starts True, so the False below proves the handler really read the label's
        ' state.
        Dim AcikHesap As Boolean = True
        Using F = Kapat(Sub(t)
                            AcikHesap = t.lblAcikHesap.Enabled
                            t.Tsayi1.TextBox1.Text = "310"
                            ' The cash label takes the 310 typed into Tsayi1 as one cash line,
                            ' after which confirming closes the bill.
                            Tikla(t.lblNakit)
                            Tikla(t.btnOnayla)
                        End Sub)
            Assert.False(AcikHesap) ' no open account for the default customer
            ' There is one sale header of type FIS for customer 1, bill 7 and table 1: 310 gross,
            ' no discount, 310 net and a_personelid 1.
            Assert.Equal("C:FIS:1:7:1:310.0:0.0:310.0:1", Oku("SELECT a_gc || ':' || a_tur || ':' || a_cid || ':' || a_adsid || ':' || a_mid || ':' || a_tutar || ':' || a_iskonto || ':' || a_net || ':' || a_personelid FROM F01_01_stkhmas"))
            ' This is a cash line in TL: currency 0, no bank and rate 1, so the TL amount equals
            ' the amount.
            Assert.Equal("NAKIT:0:0:310.0:1.0:310.0", Tahsilatlar())
            Assert.Equal(1L, Oku("SELECT a_durum FROM F01_men_adisyonmas WHERE a_id = 7"))
            Assert.Equal("KAPANAN KAPANAN", Oku("SELECT group_concat(a_durum, ' ') FROM F01_men_adisyon"))
            ' Closing the bill frees the table and resets its two bill counters to 0.
            Assert.Equal("BOŞ:0:0", Oku("SELECT a_durum || ':' || a_adsbas || ':' || a_adsnosu FROM F01_men_masa WHERE a_id = 1"))
            Assert.Same(F.tbListe, F.XtraTabControl1.SelectedTabPage)
        End Using
    End Sub

    <Fact>
    Public Sub EksikOdeme_Reddedilir()
        Hazirla(1)
        Using F = Kapat(Sub(t)
                            ' Only 100 of the 310 is paid, leaving 210.
                            t.Tsayi1.TextBox1.Text = "100"
                            Tikla(t.lblNakit)
                            ' The answer is queued inside Yap because the refusal box opens
                            ' modally within the confirm click.
                            MesajCevapla()
                            Tikla(t.btnOnayla)
                            ' After the refusal, the exit button closes Tahsilat without a
                            ' payment.
                            Tikla(t.btnCikis)
                        End Sub)
            Assert.Equal("Kalan Tutar Ödenmeden Adisyon Kapatılamaz: 210.00", SonMesaj)
            ' Nothing is written, the table stays taken, and the detail tab stays in view.
            Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_01_stkhmas"))
            Assert.Equal("", Tahsilatlar())
            Assert.Equal(0L, Oku("SELECT a_durum FROM F01_men_adisyonmas WHERE a_id = 7"))
            Assert.Equal("DOLU", Oku("SELECT a_durum FROM F01_men_masa WHERE a_id = 1"))
            Assert.Same(F.tpDetay, F.XtraTabControl1.SelectedTabPage)
        End Using
    End Sub

    <Fact>
    Public Sub KrediKarti_KalaniBankayaYazar()
        Hazirla(1)
        Dim Ekran As String = ""
        Using F = Kapat(Sub(t)
                            ' With nothing typed, the card label fills its box with the whole
                            ' remaining 310 and shows the name of bank 1, which is a_banka1 in the
                            ' settings.
                            Tikla(t.lblKK1)
                            Ekran = t.Label27.Text & ":" & t.Tsayi4.TextBox1.Text & ":" & t.L_Kalan.Text
                            Tikla(t.btnOnayla)
                        End Sub)
            Assert.Equal("Banka A:310:.00", Ekran)
            ' The card line carries bank id 1 and currency 0.
            Assert.Equal("KREDI KARTI:0:1:310.0:1.0:310.0", Tahsilatlar())
            Assert.Equal(1L, Oku("SELECT a_durum FROM F01_men_adisyonmas WHERE a_id = 7"))
        End Using
    End Sub

    <Fact>
    Public Sub KrediKarti_YazilanTutarIkiKezSayilmaz()
        Hazirla(1)
        Dim Ekran As String = ""
        Using F = Kapat(Sub(t)
                            ' The amount is typed but the box is never left, so its validation has
                            ' not run.
                            t.Tsayi4.TextBox1.Text = "100" ' typed, the box not left
                            ' The card label overwrites the unconfirmed 100 with the remaining
                            ' 310. So one 310 line is written rather than 100 and 310.
                            Tikla(t.lblKK1)
                            Ekran = t.Tsayi4.TextBox1.Text & ":" & t.L_Kalan.Text
                            Tikla(t.btnOnayla)
                        End Sub)
            Assert.Equal("310:.00", Ekran)
            Assert.Equal("KREDI KARTI:0:1:310.0:1.0:310.0", Tahsilatlar())
        End Using
    End Sub

    <Fact>
    Public Sub AcikHesap_CariBakiyesiniArttirir()
        Hazirla(2)
        Using F = Kapat(Sub(t)
                            ' Open account puts the whole 310 on the bill's customer.
                            Tikla(t.lblAcikHesap)
                            Tikla(t.btnOnayla)
                        End Sub)
            ' Customer 2's balance goes from 100 to 100 + 310 = 410, the default customer stays at
            ' 0, and the sale header carries customer 2.
            Assert.Equal(410.0, Oku("SELECT a_bakiye FROM F01_cari WHERE a_id = 2"))
            Assert.Equal(0.0, Oku("SELECT a_bakiye FROM F01_cari WHERE a_id = 1"))
            Assert.Equal("ACIK HESAP:0:0:310.0:1.0:310.0", Tahsilatlar())
            Assert.Equal(2L, Oku("SELECT a_cid FROM F01_01_stkhmas"))
        End Using
    End Sub

    <Fact>
    Public Sub Puan_HarcanirVeKazanilir()
        ' 1 point per 10 TL; customer 2 has 80 earned and 30 spent.
        Hazirla(2, "UPDATE F01_men_ayar SET a_puan = 1, a_ppuan = 1, a_pytl = 10",
                "INSERT INTO F01_puancari (a_cid, a_tip, a_kpuan, a_hpuan) VALUES (2, 1, 80, 0), (2, 2, 0, 30)")
        Dim Ekran As String = ""
        Using F = Kapat(Sub(t)
                            ' The points label spends all 50 available points (80 earned less 30
                            ' spent) at one TL each, so 310 - 50 leaves 260 to pay in cash.
                            Tikla(t.lblPuan)
                            Ekran = t.Label43.Text & ":" & t.Tsayi6.TextBox1.Text & ":" & t.L_Kalan.Text
                            t.Tsayi1.TextBox1.Text = "260"
                            Tikla(t.lblNakit)
                            Tikla(t.btnOnayla)
                        End Sub)
            Assert.Equal("50:50:260.00", Ekran)
            Assert.Equal("NAKIT:0:0:260.0:1.0:260.0 PUAN:0:0:50.0:1.0:50.0", Tahsilatlar())
            ' The spent points are recorded against bill 7.
            Assert.Equal(50.0, Oku("SELECT a_hpuan FROM F01_puancari WHERE a_tip = 2 AND a_adsid = 7 AND a_cid = 2"))
            ' Earned points come from the full 310, including the part paid with points: 310 / 10
            ' = 31.
            Assert.Equal(31.0, Oku("SELECT a_kpuan FROM F01_puancari WHERE a_tip = 1 AND a_adsid = 7 AND a_cid = 2"))
        End Using
    End Sub

    <Fact>
    Public Sub Indirimler_YuzdeHedefVeTutar()
        ' With Su at 10.06 (320.06): 10% gives 54 + 225 + 9.054, this last rounded up to 9.06.
        Hazirla(1, Satir(1, 7, 3, 4, 10.06, ""))
        Dim Ekran As New List(Of String)
        ' This takes a snapshot of the payable total, the discount amount, the target and rate
        ' boxes, and the remaining amount.
        Dim Yaz = Sub(t As Tahsilat) Ekran.Add(t.L_Tutar.Text & ":" & t.Tsayi7.TextBox1.Text & ":" & t.Tsayi8.TextBox1.Text & ":" & t.Tsayi11.TextBox1.Text & ":" & t.L_Kalan.Text)
        Using F = Kapat(Sub(t)
                            t.Tsayi11.TextBox1.Text = "10"
                            Tikla(t.lblIndirim)
                            ' The rate and target boxes read 0 after use, and the discount 320.06
                            ' - 288.06 = 32 shows as 32.
                            Yaz(t)
                            t.Tsayi11.TextBox1.Text = "10"
                            Tikla(t.lblYuzdeArttir) ' -10%: 66 + 275 + 11.066 up to 11.07
                            Tikla(t.lblIndirim)
                            ' A negative rate raises the lines to 352.07, which is a discount of
                            ' -32.01.
                            Yaz(t)
                            t.Tsayi8.TextBox1.Text = "300"
                            ' A target total of 300 gives a discount of 320.06 - 300 = 20.06. Each
                            ' discount starts again from 320.06, not from the last result.
                            Tikla(t.lblIndirim)
                            Yaz(t)
                            t.Tsayi7.TextBox1.Text = "100"
                            ' A plain amount of 100 brings the bill to 220.06, which the cash line
                            ' then pays exactly.
                            Tikla(t.lblIndirim)
                            Yaz(t)
                            t.Tsayi1.TextBox1.Text = "220.06"
                            Tikla(t.lblNakit)
                            Tikla(t.btnOnayla)
                        End Sub)
            Assert.Equal({"288.06:32:0:0:288.06", "352.07:-32.01:0:0:352.07", "300.00:20.06:0:0:300.00", "220.06:100:0:0:220.06"}, Ekran)
            ' The header keeps the gross 320.06 and only the last discount. round(...,2) keeps
            ' floating-point noise out of the compared text.
            Assert.Equal("320.06:100.0:220.06", Oku("SELECT a_tutar || ':' || round(a_iskonto, 2) || ':' || a_net FROM F01_01_stkhmas"))
        End Using
    End Sub

    <Fact>
    Public Sub Doviz_SatirlariListedenOkunur()
        ' USD is at 30 and EUR at 35 to the TL.
        Hazirla(1, "INSERT INTO F01_doviz VALUES (2, 'USD', 30), (3, 'EUR', 35)")
        Dim Ekran As New List(Of String)
        Using F = Kapat(Sub(t)
                            ' The answer is queued so that the picker opened by Label16 selects
                            ' currency 2, USD.
                            KartSec(2)
                            Tikla(t.Label16)
                            t.Tsayi1.TextBox1.Text = "5"
                            Tikla(t.lblNakit)
                            t.Tsayi1.TextBox1.Text = "40"
                            ' 5 USD is 150 TL and 40 USD is 1200 TL, so 1350 is paid and 310 -
                            ' 1350 leaves -1040.
                            Tikla(t.lblNakit)
                            Ekran.Add(t.Label16.Text & ":" & t.L_Odenen.Text & ":" & t.L_Kalan.Text)
                            t.ListBox1.SelectedIndex = 1
                            Tikla(t.ListBox1) ' a tap on a payment line takes it back
                            ' Taking back the second cash line leaves one line, 150 paid and 160
                            ' remaining, which the card then covers.
                            Ekran.Add(t.ListBox1.Items.Count & ":" & t.L_Odenen.Text & ":" & t.L_Kalan.Text)
                            Tikla(t.lblKK1)
                            Tikla(t.btnOnayla)
                        End Sub)
            Assert.Equal({"USD Tahsilat      [F9]:1,350.00:-1,040.00", "1:150.00:160.00"}, Ekran)
            ' The cash line keeps the foreign amount 5, the rate 30 and its TL value 150.
            Assert.Equal("NAKIT:2:0:5.0:30.0:150.0 KREDI KARTI:0:1:160.0:1.0:160.0", Tahsilatlar())
        End Using
    End Sub

    <Fact>
    Public Sub KrediKarti_TutardanBuyukReddedilir()
        ' Pirzola 900 more: 1,210.00, above 1000 so the labels hold a group separator.
        Hazirla(1, Satir(1, 7, 3, 3, 900, ""))
        Dim Ekran As New List(Of String)
        Using F = Kapat(Sub(t)
                            ' 1300 is above the 1210 bill, so the amount is refused and the box is
                            ' reset to 0.
                            Ekran.Add(Gir(t, t.Tsayi4, "1300"))
                            ' 1000 is accepted silently, leaving 210.
                            Ekran.Add(Gir(t, t.Tsayi4, "1000") & ":" & t.L_Kalan.Text)
                            ' On the second card box the limit is the remaining 210, so 300 is
                            ' refused and 210 is taken.
                            Ekran.Add(Gir(t, t.Tsayi9, "300"))
                            Ekran.Add(Gir(t, t.Tsayi9, "210") & ":" & t.L_Kalan.Text)
                            ' Confirming with nothing left to pay shows no box, so an empty string
                            ' is expected.
                            Ekran.Add(Mesaj(Sub() Tikla(t.btnOnayla)))
                            ' Exit is tapped only if confirming left the form open, so that Kapat
                            ' always returns.
                            If t.DialogResult = DialogResult.None Then Tikla(t.btnCikis)
                        End Sub)
            Assert.Equal({"Fatura Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz:0", ":1000:210.00", "Kalan Ödeme Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz:0", ":210:.00", ""}, Ekran)
            ' The two card boxes book to banks 1 and 2.
            Assert.Equal("KREDI KARTI:0:1:1000.0:1.0:1000.0 KREDI KARTI:0:2:210.0:1.0:210.0", Tahsilatlar())
        End Using
    End Sub
    <Fact>
    Public Sub Kapanis_BirlesikMasaVeDigerAdisyon()
        ' Each call opens a new FMain, pays 310 in cash with the invoice option set as given, and
        ' disposes the form.
        Dim Ode = Sub(Fatura As Boolean)
                      Using F = Kapat(Sub(t)
                                          t.RB_Fatura.Checked = Fatura
                                          t.Tsayi1.TextBox1.Text = "310"
                                          Tikla(t.lblNakit)
                                          Tikla(t.btnOnayla)
                                      End Sub)
                      End Using
                  End Sub
        ' Table 2 joined to table 1: both are freed and the link goes.
        Hazirla(1, "INSERT INTO F01_men_masbir VALUES (1, 2)", "UPDATE F01_men_masa SET a_durum = 'BİRLEŞİK' WHERE a_id = 2")
        Ode(False)
        Assert.Equal("BOŞ BOŞ", Oku("SELECT group_concat(a_durum, ' ') FROM F01_men_masa WHERE a_id IN (1, 2)"))
        ' Closing the bill also deletes the join row.
        Assert.Equal(0L, Oku("SELECT COUNT(*) FROM F01_men_masbir"))
        ' Bill 8 still open on table 1: the table stays taken and bill 8 open.
        Hazirla(1, "INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_durum) VALUES (8, 1, 0)", Satir(1, 8, 1, 4, 10, ""))
        Ode(True)
        ' With the invoice option checked, the header type is FATURA instead of FIS.
        Assert.Equal("FATURA", Oku("SELECT a_tur FROM F01_01_stkhmas WHERE a_adsid = 7"))
        ' Because bill 8 is still open on table 1, the table stays taken and keeps its counters 1
        ' and 7.
        Assert.Equal("DOLU:1:7", Oku("SELECT a_durum || ':' || a_adsbas || ':' || a_adsnosu FROM F01_men_masa WHERE a_id = 1"))
        ' The header and line of bill 8 are untouched.
        Assert.Equal("0:BEKLEYEN", Oku("SELECT M.a_durum || ':' || A.a_durum FROM F01_men_adisyonmas AS M, F01_men_adisyon AS A WHERE M.a_id = 8 AND A.a_master_id = 8"))
    End Sub

    <Fact>
    Public Sub Tuslar_F9DovizleF10KartlaKapatir()
        ' This calls the protected OnKeyDown of Tahsilat through reflection, so its KeyDown
        ' handlers run as if the key were pressed.
        Dim Tus = Sub(t As Tahsilat, k As Keys) GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t, {New KeyEventArgs(k)})
        ' F9: the remaining in the chosen currency as a cash line, then confirms.
        Hazirla(1, "INSERT INTO F01_doviz VALUES (2, 'USD', 31)")
        Using F = Kapat(Sub(t)
                            KartSec(2)
                            Tikla(t.Label16)
                            ' F9 pays the remaining 310 in USD at 31, which is 310 / 31 = 10 USD,
                            ' then confirms and closes the form.
                            Tus(t, Keys.F9)
                        End Sub)
            Assert.Equal("NAKIT:2:0:10.0:31.0:310.0", Tahsilatlar())
            Assert.Same(F.tbListe, F.XtraTabControl1.SelectedTabPage)
        End Using
        ' F10: the remaining on card 1, then confirms.
        Hazirla(1)
        ' F10 with nothing typed pays the whole 310 on card 1 and confirms.
        Using F = Kapat(Sub(t) Tus(t, Keys.F10))
            Assert.Equal("KREDI KARTI:0:1:310.0:1.0:310.0", Tahsilatlar())
        End Using
    End Sub
End Class
