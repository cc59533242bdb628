' Designer half of a DevExpress form declaring two labels, two radio buttons and two extra fields,
' whose Dispose releases the designer component container before base disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Tahsilat
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal and only when the container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so base cleanup still happens if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblAcikHesap As Label
    Friend WithEvents lblParalar As Label
    Friend WithEvents RB_Fis As RadioButton
    Friend WithEvents RB_Fatura As RadioButton

    Public Tekrar As Boolean
    Private GELEN As DataTable

End Class
