''' <summary>
''' The form opened by the ribbon's "Registo-PD/PR" button.
''' </summary>
Public Class frmDigitalizacao
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Name = "frmDigitalizacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registo-PD/PR"
    End Sub

End Class
