' FMain: the start, the venues, opening a bill and filling it (issue 4), and the rules they rest on.
Public Class FMainTests

    <Fact>
    Public Sub Baslangic_MekanDugmeleri()
        Veritabani()
        Using F = Ana()
            Assert.Equal({"Salon", "Bahçe", "TUMU", "PAKETLER"}, F.pnlMekanlar.Controls.Cast(Of Control).Select(Function(c) c.Text).ToArray)
            Assert.True(demo_mod)
            Assert.Equal("Ali", F.LblKullanici.Text)
        End Using
    End Sub
End Class
