' Stand-in for the maker's library, Module lannolix.eyazdll4: the data layer, the session, the message
' box, dates, stock cards and prices, currencies, text helpers and the printers. Only the members
' the program calls. The data layer runs the program's Transact-SQL on SQLite through
' Mono.Data.Sqlite, rewriting only the forms the program uses; a printer writes its slip as a text
' file; the language packs are not here, so the program's own language (Turkish) is the only one.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace lannolix
    Public Module eyazdll4
        ' The database file of the session; a missing one is created from AdisyonPOS.sql.
        Public B_SQL As String = ""
        Public L_LISAN As String = "TR"
        ' The folder the printers' slips are written to.
        Public YAZICI_KLASOR As String = "spool"

        Public Const XL_Evet As String = "Evet"
        Public Const XL_BOS As String = "BOŞ"
        Public Const XL_DOLU As String = "DOLU"
        Public Const XL_REZERVE As String = "REZERVE"
        Public Const XL_BIRLESIK As String = "BİRLEŞİK"
        Public Const XL_Bekleyen As String = "BEKLEYEN"
        Public Const XL_Mutfakta As String = "MUTFAKTA"
        Public Const XL_Kapanan As String = "KAPANAN"
        Public Const XL_MasaAdisyon As String = "MASA"
        Public Const XL_PaketAdisyon As String = "PAKET"

        ' The session: table prefixes of the firm and the period, and the signed-in user.
        Public Class KUL
            Public Shared tfrm As String = "F01_"
            Public Shared tper As String = "F01_01_"
            Public Shared KOD As String = ""
            Public Shared PERSONEL_ID As Long = 0
            Public Shared PERSONEL_ADI As String = ""
        End Class

        Public Class TTAR
            Public Shared Function TARIH() As Date
                Return Today
            End Function

            ' A date as the literal the database takes.
            Public Shared Function TR2UK(ByVal Tarih As Object) As String
                Return CDate(Tarih).ToString("yyyy-MM-dd")
            End Function
        End Class

        Public Function SQL_TABLO(ByVal sq As String, Optional ByVal Ad As String = "T", Optional ByVal Hata As Boolean = False, Optional ByVal Bos As Boolean = False, Optional ByVal Kilit As Boolean = False) As DataTable
            Return Calistir(B_SQL, sq, New Object() {})
        End Function

        Public Function SQL_TABLO(ByVal Baglanti As String, ByVal sq As String, ByVal Ad As String) As DataTable
            Return Calistir(Baglanti, sq, New Object() {})
        End Function

        ' New SQL passes its values as parameters, named @0, @1, ... in the order given.
        Public Function SQL_TABLO(ByVal sq As String, ByVal Degerler As Object()) As DataTable
            Return Calistir(B_SQL, sq, Degerler)
        End Function

        Public Function SQL_KOS(ByVal sq As String, Optional ByVal Hata As Boolean = False) As Boolean
            Return SQL_KOS(sq, New Object() {})
        End Function

        Public Function SQL_KOS(ByVal sq As String, ByVal Degerler As Object()) As Boolean
            Try
                Using cn = Ac(B_SQL), cmd = Komut(cn, Cevir(sq), Degerler)
                    cmd.ExecuteNonQuery()
                End Using
                Return True
            Catch ex As Exception
                Console.Error.WriteLine("SQL_KOS: " & ex.Message & vbLf & sq)
                Return False
            End Try
        End Function

        ' Column Sutun of the row of Tablo whose AnaSutun is Deger, as text.
        Public Function VT_BILGI(ByVal Tablo As String, ByVal AnaSutun As String, ByVal Sutun As String, ByVal Deger As Object) As String
            Return NULA(SQL_TABLO("SELECT " & Sutun & " FROM " & Tablo & " WHERE " & AnaSutun & " = @0", New Object() {Deger}), 0, Sutun)
        End Function

        ' A cell of row Sira as text, double or whole number; null (or no such row) as "" or 0.
        Public Function NULA(ByVal dt As DataTable, ByVal Sira As Integer, ByVal Sutun As String) As String
            Dim v = Hucre(dt, Sira, Sutun)
            Return If(IsDBNull(v), "", CStr(v))
        End Function

        Public Function NULD(ByVal dt As DataTable, ByVal Sira As Integer, ByVal Sutun As String) As Double
            Dim v = Hucre(dt, Sira, Sutun)
            If IsDBNull(v) Then Return 0
            Return If(TypeOf v Is String, Val(v), CDbl(v))
        End Function

        Public Function NULN(ByVal dt As DataTable, ByVal Sira As Integer, ByVal Sutun As String) As Long
            Return CLng(Fix(NULD(dt, Sira, Sutun)))
        End Function

        Private Function Hucre(ByVal dt As DataTable, ByVal Sira As Integer, ByVal Sutun As String) As Object
            If dt Is Nothing OrElse Sira < 0 OrElse Sira >= dt.Rows.Count OrElse Not dt.Columns.Contains(Sutun) Then Return DBNull.Value
            Return dt.Rows(Sira)(Sutun)
        End Function

        Private Function Ac(ByVal Dosya As String) As SqliteConnection
            Dim Yeni As Boolean = Not IO.File.Exists(Dosya)
            Dim cn As New SqliteConnection("Data Source=" & Dosya & ";Version=3")
            cn.Open()
            If Yeni Then
                Using cmd As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(eyazdll4).Assembly.Location), "AdisyonPOS.sql")), cn)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            Return cn
        End Function

        Private Function Komut(ByVal cn As SqliteConnection, ByVal sq As String, ByVal Degerler As Object()) As SqliteCommand
            Dim cmd As New SqliteCommand(sq, cn)
            For i As Integer = 0 To Degerler.Length - 1
                If Regex.IsMatch(sq, "@" & i & "\b") Then cmd.Parameters.Add(New SqliteParameter("@" & i, If(Degerler(i), DBNull.Value)))
            Next
            Return cmd
        End Function

        Private Function Calistir(ByVal Dosya As String, ByVal sq As String, ByVal Degerler As Object()) As DataTable
            Dim dt As New DataTable("T")
            Try
                Using cn = Ac(Dosya)
                    If Regex.IsMatch(sq, "^\s*BEGIN\s+TRY\b", RegexOptions.IgnoreCase) Then Return Toplu(cn, sq, Degerler)
                    Using cmd = Komut(cn, Cevir(sq), Degerler), da As New SqliteDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                End Using
            Catch ex As Exception
                Console.Error.WriteLine("SQL_TABLO: " & ex.Message & vbLf & sq)
            End Try
            Return dt
        End Function

        ' BEGIN TRY BEGIN TRANSACTION ... COMMIT SELECT 1 as EB ... BEGIN CATCH ROLLBACK SELECT 0 as EB
        ' END CATCH: the statements between BEGIN TRANSACTION and COMMIT run in one transaction.
        Private Function Toplu(ByVal cn As SqliteConnection, ByVal sq As String, ByVal Degerler As Object()) As DataTable
            Dim Govde As String = Regex.Match(sq, "BEGIN\s+TRANSACTION(.*?)\bCOMMIT\b", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Groups(1).Value
            Dim dt As New DataTable("T")
            dt.Columns.Add("EB", GetType(Long))
            Using tr = cn.BeginTransaction()
                Try
                    For Each s As String In Regex.Split(Govde, "(?=^\s*(?:UPDATE|INSERT|DELETE)\b)", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
                        If s.Trim <> "" Then Komut(cn, Cevir(s), Degerler).ExecuteNonQuery()
                    Next
                    tr.Commit()
                    dt.Rows.Add(1)
                Catch ex As Exception
                    Console.Error.WriteLine("SQL_TABLO: " & ex.Message)
                    tr.Rollback()
                    dt.Rows.Add(0)
                End Try
            End Using
            Return dt
        End Function

        ' Rewrites, outside string literals, the Transact-SQL forms the program uses into SQLite's:
        ' TOP n, ISNULL(, CONVERT(NVARCHAR(MAX), x), + beside a string literal and N'...'.
        Private Function Cevir(ByVal sq As String) As String
            Dim p As String() = Regex.Split(sq, "('(?:[^']|'')*')")
            Dim Son As String = ""
            For i As Integer = 0 To p.Length - 1 Step 2
                Dim s As String = Regex.Replace(p(i), "\bISNULL\(", "IFNULL(", RegexOptions.IgnoreCase)
                Dim m = Regex.Match(s, "\bTOP\s+(\d+)\s", RegexOptions.IgnoreCase)
                If m.Success Then
                    s = s.Remove(m.Index, m.Length)
                    Son = " LIMIT " & m.Groups(1).Value
                End If
                s = CastYap(s)
                If i > 0 Then s = Regex.Replace(s, "^(\s*)\+", "$1||")
                If i < p.Length - 1 Then s = Regex.Replace(Regex.Replace(s, "\+(\s*)$", "||$1"), "(?<!\w)N$", "", RegexOptions.IgnoreCase)
                p(i) = s
            Next
            Return String.Concat(p) & Son
        End Function

        Private Function CastYap(ByVal s As String) As String
            Dim m = Regex.Match(s, "\bCONVERT\s*\(\s*NVARCHAR\s*\(\s*MAX\s*\)\s*,", RegexOptions.IgnoreCase)
            While m.Success
                Dim Derin As Integer = 1, j As Integer = m.Index + m.Length
                While Derin > 0
                    If s(j) = "("c Then Derin += 1
                    If s(j) = ")"c Then Derin -= 1
                    j += 1
                End While
                s = s.Substring(0, m.Index) & "CAST(" & s.Substring(m.Index + m.Length, j - 1 - m.Index - m.Length) & " AS TEXT)" & s.Substring(j)
                m = Regex.Match(s, "\bCONVERT\s*\(\s*NVARCHAR\s*\(\s*MAX\s*\)\s*,", RegexOptions.IgnoreCase)
            End While
            Return s
        End Function

        ' The message box: a small modal window with the message and a Tamam button.
        Public Sub MKUTU(ByVal Mesaj As String, Optional ByVal Tur As String = "T", Optional ByVal Baslik As String = "")
            Using f As New Form With {.Text = Baslik, .Name = "MKUTU", .StartPosition = FormStartPosition.CenterScreen, .Size = New Size(420, 180)}
                Dim b As New Button With {.Text = "Tamam", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom, .Height = 40}
                f.Controls.Add(New Label With {.Text = Mesaj, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
                f.Controls.Add(b)
                f.AcceptButton = b
                f.ShowDialog()
            End Using
        End Sub

        ' The stock card read from stok: its unit, its barcode type and its prices.
        Public Class STOK_KART
            Public Class KART
                Public S03_birim As String = ""
                Public S103_a_bartip As String = ""
            End Class
            Public SKART As New KART
            Friend Fiyat As Double
            Friend IskFiyat As Double

            Public Function BUL(ByVal Id As Long) As Boolean
                Dim dt = SQL_TABLO("SELECT a_birim, a_bartip, a_satfiyat, a_iskfiyat FROM " & KUL.tfrm & "stok WHERE a_id = @0", New Object() {Id})
                SKART.S03_birim = NULA(dt, 0, "a_birim")
                SKART.S103_a_bartip = NULA(dt, 0, "a_bartip")
                Fiyat = NULD(dt, 0, "a_satfiyat")
                IskFiyat = NULD(dt, 0, "a_iskfiyat")
                Return dt.Rows.Count > 0
            End Function
        End Class
        Public ST_KART As New STOK_KART

        ' A price query: the sale price of the card Fil_STB, and its discounted price (the same when
        ' the card has none).
        Public Class X_Fiyat_Bilgi
            Public Fil_AL_SAT As String = "SAT"
            Public Fil_Tur As Integer
            Public Fil_F_List_Id As Long
            Public Fil_Cari_Id As Long
            Public Fil_Sube_Id As Long
            Public Fil_Isl_Tarih As Date
            Public Fil_STB As STOK_KART
            Public RET_Fiyat As Double
            Public RET_Fiyat_Isk As Double

            Public Sub X_Fiyat_Getir()
                RET_Fiyat = Fil_STB.Fiyat
                RET_Fiyat_Isk = If(Fil_STB.IskFiyat > 0, Fil_STB.IskFiyat, Fil_STB.Fiyat)
            End Sub
        End Class

        ' Turkish is the only language here: a word is its own translation and forms keep their texts.
        Public Function Sozlukde_Bul(ByVal Kelime As String, ByVal Lisan As String) As String
            Return Kelime
        End Function

        Public Sub Lisan_Yukle(ByVal Program As String, ByVal Form As Form)
        End Sub

        Public Class Vol_Bilgi
            Public Vol_Md5 As String = ""
        End Class

        ' An MD5 of this machine's id (the volume serial on Windows).
        Public Function Vol_Seri_Nosu() As Vol_Bilgi
            Dim Kimlik As String = Environment.MachineName
            If IO.File.Exists("/etc/machine-id") Then Kimlik = IO.File.ReadAllText("/etc/machine-id").Trim
            Dim r As New Vol_Bilgi
            Using md5 = Security.Cryptography.MD5.Create()
                r.Vol_Md5 = BitConverter.ToString(md5.ComputeHash(Text.Encoding.UTF8.GetBytes(Kimlik))).Replace("-", "")
            End Using
            Return r
        End Function

        ' The rate of currency Id (F01_doviz); TL, id 0, is 1.
        Public Function doviz_kuru(ByVal Id As Long, ByVal Tarih As Date) As Double
            If Id = 0 Then Return 1
            Return NULD(SQL_TABLO("SELECT a_kur FROM " & KUL.tfrm & "doviz WHERE a_id = @0", New Object() {Id}), 0, "a_kur")
        End Function

        ' Pads or cuts Metin to Uzunluk characters: "SOL" aligns it left, "SAG" right.
        Public Function Yasla(ByVal Metin As String, ByVal Uzunluk As Integer, ByVal Yon As String) As String
            If Metin.Length > Uzunluk Then Metin = Metin.Substring(0, Uzunluk)
            Return If(Yon = "SAG", Metin.PadLeft(Uzunluk), Metin.PadRight(Uzunluk))
        End Function

        ' A number formatted in the current culture, made readable by Val.
        Public Function V_SIL(ByVal Metin As String) As String
            Dim nf = Globalization.CultureInfo.CurrentCulture.NumberFormat
            Return Metin.Replace(nf.NumberGroupSeparator, "").Replace(nf.NumberDecimalSeparator, ".")
        End Function

        ' The printers are devices: a slip for printer Yazici is written as a text file into YAZICI_KLASOR.
        Public Sub YAZDIR(ByVal Yazici As Integer, ByVal Baslik As String, ByVal Metin As String)
            IO.Directory.CreateDirectory(YAZICI_KLASOR)
            IO.File.WriteAllText(IO.Path.Combine(YAZICI_KLASOR, Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & Yazici & "-" & Baslik & ".txt"), Metin)
        End Sub
    End Module
End Namespace
