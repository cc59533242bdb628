' FTerazi and Kartlar: the rules inside the dialogs, worked through FMain as the program opens them.
Public Class DiyalogTests

    ' Taps ButPan1's barcode button, which opens FTerazi.
    Private Sub Barkod(ByVal F As FMain)
        ' Finds the first button in ButPan1's flow panel whose Tip is G01; First throws if there
        ' is none, which fails the calling test.
        Tikla(F.ButPan1.FlowLayoutPanel1.Controls.OfType(Of pButton).First(Function(b) b.Tip = "G01").Button1)
    End Sub

    ''' <summary>
    ''' Turns the single value Oku reads into a Long, so it can be compared with Long literals such
    ''' as 1L.
    ''' </summary>
    Private Function Say(ByVal sq As String) As Long
        Return CLng(Oku(sq))
    End Function

    <Fact>
    Public Sub Terazi_BarkodEkler_KgAgirlikSorar()
        Veritabani()
        Using F = Ana()
            MasaAc(F, 1)
            ' The answer is registered before Barkod because the dialog opens modally inside the
            ' click; barcode 111 adds product 1, and the asserts below check that this opened a
            ' bill on table 1.
            Cevapla(Of FTerazi)(Sub(t)
                                    t.txtDeger.Text = "111"
                                    Tikla(t.btnTamam)
                                End Sub)
            Barkod(F)
            Dim Ads As Long = Say("SELECT a_id FROM F01_men_adisyonmas WHERE a_mid = 1 AND a_durum = 0")
            Assert.Equal(Ads.ToString, F.lblAdisyon.Text)
            Assert.Equal(1L, Say("SELECT a_sid FROM F01_men_adisyon WHERE a_master_id = " & Ads & " AND a_sira = 1"))

            ' A KG item: the same dialog then asks the weight of the line just added.
            Dim Sira As Object = Nothing
            Cevapla(Of FTerazi)(Sub(t)
                                    t.txtDeger.Text = "333" : Tikla(t.btnTamam)
                                    ' lblUrun.Tag carries the line number of the item just added;
                                    ' when it is zero no weight follows, so the weight is not
                                    ' typed and the assert on Sira below fails.
                                    Sira = t.lblUrun.Tag
                                    If Val(Sira) = 0 Then Exit Sub
                                    t.txtDeger.Text = "1.5" : Tikla(t.btnTamam)
                                End Sub)
            Barkod(F)
            Assert.Equal(2L, CLng(Sira))
            Dim dt = SQL_TABLO("SELECT a_sid, a_porsiyon, a_mik, a_tut FROM F01_men_adisyon WHERE a_master_id = " & Ads & " AND a_sira = 2", New Object() {})
            ' Product 3 at portion 1.5 gives quantity 1.5 and amount 1350, that is 900 per
            ' kilogram; the single header shows the second barcode went onto the same bill.
            Assert.Equal({3.0, 1.5, 1.5, 1350.0}, dt.Rows(0).ItemArray.Select(Function(x) CDbl(x)).ToArray)
            Assert.Equal(1L, Say("SELECT COUNT(*) FROM F01_men_adisyonmas"))
        End Using
    End Sub

    <Fact>
    Public Sub Terazi_BilinmeyenVeMutfaksizBarkodEklemez()
        Veritabani()
        Using F = Ana()
            MasaAc(F, 1)
            Dim Mesajlar As New List(Of String)
            For Each b In {"999", "444"}
                Dim Kod = b
                ' Each code gets its own answer: the message box answer is queued before OK, so
                ' SonMesaj holds the refusal; then Vazgeç closes the dialog.
                Cevapla(Of FTerazi)(Sub(t)
                                        t.txtDeger.Text = Kod
                                        MesajCevapla()
                                        Tikla(t.btnTamam)
                                        Mesajlar.Add(SonMesaj)
                                        Tikla(t.btnVazgec)
                                    End Sub)
                Barkod(F)
            Next
            Assert.Equal({"Ürün Bulunamadı", "Seçilen ürünün hangi mutfakta üretileceği belli değil."}, Mesajlar.ToArray)
            ' A refused code leaves nothing behind: no line, no header, the table still empty, and
            ' the bill label reads as 0.
            Assert.Equal(0L, Say("SELECT COUNT(*) FROM F01_men_adisyon"))
            Assert.Equal(0L, Say("SELECT COUNT(*) FROM F01_men_adisyonmas"))
            Assert.Equal("BOŞ", Oku("SELECT a_durum FROM F01_men_masa WHERE a_id = 1"))
            Assert.Equal(0, Val(F.lblAdisyon.Text))
        End Using
    End Sub

    <Fact>
    Public Sub Kartlar_SecmedenKapatmaHicbirSeyDegistirmez()
        Veritabani("INSERT INTO F01_men_adisyonmas (a_id, a_mid, a_tarih, a_saat, a_durum) VALUES (7, 1, '2026-12-15', '12:00:00', 0)",
                   "UPDATE F01_men_masa SET a_durum = 'DOLU' WHERE a_id = 1",
                   Satir(1, 7, 1, 1, 60, ""))
        Using F = Ana()
            MasaAc(F, 1)
            ' The list holds the other tables; a row marked but not picked is no pick.
            Dim Liste As String() = Nothing
            Cevapla(Of Kartlar)(Sub(k)
                                    Liste = CType(k.lstKart.DataSource, DataTable).AsEnumerable.Select(Function(r) r("a_adi").ToString).ToArray
                                    k.lstKart.SelectedIndex = 0
                                    Tikla(k.btnVazgec)
                                End Sub)
            ' The handler above answers the dialog this label opens.
            Tikla(F.lblMasaDegistir)
            Assert.Equal({"M2", "M3"}, Liste)
            ' Closing without a pick keeps bill 7 and its line on table 1, leaves table 2 empty,
            ' and keeps the form on table 1 and bill 7.
            Assert.Equal(1L, Say("SELECT a_mid FROM F01_men_adisyonmas WHERE a_id = 7"))
            Assert.Equal(1L, Say("SELECT a_mid FROM F01_men_adisyon WHERE a_master_id = 7"))
            Assert.Equal("BOŞ", Oku("SELECT a_durum FROM F01_men_masa WHERE a_id = 2"))
            Assert.Equal(1L, CLng(F.lblMasa.Tag))
            Assert.Equal("7", F.lblAdisyon.Text)
        End Using
    End Sub
End Class
