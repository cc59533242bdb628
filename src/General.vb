' Holds shared state and core bill operations for a table-and-kitchen ordering program. It keeps
' module-wide objects for the current branch, customer, user, printers and scale settings. It also
' checks activation against the registry and falls back to demo mode, picks a kitchen for an
' ordered item, and writes bill headers and lines. UrunBulEkle prices a product and passes the
' line to AdsUrunEkle, which inserts it into men_adisyon; Adisyon_Yeni creates the men_adisyonmas
' header whose id callers pass in as the line's master id. MUTFAK_BUL and AdsUrunEkle read module
' state (PanelFiltre, SubeLocal, NoPrintDt), so that state must be filled before calling them.
Imports lannolix
Imports lannolix.eyazdll4

Module General
    ''' <summary>
    ''' Its Id filters kitchens in MUTFAK_BUL and is stored on every new bill header and bill line.
    ''' </summary>
    Public SubeLocal As New LocalKasaBankaSubeDepo
    Public CariLocal As New LocalCari
    Public KullaniciLocal As New LocalKullanici
    Public DepoLocal As New LocalKasaBankaSubeDepo
    Public KasaLocal As New LocalKasaBankaSubeDepo
    Public BankaLocal1 As New LocalKasaBankaSubeDepo
    Public BankaLocal2 As New LocalKasaBankaSubeDepo
    ''' <summary>
    ''' At 1, MUTFAK_BUL considers kitchens of every branch; any other value restricts them to
    ''' SubeLocal's branch.
    ''' </summary>
    Public PanelFiltre As Integer = 1
    Public MasaGorunumLocal As Integer = 0

    Public OzellikDT As New DataTable

    ''' <summary>
    ''' AdsUrunEkle matches rows here on a_mid (kitchen) and a_sid (stock item); a match removes the
    ''' line's star marker.
    ''' </summary>
    Public NoPrintDt As New DataTable

    Public MenuVar As Integer = 0
    Public KGVar As Integer = 0

    ''' <summary>
    ''' MutfakYaz, AdisyonYaz and IptalYaz are three independent LocalYazici instances, each
    ''' starting with id 0, type 0 and an empty SQL string.
    ''' </summary>
    Public MutfakYaz As New LocalYazici
    Public AdisyonYaz As New LocalYazici
    Public IptalYaz As New LocalYazici

    Public PRNcm0 As Integer = 0
    Public PRNcm1 As String = ""
    ''' <summary>
    ''' Declared with upper bound 5, so the array has six slots, indices 0 to 5.
    ''' </summary>
    Public ADISYONYAZEKLE(5) As String

    Public Yazarkasa As Integer = 0
    Public KisiSayisiSor As Integer = 0
    Public FaturaBelgeNoYer As Integer = 0

    Public Avery_berkel_Barek As String = ""
    Public Avery_berkel_Dosya As String = ""
    Public Avery_berkel_Tur As String = ""

    Public Digi_RM60_Barek As String = ""
    Public Digi_RM60_Dosya As String = ""
    Public Digi_RM60_Tur As String = ""


    ''' <summary>
    ''' Starts as "3"; Lisan_Aktivasyon sets it to "10" together with demo_mod on each failed
    ''' activation.
    ''' </summary>
    Public paket_mod As String = "3"
    ''' <summary>
    ''' When true, UrunBulEkle refuses new lines once the stkhmas table holds more than 50 rows.
    ''' </summary>
    Public demo_mod As Boolean = False


    Public MusteriBarkod As String = ""
    Public PUAN As Boolean = False
    Public PPUAN As Double = 0
    Public PYTL As Double = 0
    Public KPUAN As Double = 0
    Public PUANYER As Long = 0

    ''' <summary>
    ''' Returns True only when the registry values can be read and the stored Terminal value equals
    ''' Vol_Md5 from lannolix.eyazdll4.Vol_Seri_Nosu(). Both failure paths set demo_mod and
    ''' paket_mod before returning False. Success leaves them as they were, so a True result does
    ''' not undo a demo state set earlier.
    ''' </summary>
    Public Function Lisan_Aktivasyon() As Boolean
        Dim regKey As Microsoft.Win32.RegistryKey
        Dim regKey2 As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.LocalMachine
        Dim LisansNo As String = ""
        Dim Sifre As String = ""
        Dim Terminal As String = ""
        Dim Tescil As String = ""
        Dim XLane As String = ""


        Dim r As New lannolix.eyazdll4.Vol_Bilgi

        Dim kll As Integer = 0

        ' If the key is absent, OpenSubKey yields Nothing and the following GetValue throws, so a
        ' missing key ends in the Catch like any other read failure.
        Try
            regKey2 = regKey.OpenSubKey("SOFTWARE\\E-YAZ\\ADISYON")
            LisansNo = regKey2.GetValue("Lisans_Kodu")
            Sifre = regKey2.GetValue("Lisans_Sifre")
            Terminal = regKey2.GetValue("Terminal")
            Tescil = regKey2.GetValue("Tescil")
        Catch ex As Exception
            demo_mod = True
            paket_mod = "10"
            Return False
        End Try

        r = lannolix.eyazdll4.Vol_Seri_Nosu()
        If r.Vol_Md5 <> Terminal Then
            demo_mod = True
            paket_mod = "10"
            Return False
        End If

        Return True


    End Function


    ''' <summary>
    ''' Returns the kitchen id for stock item STK ordered at table Masa_Id. It returns 0 when no
    ''' kitchen is mapped and the single kitchen when only one is mapped. Otherwise it returns the
    ''' table location's a_gec_mut if nonzero, or else the least loaded mapped kitchen.
    ''' </summary>
    Public Function MUTFAK_BUL(ByVal STK As Long, ByVal Masa_Id As Long) As Integer
        Dim sq As String = ""
        Dim MId As Integer = 0
        Dim DTMif As DataTable
        Dim DTMut As DataTable
        Dim DTSR As DataTable
        Dim TMUT As String = ""
        sq = "Select UMUT.a_mid"
        sq = sq & " FROM " & KUL.tfrm & "men_urunmutfak AS UMUT INNER JOIN"
        sq = sq & " " & KUL.tfrm & "men_mutfak AS MUT ON UMUT.a_mid = MUT.a_id"
        sq = sq & " WHERE (UMUT.a_sid = " & STK & ") "
        If PanelFiltre <> 1 Then
            sq = sq & " AND (MUT.a_sube = " & SubeLocal.Id & ") "
        End If
        ' GROUP BY collapses duplicate mappings, so the row count is the number of distinct
        ' candidate kitchens.
        sq = sq & " GROUP BY UMUT.a_mid"

        DTMut = SQL_TABLO(sq, "T", False, False, False)

        If DTMut.Rows.Count = 0 Then
            Return 0
        Else
            If DTMut.Rows.Count = 1 Then
                Return NULA(DTMut, 0, "a_mid")
            Else
                If DTMut.Rows.Count > 1 Then
                    sq = ""
                    sq = "SELECT     masa.a_id, masa.a_yerid, masayer.a_gec_mut"
                    sq = sq & " FROM "
                    sq = sq & " " & KUL.tfrm & "men_masa AS masa INNER JOIN"
                    sq = sq & " " & KUL.tfrm & "men_masayer AS masayer ON masa.a_yerid = masayer.a_id"
                    sq = sq & " WHERE(Masa.a_id = " & Masa_Id & ")"
                    DTMif = SQL_TABLO(sq, "T", False, False, False)
                    ' A nonzero a_gec_mut on the table's location overrides load balancing for
                    ' every multi-kitchen item ordered at that table.
                    If NULN(DTMif, 0, "a_gec_mut") <> 0 Then
                        Return NULN(DTMif, 0, "a_gec_mut")
                    Else
                        TMUT = ""
                        ' Appends one " OR (A.a_mutfakid = n)" per candidate; the HAVING clause
                        ' starts from a_mutfakid = -1 so the chain has a first term, and only
                        ' candidate kitchens survive the grouping.
                        For MId = 0 To DTMut.Rows.Count - 1
                            TMUT = TMUT & " OR (A.a_mutfakid = " & NULN(DTMut, MId, "a_mid") & ")"
                        Next
                        ' Load is the sum of a_xursur times quantity over lines that are waiting
                        ' or in the kitchen, ascending so the lightest kitchen is row 0. Example:
                        ' candidates 3 and 5 with loads 20 and 12 give rows 5 then 3, so 5 is
                        ' returned.
                        sq = "SELECT A.a_mutfakid, SUM(S.a_xursur * A.a_mik) AS TOP_SURE"
                        sq = sq & " FROM "
                        sq = sq & " " & KUL.tfrm & "men_adisyon AS A "
                        sq = sq & " INNER JOIN " & KUL.tfrm & "stok AS S ON A.a_sid = S.a_id"
                        sq = sq & " WHERE (A.a_durum = '" & XL_Bekleyen & "') OR (A.a_durum = '" & XL_Mutfakta & "')"
                        sq = sq & " GROUP BY A.a_mutfakid"
                        sq = sq & " HAVING (A.a_mutfakid = -1) " & TMUT
                        sq = sq & " ORDER BY SUM(S.a_xursur * A.a_mik)"

                        DTSR = SQL_TABLO(sq, "T", False, False, False)
                        ' When no candidate kitchen has pending lines, the first mapped kitchen is
                        ' returned. A candidate with no pending lines is absent from DTSR and idle,
                        ' so it comes before every loaded one.
                        If DTSR.Rows.Count = 0 Then
                            Return NULA(DTMut, 0, "a_mid")
                        Else
                            For MId = 0 To DTMut.Rows.Count - 1
                                If DTSR.Select("a_mutfakid = " & NULN(DTMut, MId, "a_mid")).Length = 0 Then Return NULN(DTMut, MId, "a_mid")
                            Next
                            Return NULA(DTSR, 0, "a_mutfakid")
                        End If
                    End If
                Else
                    Return 0
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Inserts one line into men_adisyon for table MasaId and reports whether SQL_KOS succeeded.
    ''' Quantity a_mik is Adet times Porsiyon, and amount a_tut is a_mik times BrmFiy. Example: Adet
    ''' 2, Porsiyon 1.5 and BrmFiy 10 give a_mik 3 and a_tut 30. A negative MasaId stores the
    ''' package status in a_yer instead of the table status.
    ''' </summary>
    Public Function AdsUrunEkle(ByVal Yildiz As String, ByVal MasaId As Long, ByVal StokID As Long, ByVal Adet As Integer, ByVal Porsiyon As Double, ByVal BrmFiy As Double, ByVal UrunNot As String, ByVal UrunDurum As String, ByVal CariID As Long, ByVal MutfakID As Long, ByVal UrunBirim As String, ByVal IskOran As Double, ByVal IskTutar As Double, ByVal RezervasyonID As Long, ByVal MasterID As Integer, Optional ByVal RefSira As Integer = 0) As Boolean
        Dim sq As String
        Dim SIRADT As DataTable
        Dim SIRA As Long
        Dim Miktar As Double = 0
        Dim MasaDurum As String = XL_MasaAdisyon
        ' -1453 is the marker UrunBulEkle sends for scale items sold by KG; it becomes portion 0,
        ' so such a line is stored with quantity and amount 0.
        If UrunBirim = "KG" And Porsiyon = -1453 Then
            Porsiyon = 0
        End If
        Miktar = Adet * Porsiyon
        If MasaId < 0 Then
            MasaDurum = XL_PaketAdisyon
        End If
        ' A "*" marker is dropped when NoPrintDt lists this stock item for this kitchen; any other
        ' Yildiz value is stored as given.
        If Yildiz = "*" Then
            Dim dr() As DataRow = NoPrintDt.Select("(a_mid = " & MutfakID & ") AND (a_sid = " & StokID & ")")
            If dr.Length > 0 Then
                Yildiz = ""
            End If
        End If

        sq = ""
        sq = "SELECT MAX(a_sira) as EB"
        sq = sq & " FROM " & KUL.tfrm & "men_adisyon"
        sq = sq & " WHERE a_mid=" & MasaId

        SIRADT = SQL_TABLO(sq, "DT2", False, False, False)

        ' Sequence numbers run per table: the new a_sira is one above the highest value already
        ' stored for this MasaId.
        SIRA = NULD(SIRADT, 0, "EB") + 1

        ' Without an explicit RefSira, the line refers to its own new sequence number.
        If RefSira = 0 Then RefSira = SIRA

        sq = ""
        sq = "INSERT INTO " & KUL.tfrm & "men_adisyon"
        sq = sq & " (a_yildiz, a_mid, a_sira, a_sid, a_adet, a_porsiyon, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, a_durum, "
        sq = sq & " a_yer, a_cid, a_subeid, a_mutfakid, a_rezervasyonid, a_satdurum, a_iskoran, a_isktutar, a_master_id, a_mali,a_refsira )"
        sq = sq & " VALUES ("
        sq = sq & " '" & Yildiz & "', "
        sq = sq & " " & MasaId & ", "
        sq = sq & " " & SIRA & ", "
        sq = sq & " " & StokID & ", "
        sq = sq & " " & Adet & ", "
        ' Fractional numbers go in as parameters, whatever the culture's decimal separator.
        sq = sq & " @0, "
        sq = sq & " @1, "
        sq = sq & " @2, "
        sq = sq & " @3, "
        sq = sq & " '" & TTAR.TR2UK(TTAR.TARIH()) & "', "
        sq = sq & " '" & Now.ToLongTimeString & "', "
        sq = sq & " " & Val(KUL.KOD) & ","
        ' Single quotes in the note are doubled so the note stays one SQL string literal.
        sq = sq & " '" & Replace(UrunNot, "'", "''") & "',"
        sq = sq & " '" & UrunDurum & "',"
        sq = sq & " '" & MasaDurum & "',"
        sq = sq & " " & CariID & ", "
        sq = sq & " " & SubeLocal.Id & ", "
        sq = sq & " " & MutfakID & " ,"
        sq = sq & " " & RezervasyonID & " ,"
        sq = sq & " 0 ,"
        sq = sq & " @4 ,"
        sq = sq & " @5, "
        sq = sq & " " & MasterID & " ,"
        sq = sq & "    0  ,"
        sq = sq & " " & RefSira & "   "
        sq = sq & " )"

        ' The array order must match @0 to @5: portion, quantity, unit price, total, discount
        ' rate, discount amount.
        If SQL_KOS(sq, New Object() {Porsiyon, Miktar, BrmFiy, Miktar * BrmFiy, IskOran, IskTutar}) Then
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Opens a new bill on table MasaId (a package when negative) for customer CariId, locked to this
    ''' user, and returns its id. A table becomes full with this bill; an empty one gets its opening time.
    ''' </summary>
    Public Function Adisyon_Yeni(ByVal MasaId As Long, ByVal CariId As Long) As Long
        Dim AdisyonId As Long
        ' The user code fills both a_userid and a_kilit through the reused @3, and a_durum starts
        ' at 0.
        SQL_KOS("INSERT INTO " & KUL.tfrm & "men_adisyonmas (a_mid, a_tarih, a_saat, a_userid, a_cid, a_subeid, a_durum, a_kilit) VALUES (@0, @1, @2, @3, @4, @5, 0, @3)",
                New Object() {MasaId, TTAR.TR2UK(TTAR.TARIH()), Now.ToLongTimeString, Val(KUL.KOD), CariId, SubeLocal.Id})
        ' The new id is read back as the largest a_id for this table, taken to be the header just
        ' inserted.
        AdisyonId = NULN(SQL_TABLO("SELECT MAX(a_id) AS a_id FROM " & KUL.tfrm & "men_adisyonmas WHERE a_mid = @0", New Object() {MasaId}), 0, "a_id")
        ' Only positive ids update men_masa; package bills and id 0 leave the table records
        ' untouched.
        If MasaId > 0 Then
            ' The CASE keeps the existing opening time when the table is already full, so a second
            ' bill does not reset it, while a_adsnosu always moves to the new bill.
            SQL_KOS("UPDATE " & KUL.tfrm & "men_masa SET a_durum = @0, a_acsaat = CASE WHEN a_durum = @0 THEN a_acsaat ELSE @1 END, a_adsnosu = @2 WHERE a_id = @3",
                    New Object() {XL_DOLU, TTAR.TR2UK(TTAR.TARIH()) & " " & Now.ToShortTimeString, AdisyonId, MasaId})
        End If
        Return AdisyonId
    End Function

    ''' <summary>
    ''' Adds one unit of product UrunId to bill AdisyonId at table MasaId, priced for customer
    ''' CariId at today's date and the current branch. When the product is not found or the insert
    ''' fails, it returns False with a message in HataTxt. The demo limit returns False after a
    ''' message box and leaves HataTxt unchanged.
    ''' </summary>
    Public Function UrunBulEkle(ByVal MasaId As Integer, ByVal CariId As Integer, ByVal AdisyonId As Integer, ByVal UrunId As Integer, ByVal MutfakId As Integer, ByRef HataTxt As String) As Boolean
        Dim sq As String = ""


        Dim dt2 As DataTable

        If demo_mod = True Then

            sq = ""
            sq = "SELECT COUNT(a_gc) AS adet  FROM " & KUL.tper & "stkhmas"
            dt2 = SQL_TABLO(sq)
            If NULN(dt2, 0, "adet") > 50 Then
                MKUTU("Sistem Demo Modunda Çalışıyor 10 dan fazla kayıt eklenemez.", "T", "Demo")
                Return False
            End If
        End If

        Dim fiy As Double
        Dim iskf As Double
        Dim IskTutar As Double = 0
        Dim ISKORAN As Double = 0
        Dim BPorsiyon As Double = 1

        ' The lookup result picks the path; on success ST_KART is handed to the price query and
        ' its SKART fields are read for barcode type and unit.
        If ST_KART.BUL(UrunId) = True Then
            Dim DFB = New X_Fiyat_Bilgi
            ' The request asks for a sale price of type 10 from list 0, filtered by customer,
            ' branch and today; the two returned prices feed the discount computed below.
            DFB.Fil_AL_SAT = "SAT"
            DFB.Fil_Tur = 10
            DFB.Fil_F_List_Id = 0
            DFB.Fil_Cari_Id = CariId
            DFB.Fil_Sube_Id = General.SubeLocal.Id
            DFB.Fil_Isl_Tarih = TTAR.TARIH()
            DFB.Fil_STB = ST_KART
            DFB.X_Fiyat_Getir()
            fiy = DFB.RET_Fiyat
            iskf = DFB.RET_Fiyat_Isk
            ' A discount is taken only for items that are not scale barcodes. Example: price 50
            ' and discounted price 45 give IskTutar 5 and ISKORAN 10 (percent of the price).
            If ST_KART.SKART.S103_a_bartip <> Sozlukde_Bul("TERAZİ", L_LISAN) Then
                ISKORAN = If(fiy = 0, 0, ((fiy - iskf) * 100) / fiy)
                IskTutar = (fiy - iskf)
            Else
                ' Scale items get no discount: KG items get the -1453 marker that AdsUrunEkle
                ' turns into portion 0, and other units keep portion 1.
                If ST_KART.SKART.S03_birim <> "KG" Then
                    BPorsiyon = 1
                Else
                    BPorsiyon = -1453
                End If
            End If
        Else
            HataTxt = "Ürün Bulunamadı"
            Return False
        End If

        Dim yd As String = "*"

        ' The line goes in as one unit, starred, waiting, with no reservation and the bill id as
        ' master id; RefSira 0 lets AdsUrunEkle use the new sequence number.
        If AdsUrunEkle(yd, MasaId, UrunId, 1, BPorsiyon, fiy, "", XL_Bekleyen, CariId, MutfakId, ST_KART.SKART.S03_birim, ISKORAN, IskTutar, 0, AdisyonId, 0) = False Then
            HataTxt = "Ürün Eklenemedi"
            Return False
        End If

        Return True
    End Function


End Module

Public Class LocalModule

End Class

''' <summary>
''' Holds one printer setting as an id, a type and an SQL string, all starting at 0 or empty.
''' </summary>
Public Class LocalYazici
    Private a_id As Integer = 0
    Public Property Id() As Integer
        Get
            Return a_id
        End Get
        Set(ByVal value As Integer)
            a_id = value
        End Set
    End Property
    Private a_tur As Integer = 0
    Public Property Tur() As Integer
        Get
            Return a_tur
        End Get
        Set(ByVal value As Integer)
            a_tur = value
        End Set
    End Property
    Private a_sql As String = ""
    Public Property SQL() As String
        Get
            Return a_sql
        End Get
        Set(ByVal value As String)
            a_sql = value
        End Set
    End Property
End Class
''' <summary>
''' Customer snapshot holding id, balance with its balance type, name, address, phone and mobile
''' number, each defaulting to 0 or empty.
''' </summary>
Public Class LocalCari
    Private a_id As Integer = 0
    Public Property Id() As Integer
        Get
            Return a_id
        End Get
        Set(ByVal value As Integer)
            a_id = value
        End Set
    End Property
    Private a_bakiye As Double = 0
    Public Property Bakiye() As Double
        Get
            Return a_bakiye
        End Get
        Set(ByVal value As Double)
            a_bakiye = value
        End Set
    End Property
    Private a_adres As String = ""
    Public Property Adres() As String
        Get
            Return a_adres
        End Get
        Set(ByVal value As String)
            a_adres = value
        End Set
    End Property
    Private a_adi As String = ""
    Public Property Adi() As String
        Get
            Return a_adi
        End Get
        Set(ByVal value As String)
            a_adi = value
        End Set
    End Property
    Private a_ftel As String = ""
    Public Property Tel() As String
        Get
            Return a_ftel
        End Get
        Set(ByVal value As String)
            a_ftel = value
        End Set
    End Property
    Private a_fgsm As String = ""
    Public Property Gsm() As String
        Get
            Return a_fgsm
        End Get
        Set(ByVal value As String)
            a_fgsm = value
        End Set
    End Property
    Private a_bakiyetur As String = ""
    Public Property Bakiyetur() As String
        Get
            Return a_bakiyetur
        End Get
        Set(ByVal value As String)
            a_bakiyetur = value
        End Set
    End Property
End Class
''' <summary>
''' Id and name pair reused for the module's branch, depot, cash and two bank selections.
''' </summary>
Public Class LocalKasaBankaSubeDepo
    Private a_id As Integer = 0
    Public Property Id() As Integer
        Get
            Return a_id
        End Get
        Set(ByVal value As Integer)
            a_id = value
        End Set
    End Property
    Private a_adi As String = ""
    Public Property Adi() As String
        Get
            Return a_adi
        End Get
        Set(ByVal value As String)
            a_adi = value
        End Set
    End Property
End Class
''' <summary>
''' User permission settings for open account, discount, table merging, quantity change and package
''' bills, stored as strings that each start empty.
''' </summary>
Public Class LocalKullanici
    Private a_acikhesap As String = ""
    Public Property AcikHesap() As String
        Get
            Return a_acikhesap
        End Get
        Set(ByVal value As String)
            a_acikhesap = value
        End Set
    End Property
    Private a_iskonto As String = ""
    Public Property Iskonto() As String
        Get
            Return a_iskonto
        End Get
        Set(ByVal value As String)
            a_iskonto = value
        End Set
    End Property
    Private a_masabirles As String = ""
    Public Property MasaBirlestir() As String
        Get
            Return a_masabirles
        End Get
        Set(ByVal value As String)
            a_masabirles = value
        End Set
    End Property
    Private a_mikdegis As String = ""
    Public Property MiktarDegistir() As String
        Get
            Return a_mikdegis
        End Get
        Set(ByVal value As String)
            a_mikdegis = value
        End Set
    End Property
    Private a_paket As String = ""
    Public Property PaketAdisyon() As String
        Get
            Return a_paket
        End Get
        Set(ByVal value As String)
            a_paket = value
        End Set
    End Property
End Class
