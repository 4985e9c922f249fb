Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Compression
Imports System.Management
Imports System.Net
Imports Newtonsoft.Json

Public Class frm_lista_backups

    Public Property Operacao_concluida1 As Boolean

        Get
            Return Operacao_concluida
        End Get
        Set(value As Boolean)
            Operacao_concluida = value
        End Set
    End Property

    Private Sub btn_fehcar_Click(sender As Object, e As EventArgs) Handles btn_fehcar.Click
        Me.Close()
    End Sub
    Public Property nome_banco_de_dados As String
        'Propriedade  para Receber o Valor de fora
        Get
            Return _nome_banco_de_dados
        End Get
        Set(value As String)
            _nome_banco_de_dados = value
        End Set
    End Property
    Public Property nome_banco_de_dados1 As String
        'Propriedade  para Receber o Valor de fora
        Get
            Return Me.nome_banco_de_dados
        End Get
        Set(value As String)
            Me.nome_banco_de_dados = value
        End Set
    End Property
    Public Property cnpj_do_cliente As String
        'Propriedade  para Receber o Valor de fora
        Get
            Return _cnpj_do_cliente
        End Get
        Set(value As String)
            _cnpj_do_cliente = value
        End Set
    End Property
    Public Property cnpj_do_cliente1 As String
        'Propriedade  para Receber o Valor de fora
        Get
            Return Me.cnpj_do_cliente
        End Get
        Set(value As String)
            Me.cnpj_do_cliente = value
        End Set
    End Property
    Private Sub frm_lista_backups_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        MetroGrid1 = Modelo_datagrid_2023(MetroGrid1, 40, False)

    End Sub
    Private Sub carregar_dados()

        Dim Dt_Dados As New DataTable


        nome_banco_de_dados = nome_banco_de_dados.Replace("_", "")
        Dt_Dados = Localizar_backup_disponiveis(cnpj_do_cliente.Replace("_", ""), nome_banco_de_dados.Replace("_", ""))

        If Dt_Dados IsNot Nothing Then
            For linha_ponteiro As Integer = 0 To Dt_Dados.Rows.Count - 1
                Dim linha As Integer = MetroGrid1.Rows.Add()
                MetroGrid1.Rows(linha).Cells(0).Value = Dt_Dados.Rows(linha_ponteiro).Item("ID")
                MetroGrid1.Rows(linha).Cells(1).Value = Dt_Dados.Rows(linha_ponteiro).Item("cnpj_cliente")
                MetroGrid1.Rows(linha).Cells(2).Value = Format(CDate(Dt_Dados.Rows(linha_ponteiro).Item("data_backup")), "dd/MM/yyyy")
                MetroGrid1.Rows(linha).Cells(3).Value = Dt_Dados.Rows(linha_ponteiro).Item("CHAVE_DE_RESTAURACAO")
                MetroGrid1.Rows(linha).Cells(4).Value = Dt_Dados.Rows(linha_ponteiro).Item("Situacao")
                MetroGrid1.Rows(linha).Cells(5).Value = Dt_Dados.Rows(linha_ponteiro).Item("nome_backup")
                Dim nomeStr As String
                nomeStr = Dt_Dados.Rows(linha_ponteiro).Item("nome_backup")
                Dim letra As String
                letra = nomeStr.Substring(nomeStr.Length - 7)
                If letra <> "" Then
                    letra = letra.Replace(".gz", "")
                    Dim hora As String
                    hora = Mid(letra, 1, 2)
                    Dim minuto As String = ""
                    minuto = Mid(letra, 3, 4)
                    Dim horario_do_backup As String = ""
                    horario_do_backup = hora & ":" & minuto
                    MetroGrid1.Rows(linha).Cells(6).Value = horario_do_backup
                End If

            Next

            If MetroGrid1.Rows.Count > 0 Then
                MetroGrid1.CurrentCell = MetroGrid1.Rows(MetroGrid1.Rows.Count - 1).Cells(1)
            End If

        End If

    End Sub
    Public Function Modelo_datagrid_2023(ByVal dtg_grid As DataGridView, Largura_da_rows As Integer, Optional modo_virtual As Boolean = False) As DataGridView
        modo_virtual = False
        Dim Tamanho_das_linhas As Integer = 0
        If Largura_da_rows = 0 Then
            Largura_da_rows = 40
        End If
        Tamanho_das_linhas = Largura_da_rows


        Dim aStyle As New DataGridViewCellStyle
        Dim cellStyleHD As New DataGridViewCellStyle
        Dim bStyle As New DataGridViewCellStyle


        With dtg_grid
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False

            .BackgroundColor = Color.White
            .BorderStyle = BorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.SunkenVertical
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single

            cellStyleHD.Alignment = DataGridViewContentAlignment.MiddleLeft
            cellStyleHD.BackColor = Color.FromArgb(19, 102, 165)
            cellStyleHD.Font = New Font("Tahoma", 11)
            cellStyleHD.ForeColor = Color.White
            cellStyleHD.SelectionBackColor = Color.FromArgb(19, 102, 165)
            cellStyleHD.SelectionForeColor = Color.White
            cellStyleHD.WrapMode = DataGridViewTriState.True
            .ColumnHeadersDefaultCellStyle = cellStyleHD
            .ColumnHeadersHeight = Tamanho_das_linhas
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

            bStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            bStyle.BackColor = Color.White
            bStyle.Font = New Font("Tahoma", 12)
            bStyle.ForeColor = Color.Black
            bStyle.SelectionBackColor = Color.FromArgb(19, 102, 165)
            bStyle.SelectionForeColor = Color.White
            bStyle.WrapMode = DataGridViewTriState.False
            .DefaultCellStyle = bStyle

            .EditMode = DataGridViewEditMode.EditProgrammatically
            .EnableHeadersVisualStyles = False
            .GridColor = Color.White
            .MultiSelect = False
            .Name = "dtg_grid"
            .ReadOnly = True
            .RowHeadersVisible = False
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing


            .RowTemplate.Height = Tamanho_das_linhas
            .ScrollBars = ScrollBars.Both
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .Refresh()

        End With


        Return dtg_grid

    End Function
    Public Function Localizar_backup_disponiveis(cnpj_do_cliente As String, CHAVE_DE_RESTAURACAO As String) As DataTable

        Try
            cnpj_do_cliente = cnpj_do_cliente.Replace("-", "").Replace("/", "").Replace(".", "")
            Dim table As New DataTable()
            'Criar colunas
            table.Columns.Add("ID")
            table.Columns.Add("cnpj_cliente")
            table.Columns.Add("data_backup")
            table.Columns.Add("nome_backup")
            table.Columns.Add("CHAVE_DE_RESTAURACAO")
            table.Columns.Add("Situacao")

            Dim request As HttpWebRequest = WebRequest.Create("https://backup.example/Clientes_api/consulta.php")
            request.ContentType = "application/json"

            request.Method = "POST"
            Using streamWriter As New StreamWriter(request.GetRequestStream())
                Dim json As String = "SELECT * FROM Executa_backup WHERE cnpj_cliente='" + cnpj_do_cliente.Replace("'", "''") + "' and CHAVE_DE_RESTAURACAO = '" + Replace(CHAVE_DE_RESTAURACAO, "'", "''") + "' order by ID ASC"

                streamWriter.Write(json)
            End Using
            Using response As HttpWebResponse = request.GetResponse()
                If response.StatusCode = HttpStatusCode.OK Then

                    Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                        Dim json = reader.ReadToEnd()


                        If Not String.IsNullOrEmpty(json) AndAlso json.Length > 2 Then
                            Dim data = JsonConvert.DeserializeObject(Of List(Of Object))(json)

                            For Each item In data
                                table.Rows.Add(item("ID"), item("cnpj_cliente"), item("data_backup"), item("nome_backup"), item("CHAVE_DE_RESTAURACAO"), item("situacao"))
                            Next

                            Return table
                        End If

                    End Using
                End If
            End Using
        Catch ex As Exception
            Dim mensagem = New Mensagem_aviso("Erro ao listar os backups" & ex.Message)
            mensagem.ShowMessageBox()
        End Try

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If MessageBox.Show("Você deseja mesmo restaurar agora  ?", "Pergunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Panel1.Visible = True
            Label16.Visible = True
            lbl_velocidade_down.Visible = True
            lbl_percentagem.Visible = True
            Timer1.Start()
            lbl_legenda_mostrar.Visible = True
            Button3.Visible = True
            Baixar_e_restaurar()
        End If
    End Sub
    Public Function Apagar_Arquivos_dentro_da_pasta(ByVal Pasta As String, Extensao As String) As Boolean


        Try

            Dim di As New IO.DirectoryInfo(Pasta)
            Dim diar1 As IEnumerable(Of IO.FileInfo) = di.EnumerateFiles(Extensao)
            Dim dra As IO.FileInfo

            For Each dra In diar1
                If dra.FullName.Contains(".bak") Then
                    System.IO.File.Delete(dra.FullName)
                End If
                If dra.FullName.Contains(".gz") Then
                    System.IO.File.Delete(dra.FullName)
                End If
                If dra.FullName.Contains(".xml") Then
                    System.IO.File.Delete(dra.FullName)
                End If

            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub Baixar_e_restaurar()
        Try

            Legenda_operacao = "Iniciando restauração ..."

            Dim usuario As String = Environment.UserName
            Dim local_dos_arquivos_mdf As String = ""

            If Funcoes.Versao_do_banco_de_dados = "2019" Then
                local_dos_arquivos_mdf = "C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA"
            End If
            If Funcoes.Versao_do_banco_de_dados = "2022" Then
                local_dos_arquivos_mdf = "C:\Program Files\Microsoft SQL Server\MSSQL16.SQLEXPRESS\MSSQL\DATA"
            End If
            If Funcoes.Versao_do_banco_de_dados = "2025" Then
                local_dos_arquivos_mdf = "C:\Program Files\Microsoft SQL Server\MSSQL17.SQLEXPRESS\MSSQL\DATA"
            End If

            Dim local_gera_backup As String = ""
            local_gera_backup = local_dos_arquivos_mdf & "\Restori.bak"
            Dim pasta_virtual_dos_arquivos_mdf As String = local_dos_arquivos_mdf

            IO.File.Delete(local_gera_backup)
            Dim Arquivos_bak() As String
            Arquivos_bak = System.IO.Directory.GetFiles(pasta_virtual_dos_arquivos_mdf + "\", "*.gz")
            For Each item As String In Arquivos_bak
                If item.Contains(".gz") = True Then
                    IO.File.Delete(item)
                End If
            Next
        Catch ex As Exception

        End Try

        Try
            Apagar_Arquivos_dentro_da_pasta("C:\Allerel_Sistemas\SGV_Servidor\", "*.*")
            Apagar_Arquivos_dentro_da_pasta("C:\Allerel_Sistemas\tmp\", "*.*")
        Catch ex As Exception
        End Try

        Iniciar_restaura_do_sistema()
    End Sub
    Private Function Restaurar_bd_direto_usando_swo(ByVal nome_do_banco_de_dados As String, ByVal local_arquivo_backup As String) As Boolean
        Dim serverName As String
        Dim dataBaseName As String
        Dim dataFileLocation As String

        Try

            ' Nome do servidor SQL (use ".\SQLEXPRESS" para instância local)
            serverName = ".\SQLEXPRESS"

            ' Nome do banco de dados a ser restaurado
            dataBaseName = nome_do_banco_de_dados

            ' Caminho completo do arquivo de backup .bak
            dataFileLocation = local_arquivo_backup

            ' Conexão com o servidor SQL usando Windows Authentication
            Dim connectionString As String = $"Data Source={serverName};Integrated Security=True;"

            Using connection As New SqlConnection(connectionString)
                connection.Open()

                Dim nomeSql As String = Replace(dataBaseName, "]", "]]")
                Dim arquivoSql As String = Replace(dataFileLocation, "'", "''")

                Dim command As New SqlCommand()
                command.Connection = connection
                command.CommandType = CommandType.Text
                command.CommandText = $"RESTORE DATABASE [{nomeSql}] FROM DISK = '{arquivoSql}' WITH REPLACE, STATS = 10;"

                Try
                    command.ExecuteNonQuery()
                    Console.WriteLine($"Banco de dados '{dataBaseName}' restaurado com sucesso.")
                Catch ex As Exception
                    Console.WriteLine($"Erro ao restaurar o banco de dados: {ex.Message}")
                End Try
            End Using

            Return True

        Catch ex As Exception
            Dim mensagem = New Mensagem_aviso("Erro ao tentar restaurar o banco de dados" & ex.Message)
            mensagem.ShowMessageBox()
        End Try
    End Function

    Public Function Restaurando_banco_de_dados(ByVal Nome_do_backup As String) As Boolean
        'aqui é necessári o valor do nome completo do arquivo do back up, ou seja nome do back up com data e hora e excersão do backup
        'ex: "Administrador_21022018_0949.gz" ou "master_21022018_0949.bak"

        Dim usuario As String = Environment.UserName
        Dim local_dos_arquivos_mdf As String = ""
        If Funcoes.Versao_do_banco_de_dados = "2019" Then
            local_dos_arquivos_mdf = "C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA"
        End If
        If Funcoes.Versao_do_banco_de_dados = "2022" Then
            local_dos_arquivos_mdf = "C:\Program Files\Microsoft SQL Server\MSSQL16.SQLEXPRESS\MSSQL\DATA"
        End If
        If Funcoes.Versao_do_banco_de_dados = "2025" Then
            local_dos_arquivos_mdf = "C:\Program Files\Microsoft SQL Server\MSSQL17.SQLEXPRESS\MSSQL\DATA"
        End If
        'Pasta onde o banco de dados virtual esta localizacaga
        Dim local_gera_backup As String = ""
        local_gera_backup = local_dos_arquivos_mdf & "\Restori.bak"


        Try
            If CheckBox2.Checked = True OrElse Descompactar_arquivos("C:\Allerel_Sistemas\tmp" & "\" & Nome_do_backup, local_gera_backup) = True Then
                Nome_do_backup = nome_banco_de_dados
                RestaurarDatabase(Nome_do_backup)
                Me.Operacao_concluida1 = True
            End If
        Catch ex As Exception
            Legenda_operacao = "Não foi possível Restaurar(!) ..."
            Dim mensagem = New Mensagem_aviso("Erro ao tentar restaurar o banco de dados" & ex.Message)
            mensagem.ShowMessageBox()
        End Try

    End Function
    Public Function Descompactar_arquivos(ByVal arquivoOrigem As String, ByVal arquivoDestino As String)
        Dim src As New FileStream(arquivoOrigem, FileMode.Open, FileAccess.Read)
        Dim des As New FileStream(arquivoDestino, FileMode.Create, FileAccess.Write)
        Dim decomp = New GZipStream(src, CompressionMode.Decompress, True)
        Try
            Dim buffer As Byte() = New Byte(4096) {}
            While True
                Dim bytesRead As Integer = decomp.Read(buffer, 0, 4096)
                If bytesRead = 0 Then
                    Exit While
                End If
                des.Write(buffer, 0, bytesRead)
            End While
            src.Close()
            decomp.Close()
            des.Close()
            Return True

        Catch ex As Exception
            src.Close()
            decomp.Close()
            des.Close()
            Dim mensagem = New Mensagem_aviso("Erro ao tentar descompactar o arquivo" & ex.Message)
            mensagem.ShowMessageBox()
        End Try


    End Function

    Private Function RestaurarDatabase(ByVal txtNomeDoBancoDeDados As String) As Boolean
        Legenda_operacao = "Restaurando dados {REPLACE ,STATS = 5}..."
        lbl_legenda_mostrar.Text = Legenda_operacao
        lbl_legenda_mostrar.Refresh()
        Dim nome_fisico As String = "_" & txtNomeDoBancoDeDados
        Dim sqlcon_master As SqlConnection = Me.GetConnection_master
        Try

            Dim Versao As String = ""
            Dim nome_banco = nome_fisico
            Dim nome_banco_log = ""
            Dim Mdf As String = ""
            Dim Ldf As String = ""
            Select Case Funcoes.Versao_do_banco_de_dados
                Case "2025"
                    Versao = "MSSQL17.SQLEXPRESS"
                    nome_banco = String.Format("{0}", nome_fisico)
                    nome_banco_log = String.Format("{0}_log", nome_fisico)
                Case "2022"
                    Versao = "MSSQL16.SQLEXPRESS"
                    nome_banco = String.Format("{0}", nome_fisico)
                    nome_banco_log = String.Format("{0}_log", nome_fisico) 'aqui esta o erro de nomeação
                Case "2019"
                    Versao = "MSSQL15.SQLEXPRESS"
                    nome_banco = String.Format("{0}", nome_fisico) 'aqui esta o erro de nomeação
                    nome_banco_log = String.Format("{0}_log", nome_fisico) 'aqui esta o erro de nomeação
                Case "2014"
                    Versao = "MSSQL12.SQLEXPRESS"
                    nome_banco = String.Format("{0}", nome_fisico) 'aqui esta o erro de nomeação
                    nome_banco_log = String.Format("{0}_log", nome_fisico) 'aqui esta o erro de nomeação

            End Select
            Mdf = String.Format("C:\Program Files\Microsoft SQL Server\{0}\MSSQL\DATA\{1}.mdf", Versao, nome_fisico)
            Ldf = String.Format("C:\Program Files\Microsoft SQL Server\{0}\MSSQL\DATA\{1}_log.ldf", Versao, nome_fisico)
            Dim banco_sql As String = Replace(nome_banco, "]", "]]")
            Dim banco_txt As String = Replace(nome_banco, "'", "''")
            nome_banco_log = Replace(nome_banco_log, "'", "''")
            Mdf = Replace(Mdf, "'", "''")
            Ldf = Replace(Ldf, "'", "''")
            Dim restore_query As String = ""
            If Funcoes.Versao_do_banco_de_dados = "2025" Then
                restore_query = "USE [master]" & vbCrLf &
        "ALTER DATABASE [" & banco_sql & "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE" & vbCrLf &
        "RESTORE DATABASE [" & banco_sql & "] FROM  DISK = N'C:\Program Files\Microsoft SQL Server\MSSQL17.SQLEXPRESS\MSSQL\DATA\Restori.bak' WITH  FILE = 1,  MOVE N'" & banco_txt & "' TO N'" & Mdf & "',  MOVE N'" & nome_banco_log & "' TO N'" & Ldf & "',  KEEP_REPLICATION,  NOUNLOAD,  REPLACE,  STATS = 5" & vbCrLf &
        "ALTER DATABASE [" & banco_sql & "] SET MULTI_USER"
            ElseIf Funcoes.Versao_do_banco_de_dados = "2022" Then
                restore_query = "USE [master]" & vbCrLf &
      "ALTER DATABASE [" & banco_sql & "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE" & vbCrLf &
      "RESTORE DATABASE [" & banco_sql & "] FROM  DISK = N'C:\Program Files\Microsoft SQL Server\MSSQL16.SQLEXPRESS\MSSQL\DATA\Restori.bak' WITH  FILE = 1,  MOVE N'" & banco_txt & "' TO N'" & Mdf & "',  MOVE N'" & nome_banco_log & "' TO N'" & Ldf & "',  KEEP_REPLICATION,  NOUNLOAD,  REPLACE,  STATS = 5" & vbCrLf &
      "ALTER DATABASE [" & banco_sql & "] SET MULTI_USER"
            ElseIf Funcoes.Versao_do_banco_de_dados = "2019" Then
                restore_query = "USE [master]" & vbCrLf &
        "ALTER DATABASE [" & banco_sql & "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE" & vbCrLf &
       "RESTORE DATABASE [" & banco_sql & "] FROM  DISK = N'C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\Restori.bak' WITH  FILE = 1,  MOVE N'" & banco_txt & "' TO N'" & Mdf & "',  MOVE N'" & nome_banco_log & "' TO N'" & Ldf & "',  KEEP_REPLICATION,  NOUNLOAD,  REPLACE,  STATS = 5" & vbCrLf &
      "ALTER DATABASE [" & banco_sql & "] SET MULTI_USER"
            End If

            Using command_restore As New SqlCommand(restore_query, sqlcon_master)
                sqlcon_master.Open()
                command_restore.ExecuteNonQuery()

            End Using
            Legenda_operacao = "Restaurado com Sucesso!..."
            Operacao_concluida = True
            Dim mens = New Mensagem_padrao("Sistema Restaurado com sucesso!")
            mens.ShowMessageBox_sucesso()
            Me.Button3.Visible = True
            Me.Operacao_concluida1 = True

            Button3.BringToFront()
        Catch ex As Exception
            Legenda_operacao = "Não foi possível Restaurar(!) ..."
            lbl_legenda_mostrar.Text = "Reininciando serviços...."
            lbl_legenda_mostrar.Refresh()
            se_faz_mais_uma_tentativa()
            'outra tentativa 2
            RestaurarDatabase = Tentativa_outro_modo(nome_fisico)


        Finally
            If sqlcon_master.State = ConnectionState.Open Then sqlcon_master.Close()
        End Try

    End Function
    Public Function Parar_sqlserver_instancia() As Boolean
        Try
            ' Nome da instância SQL Server Express

            Dim serviceName As String = "MSSQL$SQLEXPRESS"
            Dim sqlService As New ServiceProcess.ServiceController(serviceName)

            If sqlService.Status <> ServiceProcess.ServiceControllerStatus.Stopped Then
                ' Parar o serviço SQL Server
                sqlService.Stop()
                sqlService.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped, TimeSpan.FromMinutes(1))
                Console.WriteLine("Serviço SQL Server parado com sucesso.")
            Else
                lbl_legenda_mostrar.Text = "O serviço SQL Server já está parado."
            End If
        Catch ex As Exception
            lbl_legenda_mostrar.Text = ("Erro ao parar o serviço SQL Server: " & ex.Message)
        End Try

    End Function
    Public Function Reiniciar_sql_server_instancia() As Boolean

        Try
            ' Nome da instância SQL Server Express
            Dim serviceName As String = "MSSQL$SQLEXPRESS"
            Dim sqlService As New ServiceProcess.ServiceController(serviceName)

            ' Parar o serviço SQL Server
            If sqlService.Status <> ServiceProcess.ServiceControllerStatus.Stopped Then
                sqlService.Stop()
                sqlService.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped, TimeSpan.FromMinutes(1))
            End If

            ' Iniciar o serviço SQL Server
            sqlService.Start()
            sqlService.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, TimeSpan.FromMinutes(1))
            lbl_legenda_mostrar.Text = "Serviço SQL Server reiniciado com sucesso..."
            lbl_legenda_mostrar.Refresh()
            lbl_legenda_mostrar.Text = "Tente novamente por favor!"
            lbl_legenda_mostrar.Refresh()

        Catch ex As Exception
            lbl_legenda_mostrar.Text = ("Erro ao reiniciar o serviço SQL Server: " & ex.Message)
        End Try

    End Function
    Private Function se_faz_mais_uma_tentativa()
        Try
            lbl_legenda_mostrar.Text = "Parando Instância sqlserver..."
            lbl_legenda_mostrar.Refresh()
            Parar_sqlserver_instancia()
            lbl_legenda_mostrar.Text = "Iniciando Instância sqlserver..."
            lbl_legenda_mostrar.Refresh()
            Reiniciar_sql_server_instancia()

            Return True
        Catch ex As Exception

        End Try
    End Function
    Private Function Tentativa_outro_modo(ByVal nome_do_banco_de_dados As String) As Boolean

        Legenda_operacao = "Restaurando dados {KEEP_REPLICATION,  NOUNLOAD,  REPLACE,  STATS = 5}..."
        Dim sqlcon_master As SqlConnection = Me.GetConnection_master
        sqlcon_master.Open()
        lbl_legenda_mostrar.Text = Legenda_operacao
        lbl_legenda_mostrar.Refresh()
        Try
            Dim Versao As String = ""
            Dim local_backup As String = ""
            Dim nome_banco = nome_do_banco_de_dados
            Dim nome_banco_log = ""
            Select Case Funcoes.Versao_do_banco_de_dados
                Case "2022"
                    Versao = "MSSQL16.SQLEXPRESS"
                    local_backup = "N'C:\Program Files\Microsoft SQL Server\MSSQL16.SQLEXPRESS\MSSQL\DATA\Restori.bak'"
                    nome_banco = String.Format("{0}", nome_do_banco_de_dados)
                    nome_banco_log = String.Format("{0}_log", nome_do_banco_de_dados) 'aqui esta o erro de nomeação
                Case "2019"
                    Versao = "MSSQL15.SQLEXPRESS"
                    local_backup = "N'C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\Restori.bak'"
                    nome_banco = String.Format("{0}", nome_do_banco_de_dados) 'aqui esta o erro de nomeação
                    nome_banco_log = String.Format("{0}_log", nome_do_banco_de_dados) 'aqui esta o erro de nomeação

                Case "2014"
                    Versao = "MSSQL12.SQLEXPRESS"
                    local_backup = "N'C:\Program Files\Microsoft SQL Server\MSSQL12.SQLEXPRESS\MSSQL\DATA\Restori.bak'"
                    nome_banco = String.Format("{0}", nome_do_banco_de_dados) 'aqui esta o erro de nomeação
                    nome_banco_log = String.Format("{0}_log", nome_do_banco_de_dados) 'aqui esta o erro de nomeação

            End Select

            Dim banco_sql As String = Replace(nome_banco, "]", "]]")
            Dim banco_txt As String = Replace(nome_banco, "'", "''")
            nome_banco_log = Replace(nome_banco_log, "'", "''")

            Dim restore_query As String = "USE [master];RESTORE DATABASE [" & banco_sql & "] FROM  DISK = " & local_backup & " WITH  FILE = 1,  MOVE N'@banco' TO N'C:\Program Files\Microsoft SQL Server\" & Versao & "\MSSQL\DATA\" & banco_txt & "',  MOVE N'@banco_log' TO N'C:\Program Files\Microsoft SQL Server\" & Versao & "\MSSQL\DATA\" & nome_banco_log & "',  KEEP_REPLICATION,  NOUNLOAD,  REPLACE,  STATS = 5;"
            Using command_restore As New SqlCommand(restore_query, sqlcon_master)

                command_restore.ExecuteNonQuery()

            End Using
            Legenda_operacao = "Restaurado com Sucesso!..."
            Operacao_concluida = True
            Dim mens = New Mensagem_padrao("Sistema Restaurado com sucesso!")
            mens.ShowMessageBox_sucesso()
            Me.Button3.Visible = True
            Button3.BringToFront()

        Catch ex As Exception
            Tentativa_outro_modo = Restaurar_baseando_se_em_dados_logicos(nome_do_banco_de_dados)
        Finally
            sqlcon_master.Close()
        End Try
    End Function
    Private Function Restaurar_baseando_se_em_dados_logicos(ByVal nome_do_banco_de_dados As String) As Boolean

        Dim local_backup_virtual = ""
        Legenda_operacao = "Restaurando dados {KEEP_REPLICATION; DADOS LÓGICOS ; WITH  FILE = 1 NOUNLOAD STATS = 5}..."
        Dim sqlcon_master As SqlConnection = Me.GetConnection_master
        sqlcon_master.Open()
        Try
            Dim Versao As String = ""
            Dim local_backup As String = ""
            Dim nome_banco = nome_do_banco_de_dados
            Dim nome_banco_log = ""
            Select Case Funcoes.Versao_do_banco_de_dados
                Case "2022"
                    Versao = "MSSQL16.SQLEXPRESS"
                    local_backup = "N'C:\Program Files\Microsoft SQL Server\MSSQL16.SQLEXPRESS\MSSQL\DATA\Restori.bak'"
                    nome_banco = String.Format("{0}", nome_do_banco_de_dados)
                    nome_banco_log = String.Format("{0}_log", nome_do_banco_de_dados) 'aqui esta o erro de nomeação
                    local_backup_virtual = "C:\Program Files\Microsoft SQL Server\MSSQL16.SQLEXPRESS\MSSQL\DATA\Restori.bak"
                Case "2019"
                    Versao = "MSSQL15.SQLEXPRESS"
                    local_backup = "N'C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\Restori.bak'"
                    nome_banco = String.Format("{0}", nome_do_banco_de_dados) 'aqui esta o erro de nomeação
                    nome_banco_log = String.Format("{0}_log", nome_do_banco_de_dados) 'aqui esta o erro de nomeação
                    local_backup_virtual = "C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\Restori.bak"

                Case "2014"
                    Versao = "MSSQL12.SQLEXPRESS"
                    local_backup = "N'C:\Program Files\Microsoft SQL Server\MSSQL12.SQLEXPRESS\MSSQL\DATA\Restori.bak'"
                    nome_banco = String.Format("{0}", nome_do_banco_de_dados) 'aqui esta o erro de nomeação
                    nome_banco_log = String.Format("{0}_log", nome_do_banco_de_dados) 'aqui esta o erro de nomeação
                    local_backup_virtual = "C:\Program Files\Microsoft SQL Server\MSSQL12.SQLEXPRESS\MSSQL\DATA\Restori.bak"

            End Select

            Legenda_operacao = "Lendo dados lógicos do Backup...."
            'Localizando os dados lógicos

            ObterInformacoesArquivosLogicos(local_backup_virtual) 'aqui locailza no servidor o arquivo bak

            Dim banco_sql As String = Replace(nome_banco, "]", "]]")
            Dim banco_txt As String = Replace(nome_banco, "'", "''")
            nome_banco_log = Replace(nome_banco_log, "'", "''")

            Legenda_operacao = "Restaurando dados {KEEP_REPLICATION; DADOS LÓGICOS ; WITH  FILE = 1 NOUNLOAD STATS = 5}..."
            Dim restore_query As String = "USE [master]" & vbCrLf &
 "RESTORE DATABASE [" & banco_sql & "] FROM  DISK = " & local_backup & " WITH  FILE = 1,  MOVE N'" & Replace(lbl_logicalnamemdf_, "'", "''") & "' TO N'C:\Program Files\Microsoft SQL Server\" & Versao & "\MSSQL\DATA\" & banco_txt & ".mdf',  MOVE N'" & Replace(lbl_logicalnamelog_, "'", "''") & "' TO N'C:\Program Files\Microsoft SQL Server\" & Versao & "\MSSQL\DATA\" & nome_banco_log & ".ldf',  KEEP_REPLICATION,  NOUNLOAD,  REPLACE,  STATS = 5" & vbCrLf

            Using command_restore As New SqlCommand(restore_query, sqlcon_master)

                command_restore.ExecuteNonQuery()

            End Using
            Legenda_operacao = "Restaurado com Sucesso!..."
            Operacao_concluida = True
            Dim mens = New Mensagem_padrao("Sistema Restaurado com sucesso!")
            mens.ShowMessageBox_sucesso()
            Me.Button3.Visible = True
            Me.Operacao_concluida1 = True

        Catch ex As Exception
            Dim mensagem2 = New Mensagem_aviso("Erro: Erro ao gravar conexão do banco de dados " & ex.Message)
            mensagem2.ShowMessageBox()
        Finally
            sqlcon_master.Close()
        End Try


    End Function
    Public Function GetConnection_master() As SqlConnection
        Try
            Dim MSSQLEXPRESS_2019 As String = "Data Source=.\SqlExpress;;Initial Catalog=master;Integrated Security=True;Pooling=True"

            Dim conn_db As String = MSSQLEXPRESS_2019
            Return New SqlConnection(conn_db)
        Catch ex As Exception

            Dim mensagem2 = New Mensagem_aviso("Erro ao tentar conectar ao banco de dado master" & ex.Message)
            mensagem2.ShowMessageBox()
        End Try

    End Function
    Public Function Restaurar_banco_de_dados_fullbackup(ByVal banco_de_dados As String)
        Dim usuario As String = Environment.UserName

        Dim restore_query As String = "RESTORE DATABASE AdventureWorks2012  " & vbCrLf &
   "   FROM DISK = 'C:\Allerel_Sistemas\SGV_Servidor\Restori.bak'"
        Dim sqlcon_master As SqlConnection = Me.GetConnection_master

        Try
            Dim command_restore As New SqlCommand(restore_query, sqlcon_master)
            'Restaurando banco de dados FULL
            sqlcon_master.Open()
            command_restore.ExecuteNonQuery()
            sqlcon_master.Close()

        Catch ex As Exception

        End Try

    End Function

    Private Sub frm_lista_backups_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        carregar_dados()
    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)

    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        lbl_legenda_mostrar.Text = Legenda_operacao
        lbl_logicalnamemdf.Text = lbl_logicalnamemdf_
        lbl_logicalnamelog.Text = lbl_logicalnamelog_
        Label10.Text = Label10_
        Label7.Text = Label7_
    End Sub
    Dim lbl_logicalnamemdf_ As String
    Dim lbl_logicalnamelog_ As String
    Dim Label10_ As String
    Dim Label7_ As String
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Button3.Visible = False
        lbl_legenda_mostrar.Visible = False
        Me.Close()
    End Sub

    Private Sub MetroGrid1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles MetroGrid1.CellContentClick

    End Sub
    Public Function ObterInformacoesArquivosLogicos(ByVal caminhoBackup As String) As DataTable

        Try
            Dim informacoesArquivosLogicos As New DataTable()

            Dim connectionString_master As String = "Data Source=.\SqlExpress;;Initial Catalog=master;Integrated Security=True;Pooling=True"
            Using connection_master As New SqlConnection(connectionString_master)
                connection_master.Open()

                Dim query As String = "USE master; RESTORE FILELISTONLY FROM DISK = @CaminhoBackup"

                Using command As New SqlCommand(query, connection_master)
                    command.Parameters.AddWithValue("@CaminhoBackup", caminhoBackup)

                    Using reader As SqlDataReader = command.ExecuteReader()
                        informacoesArquivosLogicos.Load(reader)
                    End Using
                End Using
            End Using
            If informacoesArquivosLogicos IsNot Nothing Then
                ' Faça o que desejar com o DataTable obtido
                lbl_logicalnamemdf_ = informacoesArquivosLogicos.Rows(0)("LogicalName")
                lbl_logicalnamelog_ = informacoesArquivosLogicos.Rows(1)("LogicalName")
                Label10_ = informacoesArquivosLogicos.Rows(0)("PhysicalName")
                Label7_ = informacoesArquivosLogicos.Rows(1)("PhysicalName")

            End If
        Catch ex As Exception
        End Try
    End Function
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    Private Async Sub Iniciar_restaura_do_sistema()

        Me.lbl_legenda_mostrar.Text = "Baixando banco de dados..."
        Me.lbl_legenda_mostrar.Refresh()
        Me.Legenda_operacao = "Baixando banco de dados..."
        Await Baixar_arquivo_de_backup(Me.MetroGrid1.CurrentRow.Cells("Arquivo_backup").Value, Me.MetroGrid1.CurrentRow.Cells(0).Value)
    End Sub
    Public Async Function Baixar_arquivo_de_backup(ByVal Nome_do_backup As String, ByVal id_backup As Integer) As Task(Of Boolean)

        Try

            If Await Me.Download_backup_do_Cliente(Nome_do_backup, cnpj_do_cliente, False) = True Then
                Return True
            End If

        Catch ex As Exception

        End Try
    End Function

    Public Async Function Download_backup_do_Cliente(ByVal nome_do_backup As String, ByVal cnpj_do_Cliente As String, Optional ByVal versao_bd_2022 As Boolean = False) As Task(Of Boolean)
        'aqui é necessári o valor do nome completo do arquivo do back up, ou seja nome do back up com data e hora e excersão do backup
        'ex: "Administrador_21022018_0949.gz" 
        Dim usuario As String = Environment.UserName

        Dim caminho_arquivo_backup As String = ""
        If Funcoes.Versao_do_banco_de_dados = "2019" Then
            caminho_arquivo_backup = "C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA"
        End If
        If Funcoes.Versao_do_banco_de_dados = "2022" Then
            caminho_arquivo_backup = "C:\Program Files\Microsoft SQL Server\MSSQL16.SQLEXPRESS\MSSQL\DATA"
        End If
        If Funcoes.Versao_do_banco_de_dados = "2025" Then
            caminho_arquivo_backup = "C:\Program Files\Microsoft SQL Server\MSSQL17.SQLEXPRESS\MSSQL\DATA"
        End If

        Try

            Me.lbl_percentagem.Visible = True
            Me.pgbarDownload.Visible = True

            Dim Nome_backup As String = caminho_arquivo_backup & "/" & nome_do_backup
            Dim cliente_desktop As String = "https://backup.example/Diretorio_de_backup/" & cnpj_do_Cliente & "/" & nome_do_backup
            Await BaixarArquivoComProgresso(cliente_desktop, "C:\Allerel_Sistemas\tmp\" & nome_do_backup, Me.pgbarDownload)

        Catch ex As Exception

        End Try
    End Function
    Private Async Function BaixarArquivoComProgresso(url As String, destino As String, barra As ProgressBar) As Task
        Try
            Dim arquivoExistenteLength As Long = 0
            If File.Exists(destino) Then
                arquivoExistenteLength = New FileInfo(destino).Length
            End If

            Using client As New System.Net.Http.HttpClient
                client.Timeout = TimeSpan.FromMinutes(30)

                If arquivoExistenteLength > 0 Then
                    client.DefaultRequestHeaders.Range = New Net.Http.Headers.RangeHeaderValue(arquivoExistenteLength, Nothing)
                End If

                Using response = Await client.GetAsync(url, Net.Http.HttpCompletionOption.ResponseHeadersRead)
                    response.EnsureSuccessStatusCode()

                    Dim totalBytes = response.Content.Headers.ContentLength
                    Dim totalArquivoSize As Long = -1
                    If Not IsNothing(totalBytes) Then
                        totalArquivoSize = CType(totalBytes, Long) + arquivoExistenteLength
                    End If

                    Dim Tamanho = Math.Round((totalArquivoSize / 1024) / 1024, 2)
                    Me.lbl_tamanho_arquivo.Text = Tamanho & " MB"
                    Me.lbl_tamanho_arquivo.Refresh()

                    Using contentStream = Await response.Content.ReadAsStreamAsync
                        ' Aqui abre o arquivo em modo de adição (Append), continuando a partir do ponto de parada.

                        Using arquivo As New FileStream(destino, FileMode.Append, FileAccess.Write, FileShare.None)
                            Dim buffer(8192) As Byte
                            Dim bytesLidos As Int32
                            Dim totalBaixado As Long = arquivoExistenteLength
                            Dim ultimaAtualizacao As DateTime = DateTime.Now
                            Dim bytesBaixadosUltimoSegundo As Long = 0

                            barra.Minimum = 0
                            barra.Maximum = 100

                            ' Configuração inicial da barra e percentual
                            barra.Value = CInt((totalBaixado * 100) / totalArquivoSize)
                            Me.lbl_percentagem.Text = Math.Min(barra.Value, 100) & "%"
                            Me.lbl_percentagem.Refresh()

                            Do
                                bytesLidos = Await contentStream.ReadAsync(buffer, 0, buffer.Length)
                                If bytesLidos = 0 Then Exit Do
                                Await arquivo.WriteAsync(buffer, 0, bytesLidos)
                                totalBaixado += bytesLidos
                                bytesBaixadosUltimoSegundo += bytesLidos

                                ' Atualiza interface a cada 500ms
                                If (DateTime.Now - ultimaAtualizacao).TotalMilliseconds >= 500 Then
                                    Dim segundosPassados As Double = (DateTime.Now - ultimaAtualizacao).TotalSeconds
                                    Dim velocidadeMbs As Double = (bytesBaixadosUltimoSegundo / 1024 / 1024) / segundosPassados

                                    Me.lbl_velocidade_down.Text = Math.Round(velocidadeMbs, 2) & " MB/s"
                                    Me.lbl_velocidade_down.Refresh()

                                    ultimaAtualizacao = DateTime.Now
                                    bytesBaixadosUltimoSegundo = 0
                                End If

                                ' Calcular porcentagem
                                If totalArquivoSize > 0 Then
                                    Dim porcentagem As Integer = CInt((totalBaixado * 100) / totalArquivoSize)

                                    ' Atualizar barra de progresso
                                    barra.Value = Math.Min(porcentagem, 100)

                                    ' Atualizar label de porcentagem
                                    Me.lbl_percentagem.Text = Math.Min(porcentagem, 100) & "%"
                                    Me.lbl_percentagem.Refresh()

                                    ' Atualizar label de total baixado
                                    Tamanho = Math.Round(((totalBaixado) / 1024) / 1024, 2)
                                    Me.lbl_tamanho_baixado.Text = Tamanho & " MB"
                                    Me.lbl_tamanho_baixado.Refresh()

                                    ' Processar eventos da interface
                                    Application.DoEvents()
                                End If
                            Loop
                        End Using
                    End Using
                End Using
            End Using

            If Me.lbl_percentagem.Text = "100%" Then
                Me.Panel1.Visible = False
                Me.lbl_percentagem.Visible = False
                Me.Legenda_operacao = "Iniciando restauração..."
                Restaurando_banco_de_dados(Me.MetroGrid1.CurrentRow.Cells("Arquivo_backup").Value)
            Else
                MessageBox.Show("❌ erro ao efetuar donwload. tente novamentne: ", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("❌ Download interrompido: " & ex.Message & vbCrLf & "O progresso será retomado automaticamente ao reiniciar.", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ' Variáveis compartilhadas entre procedimentos
    Private Legenda_operacao As String
    Private Versao_banco_de_dados As String
    Private nome_do_banco_de_dados_cliente As String
    Private Operacao_concluida As Boolean
    Private _nome_banco_de_dados As String
    Private _cnpj_do_cliente As String
End Class
