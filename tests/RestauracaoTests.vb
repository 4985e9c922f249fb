Imports System.Net
Imports Update

''' <summary>The client's cloud backup restored, and a terminal connecting to its server.</summary>
Public Class RestauracaoTests

    Private Const Cnpj As String = "12345678000190"
    Private Const Configuracao As String = "C:\Allerel_Sistemas\SGV_Servidor\Servidor_sql_server.txt"
    Private Shared ReadOnly Dados As String = Environment.GetEnvironmentVariable("WEBSTANDIN_DATA")

    ''' <summary>A backup of the client in the web stand-in: its file and its row in Executa_backup.</summary>
    Private Shared Sub Publicar(chave As String, conteudo As Byte())
        Dim nome = "loja_01122026_0930.gz"
        File.WriteAllBytes(Path.Combine(Dados, "Diretorio_de_backup", Cnpj, nome), conteudo)
        File.WriteAllText(Path.Combine(Dados, "Executa_backup.tsv"),
                          "ID" & vbTab & "cnpj_cliente" & vbTab & "data_backup" & vbTab & "nome_backup" & vbTab & "CHAVE_DE_RESTAURACAO" & vbTab & "situacao" & vbLf &
                          "1" & vbTab & Cnpj & vbTab & "2026-12-01" & vbTab & nome & vbTab & chave & vbTab & "OK" & vbLf)
    End Sub

    ''' <summary>A gzip of a backup whose logical names are not the database's.</summary>
    Private Shared Function BackupGz() As Byte()
        Dim arquivo = Path.GetTempFileName()
        EscreverBackup(arquivo, "modelo", "CREATE TABLE [dbo].[CLIENTES]( [ID] [int] NOT NULL ) ON [PRIMARY]" & vbLf & "INSERT [dbo].[CLIENTES] ([ID]) VALUES (7)")
        Return InstalarTests.Gz(File.ReadAllBytes(arquivo))
    End Function

    ''' <summary>"Restaurar dados agora" on the list; once the restore has told its end, "Sucesso! Fechar!" closes it.</summary>
    Private Shared Sub Restaurar(d As Dialogos, lista As frm_lista_backups)
        Dialogos.Clicar(lista.Button1)
        d.ACadaTique = Sub()
                           If d.Textos.Any(Function(t) t.Contains("Restaurado com sucesso") OrElse t.Contains("Erro")) AndAlso
                              Not Application.OpenForms.OfType(Of Mensgem).Any() AndAlso lista.Visible Then Dialogos.Clicar(lista.Button3)
                       End Sub
    End Sub

    <Fact>
    Public Sub Assistente_restaura_o_backup_do_cliente()
        Dialogos.Limpar()
        Apagar("Conec_sql", "_12345678000190loja", "_12345678000190_loja")
        EscreverBackup("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@bd_conexoes.bak", "Conec_sql", TabelaConexoes)
        Directory.CreateDirectory(Path.Combine(Dados, "Diretorio_de_backup", Cnpj))
        Publicar("12345678000190loja", BackupGz())
        Dim d = Dialogos.Rodar(Sub(x)
                                   x.AoMostrar = Sub(f) Restaurar(x, DirectCast(f, frm_lista_backups))
                                   Using f = AteOsBancos()
                                       Dialogos.Clicar(f.MetroRadioButton1)
                                       Dialogos.Clicar(f.Label7)
                                       Dialogos.Clicar(f.Label6)
                                       Assert.True(Dialogos.AoAlcance(f.btn_concluir_instalacao))
                                   End Using
                               End Sub)
        Assert.Contains(d.Textos, Function(t) t.Contains("Restaurado com sucesso"))
        Assert.Equal(7L, CLng(Consultar("SELECT ID FROM CLIENTES", "_12345678000190loja").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Restauracao_avisa_backup_que_nao_e_gzip_e_nome_que_o_servidor_recusa()
        Funcoes.Versao_do_banco_de_dados = "2019"
        Directory.CreateDirectory(Path.Combine(Dados, "Diretorio_de_backup", Cnpj))
        For Each caso In {("loja", Text.Encoding.UTF8.GetBytes("não é gzip"), "descompactar"), (New String("x"c, 130), BackupGz(), "too long")}
            Apagar("_loja")
            Publicar(caso.Item1, caso.Item2)
            Dim d = Dialogos.Rodar(Sub(x)
                                       x.AoMostrar = Sub(f) Restaurar(x, DirectCast(f, frm_lista_backups))
                                       Using lista As New frm_lista_backups With {.nome_banco_de_dados = caso.Item1, .cnpj_do_cliente = Cnpj}
                                           lista.ShowDialog()
                                       End Using
                                   End Sub)
            Assert.Contains(d.Textos, Function(t) t.Contains(caso.Item3))
            Assert.Empty(Consultar("SELECT name FROM sys.databases WHERE name LIKE '[_]%'").Rows)
        Next
    End Sub

    Private Shared Function Conectar(nomeFantasia As String) As Dialogos
        Return Dialogos.Rodar(Sub(x)
                                  Using f = Assistente()
                                      Dialogos.Clicar(f.rd_terminal)
                                      Dialogos.Digitar(f, f.Label23, "loja")
                                      Dialogos.Clicar(f.btn_conectar_servidor)
                                      Assert.Equal(nomeFantasia, f.txt_nome_fantasia.Text)
                                  End Using
                              End Sub)
    End Function

    <Fact>
    Public Sub Terminal_que_nao_se_conectou_nao_conclui()
        Dialogos.Limpar()
        Dim d = Dialogos.Rodar(Sub(x)
                                   Using f = Assistente()
                                       Dialogos.Clicar(f.rd_terminal)
                                       Dialogos.Digitar(f, f.Label22, Cnpj)
                                       Dialogos.Digitar(f, f.Label23, "loja")
                                       Dialogos.Clicar(f.MetroTile2)
                                       Assert.False(f.IsDisposed)
                                   End Using
                               End Sub)
        Assert.Equal("Configure o Terminal antes", d.Textos.Single())
    End Sub

    <Fact>
    Public Sub Terminal_conecta_ao_servidor_da_tabela_de_conexoes()
        Dialogos.Limpar()
        Apagar("Conec_sql", "_loja")
        Executar("CREATE DATABASE [_loja]")
        Executar("CREATE DATABASE [Conec_sql]")
        Executar(TabelaConexoes & "INSERT [dbo].[TB_CN] ([ID], [EMPRESA], [CNPJ], [SERVIDOR], [XML], [Nome_banco_de_dados]) VALUES (1, N'Loja', N'" & Cnpj & "', N'" & Dns.GetHostName() & "', N'C:&Allerel_Sistemas', N'loja')", "Conec_sql")
        SenhaDoSa(SenhaDoSistema)
        Assert.Contains("INSTÂNCIA CONECTADA", Conectar("Loja").Textos.Single())
        Assert.Equal({"loja", Dns.GetHostName()}, File.ReadAllText(Configuracao).Split({vbCrLf}, StringSplitOptions.None))
    End Sub

    <Fact>
    Public Sub Terminal_sem_conexoes_usa_o_arquivo_do_servidor_e_avisa_servidor_que_nao_responde()
        Apagar("Conec_sql", "_loja")
        Executar("CREATE DATABASE [_loja]")
        SenhaDoSa(SenhaDoSistema)
        ' A file without the server's line names no server, which is this computer's instance.
        For Each caso In {("loja" & vbCrLf & Dns.GetHostName(), "INSTÂNCIA CONECTADA"), ("loja" & vbCrLf & "servidor-inexistente.invalid", "NAO CONECTADO"), ("loja", "INSTÂNCIA CONECTADA")}
            Dialogos.Limpar()
            File.WriteAllText(Path.Combine(Dados, "downloads", "Servidor_sql_server.txt"), caso.Item1)
            Assert.Contains(Conectar("").Textos, Function(t) t.Contains(caso.Item2))
            Assert.Equal(caso.Item1, File.ReadAllText(Configuracao))
        Next
    End Sub

End Class
