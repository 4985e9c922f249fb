' Defines the controls, fields and Win32 declarations of the installation finishing window. It
' holds a WebClient, flags, a download destination and GZip streams at class level, so state
' carries from one method's call to the next. The region of native declarations supports enabling
' a privilege on the current process token: get the process handle, open its token, look up the
' privilege's LUID, then adjust the token with a TokenPrivileges value. NetShareAdd is declared
' alongside for creating a network share.
Imports MetroFramework
Imports System.ServiceProcess
Imports System.Threading
Imports Ionic.Zip
Imports System.Net.WebClient
Imports System.Net
Imports System.IO
Imports System.Net.Mail
Imports System.ComponentModel
Imports System.Net.Security
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.IO.Pipes
Imports System.IO.Compression
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FinalizarInstalacao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first so every WithEvents control exists before any handler can
    ''' reach it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws; components stays Nothing when the designer added no components.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label13 As Label
    Friend WithEvents lbl_legenda As Label
    Friend WithEvents MetroCheckBox2 As MetroFramework.Controls.MetroCheckBox
    Friend WithEvents MetroLabel4 As MetroFramework.Controls.MetroLabel
    Friend WithEvents MetroRadioButton3 As MetroFramework.Controls.MetroRadioButton
    Friend WithEvents MetroRadioButton4 As MetroFramework.Controls.MetroRadioButton
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As Button
    Friend WithEvents pnl_servidor As Panel
    Friend WithEvents rd_terminal As RadioButton
    Friend WithEvents rd_servidor As RadioButton
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents txt_nome_do_banco_de_dados As TextBox
    Friend WithEvents tx_cnpj_do_cliente As TextBox
    Friend WithEvents btn_fehcar As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewButtonColumn
    Friend WithEvents MetroLabel2 As MetroFramework.Controls.MetroLabel
    Friend WithEvents btn_marcar_sqlserver_2022 As MetroFramework.Controls.MetroButton
    Friend WithEvents txt_nome_fantasia As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents lbl_legenda_mostrar As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents btn_conectar_servidor As Button
    Friend WithEvents lbl_leganda_comando As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents MetroLabel3 As MetroFramework.Controls.MetroLabel
    Friend WithEvents btn_marcar_versao_2025 As MetroFramework.Controls.MetroButton
    Friend WithEvents Label26 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents pictu_marcada_na_opcao As PictureBox
    Friend WithEvents pic_desmarcado As PictureBox
    Friend WithEvents MetroButton6 As MetroFramework.Controls.MetroButton
    Friend WithEvents MetroButton4 As MetroFramework.Controls.MetroButton

    ''' <summary>
    ''' Created with the form, and WithEvents lets handlers bind to its events through Handles
    ''' clauses.
    ''' </summary>
    Dim WithEvents client As New WebClient()
    Dim Computador_servidor As Boolean
    Dim Destino_do_arquivo_de_update As String
    Dim pacote_instalado As Boolean
    Dim Tipo_de_download As String
    ''' <summary>
    ''' These streams live at class level, so whatever opens them must also close them, or the files
    ''' stay locked.
    ''' </summary>
    Private streamFonte As FileStream
    Private streamDestino As FileStream
    Private streamCompactado As GZipStream
    Private streamDescompactado As GZipStream
    ''' <summary>
    ''' Starts at zero for each new form instance.
    ''' </summary>
    Dim CONTA As Integer = 0
#Region "IMPORTANTE"
    ''' <summary>
    ''' These match the Win32 values for an enabled privilege, token query access and token
    ''' privilege adjustment; for example, TokenQuery Or AdjustPrivileges gives 8 + 32 = 40
    ''' (&amp;H28).
    ''' </summary>
    Const PrivilegeEnabled As Integer = 2
    Const TokenQuery As Integer = 8
    Const AdjustPrivileges As Integer = &H20

    ''' <summary>
    ''' LookupPrivilegeValue turns this name into the LUID stored in TokenPrivileges.Luid.
    ''' </summary>
    Const ShutdownPrivilege As String = "SeShutdownPrivilege"

    ''' <summary>
    ''' Returns 0 on success; buf must point to a share structure matching level, and parm_err
    ''' receives the index of the rejected parameter.
    ''' </summary>
    <DllImport("Netapi32.dll")>
    Private Shared Function NetShareAdd(servername As String, level As Integer, buf As IntPtr, ByRef parm_err As Integer) As Integer
    End Function

    <DllImport("kernel32.dll")>
    Friend Shared Function GetCurrentProcess() As IntPtr
    End Function

    ''' <summary>
    ''' The handle from GetCurrentProcess is passed here; nonzero means success, and SetLastError
    ''' lets Marshal.GetLastWin32Error report the cause.
    ''' </summary>
    <DllImport("advapi32.dll", SetLastError:=True)>
    Friend Shared Function OpenProcessToken(processHandle As IntPtr, desiredAccess As Integer, ByRef tokenHandle As IntPtr) As Integer
    End Function

    <DllImport("advapi32.dll", SetLastError:=True)>
    Friend Shared Function LookupPrivilegeValue(systemName As String, name As String, ByRef luid As Long) As Integer
    End Function

    ''' <summary>
    ''' A nonzero return does not prove the privilege was granted, so the last Win32 error still has
    ''' to be checked; previousState and length may be IntPtr.Zero with bufferLength 0.
    ''' </summary>
    <DllImport("advapi32.dll", SetLastError:=True)>
    Friend Shared Function AdjustTokenPrivileges(tokenHandle As IntPtr, disableAllPrivileges As Boolean, ByRef newState As TokenPrivileges, bufferLength As Integer, previousState As IntPtr, length As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' The Win32 TOKEN_PRIVILEGES with a single entry: the count, the 64-bit LUID and its attributes.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Friend Structure TokenPrivileges
        ''' <summary>
        ''' Set to 1, since the structure carries exactly one LUID and attribute pair; Pack:=1 keeps
        ''' it at 4 + 8 + 4 = 16 bytes.
        ''' </summary>
        Public Count As Integer
        Public Luid As Long
        ''' <summary>
        ''' Set to PrivilegeEnabled to turn the privilege on.
        ''' </summary>
        Public Attr As Integer
    End Structure
#End Region

End Class
