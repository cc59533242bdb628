<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xpmasa
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.TableLayoutPanel1 = New TableLayoutPanel()
        Me.Label_ustsol = New Label()
        Me.Label_ustsag = New Label()
        Me.LABEL_masa = New Label()
        Me.xp_bilgi = New Label()
        Me.Label_altsol = New Label()
        Me.Label_altsag = New Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label_ustsol, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_ustsag, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LABEL_masa, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.xp_bilgi, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_altsol, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_altsag, 1, 3)
        Me.TableLayoutPanel1.SetColumnSpan(Me.LABEL_masa, 2)
        Me.TableLayoutPanel1.SetColumnSpan(Me.xp_bilgi, 2)
        Me.TableLayoutPanel1.Dock = DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Size = New Size(120, 90)
        '
        'Label_ustsol
        '
        Me.Label_ustsol.BackColor = Color.Transparent
        Me.Label_ustsol.Dock = DockStyle.Fill
        Me.Label_ustsol.Name = "Label_ustsol"
        Me.Label_ustsol.TextAlign = ContentAlignment.TopLeft
        '
        'Label_ustsag
        '
        Me.Label_ustsag.BackColor = Color.Transparent
        Me.Label_ustsag.Dock = DockStyle.Fill
        Me.Label_ustsag.Name = "Label_ustsag"
        Me.Label_ustsag.TextAlign = ContentAlignment.TopRight
        '
        'LABEL_masa
        '
        Me.LABEL_masa.BackColor = Color.Transparent
        Me.LABEL_masa.Dock = DockStyle.Fill
        Me.LABEL_masa.Font = New Font("Tahoma", 9.75!, FontStyle.Bold)
        Me.LABEL_masa.Name = "LABEL_masa"
        Me.LABEL_masa.TextAlign = ContentAlignment.MiddleCenter
        '
        'xp_bilgi
        '
        Me.xp_bilgi.BackColor = Color.Transparent
        Me.xp_bilgi.Dock = DockStyle.Fill
        Me.xp_bilgi.Name = "xp_bilgi"
        Me.xp_bilgi.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label_altsol
        '
        Me.Label_altsol.BackColor = Color.Transparent
        Me.Label_altsol.Dock = DockStyle.Fill
        Me.Label_altsol.Name = "Label_altsol"
        Me.Label_altsol.TextAlign = ContentAlignment.BottomLeft
        '
        'Label_altsag
        '
        Me.Label_altsag.BackColor = Color.Transparent
        Me.Label_altsag.Dock = DockStyle.Fill
        Me.Label_altsag.Name = "Label_altsag"
        Me.Label_altsag.TextAlign = ContentAlignment.BottomRight
        '
        'xpmasa
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.BackColor = Color.White
        Me.BorderStyle = BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "xpmasa"
        Me.Size = New Size(120, 90)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label_ustsol As Label
    Friend WithEvents Label_ustsag As Label
    Friend WithEvents LABEL_masa As Label
    Friend WithEvents xp_bilgi As Label
    Friend WithEvents Label_altsol As Label
    Friend WithEvents Label_altsag As Label

End Class
