Partial Class FMain
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tbListe = New DevExpress.XtraTab.XtraTabPage()
        Me.tcMasa = New DevExpress.XtraTab.XtraTabControl()
        Me.tbHarita = New DevExpress.XtraTab.XtraTabPage()
        Me.PB1 = New System.Windows.Forms.PictureBox()
        Me.tbMasaListe = New DevExpress.XtraTab.XtraTabPage()
        Me.pnlMasaListesi = New System.Windows.Forms.Panel()
        Me.tbPaket = New DevExpress.XtraTab.XtraTabPage()
        Me.pnlPaket = New System.Windows.Forms.Panel()
        Me.pnlMekanlar = New System.Windows.Forms.Panel()
        Me.pnlAlt = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblKullanici = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblAdisyonToplam = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnLanguage = New DevExpress.XtraEditors.SimpleButton()
        Me.tpDetay = New DevExpress.XtraTab.XtraTabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tcMenuListeleri = New DevExpress.XtraTab.XtraTabControl()
        Me.tbUrunGezgini = New DevExpress.XtraTab.XtraTabPage()
        Me.ButPan1 = New AdisyonPOS.ButPan()
        Me.tbUrunOzellik = New DevExpress.XtraTab.XtraTabPage()
        Me.ButList1 = New AdisyonPOS.ButList()
        Me.pcOzellikGizle = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlAdisyonSol = New System.Windows.Forms.Panel()
        Me.lbUrunListesi = New DevExpress.XtraEditors.ListBoxControl()
        Me.lblToplamBaslik = New System.Windows.Forms.Label()
        Me.lblToplam = New System.Windows.Forms.Label()
        Me.lblMasaDegistir = New System.Windows.Forms.Label()
        Me.lblMasaBirlestir = New System.Windows.Forms.Label()
        Me.lblYeniAdisyon = New System.Windows.Forms.Label()
        Me.lblAdisyonListesi = New System.Windows.Forms.Label()
        Me.pnlMiktarDegistir = New System.Windows.Forms.Panel()
        Me.pnlMiktar = New System.Windows.Forms.Panel()
        Me.lblMiktarBaslik = New System.Windows.Forms.Label()
        Me.btnMiktarAzalt = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMiktarGiris = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMiktarArttir = New DevExpress.XtraEditors.SimpleButton()
        Me.btnIptal = New DevExpress.XtraEditors.SimpleButton()
        Me.btnIkram = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlPorsiyon = New System.Windows.Forms.Panel()
        Me.lblPorsiyonBaslik = New System.Windows.Forms.Label()
        Me.btnPorsiyonAzalt = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPorsiyonArttir = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlCari = New System.Windows.Forms.Panel()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.lblCari = New System.Windows.Forms.Label()
        Me.lblTel = New System.Windows.Forms.Label()
        Me.lblCep = New System.Windows.Forms.Label()
        Me.lblAdres = New System.Windows.Forms.Label()
        Me.lblBakiye = New System.Windows.Forms.Label()
        Me.pnlAdisyonDetay = New System.Windows.Forms.Panel()
        Me.lblAdisyonBaslik = New System.Windows.Forms.Label()
        Me.lblAdisyon = New System.Windows.Forms.Label()
        Me.lblMasaBaslik = New System.Windows.Forms.Label()
        Me.lblMasa = New System.Windows.Forms.Label()
        Me.lblASaatBaslik = New System.Windows.Forms.Label()
        Me.lblASaat = New System.Windows.Forms.Label()
        Me.lblSiparisBaslik = New System.Windows.Forms.Label()
        Me.lblSiparis = New System.Windows.Forms.Label()
        Me.lblAdsAciklama = New System.Windows.Forms.Label()
        Me.pnlAltDetay = New System.Windows.Forms.Panel()
        Me.btnKilitle = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMasaKapat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnYazdir = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCikis = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMasaKilit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUrunKapat = New DevExpress.XtraEditors.SimpleButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.AxCIDv51 = New Axcidv5callerid.AxCIDv5()
        Me.ApText1 = New AdisyonPOS.ApText()
        Me.XtraTabControl1.SuspendLayout()
        Me.tbListe.SuspendLayout()
        Me.tcMasa.SuspendLayout()
        Me.tbHarita.SuspendLayout()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbMasaListe.SuspendLayout()
        Me.tbPaket.SuspendLayout()
        Me.pnlAlt.SuspendLayout()
        Me.tpDetay.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tcMenuListeleri.SuspendLayout()
        Me.tbUrunGezgini.SuspendLayout()
        Me.tbUrunOzellik.SuspendLayout()
        CType(Me.pcOzellikGizle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.pnlAdisyonSol.SuspendLayout()
        Me.pnlMiktarDegistir.SuspendLayout()
        Me.pnlMiktar.SuspendLayout()
        Me.pnlPorsiyon.SuspendLayout()
        Me.pnlCari.SuspendLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAdisyonDetay.SuspendLayout()
        Me.pnlAltDetay.SuspendLayout()
        Me.SuspendLayout()
        'XtraTabControl1
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.Size = New System.Drawing.Size(1024, 740)
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbListe, Me.tpDetay})
        Me.XtraTabControl1.SelectedTabPage = Me.tbListe
        'tbListe: venue buttons on top, the tables in the middle, user and open total at the bottom
        Me.tbListe.Controls.Add(Me.tcMasa)
        Me.tbListe.Controls.Add(Me.pnlAlt)
        Me.tbListe.Controls.Add(Me.pnlMekanlar)
        Me.tbListe.Name = "tbListe"
        Me.tbListe.Size = New System.Drawing.Size(1016, 714)
        Me.tbListe.Text = "Masalar"
        'pnlMekanlar
        Me.pnlMekanlar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMekanlar.Name = "pnlMekanlar"
        Me.pnlMekanlar.Size = New System.Drawing.Size(1016, 62)
        'tcMasa
        Me.tcMasa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcMasa.Name = "tcMasa"
        Me.tcMasa.Size = New System.Drawing.Size(1016, 612)
        Me.tcMasa.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbHarita, Me.tbMasaListe, Me.tbPaket})
        Me.tcMasa.SelectedTabPage = Me.tbHarita
        'tbHarita
        Me.tbHarita.Controls.Add(Me.PB1)
        Me.tbHarita.Name = "tbHarita"
        Me.tbHarita.Size = New System.Drawing.Size(1008, 586)
        Me.tbHarita.Text = "Harita"
        'PB1
        Me.PB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(1008, 586)
        'tbMasaListe
        Me.tbMasaListe.Controls.Add(Me.pnlMasaListesi)
        Me.tbMasaListe.Name = "tbMasaListe"
        Me.tbMasaListe.Size = New System.Drawing.Size(1008, 586)
        Me.tbMasaListe.Text = "Masa Listesi"
        'pnlMasaListesi
        Me.pnlMasaListesi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMasaListesi.Name = "pnlMasaListesi"
        Me.pnlMasaListesi.Size = New System.Drawing.Size(1008, 586)
        'tbPaket
        Me.tbPaket.Controls.Add(Me.pnlPaket)
        Me.tbPaket.Name = "tbPaket"
        Me.tbPaket.Size = New System.Drawing.Size(1008, 586)
        Me.tbPaket.Text = "Paketler"
        'pnlPaket
        Me.pnlPaket.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPaket.Name = "pnlPaket"
        Me.pnlPaket.Size = New System.Drawing.Size(1008, 586)
        'pnlAlt
        Me.pnlAlt.Controls.Add(Me.Label1)
        Me.pnlAlt.Controls.Add(Me.LblKullanici)
        Me.pnlAlt.Controls.Add(Me.Label7)
        Me.pnlAlt.Controls.Add(Me.LblAdisyonToplam)
        Me.pnlAlt.Controls.Add(Me.Label16)
        Me.pnlAlt.Controls.Add(Me.btnLanguage)
        Me.pnlAlt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlAlt.Name = "pnlAlt"
        Me.pnlAlt.Size = New System.Drawing.Size(1016, 40)
        'Label1
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.Text = "Kullanıcı:"
        'LblKullanici
        Me.LblKullanici.Location = New System.Drawing.Point(90, 10)
        Me.LblKullanici.Name = "LblKullanici"
        Me.LblKullanici.Size = New System.Drawing.Size(300, 20)
        'Label7
        Me.Label7.Location = New System.Drawing.Point(560, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 20)
        Me.Label7.Text = "Toplam:"
        'LblAdisyonToplam
        Me.LblAdisyonToplam.Location = New System.Drawing.Point(680, 10)
        Me.LblAdisyonToplam.Name = "LblAdisyonToplam"
        Me.LblAdisyonToplam.Size = New System.Drawing.Size(150, 20)
        Me.LblAdisyonToplam.Text = "0"
        Me.LblAdisyonToplam.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label16
        Me.Label16.Location = New System.Drawing.Point(834, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 20)
        Me.Label16.Text = "TL"
        'btnLanguage
        Me.btnLanguage.Location = New System.Drawing.Point(920, 4)
        Me.btnLanguage.Name = "btnLanguage"
        Me.btnLanguage.Size = New System.Drawing.Size(90, 32)
        Me.btnLanguage.Text = "Dil"
        Me.btnLanguage.Visible = False
        'tpDetay: the bill on the left (Panel2), the product browser on the right (Panel1), the bar at the bottom
        Me.tpDetay.Controls.Add(Me.Panel1)
        Me.tpDetay.Controls.Add(Me.Panel2)
        Me.tpDetay.Controls.Add(Me.pnlAltDetay)
        Me.tpDetay.Name = "tpDetay"
        Me.tpDetay.Size = New System.Drawing.Size(1016, 714)
        Me.tpDetay.Text = "Adisyon"
        'Panel1
        Me.Panel1.Controls.Add(Me.tcMenuListeleri)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(576, 654)
        'tcMenuListeleri
        Me.tcMenuListeleri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcMenuListeleri.Name = "tcMenuListeleri"
        Me.tcMenuListeleri.Size = New System.Drawing.Size(576, 654)
        Me.tcMenuListeleri.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbUrunGezgini, Me.tbUrunOzellik})
        Me.tcMenuListeleri.SelectedTabPage = Me.tbUrunGezgini
        'tbUrunGezgini
        Me.tbUrunGezgini.Controls.Add(Me.ButPan1)
        Me.tbUrunGezgini.Name = "tbUrunGezgini"
        Me.tbUrunGezgini.Size = New System.Drawing.Size(568, 628)
        Me.tbUrunGezgini.Text = "Ürünler"
        'ButPan1
        Me.ButPan1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButPan1.Name = "ButPan1"
        Me.ButPan1.Size = New System.Drawing.Size(568, 628)
        'tbUrunOzellik
        Me.tbUrunOzellik.Controls.Add(Me.ButList1)
        Me.tbUrunOzellik.Controls.Add(Me.pcOzellikGizle)
        Me.tbUrunOzellik.Name = "tbUrunOzellik"
        Me.tbUrunOzellik.Size = New System.Drawing.Size(568, 628)
        Me.tbUrunOzellik.Text = "Özellikler"
        'pcOzellikGizle: tapped to save the features and go back to the products
        Me.pcOzellikGizle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pcOzellikGizle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pcOzellikGizle.Image = My.Resources.Resources.save_32x32
        Me.pcOzellikGizle.Name = "pcOzellikGizle"
        Me.pcOzellikGizle.Size = New System.Drawing.Size(568, 40)
        Me.pcOzellikGizle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        'ButList1
        Me.ButList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButList1.Name = "ButList1"
        Me.ButList1.Size = New System.Drawing.Size(568, 588)
        'Panel2
        Me.Panel2.Controls.Add(Me.pnlAdisyonSol)
        Me.Panel2.Controls.Add(Me.pnlMiktarDegistir)
        Me.Panel2.Controls.Add(Me.pnlCari)
        Me.Panel2.Controls.Add(Me.pnlAdisyonDetay)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(440, 654)
        'pnlAdisyonDetay: the bill's header
        Me.pnlAdisyonDetay.Controls.Add(Me.lblAdisyonBaslik)
        Me.pnlAdisyonDetay.Controls.Add(Me.lblAdisyon)
        Me.pnlAdisyonDetay.Controls.Add(Me.lblMasaBaslik)
        Me.pnlAdisyonDetay.Controls.Add(Me.lblMasa)
        Me.pnlAdisyonDetay.Controls.Add(Me.lblASaatBaslik)
        Me.pnlAdisyonDetay.Controls.Add(Me.lblASaat)
        Me.pnlAdisyonDetay.Controls.Add(Me.lblSiparisBaslik)
        Me.pnlAdisyonDetay.Controls.Add(Me.lblSiparis)
        Me.pnlAdisyonDetay.Controls.Add(Me.lblAdsAciklama)
        Me.pnlAdisyonDetay.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAdisyonDetay.Name = "pnlAdisyonDetay"
        Me.pnlAdisyonDetay.Size = New System.Drawing.Size(440, 84)
        'lblAdisyonBaslik
        Me.lblAdisyonBaslik.Location = New System.Drawing.Point(4, 4)
        Me.lblAdisyonBaslik.Name = "lblAdisyonBaslik"
        Me.lblAdisyonBaslik.Size = New System.Drawing.Size(70, 22)
        Me.lblAdisyonBaslik.Text = "Adisyon"
        'lblAdisyon
        Me.lblAdisyon.Location = New System.Drawing.Point(76, 4)
        Me.lblAdisyon.Name = "lblAdisyon"
        Me.lblAdisyon.Size = New System.Drawing.Size(140, 22)
        Me.lblAdisyon.Text = "0"
        'lblMasaBaslik
        Me.lblMasaBaslik.Location = New System.Drawing.Point(222, 4)
        Me.lblMasaBaslik.Name = "lblMasaBaslik"
        Me.lblMasaBaslik.Size = New System.Drawing.Size(64, 22)
        Me.lblMasaBaslik.Text = "Masa"
        'lblMasa
        Me.lblMasa.Location = New System.Drawing.Point(288, 4)
        Me.lblMasa.Name = "lblMasa"
        Me.lblMasa.Size = New System.Drawing.Size(148, 22)
        'lblASaatBaslik
        Me.lblASaatBaslik.Location = New System.Drawing.Point(4, 30)
        Me.lblASaatBaslik.Name = "lblASaatBaslik"
        Me.lblASaatBaslik.Size = New System.Drawing.Size(70, 22)
        Me.lblASaatBaslik.Text = "Saat"
        'lblASaat
        Me.lblASaat.Location = New System.Drawing.Point(76, 30)
        Me.lblASaat.Name = "lblASaat"
        Me.lblASaat.Size = New System.Drawing.Size(140, 22)
        'lblSiparisBaslik
        Me.lblSiparisBaslik.Location = New System.Drawing.Point(222, 30)
        Me.lblSiparisBaslik.Name = "lblSiparisBaslik"
        Me.lblSiparisBaslik.Size = New System.Drawing.Size(64, 22)
        Me.lblSiparisBaslik.Text = "Sipariş"
        'lblSiparis
        Me.lblSiparis.Location = New System.Drawing.Point(288, 30)
        Me.lblSiparis.Name = "lblSiparis"
        Me.lblSiparis.Size = New System.Drawing.Size(148, 22)
        'lblAdsAciklama: the bill's note
        Me.lblAdsAciklama.Location = New System.Drawing.Point(4, 56)
        Me.lblAdsAciklama.Name = "lblAdsAciklama"
        Me.lblAdsAciklama.Size = New System.Drawing.Size(432, 24)
        'pnlCari: the bill's customer; PictureEdit1 is tapped to pick one
        Me.pnlCari.Controls.Add(Me.PictureEdit1)
        Me.pnlCari.Controls.Add(Me.lblCari)
        Me.pnlCari.Controls.Add(Me.lblTel)
        Me.pnlCari.Controls.Add(Me.lblCep)
        Me.pnlCari.Controls.Add(Me.lblAdres)
        Me.pnlCari.Controls.Add(Me.lblBakiye)
        Me.pnlCari.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCari.Name = "pnlCari"
        Me.pnlCari.Size = New System.Drawing.Size(440, 84)
        'PictureEdit1
        Me.PictureEdit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureEdit1.Location = New System.Drawing.Point(4, 4)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Size = New System.Drawing.Size(72, 72)
        'lblCari
        Me.lblCari.Location = New System.Drawing.Point(82, 4)
        Me.lblCari.Name = "lblCari"
        Me.lblCari.Size = New System.Drawing.Size(354, 22)
        'lblTel
        Me.lblTel.Location = New System.Drawing.Point(82, 28)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(170, 22)
        'lblCep
        Me.lblCep.Location = New System.Drawing.Point(256, 28)
        Me.lblCep.Name = "lblCep"
        Me.lblCep.Size = New System.Drawing.Size(180, 22)
        'lblAdres
        Me.lblAdres.Location = New System.Drawing.Point(82, 52)
        Me.lblAdres.Name = "lblAdres"
        Me.lblAdres.Size = New System.Drawing.Size(230, 22)
        'lblBakiye
        Me.lblBakiye.Location = New System.Drawing.Point(316, 52)
        Me.lblBakiye.Name = "lblBakiye"
        Me.lblBakiye.Size = New System.Drawing.Size(120, 22)
        Me.lblBakiye.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'pnlAdisyonSol: the bill's lines (Fill above the bottom padding), the total and the actions below them
        Me.pnlAdisyonSol.Controls.Add(Me.lbUrunListesi)
        Me.pnlAdisyonSol.Controls.Add(Me.lblToplamBaslik)
        Me.pnlAdisyonSol.Controls.Add(Me.lblToplam)
        Me.pnlAdisyonSol.Controls.Add(Me.lblMasaDegistir)
        Me.pnlAdisyonSol.Controls.Add(Me.lblMasaBirlestir)
        Me.pnlAdisyonSol.Controls.Add(Me.lblYeniAdisyon)
        Me.pnlAdisyonSol.Controls.Add(Me.lblAdisyonListesi)
        Me.pnlAdisyonSol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAdisyonSol.Name = "pnlAdisyonSol"
        Me.pnlAdisyonSol.Padding = New System.Windows.Forms.Padding(0, 0, 0, 74)
        Me.pnlAdisyonSol.Size = New System.Drawing.Size(440, 376)
        'lbUrunListesi
        Me.lbUrunListesi.DisplayMember = "a_adi"
        Me.lbUrunListesi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbUrunListesi.IntegralHeight = False
        Me.lbUrunListesi.Name = "lbUrunListesi"
        Me.lbUrunListesi.Size = New System.Drawing.Size(440, 302)
        'lblToplamBaslik
        Me.lblToplamBaslik.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblToplamBaslik.Location = New System.Drawing.Point(4, 306)
        Me.lblToplamBaslik.Name = "lblToplamBaslik"
        Me.lblToplamBaslik.Size = New System.Drawing.Size(100, 28)
        Me.lblToplamBaslik.Text = "Toplam"
        Me.lblToplamBaslik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblToplam
        Me.lblToplam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblToplam.Location = New System.Drawing.Point(110, 306)
        Me.lblToplam.Name = "lblToplam"
        Me.lblToplam.Size = New System.Drawing.Size(326, 28)
        Me.lblToplam.Text = "0"
        Me.lblToplam.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblMasaDegistir
        Me.lblMasaDegistir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMasaDegistir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMasaDegistir.Location = New System.Drawing.Point(4, 338)
        Me.lblMasaDegistir.Name = "lblMasaDegistir"
        Me.lblMasaDegistir.Size = New System.Drawing.Size(104, 34)
        Me.lblMasaDegistir.Text = "Masa Değiştir"
        Me.lblMasaDegistir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblMasaBirlestir
        Me.lblMasaBirlestir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMasaBirlestir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMasaBirlestir.Location = New System.Drawing.Point(112, 338)
        Me.lblMasaBirlestir.Name = "lblMasaBirlestir"
        Me.lblMasaBirlestir.Size = New System.Drawing.Size(104, 34)
        Me.lblMasaBirlestir.Text = "Masa Birleştir"
        Me.lblMasaBirlestir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblYeniAdisyon
        Me.lblYeniAdisyon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblYeniAdisyon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYeniAdisyon.Location = New System.Drawing.Point(220, 338)
        Me.lblYeniAdisyon.Name = "lblYeniAdisyon"
        Me.lblYeniAdisyon.Size = New System.Drawing.Size(104, 34)
        Me.lblYeniAdisyon.Text = "Yeni Adisyon"
        Me.lblYeniAdisyon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblAdisyonListesi
        Me.lblAdisyonListesi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAdisyonListesi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdisyonListesi.Location = New System.Drawing.Point(328, 338)
        Me.lblAdisyonListesi.Name = "lblAdisyonListesi"
        Me.lblAdisyonListesi.Size = New System.Drawing.Size(108, 34)
        Me.lblAdisyonListesi.Text = "Adisyon Listesi"
        Me.lblAdisyonListesi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'pnlMiktarDegistir: quantity (pnlMiktar) and portion (pnlPorsiyon) of the selected line
        Me.pnlMiktarDegistir.Controls.Add(Me.pnlMiktar)
        Me.pnlMiktarDegistir.Controls.Add(Me.pnlPorsiyon)
        Me.pnlMiktarDegistir.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlMiktarDegistir.Name = "pnlMiktarDegistir"
        Me.pnlMiktarDegistir.Size = New System.Drawing.Size(440, 110)
        'pnlMiktar
        Me.pnlMiktar.Controls.Add(Me.lblMiktarBaslik)
        Me.pnlMiktar.Controls.Add(Me.btnMiktarAzalt)
        Me.pnlMiktar.Controls.Add(Me.btnMiktarGiris)
        Me.pnlMiktar.Controls.Add(Me.btnMiktarArttir)
        Me.pnlMiktar.Controls.Add(Me.btnIptal)
        Me.pnlMiktar.Controls.Add(Me.btnIkram)
        Me.pnlMiktar.Location = New System.Drawing.Point(0, 0)
        Me.pnlMiktar.Name = "pnlMiktar"
        Me.pnlMiktar.Size = New System.Drawing.Size(270, 110)
        Me.pnlMiktar.Visible = False
        'lblMiktarBaslik
        Me.lblMiktarBaslik.Location = New System.Drawing.Point(4, 2)
        Me.lblMiktarBaslik.Name = "lblMiktarBaslik"
        Me.lblMiktarBaslik.Size = New System.Drawing.Size(180, 22)
        Me.lblMiktarBaslik.Text = "Miktar"
        'btnMiktarAzalt
        Me.btnMiktarAzalt.Location = New System.Drawing.Point(4, 26)
        Me.btnMiktarAzalt.Name = "btnMiktarAzalt"
        Me.btnMiktarAzalt.Size = New System.Drawing.Size(60, 40)
        Me.btnMiktarAzalt.Text = "-"
        'btnMiktarGiris
        Me.btnMiktarGiris.Location = New System.Drawing.Point(68, 26)
        Me.btnMiktarGiris.Name = "btnMiktarGiris"
        Me.btnMiktarGiris.Size = New System.Drawing.Size(132, 40)
        Me.btnMiktarGiris.Text = "Miktar"
        'btnMiktarArttir
        Me.btnMiktarArttir.Location = New System.Drawing.Point(204, 26)
        Me.btnMiktarArttir.Name = "btnMiktarArttir"
        Me.btnMiktarArttir.Size = New System.Drawing.Size(60, 40)
        Me.btnMiktarArttir.Text = "+"
        'btnIptal
        Me.btnIptal.Location = New System.Drawing.Point(4, 70)
        Me.btnIptal.Name = "btnIptal"
        Me.btnIptal.Size = New System.Drawing.Size(128, 36)
        Me.btnIptal.Text = "İptal"
        'btnIkram
        Me.btnIkram.Location = New System.Drawing.Point(136, 70)
        Me.btnIkram.Name = "btnIkram"
        Me.btnIkram.Size = New System.Drawing.Size(128, 36)
        Me.btnIkram.Text = "İkram"
        'pnlPorsiyon
        Me.pnlPorsiyon.Controls.Add(Me.lblPorsiyonBaslik)
        Me.pnlPorsiyon.Controls.Add(Me.btnPorsiyonAzalt)
        Me.pnlPorsiyon.Controls.Add(Me.btnPorsiyonArttir)
        Me.pnlPorsiyon.Location = New System.Drawing.Point(274, 0)
        Me.pnlPorsiyon.Name = "pnlPorsiyon"
        Me.pnlPorsiyon.Size = New System.Drawing.Size(166, 110)
        Me.pnlPorsiyon.Visible = False
        'lblPorsiyonBaslik
        Me.lblPorsiyonBaslik.Location = New System.Drawing.Point(4, 2)
        Me.lblPorsiyonBaslik.Name = "lblPorsiyonBaslik"
        Me.lblPorsiyonBaslik.Size = New System.Drawing.Size(156, 22)
        Me.lblPorsiyonBaslik.Text = "Porsiyon"
        'btnPorsiyonAzalt
        Me.btnPorsiyonAzalt.Location = New System.Drawing.Point(4, 26)
        Me.btnPorsiyonAzalt.Name = "btnPorsiyonAzalt"
        Me.btnPorsiyonAzalt.Size = New System.Drawing.Size(76, 40)
        Me.btnPorsiyonAzalt.Text = "-"
        'btnPorsiyonArttir
        Me.btnPorsiyonArttir.Location = New System.Drawing.Point(84, 26)
        Me.btnPorsiyonArttir.Name = "btnPorsiyonArttir"
        Me.btnPorsiyonArttir.Size = New System.Drawing.Size(76, 40)
        Me.btnPorsiyonArttir.Text = "+"
        'pnlAltDetay: the bottom bar of the bill
        Me.pnlAltDetay.Controls.Add(Me.btnKilitle)
        Me.pnlAltDetay.Controls.Add(Me.btnMasaKapat)
        Me.pnlAltDetay.Controls.Add(Me.btnYazdir)
        Me.pnlAltDetay.Controls.Add(Me.btnMasaKilit)
        Me.pnlAltDetay.Controls.Add(Me.btnUrunKapat)
        Me.pnlAltDetay.Controls.Add(Me.btnCikis)
        Me.pnlAltDetay.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlAltDetay.Name = "pnlAltDetay"
        Me.pnlAltDetay.Size = New System.Drawing.Size(1016, 60)
        'btnKilitle
        Me.btnKilitle.Location = New System.Drawing.Point(4, 6)
        Me.btnKilitle.Name = "btnKilitle"
        Me.btnKilitle.Size = New System.Drawing.Size(140, 48)
        Me.btnKilitle.Text = "Gönder"
        'btnMasaKapat
        Me.btnMasaKapat.Location = New System.Drawing.Point(150, 6)
        Me.btnMasaKapat.Name = "btnMasaKapat"
        Me.btnMasaKapat.Size = New System.Drawing.Size(140, 48)
        Me.btnMasaKapat.Text = "Tahsilat"
        'btnYazdir
        Me.btnYazdir.Location = New System.Drawing.Point(296, 6)
        Me.btnYazdir.Name = "btnYazdir"
        Me.btnYazdir.Size = New System.Drawing.Size(140, 48)
        Me.btnYazdir.Text = "Yazdır"
        'btnMasaKilit
        Me.btnMasaKilit.Location = New System.Drawing.Point(442, 6)
        Me.btnMasaKilit.Name = "btnMasaKilit"
        Me.btnMasaKilit.Size = New System.Drawing.Size(140, 48)
        Me.btnMasaKilit.Text = "Masa Kilit"
        Me.btnMasaKilit.Visible = False
        'btnUrunKapat
        Me.btnUrunKapat.Location = New System.Drawing.Point(588, 6)
        Me.btnUrunKapat.Name = "btnUrunKapat"
        Me.btnUrunKapat.Size = New System.Drawing.Size(140, 48)
        Me.btnUrunKapat.Text = "Ürün Kapat"
        Me.btnUrunKapat.Visible = False
        'btnCikis
        Me.btnCikis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCikis.Location = New System.Drawing.Point(872, 6)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(140, 48)
        Me.btnCikis.Text = "Çıkış"
        'Timer1
        Me.Timer1.Interval = 1000
        'AxCIDv51: the caller-ID device, a plain invisible control here
        Me.AxCIDv51.Location = New System.Drawing.Point(0, 0)
        Me.AxCIDv51.Name = "AxCIDv51"
        Me.AxCIDv51.Size = New System.Drawing.Size(24, 24)
        Me.AxCIDv51.Visible = False
        'ApText1
        Me.ApText1.Location = New System.Drawing.Point(0, 0)
        Me.ApText1.Name = "ApText1"
        Me.ApText1.Size = New System.Drawing.Size(100, 24)
        Me.ApText1.Visible = False
        'FMain
        Me.ClientSize = New System.Drawing.Size(1024, 740)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.AxCIDv51)
        Me.Controls.Add(Me.ApText1)
        Me.Name = "FMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AdisyonPOS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlAltDetay.ResumeLayout(False)
        Me.pnlAdisyonDetay.ResumeLayout(False)
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCari.ResumeLayout(False)
        Me.pnlPorsiyon.ResumeLayout(False)
        Me.pnlMiktar.ResumeLayout(False)
        Me.pnlMiktarDegistir.ResumeLayout(False)
        Me.pnlAdisyonSol.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.pcOzellikGizle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbUrunOzellik.ResumeLayout(False)
        Me.tbUrunGezgini.ResumeLayout(False)
        Me.tcMenuListeleri.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tpDetay.ResumeLayout(False)
        Me.pnlAlt.ResumeLayout(False)
        Me.tbPaket.ResumeLayout(False)
        Me.tbMasaListe.ResumeLayout(False)
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbHarita.ResumeLayout(False)
        Me.tcMasa.ResumeLayout(False)
        Me.tbListe.ResumeLayout(False)
        Me.XtraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbListe As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pnlMekanlar As Panel
    Friend WithEvents tpDetay As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pnlAlt As Panel
    Friend WithEvents tcMasa As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbHarita As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbMasaListe As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PB1 As PictureBox
    Friend WithEvents pnlMasaListesi As Panel
    Friend WithEvents pnlAltDetay As Panel
    Friend WithEvents pnlAdisyonSol As Panel
    Friend WithEvents pnlAdisyonDetay As Panel
    Friend WithEvents lblSiparisBaslik As Label
    Friend WithEvents lblASaatBaslik As Label
    Friend WithEvents lblMasaBaslik As Label
    Friend WithEvents lblAdisyonBaslik As Label
    Friend WithEvents lblSiparis As Label
    Friend WithEvents lblASaat As Label
    Friend WithEvents lblMasa As Label
    Friend WithEvents lblAdisyon As Label
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lblCep As Label
    Friend WithEvents lblAdres As Label
    Friend WithEvents lblCari As Label
    Friend WithEvents lblBakiye As Label
    Friend WithEvents lblTel As Label
    Friend WithEvents lblToplam As Label
    Friend WithEvents lblToplamBaslik As Label
    Friend WithEvents pnlCari As Panel
    Friend WithEvents lblMasaBirlestir As Label
    Friend WithEvents lblYeniAdisyon As Label
    Friend WithEvents lblMasaDegistir As Label
    Friend WithEvents tcMenuListeleri As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbUrunGezgini As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ButPan1 As ButPan
    Friend WithEvents tbUrunOzellik As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pnlPorsiyon As Panel
    Friend WithEvents pnlMiktar As Panel
    Friend WithEvents btnMiktarArttir As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblMiktarBaslik As Label
    Friend WithEvents btnIptal As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnIkram As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPorsiyonAzalt As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPorsiyonArttir As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblPorsiyonBaslik As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ButList1 As ButList
    Friend WithEvents pcOzellikGizle As PictureBox
    Friend WithEvents lblAdisyonListesi As Label
    Friend WithEvents tbPaket As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lbUrunListesi As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents pnlMiktarDegistir As Panel
    Friend WithEvents pnlPaket As Panel
    Friend WithEvents btnKilitle As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMasaKapat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCikis As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnYazdir As DevExpress.XtraEditors.SimpleButton

End Class
