<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButKlv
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
        Me.btn7 = New Button()
        Me.btn8 = New Button()
        Me.btn9 = New Button()
        Me.btn4 = New Button()
        Me.btn5 = New Button()
        Me.btn6 = New Button()
        Me.btn1 = New Button()
        Me.btn2 = New Button()
        Me.btn3 = New Button()
        Me.btnAyrac = New Button()
        Me.btn0 = New Button()
        Me.btnGeri = New Button()
        Me.btnC = New Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33!))
        Me.TableLayoutPanel1.Controls.Add(Me.btn7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btn8, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btn9, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btn4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btn5, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btn6, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btn1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btn2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btn3, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAyrac, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btn0, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnGeri, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnC, 0, 4)
        Me.TableLayoutPanel1.SetColumnSpan(Me.btnC, 3)
        Me.TableLayoutPanel1.Dock = DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Size = New Size(300, 300)
        '
        'btn7
        '
        Me.btn7.Dock = DockStyle.Fill
        Me.btn7.Name = "btn7"
        Me.btn7.TabStop = False
        Me.btn7.Text = "7"
        '
        'btn8
        '
        Me.btn8.Dock = DockStyle.Fill
        Me.btn8.Name = "btn8"
        Me.btn8.TabStop = False
        Me.btn8.Text = "8"
        '
        'btn9
        '
        Me.btn9.Dock = DockStyle.Fill
        Me.btn9.Name = "btn9"
        Me.btn9.TabStop = False
        Me.btn9.Text = "9"
        '
        'btn4
        '
        Me.btn4.Dock = DockStyle.Fill
        Me.btn4.Name = "btn4"
        Me.btn4.TabStop = False
        Me.btn4.Text = "4"
        '
        'btn5
        '
        Me.btn5.Dock = DockStyle.Fill
        Me.btn5.Name = "btn5"
        Me.btn5.TabStop = False
        Me.btn5.Text = "5"
        '
        'btn6
        '
        Me.btn6.Dock = DockStyle.Fill
        Me.btn6.Name = "btn6"
        Me.btn6.TabStop = False
        Me.btn6.Text = "6"
        '
        'btn1
        '
        Me.btn1.Dock = DockStyle.Fill
        Me.btn1.Name = "btn1"
        Me.btn1.TabStop = False
        Me.btn1.Text = "1"
        '
        'btn2
        '
        Me.btn2.Dock = DockStyle.Fill
        Me.btn2.Name = "btn2"
        Me.btn2.TabStop = False
        Me.btn2.Text = "2"
        '
        'btn3
        '
        Me.btn3.Dock = DockStyle.Fill
        Me.btn3.Name = "btn3"
        Me.btn3.TabStop = False
        Me.btn3.Text = "3"
        '
        'btnAyrac
        '
        Me.btnAyrac.Dock = DockStyle.Fill
        Me.btnAyrac.Name = "btnAyrac"
        Me.btnAyrac.TabStop = False
        Me.btnAyrac.Text = "."
        '
        'btn0
        '
        Me.btn0.Dock = DockStyle.Fill
        Me.btn0.Name = "btn0"
        Me.btn0.TabStop = False
        Me.btn0.Text = "0"
        '
        'btnGeri
        '
        Me.btnGeri.Dock = DockStyle.Fill
        Me.btnGeri.Name = "btnGeri"
        Me.btnGeri.TabStop = False
        Me.btnGeri.Text = "<-"
        '
        'btnC
        '
        Me.btnC.Dock = DockStyle.Fill
        Me.btnC.Name = "btnC"
        Me.btnC.TabStop = False
        Me.btnC.Text = "C"
        '
        'ButKlv
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.TableLayoutPanel1.Font = New Font("Tahoma", 14.25!, FontStyle.Bold)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ButKlv"
        Me.Size = New Size(300, 300)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btn7 As Button
    Friend WithEvents btn8 As Button
    Friend WithEvents btn9 As Button
    Friend WithEvents btn4 As Button
    Friend WithEvents btn5 As Button
    Friend WithEvents btn6 As Button
    Friend WithEvents btn1 As Button
    Friend WithEvents btn2 As Button
    Friend WithEvents btn3 As Button
    Friend WithEvents btnAyrac As Button
    Friend WithEvents btn0 As Button
    Friend WithEvents btnGeri As Button
    Friend WithEvents btnC As Button

End Class
