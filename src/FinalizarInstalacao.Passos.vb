Imports System.Data.SqlClient
Imports System.Net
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
    Function Alterar_senha_tentativa_1() As Boolean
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

    Function Alterar_senha_tentativa_versao_antiga() As Boolean
        Alterar_senha_tentativa_versao_antiga = Configurar_senha_padrao()
        lbl_legenda.Text = If(Alterar_senha_tentativa_versao_antiga, "Senha do sqlserver configurada", "Não foi possível configurar a senha")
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
    Function Carregar_dados_conexao_conect() As DataTable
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

    ' The checklist: a check and its fix for each setting this computer needs.
    Private ReadOnly Configuracoes As (Nome As String, Verificar As Func(Of Boolean), Configurar As Action)() = {
        ("Regra do firewall para o sistema", Function() Verificar_se_regra_ja_existe("Allerel_SistemasGESTOR"),
            Sub() Criar_regra_firewall_para_erp("Allerel_SistemasGESTOR", "Allerel Sistemas GESTOR", "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR.exe", NetFwTypeLib.NET_FW_RULE_DIRECTION_.NET_FW_RULE_DIR_IN, NetFwTypeLib.NET_FW_ACTION_.NET_FW_ACTION_ALLOW)),
        ("Regra do firewall para a porta do sqlserver (1433)", Function() Verificar_se_regra_ja_existe("SQL Server 1433"),
            Sub() Criar_regra_para_porta_sql_server("SQL Server 1433", "Porta do sqlserver", 1433)),
        ("Compartilhar a pasta C:\Allerel_Sistemas", Function() Verificar_se_pasta_esta_compartilhada("C:\Allerel_Sistemas"),
            Sub() Compartilhar_pasta_raiz_do_erp("C:\Allerel_Sistemas"))}

    ''' <summary>
    ''' Fills DataGridView1 with each setting and its state: "OK" when its check passes.
    ''' </summary>
    Sub Verificar_configuracoes()
        DataGridView1.Rows.Clear()
        For Each item In Configuracoes
            Dim ok As Boolean
            Try
                ok = item.Verificar()
            Catch ex As Exception
                ok = False
            End Try
            DataGridView1.Rows.Add(item.Nome, If(ok, "OK", "PENDENTE"), "Configurar")
        Next
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 OrElse e.ColumnIndex <> Column8.Index Then Exit Sub
        Configuracoes(e.RowIndex).Configurar()
        Verificar_configuracoes()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, Label25.Click
        Verificar_configuracoes()
    End Sub

    Private Sub rd_servidor_CheckedChanged(sender As Object, e As EventArgs) Handles rd_servidor.CheckedChanged, rd_terminal.CheckedChanged
        lbl_legenda_mostrar.Visible = False
        MetroCheckBox2.Visible = rd_servidor.Checked
        btn_conectar_servidor.Visible = rd_terminal.Checked
        Verificar_configuracoes()
    End Sub

    ' A click on a field's placeholder hides it and puts the focus in the field beneath it.
    Private Sub Label21_Click(sender As Object, e As EventArgs) Handles Label21.Click, Label22.Click, Label23.Click
        Dim campos As New Dictionary(Of Label, TextBox) From {{Label21, txt_nome_fantasia}, {Label22, tx_cnpj_do_cliente}, {Label23, txt_nome_do_banco_de_dados}}
        sender.Visible = False
        campos(sender).Focus()
    End Sub

    Private Sub btn_marcar_sqlserver_2022_Click(sender As Object, e As EventArgs) Handles btn_marcar_sqlserver_2022.Click
        Marcar_versao(btn_marcar_sqlserver_2022, "2022")
    End Sub

    Private Sub btn_marcar_versao_2025_Click(sender As Object, e As EventArgs) Handles btn_marcar_versao_2025.Click
        Marcar_versao(btn_marcar_versao_2025, "2025")
    End Sub

    ''' <summary>
    ''' Marks one SQL Server version and unmarks the others, as MetroButton14_Click does for 2019; a
    ''' second click unmarks it.
    ''' </summary>
    Private Sub Marcar_versao(botao As MetroFramework.Controls.MetroButton, versao As String)
        If botao.BackgroundImage Is pic_desmarcado.BackgroundImage Then
            For Each outro In {btn_marcar_sqlserver_2014, btn_marcar_sqlserver_2019, btn_marcar_sqlserver_2022, btn_marcar_versao_2025}
                outro.BackgroundImage = pic_desmarcado.BackgroundImage
            Next
            botao.BackgroundImage = pictu_marcada_na_opcao.BackgroundImage
            Funcoes.Versao_do_banco_de_dados = versao
            MetroTile8.Visible = True
        Else
            botao.BackgroundImage = pic_desmarcado.BackgroundImage
            MetroTile8.Visible = False
        End If
    End Sub

    ' MetroPanel5's width as the form laid it out: "Voltar" and "Cancelar" give it back.
    Private largura_do_painel5 As Integer

    Private Sub Guardar_largura_do_painel5(sender As Object, e As EventArgs) Handles MyBase.Load
        largura_do_painel5 = MetroPanel5.Width
    End Sub

    ' "Voltar" on the version panel goes back to the server question.
    Private Sub MetroTile7_Click(sender As Object, e As EventArgs) Handles MetroTile7.Click
        MetroPanel2.Width = 0
        MetroPanel1.Left = 10
        MetroPanel1.Width = 978
    End Sub

    ' "Voltar" on the database panel goes back to the version panel.
    Private Sub MetroTile9_Click(sender As Object, e As EventArgs) Handles MetroTile9.Click
        MetroPanel3.Width = 0
        MetroPanel2.Left = 10
        MetroPanel2.Width = 978
    End Sub

    ' "Cancelar" goes back to the first panel.
    Private Sub MetroTile10_Click(sender As Object, e As EventArgs) Handles MetroTile10.Click
        MetroPanel3.Width = 0
        MetroPanel5.Width = largura_do_painel5
    End Sub

    ' Restoring the client's backup offers the two ways of replacing the current database.
    Private Sub MetroRadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles MetroRadioButton1.CheckedChanged
        MetroRadioButton3.Visible = MetroRadioButton1.Checked
        MetroRadioButton4.Visible = MetroRadioButton1.Checked
        MetroRadioButton3.BringToFront()
    End Sub

    Private Sub MetroRadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles MetroRadioButton3.CheckedChanged
        If MetroRadioButton3.Checked AndAlso Restaurar_com_with_move(txt_nome_do_banco_de_dados.Text) Then Mostrar_concluir()
    End Sub

    Private Sub MetroRadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles MetroRadioButton4.CheckedChanged
        If MetroRadioButton4.Checked AndAlso Restaurar_banco_de_dados_modo_replace(txt_nome_do_banco_de_dados.Text, "", False, True) Then Mostrar_concluir()
    End Sub

    Private Sub Mostrar_concluir()
        btn_concluir_instalacao.Enabled = True
        btn_concluir_instalacao.Visible = True
    End Sub

    Private Sub btn_conectar_servidor_Click(sender As Object, e As EventArgs) Handles btn_conectar_servidor.Click
        Conectar_ao_servidor()
    End Sub

    ''' <summary>
    ''' Finishes the server's installation: the configuration file (line 0 the database, line 1 this
    ''' server) makes the next start of the program an update.
    ''' </summary>
    Private Sub btn_concluir_instalacao_Click(sender As Object, e As EventArgs) Handles btn_concluir_instalacao.Click
        If SALVAR(txt_nome_do_banco_de_dados.Text + vbNewLine + Dns.GetHostName(), "Servidor_sql_server") Then
            Dim msg As New Mensagem_padrao("Parabens. Instação concluida com sucesso!")
            msg.ShowMessageBox_sucesso()
            Me.Close()
        End If
    End Sub

    Private Sub btn_fehcar_Click(sender As Object, e As EventArgs) Handles btn_fehcar.Click
        Me.Close()
    End Sub

End Class
