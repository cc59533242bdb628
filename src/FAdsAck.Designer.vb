<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAdsAck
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FAdsAck))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnAra = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCikis = New DevExpress.XtraEditors.SimpleButton()
        Me.btnKaydet = New DevExpress.XtraEditors.SimpleButton()
        Me.Eklavye1 = New lannolix.eklavye()
        Me.txtAck = New AdisyonPOS.ApText()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnAra)
        Me.Panel1.Controls.Add(Me.btnCikis)
        Me.Panel1.Controls.Add(Me.btnKaydet)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 538)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 46)
        Me.Panel1.TabIndex = 0
        '
        'btnAra
        '
        Me.btnAra.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnAra.Appearance.ForeColor = System.Drawing.Color.Black
        Me.btnAra.Appearance.Options.UseFont = True
        Me.btnAra.Appearance.Options.UseForeColor = True
        Me.btnAra.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnAra.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAra.ImageOptions.Image = My.Resources.Resources.delete
        Me.btnAra.Location = New System.Drawing.Point(119, 6)
        Me.btnAra.LookAndFeel.SkinName = "Lilian"
        Me.btnAra.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnAra.Name = "btnAra"
        Me.btnAra.Size = New System.Drawing.Size(110, 37)
        Me.btnAra.TabIndex = 55
        Me.btnAra.Text = "Temizle"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCikis.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.Appearance.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Appearance.Options.UseFont = True
        Me.btnCikis.Appearance.Options.UseForeColor = True
        Me.btnCikis.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnCikis.ImageOptions.Image = My.Resources.Resources.close_32x32
        Me.btnCikis.Location = New System.Drawing.Point(878, 3)
        Me.btnCikis.LookAndFeel.SkinName = "Lilian"
        Me.btnCikis.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(110, 37)
        Me.btnCikis.TabIndex = 54
        Me.btnCikis.Text = "Çıkış"
        '
        'btnKaydet
        '
        Me.btnKaydet.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.Appearance.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Appearance.Options.UseFont = True
        Me.btnKaydet.Appearance.Options.UseForeColor = True
        Me.btnKaydet.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnKaydet.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnKaydet.ImageOptions.Image = My.Resources.Resources.save_32x32
        Me.btnKaydet.Location = New System.Drawing.Point(3, 6)
        Me.btnKaydet.LookAndFeel.SkinName = "Lilian"
        Me.btnKaydet.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(110, 37)
        Me.btnKaydet.TabIndex = 53
        Me.btnKaydet.Text = "Kaydet"
        '
        'Eklavye1
        '
        Me.Eklavye1.BackColor = System.Drawing.Color.Transparent
        Me.Eklavye1.BackgroundImage = CType(resources.GetObject("Eklavye1.BackgroundImage"), System.Drawing.Image)
        Me.Eklavye1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Eklavye1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Eklavye1.Location = New System.Drawing.Point(0, 210)
        Me.Eklavye1.Name = "Eklavye1"
        Me.Eklavye1.Size = New System.Drawing.Size(1000, 328)
        Me.Eklavye1.TabIndex = 1
        '
        'txtAck
        '
        Me.txtAck.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAck.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAck.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtAck.ForeColor = System.Drawing.Color.DimGray
        Me.txtAck.Location = New System.Drawing.Point(0, 0)
        Me.txtAck.MaxLength = 500
        Me.txtAck.Multiline = True
        Me.txtAck.Name = "txtAck"
        Me.txtAck.Size = New System.Drawing.Size(1000, 210)
        Me.txtAck.TabIndex = 2
        '
        'FAdsAck
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 584)
        Me.Controls.Add(Me.txtAck)
        Me.Controls.Add(Me.Eklavye1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FAdsAck"
        Me.Text = "Adisyon Mesajı"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Eklavye1 As lannolix.eklavye
    Friend WithEvents txtAck As ApText
    Friend WithEvents btnAra As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCikis As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnKaydet As DevExpress.XtraEditors.SimpleButton
End Class
