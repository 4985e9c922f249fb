' Starts the VPS server update: once Deletar_arquivo_pasta runs, a new installation opens a modal
' FinalizarInstalacao dialog, and otherwise the update download is awaited.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "VARIÁVEIS PRIVADAS"

#End Region

#Region "FUNÇÕES - ÚNICAS/SUBS DO PROGRAMA"
    Public Async Sub Iniciar_atualizacao_servidor_vps()
        lbl_legenda_operacao.Visible = True
        Deletar_arquivo_pasta()
        If Nova_Instalacao = True Then
            Dim f As New FinalizarInstalacao
            f.Desativar_botoes()
            f.ShowDialog()
        Else
            lbl_legenda_operacao.Text = "Baixando Atualizações..."
            ' Refresh repaints the label at once, so its new text shows before the download
            ' begins.
            lbl_legenda_operacao.Refresh()
            Tipo_de_download = "nova atuaizacao"
            Await Baixar_nova_atualizacao_vps()
        End If
    End Sub
#End Region

End Class
