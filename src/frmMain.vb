' Declares the state of a Windows Forms window built partly on MetroFramework controls: file and
' GZip stream fields, WebClient instances, download timing and size counters, Boolean flags, FTP
' connection strings, a context menu with two items, and the designer's control fields. The
' constructor only runs InitializeComponent, so every control field stays Nothing until that call
' returns. Fields declared with Dim are Private by default inside a class.
Imports Microsoft.Win32
Imports Update.Utilidades.Criptografa
Imports System.Management
Imports System.IO
Imports System.ComponentModel
Imports System.Net.WebClient
Imports System.Net
Imports System.IO.Compression
Imports MetroFramework
Imports System.ServiceProcess
Imports Ionic.Zip
Imports System.Security.Permissions
Imports System.Threading
Imports System.ComponentModel.Design.ByteCode
Imports Newtonsoft.Json
Imports System.Net.Http
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GZipStream wraps an underlying stream and writes its final compressed block only when it is
    ''' closed or disposed.
    ''' </summary>
    Dim streamFonte As FileStream
    Dim streamDestino As FileStream
    Dim streamCompactado As IO.Compression.GZipStream
    Dim streamDescompactado As IO.Compression.GZipStream
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to whatever object the field holds, and assigning a new
    ''' object moves those handlers to it. client and WebConnection are created when the form is
    ''' constructed, while webClient starts as Nothing.
    ''' </summary>
    Dim WithEvents client As New WebClient
    Private WithEvents WebConnection As New WebClient
    ''' <summary>
    ''' DateTime fields default to DateTime.MinValue, so an elapsed time taken before one is
    ''' assigned spans centuries.
    ''' </summary>
    Private downloadStartTime11111 As DateTime
    Private totalBytesToReceive As Long
    Private WithEvents webClient As System.Net.WebClient
    Private downloadStartTime As DateTime
    ''' <summary>
    ''' Long counters start at zero, so fileSize must be set before dividing by it; for example, 512
    ''' of 2048 bytes gives 25 percent.
    ''' </summary>
    Dim bytesReceived As Long
    Dim fileSize As Long
    Dim Nome_do_backup, destination_download As String
    ''' <summary>
    ''' All these flags start as False.
    ''' </summary>
    Dim Download_Terminou, Banco_de_dados, conect_inr, Nova_Instalacao As Boolean
    Dim ServerName_ftp, Username_ftp, Password_ftp, FtpPort_ftp, Tipo_de_download As String
    Dim Destino_do_arquivo_de_update As String
    ''' <summary>
    ''' Holds seven strings at indices 0 through 6.
    ''' </summary>
    Public mostrarAlertas() As String = {"Alerta1", "Alerta2", "Alerta3", "Alerta4", "Alerta5", "Alerta6", "Alerta7"}
    Dim download_atualizacoes_ativo As Boolean
    Dim ATUALIZAR_ATUALIZADOR As Boolean
    ''' <summary>
    ''' ContextMenu and MenuItem are the older WinForms menu classes, and WithEvents lets the Click
    ''' event of each item be handled.
    ''' </summary>
    Public menu_contexto As New ContextMenu
    Public WithEvents Atualizar_Sistema As New MenuItem("Atualizar")
    Public WithEvents sai_app As New MenuItem("Sair")

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Nothing until InitializeComponent assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MetroButton17 As MetroFramework.Controls.MetroButton
    Friend WithEvents Button2 As Button
    Friend WithEvents legenda_arquivo As MetroFramework.Controls.MetroLabel
    Friend WithEvents MetroLabel1 As MetroFramework.Controls.MetroLabel
    Friend WithEvents MetroLabel6 As MetroFramework.Controls.MetroLabel
    Friend WithEvents lbl_velocidade As MetroFramework.Controls.MetroLabel
    Friend WithEvents MetroLabel5 As MetroFramework.Controls.MetroLabel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents MetroLabel7 As MetroFramework.Controls.MetroLabel
    Friend WithEvents Label9 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents MetroLabel9 As MetroFramework.Controls.MetroLabel
    Friend WithEvents MetroLabel8 As MetroFramework.Controls.MetroLabel
    ''' <summary>
    ''' A ProgressBar defaults to a range of 0 through 100, and setting Value outside Minimum to
    ''' Maximum throws.
    ''' </summary>
    Friend WithEvents pgbarDownload As ProgressBar
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents PictureBox9 As PictureBox
    ''' <summary>
    ''' This Timer raises Tick on the UI thread. BackgroundWorker1 runs DoWork on a thread-pool
    ''' thread, so controls should be updated from ProgressChanged or RunWorkerCompleted.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents MetroLabel11 As MetroFramework.Controls.MetroLabel
    Friend WithEvents Label5 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents Label18 As Label
    Friend WithEvents MetroButton10 As MetroFramework.Controls.MetroButton
    Friend WithEvents Button6 As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents lbl_tamanho As Label
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents Label14 As Label
    Friend WithEvents lbl_velocidade_down As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents lbl_tempo_decorrido As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents lblvelocidadmedia As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Button7 As Button
    Friend WithEvents lbl_legenda_operacao As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label25 As Label
    Friend WithEvents lbl_percentagem As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lbl_tamanho_baixado As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents lbl_tamanho_arquivo As Label
    Friend WithEvents Label28 As Label
End Class
