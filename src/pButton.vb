''' <summary>
''' A user control that pairs a label and a button, tags both with the same Id and re-raises clicks
''' from either one as XLB_Click. The first Yukle overload applies the caller's font, colours and
''' background image to both controls and leaves the label's visibility as it is. The second
''' overload picks colours from the Tip code, hides the label and shows the text on a flat button.
''' Both overloads store Tip and Metin for callers to read back.
''' </summary>
Public Class pButton

    ''' <summary>
    ''' Handlers get the original sender, so they can read its Tag to find the Id of whichever
    ''' control was clicked.
    ''' </summary>
    Public Event XLB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Private TipKodu As String
    Private Txt As String
    Public Property Tip() As String
        Get
            Return TipKodu
        End Get
        Set(ByVal value As String)
            TipKodu = value
        End Set
    End Property
    Public Property Metin() As String
        Get
            Return Txt
        End Get
        Set(ByVal value As String)
            Txt = value
        End Set
    End Property
    Public Sub Yukle(ByVal Tip As String, ByVal Text As String, ByVal Id As Integer, ByVal font As System.Drawing.Font, ByVal BackColor As Drawing.Color, ByVal ForeColor As Drawing.Color, ByVal image As System.Drawing.Image, ByVal imageLayout As System.Windows.Forms.ImageLayout)
        Me.Tip = Tip
        Me.Metin = Text
        Label1.Text = Text
        Label1.Tag = Id
        Label1.Font = font
        Label1.BackColor = BackColor
        Label1.ForeColor = ForeColor

        Button1.Tag = Id
        Button1.BackgroundImageLayout = imageLayout
        Button1.BackgroundImage = image
        Button1.BackColor = Drawing.Color.White
        Button1.BackColor = BackColor
        Button1.ForeColor = ForeColor
    End Sub
    Public Sub Yukle(ByVal Tip As String, ByVal Text As String, ByVal Id As Integer, ByVal font As System.Drawing.Font, ByVal BackColor As Drawing.Color, ByVal ForeColor As Drawing.Color)
        Me.Tip = Tip
        Me.Metin = Text
        ' A known code replaces the caller's colours but keeps the caller's font; for example,
        ' "G3" gives OliveDrab on White. Any other code gives SeaShell on Black and also replaces
        ' the font with Tahoma 10 regular.
        Select Case Tip
            Case "G0" : BackColor = Color.IndianRed : ForeColor = Color.White
            Case "G00" : BackColor = Color.SteelBlue : ForeColor = Color.White
            Case "G01" : BackColor = Color.FromArgb(100, 100, 100) : ForeColor = Color.White
            Case "G1" : BackColor = Color.DarkGray : ForeColor = Color.White
            Case "G2" : BackColor = Color.SteelBlue : ForeColor = Color.Beige
            Case "G3" : BackColor = Color.OliveDrab : ForeColor = Color.White
            Case Else
                BackColor = Color.SeaShell
                ForeColor = Color.Black
                font = New Drawing.Font("Tahoma", 10, FontStyle.Regular)
        End Select
        Label1.Text = Text
        Label1.Tag = Id
        Label1.Font = font
        Label1.BackColor = BackColor
        Label1.ForeColor = ForeColor
        Label1.Visible = False

        Button1.Tag = Id
        Button1.Text = Text
        Button1.BackColor = BackColor
        Button1.ForeColor = ForeColor
        ' With the hover colour equal to the back colour, the flat button keeps its colour while
        ' the mouse is over it.
        Button1.FlatAppearance.MouseOverBackColor = BackColor
        Button1.Font = font
        Button1.FlatStyle = FlatStyle.Flat
        Button1.UseVisualStyleBackColor = True
    End Sub
    ''' <summary>
    ''' This one handler serves both controls, so a click on either raises XLB_Click once.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click, Button1.Click
        RaiseEvent XLB_Click(sender, e)
    End Sub

End Class
