Module Padroes_mensagens
    Public Function _Erro(texto As String, Botao_Sim_Visivel As Boolean)

        Using msg = New Mensgem
            msg.Text = "INFORMAÇÃO!"
            msg.Texto.Text = texto
            If Botao_Sim_Visivel = True Then
                msg.ButaoSim.Visible = True
            Else
                msg.ButaoSim.Visible = False
            End If

            msg.ShowDialog()
        End Using

    End Function
    Public Function _Sucesso(texto As String, Botao_Sim_Visivel As Boolean)

        Using msg = New Mensgem
            msg.Text = "SUCESSO!"
            msg.Texto.Text = texto
            If Botao_Sim_Visivel = True Then
                msg.ButaoSim.Visible = True
            Else
                msg.ButaoSim.Visible = False
            End If

            msg.ShowDialog()
        End Using

    End Function
    Public Function _Pegunta(texto As String, Botao_Sim_Visivel As Boolean)

        Using msg = New Mensgem
            msg.Text = "PERUNTA!"
            msg.Texto.Text = texto
            If Botao_Sim_Visivel = True Then
                msg.ButaoSim.Visible = True
            Else
                msg.ButaoSim.Visible = False
            End If

            msg.ShowDialog()
        End Using

    End Function

End Module
