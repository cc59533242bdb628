Imports lannolix

''' <summary>
''' The product browser: the product groups, the menus and one barcode button; a group shows its
''' products and a way back. Tips: G00 group, G3 product, G0 menu, G01 barcode, G1 back.
''' </summary>
Public Class ButPan

    ' "S" a product (stock id), "M" a menu (men_menu.a_id = men_menudet.a_id), "B" the barcode button (Id 0).
    Public Event X_Lannolix_Sec(ByVal Tur As String, ByVal Id As Long, ByVal Ad As String)

    Private ReadOnly Yazi As New Font("Tahoma", 10)
    ' The buttons of the page before, disposed at the next change (not inside their own click).
    Private Eskiler As New List(Of Control)

    Private Sub ButPan_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not DesignMode Then Gruplar()
    End Sub

    ' The first page: the groups, the menus and the barcode button.
    Private Sub Gruplar()
        Temizle()
        Dim dt As DataTable = SQL_TABLO("SELECT DISTINCT a_grup FROM " & KUL.tfrm & "stok WHERE a_grup <> '' ORDER BY a_grup", New Object() {})
        For i As Integer = 0 To dt.Rows.Count - 1
            Ekle("G00", NULA(dt, i, "a_grup"), i + 1)
        Next
        dt = SQL_TABLO("SELECT a_id, a_adi FROM " & KUL.tfrm & "men_menu ORDER BY a_adi", New Object() {})
        For i As Integer = 0 To dt.Rows.Count - 1
            Ekle("G0", NULA(dt, i, "a_adi"), NULN(dt, i, "a_id"))
        Next
        Ekle("G01", "Barkod", 0)
    End Sub

    ' A group's products, after the back button.
    Private Sub Urunler(ByVal Grup As String)
        Temizle()
        Ekle("G1", "<< Geri", 0)
        Dim dt As DataTable = SQL_TABLO("SELECT a_id, a_adi FROM " & KUL.tfrm & "stok WHERE a_grup = @0 ORDER BY a_adi", New Object() {Grup})
        For i As Integer = 0 To dt.Rows.Count - 1
            Ekle("G3", NULA(dt, i, "a_adi"), NULN(dt, i, "a_id"))
        Next
    End Sub

    Private Sub Temizle()
        For Each c As Control In Eskiler
            c.Dispose()
        Next
        Eskiler = FlowLayoutPanel1.Controls.Cast(Of Control).ToList
        FlowLayoutPanel1.Controls.Clear()
    End Sub

    Private Sub Ekle(ByVal Tip As String, ByVal Metin As String, ByVal Id As Long)
        Dim b As New pButton With {.Size = New Size(120, 60)}
        b.Yukle(Tip, Metin, Id, Yazi, Color.Empty, Color.Empty)
        AddHandler b.XLB_Click, AddressOf Dugme_Click
        FlowLayoutPanel1.Controls.Add(b)
    End Sub

    ' The sender is the pButton's inner Button1 or Label1, whose Tag is the Id.
    Private Sub Dugme_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim b As pButton = CType(CType(sender, Control).Parent, pButton)
        Dim Id As Long = CLng(CType(sender, Control).Tag)
        Select Case b.Tip
            Case "G00" : Urunler(b.Metin)
            Case "G1" : Gruplar()
            Case "G3" : RaiseEvent X_Lannolix_Sec("S", Id, b.Metin)
            Case "G0" : RaiseEvent X_Lannolix_Sec("M", Id, b.Metin)
            Case "G01" : RaiseEvent X_Lannolix_Sec("B", 0, b.Metin)
        End Select
    End Sub

End Class
