' The partial FMain lets the user add products to the record in lblAdisyon.Text, change their
' quantity or remove them, and move that record to another a_mid. The record is keyed by
' lblMasa.Tag (a_mid), lblAdisyon.Text (a_master_id) and lblCari.Tag. Products arrive through
' ButPan1 events as type codes S, M or B. Line edits act on the row selected in lbUrunListesi,
' whose DataSource supplies a_sira, a_yildiz, a_birim, a_porsiyon, a_adet and a_not. Each change
' is written to the KUL.tfrm-prefixed men_ tables and then shown by reloading through
' MasaUrunYukle or AdisyonYukle. When lblAdisyon.Text is zero, the S and M paths call
' LblYeniAdisyon_Click first.
Imports AdisyonPOS.General
Imports DevExpress.XtraEditors
Imports lannolix.eyazdll4

Partial Public Class FMain
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub PnlMekanlar_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles pnlMekanlar.Resize
        Dim GenisPan As Integer
        Dim sira As Integer = 0
        ' Without this guard the width division below would divide by zero.
        If pnlMekanlar.Controls.Count = 0 Then Exit Sub
        ' The width is divided by every control on the panel, not only the buttons. CInt rounds
        ' the result, so a 1000-pixel panel with 3 controls gives 333 pixels each.
        GenisPan = CInt(pnlMekanlar.Size.Width / pnlMekanlar.Controls.Count)
        Dim Mek() As DevExpress.XtraEditors.SimpleButton = pnlMekanlar.Controls.OfType(Of DevExpress.XtraEditors.SimpleButton).ToArray
        For Each MP As DevExpress.XtraEditors.SimpleButton In Mek
            MP.Size = New Size(GenisPan, 56)
            ' Each button sits one width to the right of the one before, plus a 3-pixel margin, so
            ' the x positions are 3, 336 and 669 for widths of 333.
            MP.Location = New Point(GenisPan * sira + 3, 3)
            sira += 1
        Next
        ' After the layout is rebuilt, the button whose text equals SeciliMekan is clicked again
        ' so its selection is applied once more.
        For Each MP As DevExpress.XtraEditors.SimpleButton In Mek
            If MP.Text = SeciliMekan Then
                MP.PerformClick()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves the open record in lblAdisyon.Text from the current a_mid to one picked in a Kartlar
    ''' dialog. All the SQL runs as one transaction that reports success as EB.
    ''' </summary>
    Private Sub LblMasaDegistir_Click(sender As Object, e As EventArgs) Handles lblMasaDegistir.Click
        ' A zero record number means there is nothing to move.
        If Val(lblAdisyon.Text) = 0 Then Exit Sub
        Dim FKartlar As Kartlar
        FKartlar = New Kartlar
        FKartlar.KTUR = "MASA"
        FKartlar.Gelen_ID = Val(lblMasa.Tag)
        FKartlar.ShowDialog()

        ' K_ID is tested as a Boolean, so a zero K_ID from the dialog skips the move and only
        ' disposes the dialog.
        If FKartlar.K_ID Then
            Dim tdata, tdata1 As DataTable
            Dim SORGU As String
            ' tdata holds the open (a_durum=0) men_adisyonmas rows on the source a_mid and tdata1
            ' those on the target. Both are read before the update, so the counts reflect the
            ' state before the move.
            tdata = SQL_TABLO("SELECT a_id , a_tarih FROM " & KUL.tfrm & "men_adisyonmas WHERE a_mid=" & Val(lblMasa.Tag) & " AND a_durum=0", "T")
            tdata1 = SQL_TABLO("SELECT a_id FROM " & KUL.tfrm & "men_adisyonmas WHERE a_mid=" & FKartlar.K_ID & " AND a_durum=0", "T")
            ' The line rows in men_adisyon move first, then the header row in men_adisyonmas.
            SORGU = "BEGIN TRY
                        BEGIN TRANSACTION 
                            UPDATE " & KUL.tfrm & "men_adisyon SET a_mid=" & FKartlar.K_ID & " WHERE a_mid =" & Val(lblMasa.Tag) & " AND  a_master_id=" & Val(lblAdisyon.Text) & "
                            UPDATE " & KUL.tfrm & "men_adisyonmas SET a_mid=" & FKartlar.K_ID & " WHERE a_id=" & Val(lblAdisyon.Text) & "
"
            ' If the source has exactly one open row, that row is the one being moved. The source
            ' men_masa row is then reset to XL_BOS with zeroed counters and the current time.
            If tdata.Rows.Count = 1 Then
                SORGU = SORGU & " Update " & KUL.tfrm & "men_masa SET a_durum ='" & XL_BOS & "' , a_adsbas=0, a_adsnosu=0, a_acsaat = '" & TTAR.TR2UK(TTAR.TARIH()) & " " & Now.ToShortTimeString & "'  WHERE a_id =" & Val(lblMasa.Tag) & "
"
            End If
            ' If the target has no open row, it takes on this record as XL_DOLU. The time written
            ' is the record's own a_tarih, found in tdata, plus the first 8 characters of
            ' lblASaat.Text, which must be at least that long.
            If tdata1.Rows.Count = 0 Then
                SORGU = SORGU & " UPDATE " & KUL.tfrm & "men_masa SET a_durum ='" & XL_DOLU & "' , a_adsbas=0, a_adsnosu=" & Val(lblAdisyon.Text) & ", a_acsaat = '" & TTAR.TR2UK(tdata.Select("a_id = " & Val(lblAdisyon.Text))(0)("a_tarih")) & " " & lblASaat.Text.Substring(0, 8) & "'  WHERE a_id =" & FKartlar.K_ID & "
"
            End If
            ' On success the batch commits and returns EB=1. Any error rolls back the open
            ' transaction and returns EB=0, so the caller reads the outcome from one row.
            SORGU = SORGU & " COMMIT
                    SELECT 1 as EB 
                    END TRY
                    BEGIN CATCH
                        IF @@TRANCOUNT > 0
                            ROLLBACK
                        SELECT 0 as EB 
                    END CATCH"
            tdata = SQL_TABLO(SORGU, "T")
            ' After a successful move, the record is reopened and loaded under the target K_ID and
            ' K_AD.
            If NULN(tdata, 0, "EB") = 1 Then
                Adisyon_Ac(Val(lblAdisyon.Text))
                AdisyonYukle(FKartlar.K_ID, FKartlar.K_AD, Val(lblAdisyon.Text))
                Adisyon_Kitle(Val(lblAdisyon.Text))
            Else
                MKUTU("Masa Taşınamadı", "T")
            End If
        End If
        FKartlar.Dispose()
    End Sub

    ''' <summary>
    ''' The type code picks the path: S adds one product, M adds every row of a menu, and B opens
    ''' the FTerazi barcode dialog.
    ''' </summary>
    Private Sub ButPan1_X_Lannolix_Sec(Tur As String, Id As Long, Ad As String) Handles ButPan1.X_Lannolix_Sec

        Select Case Tur
            Case "S"
                If Id = 0 Then Exit Sub

                ' MUTFAK_BUL returning zero stops the add before any new record is created.
                Dim MutfakId As Integer = MUTFAK_BUL(Id, Val(lblMasa.Tag))
                If MutfakId = 0 Then
                    MKUTU("Seçilen ürünün hangi mutfakta üretileceği belli değil.")
                    Exit Sub
                End If

                Dim MSG As String = ""
                ' Val(lblAdisyon.Text) is read again after this call, so UrunBulEkle gets the
                ' newly created record number.
                If Val(lblAdisyon.Text) = 0 Then LblYeniAdisyon_Click(New Object, New EventArgs)
                UrunBulEkle(Val(lblMasa.Tag), Val(lblCari.Tag), Val(lblAdisyon.Text), Id, MutfakId, MSG)
                ' A non-empty MSG is shown instead of reloading the list.
                If MSG = "" Then
                    MasaUrunYukle()
                Else
                    MKUTU(MSG)
                End If
                pnlMiktar.Visible = False
                pnlPorsiyon.Visible = False
            Case "M"

                Dim dtMulti1 As DataTable
                Dim SQL1 As String = ""
                SQL1 = "SELECT " & KUL.tfrm & "men_menudet.a_id, " & KUL.tfrm & "men_menudet.a_sid, " & KUL.tfrm & "stok.a_adi, " & KUL.tfrm & "men_menudet.a_mik, " & KUL.tfrm & "men_menudet.a_fiyat, "
                ' a_mufakId starts as 0 and is filled per row in the loop below, so the insert
                ' loop can read it from the same table.
                SQL1 = SQL1 & " " & KUL.tfrm & "men_menudet.a_fiyat * " & KUL.tfrm & "men_menudet.a_mik AS a_tutar , 0 as a_mufakId"
                SQL1 = SQL1 & " FROM " & KUL.tfrm & "men_menudet INNER JOIN"
                SQL1 = SQL1 & " " & KUL.tfrm & "stok ON " & KUL.tfrm & "men_menudet.a_sid = " & KUL.tfrm & "stok.a_id"
                SQL1 = SQL1 & " WHERE(" & KUL.tfrm & "men_menudet.a_id = " & Id & ")"
                dtMulti1 = SQL_TABLO(B_SQL, SQL1, "T")

                ' Every menu row is checked before any record is created or any item inserted. One
                ' product without a MUTFAK_BUL result therefore adds nothing at all.
                For i As Integer = 0 To dtMulti1.Rows.Count - 1
                    Dim MutfakId As Integer = MUTFAK_BUL(NULN(dtMulti1, i, "a_sid"), Val(lblMasa.Tag))
                    If MutfakId = 0 Then
                        MKUTU(NULA(dtMulti1, i, "a_adi") & " ürünü hangi mutfakta üretileceği belli değil.")
                        Exit Sub
                    End If
                    dtMulti1.Rows(i).Item("a_mufakId") = MutfakId
                Next

                If Val(lblAdisyon.Text) = 0 Then LblYeniAdisyon_Click(New Object, New EventArgs)
                ' Each menu row is inserted with its own quantity, unit price and resolved
                ' a_mufakId under the current record.
                For i As Integer = 0 To dtMulti1.Rows.Count - 1
                    AdsUrunEkle("*", Val(lblMasa.Tag), NULN(dtMulti1, i, "a_sid"), NULN(dtMulti1, i, "a_mik"), 1, NULD(dtMulti1, i, "a_fiyat"), "", XL_Bekleyen, Val(lblCari.Tag), NULN(dtMulti1, i, "a_mufakId"), 0, 0, 0, 0, Val(lblAdisyon.Text))
                Next

                MasaUrunYukle()
                pnlMiktar.Visible = False
                pnlPorsiyon.Visible = False
            ' lblUrun.Tag "0" opens FTerazi without a preset row. If the dialog returns a
            ' different AdisyonId, the whole record is reloaded with AdisyonYukle; otherwise only
            ' the item list is reloaded.
            Case "B"
                Dim BarkodT As FTerazi
                BarkodT = New FTerazi
                BarkodT.AdisyonId = Val(lblAdisyon.Text)
                BarkodT.MasaId = Val(lblMasa.Tag)
                BarkodT.CariId = Val(lblCari.Tag)
                With BarkodT
                    .lblUrun.Text = "Ürün Barkodu"
                    .lblUrun.Tag = "0"
                    .ShowDialog()
                    If Val(lblAdisyon.Text) <> .AdisyonId Then
                        AdisyonYukle(Val(lblMasa.Tag), lblMasa.Text, .AdisyonId)
                    Else
                        MasaUrunYukle()
                    End If
                    pnlMiktar.Visible = False
                    pnlPorsiyon.Visible = False
                End With
                BarkodT.Dispose()
        End Select


    End Sub

    ''' <summary>
    ''' Sets up the editing UI for the selected row. Rows with an empty a_yildiz either go to
    ''' FTerazi (KG with a_porsiyon 0) or get a quantity panel with increase disabled. Other rows
    ''' get the quantity panel plus the features list.
    ''' </summary>
    Private Sub UrunDetay()
        Dim tdata As DataTable
        tdata = lbUrunListesi.DataSource

        ' The row is found by a_sira using SelectedValue. With no match, nothing changes.
        Dim mrow() As DataRow = tdata.Select("a_sira =" & lbUrunListesi.SelectedValue)
        If mrow.Length = 0 Then Exit Sub
        If mrow(0).Item("a_yildiz") = "" Then
            If mrow(0).Item("a_birim") = "KG" And Convert.ToDouble(mrow(0).Item("a_porsiyon")) = 0 Then
                Dim BarkodT As FTerazi
                BarkodT = New FTerazi
                BarkodT.MasaId = Val(lblMasa.Tag)
                BarkodT.AdisyonId = Val(lblAdisyon.Text)
                BarkodT.CariId = Val(lblCari.Tag)
                With BarkodT
                    .lblUrun.Text = mrow(0).Item("a_adi")
                    .lblUrun.Tag = mrow(0).Item("a_sira")
                    .ShowDialog()
                    MasaUrunYukle()
                End With
            Else
                pnlMiktar.Visible = True
                btnMiktarArttir.Enabled = False
                btnMiktarGiris.Visible = False
                ' For these rows, decrease is allowed only when KullaniciLocal.MiktarDegistir
                ' equals XL_Evet.
                If KullaniciLocal.MiktarDegistir = XL_Evet Then
                    btnMiktarAzalt.Enabled = True
                Else
                    btnMiktarAzalt.Enabled = False
                End If
                tcMenuListeleri.SelectedTabPage = tbUrunGezgini
            End If
        Else
            ' For KG with a_porsiyon 0, the weighing dialog is opened and the method returns
            ' before the quantity panel. For KG with a nonzero a_porsiyon, pnlPorsiyon keeps its
            ' current visibility.
            Select Case mrow(0).Item("a_birim").ToString.Trim
                Case "PORSİYON"
                    pnlPorsiyon.Visible = True

                Case "KG"
                    If Convert.ToDouble(mrow(0).Item("a_porsiyon")) = 0 Then
                        Dim BarkodT As FTerazi
                        BarkodT = New FTerazi
                        BarkodT.MasaId = Val(lblMasa.Tag)
                        BarkodT.AdisyonId = Val(lblAdisyon.Text)
                        BarkodT.CariId = Val(lblCari.Tag)
                        With BarkodT
                            .lblUrun.Text = mrow(0).Item("a_adi")
                            .lblUrun.Tag = mrow(0).Item("a_sira")
                            .ShowDialog()
                            MasaUrunYukle()
                        End With
                        Exit Sub
                    End If
                Case Else
                    pnlPorsiyon.Visible = False
            End Select

            pnlMiktar.Visible = True
            btnMiktarArttir.Enabled = True
            btnMiktarGiris.Visible = True
            ' Rows with a_sid -1453 are listed along with the product's own features. With no row
            ' the list is empty (CopyToDataTable takes no empty list).
            Dim Ozellikler() As DataRow = OzellikDT.Select("a_sid IN(-1453," & Val(mrow(0).Item("a_sid")) & ")", "a_kod ,a_adi")
            ButList1.DTX = If(Ozellikler.Length = 0, OzellikDT.Clone, Ozellikler.CopyToDataTable)
            ButList1.Yukle_0Sifir()
            ' The row's a_not is loaded into the features list's text box for editing.
            ButList1.TextBox1.Text = mrow(0).Item("a_not")
            tcMenuListeleri.SelectedTabPage = tbUrunOzellik
        End If


    End Sub

    ''' <summary>
    ''' Adds one unit to the selected line and restores the selection after the reload. If the saved
    ''' index no longer exists, both panels are hidden.
    ''' </summary>
    Private Sub BtnMiktarArttir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMiktarArttir.Click
        Dim adisyonSQL As String

        Dim Satirsira As Integer = 0
        Try
            Satirsira = lbUrunListesi.SelectedIndex
        Catch ex As Exception
            Satirsira = 0
        End Try

        Dim tdata As DataTable
        tdata = lbUrunListesi.DataSource
        Dim mrow() As DataRow = tdata.Select("a_sira =" & lbUrunListesi.SelectedValue)
        If mrow.Length = 0 Then Exit Sub
        adisyonSQL = "UPDATE " & KUL.tfrm & "men_adisyon"
        adisyonSQL = adisyonSQL & " SET "
        ' SET expressions read the row's values from before the update, so (a_adet + 1) equals the
        ' new count. For example, a_adet 2, a_porsiyon 0.5 and a_brf 40 become a_adet 3, a_mik 1.5
        ' and a_tut 60.
        adisyonSQL = adisyonSQL & " a_adet = a_adet + 1,"
        adisyonSQL = adisyonSQL & " a_mik = (a_adet + 1) * a_porsiyon,"
        adisyonSQL = adisyonSQL & " a_tut = (a_adet + 1) * a_porsiyon * a_brf"
        adisyonSQL = adisyonSQL & " WHERE a_mid =" & Val(lblMasa.Tag)
        adisyonSQL = adisyonSQL & " AND a_master_id =" & Val(lblAdisyon.Text)
        ' The men_adisyon row is matched by a_refsira against the list row's a_sira, within this
        ' a_mid and a_master_id.
        adisyonSQL = adisyonSQL & " AND a_refsira =" & Val(mrow(0).Item("a_sira"))
        If SQL_KOS(adisyonSQL, False) Then
            MasaUrunYukle()
            Try
                lbUrunListesi.Focus()
                lbUrunListesi.SetSelected(Satirsira, True)
            Catch ex As Exception
                pnlMiktar.Visible = False
                pnlPorsiyon.Visible = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Removes one unit from the selected line. Rows with a_yildiz "*" are changed directly. Other
    ''' rows need a URUNIPTAL choice in Kartlar and go through AdisyonUrunSil with the chosen K_ID.
    ''' </summary>
    Private Sub BtnMiktarAzalt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMiktarAzalt.Click
        Dim adisyonSQL As String = ""
        Dim Satirsira As Integer = 0
        Try
            Satirsira = lbUrunListesi.SelectedIndex
        Catch ex As Exception
            Satirsira = -1
        End Try
        Dim tdata As DataTable
        tdata = lbUrunListesi.DataSource
        Dim mrow() As DataRow = tdata.Select("a_sira =" & lbUrunListesi.SelectedValue)
        If mrow.Length = 0 Then Exit Sub
        If mrow(0).Item("a_yildiz") = "*" Then
            ' With one unit left the row is deleted, and -1 marks that there is no row to
            ' reselect.
            If Val(mrow(0).Item("a_adet")) = 1 Then
                adisyonSQL = "DELETE FROM " & KUL.tfrm & "men_adisyon"
                adisyonSQL = adisyonSQL & " WHERE a_mid =" & Val(lblMasa.Tag)
                adisyonSQL = adisyonSQL & " AND a_master_id =" & Val(lblAdisyon.Text)
                adisyonSQL = adisyonSQL & " AND a_refsira =" & Val(mrow(0).Item("a_sira"))
                SQL_KOS(adisyonSQL, False)
                Satirsira = -1
            Else
                adisyonSQL = "UPDATE " & KUL.tfrm & "men_adisyon"
                adisyonSQL = adisyonSQL & " SET "
                adisyonSQL = adisyonSQL & " a_adet = a_adet - 1,"
                adisyonSQL = adisyonSQL & " a_mik = (a_adet - 1) * a_porsiyon,"
                ' This uses the same pre-update arithmetic as the increase, so a_adet 3 becomes 2
                ' with a_mik and a_tut recomputed from it.
                adisyonSQL = adisyonSQL & " a_tut = (a_adet - 1) * a_porsiyon * a_brf"
                adisyonSQL = adisyonSQL & " WHERE a_mid =" & Val(lblMasa.Tag)
                adisyonSQL = adisyonSQL & " AND a_master_id =" & Val(lblAdisyon.Text)
                adisyonSQL = adisyonSQL & " AND a_refsira =" & Val(mrow(0).Item("a_sira"))
                SQL_KOS(adisyonSQL, False)
            End If
        Else
            Dim FKartlar As Kartlar
            FKartlar = New Kartlar
            FKartlar.KTUR = "URUNIPTAL"
            FKartlar.ShowDialog()
            If FKartlar.K_ID Then
                ' The second argument is 0 for the last unit and 1 otherwise. A zero K_ID leaves
                ' the row untouched.
                If Val(mrow(0).Item("a_adet")) = 1 Then
                    AdisyonUrunSil(Val(mrow(0).Item("a_sira")), 0, FKartlar.K_ID)
                    Satirsira = -1
                Else
                    AdisyonUrunSil(Val(mrow(0).Item("a_sira")), 1, FKartlar.K_ID)
                End If
            End If
            FKartlar.Dispose()
        End If

        ' The list is reloaded even when the dialog was cancelled. A removed row sends the view
        ' back to tbUrunGezgini with both panels hidden.
        MasaUrunYukle()
        If Satirsira <> -1 Then
            Try
                lbUrunListesi.Focus()
                lbUrunListesi.SetSelected(Satirsira, True)
            Catch ex As Exception
                pnlMiktar.Visible = False
                pnlPorsiyon.Visible = False
            End Try
        Else
            tcMenuListeleri.SelectedTabPage = tbUrunGezgini
            pnlMiktar.Visible = False
            pnlPorsiyon.Visible = False
        End If
    End Sub


End Class
