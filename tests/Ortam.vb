' What the tests share: a new database made from the schema with the tests' own rows, the spool
' folder, and the ways a user works the forms (a tap, an answer to a dialog).
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Ortam
    Private ReadOnly Klasor As String = IO.Path.Combine(IO.Path.GetTempPath(), "adisyonpos-test-" & Diagnostics.Process.GetCurrentProcess().Id)

    ' A user with every permission, branch 1 with customer 1 as its default and banks 1 and 2,
    ' venues 1 and 2 with tables 1, 2 (venue 1) and 3 (venue 2), kitchen 1, and the products
    ' 1 Çorba (60), 2 Kebap (280, 250 discounted, a portion item), 3 Pirzola (a weighed item, 900 a
    ' KG) and 4 Su (no kitchen).
    Private ReadOnly Temel As String() = {
        "INSERT INTO tbl_user VALUES (1, 'Ali', 'Evet', 'Evet', 'Evet', 'Evet', 'Evet')",
        "INSERT INTO F01_men_ayar (a_subeid, a_cariid, a_banka1, a_banka2) VALUES (1, 1, 1, 2)",
        "INSERT INTO F01_banka VALUES (1, 'Banka A'), (2, 'Banka B')",
        "INSERT INTO F01_cari (a_id, a_adi, a_bakiye) VALUES (1, 'Peşin', 0), (2, 'Ayşe', 100)",
        "INSERT INTO F01_men_masayer (a_id, a_adi, a_sube) VALUES (1, 'Salon', 1), (2, 'Bahçe', 1)",
        "INSERT INTO F01_men_masa (a_id, a_adi, a_sube, a_yerid, a_sira, a_x, a_y, a_w, a_h, a_durum) VALUES (1, 'M1', 1, 1, 1, 20, 90, 80, 60, 'BOŞ'), (2, 'M2', 1, 1, 2, 120, 90, 80, 60, 'BOŞ'), (3, 'M3', 1, 2, 3, 20, 90, 80, 60, 'BOŞ')",
        "INSERT INTO F01_men_mutfak VALUES (1, 'Mutfak', 1)",
        "INSERT INTO F01_stok (a_id, a_adi, a_grup, a_birim, a_barkod, a_bartip, a_satfiyat, a_iskfiyat, a_sakdvor) VALUES (1, 'Çorba', 'Yemek', 'ADET', '111', '', 60, 0, 10), (2, 'Kebap', 'Yemek', 'PORSİYON', '222', '', 280, 250, 10), (3, 'Pirzola', 'Yemek', 'KG', '333', 'TERAZİ', 900, 0, 10), (4, 'Su', 'İçecek', 'ADET', '444', '', 10, 0, 10)",
        "INSERT INTO F01_men_urunmutfak VALUES (1, 1), (2, 1), (3, 1)"}

    ' Starts each test on a new database holding Temel and then Satirlar, and an empty spool folder.
    Public Sub Veritabani(ParamArray Satirlar() As String)
        IO.Directory.CreateDirectory(Klasor)
        B_SQL = IO.Path.Combine(Klasor, "test.db")
        IO.File.Delete(B_SQL)
        YAZICI_KLASOR = IO.Path.Combine(Klasor, "spool")
        If IO.Directory.Exists(YAZICI_KLASOR) Then IO.Directory.Delete(YAZICI_KLASOR, True)
        KUL.KOD = "1"
        For Each s As String In Temel.Concat(Satirlar)
            Assert.True(SQL_KOS(s), s)
        Next
    End Sub

    ' A bill line as AdsUrunEkle writes it: line Sira of table MasaId on bill AdisyonId, one unit of
    ' stock StokId at price Fiyat, "*" while it has not gone to the kitchen.
    Public Function Satir(ByVal MasaId As Long, ByVal AdisyonId As Long, ByVal Sira As Integer, ByVal StokId As Long, ByVal Fiyat As Double, ByVal Yildiz As String) As String
        Return String.Format("INSERT INTO F01_men_adisyon (a_yildiz, a_mid, a_sira, a_sid, a_adet, a_porsiyon, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, a_durum, a_yer, a_cid, a_subeid, a_mutfakid, a_satdurum, a_iskoran, a_isktutar, a_master_id, a_refsira) " &
                             "VALUES ('{0}', {1}, {2}, {3}, 1, 1, 1, {4}, {4}, '2026-12-15', '12:00:00', 1, '', 'BEKLEYEN', 'MASA', 1, 1, 1, 0, 0, 0, {5}, {2})", Yildiz, MasaId, Sira, StokId, Fiyat, AdisyonId)
    End Function

    ' The first cell of a query's result, or Nothing.
    Public Function Oku(ByVal sq As String) As Object
        Dim dt As DataTable = SQL_TABLO(sq, New Object() {})
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    ' The slips printed so far.
    Public Function Fisler() As String()
        Return If(IO.Directory.Exists(YAZICI_KLASOR), IO.Directory.GetFiles(YAZICI_KLASOR).OrderBy(Function(f) f).Select(Function(f) IO.File.ReadAllText(f)).ToArray, New String() {})
    End Function

    ' The main form, started as the program starts it.
    Public Function Ana() As FMain
        Dim F As New FMain
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    ' A tap on the control: its Click event, with what handles it.
    Public Sub Tikla(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ' Answers the next dialog of type T (named Ad, when given) once it is open: Yap runs on it.
    Public Sub Cevapla(Of T As Form)(ByVal Yap As Action(Of T), Optional ByVal Ad As String = "")
        Dim Saat As New Timer With {.Interval = 30}
        AddHandler Saat.Tick, Sub()
                                  Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible And (Ad = "" Or x.Name = Ad))
                                  If f Is Nothing Then Exit Sub
                                  Saat.Dispose()
                                  Yap(f)
                              End Sub
        Saat.Start()
    End Sub

    ' Picks row Id in the next Kartlar dialog; Id 0 closes it without a pick.
    Public Sub KartSec(ByVal Id As Long)
        Cevapla(Of Kartlar)(Sub(k)
                                Dim dt As DataTable = k.lstKart.DataSource
                                k.lstKart.SelectedIndex = dt.Rows.IndexOf(dt.Select("a_id = " & Id).FirstOrDefault)
                                Tikla(If(Id = 0, k.btnVazgec, k.btnSec))
                            End Sub)
    End Sub

    ' Opens table MasaId by tapping it on the venue's map.
    Public Sub MasaAc(ByVal F As FMain, ByVal MasaId As Long)
        Tikla(F.PB1.Controls.OfType(Of xpmasa).First(Function(m) Val(m.LABEL_masa.Tag) = MasaId).LABEL_masa)
    End Sub

    Public SonMesaj As String

    ' Answers the next message box with Tamam, keeping its text in SonMesaj.
    Public Sub MesajCevapla()
        SonMesaj = Nothing
        Cevapla(Of Form)(Sub(f)
                             SonMesaj = f.Controls.OfType(Of Label).First.Text
                             Tikla(f.Controls.OfType(Of Button).First)
                         End Sub, "MKUTU")
    End Sub
End Module
