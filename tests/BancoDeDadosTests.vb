Imports Update

''' <summary>The wizard's database steps against the SQL Server stand-in.</summary>
Public Class BancoDeDadosTests

    Private Const Conexoes As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@bd_conexoes.bak"
    Private Const BancoPadrao As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@banco.bak"

    Private Shared Sub Preparar()
        Dialogos.Limpar()
        Apagar("Conec_sql", "_loja")
        Funcoes.Versao_do_banco_de_dados = Nothing
    End Sub

    <Fact>
    Public Sub Servidor_e_este_computador_quando_a_instancia_responde()
        Using f As New FinalizarInstalacao
            Assert.True(f.VerificarSeEServidor())
            SemServidor(Sub() Assert.False(f.VerificarSeEServidor()))
        End Using
    End Sub

    <Fact>
    Public Sub Avancar_da_versao_define_a_senha_do_sa_nas_duas_versoes()
        For Each antiga In {False, True}
            SenhaDoSa("anterior")
            Dialogos.Rodar(Sub(d)
                               Using f = Assistente()
                                   f.tx_cnpj_do_cliente.Text = "12345678000190"
                                   Dialogos.Clicar(f.MetroButton5)
                                   Dialogos.Clicar(f.btn_marcar_sqlserver_2019)
                                   f.MetroCheckBox2.Checked = antiga
                                   Dialogos.Clicar(f.MetroTile8)
                                   Assert.Equal("Senha do sqlserver configurada", f.lbl_legenda.Text)
                                   Assert.True(f.Label7.Enabled)
                               End Using
                           End Sub)
            Assert.True(AbreComSa(SenhaDoSistema))
            Assert.False(AbreComSa("anterior"))
        Next
    End Sub

    <Fact>
    Public Sub Primeiro_passo_restaura_o_banco_de_conexoes_e_libera_o_segundo()
        Preparar()
        EscreverBackup(Conexoes, "Conec_sql", TabelaConexoes & "INSERT [dbo].[TB_CN] ([ID], [EMPRESA]) VALUES (1, N'Loja')")
        Dim d = Dialogos.Rodar(Sub(x)
                                   Using f = Assistente()
                                       Dialogos.Clicar(f.btn_marcar_sqlserver_2019)
                                       Dialogos.Clicar(f.Label7)
                                       Assert.True(f.Label6.Enabled)
                                   End Using
                               End Sub)
        Assert.Contains("Implantado com Sucesso", d.Textos.Single())
        Assert.Equal("Loja", Consultar("SELECT EMPRESA FROM TB_CN", "Conec_sql").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Segundo_passo_restaura_o_banco_padrao_com_os_nomes_logicos_do_backup()
        Preparar()
        EscreverBackup(BancoPadrao, "modelo", "CREATE TABLE [dbo].[CLIENTES]( [ID] [int] NOT NULL ) ON [PRIMARY]" & vbLf & "INSERT [dbo].[CLIENTES] ([ID]) VALUES (42)")
        Dim d = Dialogos.Rodar(Sub(x)
                                   Using f = Assistente()
                                       Dialogos.Clicar(f.btn_marcar_sqlserver_2019)
                                       f.txt_nome_do_banco_de_dados.Text = "loja"
                                       Dialogos.Clicar(f.Label6)
                                       Assert.True(f.btn_concluir_instalacao.Visible)
                                   End Using
                               End Sub)
        Assert.Contains("Implantado com Sucesso", d.Textos.Single())
        Assert.Equal(42L, CLng(Consultar("SELECT ID FROM CLIENTES", "_loja").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Segundo_passo_nao_substitui_banco_existente_e_avisa_backup_ou_versao_faltando()
        Preparar()
        Dim passo2 = Function(versao As Boolean) Dialogos.Rodar(Sub(x)
                                                                    Using f = Assistente()
                                                                        If versao Then Dialogos.Clicar(f.btn_marcar_sqlserver_2019)
                                                                        f.txt_nome_do_banco_de_dados.Text = "loja"
                                                                        Dialogos.Clicar(f.Label6)
                                                                    End Using
                                                                End Sub).Textos.Single()
        Assert.Contains("Versão do sqlserver incorreta", passo2(False))
        Assert.Contains("Banco de dados não localizado", passo2(True))

        Executar("CREATE DATABASE [_loja]")
        Executar("CREATE TABLE VENDAS (ID int)", "_loja")
        SenhaDoSa("SENHA_AQUI")
        EscreverBackup(BancoPadrao, "modelo", "")
        Assert.Contains("já existe", passo2(True))
        Assert.Equal(0, Consultar("SELECT * FROM VENDAS", "_loja").Rows.Count)
    End Sub

    <Fact>
    Public Sub Limpar_config_esvazia_a_tabela_de_conexoes()
        Preparar()
        SenhaDoSa("SENHA_AQUI")
        Executar("CREATE DATABASE [Conec_sql]")
        Executar(TabelaConexoes & "INSERT [dbo].[TB_CN] ([ID], [EMPRESA]) VALUES (1, N'Loja')", "Conec_sql")
        Dim d = Dialogos.Rodar(Sub(x)
                                   Using f = Assistente()
                                       Dialogos.Clicar(f.MetroTile5)
                                   End Using
                               End Sub)
        Assert.Empty(d.Textos)
        Assert.Equal(0, Consultar("SELECT * FROM TB_CN", "Conec_sql").Rows.Count)
    End Sub

End Class
