Imports System.Diagnostics.Eventing
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.ServiceProcess
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub Iniciar_atualizacao()
        lbl_legenda_operacao.Visible = True
        Deletar_arquivo_pasta()

        If Nova_Instalacao = True Then
            lbl_legenda_operacao.Text = "Verificando banco de conexões. aguarde!..."
            lbl_legenda_operacao.Refresh()
            Dim tem_uma_conexao As Boolean = False
            If Testar_conexao_conect() = False Then
                tem_uma_conexao = True
            End If
            lbl_legenda_operacao.Text = "Confirmando patas ...."
            lbl_legenda_operacao.Refresh()
            Confirmar_ou_criarPasta("C:\Allerel_Sistemas\Atualizador\")
            Confirmar_ou_criarPasta("C:\Allerel_Sistemas\SGV_Servidor")
            Confirmar_ou_criarPasta("C:\INSTALAR")
            'baixar os aquivos conforme o banco.
            DefineTratamentoEventos_instalacao()
            LimparDados()
            pgbarDownload.Value = 0
            pgbarDownload.Refresh()
            tempoInicio = DateTime.Now.Ticks() ' Armazena o tempo inicial
            If File.Exists("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@bd_conexoes.bak") = False And tem_uma_conexao = True Then
                lbl_legenda_operacao.Text = "Baixando db_conexoes...Aguarde!"
                lbl_legenda_operacao.Refresh()
                Try
                    Dim web As HttpWebRequest = WebRequest.Create("https://www.update-server.example/CLOUD_CNPJ_LISTA/00000000000000.php")
                    web.ContentType = "application/json"
                    web.Method = "POST"
                    Using streamWriter As New StreamWriter(web.GetRequestStream())
                        streamWriter.Write("SELECT * FROM Seguranca_ftp WHERE Username <> ''")
                    End Using
                    ' Faz a requisição
                    Using response As HttpWebResponse = web.GetResponse()
                        If response.StatusCode = HttpStatusCode.OK Then
                            Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                                Dim jsonResponse As String = reader.ReadToEnd()
                                ' Verifique a resposta antes de desserializar
                                If Not String.IsNullOrEmpty(jsonResponse) AndAlso jsonResponse.Length > 2 Then
                                    Dim ftpData = Newtonsoft.Json.JsonConvert.DeserializeObject(Of List(Of Object))(jsonResponse)
                                    For Each data As Object In ftpData
                                        Dim ftpServer As String = data("ServerName").ToString()
                                        Dim user As String = data("Username").ToString()
                                        Dim pass As String = data("Password").ToString()
                                        Dim port As String = data("FtpPort").ToString()
                                    Next
                                End If
                            End Using
                        Else
                            MessageBox.Show("Erro ao obter a resposta do servidor. Status: " & response.StatusCode)
                        End If
                    End Using
                Catch ex As WebException
                    Dim webEx As WebException = CType(ex, WebException)
                    Dim response As HttpWebResponse = CType(webEx.Response, HttpWebResponse)
                    Dim errorText As String = ""
                    If response IsNot Nothing Then
                        Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                            errorText = reader.ReadToEnd()
                        End Using
                        MessageBox.Show("Erro na requisição HTTP: " & webEx.Message & vbCrLf & "Status: " & response.StatusCode & vbCrLf & "Detalhes: " & errorText)
                    Else
                        MessageBox.Show("Erro na requisição HTTP: " & webEx.Message)
                    End If
                    Console.WriteLine("Erro na requisição HTTP: " & webEx.Message & vbCrLf & "Detalhes: " & webEx.StackTrace)
                Catch ex As Exception
                    MessageBox.Show("Erro geral: " & ex.Message & vbCrLf & "Detalhes: " & ex.StackTrace)
                    If ex.InnerException IsNot Nothing Then
                        MessageBox.Show("Erro interno: " & ex.InnerException.Message & vbCrLf & "Detalhes internos: " & ex.InnerException.StackTrace)
                    End If
                End Try
                lbl_legenda_operacao.Text = "Baixando db_conexoes...Aguarde!"
                lbl_legenda_operacao.Refresh()
                Tipo_de_download = "bd_conexoes"
                Download_novo_arquivo_de_atualizacao()
            End If
            If File.Exists("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@banco.bak") Then
                Dim finalize As New FinalizarInstalacao()
                finalize.Desativar_botoes()
                finalize.ShowDialog()
            Else
                Try
                    Dim web As HttpWebRequest = WebRequest.Create("https://www.update-server.example/CLOUD_CNPJ_LISTA/00000000000000.php")
                    web.ContentType = "application/json"
                    web.Method = "POST"
                    Using streamWriter As New StreamWriter(web.GetRequestStream())
                        streamWriter.Write("SELECT * FROM Seguranca_ftp WHERE Username <> ''")
                    End Using
                    ' Faz a requisição
                    Using response As HttpWebResponse = web.GetResponse()
                        If response.StatusCode = HttpStatusCode.OK Then
                            Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                                Dim jsonResponse As String = reader.ReadToEnd()
                                ' Verifique a resposta antes de desserializar
                                If Not String.IsNullOrEmpty(jsonResponse) AndAlso jsonResponse.Length > 2 Then
                                    Dim ftpData = Newtonsoft.Json.JsonConvert.DeserializeObject(Of List(Of Object))(jsonResponse)
                                    For Each data As Object In ftpData
                                        Dim ftpServer As String = data("ServerName").ToString()
                                        Dim user As String = data("Username").ToString()
                                        Dim pass As String = data("Password").ToString()
                                        Dim port As String = data("FtpPort").ToString()
                                    Next
                                End If
                            End Using
                        Else
                            MessageBox.Show("Erro ao obter a resposta do servidor. Status: " & response.StatusCode)
                        End If
                    End Using
                Catch ex As WebException
                    Dim webEx As WebException = CType(ex, WebException)
                    Dim response As HttpWebResponse = CType(webEx.Response, HttpWebResponse)
                    Dim errorText As String = ""
                    If response IsNot Nothing Then
                        Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                            errorText = reader.ReadToEnd()
                        End Using
                        MessageBox.Show("Erro na requisição HTTP: " & webEx.Message & vbCrLf & "Status: " & response.StatusCode & vbCrLf & "Detalhes: " & errorText)
                    Else
                        MessageBox.Show("Erro na requisição HTTP: " & webEx.Message)
                    End If
                    Console.WriteLine("Erro na requisição HTTP: " & webEx.Message & vbCrLf & "Detalhes: " & webEx.StackTrace)
                Catch ex As Exception
                    MessageBox.Show("Erro geral: " & ex.Message & vbCrLf & "Detalhes: " & ex.StackTrace)
                    If ex.InnerException IsNot Nothing Then
                        MessageBox.Show("Erro interno: " & ex.InnerException.Message & vbCrLf & "Detalhes internos: " & ex.InnerException.StackTrace)
                    End If
                End Try
                lbl_legenda_operacao.Text = "Baixando Data base..."
                lbl_legenda_operacao.Refresh()
                Tipo_de_download = "@banco.bak"
                Download_novo_arquivo_de_atualizacao()
            End If
        Else
            lbl_legenda_operacao.Text = "Baixando Atualizações..."
            lbl_legenda_operacao.Refresh()
            Tipo_de_download = "nova atuaizacao"
            Baixar_nova_atualizacao()
        End If
    End Sub
    Private Function Baixar_arquivo_do_banco_de_dados()
        Try
            ' Definindo a URL para baixar o arquivo do banco de dados
            Dim urlBanco As String = "http://203.0.113.10/Atualizacoes_sistema/banco.gz"
            ' Definindo o caminho local para salvar o arquivo
            Dim arquivoLocalBanco As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\banco.gz"
            ' Baixando o arquivo do banco de dados de forma assíncrona
            client.DownloadFileAsync(New Uri(urlBanco), arquivoLocalBanco)
        Catch ex As Exception
            MessageBox.Show("Erro no download: " & ex.Message)
        End Try
    End Function
    Private Function Baixar_arquivo_do_banco_de_dados_de_conexoes()
        Try
            ' Definindo a URL para baixar o arquivo do banco de dados
            Dim urlBanco As String = "http://203.0.113.10/Atualizacoes_sistema/bd_conexoes.gz"
            ' Definindo o caminho local para salvar o arquivo
            Dim arquivoLocalBanco As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\banco.gz"
            client.DownloadFile(New Uri(urlBanco), arquivoLocalBanco)
        Catch ex As Exception
            MessageBox.Show("Erro no download: " & ex.Message)
        End Try
    End Function
    Private Sub client_DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs) Handles client.DownloadProgressChanged
        pgbarDownload.Value = e.ProgressPercentage
    End Sub
    Function Descompactar_arquivo_gz(arquivoOrigem As String, arquivoDestino As String)
        Try
            streamFonte = New FileStream(arquivoOrigem, FileMode.Open, FileAccess.Read)
            streamDestino = New FileStream(arquivoDestino, FileMode.Create, FileAccess.Write)
            streamDescompactado = New GZipStream(streamFonte, CompressionMode.Decompress, True)

            Dim buffer(4096) As Byte
            Dim bytesRead As Integer

            Do
                bytesRead = streamDescompactado.Read(buffer, 0, 4096)
                If bytesRead = 0 Then Exit Do
                streamDestino.Write(buffer, 0, bytesRead)
            Loop
            Return True
        Catch
        Finally
            If streamFonte IsNot Nothing Then streamFonte.Close()
            If streamDescompactado IsNot Nothing Then streamDescompactado.Close()
            If streamDestino IsNot Nothing Then streamDestino.Close()
        End Try
    End Function

    Private Function Baixar_nova_atualizacao()
        MatarProcessos("Allerel_SistemasGESTOR_DAV")
        MatarProcessos("Allerel_SistemasGESTOR_NFCE")
        MatarProcessos("Allerel_SistemasGESTOR")
        MatarProcessos("Allerel_Sistemas_Cloud_Driver")
        MatarProcessos("Monitor_MDe")
        MatarProcessos("TFORCA_DE_VENDAS")
        MatarProcessos("TFESTOQUE")
        MatarProcessos("TFINANCEIRO")
        MatarProcessos("TPESSOAS")
        MatarProcessos("TPRINT")
        MatarProcessos("TNFCE")
        If File.Exists("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.Zip") Then
            File.Delete("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.Zip")
        End If
        Confirmar_ou_criarPasta("C:\Allerel_Sistemas\Atualizador")
        lbl_legenda_operacao.Text = "Obtendo autoriação no servidor..."
        lbl_legenda_operacao.Refresh()
        Dim ftpUser As String = ""
        Dim ftpPass As String = ""
        Try

            ' Criando a solicitação HTTP
            Dim web As HttpWebRequest = WebRequest.Create("https://www.update-server.example/CLOUD_CNPJ_LISTA/00000000000000.php")
            web.ContentType = "application/json"
            web.Method = "POST"
            ' Escrevendo o corpo da requisição
            Using streamWriter As New StreamWriter(web.GetRequestStream())
                streamWriter.Write("SELECT * FROM Seguranca_ftp WHERE Username <> ''")
            End Using
            ' Faz a requisição
            Using response As HttpWebResponse = web.GetResponse()
                If response.StatusCode = HttpStatusCode.OK Then
                    Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                        Dim jsonResponse As String = reader.ReadToEnd()
                        ' Verifique a resposta antes de desserializar
                        If Not String.IsNullOrEmpty(jsonResponse) AndAlso jsonResponse.Length > 2 Then
                            Dim ftpData = Newtonsoft.Json.JsonConvert.DeserializeObject(Of List(Of Object))(jsonResponse)
                            For Each data As Object In ftpData
                                Dim ftpServer As String = data("ServerName")
                                ftpUser = data("Username")
                                ftpPass = data("Password")
                                Dim ftpPort As String = data("FtpPort")
                            Next
                        End If
                    End Using
                End If
            End Using
        Catch ex As Exception
            MsgBox("erro ao conectar o fpt. tente mais tarde" & vbCrLf & ex.Message)
            Application.Exit()
        End Try
        If ftpUser <> "" And ftpPass <> "" Then
            lbl_legenda_operacao.Text = "Obtendo informações do arquivo..."
            lbl_legenda_operacao.Refresh()
            pgbarDownload.Minimum = 0
            pgbarDownload.Maximum = 100
            Try
                fileSize = GetFileSize("https://www.update-server.example/GESOR_Updates/ARQUIVOS2021.zip")
                lbl_tamanho.Text = FormatFileSize(fileSize)
                lbl_tamanho.Refresh()
            Catch ex As Exception

            End Try
            lbl_legenda_operacao.Text = "Baixando arquivo.."
            lbl_legenda_operacao.Refresh()
            Download_novo_arquivo_de_atualizacao()
        End If
    End Function
    Private Function GetFileSize(url As String) As Long
        Dim fileSize As Long = 0
        Dim request As HttpWebRequest = WebRequest.Create(url)
        request.Method = "HEAD"
        Using response As HttpWebResponse = request.GetResponse()
            fileSize = response.ContentLength
        End Using
        Return fileSize
    End Function

    Private Function FormatFileSize(bytes As Long) As String
        If bytes >= 1073741824 Then
            Return String.Format("{0:0.00} GB", bytes / 1073741824.0)
        ElseIf bytes >= 1048576 Then
            Return String.Format("{0:0.00} MB", bytes / 1048576.0)
        ElseIf bytes >= 1024 Then
            Return String.Format("{0:0.00} KB", bytes / 1024.0)
        Else
            Return String.Format("{0} bytes", bytes)
        End If
    End Function

    Private Sub WebClient_DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        Try
            pgbarDownload.Value = e.ProgressPercentage
            bytesReceived = e.BytesReceived
            ' Calcula a velocidade em megabits por segundo (Mbps)
            Dim elapsedTime As TimeSpan = DateTime.Now - downloadStartTime
            Dim currentSpeed As Double = (e.BytesReceived * 8 / 1000000) / elapsedTime.TotalSeconds
            Dim currentMediaSpeed As Double = (bytesReceived * 8 / 1000000) / elapsedTime.TotalSeconds
            lbl_velocidade_down.Text = String.Format("{0:0.00} Mbps", currentSpeed)
            lblvelocidadmedia.Text = String.Format("{0:0.00} Mbps", currentMediaSpeed)
            If pgbarDownload.Value >= 100 Then
                Download_Terminou = True
            End If
        Catch ex As Exception
            MsgBox("Não foi possível baixar o arquivo: " & ex.Message)
            Application.Exit()
        End Try
    End Sub

    Private Sub WebClient_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        Try
            If Download_Terminou Then
                If Tipo_de_download = "nova atuaizacao" Then
                    Dim port As New INSTALAR()
                    port.DOWNLOAD_AUTOMATICO = True
                    port.InstalarServidor = False
                    port.NOVA_INSTALACAO = False
                    port.Destino_do_arquivo_de_update1 = Destino_do_arquivo_de_update
                    port.ShowDialog()
                End If
                If Tipo_de_download = "@banco.bak" Then
                    Dim finalize As New FinalizarInstalacao()
                    finalize.Destino_do_arquivo_de_update1 = Destino_do_arquivo_de_update
                    finalize.Desativar_botoes()
                    finalize.ShowDialog()
                End If
                If Tipo_de_download = "@bd_conexoes.bak" Then
                    Dim finalize As New FinalizarInstalacao()
                    finalize.Destino_do_arquivo_de_update1 = Destino_do_arquivo_de_update
                    finalize.Desativar_botoes()
                    finalize.ShowDialog()
                End If
            End If
        Catch ex As Exception
            MsgBox("Não foi possível baixar o arquivo: " & ex.Message)
            Application.Exit()
        End Try
    End Sub
    Function Download_novo_arquivo_de_atualizacao() As Boolean
        Try
            Dim url As String = ""
            Dim destinationPath As String = ""
            If Tipo_de_download = "nova atuaizacao" Then
                url = "https://www.update-server.example/GESOR_Updates/ARQUIVOS2021.zip"
                ' Caminho de destino para o download do arquivo
                destinationPath = Path.Combine(Path.GetTempPath(), "ARQUIVOS2021.zip")
            End If
            If Tipo_de_download = "@banco.bak" Then
                url = "https://www.update-server.example/GESOR_Updates/@banco.bak"
                ' Caminho de destino para o download do arquivo
                destinationPath = Path.Combine(Path.GetTempPath(), "@banco.bak")
            End If
            If Tipo_de_download = "@bd_conexoes.bak" Then
                url = "https://www.update-server.example/GESOR_Updates/@bd_conexoes.bak"
                ' Caminho de destino para o download do arquivo
                destinationPath = Path.Combine(Path.GetTempPath(), "@bd_conexoes.bak")
            End If
            Destino_do_arquivo_de_update = destinationPath

            ' Obtém o tamanho do arquivo a ser baixado
            fileSize = GetFileSize(url)
            lbl_tamanho.Text = FormatFileSize(fileSize)
            ' Inicia o download do arquivo
            webClient = New WebClient()
            downloadStartTime = DateTime.Now
            bytesReceived = 0
            AddHandler webClient.DownloadProgressChanged, AddressOf WebClient_DownloadProgressChanged
            AddHandler webClient.DownloadFileCompleted, AddressOf WebClient_DownloadFileCompleted
            webClient.DownloadFileAsync(New Uri(url), destinationPath)
        Catch ex As Exception
            ' Preparar mensagem detalhada
            Dim mensagemErro As String = "Não foi possível baixar o arquivo: " & ex.Message & vbCrLf & "Detalhes: " & ex.StackTrace
            If ex.InnerException IsNot Nothing Then
                mensagemErro += vbCrLf & "Erro interno: " & ex.InnerException.Message & vbCrLf & "Detalhes internos: " & ex.InnerException.StackTrace
            End If
            ' Exibir mensagem para o usuário
            MsgBox(mensagemErro)
            ' Logar a mensagem de erro
            Try
                Dim logPath As String = Path.Combine(Path.GetTempPath(), "ErrorLog.txt")
                Using sw As New StreamWriter(logPath, True)
                    sw.WriteLine(DateTime.Now.ToString() & ": " & mensagemErro)
                End Using
            Catch logEx As Exception
                MsgBox("Erro ao tentar escrever no log de erros: " & logEx.Message)
            End Try
            Application.Exit()
        End Try

    End Function
    Function Download_backup_do_Cliente(nome_do_backup As String) As Boolean
        Dim ftpUser As String = ""
        Dim ftpPass As String = ""

        ' Criando a solicitação HTTP
        Dim web As HttpWebRequest = WebRequest.Create("https://www.update-server.example/CLOUD_CNPJ_LISTA/00000000000000.php")
        web.ContentType = "application/json"
        web.Method = "POST"
        ' Escrevendo o corpo da requisição
        Using streamWriter As New StreamWriter(web.GetRequestStream())
            streamWriter.Write("SELECT * FROM Seguranca_ftp WHERE Username <> ''")
        End Using
        ' Faz a requisição
        Using response As HttpWebResponse = web.GetResponse()
            If response.StatusCode = HttpStatusCode.OK Then
                Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                    Dim jsonResponse As String = reader.ReadToEnd()
                    ' Verifique a resposta antes de desserializar
                    If Not String.IsNullOrEmpty(jsonResponse) AndAlso jsonResponse.Length > 2 Then
                        Dim ftpData = Newtonsoft.Json.JsonConvert.DeserializeObject(Of List(Of Object))(jsonResponse)
                        For Each data As Object In ftpData
                            Dim ftpServer As String = data("ServerName")
                            ftpUser = data("Username")
                            ftpPass = data("Password")
                            Dim ftpPort As String = data("FtpPort")
                        Next
                    End If
                End Using
            End If
        End Using

        Try
            ' Caminho onde o arquivo será salvo
            Dim caminhoDestino As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR"
            If Not File.Exists(caminhoDestino) Then
                IO.Directory.CreateDirectory(caminhoDestino)
            End If
            Dim urlDoArquivo = "ftp://203.0.113.20/GESOR_Updates/" & nome_do_backup
            Dim userName = ftpUser
            Dim password = ftpPass
            Dim fpt = New WebClient()
            Dim Credencial = New System.Net.NetworkCredential(userName.ToString, password.ToString)
            Try
                fpt.BaseAddress = urlDoArquivo.ToString
                fpt.Credentials = Credencial

            Catch ex As Exception

            End Try
            Try
                fpt.DownloadFile(fpt.BaseAddress, caminhoDestino & "/" & nome_do_backup)
                BackgroundWorker1.RunWorkerAsync()
            Catch ex As Exception
                MsgBox("Erro ao tentar baixar o xml " & ex.Message)
                Return False
            End Try

        Catch ex As Exception
            MsgBox("Não foi possível baixar o arquivo" & ex.Message)
        End Try

    End Function

End Class
