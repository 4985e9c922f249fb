' Drives the installer form's download, unpack and hand-off steps. WebClient progress events and a
' system timer update shared byte counters (BytesAtuais, BytesAnteriores, contadorByte,
' contadorLoop, velocidadeMaxima, tempoInicio), from which speed, average, elapsed and remaining
' time are shown. When a progress event reaches 100 percent, the value of Legenda_andamento picks
' which completion flag to raise. On the download-completed event, Tipo_de_download chooses what
' happens next: fetching the database file, unpacking the .gz backup and opening
' FinalizarInstalacao, or opening the INSTALAR form with the temp zip. Zip extraction checks every
' entry path against the destination folder before writing it.
Imports System.IO.Compression
Imports Ionic.Zip
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Net
Imports System.Management
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MetroFramework

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Extracts every entry of the zip at Origem into Destino, overwriting existing files, and
    ''' returns True. Any failure, including an entry that resolves outside Destino, shows the
    ''' corrupted-package messages, deletes the local package, starts the external updater and
    ''' returns False. Entries extracted before the failing one stay on disk.
    ''' </summary>
    Public Function InstalarSubstituindo(Destino As String, Origem As String) As Boolean

        Try

            lbl_legenda_operacao.Text = "Instalando o UniNFe....Aguarde!"

            lbl_legenda_operacao.Refresh()

            Dim Caminho_com_zip As String = Origem
            Dim Destino_dos_pacote As String = Destino

            Using zip As ZipFile = ZipFile.Read(Caminho_com_zip)

                Dim e As ZipEntry

                ' The bar counts entries, not bytes, so each entry (folders included) advances it
                ' by one whatever its size.
                pgbarDownload.Maximum = zip.Count

                pgbarDownload.Value = 0

                For Each e In zip

                    ' The path check runs before Extract, so an entry such as "..\x.dll" is
                    ' rejected before anything is written for it.
                    If Not EntradaDentroDaPasta(Destino_dos_pacote, e.FileName) Then
                        Throw New IOException("Entrada inválida no pacote: " & e.FileName)
                    End If

                    e.Extract(Destino_dos_pacote, ExtractExistingFileAction.OverwriteSilently)


                    pgbarDownload.Value += 1
                    pgbarDownload.Refresh()

                Next
            End Using

            Return True


        Catch ex As Exception
            MsgBox("Hum, parece que o Arquivo que contem as Atualizaçõess" & vbCrLf & "    está Corrompido." & vbCrLf & "    Erro : " & ex.Message)

            MsgBox("Por favor Baixe Novamente o Arquivo")
            ' The package is deleted so the updater launched below must fetch a fresh copy.
            File.Delete("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.Zip")

            ' Application.Exit only asks the message loops to close and then returns, so the next
            ' line still runs and the updater starts.
            Application.Exit()
            System.Diagnostics.Process.Start("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Update.exe")

            InstalarSubstituindo = False
        End Try

    End Function
    ''' <summary>
    ''' Returns True only when nomeEntrada, joined to pasta and made absolute, stays under pasta.
    ''' Example: pasta "C:\dest" and entry "sub/a.txt" give "C:\dest\sub\a.txt" (True), while
    ''' "..\a.txt" gives "C:\a.txt" (False). An empty or null pasta means the current directory.
    ''' </summary>
    Private Shared Function EntradaDentroDaPasta(pasta As String, nomeEntrada As String) As Boolean
        Dim baseCompleta As String = Path.GetFullPath(If(String.IsNullOrEmpty(pasta), ".", pasta))
        ' The trailing separator stops a sibling like "C:\dest2\a.txt" from passing a prefix test
        ' against "C:\dest". The comparison ignores case, as Windows paths do.
        If Not baseCompleta.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            baseCompleta &= Path.DirectorySeparatorChar
        End If
        Dim alvo As String = Path.GetFullPath(Path.Combine(baseCompleta, nomeEntrada))
        Return alvo.StartsWith(baseCompleta, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Decompresses the GZip file arquivoOrigem into arquivoDestino in 4096-byte chunks and returns
    ''' True. On any error it shows a message and the function, declared without a return type,
    ''' returns Nothing.
    ''' </summary>
    Public Function Descompactar_arquivos(ByVal arquivoOrigem As String, ByVal arquivoDestino As String)

        Try
            lbl_legenda_operacao.Text = "Descompactando..."
            lbl_legenda_operacao.Refresh()
            ' FileMode.Create truncates an existing destination file. leaveOpen is True, so closing
            ' the GZip stream does not close arquivo: each stream is closed on its own, also when a
            ' read fails.
            Using arquivo As FileStream = New FileStream(arquivoOrigem, FileMode.Open, FileAccess.Read),
                  arquivoDescompactado As FileStream = New FileStream(arquivoDestino, FileMode.Create, FileAccess.Write),
                  descompactador As GZipStream = New GZipStream(arquivo, CompressionMode.Decompress, True)

                ' New Byte(4096) holds 4097 bytes; the reads below ask for at most 4096, so the
                ' last slot is never filled.
                Dim buffer As Byte() = New Byte(4096) {}

                Dim bytesLidos As Integer
                Do

                    ' Read returns 0 only at the end of the compressed data; a smaller positive
                    ' count is just a partial chunk and the loop continues.
                    bytesLidos = descompactador.Read(buffer, 0, 4096)

                    If bytesLidos = 0 Then
                        Exit Do
                    End If

                    arquivoDescompactado.Write(buffer, 0, bytesLidos)

                Loop

                arquivo.Close()
                descompactador.Close()
                arquivoDescompactado.Close()
            End Using
            Return True
        Catch ex As Exception
            MsgBox("Não foi possível descompactar o arquivo" & vbCrLf & "Talvez o mesmo esteja corrompido" & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.MsgBoxRtlReading)
        End Try
    End Function

    ''' <summary>
    ''' Progress handler for the update download. It mirrors the WebClient percentage on the bar,
    ''' keeps the shared counters current, swaps the background picture by percentage band, and at
    ''' 100 percent raises the flag chosen by Legenda_andamento.
    ''' </summary>
    Public Sub pegaDownloadEmProgresso_atualizacao(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        Try

            pgbarDownload.Value = e.ProgressPercentage
            pgbarDownload.Text = e.ProgressPercentage.ToString() & "%"

            tamanhoDownload = e.TotalBytesToReceive

            ' Example: 5,242,880 bytes / 1024 = 5120, shown as "5,120.00KB" with the current
            ' culture's separators.
            lbl_tamanho.Text = Format(CDec(e.TotalBytesToReceive / 1024), "###,##0.00") & "KB"

            BytesAtuais = e.BytesReceived

            ' Bytes received since the previous event, not per second: the event spacing decides
            ' the unit.
            velocidadeDownload = BytesAtuais - BytesAnteriores

            tempoDecorrido = TimeSpan.FromTicks(DateTime.Now.Ticks - tempoInicio)

            ' Math.Floor of TotalHours lets hours pass 23; 3725 seconds shows as 01:02:05.
            lbl_tempo_decorrido.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(tempoDecorrido.TotalHours), tempoDecorrido.Minutes, tempoDecorrido.Seconds)
            'Coloquei para fazer as animações de Fundo
            If pgbarDownload.Value >= 20 And pgbarDownload.Value < 30 Then
                PictureBox4.BackgroundImage = PictureBox6.BackgroundImage

            ElseIf pgbarDownload.Value >= 40 And pgbarDownload.Value < 50 Then
                PictureBox4.BackgroundImage = PictureBox7.BackgroundImage

            ElseIf pgbarDownload.Value >= 60 And pgbarDownload.Value < 70 Then
                PictureBox4.BackgroundImage = PictureBox5.BackgroundImage

            ElseIf pgbarDownload.Value >= 70 And pgbarDownload.Value < 80 Then
                PictureBox4.BackgroundImage = PictureBox8.BackgroundImage

            ElseIf pgbarDownload.Value >= 80 And pgbarDownload.Value < 90 Then
                PictureBox4.BackgroundImage = PictureBox9.BackgroundImage
            End If
            ' Errors in the statistics block are swallowed, so a bad sample never stops the
            ' completion check below.
            Try
                velocidadeDownload = BytesAtuais - BytesAnteriores

                tempoDecorrido = TimeSpan.FromTicks(DateTime.Now.Ticks - tempoInicio)

                lblTempoDecorrido.Text = "Tempo Decorrido : " & String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(tempoDecorrido.TotalHours), tempoDecorrido.Minutes, tempoDecorrido.Seconds)

                If velocidadeDownload < 1 Then
                    lbl_velocidade.Text = "Velocidade : < 1 KB/s"
                Else
                    lbl_velocidade.Text = (FormatNumber((velocidadeDownload / 1024), 2).ToString * 8)
                End If

                ' contadorByte and contadorLoop are shared with the timer handlers, so the average
                ' covers every sample that added to them, not just this download.
                If velocidadeDownload >= 1 Then
                    ' Calcula a média da velocidade \\
                    contadorLoop += 1
                    contadorByte += velocidadeDownload
                    lbl_velocidade.Text = ((contadorByte / contadorLoop) / 1024)
                End If

                If velocidadeDownload > velocidadeMaxima Then
                    velocidadeMaxima = velocidadeDownload
                End If

                If velocidadeDownload >= 1 Then
                    ' Seconds per byte so far, times the bytes still missing. Example: 10 s for
                    ' 2,000,000 of 10,000,000 bytes gives 0.000005 × 8,000,000 = 40 s.
                    ' velocidadeDownload >= 1 implies BytesAtuais > 0 while BytesAnteriores is not
                    ' negative, so the division has a non-zero divisor.
                    tempoRestanteMedia = tempoDecorrido.TotalSeconds / BytesAtuais

                    tempoRestante = TimeSpan.FromSeconds(tempoRestanteMedia * (tamanhoDownload - BytesAtuais))

                    MetroLabel9.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(tempoRestante.TotalHours), tempoRestante.Minutes, tempoRestante.Seconds)

                End If

                ' Must run last so the next event measures only the newly received bytes.
                BytesAnteriores = BytesAtuais

            Catch ex As Exception

            End Try

            'Verifico se o Download foi concluido Verificando o Percentual de Barra de Download
            If pgbarDownload.Value >= 100 Then
                'Continuar com o Processo de Instação do Sistema Aki vai ser baixado o Script de Criação de Banco
                If Legenda_andamento = "SCRIPT_CRIAR_BANCO" Then
                    ' Each flag is only set here; an unmatched Legenda_andamento raises none.
                    Baixando_script_criar_banco = True
                ElseIf Legenda_andamento = "SCRIPT_CONFIGURAR_BANCO" Then
                    Baixando_script_Configurar_banco = True
                ElseIf Legenda_andamento = "BAIXANDO_PACOTE" Then
                    Baixando_pacote_de_atualizacoes = True
                End If
            End If

        Catch ex As Exception
            MsgBox("Não foi possível baixar o arquivo de Download. erro: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Progress handler for the installation download; it does the same counting, time display and
    ''' completion flagging as the update handler but never changes the background picture.
    ''' </summary>
    Public Sub pegaDownloadEmProgresso_Instalacao(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        Try

            pgbarDownload.Value = e.ProgressPercentage
            pgbarDownload.Text = e.ProgressPercentage.ToString() & "%"

            tamanhoDownload = e.TotalBytesToReceive

            lbl_tamanho.Text = Format(CDec(e.TotalBytesToReceive / 1024), "###,##0.00") & "KB"

            BytesAtuais = e.BytesReceived

            velocidadeDownload = BytesAtuais - BytesAnteriores

            tempoDecorrido = TimeSpan.FromTicks(DateTime.Now.Ticks - tempoInicio)

            lbl_tempo_decorrido.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(tempoDecorrido.TotalHours), tempoDecorrido.Minutes, tempoDecorrido.Seconds)

            ' As in the update handler, statistics errors are discarded so the completion check
            ' still runs.
            Try
                velocidadeDownload = BytesAtuais - BytesAnteriores

                tempoDecorrido = TimeSpan.FromTicks(DateTime.Now.Ticks - tempoInicio)

                lblTempoDecorrido.Text = "Tempo Decorrido : " & String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(tempoDecorrido.TotalHours), tempoDecorrido.Minutes, tempoDecorrido.Seconds)

                If velocidadeDownload < 1 Then
                    lbl_velocidade.Text = "Velocidade : < 1 KB/s"
                Else
                    lbl_velocidade.Text = (FormatNumber((velocidadeDownload / 1024), 2).ToString * 8)
                End If

                If velocidadeDownload >= 1 Then
                    ' Calcula a média da velocidade \\
                    contadorLoop += 1
                    contadorByte += velocidadeDownload
                    lbl_velocidade.Text = ((contadorByte / contadorLoop) / 1024)
                End If

                If velocidadeDownload > velocidadeMaxima Then
                    velocidadeMaxima = velocidadeDownload
                End If

                If velocidadeDownload >= 1 Then
                    ' Same remaining-time estimate as above: elapsed seconds per received byte
                    ' scaled by the bytes left.
                    tempoRestanteMedia = tempoDecorrido.TotalSeconds / BytesAtuais

                    tempoRestante = TimeSpan.FromSeconds(tempoRestanteMedia * (tamanhoDownload - BytesAtuais))

                    MetroLabel9.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(tempoRestante.TotalHours), tempoRestante.Minutes, tempoRestante.Seconds)

                End If

                ' Updating the baseline last keeps the next difference limited to fresh bytes.
                BytesAnteriores = BytesAtuais

            Catch ex As Exception

            End Try

            'Verifico se o Download foi concluido Verificando o Percentual de Barra de Download
            If pgbarDownload.Value >= 100 Then
                'Continuar com o Processo de Instação do Sistema Aki vai ser baixado o Script de Criação de Banco
                If Legenda_andamento = "SCRIPT_CRIAR_BANCO" Then
                    Baixando_script_criar_banco = True
                ElseIf Legenda_andamento = "SCRIPT_CONFIGURAR_BANCO" Then
                    Baixando_script_Configurar_banco = True
                ElseIf Legenda_andamento = "BAIXANDO_PACOTE" Then
                    Baixando_pacote_de_atualizacoes = True
                End If
            End If


        Catch ex As Exception
            MsgBox("Não foi possível baixar o arquivo de Download. erro: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Timer callback for the update download. It only reads BytesAtuais, which the progress events
    ''' write, so between events the difference is 0 and the "&lt; 1" labels appear.
    ''' </summary>
    Public Sub AtualizaDownload_atualizacao(ByVal sender As Object, ByVal e As Microsoft.Win32.TimerElapsedEventArgs)

        Try

            velocidadeDownload = BytesAtuais - BytesAnteriores

            tempoDecorrido = TimeSpan.FromTicks(DateTime.Now.Ticks - tempoInicio)

            lbl_tempo_decorrido.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(tempoDecorrido.TotalHours), tempoDecorrido.Minutes, tempoDecorrido.Seconds)

            If velocidadeDownload < 1 Then
                lblVelocidade.Text = "Velocidade : < 1 KB/s"
                lblVelocidadeKBits.Text = "Velocidade : < 1 Kb/s"
            End If

            If velocidadeDownload >= 1 Then
                ' Calcula a velocidade média \\
                contadorLoop += 1
                contadorByte += velocidadeDownload
                ' CInt rounds to the nearest integer with ties to even, so 2.5 KB becomes 2, while
                ' the label shows two decimals of the same average.
                velocidadeMedia = CInt((contadorByte / contadorLoop) / 1024)
                lblMedia.Text = "Média : " & FormatNumber(((contadorByte / contadorLoop) / 1024), 2) & " KB/s"
            End If

            If velocidadeDownload > velocidadeMaxima Then
                velocidadeMaxima = velocidadeDownload
            End If

            If velocidadeDownload >= 1 Then
                ' Same estimate as in the progress handlers; the >= 1 guard keeps BytesAtuais
                ' above zero here.
                tempoRestanteMedia = tempoDecorrido.TotalSeconds / BytesAtuais

                tempoRestante = TimeSpan.FromSeconds(tempoRestanteMedia * (tamanhoDownload - BytesAtuais))

                MetroLabel9.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(tempoRestante.TotalHours), tempoRestante.Minutes, tempoRestante.Seconds)

            End If

            ' Resetting the baseline here and in the progress handlers means both sources take
            ' turns consuming the same byte difference.
            BytesAnteriores = BytesAtuais

        Catch ex As Exception
            ' Unlike the progress handlers, any error here is shown to the user.
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Timer callback for the installation download, identical in computation to the update one and
    ''' sharing the same counters.
    ''' </summary>
    Public Sub AtualizaDownload_instalacao(ByVal sender As Object, ByVal e As Microsoft.Win32.TimerElapsedEventArgs)

        Try

            velocidadeDownload = BytesAtuais - BytesAnteriores

            tempoDecorrido = TimeSpan.FromTicks(DateTime.Now.Ticks - tempoInicio)

            lbl_tempo_decorrido.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(tempoDecorrido.TotalHours), tempoDecorrido.Minutes, tempoDecorrido.Seconds)

            If velocidadeDownload < 1 Then
                lblVelocidade.Text = "Velocidade : < 1 KB/s"
                lblVelocidadeKBits.Text = "Velocidade : < 1 Kb/s"
            End If

            If velocidadeDownload >= 1 Then
                ' Calcula a velocidade média \\
                contadorLoop += 1
                contadorByte += velocidadeDownload
                ' Rounded average in KB per sample, kept in velocidadeMedia while the label shows
                ' the unrounded value.
                velocidadeMedia = CInt((contadorByte / contadorLoop) / 1024)
                lblMedia.Text = "Média : " & FormatNumber(((contadorByte / contadorLoop) / 1024), 2) & " KB/s"
            End If

            If velocidadeDownload > velocidadeMaxima Then
                velocidadeMaxima = velocidadeDownload
            End If

            If velocidadeDownload >= 1 Then
                ' Remaining time: elapsed seconds per byte multiplied by bytes left, only once
                ' some bytes arrived.
                tempoRestanteMedia = tempoDecorrido.TotalSeconds / BytesAtuais

                tempoRestante = TimeSpan.FromSeconds(tempoRestanteMedia * (tamanhoDownload - BytesAtuais))

                MetroLabel9.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(tempoRestante.TotalHours), tempoRestante.Minutes, tempoRestante.Seconds)

            End If

            ' Must stay last so the next tick measures only new bytes.
            BytesAnteriores = BytesAtuais

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Acts only while Interval is above 800; the auto-adjust completion sets 50000, so about 50 s
    ''' later the panel shows and the server update starts once, because the timer stops itself
    ''' first.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        If Timer2.Interval > 800 Then
            Panel1.Visible = True
            Timer2.Stop()
            Iniciar_atualizacao_servidor_vps()
        End If
    End Sub

    ''' <summary>
    ''' The body is empty, so RunWorkerCompleted follows right after the worker starts.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork


    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        BackgroundWorker1.CancelAsync()
        ' Opens INSTALAR modally for a new server installation with automatic download; this call
        ' blocks until that form closes.
        Dim frmInstalar As New Update.INSTALAR
        ' Instancia o formdo INstalar e chama colocando como paramwstro informaçoes como faze o download dos aquivos 
        frmInstalar.DOWNLOAD_AUTOMATICO = True
        frmInstalar.InstalarServidor = True
        frmInstalar.NOVA_INSTALACAO = True
        frmInstalar.ShowDialog()

    End Sub

    Private Sub BackgroundWorker_executar_auto_ajuste_DoWork(sender As Object, e As DoWorkEventArgs)
    End Sub

    ''' <summary>
    ''' Runs after the auto-adjust worker and arms Timer2, whose first tick starts the server update
    ''' unless Button7 or Button5 stop it first.
    ''' </summary>
    Private Sub BackgroundWorker_executar_auto_ajuste_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)


        Label9.Visible = True
        lbl_legenda_operacao.Text = "Iniciar Atualização"
        lbl_legenda_operacao.Refresh()

        Timer2.Interval = 50000
        Timer2.Start()



    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Stopping Timer2 first keeps the automatic update from starting while the finishing dialog is
    ''' open.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Timer2.Stop()

        Dim Finalizar_Instalação As New FinalizarInstalacao
        ' Buttons are disabled before ShowDialog, since ShowDialog does not return until the
        ' dialog closes.
        Finalizar_Instalação.Desativar_botoes()
        Finalizar_Instalação.ShowDialog()


    End Sub

    ''' <summary>
    ''' Closes only this form after confirmation, while Label25 below exits the whole application.
    ''' </summary>
    Private Sub btn_fehcar_Click(sender As Object, e As EventArgs)
        Dim _button As DialogResult = MessageBox.Show("Você deseja continuar mesmo sair do Instalador ?", "Pergunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If _button = Windows.Forms.DialogResult.Yes Then

            Me.Close()
        End If
    End Sub

    Private Sub MetroButton10_Click(sender As Object, e As EventArgs) Handles MetroButton10.Click
        ' The background image doubles as the toggle state: no image means off, so a click turns
        ' it on with the image and purple, and the next click clears both back to silver.
        If MetroButton10.BackgroundImage Is Nothing Then
            MetroButton10.BackgroundImage = Button6.BackgroundImage
            MetroButton10.BackColor = MetroFramework.MetroColors.Purple
        Else
            MetroButton10.BackColor = MetroFramework.MetroColors.Silver
            MetroButton10.BackgroundImage = Nothing
        End If


    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' The flag keeps a second click from starting the update while one is already running.
        If download_atualizacoes_ativo Then
            Exit Sub
        Else
            lbl_legenda_operacao.Visible = True
            ' Hiding the button and stopping Timer2 before starting means the manual start and the
            ' timed start never both run.
            Button7.Visible = False
            Timer2.Stop()

            Iniciar_atualizacao_servidor_vps()
        End If
    End Sub

    Private Sub Label15_Click(sender As Object, e As EventArgs) Handles Label15.Click

    End Sub

    ''' <summary>
    ''' Download chain keyed on Tipo_de_download. The checks are separate Ifs, not ElseIf, so after
    ''' "bd_conexoes" switches the value to "banco" and starts the database download, the "banco"
    ''' block below also runs in this same call.
    ''' </summary>
    Private Sub client_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles client.DownloadFileCompleted


        If Tipo_de_download = "bd_conexoes" Then
            Tipo_de_download = "banco"
            Baixar_arquivo_do_banco_de_dados()
        End If

        If Tipo_de_download = "banco" Then
            'Desconpacta o Arquivo
            If Descompactar_arquivo_gz("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\banco.gz", "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@banco.bak") = True Then
                If File.Exists("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@banco.bak") Then
                    Dim Finalizar_Instalação As New FinalizarInstalacao
                    Finalizar_Instalação.Desativar_botoes()
                    Finalizar_Instalação.ShowDialog()
                End If
            End If
        End If
        If Tipo_de_download = "atualizar" Then
            Dim frmInstalar As New Update.INSTALAR
            ' Instancia o formdo INstalar e chama colocando como paramwstro informaçoes como faze o download dos aquivos 
            frmInstalar.DOWNLOAD_AUTOMATICO = True
            frmInstalar.InstalarServidor = False

            ' GetTempPath already ends with a separator, so appending the name yields a file
            ' directly in the temp folder; Path.Combine with one argument returns it unchanged.
            frmInstalar.Destino_do_arquivo_de_update1 = Path.Combine(Path.GetTempPath()) & "ARQUIVOS2021.zip"
            frmInstalar.ShowDialog()
        End If
    End Sub


    Private Sub Label25_Click(sender As Object, e As EventArgs) Handles Label25.Click
        Dim _button As DialogResult = MessageBox.Show("Você deseja continuar mesmo sair do Instalador ?", "Pergunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If _button = Windows.Forms.DialogResult.Yes Then
            Application.Exit()
        End If

    End Sub

    Private Sub TimerVerificar_Tick(sender As Object, e As EventArgs) Handles TimerVerificar.Tick

    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer-generated disposal: components are released only on explicit disposal, and the
        ' base form is always disposed through Finally.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
