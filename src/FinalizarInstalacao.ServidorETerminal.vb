Imports Security = System.Security
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.DirectoryServices
Imports System.IO
Imports System.Management
Imports System.Net
Imports MetroFramework

Partial Public Class FinalizarInstalacao
    Inherits Form

    Private Sub MetroButton14_Click(sender As Object, e As EventArgs) Handles btn_marcar_sqlserver_2019.Click
        If btn_marcar_sqlserver_2019.BackgroundImage Is pic_desmarcado.BackgroundImage Then

            btn_marcar_sqlserver_2019.BackgroundImage = pictu_marcada_na_opcao.BackgroundImage
            btn_marcar_sqlserver_2014.BackgroundImage = pic_desmarcado.BackgroundImage
            btn_marcar_sqlserver_2022.BackgroundImage = pic_desmarcado.BackgroundImage
            btn_marcar_versao_2025.BackgroundImage = pic_desmarcado.BackgroundImage
            Funcoes.Versao_do_banco_de_dados = "2019"
            MetroTile8.Visible = True
        Else
            btn_marcar_sqlserver_2019.BackgroundImage = pic_desmarcado.BackgroundImage
            MetroTile8.Visible = False
        End If
    End Sub

    Function Criar_regra_firewall_para_erp(ByVal nome_da_regra As String, description As String, ByVal applicationPath As String, ByVal direction As NetFwTypeLib.NET_FW_RULE_DIRECTION_, ByVal action As NetFwTypeLib.NET_FW_ACTION_) As Boolean

        Try


            ' Cria uma nova regra de entrada
            Dim firewallPolicy As NetFwTypeLib.INetFwPolicy2 = CType(Activator.CreateInstance(Type.GetTypeFromProgID("HNetCfg.FwPolicy2")), NetFwTypeLib.INetFwPolicy2)
            Dim rule As NetFwTypeLib.INetFwRule = CType(Activator.CreateInstance(Type.GetTypeFromProgID("HNetCfg.FWRule")), NetFwTypeLib.INetFwRule)
            rule.Name = nome_da_regra
            rule.Description = description
            rule.ApplicationName = applicationPath
            rule.Protocol = NetFwTypeLib.NET_FW_IP_PROTOCOL_.NET_FW_IP_PROTOCOL_ANY
            rule.Direction = NetFwTypeLib.NET_FW_RULE_DIRECTION_.NET_FW_RULE_DIR_IN
            rule.Action = NetFwTypeLib.NET_FW_ACTION_.NET_FW_ACTION_ALLOW
            rule.Enabled = True

            ' Adiciona a nova regra à política de firewall
            firewallPolicy.Rules.Add(rule)

            Return True
        Catch ex As Exception

        End Try
    End Function
    Function Verificar_se_regra_ja_existe(ByVal nome_da_regra As String) As Boolean
        Dim firewallPolicy As NetFwTypeLib.INetFwPolicy2

        Try

            firewallPolicy = CType(Activator.CreateInstance(Type.GetTypeFromProgID("HNetCfg.FwPolicy2")), NetFwTypeLib.INetFwPolicy2)
            For Each rule As NetFwTypeLib.INetFwRule In firewallPolicy.Rules
                If rule.Name = nome_da_regra Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception

        End Try
    End Function

    Function Criar_regra_para_porta_sql_server(ByVal nome_da_regra As String, ByVal descricao_da_regra As String, numero_da_porta As Integer) As Boolean
        Try


            ' Cria uma nova regra de entrada
            Dim firewallPolicy As NetFwTypeLib.INetFwPolicy2 = CType(Activator.CreateInstance(Type.GetTypeFromProgID("HNetCfg.FwPolicy2")), NetFwTypeLib.INetFwPolicy2)
            Dim rule As NetFwTypeLib.INetFwRule = CType(Activator.CreateInstance(Type.GetTypeFromProgID("HNetCfg.FWRule")), NetFwTypeLib.INetFwRule)
            rule.Name = nome_da_regra
            rule.Description = descricao_da_regra
            rule.Protocol = NetFwTypeLib.NET_FW_IP_PROTOCOL_.NET_FW_IP_PROTOCOL_TCP
            rule.LocalPorts = numero_da_porta.ToString()
            rule.Direction = NetFwTypeLib.NET_FW_RULE_DIRECTION_.NET_FW_RULE_DIR_IN
            rule.Action = NetFwTypeLib.NET_FW_ACTION_.NET_FW_ACTION_ALLOW
            rule.Enabled = True
            rule.InterfaceTypes = "All"

            ' Adiciona a nova regra à política de firewall
            firewallPolicy.Rules.Add(rule)

            Return True
        Catch ex As Exception

        End Try
    End Function

    Function Compartilhar_pasta_raiz_do_erp(caminho_da_pasta As String) As Boolean
        Dim nome_de_compartilhamento As String = "Allerel_Sistemas"

        ' Verifica se o nome de compartilhamento foi fornecido
        If String.IsNullOrEmpty(nome_de_compartilhamento) Then
            Dim Msg As New Mensagem_aviso("Falta o nome das Pata")
            Msg.ShowMessageBox2()
            Exit Function
        End If

        If Directory.Exists("C:\Allerel_Sistemas") = False Then
            Directory.CreateDirectory("C:\Allerel_Sistemas")
        End If


        If Directory.Exists("C:\Allerel_Sistemas\SGV_Servidor") = False Then
            Directory.CreateDirectory("C:\Allerel_Sistemas\SGV_Servidor")
        End If

        Try

            ' CAMINHO DA PASTA: 
            nome_de_compartilhamento = ("C:\Allerel_Sistemas")
            ' Verifica se a pasta fornecida existe
            If Directory.Exists("C:\Allerel_Sistemas") Then
                Dim dirInfo As New DirectoryInfo(nome_de_compartilhamento)
                Dim dirSecurity As Security.AccessControl.DirectorySecurity = dirInfo.GetAccessControl()
                Dim sid As New System.Security.Principal.SecurityIdentifier(Security.Principal.WellKnownSidType.WorldSid, Nothing)
                Dim rule As New Security.AccessControl.FileSystemAccessRule(sid, Security.AccessControl.FileSystemRights.ReadAndExecute, Security.AccessControl.InheritanceFlags.ContainerInherit Or Security.AccessControl.InheritanceFlags.ObjectInherit, Security.AccessControl.PropagationFlags.None, Security.AccessControl.AccessControlType.Allow)
                dirSecurity.AddAccessRule(rule)
                dirInfo.SetAccessControl(dirSecurity)

                ' Obtém o nome da pasta para criar o Share
                Dim folderName As String = Path.GetFileName(nome_de_compartilhamento)

                ' Configura o objeto WMI para o compartilhamento
                Dim scope As New ManagementScope("\root\CIMV2")
                Dim classPath As New ManagementPath("Win32_Share")
                Dim options As ObjectGetOptions = Nothing
                Dim shareClass As New ManagementClass(scope, classPath, options)
                Dim inParams As ManagementBaseObject = shareClass.GetMethodParameters("Create")

                ' Configuração dos parâmetros para o compartilhamento
                inParams("Description") = "Pasta compartilhada via Instalador Allerel Sistemas"
                inParams("Name") = folderName
                inParams("Path") = nome_de_compartilhamento
                inParams("Type") = 0 ' Compartilhar para todos  
                inParams("MaximumAllowed") = Nothing ' Sem limite de usuários
                inParams("Password") = Nothing
                inParams("Access") = Nothing

                ' Cria o compartilhamento
                Dim outParams As ManagementBaseObject = shareClass.InvokeMethod("Create", inParams, Nothing)
                Dim result As Integer = CType(outParams("ReturnValue"), Integer)


                ' Verifica o resultado do compartilhamento
                If result <> 0 Then
                    Dim Msg As New Mensagem_aviso("FALHA NA OPERAÇÃO" + vbCrLf + vbCrLf + "Não foi possível co" + vbCrLf + vbCrLf + "")
                    Msg.ShowMessageBox2()
                End If
            Else
                Dim msg As New Mensagem_aviso("FALHA NA OPERAÇÃO" + vbCrLf + vbCrLf + "Pasta não enconrada" + vbCrLf + vbCrLf + "")
                msg.ShowMessageBox2()
            End If


            nome_de_compartilhamento = ("C:\Allerel_Sistemas\SGV_Servidor")
            ' Verifica se a pasta fornecida existe
            If Directory.Exists("C:\Allerel_Sistemas\SGV_Servidor") Then
                Dim dirInfo As New DirectoryInfo(nome_de_compartilhamento)
                Dim dirSecurity As Security.AccessControl.DirectorySecurity = dirInfo.GetAccessControl()
                Dim sid As New System.Security.Principal.SecurityIdentifier(Security.Principal.WellKnownSidType.WorldSid, Nothing)
                Dim rule As New Security.AccessControl.FileSystemAccessRule(sid, Security.AccessControl.FileSystemRights.ReadAndExecute, Security.AccessControl.InheritanceFlags.ContainerInherit Or Security.AccessControl.InheritanceFlags.ObjectInherit, Security.AccessControl.PropagationFlags.None, Security.AccessControl.AccessControlType.Allow)
                dirSecurity.AddAccessRule(rule)
                dirInfo.SetAccessControl(dirSecurity)

                ' Obtém o nome da pasta para criar o Share
                Dim folderName As String = Path.GetFileName(nome_de_compartilhamento)

                ' Configura o objeto WMI para o compartilhamento
                Dim scope As New ManagementScope("\root\CIMV2")
                Dim classPath As New ManagementPath("Win32_Share")
                Dim options As ObjectGetOptions = Nothing
                Dim shareClass As New ManagementClass(scope, classPath, options)
                Dim inParams As ManagementBaseObject = shareClass.GetMethodParameters("Create")

                ' Configuração dos parâmetros para o compartilhamento
                inParams("Description") = "Pasta compartilhada via Instalador Allerel Sistemas"
                inParams("Name") = folderName
                inParams("Path") = nome_de_compartilhamento
                inParams("Type") = 0 ' Compartilhar para todos
                inParams("MaximumAllowed") = Nothing ' Sem limite de usuários
                inParams("Password") = Nothing
                inParams("Access") = Nothing

                ' Cria o compartilhamento
                Dim outParams As ManagementBaseObject = shareClass.InvokeMethod("Create", inParams, Nothing)
                Dim result As Integer = CType(outParams("ReturnValue"), Integer)

                ' Verifica o resultado do compartilhamento
                If result = 0 Then
                    Return True
                Else
                    Dim Msg As New Mensagem_aviso("FALHA NA OPERAÇÃO" + vbCrLf + vbCrLf + "Não foi possível co" + vbCrLf + vbCrLf + "")
                    Msg.ShowMessageBox2()
                End If
            Else
                Dim msg As New Mensagem_aviso("FALHA NA OPERAÇÃO" + vbCrLf + vbCrLf + "Pasta não enconrada" + vbCrLf + vbCrLf + "")
                msg.ShowMessageBox2()

            End If

        Catch ex As Exception
            ' Caso ocorra algum erro ao compartilhar a pasta, ele será exibido
            MessageBox.Show($"Ocorreu um erro ao tentar compartilhar a pasta: {ex.Message}", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim msg As New Mensagem_aviso("FALHA NA OPERAÇÃO" + vbCrLf + "Erro encontrat" + vbCrLf + vbCrLf + "" + ex.Message + "")
            msg.ShowMessageBox2()

        End Try
    End Function
    Function Verificar_se_pasta_esta_compartilhada(caminho_da_pasta As String) As Boolean
        ' Obtém o nome da pasta a ser verificada
        Dim nome As String = New DirectoryInfo(caminho_da_pasta).Name

        ' Configura o objeto WMI para verificar se a pasta está compartilhada
        Dim query As String = $"SELECT * FROM Win32_Share WHERE Path = '{caminho_da_pasta.Replace("\", "\\").Replace("'", "\'")}'"
        Dim searcher As New ManagementObjectSearcher(query)
        Dim results As ManagementObjectCollection = searcher.Get()
        Dim name As String = ""

        ' Verifica se a consulta retornou resultados
        For Each result As ManagementObject In results
            name = result("Name").ToString()

            If name = nome Then
                ' Retorna True se a pasta estiver compartilhada
                Return True

            End If


        Next

        ' Retorna False se a pasta não estiver compartilhada
        Return False

    End Function

    Function GetComputerEntry(domainEntry As DirectoryEntry) As DirectoryEntry


        Dim computerName As String = Environment.MachineName

        Dim searcher As DirectorySearcher = New DirectorySearcher(domainEntry)
        searcher.Filter = "(&(objectCategory=computer)(name=" & computerName & "))"

        Dim result As SearchResult = searcher.FindOne()

        If result IsNot Nothing Then
            Return result.GetDirectoryEntry()
        Else
            Return Nothing
        End If
    End Function

    Function Alterar_nome_para_servidor() As Boolean
        Dim nome_do_servidor As String = "SERVIDOR"
        Try
            Dim rootDSE As New DirectoryEntry("LDAP://RootDSE")
            Dim domainName As String = rootDSE.Properties("defaultNamingContext").Value.ToString()
            Dim domainEntry As New DirectoryEntry("LDAP://" & domainName)

            Dim computerEntry As DirectoryEntry = GetComputerEntry(domainEntry)
            If computerEntry IsNot Nothing Then
                ' Rename takes the relative distinguished name of the computer object.
                computerEntry.Rename("CN=" & nome_do_servidor)
                computerEntry.CommitChanges()
                Return True

            End If
        Catch ex As Exception
            ' Outside a domain there is no directory to read: the computer keeps its name.
            Return False
        End Try


    End Function

    Private Sub MetroTile2_Click_1(sender As Object, e As EventArgs) Handles MetroTile2.Click
        'não pode ser o banco servidor
        If rd_terminal.Checked Then


            If lbl_legenda_mostrar.Text.Contains("Localizado") Then
                Dim msg As New Mensagem_padrao("Terminal Configurado com sucesso!")
                msg.ShowMessageBox_sucesso()
                Process.Start("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Update.exe")
                Me.Dispose()
                Exit Sub
            Else
                Dim msg As New Mensagem_aviso("Configure o Terminal antes")
                msg.ShowMessageBox()
                Exit Sub
            End If

        End If


        Label6.Enabled = True
        If rd_servidor.Checked = False And rd_terminal.Checked = False Then
            Dim Msg As New Mensagem_aviso("OPERAÇÃO INVÁLIDA. " + vbCrLf + vbCrLf + "Antes, marque uma das opções, se é SERVIDOR OU TERMINAL" + vbCrLf + vbCrLf + "")
            Msg.ShowMessageBox()
        Else
            If rd_servidor.Checked = True Then
                If txt_nome_fantasia.Text = "" Then
                    Dim Msg As New Mensagem_aviso("Informe o nome Fantasia")
                    Msg.ShowMessageBox()
                    Exit Sub

                End If

            End If

            If txt_nome_do_banco_de_dados.Text = "" Then
                Dim Msg As New Mensagem_aviso("Informe o nome do banco de dados")
                Msg.ShowMessageBox()
                Exit Sub

            End If

            If tx_cnpj_do_cliente.Text = "" Then
                Dim Msg As New Mensagem_aviso("Informe o cnpj do Emitente")
                Msg.ShowMessageBox()
                Exit Sub
            End If

            If Not IsNumeric(tx_cnpj_do_cliente.Text) Then
                Dim Msg As New Mensagem_aviso("o cnpj está incorreto")
                Msg.ShowMessageBox()
                Exit Sub

            End If

            Dim Existe_erro As Boolean = False
            'verifica se  todos os itens estão ok
            For i As Integer = 0 To DataGridView1.Rows.Count - 1 Step +1
                Dim Item_deve_ser_ok As String = ""

                Item_deve_ser_ok = DataGridView1.Rows(i).Cells(1).Value
                If Item_deve_ser_ok IsNot Nothing Then
                    Item_deve_ser_ok = Item_deve_ser_ok.ToUpper
                End If

                If Item_deve_ser_ok = "" Then

                    Dim msg As New Mensagem_aviso("OPERAÇÃO INVÁLIDA" + vbCrLf + vbCrLf + "Parce que você executou todas as configurações da Lista" + vbCrLf + vbCrLf + "")
                    msg.ShowMessageBox2()
                    Existe_erro = True
                    Exit For

                End If

                If Item_deve_ser_ok <> "OK" Then

                    Dim msg As New Mensagem_aviso("OPERAÇÃO INVÁLIDA" + vbCrLf + vbCrLf + "Parce que você executou todas as configurações da Lista" + vbCrLf + vbCrLf + "")
                    msg.ShowMessageBox2()
                    Existe_erro = True
                    Exit For

                End If
            Next
            If Existe_erro = True Then
                If MessageBox.Show("Você deseja continuar mesmo assim", "Pergunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                Else
                    Exit Sub
                End If

            End If

            If rd_servidor.Checked = True Then

                If VerificarSeEServidor() = False Then ' Configurar servidor
                    If Dns.GetHostName <> "SERVIDOR" Then
                        If Alterar_nome_para_servidor() = True Then
                            Dim Msg As New Mensagem_aviso("ALERTA." + vbCrLf + vbCrLf + "Será necessário reniciar o computador" + vbCrLf + vbCrLf + "")
                            Msg.ShowMessageBox2()
                            If MessageBox.Show("Deseja reiniciar o computador agora?", "Pergunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                Dim time As Integer = 0
                                Dim argument As String = "-r -t " & time.ToString()
                                Dim psi As ProcessStartInfo = New ProcessStartInfo("shutdown", argument)
                                psi.CreateNoWindow = True
                                psi.UseShellExecute = False
                                Dim processo As Process = Process.Start(psi)
                                processo.WaitForExit()
                            End If
                            Exit Sub

                        End If

                    End If

                End If

            End If 'if se é servidor

            If rd_terminal.Checked = True Then
                Dim Configurado As Boolean
                Dim Item_deve_ser_ok As String = ""
                Dim Item_deve_ser_ok_temp As String

                For i As Integer = 0 To DataGridView1.Rows.Count - 1 Step +1

                    Item_deve_ser_ok_temp = DataGridView1.Rows(i).Cells(1).Value
                    If Item_deve_ser_ok = "" Then

                        Item_deve_ser_ok = DataGridView1.Rows(i).Cells(1).Value

                    End If

                    If Item_deve_ser_ok_temp = "" Then ''houve erro ténico

                        Configurado = True

                    End If

                Next

                If Item_deve_ser_ok = "" Or Configurado = True Then

                    Dim Msg As New Mensagem_aviso("OPERAÇÃO INVÁLIDA. " + vbCrLf + vbCrLf + "Antes você deve executar as configurações listadas acima" + vbCrLf + vbCrLf + "")
                    Msg.ShowMessageBox()
                    Exit Sub

                End If

                Item_deve_ser_ok = Item_deve_ser_ok.ToUpper

                If Item_deve_ser_ok.ToString <> "OK" Then

                    Dim Msg4 As New Mensagem_aviso("CONFIGURAÇÕES IMCOMPLETAS." + vbCrLf + vbCrLf + "Pareceque existem configurações pendentes" + vbCrLf + vbCrLf + "")
                    Msg4.ShowMessageBox2()

                    If MessageBox.Show("Você deseja continuar mesmo assim", "Pergunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    Else
                        Exit Sub
                    End If

                End If

                If VerificarSeEServidor() = False Then
                    Dim Msg As New Mensagem_aviso("OPERAÇÃO INVÁLIDA. " + vbCrLf + vbCrLf + "O Servidor Sqlserver não está instalado" + vbCrLf + vbCrLf + "")
                    Msg.ShowMessageBox()
                    Exit Sub
                End If
            End If

            If txt_nome_do_banco_de_dados.Text.Contains(tx_cnpj_do_cliente.Text) = False And rd_terminal.Checked = False Then
                Dim Msg As New Mensagem_aviso("OPERAÇÃO INVÁLIDA. " + vbCrLf + vbCrLf + "O nome do banco de dados está incorreto" + vbCrLf + vbCrLf + "Obserrve: O nome do baco de dados pode ser diferente do cnpj do " + vbCrLf + "emitente, porem deverra conter o cnpj do emitente junto ao nome" + vbCrLf + "do banco de dados. " + vbCrLf + "Ex: se o cnpj for 22.222.222/000-00" + vbCrLf + "o nome do banco de dados poderia ser : 2222222200000_teste ou 2222222200000_chapadina " + vbCrLf + "e assim por diante" + vbCrLf + vbCrLf + "")
                Msg.ShowMessageBox()

            Else
                If tx_cnpj_do_cliente.Text = vbNullString And rd_terminal.Checked = False Then
                    Dim Msg As New Mensagem_aviso("OPERAÇÃO INVÁLIDA. " + vbCrLf + vbCrLf + "Informe o cnpj da Empresa" + vbCrLf + vbCrLf + "")
                    Msg.ShowMessageBox()
                    Exit Sub

                End If

                If rd_servidor.Checked = True Then
                    MetroPanel5.Width = 0 'esconde o paniel da instalação do sqlserver
                    MetroPanel1.Left = 10 'desloca o panel1 para a esquerda
                    MetroPanel1.Width = 978 'aumeta o largura do panel 1 para exibir a tela do servidor
                Else
                    If rd_terminal.Checked Then
                        Dim Msg As New Mensagem_padrao("Terminal Configurado com sucesso!")
                        Msg.ShowMessageBox_sucesso()
                        Process.Start("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Update.exe")
                        Me.Dispose()
                    End If

                End If
            End If
        End If

    End Sub

    Private Function Baixar_arquivo_de_configuracao() As Boolean

        Dim arquivoDestino As String = "C:\Allerel_Sistemas\SGV_Servidor\Servidor_sql_server.txt"

        Try

            Dim nome_do_arquivo As String = "Servidor_sql_server.txt"

            Dim url As String = "https://downloads.example/download_backup.php?arquivo=" & nome_do_arquivo

            ' Baixando o arquivo
            client.DownloadFile(New Uri(url), arquivoDestino)

        Catch ex As Exception


        End Try
    End Function
    Function Ler_arquivo_txt_configuracao(Linha As Integer) As String

        Try
            Dim Arquivo_entrada As New StreamReader("C:\Allerel_Sistemas\SGV_Servidor\Servidor_sql_server.txt")
            Dim text As String = Arquivo_entrada.ReadToEnd
            Arquivo_entrada.Close()
            Dim lines() As String = text.Split(Environment.NewLine)
            Return lines(Linha)
        Catch ex As Exception
            ' A file without that line gives an empty name, which the connection test then tries.
            Return ""
        End Try

    End Function
    Private Function Conectar_ao_servidor()

        lbl_legenda_mostrar.Visible = True
        Refresh()
        lbl_legenda_mostrar.Text = "Localiando Servidor...."

        Refresh()


        Dim tabela_de_dados As New DataTable
        tabela_de_dados = Carregar_dados_conexao_conect()

        If tabela_de_dados Is Nothing OrElse tabela_de_dados.Rows.Count = 0 Then

            Baixar_arquivo_de_configuracao()

            If File.Exists("C:\Allerel_Sistemas\SGV_Servidor\Servidor_sql_server.txt") Then
                Dim nome_da_instancia As String = ""
                nome_da_instancia = Ler_arquivo_txt_configuracao(1).Trim.TrimStart.TrimEnd
                If Testar_conexao_com_instancia(nome_da_instancia, "_" & txt_nome_do_banco_de_dados.Text) = True Then
                    Dim msg As New Mensagem_padrao("INSTÂNCIA CONECTADA!. " + vbCrLf + vbCrLf + "Legal! show" + vbCrLf + "Conexão efetuada com sucesso" + vbCrLf + "Terminal conectado com sucesso ao banco de dados!" + vbCrLf + "")
                    msg.ShowMessageBox_sucesso()
                    msg.ShowMessageBox_sucesso()
                    Application.Exit()
                    Exit Function
                Else
                    Dim msg As New Mensagem_padrao("NAO CONECTADO!. " + vbCrLf + vbCrLf + "falha na conexão" + vbCrLf + "alguns pontos pode ser o motivo" + vbCrLf + "* --------------------------------**" + vbCrLf + "1 - Verifique o Firewal" + vbCrLf + "2 - Verifique o Sql Browser" + vbCrLf + "3 - Configuração do Servidor" + vbCrLf + vbCrLf + "Verifique os pontos acima por favor" + vbCrLf + "")
                    msg.ShowMessageBox_erro()
                    Application.Exit()
                    Exit Function
                End If
            Else
                Dim msg As New Mensagem_padrao("FALHA BAIXAR ARQUIVO. " + vbCrLf + vbCrLf + "Lembre-se, antes você tem que configurar o servidor")
                msg.ShowMessageBox_alerta()
                Exit Function
            End If

        End If


        'pingunando e buscando pelo primeiro servidorOK
        If tabela_de_dados.Rows.Count > 0 Then

            Dim nomefantasia As String = ""
            Dim Nome_banco_de_dados As String = ""
            Dim terminal_Servidor As String = ""
            Dim cmd_destino As String = ""

            Nome_banco_de_dados = tabela_de_dados.Rows(0)("Nome_banco_de_dados")
            Dim id As Integer = tabela_de_dados.Rows(0)("ID")
            nomefantasia = tabela_de_dados.Rows(0)("EMPRESA")
            Dim cnpj As String = tabela_de_dados.Rows(0)("CNPJ")
            terminal_Servidor = tabela_de_dados.Rows(0)("SERVIDOR")
            cmd_destino = CStr(tabela_de_dados.Rows(0)("XML")).Replace("&", "\")


            txt_nome_fantasia.Text = nomefantasia

            ' CONECTANDO E PAINGUND SERVIDOR EM PRINCIPIO PELO PRIMEIRO SERVIDOR
            'SE O Servidor Responder ele deverá se eviado pelo terminal
            If Pingar_servidor(terminal_Servidor) Then
                lbl_legenda_mostrar.Text = "Sevidor Localizado! {{ Testando conexão com sqlserver }}..."
                Refresh()

                If Testar_conexao_com_instancia(terminal_Servidor, "_" + Nome_banco_de_dados) Then

                    lbl_legenda_mostrar.Text = "Sevidor Localizado! {{ Sucesso! }}..."

                    Refresh()
                    SALVAR(txt_nome_do_banco_de_dados.Text + vbNewLine + terminal_Servidor, "Servidor_sql_server")
                    Dim msg As New Mensagem_padrao("INSTÂNCIA CONECTADA!. " + vbCrLf + vbCrLf + "Legal! show" + vbCrLf + "Conexão efetuada com sucesso" + vbCrLf + "Terminal conectado com sucesso ao banco de dados!" + vbCrLf + "")
                    msg.ShowMessageBox_sucesso()
                    Application.Exit()

                Else
                    Baixar_arquivo_de_configuracao()
                    Dim nome_da_instancia As String = ""
                    nome_da_instancia = Ler_arquivo_txt_configuracao(1).Trim.TrimStart.TrimEnd
                    If Testar_conexao_com_instancia(nome_da_instancia, "_" & txt_nome_do_banco_de_dados.Text) = True Then
                        Dim msg As New Mensagem_padrao("INSTÂNCIA CONECTADA!. " + vbCrLf + vbCrLf + "Legal! show" + vbCrLf + "Conexão efetuada com sucesso" + vbCrLf + "Terminal conectado com sucesso ao banco de dados!" + vbCrLf + "")
                        msg.ShowMessageBox_sucesso()
                        Application.Exit()
                    Else
                        Dim msg As New Mensagem_padrao("NAO CONECTADO!. " + vbCrLf + vbCrLf + "falha na conexão" + vbCrLf + "alguns pontos pode ser o motivo" + vbCrLf + "* --------------------------------**" + vbCrLf + "1 - Verifique o Firewal" + vbCrLf + "2 - Verifique o Sql Browser" + vbCrLf + "3 - Configuração do Servidor" + vbCrLf + vbCrLf + "Verifique os pontos acima por favor" + vbCrLf + "")
                        msg.ShowMessageBox_erro()
                        Application.Exit()
                    End If


                End If


            Else
                'se o servidor não foi localizado , fazer a leitura do TXT
                'se não achar o txt fazer uma consulta na net
                'ler o TXT 

                Baixar_arquivo_de_configuracao()
                Dim nome_da_instancia As String = ""
                nome_da_instancia = Ler_arquivo_txt_configuracao(1).Trim.TrimStart.TrimEnd
                If Testar_conexao_com_instancia(nome_da_instancia, "_" & txt_nome_do_banco_de_dados.Text) = True Then
                    Dim msg As New Mensagem_padrao("INSTÂNCIA CONECTADA!. " + vbCrLf + vbCrLf + "Legal! show" + vbCrLf + "Conexão efetuada com sucesso" + vbCrLf + "Terminal conectado com sucesso ao banco de dados!" + vbCrLf + "")
                    msg.ShowMessageBox_sucesso()
                    Application.Exit()
                Else
                    Dim msg As New Mensagem_padrao("NAO CONECTADO!. " + vbCrLf + vbCrLf + "falha na conexão" + vbCrLf + "alguns pontos pode ser o motivo" + vbCrLf + "* --------------------------------**" + vbCrLf + "1 - Verifique o Firewal" + vbCrLf + "2 - Verifique o Sql Browser" + vbCrLf + "3 - Configuração do Servidor" + vbCrLf + vbCrLf + "Verifique os pontos acima por favor" + vbCrLf + "")
                    msg.ShowMessageBox_erro()
                    Application.Exit()
                End If
            End If

        End If

    End Function
    Private Function Testar_conexao_com_instancia(nome_do_servidor As String, nome_do_db As String) As Boolean

        Dim connection = GetConnection_sqlserver(nome_do_servidor, nome_do_db)

        Try

            connection.Open()
            connection.Close()
            Return True

        Catch error_exception As Exception
            Dim alert As New Mensagem_aviso("Erro ao conectar com a Instância" + vbCrLf + "Erro: " & error_exception.Message)
            alert.ShowMessageBox()
            connection.Close()

        End Try


    End Function

    Private Sub MetroTile4_Click(sender As Object, e As EventArgs) Handles MetroTile4.Click

        If MetroButton5.BackgroundImage Is Nothing And MetroButton2.BackgroundImage Is Nothing Then
            MsgBox("Por favor, marque uma das opçoes" + vbCrLf + "que o Sistema lhe apresenta nesta tela")
            Exit Sub
        End If

        'DESVIA PARA PAINEL DOS OPNCO DO GESTOR E PAFECF
        MetroPanel1.Width = 0 'esconde o paniel da instalação do sqlserver
        MetroPanel2.Left = 10 'desloca o panel2 para a esquerda
        MetroPanel2.Width = 978 'aumeta o largura do panel 2 para exibir a tela do servidor

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''
    'PARTE DESENVOLVIDA PARA CONFIGURAR O SQL SERVER'
    ''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub MetroTile6_Click(sender As Object, e As EventArgs) Handles MetroTile6.Click
        MetroPanel1.Width = 0 'esconde o paniel da instalação do sqlserver
        MetroPanel5.Width = largura_do_painel5 'aumeta o largura do panel 5 para exibir a tela do servidor

    End Sub

    Private Sub MetroTile8_Click(sender As Object, e As EventArgs) Handles MetroTile8.Click

        If btn_marcar_sqlserver_2019.BackgroundImage Is pic_desmarcado.BackgroundImage And btn_marcar_sqlserver_2022.BackgroundImage Is pic_desmarcado.BackgroundImage And btn_marcar_versao_2025.BackgroundImage Is pic_desmarcado.BackgroundImage Then

            Dim Msg As New Mensagem_aviso("OPERAÇÃO INVÁLIDA. " + vbCrLf + "Selecione a Versã do Banco de dados" + vbCrLf + "")
            Msg.ShowMessageBox()
            Exit Sub

        End If

        If MetroButton5.BackgroundImage Is Nothing = False Then
            MetroPanel4.Visible = True


            If MetroCheckBox2.Checked Then
                Alterar_senha_tentativa_versao_antiga()
            Else

                Alterar_senha_tentativa_1()

            End If

        End If


        Label7.Enabled = True
        Label6.Enabled = False
        Label7.Visible = True
        Label6.Visible = True
        MetroPanel3.Left = 10 'desloca o panel3 para a esquerda
        MetroPanel2.Width = 0 'esconde o paniel 2
        MetroPanel3.Width = 978 'aumeta o largura do panel 3 para exibir a tela do servidor

    End Sub
End Class
