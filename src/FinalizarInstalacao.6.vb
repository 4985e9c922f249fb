Imports System.Data.SqlClient
Imports System.Net.NetworkInformation
Imports MetroFramework

Partial Public Class FinalizarInstalacao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the step actions in their initial state: nothing can run before the steps before it.
    ''' </summary>
    Public Sub Desativar_botoes()
        Label7.Enabled = False
        Label6.Enabled = False
        Label9.Enabled = False
        Label2.Enabled = False
        Label5.Enabled = False
        btn_concluir_instalacao.Enabled = False
        btn_concluir_instalacao.Visible = False
    End Sub

    Private Sub Marcar_servidor()
        MetroButton5.BackColor = MetroColors.Blue
        MetroButton5.BackgroundImage = pictu_marcada_na_opcao.BackgroundImage
        MetroButton2.BackColor = MetroColors.Silver
        MetroButton2.BackgroundImage = Nothing
    End Sub

    ''' <summary>
    ''' This computer is the SQL Server host when its own instance answers.
    ''' </summary>
    Function VerificarSeEServidor() As Boolean
        Try
            Using cn As SqlConnection = GetConnection_master()
                cn.Open()
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Enables the sa login and gives it the password that the sa connection strings use.
    ''' </summary>
    Function Alterar_senha_tentativaa_1() As Boolean
        Try
            Using cn As SqlConnection = GetConnection_master(),
                  cmd As New SqlCommand("ALTER LOGIN [sa] WITH CHECK_POLICY = OFF; ALTER LOGIN [sa] ENABLE; EXEC sp_password @old = NULL, @new = @senha, @loginame = 'sa'", cn)
                cmd.Parameters.AddWithValue("@senha", "<sa-password>")
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
            lbl_legenda.Text = "Senha do sqlserver configurada"
            Return True
        Catch ex As Exception
            lbl_legenda.Text = "Não foi possível configurar a senha: " & ex.Message
            Return False
        End Try
    End Function

    Function Alterar_senha_tentativaa_versao_antiga() As Boolean
        Alterar_senha_tentativaa_versao_antiga = Configurar_senha_padrao()
        lbl_legenda.Text = If(Alterar_senha_tentativaa_versao_antiga, "Senha do sqlserver configurada", "Não foi possível configurar a senha")
    End Function

    Sub criar_banco_de_Conexoes_clique()
        lbl_leganda_comando.Text = "Criando banco de Conexões..Aguarde!"
        lbl_leganda_comando.Refresh()
        If criar_database_db_conexoes() = True Then
            lbl_leganda_comando.Text = "Banco de Conexões criado"
            Label6.Enabled = True
        Else
            lbl_leganda_comando.Text = "Não foi possível criar o banco de Conexões"
        End If
        lbl_leganda_comando.Refresh()
    End Sub

    ''' <summary>
    ''' Step 2: restores the client's cloud backup when "Vou Restaurar o banco de dados" is checked,
    ''' otherwise creates the database from @banco.bak.
    ''' </summary>
    Sub finalizar_e_criar_bd()
        If MetroRadioButton1.Checked Then
            Using lista As New frm_lista_backups
                lista.nome_banco_de_dados = txt_nome_do_banco_de_dados.Text
                lista.cnpj_do_cliente = tx_cnpj_do_cliente.Text
                lista.ShowDialog()
                If lista.Operacao_concluida1 Then
                    btn_concluir_instalacao.Enabled = True
                    btn_concluir_instalacao.Visible = True
                End If
            End Using
        Else
            criar_database_modo_padrao()
        End If
    End Sub

    ''' <summary>
    ''' The rows of TB_CN in Conec_sql, or Nothing when they cannot be read.
    ''' </summary>
    Function Carregar_dados_conexao_concect() As DataTable
        Try
            Using cn As SqlConnection = GetConnection_Conect_sql(),
                  adaptador As New SqlDataAdapter("SELECT * FROM TB_CN", cn)
                Dim tabela As New DataTable
                adaptador.Fill(tabela)
                Return tabela
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Function Pingar_servidor(host As String) As Boolean
        Try
            Using p As New Ping
                Return p.Send(host, 3000).Status = IPStatus.Success
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
