Partial Class Tahsilat
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents L_Kalan As Label
    Friend WithEvents L_Odenen As Label
    Friend WithEvents L_Tutar As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents But_Klv1 As ButKlv
    Friend WithEvents Tsayi1 As eyaz.Tsayi
    Friend WithEvents Tsayi4 As eyaz.Tsayi
    Friend WithEvents Tsayi7 As eyaz.Tsayi
    Friend WithEvents Tsayi8 As eyaz.Tsayi
    Friend WithEvents Label38 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Tsayi9 As eyaz.Tsayi
    Friend WithEvents Label46 As Label
    Friend WithEvents Tsayi10 As eyaz.Tsayi
    Friend WithEvents Label52 As Label
    Friend WithEvents Tsayi11 As eyaz.Tsayi
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Lbl_CariBakiye As Label
    Friend WithEvents FlyoutPanel1 As DevExpress.Utils.FlyoutPanel
    Friend WithEvents FlyoutPanelControl1 As DevExpress.Utils.FlyoutPanelControl
    Friend WithEvents btnPcbVazgec As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pcbLira200 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pcbLira100 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pcbLira50 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pcbLira20 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pcbLira10 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pcbLira5 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Klavyenumpadsiz1 As eyaz.eklavye
    Friend WithEvents TextBox2 As eyaz.Tmetin
    Friend WithEvents EyazPanel7 As eyaz.eyazPanel
    Friend WithEvents Tsayi6 As eyaz.Tsayi
    Friend WithEvents lblMasa As Label
    Friend WithEvents lblAdisyon As Label
    Friend WithEvents btnOnayla As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCikis As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblNakit As Label
    Friend WithEvents lblIndirim As Label
    Friend WithEvents lblPuan As Label
    Friend WithEvents lblKK2 As Label
    Friend WithEvents lblKK1 As Label
    Friend WithEvents lblYuzdeEksilt As Label
    Friend WithEvents lblYuzdeArttir As Label

End Class
