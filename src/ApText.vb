' The project's text box (FAdsAck.txtAck, FMain.ApText1): a plain TextBox.
Public Class ApText
    Inherits TextBox
End Class
