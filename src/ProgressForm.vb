''' <summary>
''' Progress window shown while the selected e-mails and their attachments are exported.
''' </summary>
Public Class ProgressForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are Friend so that SaveAndMergeEmails can set the bar's range and value and the
    ''' label's text directly.
    ''' </summary>
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelNumberFile As System.Windows.Forms.Label

    Public Sub New()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabelNumberFile = New System.Windows.Forms.Label()
        ' Layout stays suspended until ResumeLayout(False) below, so the controls are placed
        ' without a layout pass after each change.
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 12)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(360, 23)
        ' With a step of 1, each PerformStep advances the bar by one, and the bar stops at its
        ' Maximum.
        Me.ProgressBar1.Step = 1
        '
        'LabelNumberFile
        '
        Me.LabelNumberFile.Location = New System.Drawing.Point(12, 44)
        Me.LabelNumberFile.Name = "LabelNumberFile"
        Me.LabelNumberFile.Size = New System.Drawing.Size(360, 20)
        '
        'ProgressForm
        '
        Me.ClientSize = New System.Drawing.Size(384, 76)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LabelNumberFile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "ProgressForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exportar Email para PDF"
        Me.ResumeLayout(False)
    End Sub

End Class
