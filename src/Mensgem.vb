Public Class Mensgem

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
