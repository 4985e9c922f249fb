Imports System.IO
Imports System.Net.Http
Imports Ionic.Zip
Imports Newtonsoft.Json.Linq
Imports MetroFramework
Partial Public Class frmMain
    Inherits Form

    Private Async Function Baixar_nova_atualizacao_vps() As Task


        Funcoes.MatarProcessos("Allerel_SistemasGESTOR_DAV")
        Funcoes.MatarProcessos("Allerel_SistemasGESTOR_NFCE")
        Funcoes.MatarProcessos("Allerel_SistemasGESTOR")
        Funcoes.MatarProcessos("Allerel_Sistemas_Cloud_Driver")
        Funcoes.MatarProcessos("Monitor_MDe")
        Funcoes.MatarProcessos("TFORCA_DE_VENDAS")
        Funcoes.MatarProcessos("TFESTOQUE")
        Funcoes.MatarProcessos("TFINANCEIRO")
        Funcoes.MatarProcessos("TPESSOAS")
        Funcoes.MatarProcessos("TPRINT")
        Funcoes.MatarProcessos("TNFCE")


        If File.Exists("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.Zip") Then
            File.Delete("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.Zip")
        End If

        Confirmar_ou_criarPasta("C:\Allerel_Sistemas\Atualizador")

        lbl_legenda_operacao.Text = "Baixando arquivo.."
        lbl_legenda_operacao.Refresh()

        Dim Caminho_pasta = ""
        Caminho_pasta = Path.Combine(Path.GetTempPath())

        Dim destino As String = Caminho_pasta + "ARQUIVOS2021.zip"
        If File.Exists(destino) Then File.Delete(destino)

        Tipo_de_download = "atualizar"
        Await Baixar_arquivos_nova_atualizacao_vps()

    End Function
    Private Async Function Baixar_arquivos_nova_atualizacao_vps() As Task
        Try
            Dim destino As String = ""
            destino = Path.Combine(Path.GetTempPath(), "ARQUIVOS2021.zip")
            Dim url As String = "http://www.updates-server.example/uploads/ARQUIVOS2021.zip"
            Await BaixarArquivoComProgresso(url, destino, pgbarDownload)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Downloads url into destino showing progress on this form; a partial file resumes with a
    ''' Range request. A whole file goes to INSTALAR, as the "atualizar" download did.
    ''' </summary>
    Private Async Function BaixarArquivoComProgresso(url As String, destino As String, barra As ProgressBar) As Task
        Try
            Dim arquivoExistenteLength As Long = 0
            If File.Exists(destino) Then
                arquivoExistenteLength = New FileInfo(destino).Length
            End If

            Using client As New HttpClient
                client.Timeout = TimeSpan.FromMinutes(30)
                If arquivoExistenteLength > 0 Then
                    client.DefaultRequestHeaders.Range = New Headers.RangeHeaderValue(arquivoExistenteLength, Nothing)
                End If

                Using response = Await client.GetAsync(url, HttpCompletionOption.ResponseHeadersRead)
                    response.EnsureSuccessStatusCode()

                    Dim totalBytes = response.Content.Headers.ContentLength
                    Dim totalArquivoSize As Long = -1
                    If Not IsNothing(totalBytes) Then
                        totalArquivoSize = CType(totalBytes, Long) + arquivoExistenteLength
                    End If
                    lbl_tamanho_arquivo.Text = Math.Round((totalArquivoSize / 1024) / 1024, 2) & " MB"
                    lbl_tamanho_arquivo.Refresh()

                    Using contentStream = Await response.Content.ReadAsStreamAsync,
                          arquivo As New FileStream(destino, FileMode.Append, FileAccess.Write, FileShare.None)
                        Dim buffer(8192) As Byte
                        Dim bytesLidos As Int32
                        Dim totalBaixado As Long = arquivoExistenteLength
                        Dim ultimaAtualizacao As DateTime = DateTime.Now
                        Dim bytesBaixadosUltimoSegundo As Long = 0

                        barra.Minimum = 0
                        barra.Maximum = 100
                        Do
                            bytesLidos = Await contentStream.ReadAsync(buffer, 0, buffer.Length)
                            If bytesLidos = 0 Then Exit Do
                            Await arquivo.WriteAsync(buffer, 0, bytesLidos)
                            totalBaixado += bytesLidos
                            bytesBaixadosUltimoSegundo += bytesLidos

                            If (DateTime.Now - ultimaAtualizacao).TotalMilliseconds >= 500 Then
                                Dim velocidadeMbs As Double = (bytesBaixadosUltimoSegundo / 1024 / 1024) / (DateTime.Now - ultimaAtualizacao).TotalSeconds
                                lbl_velocidade_down.Text = Math.Round(velocidadeMbs, 2) & " MB/s"
                                lbl_velocidade_down.Refresh()
                                ultimaAtualizacao = DateTime.Now
                                bytesBaixadosUltimoSegundo = 0
                            End If

                            If totalArquivoSize > 0 Then
                                Dim porcentagem As Integer = Math.Min(CInt((totalBaixado * 100) / totalArquivoSize), 100)
                                barra.Value = porcentagem
                                lbl_percentagem.Text = porcentagem & "%"
                                lbl_percentagem.Refresh()
                                lbl_tamanho_baixado.Text = Math.Round((totalBaixado / 1024) / 1024, 2) & " MB"
                                lbl_tamanho_baixado.Refresh()
                                Application.DoEvents()
                            End If
                        Loop
                    End Using
                End Using
            End Using

            If lbl_percentagem.Text = "100%" Then
                Dim frmInstalar As New Update.INSTALAR
                frmInstalar.DOWNLOAD_AUTOMATICO = True
                frmInstalar.InstalarServidor = False
                frmInstalar.Destino_do_arquivo_de_update1 = destino
                frmInstalar.ShowDialog()
            Else
                MessageBox.Show("❌ erro ao efetuar donwload. tente novamentne: ", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("❌ Download interrompido: " & ex.Message & vbCrLf & "O progresso será retomado automaticamente ao reiniciar.", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

End Class
