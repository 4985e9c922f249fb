' Wraps two fields of this form in public properties so other code can read and set them, and on
' load shows the three version selector buttons as unchecked.
Imports System.Data.SqlClient
Imports MetroFramework
Imports System.Management
Imports System.Threading
Imports Ionic.Zip
Imports System.ServiceProcess
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window

Partial Public Class FinalizarInstalacao
    Inherits System.Windows.Forms.Form

    '////////////////////////////////////////////////////////////////////////////

    Public Property Computador_servidor1 As Boolean
        Get
            Return Computador_servidor
        End Get
        Set(value As Boolean)
            Computador_servidor = value
        End Set
    End Property

    ''' <summary>
    ''' Set stores the value with no checks, so Nothing or an empty path passes straight into the
    ''' field.
    ''' </summary>
    Public Property Destino_do_arquivo_de_update1 As String
        Get
            Return Destino_do_arquivo_de_update
        End Get
        Set(value As String)
            Destino_do_arquivo_de_update = value
        End Set
    End Property
    '////////////////////////////////////////////////////////////////////////////
    Private Sub FinalizarInstalacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each button reuses the image held by pic_desmarcado, so all three show whatever image
        ' that control has when the form loads.
        btn_marcar_sqlserver_2019.BackgroundImage = pic_desmarcado.BackgroundImage
        btn_marcar_sqlserver_2022.BackgroundImage = pic_desmarcado.BackgroundImage
        btn_marcar_versao_2025.BackgroundImage = pic_desmarcado.BackgroundImage

    End Sub


End Class
