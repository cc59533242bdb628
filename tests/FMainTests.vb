' FMain: the start, the venues, opening a bill and filling it (issue 4), and the rules they rest on.
Public Class FMainTests

    <Fact>
    Public Sub Baslangic_MekanDugmeleri()
        Veritabani()
        Using F = Ana()
            Assert.Equal({"Salon", "Bahçe", "TUMU", "PAKETLER"}, F.pnlMekanlar.Controls.Cast(Of Control).Select(Function(c) c.Text).ToArray)
            Assert.True(demo_mod)
            Assert.Equal("Ali", F.LblKullanici.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Tasima_AdisyonBaskaMasayaGecer()
        Veritabani("INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_tarih, a_saat, a_durum) VALUES (7, 1, '2026-12-15', '12:00:00', 0)",
                   "UPDATE F01_men_masa SET a_durum = 'DOLU' WHERE a_id = 1",
                   Satir(1, 7, 1, 1, 60, ""))
        Using F = Ana()
            MasaAc(F, 1)
            Assert.Equal("7", F.lblAdisyon.Text)
            KartSec(2)
            Tikla(F.lblMasaDegistir)
            Assert.Equal(2L, Oku("SELECT a_mid FROM F01_men_adisyonmas WHERE a_id = 7"))
            Assert.Equal(2L, Oku("SELECT a_mid FROM F01_men_adisyon WHERE a_master_id = 7"))
            Assert.Equal("BOŞ", Oku("SELECT a_durum FROM F01_men_masa WHERE a_id = 1"))
            Assert.Equal("DOLU", Oku("SELECT a_durum FROM F01_men_masa WHERE a_id = 2"))
            Assert.Equal(2L, F.lblMasa.Tag)
        End Using
    End Sub
End Class
