Imports Update

Public Class InicioTests

    <Fact>
    Public Sub Inicio_escolhe_instalacao_ou_atualizacao_pelo_arquivo_de_configuracao()
        Dialogos.Limpar()
        Dim abriu As Form = Nothing
        Dialogos.Rodar(Sub(d)
                           Using f As New frmMain
                               f.Show()
                               Assert.True(f.Button7.Visible)
                               Assert.False(f.Timer2.Enabled)
                               Assert.Equal("=) Instalação do Sistema", f.Label5.Text)
                               Dialogos.Clicar(f.Button7)
                           End Using
                       End Sub, aoMostrar:=Sub(f)
                                               abriu = f
                                               f.Close()
                                           End Sub)
        Assert.IsType(Of FinalizarInstalacao)(abriu)

        File.WriteAllText("C:\Allerel_Sistemas\SGV_Servidor\Servidor_sql_server.txt", "loja" & vbCrLf & "SERVIDOR")
        Dialogos.Rodar(Sub(d)
                           Using f As New frmMain
                               f.Show()
                               Assert.False(f.Button7.Visible)
                               Assert.True(f.Timer2.Enabled)
                               Assert.Equal("Iniciar Atualização", f.lbl_legenda_operacao.Text)
                               f.Timer2.Stop()
                           End Using
                       End Sub)
    End Sub

    <Fact>
    Public Sub Mensagem_Sim_responde_verdadeiro_e_o_outro_botao_falso()
        For Each sim In {True, False}
            Dim d = Dialogos.Rodar(Sub(x) _Pergunta("Deseja continuar?", True), Function(texto) sim)
            Assert.Equal(sim, Funcoes.RESPOSTA)
            Assert.Equal("Deseja continuar?", d.Textos.Single())
        Next
    End Sub

End Class
