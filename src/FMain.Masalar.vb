' Builds the screens for picking a table or a package bill, and routes every pick to the bill
' loader. Mekan_Click either shows the package grid through PaketGetir or builds the tables of an
' area, as controls placed on a map image or as a six-column button grid. Every generated button
' or map control is wired to Masa_Click. Masa_Click turns the sender's Tag and Text into an id:
' positive for a table, with merged tables resolved, and negative for a package, with a master id
' parsed from the text. It passes that id to AdisyonYukle. MasaUrunYukle fills the line list from
' lblMasa.Tag and lblAdisyon.Text. Bosalt empties a panel before each rebuild, and each screen
' ends by rewriting LblAdisyonToplam with its own net total.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports lannolix.eyazdll4

Partial Public Class FMain
    Inherits DevExpress.XtraEditors.XtraForm
#Disable Warning IDE1006 ' Naming Styles

    ''' <summary>
    ''' Loads the open package bills and rebuilds pnlPaket as a grid. The fixed new-package button
    ''' takes the first cell and one button per bill follows it. The footer then shows the net total
    ''' of all open package lines.
    ''' </summary>
    Private Sub PaketGetir()
        Dim SQL As String
        Dim Tablo As DataTable
        SQL = ""
        SQL = SQL & "SELECT " & vbNewLine
        SQL = SQL & "  ADS.a_mid, ADS.a_cid, CARI.a_kod As a_ckod, CARI.a_adi As a_cadi, CARI.a_ftel As Telefon, " & vbNewLine
        SQL = SQL & "  ADS.a_durum, ADS.a_yer, ADS.a_subeid, ADS.a_master_id, SUM(a_tut) AS TUTAR " & vbNewLine
        SQL = SQL & "FROM " & KUL.tfrm & "men_adisyon As ADS  " & vbNewLine
        SQL = SQL & "INNER JOIN " & KUL.tfrm & "cari AS CARI ON ADS.a_cid = CARI.a_id " & vbNewLine
        SQL = SQL & "WHERE(ADS.a_subeid = " & General.SubeLocal.Id & " )" & vbNewLine
        ' Only rows whose a_durum differs from XL_Kapanan are kept. Grouping gives one row per
        ' master id, a_mid and customer, and TUTAR is the gross a_tut summed within that group.
        SQL = SQL & " And (ADS.a_durum NOT IN (N'" & XL_Kapanan & "'))" & vbNewLine
        SQL = SQL & " And (ADS.a_yer = '" & XL_PaketAdisyon & "')" & vbNewLine
        SQL = SQL & "GROUP BY ADS.a_master_id, ADS.a_mid, ADS.a_cid, CARI.a_kod, CARI.a_adi, CARI.a_ftel, " & vbNewLine
        SQL = SQL & "  ADS.a_durum, ADS.a_yer, ADS.a_subeid " & vbNewLine
        Tablo = SQL_TABLO(SQL, "T", False, False, False)

        ' The panel stays hidden while it is refilled. Bosalt disposes the previous buttons, so
        ' repeated calls do not pile up controls.
        pnlPaket.Visible = False
        Bosalt(pnlPaket)

        ' The width minus an 18 px margin is split into 6 columns. The height is shared by
        ' ceil((rows+1)/6) button rows, where +1 counts the new-package button, and 3 px per row
        ' is taken off first. Example: a 600×400 panel with 11 bills gives 12 buttons and 2 rows,
        ' so width is CInt(582/6)=97, height is CInt((400-6)/2)=197, and the font size is about
        ' 6.47.
        Dim newButWidth As Integer = CInt((pnlPaket.Size.Width - 18) / 6)
        Dim newButHeigth As Integer = CInt((pnlPaket.Size.Height - (Math.Ceiling((Tablo.Rows.Count + 1) / 6) * 3)) / Math.Ceiling((Tablo.Rows.Count + 1) / 6))
        Dim Fontsize As Single = Convert.ToSingle(newButWidth / 15)
        Dim st As Integer = 0 ' sutun 
        Dim sr As Integer = 0 ' sira 
        Dim But0 As New SimpleButton
        But0.Appearance.ForeColor = Color.Maroon
        But0.Appearance.Options.UseFont = True
        But0.Appearance.Options.UseForeColor = True
        But0.ButtonStyle = BorderStyles.UltraFlat
        But0.Location = New Point(st * newButWidth + 3, sr * newButHeigth + 3)
        But0.LookAndFeel.SkinName = "Office 2016 Colorful"
        But0.LookAndFeel.UseDefaultLookAndFeel = False
        But0.Name = "btn"
        But0.Size = New Size(newButWidth, newButHeigth)
        But0.Appearance.Font = New Font("Tahoma", Fontsize, FontStyle.Bold, GraphicsUnit.Point, CType(162, Byte))
        But0.Text = "YENI PAKET"
        ' Masa_Click detects this button by its text, not by this tag, and replaces the tag value
        ' with a freshly generated negative id.
        But0.Tag = -1453
        AddHandler But0.Click, AddressOf Masa_Click
        pnlPaket.Controls.Add(But0)

        For i = 0 To Tablo.Rows.Count - 1
            ' Cell 0 belongs to the new-package button, so bill i goes into cell i+1. The column
            ' advances and wraps to a new row each time i+1 is a multiple of 6. Example: i=4 gives
            ' column 5, and i=5 gives row 1, column 0.
            If i + 1 <> 0 Then
                If (i + 1) Mod 6 = 0 Then sr = sr + 1 : st = 0 Else st = st + 1
            End If

            Dim But As New SimpleButton
            But.Appearance.ForeColor = Color.DimGray
            But.Appearance.Options.UseFont = True
            But.Appearance.Options.UseForeColor = True
            But.ButtonStyle = BorderStyles.UltraFlat

            But.Location = New Point(st * newButWidth + 3, sr * newButHeigth + 3)
            But.LookAndFeel.SkinName = "Office 2016 Colorful"
            But.LookAndFeel.UseDefaultLookAndFeel = False
            But.Name = "btn" & i
            But.Size = New Size(newButWidth, newButHeigth)
            But.Appearance.Font = New Font("Tahoma", Fontsize, FontStyle.Bold, GraphicsUnit.Point, CType(162, Byte))

            ' The first text line is the master id. Masa_Click parses the text before the first
            ' CRLF back into mbid, so that line must stay first and numeric.
            But.Text = NULA(Tablo, i, "a_master_id") + vbCrLf + NULA(Tablo, i, "a_cadi") + vbCrLf +
                NULA(Tablo, i, "Telefon") + vbCrLf + NULD(Tablo, i, "TUTAR").ToString("N2") + " TL"
            ' Package bills carry a negative a_mid, as the a_mid < 0 total below relies on.
            ' Masa_Click branches on the sign of this tag.
            But.Tag = NULN(Tablo, i, "a_mid")

            AddHandler But.Click, AddressOf Masa_Click
            pnlPaket.Controls.Add(But)
        Next

        pnlPaket.Visible = True

        Dim Tablo3 As DataTable
        SQL = ""
        ' This footer is the net amount (a_tut minus a_isktutar), while the buttons above show the
        ' gross TUTAR.
        SQL = "SELECT     SUM(a_tut - a_isktutar) AS Tutar"
        SQL = SQL & " FROM   " & KUL.tfrm & "men_adisyon"
        ' This sums the net amount of the open lines of this branch's package bills.
        SQL = SQL & " WHERE(a_mid < 0) AND (a_subeid = @0) AND (a_durum <> @1)"
        Tablo3 = SQL_TABLO(SQL, New Object() {General.SubeLocal.Id, XL_Kapanan})

        LblAdisyonToplam.Text = Format(NULD(Tablo3, 0, "Tutar"), "##,##.#0")
    End Sub

    ''' <summary>
    ''' Handles the area buttons. The sender's text is stored and both Zaman and ZamanAsimi restart.
    ''' "PAKETLER" switches to the package tab and stops there. "TUMU" loads every table of the
    ''' branch ordered by a_sira, and any other button filters the tables by the area id in its Tag.
    ''' </summary>
    Private Sub Mekan_Click(sender As Object, e As EventArgs)
        SeciliMekan = CType(sender, SimpleButton).Text

        Zaman = Now()
        ZamanAsimi = Now()

        If CType(sender, SimpleButton).Text = "PAKETLER" Then

            tcMasa.SelectedTabPage = tbPaket
            PaketGetir()
            Exit Sub
        End If

        Dim SQL As String = ""
        Dim Tablo As DataTable
        Dim Tablo2 As DataTable
        Dim i As Integer = 0
        Dim GecenDk As Integer = 0
        SQL = ""
        SQL = "SELECT a_id, a_adi, a_yerid, a_t, a_x, a_y, a_w, a_h, a_r, a_durum, a_adsbas, a_kisisay, a_acsaat"
        SQL = SQL & " FROM " & KUL.tfrm & "men_masa"

        If CType(sender, SimpleButton).Text = "TUMU" Then
            SQL = SQL & " WHERE(a_sube = " & General.SubeLocal.Id & ")"
            SQL = SQL & " ORDER BY a_sira"
        Else
            ' Val turns a missing or non-numeric Tag into 0, which then matches only tables whose
            ' a_yerid is 0.
            SQL = SQL & " WHERE(a_yerid = " & Val(CType(sender, SimpleButton).Tag) & ")"
        End If
        Tablo = SQL_TABLO(SQL, "Y", False, False, False)

        ' A setting of 0 selects the map view, and any other value selects the button list.
        ' Masa_Click reads the same setting to decide how to read its sender.
        If General.MasaGorunumLocal = 0 Then

            tcMasa.SelectedTabPage = tbHarita
            PB1.Visible = False
            Bosalt(PB1)

            Dim Tablo4 As DataTable
            SQL = ""
            SQL = "SELECT a_id, a_kod, a_adi, a_harita"
            SQL = SQL & " FROM " & KUL.tfrm & "men_masayer"
            SQL = SQL & " WHERE(a_id = " & Val(CType(sender, SimpleButton).Tag) & ")"
            Tablo4 = SQL_TABLO(SQL, "y", False, False, False)

            SQL = ""
            ' Tablo2 holds the lines of bills whose master row has a_durum = 0, newest a_sira
            ' first. The per-table lookup below takes the first match as the latest line and uses
            ' its user name and time.
            SQL = "SELECT Adisyon.a_mid, Adisyon.a_sira, (Adisyon.a_tut - Adisyon.a_isktutar) as a_tut, Adisyon.a_tarih, Adisyon.a_saat, Adisyon.a_userid, tbl_user.a_adi"
            SQL = SQL & " FROM " & KUL.tfrm & "men_adisyon AS Adisyon INNER JOIN "
            SQL = SQL & " " & KUL.tfrm & "men_adisyonmas AS AdisyonMas ON AdisyonMas.a_id=Adisyon.a_master_id LEFT OUTER JOIN"
            SQL = SQL & " tbl_user ON Adisyon.a_userid = tbl_user.a_id"
            SQL = SQL & " WHERE Adisyon.a_mid > 0 AND AdisyonMas.a_durum = 0"
            SQL = SQL & " ORDER BY Adisyon.a_sira DESC"
            Tablo2 = SQL_TABLO(SQL, "T", False, False, False)

            ' a_harita is used as an image file path. If it fails, a blank 100×100 bitmap keeps
            ' the map usable, and the tables still get placed. The previous image is released first.
            If PB1.Image IsNot Nothing Then PB1.Image.Dispose()
            Try
                PB1.Image = New Bitmap(NULA(Tablo4, 0, "a_harita"))
            Catch ex As Exception
                PB1.Image = New Bitmap(100, 100, Imaging.PixelFormat.Format24bppRgb)
            End Try

            For i = 0 To Tablo.Rows.Count - 1
                Dim m As New xpmasa
                With m
                    .Left = NULN(Tablo, i, "a_x") - 13
                    .Top = NULN(Tablo, i, "a_y") - 77
                    .Height = NULN(Tablo, i, "a_h")
                    .Width = NULN(Tablo, i, "a_w")
                    .LABEL_masa.Text = NULA(Tablo, i, "a_adi")
                    .LABEL_masa.Tag = NULA(Tablo, i, "a_id")
                    ' Every table starts with zero labels. Only an occupied table with matching
                    ' lines overwrites them, so free, reserved and merged tables keep showing
                    ' zeros.
                    .Label_ustsol.Text = "AS:" & 0 & " dk"
                    .Label_ustsag.Text = "SS:" & 0 & " dk"
                    .Label_altsol.Text = "KS:" & 0
                    .Label_altsag.Text = "TL:" & 0
                    .Label_altsag.Text = "TL:" & Format(0, "##,###.#0")
                    ' In this view Masa_Click reads Tag and Text from the sender late-bound,
                    ' without a cast to SimpleButton.
                    AddHandler .X_Click, AddressOf Masa_Click
                End With
                ' State decides the colour: XL_BOS is white, XL_REZERVE light green and
                ' XL_BIRLESIK red. An XL_DOLU table is recoloured only when Tablo2 has lines for
                ' it, otherwise it keeps its default colour.
                Select Case NULA(Tablo, i, "a_durum")
                    Case XL_BOS
                        m.BackColor = Color.White
                    Case XL_DOLU
                        Dim row() As DataRow = Tablo2.Select("a_mid=" & NULN(Tablo, i, "a_id"))
                        If row.Length <> 0 Then
                            m.BackColor = Color.Yellow
                            Dim dt As DateTime = Now()
                            Dim dt2 As DateTime
                            Try
                                ' If a_acsaat cannot be converted to a date, the fallback is now,
                                ' so the elapsed time shows 0 minutes.
                                dt2 = NULA(Tablo, i, "a_acsaat")
                            Catch ex As Exception
                                dt2 = Now()
                            End Try
                            '1.Label_ustsol
                            m.Label_ustsol.Text = "AS:" & DateDiff(DateInterval.Minute, dt2, dt) & " dk"
                            '6.Label_altsol
                            m.Label_altsol.Text = "KS:" & NULA(Tablo, i, "a_kisisay")
                            'diğerleri
                            m.xp_bilgi.Text = row(0)("a_adi")
                            ' Mid is 1-based. The date is the first 10 characters of a_tarih and
                            ' the time is characters 11 to 18 of a_saat, so a_saat must hold text
                            ' whose time part starts at position 11.
                            dt2 = CDate(Mid(row(0)("a_tarih"), 1, 10) & " " & Mid(row(0)("a_saat"), 11, 8))

                            '2.Label_ustsag
                            m.Label_ustsag.Text = "SS:" & DateDiff(DateInterval.Minute, dt2, dt) & " dk"

                            ' A value of 1 in a_adsbas turns the yellow into light sky blue. The
                            ' waiting-time check below can still replace it with light coral.
                            If NULN(Tablo, i, "a_adsbas") = 1 Then m.BackColor = Color.LightSkyBlue

                            If SiparisBeklemeZamani > 0 Then
                                ' Reads the minutes back out of the "SS:<n> dk" label by dropping
                                ' the 3-character prefix and the 3-character suffix. Example:
                                ' "SS:42 dk" has length 8, so Substring(3, 2) gives "42".
                                GecenDk = Val(m.Label_ustsag.Text.Substring(3, m.Label_ustsag.Text.Length - 6))
                                If GecenDk >= SiparisBeklemeZamani Then
                                    m.BackColor = Color.LightCoral
                                End If
                            End If

                        End If
                    Case XL_REZERVE
                        m.BackColor = Color.LightGreen
                    Case XL_BIRLESIK
                        m.BackColor = Color.Red
                End Select
                PB1.Controls.Add(m)
            Next i

            PB1.Visible = True

        Else
            tcMasa.SelectedTabPage = tbMasaListe
            pnlMasaListesi.Visible = False
            Bosalt(pnlMasaListesi)

            ' The grid sizing uses the same formula as PaketGetir, including the +1 in the row
            ' count.
            Dim newButWidth As Integer = CInt((pnlMasaListesi.Size.Width - 18) / 6)
            Dim newButHeigth As Integer = CInt((pnlMasaListesi.Size.Height - (Math.Ceiling((Tablo.Rows.Count + 1) / 6) * 3)) / Math.Ceiling((Tablo.Rows.Count + 1) / 6))
            Dim Fontsize As Single = Convert.ToSingle(newButWidth / 15)
            Dim st As Integer = 0 ' sutun 
            Dim sr As Integer = 0 ' sira 

            For i = 0 To Tablo.Rows.Count - 1
                ' Here the cell index equals i, because no fixed button comes first. The column
                ' wraps every 6 tables, so i=6 starts row 1 at column 0.
                If i <> 0 Then
                    If i Mod 6 = 0 Then sr = sr + 1 : st = 0 Else st = st + 1
                End If

                Dim but As New SimpleButton()
                but.Appearance.ForeColor = Color.DimGray
                but.Appearance.Options.UseFont = True
                but.Appearance.Options.UseForeColor = True
                but.ButtonStyle = BorderStyles.UltraFlat

                but.Location = New Point(st * newButWidth + 3, sr * newButHeigth + 3)
                but.LookAndFeel.SkinName = "Office 2016 Colorful"
                but.LookAndFeel.UseDefaultLookAndFeel = False
                but.Name = "btn" & i
                but.Size = New Size(newButWidth, newButHeigth)
                but.Appearance.Font = New Font("Tahoma", Fontsize, FontStyle.Bold, GraphicsUnit.Point, CType(162, Byte))

                ' Occupied tables are maroon when a_adsbas is 0 and green otherwise, and merged
                ' tables are maroon. Both show the name, the minutes since a_acsaat and the person
                ' count. Every other state shows the name alone in dim grey.
                Select Case NULA(Tablo, i, "a_durum")
                    Case XL_DOLU
                        If NULN(Tablo, i, "a_adsbas") = 0 Then
                            but.Appearance.ForeColor = Color.Maroon
                        Else
                            but.Appearance.ForeColor = Color.Green
                        End If

                        Dim dt As DateTime = Now()
                        Dim dt2 As DateTime
                        Try
                            dt2 = NULA(Tablo, i, "a_acsaat")
                        Catch ex As Exception
                            dt2 = Now()
                        End Try

                        but.Text = NULA(Tablo, i, "a_adi") & Environment.NewLine & DateDiff(DateInterval.Minute, dt2, dt) & " DK." & Environment.NewLine & "Kişi:" & NULA(Tablo, i, "a_kisisay")
                    Case XL_BIRLESIK
                        but.Appearance.ForeColor = Color.Maroon

                        Dim dt As DateTime = Now()
                        Dim dt2 As DateTime
                        Try
                            dt2 = NULA(Tablo, i, "a_acsaat")
                        Catch ex As Exception
                            dt2 = Now()
                        End Try

                        but.Text = NULA(Tablo, i, "a_adi") & Environment.NewLine & DateDiff(DateInterval.Minute, dt2, dt) & " DK." & Environment.NewLine & "Kişi:" & NULA(Tablo, i, "a_kisisay")
                    Case Else
                        but.Appearance.ForeColor = Color.DimGray
                        but.Text = NULA(Tablo, i, "a_adi")
                End Select

                ' The tag is the table id, which Masa_Click reads with Val.
                but.Tag = NULN(Tablo, i, "a_id")

                AddHandler but.Click, AddressOf Masa_Click
                pnlMasaListesi.Controls.Add(but)

            Next

            pnlMasaListesi.Visible = True

        End If

        ' Overwrites the footer with the net total of open table lines (a_mid > 0). The PAKETLER
        ' path returns earlier, so it keeps the package total instead.
        Dim TopTablo As DataTable
        SQL = ""
        SQL = "SELECT     SUM(a_tut - a_isktutar) AS Tutar"
        SQL = SQL & " FROM   " & KUL.tfrm & "men_adisyon"
        ' This sums the net amount of the open lines of this branch's table bills.
        SQL = SQL & " WHERE(a_mid > 0) AND (a_subeid = @0) AND (a_durum <> @1)"
        TopTablo = SQL_TABLO(SQL, New Object() {General.SubeLocal.Id, XL_Kapanan})

        LblAdisyonToplam.Text = Format(NULD(TopTablo, 0, "Tutar"), "##,##.#0")
    End Sub

    ''' <summary>
    ''' Shared click handler for package buttons, table buttons and map controls. It restarts
    ''' ZamanAsimi, reads the sender's Tag and Text, resolves the id and opens the bill through
    ''' AdisyonYukle. It returns without doing anything if the sender's Tag or Text cannot be read.
    ''' </summary>
    Private Sub Masa_Click(sender As Object, e As EventArgs)
        Dim i As Integer = 0
        Dim SQL As String = ""
        Dim iz As String = ""
        Dim mbid As Integer = 0

        ZamanAsimi = Now()

        If General.MasaGorunumLocal = 0 Then
            Try
                ' Late-bound access, because map-view senders are not cast to SimpleButton. A
                ' missing member or a bad value ends the handler quietly.
                i = Val(sender.Tag)
                iz = sender.Text
            Catch ex As Exception
                Exit Sub
            End Try
        Else
            Try
                i = Val(CType(sender, SimpleButton).Tag)
                iz = CType(sender, SimpleButton).Text
            Catch ex As Exception
                Exit Sub
            End Try
        End If

        Dim Tablo4 As DataTable
        Dim Tablo5 As DataTable

        ' Both views set iz from the sender's text (a map table's name label, or the button). A new
        ' package id is made here, and it replaces the button's Tag value.
        If iz = "YENI PAKET" Then
            ' Draws a value from 1 to 1,000,000, adds the current second (0–59) and negates the
            ' result. It repeats until no men_adisyon row uses that a_mid. Example: Rnd = 0.25 and
            ' second 30 give 250001 + 30, so the id is -250031.
            Dim yenimid = 0
            Do
                yenimid = Int((1000000 * Rnd()) + 1)
                yenimid += Now.Second
                yenimid = yenimid * -1
                SQL = ""
                SQL = "SELECT TOP 1 a_mid"
                SQL = SQL & " FROM " & KUL.tfrm & "men_adisyon"
                SQL = SQL & " Where a_mid = " & yenimid & ""
                Tablo5 = SQL_TABLO(SQL, "EK", False, False, False)
                If Tablo5.Rows.Count = 0 Then
                    Exit Do
                Else
                    yenimid = 0
                End If
            Loop

            i = yenimid

        End If

        ' For a table, men_masbir is checked for a link on either side (a_ymid or a_amid). If one
        ' exists, the id and name switch to the table on the a_amid side and the merge label shows
        ' its merged-state text.
        If i > 0 Then
            SQL = "SELECT  Masa.a_adi, Masa.a_id
                    FROM  " & KUL.tfrm & "men_masbir AS MasaBir INNER JOIN
                          " & KUL.tfrm & "men_masa AS Masa ON MasaBir.a_amid = Masa.a_id
                    WHERE (MasaBir.a_ymid = " & i & ") OR  MasaBir.a_amid  = " & i

            Tablo4 = SQL_TABLO(SQL, "T", False, False, False)

            If Tablo4.Rows.Count <> 0 Then
                i = NULN(Tablo4, 0, "a_id")
                iz = NULA(Tablo4, 0, "a_adi")
                lblMasaBirlestir.Text = "Masaları Çöz"
            Else
                lblMasaBirlestir.Text = "Masa Birleştir"
            End If

        ElseIf i < 0 Then
            Dim dtt As String
            ' For a package, the master id is the text before the first CRLF, which is the first
            ' line PaketGetir wrote. A new package has no CRLF in its text, so mbid becomes 0.
            If iz.IndexOf(Chr(13) + Chr(10)) > 0 Then
                dtt = iz.Substring(0, iz.IndexOf(Chr(13) + Chr(10)))
            Else
                dtt = "0"
            End If

            mbid = Convert.ToInt32(dtt)
        End If

        AdisyonYukle(i, iz, mbid)

        ' After the bill loads, the quantity and portion panels are hidden and the first item of
        ' the product list is deselected.
        pnlMiktar.Visible = False
        pnlPorsiyon.Visible = False

        lbUrunListesi.SetSelected(0, False)
    End Sub

    ''' <summary>
    ''' Loads the lines of the bill selected by the table id in lblMasa.Tag and the master id in
    ''' lblAdisyon.Text. Each line is joined to stok for its name and unit and to a subquery that
    ''' sums a_tut per a_sira, and the lines are ordered by a_refsira, newest first.
    ''' </summary>
    Private Sub MasaUrunYukle()
        Dim SQL As String
        Dim Tablo As DataTable
        Dim toplamtut As Double = 0
        SQL = "SELECT Adisyon.a_sira, Adisyon.a_sid, Adisyon.a_adet, " &
                    "Adisyon.a_porsiyon, ISNULL(Adisyon.a_yildiz,'') as a_yildiz, ISNULL(Adisyon.a_satdurum,0) as a_satdurum, 
                         Stok.a_adi, AdisyonTutar.a_tut, CONVERT(NVARCHAR(MAX), ISNULL(Adisyon.a_adet,0)) + ' X ' + CONVERT(NVARCHAR(MAX), 
                         ISNULL(Adisyon.a_porsiyon,0)) AS a_miktar, ISNULL(Adisyon.a_not,'') as a_not,Stok.a_birim
              FROM " & KUL.tfrm & "men_adisyon AS Adisyon INNER JOIN
                   " & KUL.tfrm & "stok AS Stok ON Adisyon.a_sid = Stok.a_id  INNER JOIN
                             (SELECT        a_mid, a_sira, SUM(a_tut) AS a_tut
                               FROM           " & KUL.tfrm & "men_adisyon
                               WHERE  (a_mid = " & Val(lblMasa.Tag) & ")  AND (a_master_id = " & Val(lblAdisyon.Text) & ")
                               GROUP BY a_sira, a_mid) AS AdisyonTutar ON Adisyon.a_mid = AdisyonTutar.a_mid AND Adisyon.a_sira = AdisyonTutar.a_sira

              WHERE  (Adisyon.a_mid = " & Val(lblMasa.Tag) & ")  AND (Adisyon.a_master_id = " & Val(lblAdisyon.Text) & ") "
        SQL = SQL & " ORDER BY Adisyon.a_refsira DESC"

        Tablo = SQL_TABLO(SQL, "T", False, False, False)

        ' urunSecildi is 1 only while DataSource and ValueMember are being reassigned, and it is
        ' set back to 0 right after.
        urunSecildi = 1
        lbUrunListesi.DataSource = Tablo
        lbUrunListesi.ValueMember = "a_sira"
        urunSecildi = 0

        If Tablo.Rows.Count <> 0 Then
            ' Compute runs only when rows exist. For an empty bill the total stays 0 and the
            ' quantity and portion panels are hidden.
            toplamtut = Tablo.Compute("SUM(a_tut)", "")
        Else
            pnlMiktar.Visible = False
            pnlPorsiyon.Visible = False
        End If
        lblToplam.Text = Format(toplamtut, "##,###.#0") + " TL"
        ButPan1.Focus()
    End Sub

    ' Takes every control off Alan and disposes it, with the font a grid button was given.
    Private Sub Bosalt(ByVal Alan As Control)
        ' ToArray takes a snapshot first, because disposing a child removes it from Alan.Controls
        ' while the loop is still walking them.
        For Each c As Control In Alan.Controls.Cast(Of Control).ToArray()
            If TypeOf c Is SimpleButton Then c.Font.Dispose()
            c.Dispose()
        Next
    End Sub
#Enable Warning IDE1006 ' Naming Styles
End Class
