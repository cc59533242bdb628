Partial Class Tahsilat
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tahsilat))
        Me.L_Kalan = New System.Windows.Forms.Label()
        Me.L_Odenen = New System.Windows.Forms.Label()
        Me.L_Tutar = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Lbl_CariBakiye = New System.Windows.Forms.Label()
        Me.FlyoutPanel1 = New DevExpress.Utils.FlyoutPanel()
        Me.FlyoutPanelControl1 = New DevExpress.Utils.FlyoutPanelControl()
        Me.btnPcbVazgec = New DevExpress.XtraEditors.SimpleButton()
        Me.pcbLira200 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira100 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira50 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira20 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira10 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira5 = New DevExpress.XtraEditors.PictureEdit()
        Me.TextBox2 = New eyaz.Tmetin()
        Me.Tsayi11 = New eyaz.Tsayi()
        Me.Tsayi10 = New eyaz.Tsayi()
        Me.Tsayi9 = New eyaz.Tsayi()
        Me.Tsayi8 = New eyaz.Tsayi()
        Me.Tsayi7 = New eyaz.Tsayi()
        Me.Tsayi4 = New eyaz.Tsayi()
        Me.Tsayi1 = New eyaz.Tsayi()
        Me.Tsayi6 = New eyaz.Tsayi()
        Me.EyazPanel7 = New eyaz.eyazPanel()
        Me.lblIndirim = New System.Windows.Forms.Label()
        Me.lblYuzdeArttir = New System.Windows.Forms.Label()
        Me.lblYuzdeEksilt = New System.Windows.Forms.Label()
        Me.lblMasa = New System.Windows.Forms.Label()
        Me.lblAdisyon = New System.Windows.Forms.Label()
        Me.btnCikis = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOnayla = New DevExpress.XtraEditors.SimpleButton()
        Me.Klavyenumpadsiz1 = New eyaz.eklavye()
        Me.But_Klv1 = New AdisyonPOS.ButKlv()
        Me.lblNakit = New System.Windows.Forms.Label()
        Me.lblKK1 = New System.Windows.Forms.Label()
        Me.lblKK2 = New System.Windows.Forms.Label()
        Me.lblPuan = New System.Windows.Forms.Label()
        Me.lblAcikHesap = New System.Windows.Forms.Label()
        Me.lblParalar = New System.Windows.Forms.Label()
        Me.RB_Fis = New System.Windows.Forms.RadioButton()
        Me.RB_Fatura = New System.Windows.Forms.RadioButton()
        CType(Me.FlyoutPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlyoutPanel1.SuspendLayout()
        CType(Me.FlyoutPanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlyoutPanelControl1.SuspendLayout()
        CType(Me.pcbLira200.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbLira100.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbLira50.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbLira20.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbLira10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbLira5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EyazPanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'L_Kalan
        '
        Me.L_Kalan.BackColor = System.Drawing.Color.White
        Me.L_Kalan.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.L_Kalan.ForeColor = System.Drawing.Color.DimGray
        Me.L_Kalan.Location = New System.Drawing.Point(513, 96)
        Me.L_Kalan.Name = "L_Kalan"
        Me.L_Kalan.Size = New System.Drawing.Size(167, 36)
        Me.L_Kalan.TabIndex = 54
        Me.L_Kalan.Text = "0"
        Me.L_Kalan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Odenen
        '
        Me.L_Odenen.BackColor = System.Drawing.Color.White
        Me.L_Odenen.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.L_Odenen.ForeColor = System.Drawing.Color.DimGray
        Me.L_Odenen.Location = New System.Drawing.Point(513, 57)
        Me.L_Odenen.Name = "L_Odenen"
        Me.L_Odenen.Size = New System.Drawing.Size(167, 36)
        Me.L_Odenen.TabIndex = 50
        Me.L_Odenen.Text = "0"
        Me.L_Odenen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Tutar
        '
        Me.L_Tutar.BackColor = System.Drawing.Color.White
        Me.L_Tutar.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.L_Tutar.ForeColor = System.Drawing.Color.DimGray
        Me.L_Tutar.Location = New System.Drawing.Point(513, 18)
        Me.L_Tutar.Name = "L_Tutar"
        Me.L_Tutar.Size = New System.Drawing.Size(167, 36)
        Me.L_Tutar.TabIndex = 46
        Me.L_Tutar.Text = "0"
        Me.L_Tutar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 11.25!)
        Me.Label16.ForeColor = System.Drawing.Color.DimGray
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(126, 266)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(226, 28)
        Me.Label16.TabIndex = 57
        Me.Label16.Text = "TL Tahsilat      [F9]"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(130, 391)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(214, 28)
        Me.Label27.TabIndex = 69
        Me.Label27.Text = "Kredi Kartı Tahsilat 1  [F10]"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label38.ForeColor = System.Drawing.Color.DimGray
        Me.Label38.Location = New System.Drawing.Point(685, 56)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(320, 35)
        Me.Label38.TabIndex = 101
        Me.Label38.Text = "..."
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.Label43.ForeColor = System.Drawing.Color.DarkSeaGreen
        Me.Label43.Location = New System.Drawing.Point(795, 139)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(210, 39)
        Me.Label43.TabIndex = 106
        Me.Label43.Text = "0"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.Label44.ForeColor = System.Drawing.Color.DarkSeaGreen
        Me.Label44.Location = New System.Drawing.Point(795, 181)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(210, 39)
        Me.Label44.TabIndex = 107
        Me.Label44.Text = "0"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DimGray
        Me.Label46.Location = New System.Drawing.Point(126, 425)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(218, 28)
        Me.Label46.TabIndex = 133
        Me.Label46.Text = "Kredi Kartı Tahsilat 2"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Gainsboro
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DimGray
        Me.Label52.Location = New System.Drawing.Point(125, 621)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(219, 37)
        Me.Label52.TabIndex = 143
        Me.Label52.Text = "..."
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.Gainsboro
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox1.Font = New System.Drawing.Font("Tahoma", 11.25!)
        Me.ListBox1.ForeColor = System.Drawing.Color.DimGray
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 18
        Me.ListBox1.Location = New System.Drawing.Point(127, 296)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(552, 72)
        Me.ListBox1.TabIndex = 161
        '
        'Lbl_CariBakiye
        '
        Me.Lbl_CariBakiye.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_CariBakiye.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Lbl_CariBakiye.ForeColor = System.Drawing.Color.DimGray
        Me.Lbl_CariBakiye.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Lbl_CariBakiye.Location = New System.Drawing.Point(685, 95)
        Me.Lbl_CariBakiye.Name = "Lbl_CariBakiye"
        Me.Lbl_CariBakiye.Size = New System.Drawing.Size(320, 35)
        Me.Lbl_CariBakiye.TabIndex = 164
        Me.Lbl_CariBakiye.Text = "..."
        Me.Lbl_CariBakiye.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlyoutPanel1
        '
        Me.FlyoutPanel1.Appearance.BackColor = System.Drawing.Color.White
        Me.FlyoutPanel1.Appearance.BackColor2 = System.Drawing.Color.White
        Me.FlyoutPanel1.Appearance.Options.UseBackColor = True
        Me.FlyoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlyoutPanel1.Controls.Add(Me.FlyoutPanelControl1)
        Me.FlyoutPanel1.Location = New System.Drawing.Point(143, 12)
        Me.FlyoutPanel1.Name = "FlyoutPanel1"
        Me.FlyoutPanel1.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopLeft
        Me.FlyoutPanel1.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
        Me.FlyoutPanel1.OptionsBeakPanel.BackColor = System.Drawing.Color.White
        Me.FlyoutPanel1.OwnerControl = Me
        Me.FlyoutPanel1.Size = New System.Drawing.Size(122, 68)
        Me.FlyoutPanel1.TabIndex = 166
        '
        'FlyoutPanelControl1
        '
        Me.FlyoutPanelControl1.Appearance.BackColor = System.Drawing.Color.White
        Me.FlyoutPanelControl1.Appearance.Options.UseBackColor = True
        Me.FlyoutPanelControl1.Controls.Add(Me.btnPcbVazgec)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira200)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira100)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira50)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira20)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira10)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira5)
        Me.FlyoutPanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlyoutPanelControl1.FlyoutPanel = Me.FlyoutPanel1
        Me.FlyoutPanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.FlyoutPanelControl1.Name = "FlyoutPanelControl1"
        Me.FlyoutPanelControl1.Size = New System.Drawing.Size(120, 66)
        Me.FlyoutPanelControl1.TabIndex = 0
        '
        'btnPcbVazgec
        '
        Me.btnPcbVazgec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPcbVazgec.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnPcbVazgec.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnPcbVazgec.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.btnPcbVazgec.Appearance.Options.UseBackColor = True
        Me.btnPcbVazgec.Appearance.Options.UseFont = True
        Me.btnPcbVazgec.Appearance.Options.UseForeColor = True
        Me.btnPcbVazgec.AppearancePressed.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPcbVazgec.AppearancePressed.Options.UseBackColor = True
        Me.btnPcbVazgec.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.btnPcbVazgec.Location = New System.Drawing.Point(-93, 310)
        Me.btnPcbVazgec.Name = "btnPcbVazgec"
        Me.btnPcbVazgec.Size = New System.Drawing.Size(200, 60)
        Me.btnPcbVazgec.TabIndex = 1
        Me.btnPcbVazgec.Text = "Ka&pat"
        '
        'pcbLira200
        '
        Me.pcbLira200.EditValue = My.Resources.Resources.lira_200
        Me.pcbLira200.Location = New System.Drawing.Point(216, 211)
        Me.pcbLira200.Name = "pcbLira200"
        Me.pcbLira200.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pcbLira200.Size = New System.Drawing.Size(200, 95)
        Me.pcbLira200.TabIndex = 0
        '
        'pcbLira100
        '
        Me.pcbLira100.EditValue = My.Resources.Resources.lira_100
        Me.pcbLira100.Location = New System.Drawing.Point(12, 211)
        Me.pcbLira100.Name = "pcbLira100"
        Me.pcbLira100.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pcbLira100.Size = New System.Drawing.Size(200, 95)
        Me.pcbLira100.TabIndex = 0
        '
        'pcbLira50
        '
        Me.pcbLira50.EditValue = My.Resources.Resources.lira_50
        Me.pcbLira50.Location = New System.Drawing.Point(216, 110)
        Me.pcbLira50.Name = "pcbLira50"
        Me.pcbLira50.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pcbLira50.Size = New System.Drawing.Size(200, 95)
        Me.pcbLira50.TabIndex = 0
        '
        'pcbLira20
        '
        Me.pcbLira20.EditValue = My.Resources.Resources.lira_20
        Me.pcbLira20.Location = New System.Drawing.Point(12, 110)
        Me.pcbLira20.Name = "pcbLira20"
        Me.pcbLira20.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pcbLira20.Size = New System.Drawing.Size(200, 95)
        Me.pcbLira20.TabIndex = 0
        '
        'pcbLira10
        '
        Me.pcbLira10.EditValue = My.Resources.Resources.lira_10
        Me.pcbLira10.Location = New System.Drawing.Point(216, 9)
        Me.pcbLira10.Name = "pcbLira10"
        Me.pcbLira10.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pcbLira10.Size = New System.Drawing.Size(200, 95)
        Me.pcbLira10.TabIndex = 0
        '
        'pcbLira5
        '
        Me.pcbLira5.EditValue = My.Resources.Resources.lira_5
        Me.pcbLira5.Location = New System.Drawing.Point(12, 9)
        Me.pcbLira5.Name = "pcbLira5"
        Me.pcbLira5.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pcbLira5.Size = New System.Drawing.Size(200, 95)
        Me.pcbLira5.TabIndex = 0
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox2.Location = New System.Drawing.Point(123, 161)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(557, 73)
        Me.TextBox2.TabIndex = 169
        '
        'Tsayi11
        '
        Me.Tsayi11.BackColor = System.Drawing.Color.Gainsboro
        Me.Tsayi11.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi11.ForeColor = System.Drawing.Color.DimGray
        Me.Tsayi11.Location = New System.Drawing.Point(352, 87)
        Me.Tsayi11.Name = "Tsayi11"
        Me.Tsayi11.Size = New System.Drawing.Size(159, 32)
        Me.Tsayi11.TabIndex = 154
        '
        'Tsayi10
        '
        Me.Tsayi10.BackColor = System.Drawing.Color.White
        Me.Tsayi10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi10.ForeColor = System.Drawing.Color.DimGray
        Me.Tsayi10.Location = New System.Drawing.Point(795, 223)
        Me.Tsayi10.Name = "Tsayi10"
        Me.Tsayi10.Size = New System.Drawing.Size(172, 39)
        Me.Tsayi10.TabIndex = 140
        '
        'Tsayi9
        '
        Me.Tsayi9.BackColor = System.Drawing.Color.Transparent
        Me.Tsayi9.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi9.ForeColor = System.Drawing.Color.DimGray
        Me.Tsayi9.Location = New System.Drawing.Point(350, 424)
        Me.Tsayi9.Name = "Tsayi9"
        Me.Tsayi9.Size = New System.Drawing.Size(297, 31)
        Me.Tsayi9.TabIndex = 136
        '
        'Tsayi8
        '
        Me.Tsayi8.BackColor = System.Drawing.Color.Gainsboro
        Me.Tsayi8.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi8.ForeColor = System.Drawing.Color.DimGray
        Me.Tsayi8.Location = New System.Drawing.Point(352, 54)
        Me.Tsayi8.Name = "Tsayi8"
        Me.Tsayi8.Size = New System.Drawing.Size(297, 32)
        Me.Tsayi8.TabIndex = 99
        '
        'Tsayi7
        '
        Me.Tsayi7.BackColor = System.Drawing.Color.Gainsboro
        Me.Tsayi7.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi7.ForeColor = System.Drawing.Color.DimGray
        Me.Tsayi7.Location = New System.Drawing.Point(352, 22)
        Me.Tsayi7.Name = "Tsayi7"
        Me.Tsayi7.Size = New System.Drawing.Size(297, 30)
        Me.Tsayi7.TabIndex = 98
        '
        'Tsayi4
        '
        Me.Tsayi4.BackColor = System.Drawing.Color.Transparent
        Me.Tsayi4.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi4.ForeColor = System.Drawing.Color.DimGray
        Me.Tsayi4.Location = New System.Drawing.Point(350, 391)
        Me.Tsayi4.Name = "Tsayi4"
        Me.Tsayi4.Size = New System.Drawing.Size(297, 30)
        Me.Tsayi4.TabIndex = 95
        '
        'Tsayi1
        '
        Me.Tsayi1.BackColor = System.Drawing.Color.Gainsboro
        Me.Tsayi1.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi1.ForeColor = System.Drawing.Color.DimGray
        Me.Tsayi1.Location = New System.Drawing.Point(355, 266)
        Me.Tsayi1.Name = "Tsayi1"
        Me.Tsayi1.Size = New System.Drawing.Size(185, 28)
        Me.Tsayi1.TabIndex = 92
        '
        'Tsayi6
        '
        Me.Tsayi6.BackColor = System.Drawing.Color.Transparent
        Me.Tsayi6.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi6.ForeColor = System.Drawing.Color.DimGray
        Me.Tsayi6.Location = New System.Drawing.Point(350, 457)
        Me.Tsayi6.Name = "Tsayi6"
        Me.Tsayi6.Size = New System.Drawing.Size(297, 30)
        Me.Tsayi6.TabIndex = 175
        '
        'EyazPanel7
        '
        Me.EyazPanel7.BackColor = System.Drawing.Color.Transparent
        Me.EyazPanel7.Controls.Add(Me.Tsayi7)
        Me.EyazPanel7.Controls.Add(Me.Tsayi8)
        Me.EyazPanel7.Controls.Add(Me.lblIndirim)
        Me.EyazPanel7.Controls.Add(Me.Tsayi11)
        Me.EyazPanel7.Controls.Add(Me.lblYuzdeArttir)
        Me.EyazPanel7.Controls.Add(Me.lblYuzdeEksilt)
        Me.EyazPanel7.Location = New System.Drawing.Point(-2, 492)
        Me.EyazPanel7.Name = "EyazPanel7"
        Me.EyazPanel7.Size = New System.Drawing.Size(688, 124)
        Me.EyazPanel7.TabIndex = 172
        '
        'lblIndirim
        '
        Me.lblIndirim.BackColor = System.Drawing.Color.Transparent
        Me.lblIndirim.Location = New System.Drawing.Point(650, 58)
        Me.lblIndirim.Name = "lblIndirim"
        Me.lblIndirim.Size = New System.Drawing.Size(35, 30)
        Me.lblIndirim.TabIndex = 197
        '
        'lblYuzdeArttir
        '
        Me.lblYuzdeArttir.BackColor = System.Drawing.Color.Transparent
        Me.lblYuzdeArttir.Location = New System.Drawing.Point(516, 88)
        Me.lblYuzdeArttir.Name = "lblYuzdeArttir"
        Me.lblYuzdeArttir.Size = New System.Drawing.Size(84, 31)
        Me.lblYuzdeArttir.TabIndex = 192
        '
        'lblYuzdeEksilt
        '
        Me.lblYuzdeEksilt.BackColor = System.Drawing.Color.Transparent
        Me.lblYuzdeEksilt.Location = New System.Drawing.Point(602, 88)
        Me.lblYuzdeEksilt.Name = "lblYuzdeEksilt"
        Me.lblYuzdeEksilt.Size = New System.Drawing.Size(80, 31)
        Me.lblYuzdeEksilt.TabIndex = 193
        '
        'lblMasa
        '
        Me.lblMasa.BackColor = System.Drawing.Color.Gainsboro
        Me.lblMasa.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblMasa.ForeColor = System.Drawing.Color.DimGray
        Me.lblMasa.Location = New System.Drawing.Point(868, 14)
        Me.lblMasa.Name = "lblMasa"
        Me.lblMasa.Size = New System.Drawing.Size(30, 37)
        Me.lblMasa.TabIndex = 180
        Me.lblMasa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMasa.Visible = False
        '
        'lblAdisyon
        '
        Me.lblAdisyon.BackColor = System.Drawing.Color.Gainsboro
        Me.lblAdisyon.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblAdisyon.ForeColor = System.Drawing.Color.DimGray
        Me.lblAdisyon.Location = New System.Drawing.Point(832, 14)
        Me.lblAdisyon.Name = "lblAdisyon"
        Me.lblAdisyon.Size = New System.Drawing.Size(30, 37)
        Me.lblAdisyon.TabIndex = 179
        Me.lblAdisyon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAdisyon.Visible = False
        '
        'btnCikis
        '
        Me.btnCikis.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.btnCikis.Appearance.Options.UseFont = True
        Me.btnCikis.Appearance.Options.UseForeColor = True
        Me.btnCikis.Appearance.Options.UseTextOptions = True
        Me.btnCikis.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.btnCikis.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.btnCikis.ImageOptions.Image = My.Resources.Resources.close_32x32
        Me.btnCikis.Location = New System.Drawing.Point(857, 573)
        Me.btnCikis.LookAndFeel.SkinName = "Lilian"
        Me.btnCikis.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(143, 85)
        Me.btnCikis.TabIndex = 183
        Me.btnCikis.Text = "Vazgeç"
        '
        'btnOnayla
        '
        Me.btnOnayla.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnOnayla.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.btnOnayla.Appearance.Options.UseFont = True
        Me.btnOnayla.Appearance.Options.UseForeColor = True
        Me.btnOnayla.Appearance.Options.UseTextOptions = True
        Me.btnOnayla.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.btnOnayla.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.btnOnayla.ImageOptions.Image = My.Resources.Resources.checkbox_32x32
        Me.btnOnayla.Location = New System.Drawing.Point(690, 573)
        Me.btnOnayla.LookAndFeel.SkinName = "Lilian"
        Me.btnOnayla.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnOnayla.Name = "btnOnayla"
        Me.btnOnayla.Size = New System.Drawing.Size(143, 85)
        Me.btnOnayla.TabIndex = 182
        Me.btnOnayla.Text = "Onayla"
        '
        'Klavyenumpadsiz1
        '
        Me.Klavyenumpadsiz1.BackColor = System.Drawing.Color.Transparent
        Me.Klavyenumpadsiz1.BackgroundImage = CType(resources.GetObject("Klavyenumpadsiz1.BackgroundImage"), System.Drawing.Image)
        Me.Klavyenumpadsiz1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Klavyenumpadsiz1.Location = New System.Drawing.Point(212, 96)
        Me.Klavyenumpadsiz1.Name = "Klavyenumpadsiz1"
        Me.Klavyenumpadsiz1.Size = New System.Drawing.Size(73, 67)
        Me.Klavyenumpadsiz1.TabIndex = 168
        Me.Klavyenumpadsiz1.Visible = False
        '
        'But_Klv1
        '
        Me.But_Klv1.BackColor = System.Drawing.Color.Transparent
        Me.But_Klv1.Location = New System.Drawing.Point(690, 267)
        Me.But_Klv1.Name = "But_Klv1"
        Me.But_Klv1.Size = New System.Drawing.Size(300, 300)
        Me.But_Klv1.TabIndex = 90
        '
        'lblNakit
        '
        Me.lblNakit.BackColor = System.Drawing.Color.Transparent
        Me.lblNakit.Font = New System.Drawing.Font("Tahoma", 11.25!)
        Me.lblNakit.ForeColor = System.Drawing.Color.DimGray
        Me.lblNakit.Location = New System.Drawing.Point(541, 267)
        Me.lblNakit.Name = "lblNakit"
        Me.lblNakit.Size = New System.Drawing.Size(137, 26)
        Me.lblNakit.TabIndex = 191
        Me.lblNakit.Text = "Nakit Tahsilat"
        Me.lblNakit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKK1
        '
        Me.lblKK1.BackColor = System.Drawing.Color.Transparent
        Me.lblKK1.Location = New System.Drawing.Point(648, 391)
        Me.lblKK1.Name = "lblKK1"
        Me.lblKK1.Size = New System.Drawing.Size(35, 28)
        Me.lblKK1.TabIndex = 194
        '
        'lblKK2
        '
        Me.lblKK2.BackColor = System.Drawing.Color.Transparent
        Me.lblKK2.Location = New System.Drawing.Point(648, 424)
        Me.lblKK2.Name = "lblKK2"
        Me.lblKK2.Size = New System.Drawing.Size(35, 28)
        Me.lblKK2.TabIndex = 195
        '
        'lblPuan
        '
        Me.lblPuan.BackColor = System.Drawing.Color.Transparent
        Me.lblPuan.Location = New System.Drawing.Point(648, 458)
        Me.lblPuan.Name = "lblPuan"
        Me.lblPuan.Size = New System.Drawing.Size(35, 28)
        Me.lblPuan.TabIndex = 196
        '
        'lblAcikHesap
        '
        Me.lblAcikHesap.BackColor = System.Drawing.Color.Transparent
        Me.lblAcikHesap.Location = New System.Drawing.Point(969, 223)
        Me.lblAcikHesap.Name = "lblAcikHesap"
        Me.lblAcikHesap.Size = New System.Drawing.Size(53, 45)
        Me.lblAcikHesap.TabIndex = 199
        '
        'lblParalar
        '
        Me.lblParalar.BackColor = System.Drawing.Color.Transparent
        Me.lblParalar.Location = New System.Drawing.Point(7, 265)
        Me.lblParalar.Name = "lblParalar"
        Me.lblParalar.Size = New System.Drawing.Size(116, 98)
        Me.lblParalar.TabIndex = 200
        '
        'RB_Fis
        '
        Me.RB_Fis.Checked = True
        Me.RB_Fis.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RB_Fis.ForeColor = System.Drawing.Color.DimGray
        Me.RB_Fis.Location = New System.Drawing.Point(350, 624)
        Me.RB_Fis.Name = "RB_Fis"
        Me.RB_Fis.Size = New System.Drawing.Size(165, 35)
        Me.RB_Fis.TabIndex = 202
        Me.RB_Fis.TabStop = True
        Me.RB_Fis.Text = "Satış Fişi"
        Me.RB_Fis.UseVisualStyleBackColor = True
        '
        'RB_Fatura
        '
        Me.RB_Fatura.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RB_Fatura.ForeColor = System.Drawing.Color.DimGray
        Me.RB_Fatura.Location = New System.Drawing.Point(533, 624)
        Me.RB_Fatura.Name = "RB_Fatura"
        Me.RB_Fatura.Size = New System.Drawing.Size(153, 34)
        Me.RB_Fatura.TabIndex = 201
        Me.RB_Fatura.Text = "Satış Faturası"
        Me.RB_Fatura.UseVisualStyleBackColor = True
        '
        'Tahsilat
        '
        Me.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseForeColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImageLayoutStore = System.Windows.Forms.ImageLayout.Tile
        Me.BackgroundImageStore = My.Resources.Resources.tahsilat
        Me.ClientSize = New System.Drawing.Size(1008, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.RB_Fis)
        Me.Controls.Add(Me.RB_Fatura)
        Me.Controls.Add(Me.lblParalar)
        Me.Controls.Add(Me.lblAcikHesap)
        Me.Controls.Add(Me.lblPuan)
        Me.Controls.Add(Me.lblKK2)
        Me.Controls.Add(Me.lblKK1)
        Me.Controls.Add(Me.lblNakit)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Tsayi6)
        Me.Controls.Add(Me.Tsayi1)
        Me.Controls.Add(Me.Tsayi4)
        Me.Controls.Add(Me.Tsayi9)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.btnCikis)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.btnOnayla)
        Me.Controls.Add(Me.L_Tutar)
        Me.Controls.Add(Me.L_Kalan)
        Me.Controls.Add(Me.L_Odenen)
        Me.Controls.Add(Me.lblMasa)
        Me.Controls.Add(Me.lblAdisyon)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Lbl_CariBakiye)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Tsayi10)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.But_Klv1)
        Me.Controls.Add(Me.Klavyenumpadsiz1)
        Me.Controls.Add(Me.FlyoutPanel1)
        Me.Controls.Add(Me.EyazPanel7)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.LookAndFeel.SkinName = "Office 2016 Colorful"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tahsilat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TelneVik Tahsilat"
        CType(Me.FlyoutPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlyoutPanel1.ResumeLayout(False)
        CType(Me.FlyoutPanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlyoutPanelControl1.ResumeLayout(False)
        CType(Me.pcbLira200.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbLira100.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbLira50.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbLira20.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbLira10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbLira5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EyazPanel7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
