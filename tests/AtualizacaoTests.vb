Imports System.Reflection
Imports Update

Public Class AtualizacaoTests

    Private Shared ReadOnly Dados As String = Environment.GetEnvironmentVariable("WEBSTANDIN_DATA")
    Private Shared ReadOnly Pacote As String = Path.Combine(Dados, "uploads", "ARQUIVOS2021.zip")

    Private Shared Sub Preparar()
        Dialogos.Limpar()
        Environment.SetEnvironmentVariable("ERP_TRACE", InstalarTests.Rastro)
        File.Delete(InstalarTests.Rastro)
        File.Delete(Path.Combine(Path.GetTempPath(), "ARQUIVOS2021.zip"))
    End Sub

    <Fact>
    Public Sub Atualizacao_baixa_o_pacote_com_progresso_instala_e_inicia_o_sistema()
        Preparar()
        File.WriteAllText("C:\Allerel_Sistemas\SGV_Servidor\Servidor_sql_server.txt", "loja" & vbCrLf & "SERVIDOR")
        Dim progresso As New List(Of String)
        Dialogos.Rodar(Sub(d)
                           Dim f As New frmMain
                           AddHandler f.lbl_percentagem.TextChanged, Sub() progresso.Add(f.lbl_percentagem.Text)
                           ' INSTALAR ends the program with Application.Exit, which closes every form.
                           f.Show()
                           Do Until Application.OpenForms.Count = 0
                               Application.DoEvents()
                               Threading.Thread.Sleep(10)
                           Loop
                       End Sub, aoMostrar:=Sub(f) Return)
        Assert.Equal("100%", progresso.Last())
        Assert.True(File.Exists("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\ErpComum.dll"))
        InstalarTests.EsperarRastro("UpdateBanco", "Allerel_SistemasGESTOR")
    End Sub

    <Fact>
    Public Sub Download_interrompido_continua_do_ponto_em_que_parou()
        Preparar()
        Dim inteiro = File.ReadAllBytes(Pacote)
        Dim destino = Path.Combine(Path.GetTempPath(), "ARQUIVOS2021.zip")
        File.WriteAllBytes(destino, inteiro.Take(inteiro.Length \ 2).ToArray())
        Dialogos.Rodar(Sub(d)
                           Using f As New frmMain
                               Dim baixar = GetType(frmMain).GetMethod("BaixarArquivoComProgresso", BindingFlags.NonPublic Or BindingFlags.Instance)
                               Dim tarefa = DirectCast(baixar.Invoke(f, {"http://www.updates-server.example/uploads/ARQUIVOS2021.zip", destino, f.pgbarDownload}), Task)
                               Do Until tarefa.IsCompleted
                                   Application.DoEvents()
                                   Threading.Thread.Sleep(10)
                               Loop
                           End Using
                       End Sub, aoMostrar:=Sub(f) Return)
        Assert.Equal(inteiro, File.ReadAllBytes(destino))
    End Sub

    <Fact>
    Public Sub Lista_os_backups_do_cnpj_em_ordem_de_ID()
        File.WriteAllText(Path.Combine(Dados, "Executa_backup.tsv"),
            "ID" & vbTab & "cnpj_cliente" & vbTab & "data_backup" & vbTab & "nome_backup" & vbTab & "CHAVE_DE_RESTAURACAO" & vbTab & "situacao" & vbLf &
            "7" & vbTab & "12345678000190" & vbTab & "2026-12-01" & vbTab & "loja_01122026_0930.gz" & vbTab & "loja" & vbTab & "OK" & vbLf &
            "3" & vbTab & "12345678000190" & vbTab & "2026-11-01" & vbTab & "loja_01112026_0800.gz" & vbTab & "loja" & vbTab & "OK" & vbLf &
            "5" & vbTab & "12345678000190" & vbTab & "2026-11-15" & vbTab & "outra_15112026_0800.gz" & vbTab & "outra" & vbTab & "OK" & vbLf)
        Using f As New frm_lista_backups
            Dim tabela = f.Localizar_backup_disponiveis("12.345.678/0001-90", "loja")
            Assert.Equal({"3", "7"}, tabela.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ID"))))
            Assert.Equal("loja_01112026_0800.gz", tabela.Rows(0)("nome_backup"))
            Assert.Null(f.Localizar_backup_disponiveis("99999999000199", "loja"))
        End Using
    End Sub

End Class
