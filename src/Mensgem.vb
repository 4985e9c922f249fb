Public Class Mensgem

    ' The dialog grows to show the whole text.
    Private Sub Mensgem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim altura = TextRenderer.MeasureText(Texto.Text, Texto.Font, New Size(Texto.Width, 0), TextFormatFlags.WordBreak).Height
        If altura > Texto.Height Then Height += altura - Texto.Height
    End Sub

    ' Sim answers yes and the other button no; Funcoes.RESPOSTA keeps the answer for the caller.
    Private Sub ButaoSim_Click(sender As Object, e As EventArgs) Handles ButaoSim.Click
        RESPOSTA = True
        Me.Close()
    End Sub

    Private Sub ButaoNao_Click(sender As Object, e As EventArgs) Handles ButaoNao.Click
        RESPOSTA = False
        Me.Close()
    End Sub

End Class
