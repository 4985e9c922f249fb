Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Management
Imports System.Net
Imports System.IO
Imports System.Data.OleDb
Imports System.IO.File
Imports System.IO.Directory
Imports System.DirectoryServices
Imports System.Threading
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports System.Security.AccessControl
Module Funcoes

    ''' <summary>
    ''' Array with a single entry, the local update folder path.
    ''' </summary>
    Public LocalArquivo() As String = {"C:\Allerel_Sistemas\Update\"}


    Public Property Versao_do_banco_de_dados As String
    Public Property INSTALACAO As Boolean

    Public INSTALACAO_UNINFE_MONITOR As Boolean
    Public INSTALACAO_UNINFE_IMPRESSORA As Boolean
    Public INSTALACAO_ACCESS_RUNTIME As Boolean



    Public Property BAIXANDO_ARROBA_BANCO As Boolean
    Public Property Nova_Atualizacao_detectada As Boolean
    Public Property ERP As Boolean
    Public Property PDV As Boolean
    Public Property PREVENDA As Boolean
    Public Property MDE As Boolean
    Public Property BD As Boolean

    Public Property NOVA_ATUALIZACAO_ERP As Boolean
    Public Property NOVA_ATUALIZACAO_BANCO_DADOS As Boolean
    Public BAIXOU_DADOS As Boolean
    Public Property Verifica_Atualizado As Boolean


    Public Property _Banco_destatualizado As Boolean
    Public Property _AtualizarBanco As Boolean
    Public Property _Verificou_Atualizacao_banco_de_dados As Boolean
    Public Property _Verificou_Atualizador As Boolean
    Public Property _Instalar_atualizador As Boolean
    Public Property Modulo_Selecionado As String

    Public Property RESPOSTA As Boolean

    Public ServerName_ftp As String
    Public Username_ftp As String
    Public Password_ftp As String
    Public FtpPort_ftp As String

    ''' <summary>
    ''' Shared result slot filled by Pegar_Versao_Modulos; callers must copy it before the next call
    ''' overwrites it, as Comparar_arquivos does.
    ''' </summary>
    Public Property Retorno_Versao As String
    ''' <summary>
    ''' Set by both download functions, so these hold the URL and target path of whichever download
    ''' was started last.
    ''' </summary>
    Public Property uriOrigem As Uri
    Public Property arquivoDestino As String

    ''' <summary>
    ''' Update and installation downloads use separate WebClient instances, so one can run while the
    ''' other starts; a WebClient refuses a second asynchronous download while busy, and that error
    ''' lands in the caller's catch block.
    ''' </summary>
    Public Property downloading As WebClient = New WebClient
    Public Property downloading_instalacao As WebClient = New WebClient

    ' bandeira para dizer que existe um timer ativado
    Public Property timerID As IntPtr = 0

    '   velocidade de download atual
    Public Property velocidadeDownload As Integer = 0
    ''' <summary>
    ''' These start at 1 and 2, but LimparDados sets both to 0, so after a reset they no longer hold
    ''' these initial values.
    ''' </summary>
    Public Property velocidadeMaxima As Integer = 1
    Public Property velocidadeMedia As Integer = 2

    ' controladores para a velocidade
    Public Property contadorLoop As Integer = 0
    Public Property contadorByte As Integer = 0
    Public Property BytesAtuais As Long
    Public Property BytesAnteriores As Long

    ' tamanho do download
    Public Property tamanhoDownload As Long = 0

    ' variáveis para o tempo do download
    Public Property tempoInicio As Long
    Public Property tempoDecorrido As TimeSpan
    Public Property tempoRestante As TimeSpan
    Public Property _NaoTem_Versao_do_Sistema As Double
    Public Property tempoRestanteMedia As Double


    Public Property _NaoTem_Versao_do_banco As Double

    ''' <summary>
    ''' Resets the byte counters, speed figures and loop counters before a new download is measured;
    ''' tamanhoDownload and the time fields keep their values. It is declared as a Function but
    ''' returns nothing, so callers get Nothing.
    ''' </summary>
    Public Function LimparDados()
        BytesAtuais = 0
        BytesAnteriores = 0

        velocidadeDownload = 0
        velocidadeMaxima = 0
        velocidadeMedia = 0

        contadorLoop = 0
        contadorByte = 0
    End Function

    ''' <summary>
    ''' Kills every running process whose name matches processo, given without the .exe extension as
    ''' Process.GetProcessesByName expects. No match gives an empty array and a True result; the
    ''' first failing Kill stops the loop, leaves later processes running, shows the error dialog
    ''' and returns False.
    ''' </summary>
    Public Function MatarProcessos(processo As String) As Boolean

        Try
            Dim procs() As Process = Process.GetProcessesByName(processo)
            For Each p As Process In procs
                p.Kill()
            Next

            Return True
        Catch ex As Exception

            Using msg = New Mensgem
                msg.Text = "ERRO AO MATAR PROCESSO"
                msg.Texto.Text = ex.Message
                msg.ButaoSim.Visible = False
                msg.ShowDialog()
            End Using

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Reads the whole file at Caminho and stores its first line in Retorno_Versao instead of
    ''' returning it; text that starts with a line break gives an empty string. A missing file
    ''' throws to the caller after Retorno_Versao has already been cleared.
    ''' </summary>
    Public Function Pegar_Versao_Modulos(Caminho As String)
        Retorno_Versao = Nothing

        Dim relevantes As New StreamReader(Caminho)
        Retorno_Versao = relevantes.ReadToEnd.Split(Environment.NewLine)(0)
        relevantes.Close()
    End Function

    ''' <summary>
    ''' Starts an asynchronous download and returns True as soon as it is queued, not when the file
    ''' is written; progress and completion arrive through the events of downloading. An invalid URL
    ''' throws in the Uri constructor, shows a message box and the function returns the default
    ''' False.
    ''' </summary>
    Public Function Baixar_arquivo_atualizado(UrlOrigem As String, DestinoDownload As String) As Boolean
        Try

            uriOrigem = New Uri(UrlOrigem)
            arquivoDestino = DestinoDownload

            downloading.DownloadFileAsync(uriOrigem, arquivoDestino)
            Return True

        Catch ex As Exception
            MsgBox("Erro ao Baixar Arquivos. Erro: " + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same as Baixar_arquivo_atualizado but on downloading_instalacao, so CancelarDownload does
    ''' not stop this download.
    ''' </summary>
    Public Function Baixar_arquivo_instalacao(UrlOrigem As String, DestinoDownload As String) As Boolean
        Try

            uriOrigem = New Uri(UrlOrigem)
            arquivoDestino = DestinoDownload

            downloading_instalacao.DownloadFileAsync(uriOrigem, arquivoDestino)
            Return True

        Catch ex As Exception
            MsgBox("Erro ao Baixar Arquivos. Erro: " + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the first lines of the two files differ, or when either file cannot be
    ''' read; equal first lines fall through to the default False. Example: Destino starting with
    ''' 2.1.0 and OrigemCopia with 2.1.1 gives True.
    ''' </summary>
    Public Function Comparar_arquivos(OrigemCopia As String, Destino As String) As Boolean
        Try

            ' Destino is read first and its version copied out, because the second call overwrites
            ' the shared Retorno_Versao.
            Pegar_Versao_Modulos(Destino)
            Dim versao_destino = Retorno_Versao

            Pegar_Versao_Modulos(OrigemCopia)
            Dim versao_atual = Retorno_Versao

            If versao_destino <> versao_atual Then
                Return True
            End If

        Catch ex As Exception
            Using msg = New Mensgem
                msg.Text = "Ao Localizar Arquivo"
                msg.Texto.Text = ex.Message
                msg.ButaoSim.Visible = False
                msg.ShowDialog()
            End Using
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Stops the timer held in timerID when one is set, then cancels only the download on
    ''' downloading; the cancellation finishes asynchronously through that WebClient's completion
    ''' event with its Cancelled flag set.
    ''' </summary>
    Public Function CancelarDownload()
        Try
            If timerID.ToInt32 > 0 Then SystemEvents.KillTimer(timerID) : timerID = Nothing
            ' Cancela o download
            downloading.CancelAsync()

        Catch ex As Exception

            Using msg = New Mensgem
                msg.Text = "ERRO AO cancelar"
                msg.Texto.Text = ex.Message
                msg.ButaoSim.Visible = False
                msg.ShowDialog()
            End Using
        End Try
    End Function

    ''' <summary>
    ''' Runs WinRAR to extract Origem into Destino and returns True once the process has started,
    ''' without waiting for it to finish, so the files may not be in place yet when the caller
    ''' continues. Any failure, such as WinRAR not being registered, shows the error dialog and
    ''' returns False.
    ''' </summary>
    Public Function Instalar_com_winrar(Destino As String, Origem As String) As Boolean


        ' Refresh repaints the label immediately instead of waiting for the next message loop
        ' pass.
        frmMain.lbl_instalando.Text = "Instalando Atualização....."
        frmMain.lbl_instalando.Refresh()

        Try

            Dim retorno As RegistryKey
            ' The default value of this key is the command line WinRAR registers for opening
            ' archives; when the key is absent OpenSubKey returns Nothing and the next line
            ' throws.
            retorno = Registry.ClassesRoot.OpenSubKey("WinRAR\Shell\Open\Command")


            Dim winRarDir As String
            winRarDir = retorno.GetValue("").ToString

            ' Drops the first character and the last six. For a value shaped like "C:\Program
            ' Files\WinRAR\WinRAR.exe" "%1" this removes the opening quote and the trailing quote,
            ' space and quoted %1, leaving the executable path; a value in another shape yields a
            ' wrong path or an out-of-range exception.
            winRarDir = winRarDir.Substring(1, winRarDir.Length - 7)

            retorno.Close()

            ' The x command extracts with full folder paths; both paths are wrapped in quotes so
            ' spaces in them survive.
            Dim comandosRAR As String = " X  """ + Origem + """  """ + Destino + """"

            Dim novoProcesso As New ProcessStartInfo
            novoProcesso.UseShellExecute = False
            novoProcesso.FileName = winRarDir
            novoProcesso.Arguments = comandosRAR
            novoProcesso.WindowStyle = ProcessWindowStyle.Hidden
            novoProcesso.WorkingDirectory = Destino + "\"

            ' Disposing the Process object only releases its handle; the started WinRAR keeps
            ' running.
            Using realizarTarefa As New Process
                realizarTarefa.StartInfo = novoProcesso
                realizarTarefa.Start()
            End Using

            Return True

        Catch ex As Exception

            Using msg = New Mensgem
                msg.Text = "ERRO AO DESCOMPACTAR"
                msg.Texto.Text = ex.Message
                msg.ButaoSim.Visible = False
                msg.ShowDialog()
            End Using

            Return False

        End Try
    End Function
    ''' <summary>
    ''' Asks the user for a RAR file and returns its path, or an empty string when the dialog is
    ''' cancelled.
    ''' </summary>
    Private Function GetFile() As String
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.Title = "Unpack RAR Archive"
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.DefaultExt = "RAR"
        OpenFileDialog1.Filter = "RAR files (*.rar)|*.rar|All files (*.*)|*.*"
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Return OpenFileDialog1.FileName
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Same extraction as Instalar_com_winrar, but with a separate working folder and no label
    ''' update; the destination gets two backslashes appended inside its quotes. On failure it shows
    ''' a message box and returns the default False.
    ''' </summary>
    Public Function Descompactar(ArquivoOrigem As String, ArquivoDestino As String, pastaTrabalho As String) As Boolean

        Try
            Dim retorno As RegistryKey
            retorno = Registry.ClassesRoot.OpenSubKey("WinRAR\Shell\Open\Command")

            Dim winRarDir As String
            winRarDir = retorno.GetValue("").ToString

            winRarDir = winRarDir.Substring(1, winRarDir.Length - 7)

            retorno.Close()

            Dim comandosRAR As String = " X  """ + ArquivoOrigem + """  """ + ArquivoDestino + "\\"""

            Dim novoProcesso As New ProcessStartInfo
            novoProcesso.UseShellExecute = False
            novoProcesso.FileName = winRarDir
            novoProcesso.Arguments = comandosRAR
            novoProcesso.WindowStyle = ProcessWindowStyle.Hidden
            novoProcesso.WorkingDirectory = pastaTrabalho + "\"

            Using realizarTarefa As New Process
                realizarTarefa.StartInfo = novoProcesso
                realizarTarefa.Start()
            End Using
            Return True

        Catch ex As Exception
            MsgBox("Não foi possivel Atualziar o Sistema. Reinicie o Computador e Reabra o Sistema para que Atualização possa Continuar!. Erro: " + ex.Message)
        End Try

    End Function


End Module
