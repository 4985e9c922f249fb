<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Mensgem
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Texto = New System.Windows.Forms.Label()
        Me.ButaoSim = New System.Windows.Forms.Button()
        Me.ButaoNao = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Texto
        '
        Me.Texto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Texto.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Texto.Location = New System.Drawing.Point(12, 12)
        Me.Texto.Name = "Texto"
        Me.Texto.Size = New System.Drawing.Size(476, 150)
        Me.Texto.TabIndex = 0
        Me.Texto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButaoSim
        '
        Me.ButaoSim.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButaoSim.Location = New System.Drawing.Point(282, 172)
        Me.ButaoSim.Name = "ButaoSim"
        Me.ButaoSim.Size = New System.Drawing.Size(100, 34)
        Me.ButaoSim.TabIndex = 1
        Me.ButaoSim.Text = "Sim"
        '
        'ButaoNao
        '
        Me.ButaoNao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButaoNao.Location = New System.Drawing.Point(388, 172)
        Me.ButaoNao.Name = "ButaoNao"
        Me.ButaoNao.Size = New System.Drawing.Size(100, 34)
        Me.ButaoNao.TabIndex = 2
        Me.ButaoNao.Text = "OK"
        '
        'Mensgem
        '
        Me.ClientSize = New System.Drawing.Size(500, 218)
        Me.Controls.Add(Me.Texto)
        Me.Controls.Add(Me.ButaoSim)
        Me.Controls.Add(Me.ButaoNao)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Mensgem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Texto As Label
    Friend WithEvents ButaoSim As Button
    Friend WithEvents ButaoNao As Button
End Class
