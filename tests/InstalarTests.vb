Imports System.IO.Compression
Imports Update

Public Class InstalarTests

    Public Shared ReadOnly Rastro As String = Path.Combine(Path.GetTempPath(), "erp-trace-tests.log")

    Public Shared Function Gz(texto As Byte()) As Byte()
        Using saida As New MemoryStream
            Using z As New GZipStream(saida, CompressionMode.Compress)
                z.Write(texto, 0, texto.Length)
            End Using
            Return saida.ToArray()
        End Using
    End Function

    ''' <summary>A package as the update server serves it: a zip of .gz files, one per entry.</summary>
    Public Shared Sub CriarPacote(zip As String, arquivos As Dictionary(Of String, Byte()))
        Using a = ZipFile.Open(zip, ZipArchiveMode.Create)
            For Each item In arquivos
                Using s = a.CreateEntry(item.Key).Open()
                    Dim dados = Gz(item.Value)
                    s.Write(dados, 0, dados.Length)
                End Using
            Next
        End Using
    End Sub

    Public Shared Function ConteudoDoPacote() As Dictionary(Of String, Byte())
        Dim pasta = AppDomain.CurrentDomain.BaseDirectory
        Return New Dictionary(Of String, Byte()) From {
            {"Allerel_SistemasGESTOR.exe.gz", File.ReadAllBytes(Path.Combine(pasta, "Allerel_SistemasGESTOR.exe"))},
            {"UpdateBanco.exe.gz", File.ReadAllBytes(Path.Combine(pasta, "UpdateBanco.exe"))},
            {"Update.exe.gz", Text.Encoding.UTF8.GetBytes("novo atualizador")},
            {"Modulos.dll.gz", Text.Encoding.UTF8.GetBytes("biblioteca")},
            {"Logo.jpg.gz", Text.Encoding.UTF8.GetBytes("imagem")},
            {"Vendas.rpt.gz", Text.Encoding.UTF8.GetBytes("relatorio")},
            {"../Fora.dll.gz", Text.Encoding.UTF8.GetBytes("fora da pasta")}}
    End Function

    Public Shared Sub EsperarRastro(ParamArray programas As String())
        Dim limite = DateTime.Now.AddSeconds(30)
        Do
            Dim linhas = If(File.Exists(Rastro), File.ReadAllLines(Rastro), {})
            If programas.All(Function(p) linhas.Any(Function(l) l.StartsWith(p & vbTab))) Then Return
            Assert.True(DateTime.Now < limite, "não iniciou: " & String.Join(", ", programas))
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    <Fact>
    Public Sub Instalar_descompacta_cada_arquivo_na_pasta_do_seu_tipo_e_inicia_o_sistema()
        Dialogos.Limpar()
        Environment.SetEnvironmentVariable("ERP_TRACE", Rastro)
        File.Delete(Rastro)
        Dim zip = Path.Combine(Path.GetTempPath(), "pacote-teste.zip")
        File.Delete(zip)
        CriarPacote(zip, ConteudoDoPacote())

        Dialogos.Rodar(Sub(d)
                           Using f As New INSTALAR
                               f.Destino_do_arquivo_de_update1 = zip
                               f.Executa()
                           End Using
                       End Sub)

        Dim erp = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\"
        Assert.Equal("biblioteca", File.ReadAllText(erp & "Modulos.dll"))
        Assert.Equal("imagem", File.ReadAllText(erp & "Pub\Logo.jpg"))
        Assert.Equal("relatorio", File.ReadAllText(erp & "Relatorios\Vendas.rpt"))
        Assert.True(File.Exists("C:\Allerel_Sistemas\Atualizador\Update.exe.gz"))
        Assert.False(File.Exists(erp & "Update.exe"))
        Assert.False(File.Exists("C:\Allerel_Sistemas\Fora.dll.gz"))
        EsperarRastro("UpdateBanco", "Allerel_SistemasGESTOR")
    End Sub

End Class
