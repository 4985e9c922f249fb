Imports System.Net
Imports System.IO
Imports System.Data.SqlClient
Imports MetroFramework
Imports Newtonsoft.Json
Imports System.Threading
Imports System.Security
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.DirectoryServices
Imports System.Management

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Property Completou_download_arroba_banco As Boolean
    Public Property avancaraposterminal As Boolean
    Public Property BaixouTxtERP As Boolean
    Public Property _Atualizacao_Concluida As Boolean
    Public Property instalarServidor As Boolean

    Public Property ATUALIZAR_ATUALIZADOR_ As Boolean
        Get
            Return Me.ATUALIZAR_ATUALIZADOR
        End Get
        Set(value As Boolean)
            Me.ATUALIZAR_ATUALIZADOR = value
        End Set
    End Property


    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub


    Public Function CriarRegraFirewall(ByVal xAppPath As String, ByVal xRuleName As String) As Boolean
        Try
            Dim fwMgr As Object = CreateObject("HNetCfg.FwMgr")
            ' pega perfil de segurança atual
            Dim fwPolicy As Object = fwMgr.LocalPolicy.CurrentProfile
            ' cria o objeto que representa o programa autorizado
            Dim fwApp As Object = CreateObject("HNetCfg.FwAuthorizedApplication")
            ' parâmetros da edição da regra de firewall
            fwApp.ProcessImageFileName = xAppPath
            fwApp.Name = xRuleName
            fwApp.Scope = 0 'all subnets
            fwApp.IpVersion = 2
            fwApp.Enabled = True
            ' adiciona o programa à política de segurança 
            fwPolicy.AuthorizedApplications.Add(fwApp)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' DECLARANDO AS PROPRIEDADES DO ITEM DE MENU

    Private Sub CentralizarForm()
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
    End Sub

    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CentralizarForm()

        If System.IO.Directory.Exists("C:\Allerel_Sistemas\SGV_Servidor") Then


            If System.IO.File.Exists("C:\Allerel_Sistemas\SGV_Servidor\Servidor_sql_server.txt") Then
                Button7.Visible = False
                Me.download_atualizacoes_ativo = True
                Label9.Visible = True
                lbl_legenda_operacao.Text = "Iniciar Atualização"
                lbl_legenda_operacao.Refresh()
                Timer2.Interval = 1000
                Timer2.Start()

            Else
                Nova_Instalacao = True
                Timer2.Stop()
                lbl_legenda_operacao.Text = "=) Iniciar Instalação"
                lbl_legenda_operacao.Refresh()
                Label5.Text = "=) Instalação do Sistema"
                Label5.Refresh()
                MetroButton10.Visible = True
                Label18.Visible = True
            End If
        Else
            Timer2.Stop()
            Nova_Instalacao = True
            lbl_legenda_operacao.Text = "=) Iniciar Instalação"
            lbl_legenda_operacao.Refresh()
            Label5.Text = "=) Instalação do Sistema"
            Label5.Refresh()
            MetroButton10.Visible = True
            Label18.Visible = True

        End If

    End Sub


    Public Sub Atualizar_Sistema_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Atualizar_Sistema.Click


    End Sub
    Public Sub sai_app_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sai_app.Click

        Application.Exit()
    End Sub
    Private Sub btnEncerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MetroButton6.PerformClick()
        Application.Exit()

    End Sub

    Private Sub MetroButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetroButton6.Click
        Using Msg As New Mensgem

            Msg.Text = "PERGUNTA"
            Msg.Texto.Text = "Você deseja mesamo cancelar o Download em Andamento ?"
            Msg.ButaoSim.Visible = True

            Msg.ShowDialog()
        End Using


        If (RESPOSTA = True) Then
            CancelarDownload()

        End If

    End Sub

    Private Sub MetroButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub MetroButton14_Click(sender As Object, e As EventArgs) Handles MetroButton14.Click
        Try
            System.IO.File.Copy("C:\Allerel_Sistemas\SGV_Servidor\uninfe-upd.XML", "C:\Allerel_Sistemas\SGV\XML\Envio\uninfe-upd.XML", True)
            PictureBox3.Visible = True


        Catch ex As Exception
            PictureBox3.Visible = False
            Using Msg As New Mensgem

                Msg.Text = "ERRO"
                Msg.Texto.Text = ex.Message
                Msg.ButaoSim.Visible = False
                Msg.ShowDialog()
            End Using

        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()

        Me.Hide()
        NotifyIcon1.ShowBalloonTip(500)
        TimerVerificar.Start()
    End Sub

    Private Sub lbl_instalando_Click(sender As Object, e As EventArgs) Handles lbl_instalando.Click

    End Sub

    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' REALIZANDO MANutençÃo 
        'APAGAR O ARQUIVO COMPACTADOO
        Try
            System.IO.File.Delete("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.Zip")

        Catch ex As Exception

        End Try
        Try
            System.IO.File.Delete("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.ZIP")

        Catch ex As Exception

        End Try
        Try
            System.IO.File.Delete("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.RAR")

        Catch ex As Exception

        End Try
        Try
            System.IO.File.Delete("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.Rar")

        Catch ex As Exception

        End Try

        If System.IO.Directory.Exists("C:\Allerel_Sistemas\SGV_Servidor") Then
            If System.IO.File.Exists("C:\Allerel_Sistemas\SGV_Servidor\Servidor_sql_server.txt") Then
                Label9.Visible = True
                lbl_legenda_operacao.Text = "Iniciar Atualização"
                lbl_legenda_operacao.Refresh()
            Else
                Nova_Instalacao = True
                Label11.Visible = True
                Nova_Instalacao = True
                lbl_legenda_operacao.Text = "Iniciar Instalação"
                lbl_legenda_operacao.Refresh()
            End If
        Else
            Nova_Instalacao = True
            Label11.Visible = True
            lbl_legenda_operacao.Text = "Iniciar Instalação"
            lbl_legenda_operacao.Refresh()

        End If

    End Sub


    Private Sub MetroTextBox1_Click(sender As Object, e As EventArgs)
        INSTALAR.ShowDialog()
    End Sub

    Private Sub MetroButton16_Click(sender As Object, e As EventArgs)
        Dispose()
    End Sub

    Private Sub MetroButton8_Click_1(sender As Object, e As EventArgs) Handles MetroButton8.Click
        Application.Exit()
    End Sub

    Private Sub MetroButton10_Click_1(sender As Object, e As EventArgs)


    End Sub
    Sub Baixar_atualizacoes()

        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        MatarProcessos("Allerel_SistemasGESTOR_DAV")
        Application.DoEvents()
        Application.DoEvents()
        MatarProcessos("Allerel_SistemasGESTOR_NFCE")
        Application.DoEvents()
        Application.DoEvents()
        MatarProcessos("Allerel_SistemasGESTOR")
        Application.DoEvents()
        Application.DoEvents()
        MatarProcessos("Allerel_Sistemas_Cloud_Driver")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        MatarProcessos("Monitor_MDe")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        MatarProcessos("TFORCA_DE_VENDAS")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        MatarProcessos("TFESTOQUE")

        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        MatarProcessos("TFINANCEIRO")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        MatarProcessos("TPESSOAS")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        MatarProcessos("TPRINT")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        MatarProcessos("TNFCE")
        If System.IO.File.Exists("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.Zip") Then

            System.IO.File.Delete("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.Zip")

        End If

        Confirmar_ou_criarPasta("C:\Allerel_Sistemas\Atualizador")

        DefineTratamentoEventos()
        LimparDados()

        pgbarDownload.Value = 0
        tempoInicio = DateTime.Now.Ticks

        Ler_arquivo_txt(0)

        ' ARQUIVOS2021
        Baixar_arquivo_atualizado(
    "https://www.jalvolor.com.br/Allerel_SistemasGESOR_Updates/ARQUIVOS2021.zip",
   "C:\Allerel_Sistemas\Atualizador\ARQUIVOS.Zip")

    End Sub
    Function Ler_arquivo_txt(ByVal Linha As Integer) As String

        If Not System.IO.File.Exists("C:\Allerel_Sistemas\SGV_Servidor\HostServer.txt") Then

            Ler_arquivo_txt = "Servidor=1"

        Else
            Try

                Dim arquivo_linha() As String = System.IO.File.ReadAllText("C:\Allerel_Sistemas\SGV_Servidor\HostServer.txt").Split(Environment.NewLine)
                Linha = Linha.ToString.Trim
                Linha = Linha.ToString.TrimEnd
                Linha = Linha.ToString.TrimStart

                Return arquivo_linha(Linha)

            Catch ex As Exception


            End Try

        End If

    End Function

    Sub DefineTratamentoEventos()
        Try

            AddHandler downloading.DownloadProgressChanged, New Net.DownloadProgressChangedEventHandler(AddressOf pegaDownloadEmProgresso_atualizacao)
            AddHandler downloading.DownloadFileCompleted, New System.ComponentModel.AsyncCompletedEventHandler(AddressOf DownloadTerminou_atualizacao)
            AddHandler Microsoft.Win32.SystemEvents.TimerElapsed, New TimerElapsedEventHandler(AddressOf AtualizaDownload_atualizacao)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Sub DefineTratamentoEventos_instalacao()
        Try

            AddHandler downloading_instalacao.DownloadProgressChanged, New Net.DownloadProgressChangedEventHandler(AddressOf pegaDownloadEmProgresso_Instalacao)
            AddHandler downloading_instalacao.DownloadFileCompleted, New System.ComponentModel.AsyncCompletedEventHandler(AddressOf DownloadTerminou_instalacao)
            AddHandler Microsoft.Win32.SystemEvents.TimerElapsed, New TimerElapsedEventHandler(AddressOf AtualizaDownload_instalacao)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' A cancelled or failed download leaves a partial or missing file: nothing goes on from it.
    ''' A failure shows its error.
    ''' </summary>
    Private Function Download_interrompido(e As ComponentModel.AsyncCompletedEventArgs) As Boolean
        If e.Error IsNot Nothing Then MsgBox("Erro ao Baixar Arquivos. Erro: " + e.Error.Message)
        Return e.Cancelled OrElse e.Error IsNot Nothing
    End Function

    Sub DownloadTerminou_atualizacao(sender As Object, e As ComponentModel.AsyncCompletedEventArgs)
        If Download_interrompido(e) Then Exit Sub

        If Me.Nova_Instalacao = True Then

            Confirmar_ou_criarPasta("C:\INSTALAR")

            lbl_legenda_operacao.Text = "Baixando Data base..."
            lbl_legenda_operacao.Refresh()

            DefineTratamentoEventos_instalacao()
            LimparDados()
            pgbarDownload.Value = 0
            pgbarDownload.Refresh()

            tempoInicio = DateTime.Now.Ticks

            Baixar_arquivo_instalacao(
            "https://www.jalvolor.com.br/Allerel_SistemasGESOR_Updates/@banco.bak",
           "C:\INSTALAR\@banco.bak")

        Else


            Dim frmInstalar As New INSTALAR
            frmInstalar.DOWNLOAD_AUTOMATICO = True
            frmInstalar.InstalarServidor = False
            frmInstalar.ShowDialog()

        End If
    End Sub

    Sub DownloadTerminou_instalacao(sender As Object, e As ComponentModel.AsyncCompletedEventArgs)
        If Download_interrompido(e) Then Exit Sub
        Dim frmInstalar As New INSTALAR
        frmInstalar.DOWNLOAD_AUTOMATICO = True
        frmInstalar.InstalarServidor = True
        frmInstalar.NOVA_INSTALACAO = True
        frmInstalar.ShowDialog()

    End Sub

    Private Sub MetroButton20_Click(sender As Object, e As EventArgs)
        Dim frmInstalar As New INSTALAR
        frmInstalar.InstalarServidor = True
        frmInstalar.InstalarServidor = True

        frmInstalar.ShowDialog()

    End Sub

    Private Sub Button2_Click_2(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frmInstalar As New INSTALAR
        frmInstalar.InstalarServidor = True
        frmInstalar.ShowDialog()

    End Sub


    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        CancelarDownload()
        Me.Dispose()
    End Sub

    Public Function Confirmar_ou_criarPasta(ByVal Caminho As String)
        If Not System.IO.File.Exists(Caminho) Then
            IO.Directory.CreateDirectory(Caminho)
        End If

    End Function
    Public Sub Deletar_arquivo_pasta()

        Try

            Dim temp_path = ""

            If Tipo_de_download = "nova atuaizacao" Then
                temp_path = Path.Combine(Path.GetTempPath(), "ARQUIVOS2021.zip")
            End If
            If Tipo_de_download = "@banco.bak" Then
                temp_path = Path.Combine(Path.GetTempPath(), "@banco.bak")
            End If

            If Tipo_de_download = "@bd_conexoes.bak" Then
                temp_path = Path.Combine(Path.GetTempPath(), "@bd_conexoes.bak")
            End If

            File.Delete(temp_path)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs)

    End Sub

    Public Function GetConnection_Conect_sql() As SqlConnection
        Dim con As SqlConnection
        Try
            Dim strConnString As String = "Data Source=.\SqlExpress;;Initial Catalog=Conec_sql;Integrated Security=True;Pooling=True"
            con = New SqlConnection(strConnString)
        Catch ex As Exception
            MsgBox("Erro de conexão com Servidor" & vbCrLf & "Erro: " & ex.Message)

        End Try

        Return con

    End Function
    Private Function Testar_conexao_conect() As Boolean
        Try
            Using conexao = GetConnection_Conect_sql()
                conexao.Open()
            End Using
            Return True

        Catch ex As Exception

        End Try

    End Function

End Class
