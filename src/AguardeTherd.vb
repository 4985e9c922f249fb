' The "wait" window that Thred_Operacao shows while an operation runs.
Public Class AguardeTherd
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Aguarde"
        Me.ClientSize = New System.Drawing.Size(320, 90)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(New Label With {.Text = "Aguarde...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub

End Class
