Imports Update

''' <summary>The installation wizard's screens and choices, reached from its start as a user does.</summary>
Public Class AssistenteTests

    <Fact>
    Public Sub Clique_no_texto_de_ajuda_poe_o_foco_no_campo()
        Dialogos.Rodar(Sub(d)
                           Using f = Assistente()
                               For Each campo In {(f.Label21, f.txt_nome_fantasia), (f.Label22, f.tx_cnpj_do_cliente), (f.Label23, f.txt_nome_do_banco_de_dados)}
                                   Assert.False(Dialogos.AoAlcance(campo.Item2))
                                   Dialogos.Clicar(campo.Item1)
                                   Assert.False(campo.Item1.Visible)
                                   Assert.Same(campo.Item2, f.ActiveControl)
                               Next
                           End Using
                       End Sub)
    End Sub

    <Fact>
    Public Sub Versoes_2022_e_2025_sao_escolhidas_como_a_2019()
        Dialogos.Rodar(Sub(d)
                           Using f = Assistente()
                               PrimeiroPainel(f, "12345678000190_loja")
                               For Each passo As Control In {f.MetroTile2, f.MetroButton5, f.MetroTile4}
                                   Dialogos.Clicar(passo)
                               Next
                               For Each escolha In {(f.btn_marcar_sqlserver_2022, "2022"), (f.btn_marcar_versao_2025, "2025")}
                                   Dialogos.Clicar(escolha.Item1)
                                   Assert.Equal(escolha.Item2, Funcoes.Versao_do_banco_de_dados)
                                   Assert.Same(f.pictu_marcada_na_opcao.BackgroundImage, escolha.Item1.BackgroundImage)
                                   Assert.Same(f.pic_desmarcado.BackgroundImage, f.btn_marcar_sqlserver_2019.BackgroundImage)
                                   Assert.True(Dialogos.AoAlcance(f.MetroTile8))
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
                                           PrimeiroPainel(f, "12345678000190_loja")
                                           Assert.Equal(3, f.DataGridView1.Rows.Count)
                                           Assert.All(f.DataGridView1.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal("PENDENTE", r.Cells(1).Value))
                                           Dialogos.Clicar(f.MetroTile2)
                                           Assert.Equal(continuar, Dialogos.AoAlcance(f.MetroButton5))
                                       End Using
                                   End Sub, Function(texto) continuar OrElse Not texto.Contains("continuar mesmo assim"))
            Assert.Contains(d.Textos, Function(t) t.Contains("continuar mesmo assim"))
        Next
    End Sub

    <Fact>
    Public Sub Mensagem_longa_do_assistente_aparece_inteira()
        Dim inteira As New List(Of Boolean)
        Dim d = Dialogos.Rodar(Sub(x)
                                   x.ACadaTique = Sub()
                                                      For Each m In Application.OpenForms.OfType(Of Mensgem)()
                                                          inteira.Add(TextRenderer.MeasureText(m.Texto.Text, m.Texto.Font, New Size(m.Texto.Width, 0), TextFormatFlags.WordBreak).Height <= m.Texto.Height)
                                                      Next
                                                  End Sub
                                   Using f = Assistente()
                                       PrimeiroPainel(f, "loja")
                                       Dialogos.Clicar(f.MetroTile2)
                                   End Using
                               End Sub)
        Assert.Contains("O nome do banco de dados está incorreto", d.Textos.Last())
        Assert.All(inteira, Sub(i) Assert.True(i))
    End Sub

    <Fact>
    Public Sub Voltar_e_Cancelar_devolvem_o_primeiro_painel_inteiro()
        Dialogos.Rodar(Sub(d)
                           Using f = AteOsBancos()
                               Dialogos.Clicar(f.MetroTile10)
                               Dialogos.Clicar(f.MetroTile2)
                               Dialogos.Clicar(f.MetroTile6)
                               Dialogos.Clicar(f.rd_terminal)
                               Assert.True(Dialogos.AoAlcance(f.MetroTile2))
                               Assert.True(Dialogos.AoAlcance(f.btn_conectar_servidor))
                           End Using
                       End Sub)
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
                                   PrimeiroPainel(f, "12345678000190_loja")
                                   Dialogos.Clicar(f.MetroTile2)
                                   Dialogos.Clicar(f.MetroButton2)
                                   Assert.True(f.IsDisposed)
                               End Sub)
        Assert.Contains("Instação concluida", d.Textos.Last())
        Dim lnk = File.ReadAllBytes(atalho)
        Assert.Equal(&H4C, lnk(0))
        Assert.Contains("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR.exe", Text.Encoding.Unicode.GetString(lnk))
        InstalarTests.EsperarRastro("Allerel_SistemasGESTOR")
    End Sub

End Class
