Imports Update

''' <summary>The installation wizard's choices and its two ways of finishing.</summary>
Public Class AssistenteTests

    <Fact>
    Public Sub Versoes_2022_e_2025_sao_escolhidas_como_a_2019()
        Dialogos.Rodar(Sub(d)
                           Using f = Assistente()
                               For Each escolha In {(f.btn_marcar_sqlserver_2022, "2022"), (f.btn_marcar_versao_2025, "2025")}
                                   Dialogos.Clicar(escolha.Item1)
                                   Assert.Equal(escolha.Item2, Funcoes.Versao_do_banco_de_dados)
                                   Assert.Same(f.pictu_marcada_na_opcao.BackgroundImage, escolha.Item1.BackgroundImage)
                                   Assert.Same(f.pic_desmarcado.BackgroundImage, f.btn_marcar_sqlserver_2019.BackgroundImage)
                                   Assert.True(f.MetroTile8.Visible)
                               Next
                               Assert.Same(f.pic_desmarcado.BackgroundImage, f.btn_marcar_sqlserver_2022.BackgroundImage)
                           End Using
                       End Sub)
    End Sub

    <Fact>
    Public Sub Lista_de_configuracoes_pendentes_so_avanca_se_o_usuario_confirmar()
        For Each continuar In {False, True}
            Dim d = Dialogos.Rodar(Sub(x)
                                       Using f = Assistente()
                                           f.rd_servidor.Checked = True
                                           Assert.Equal(3, f.DataGridView1.Rows.Count)
                                           Assert.All(f.DataGridView1.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal("PENDENTE", r.Cells(1).Value))
                                           f.txt_nome_fantasia.Text = "Loja"
                                           f.tx_cnpj_do_cliente.Text = "12345678000190"
                                           f.txt_nome_do_banco_de_dados.Text = "12345678000190_loja"
                                           Dim largura = f.MetroPanel1.Width
                                           Dialogos.Clicar(f.MetroTile2)
                                           Assert.Equal(If(continuar, 978, largura), f.MetroPanel1.Width)
                                       End Using
                                   End Sub, Function(texto) continuar OrElse Not texto.Contains("continuar mesmo assim"))
            Assert.Contains(d.Textos, Function(t) t.Contains("continuar mesmo assim"))
        Next
    End Sub

    <Fact>
    Public Sub Concluir_instalacao_grava_o_arquivo_e_o_proximo_inicio_e_atualizacao()
        Dialogos.Limpar()
        Dialogos.Rodar(Sub(d)
                           Using f = Assistente()
                               f.txt_nome_do_banco_de_dados.Text = "loja"
                               Dialogos.Clicar(f.btn_concluir_instalacao)
                           End Using
                           Using f As New frmMain
                               f.Show()
                               Assert.True(f.Timer2.Enabled)
                               f.Timer2.Stop()
                           End Using
                       End Sub)
        Dim linhas = File.ReadAllText("C:\Allerel_Sistemas\SGV_Servidor\Servidor_sql_server.txt").Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal({"loja", Net.Dns.GetHostName()}, linhas)
    End Sub

    <Fact>
    Public Sub Terminal_conclui_com_atalho_na_area_de_trabalho_e_inicia_o_sistema()
        Dialogos.Limpar()
        Environment.SetEnvironmentVariable("ERP_TRACE", InstalarTests.Rastro)
        File.Delete(InstalarTests.Rastro)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Allerel_SistemasGESTOR.exe"), "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR.exe")
        Dim atalho = Environment.GetEnvironmentVariable("USERPROFILE") & "\Desktop\Allerel Sistemas GESTOR.lnk"
        If File.Exists(atalho) Then File.Delete(atalho)
        Dim d = Dialogos.Rodar(Sub(x)
                                   Dim f = Assistente()
                                   Dialogos.Clicar(f.MetroButton2)
                                   Assert.True(f.IsDisposed)
                               End Sub)
        Assert.Contains("Instação concluida", d.Textos.Single())
        Dim lnk = File.ReadAllBytes(atalho)
        Assert.Equal(&H4C, lnk(0))
        Assert.Contains("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR.exe", Text.Encoding.Unicode.GetString(lnk))
        InstalarTests.EsperarRastro("Allerel_SistemasGESTOR")
    End Sub

End Class
