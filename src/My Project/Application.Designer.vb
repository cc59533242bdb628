Namespace My
    ' The program starts with FMain as its main form. The session (the database, the signed-in user
    ' and the printers' folder) comes from the terminal's settings before it opens.
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.AdisyonPOS.FMain
        End Sub

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            lannolix.B_SQL = My.Settings.VeriTabani
            lannolix.KUL.KOD = My.Settings.Kullanici
            lannolix.YAZICI_KLASOR = My.Settings.YaziciKlasoru
        End Sub
    End Class
End Namespace
