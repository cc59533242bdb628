<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FTerazi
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
        Me.lblUrun = New Label()
        Me.txtDeger = New TextBox()
        Me.btnTamam = New DevExpress.XtraEditors.SimpleButton()
        Me.btnVazgec = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'lblUrun
        '
        Me.lblUrun.Font = New Font("Tahoma", 12.0!)
        Me.lblUrun.Location = New Point(12, 9)
        Me.lblUrun.Name = "lblUrun"
        Me.lblUrun.Size = New Size(360, 30)
        Me.lblUrun.TabIndex = 3
        Me.lblUrun.Tag = "0"
        Me.lblUrun.Text = "Ürün Barkodu"
        Me.lblUrun.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtDeger
        '
        Me.txtDeger.Font = New Font("Tahoma", 14.25!)
        Me.txtDeger.Location = New Point(12, 45)
        Me.txtDeger.Name = "txtDeger"
        Me.txtDeger.Size = New Size(360, 30)
        Me.txtDeger.TabIndex = 0
        '
        'btnTamam
        '
        Me.btnTamam.Location = New Point(12, 90)
        Me.btnTamam.Name = "btnTamam"
        Me.btnTamam.Size = New Size(110, 37)
        Me.btnTamam.TabIndex = 1
        Me.btnTamam.Text = "Tamam"
        '
        'btnVazgec
        '
        Me.btnVazgec.Location = New Point(262, 90)
        Me.btnVazgec.Name = "btnVazgec"
        Me.btnVazgec.Size = New Size(110, 37)
        Me.btnVazgec.TabIndex = 2
        Me.btnVazgec.Text = "Vazgeç"
        '
        'FTerazi
        '
        Me.AcceptButton = Me.btnTamam
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.CancelButton = Me.btnVazgec
        Me.ClientSize = New Size(384, 139)
        Me.Controls.Add(Me.lblUrun)
        Me.Controls.Add(Me.txtDeger)
        Me.Controls.Add(Me.btnTamam)
        Me.Controls.Add(Me.btnVazgec)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.Name = "FTerazi"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "Barkod / Terazi"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUrun As Label
    Friend WithEvents txtDeger As TextBox
    Friend WithEvents btnTamam As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnVazgec As DevExpress.XtraEditors.SimpleButton

End Class

