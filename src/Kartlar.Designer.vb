<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kartlar
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstKart = New ListBox()
        Me.Panel1 = New Panel()
        Me.btnSec = New DevExpress.XtraEditors.SimpleButton()
        Me.btnVazgec = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstKart
        '
        Me.lstKart.Dock = DockStyle.Fill
        Me.lstKart.Font = New Font("Tahoma", 12.0!)
        Me.lstKart.IntegralHeight = False
        Me.lstKart.Name = "lstKart"
        Me.lstKart.Size = New Size(400, 354)
        Me.lstKart.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSec)
        Me.Panel1.Controls.Add(Me.btnVazgec)
        Me.Panel1.Dock = DockStyle.Bottom
        Me.Panel1.Location = New Point(0, 354)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New Size(400, 46)
        Me.Panel1.TabIndex = 1
        '
        'btnSec
        '
        Me.btnSec.Location = New Point(3, 5)
        Me.btnSec.Name = "btnSec"
        Me.btnSec.Size = New Size(110, 37)
        Me.btnSec.TabIndex = 0
        Me.btnSec.Text = "Seç"
        '
        'btnVazgec
        '
        Me.btnVazgec.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Right), AnchorStyles)
        Me.btnVazgec.Location = New Point(287, 5)
        Me.btnVazgec.Name = "btnVazgec"
        Me.btnVazgec.Size = New Size(110, 37)
        Me.btnVazgec.TabIndex = 1
        Me.btnVazgec.Text = "Vazgeç"
        '
        'Kartlar
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.CancelButton = Me.btnVazgec
        Me.ClientSize = New Size(400, 400)
        Me.Controls.Add(Me.lstKart)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Kartlar"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "Seçiniz"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstKart As ListBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnSec As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnVazgec As DevExpress.XtraEditors.SimpleButton

End Class
