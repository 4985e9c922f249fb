''' <summary>
''' Shows modal Mensgem dialogs with a fixed title per kind: information, success or question. Each
''' helper fills in the text, shows or hides the Yes button according to its flag, waits for the
''' dialog to close and disposes it; none reports the user's answer, since the functions return
''' Nothing.
''' </summary>
Module Padroes_mensagens
    Public Function _Erro(texto As String, Botao_Sim_Visivel As Boolean)

        Using msg = New Mensgem
            msg.Text = "INFORMAÇÃO!"
            msg.Texto.Text = texto
            If Botao_Sim_Visivel = True Then
                msg.ButaoSim.Visible = True
            Else
                msg.ButaoSim.Visible = False
            End If

            msg.ShowDialog()
        End Using

    End Function
    Public Function _Sucesso(texto As String, Botao_Sim_Visivel As Boolean)

        Using msg = New Mensgem
            msg.Text = "SUCESSO!"
            msg.Texto.Text = texto
            If Botao_Sim_Visivel = True Then
                msg.ButaoSim.Visible = True
            Else
                msg.ButaoSim.Visible = False
            End If

            msg.ShowDialog()
        End Using

    End Function
    Public Function _Pergunta(texto As String, Botao_Sim_Visivel As Boolean)

        Using msg = New Mensgem
            msg.Text = "PERUNTA!"
            msg.Texto.Text = texto
            If Botao_Sim_Visivel = True Then
                msg.ButaoSim.Visible = True
            Else
                msg.ButaoSim.Visible = False
            End If

            msg.ShowDialog()
        End Using

    End Function

End Module

' Message helpers of the wizard and of the backup list: they show their text through
' Padroes_mensagens, which uses the Mensgem dialog.
Public Class Mensagem_padrao
    Private ReadOnly texto As String

    Public Sub New(texto As String)
        Me.texto = texto
    End Sub

    Public Sub ShowMessageBox_sucesso()
        _Sucesso(texto, False)
    End Sub

    Public Sub ShowMessageBox_erro()
        _Erro(texto, False)
    End Sub

    ''' <summary>
    ''' Shows the same dialog as ShowMessageBox_erro, titled INFORMAÇÃO!.
    ''' </summary>
    Public Sub ShowMessageBox_alerta()
        _Erro(texto, False)
    End Sub
End Class

''' <summary>
''' Both methods show the text in the same information dialog with the Yes button hidden.
''' </summary>
Public Class Mensagem_aviso
    Private ReadOnly texto As String

    Public Sub New(texto As String)
        Me.texto = texto
    End Sub

    Public Sub ShowMessageBox()
        _Erro(texto, False)
    End Sub

    Public Sub ShowMessageBox2()
        _Erro(texto, False)
    End Sub
End Class
