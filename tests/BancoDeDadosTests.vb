Imports Update

''' <summary>The wizard's database steps against the SQL Server stand-in.</summary>
Public Class BancoDeDadosTests

    Private Const Conexoes As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@bd_conexoes.bak"
    Private Const BancoPadrao As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@banco.bak"

    Private Shared Sub Preparar()
        Dialogos.Limpar()
        Apagar("Conec_sql", "_12345678000190_loja")
        Funcoes.Versao_do_banco_de_dados = Nothing
    End Sub

    <Fact>
    Public Sub Servidor_e_este_computador_quando_a_instancia_responde()
        Using f As New FinalizarInstalacao
            Assert.True(f.VerificarSeEServidor())
            SemServidor(Sub() Assert.False(f.VerificarSeEServidor()))
        End Using
        ' Without a local instance the wizard tries to rename this computer; outside a domain it goes on.
        SemServidor(Sub() Dialogos.Rodar(Sub(d)
                                             Using f = Assistente()
                                                 PrimeiroPainel(f, "12345678000190_loja")
                                                 Dialogos.Clicar(f.MetroTile2)
                                                 Assert.True(Dialogos.AoAlcance(f.MetroButton5))
                                             End Using
                                         End Sub))
    End Sub

    <Fact>
    Public Sub Avancar_da_versao_define_a_senha_do_sa_nas_duas_versoes()
        For Each antiga In {False, True}
            SenhaDoSa("anterior")
            Dialogos.Rodar(Sub(d)
                               Using f = AteOsBancos(versaoAntiga:=antiga)
                                   Assert.True(Dialogos.AoAlcance(f.Label7))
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
                                   Using f = AteOsBancos()
                                       Dialogos.Clicar(f.Label7)
                                       Assert.True(Dialogos.AoAlcance(f.Label6))
                                   End Using
                               End Sub)
        Assert.Contains("Implantado com Sucesso", d.Textos.Last())
        Assert.Equal("Loja", Consultar("SELECT EMPRESA FROM TB_CN", "Conec_sql").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Segundo_passo_restaura_o_banco_padrao_e_concluir_faz_do_proximo_inicio_uma_atualizacao()
        Preparar()
        EscreverBackup(Conexoes, "Conec_sql", TabelaConexoes)
        EscreverBackup(BancoPadrao, "modelo", "CREATE TABLE [dbo].[CLIENTES]( [ID] [int] NOT NULL ) ON [PRIMARY]" & vbLf & "INSERT [dbo].[CLIENTES] ([ID]) VALUES (42)")
        Dim d = Dialogos.Rodar(Sub(x)
                                   Using f = AteOsBancos()
                                       For Each passo As Control In {f.Label7, f.Label6, f.btn_concluir_instalacao}
                                           Dialogos.Clicar(passo)
                                       Next
                                       Assert.True(f.IsDisposed)
                                   End Using
                                   Using f As New frmMain
                                       f.Show()
                                       Assert.True(f.Timer2.Enabled)
                                       f.Timer2.Stop()
                                   End Using
                               End Sub)
        Assert.Contains("Instação concluida", d.Textos.Last())
        Assert.Equal(42L, CLng(Consultar("SELECT ID FROM CLIENTES", "_12345678000190_loja").Rows(0)(0)))
        Dim linhas = File.ReadAllText("C:\Allerel_Sistemas\SGV_Servidor\Servidor_sql_server.txt").Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal({"12345678000190_loja", Net.Dns.GetHostName()}, linhas)
    End Sub

    <Fact>
    Public Sub Modo_avancado_substitui_o_banco_pelo_backup_restaurado_e_libera_concluir()
        Preparar()
        Executar("CREATE DATABASE [_12345678000190_loja]")
        EscreverBackup(PastaDados & "Restori.bak", "_12345678000190_loja", "CREATE TABLE [dbo].[CLIENTES]( [ID] [int] NOT NULL ) ON [PRIMARY]" & vbLf & "INSERT [dbo].[CLIENTES] ([ID]) VALUES (9)")
        Dim d = Dialogos.Rodar(Sub(x)
                                   Using f = AteOsBancos()
                                       Dialogos.Clicar(f.MetroRadioButton1)
                                       Dialogos.Clicar(f.MetroRadioButton4)
                                       Assert.True(Dialogos.AoAlcance(f.btn_concluir_instalacao))
                                   End Using
                               End Sub)
        Assert.Equal("Banco de dados criado com sucesso!", d.Textos.Last())
        Assert.Equal(9L, CLng(Consultar("SELECT ID FROM CLIENTES", "_12345678000190_loja").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Segundo_passo_nao_substitui_banco_existente_e_avisa_backup_faltando()
        Preparar()
        Apagar("_12345678000190_padaria")
        EscreverBackup(Conexoes, "Conec_sql", TabelaConexoes)
        EscreverBackup(BancoPadrao, "modelo", "")
        Executar("CREATE DATABASE [_12345678000190_padaria]")
        Executar("CREATE TABLE PRODUTOS (ID int)" & vbLf & "INSERT INTO PRODUTOS (ID) VALUES (3)", "_12345678000190_padaria")
        Dim d = Dialogos.Rodar(Sub(x)
                                   Using f = AteOsBancos("12345678000190_padaria")
                                       Dialogos.Clicar(f.Label7)
                                       Dialogos.Clicar(f.Label6)
                                       Assert.Contains("{ _12345678000190_padaria } já existe", x.Textos.Last())
                                       Assert.True(Dialogos.AoAlcance(f.btn_concluir_instalacao))
                                   End Using
                                   File.Delete(BancoPadrao)
                                   Using f = AteOsBancos()
                                       Dialogos.Clicar(f.Label7)
                                       Dialogos.Clicar(f.Label6)
                                   End Using
                               End Sub)
        Assert.Contains("Banco de dados não localizado", d.Textos.Last())
        Assert.Equal(3, Consultar("SELECT ID FROM PRODUTOS", "_12345678000190_padaria").Rows(0)(0))
    End Sub

End Class
