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

        Tipo_de_donwload = "atualizar"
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

End Class
