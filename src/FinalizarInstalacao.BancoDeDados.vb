' Sets up databases for the installation form on the local SQLEXPRESS instance. It restores a
' customer database from a fixed backup file, creates the Conec_sql and Cloud_platform databases
' and their tables, tests connections, and saves the chosen server and database to application
' settings. Each database step builds a new connection with one of the GetConnection_* functions,
' which return an unopened SqlConnection; the caller opens and closes it. Label click handlers
' gate each step on form state: the server or terminal choice (MetroButton5 or MetroButton2
' holding an image), the CNPJ text, and rows in MetroGrid1, whose third cell holds the database
' name.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Text
Partial Public Class FinalizarInstalacao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the fixed backup over a database named "_" plus banco_de_dados and returns False,
    ''' with a message, only when that restore batch fails. The Versao_* arguments do not affect the
    ''' SQL that is sent.
    ''' </summary>
    Public Function Restaurar_banco_de_dados_modo_replace(ByVal banco_de_dados As String,
                                                          ByVal Versao_tipo_windows32bits As String,
                                                          ByVal Versao_sqlserver2014 As Boolean,
                                                          ByVal Versao_sqlserver2019 As Boolean) As Boolean
        ' Doubling "]" keeps the name valid inside [ ] brackets. For example, "loja]1" becomes
        ' [_loja]]1], which SQL Server reads as the name _loja]1.
        Dim nome_do_banco As String = ("_" + banco_de_dados).Replace("]", "]]")
        Dim DB_RESTORE As String = ""

        ' SINGLE_USER WITH ROLLBACK IMMEDIATE drops other sessions so RESTORE with REPLACE can
        ' take exclusive access. MULTI_USER at the end reopens the database to everyone.
        DB_RESTORE = "USE [master]
ALTER DATABASE [" + nome_do_banco + "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE
RESTORE DATABASE [" + nome_do_banco + "] FROM  DISK = N'C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\Restori.bak' WITH  FILE = 1,  KEEP_REPLICATION,  NOUNLOAD,  REPLACE,  STATS = 5
ALTER DATABASE [" + nome_do_banco + "] SET MULTI_USER"

        Dim conexao As SqlConnection = (GetConnection_master())

        Try

            Dim cmd_db_restore As New SqlCommand(DB_RESTORE, conexao)

            conexao.Open()

            cmd_db_restore.ExecuteNonQuery()

            conexao.Close()

        Catch ex As Exception

            MsgBox("Erro ao tentar criar o banco de dados. Erro: " + ex.Message)

            Return False
        End Try

        ' Errors from this second batch are discarded, so the success message and True follow
        ' whenever the restore batch ran.
        Try

            Dim Dt_Banco As String = "USE master;  

            ALTER DATABASE [" + nome_do_banco + "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE

            ALTER DATABASE [" + nome_do_banco + "] MODIFY NAME = [" + nome_do_banco + "] ;

            ALTER DATABASE [" + nome_do_banco + "] SET MULTI_USER

            "
            Dim conexaoodbc As SqlConnection = (GetConnection_master())

            Dim commandoodbc = New SqlCommand(Dt_Banco, conexaoodbc)

            conexaoodbc.Open()

            commandoodbc.ExecuteNonQuery()

            conexaoodbc.Close()

        Catch exc As Exception

        End Try

        MsgBox("Banco de dados criado com sucesso!")
        Return True
    End Function

    ''' <summary>
    ''' Has no declared return type, so it returns a boxed Boolean as Object. It restores the same
    ''' backup under "_" plus the given name and relocates the data and log files into the instance
    ''' DATA folder under that name.
    ''' </summary>
    Public Function Restaurar_com_with_move(txt_nome_do_banco_de_dados As String)

        Dim DB_RESTORE As String
        Dim cmd_db_restore As SqlCommand

        Dim conexao As SqlConnection = (GetConnection_master())
        Dim nome_do_banco As String

        Try

            nome_do_banco = "_" + txt_nome_do_banco_de_dados
            ' The name is escaped twice because it is used in two ways. Brackets need "]" doubled
            ' for the database identifier, and N'...' literals need "'" doubled for the MOVE
            ' logical names and file paths.
            Dim nome_entre_colchetes As String = nome_do_banco.Replace("]", "]]")
            Dim nome_em_texto As String = nome_do_banco.Replace("'", "''")
            ' MOVE expects the backup's logical files to be named "_<name>" and "_<name>_log". For
            ' the input "abc", the files become _abc.mdf and _abc_log.ldf. If the logical names
            ' differ, the restore fails and the catch below asks for the advanced mode.
            DB_RESTORE = "RESTORE DATABASE [" + nome_entre_colchetes + "] FROM  DISK = N'C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\Restori.bak' WITH  FILE = 1,  MOVE N'" + nome_em_texto + "' TO N'C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\" + nome_em_texto + ".mdf',  MOVE N'" + nome_em_texto + "_log' TO N'C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\" + nome_em_texto + "_log.ldf',  KEEP_REPLICATION,  NOUNLOAD,  REPLACE,  STATS = 5"

            cmd_db_restore = New SqlCommand(DB_RESTORE, conexao)

            conexao.Open()

            cmd_db_restore.ExecuteNonQuery()
            conexao.Close()

        Catch ex As Exception

            MsgBox("Erro ao tentar criar banco de dados. Tente o modo avançado " + ex.Message)

            Return False
        End Try

        ' Any failure in this rename batch is swallowed, so the function still reports success
        ' once the restore has run.
        Try

            Dim nome_novo_entre_colchetes As String = txt_nome_do_banco_de_dados.Replace("]", "]]")
            Dim Dt_Banco As String = "USE master;  
            ALTER DATABASE @banco SET SINGLE_USER WITH ROLLBACK IMMEDIATE
            ALTER DATABASE @banco MODIFY NAME = [" + nome_novo_entre_colchetes + "] ;
            ALTER DATABASE [_" + nome_novo_entre_colchetes + "] SET MULTI_USER"
            Dim conexaoodbc As SqlConnection = (GetConnection_master())

            Dim commandoodbc = New SqlCommand(Dt_Banco, conexaoodbc)

            conexaoodbc.Open()

            commandoodbc.ExecuteNonQuery()
            conexaoodbc.Close()

        Catch exc As Exception

        End Try

        MsgBox("Banco de dados criado com sucesso!")
        Return (True)
    End Function

    ''' <summary>
    ''' Builds a connection string for the SQLEXPRESS named instance on the given server with the sa
    ''' login; the server and database names are inserted as given. The SqlConnection constructor
    ''' only parses the string, so the catch handles a malformed string only. In that case the
    ''' function shows a message and returns Nothing.
    ''' </summary>
    Public Function GetConnection_sqlserver(Nome_do_servidor As String, nome_do_bd As String) As SqlConnection
        Try
            Dim servidor_e_data_base As String
            servidor_e_data_base = "Server=" + Nome_do_servidor + "\SQLEXPRESS;Database=" + nome_do_bd + ";User Id=sa;Password=<sa-password>"

            Return New SqlConnection(servidor_e_data_base)
        Catch ex As Exception
            MsgBox("Erro de conexão com Servidor" + vbCrLf + "Erro: " + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Does not query the server. It returns an unopened connection to the given database, so an
    ''' absent database only shows up when the caller calls Open.
    ''' </summary>
    Public Function Se_banco_existe(Servidor_sql_server As String, Data_base As String) As SqlConnection
        Try

            Dim servidor_e_data_base As String
            servidor_e_data_base = "Server=" + Servidor_sql_server + "\SQLEXPRESS;Database=" + Data_base + ";User Id=sa;Password=<sa-password>"

            Return New SqlConnection(servidor_e_data_base)
        Catch ex As Exception
            MsgBox("Erro de conexão com Servidor" + vbCrLf + "Erro: " + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Uses Windows authentication against master on the local instance. Other functions here use
    ''' it for CREATE, DROP, RESTORE and password commands.
    ''' </summary>
    Public Function GetConnection_master() As SqlConnection
        Try
            Dim servidor_e_data_base As String
            servidor_e_data_base = "Data Source=.\SqlExpress;;Initial Catalog=master;Integrated Security=True;Pooling=True"

            Return New SqlConnection(servidor_e_data_base)
        Catch ex As Exception
            MsgBox("Erro de conexão com Servidor" + vbCrLf + "Erro: " + ex.Message)
        End Try
    End Function
    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        criar_banco_de_Conexoes_clique()
    End Sub
    ''' <summary>
    ''' Creates the Conec_sql database and then its TB_CN table. It returns True only when the table
    ''' step succeeds.
    ''' </summary>
    Public Function Criar_banco_conect_2022() As Boolean

        Dim Db_Conect As String = ""
        Dim cns_bd_cnpj As SqlConnection = (GetConnection_master())
        ' Open runs outside the Try, so a missing local instance throws to the caller instead of
        ' showing the Mensagem_aviso message.
        cns_bd_cnpj.Open()

        Dim query_cnpj_bd As String

        ' The data files go in the instance's fixed DATA folder, so CREATE DATABASE fails if that
        ' folder is not present on this machine.
        query_cnpj_bd = "USE master;
CREATE DATABASE Conec_sql
ON
( NAME = Conec_sql,
    FILENAME = N'C:\Program Files\Microsoft SQL Server\MSSQL16.SQLEXPRESS\MSSQL\DATA\Conec_sql.mdf',
    SIZE = 40960KB,
    MAXSIZE = UNLIMITED,
    FILEGROWTH = 1024KB )
LOG ON
( NAME =Conec_sql_log,
    FILENAME = N'C:\Program Files\Microsoft SQL Server\MSSQL16.SQLEXPRESS\MSSQL\DATA\Conec_sql_log.ldf',
    SIZE = 12352KB,
    MAXSIZE = 2048GB,
    FILEGROWTH = 10% ) ;"
        Dim Cmd_cnpj_bd_A As New SqlCommand(query_cnpj_bd, cns_bd_cnpj)

        ' A failed CREATE DATABASE, for example when Conec_sql already exists, shows a warning but
        ' does not stop the table step. Calling Close on an already closed connection does
        ' nothing.
        Try

            Cmd_cnpj_bd_A.ExecuteNonQuery()

        Catch ex As Exception
            Dim Classe_2 = New Mensagem_aviso("Erro ao criar banco de dados para conexão: " + ex.Message)
            Classe_2.ShowMessageBox()
            cns_bd_cnpj.Close()
        End Try
        cns_bd_cnpj.Close()

        Db_Conect = "USE [Conec_sql]
SET ANSI_NULLS ON
SET QUOTED_IDENTIFIER ON

SET ANSI_PADDING ON

CREATE TABLE [dbo].[TB_CN]( [ID] [int] NOT NULL, [EMPRESA] [varchar](50) NULL, [CNPJ] [varchar](50) NULL, [SERVIDOR] [varchar](50) NULL, [XML] [varchar](250) NULL ) ON [PRIMARY]

SET ANSI_PADDING OFF"

        ' The table is created over a connection whose initial catalog is Conec_sql. If the
        ' database is missing or TB_CN already exists, this fails and the function returns False.
        Try

            Dim Connec_conecta_bd_cnpj As SqlConnection = (GetConnection_Conect_sql())
            Connec_conecta_bd_cnpj.Open()
            Dim Cmd_Instrut As New SqlCommand
            With Cmd_Instrut
                .CommandText = Db_Conect
                .CommandType = CommandType.Text
                .Connection = Connec_conecta_bd_cnpj
                .ExecuteNonQuery()
            End With
            Connec_conecta_bd_cnpj.Close()

            Return True

        Catch ex As Exception
            Dim Classe_2 = New Mensagem_aviso("Erro ao criar banco de dados para conexão: " + ex.Message)
            Classe_2.ShowMessageBox()
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Runs any single query against the given connection string. Using disposes the command and
    ''' the connection, even on the Return inside it. On failure it shows a warning and falls
    ''' through, which returns the Boolean default, False.
    ''' </summary>
    Public Function CreateDatabaseAndTable(ByVal connectionString As String, ByVal query As String) As Boolean
        Try
            Using connection As New SqlConnection(connectionString)
                Using command As New SqlCommand(query, connection)
                    connection.Open()
                    command.ExecuteNonQuery()
                    Dim Classe_1 = New Mensagem_padrao("Banco de Conexões criado com sucesso!")
                    Classe_1.ShowMessageBox_sucesso()

                    Return True
                End Using
            End Using
        Catch ex As Exception
            Dim Classe_2 = New Mensagem_aviso("Erro ao criar banco de conexões" + ex.Message)
            Classe_2.ShowMessageBox()
        End Try
    End Function
    ''' <summary>
    ''' Reports whether Conec_sql can be opened. Any exception is swallowed, so the function returns
    ''' the default False. Disposing the connection returns it to the pool.
    ''' </summary>
    Private Function Testar_conexao_conect() As Boolean
        Try
            Using conexao = GetConnection_Conect_sql()
                conexao.Open()
            End Using
            Return True
        Catch ex As Exception

        End Try
    End Function

    Public Function GetConnection_Conect_sql() As SqlConnection
        Try
            Dim servidor_e_data_base As String
            servidor_e_data_base = "Data Source=.\SqlExpress;;Initial Catalog=Conec_sql;Integrated Security=True;Pooling=True"

            Return New SqlConnection(servidor_e_data_base)
        Catch ex As Exception
            MsgBox("Erro de conexão com Servidor" + vbCrLf + "Erro: " + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the Cloud_platform database from the grid. The checks run in order: CNPJ present, a
    ''' role chosen, the role is not terminal, and the grid has rows. Then the old database is
    ''' dropped and recreated, the api table is created, and the grid rows are written into it.
    ''' </summary>
    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        If tx_cnpj_do_cliente.Text = Nothing Then
            MsgBox("Informe o cnpj da empresa")
            Exit Sub
        End If

        If MetroButton5.BackgroundImage Is Nothing And MetroButton2.BackgroundImage Is Nothing Then
            MsgBox("Defina se este computador é um Terminal ou um Servidor")
            Exit Sub
        End If

        If MetroButton2.BackgroundImage IsNot Nothing Then
            MsgBox("--OPERAÇÃO INVÁLIDA---" & vbCrLf & vbCrLf & _
                   "Você definiu este computador como Terminal," & vbCrLf & _
                   "para Implantar banco de dados, é necessário " & vbCrLf & _
                   "que seja no Servidor" & vbCrLf & vbCrLf)

            Exit Sub
        End If

        If MetroGrid1.Rows.Count = 0 Then
            MsgBox("Defina antes os parametros de conexões" & vbCrLf &
                   "1º Defina se este servidor é um Terminal ou Servidor" & vbCrLf &
                   "2º Informe o cnpj da Empesa" & vbCrLf &
                   "3º Defina o nome da Loja ou seja : o nome fantasia" & vbCrLf &
                   "4º Clique no botão inserir" & vbCrLf & vbCrLf & vbCrLf)

            Exit Sub
        End If


        If MetroGrid1.Rows.Count = 0 Then
            MsgBox("Defina logo a Conexao do banco de dados")
            Exit Sub
        End If


        ' Drops any previous Cloud_platform so the CREATE below can succeed. Errors here, such as
        ' the database not existing, are ignored.
        Dim cn_tb_contas_pag As SqlConnection = (GetConnection_master())
        Try
            cn_tb_contas_pag.Open()

            Dim cmd_verificar_se_existe_bd As New SqlCommand

            With cmd_verificar_se_existe_bd
                .CommandText = "DROP DATABASE Cloud_platform"
                .CommandType = CommandType.Text
                .Connection = cn_tb_contas_pag
                .ExecuteReader()
            End With
            cn_tb_contas_pag.Close()
        Catch ex As Exception
            cn_tb_contas_pag.Close()
        End Try


        Dim script_api As String = ""
        Dim cns_bd_cnpj As SqlConnection = (GetConnection_master())

        ' Open runs outside the Try, so an unreachable local instance throws to the caller instead
        ' of showing the warning.
        cns_bd_cnpj.Open()

        Dim query_cnpj_bd As String

        query_cnpj_bd = "USE master;
CREATE DATABASE Cloud_platform
ON
( NAME = Cloud_platform ,
    FILENAME = N'C:\Program Files\Microsoft SQL Server\MSSQL12.SQLEXPRESS\MSSQL\DATA\Cloud_platform.mdf',
    SIZE = 40960KB,
    MAXSIZE = UNLIMITED,
    FILEGROWTH = 1024KB )
LOG ON
( NAME =Cloud_platform_log,
    FILENAME = N'C:\Program Files\Microsoft SQL Server\MSSQL12.SQLEXPRESS\MSSQL\DATA\Cloud_platform_log.ldf',
    SIZE = 12352KB,
    MAXSIZE = 2048GB,
    FILEGROWTH = 10% ) ;"
        Dim Cmd_cnpj_bd_A = New SqlCommand(query_cnpj_bd, cns_bd_cnpj)

        ' Unlike Conec_sql creation, a CREATE failure here stops the whole step.
        Try

            Cmd_cnpj_bd_A.ExecuteNonQuery()

        Catch ex As Exception
            cns_bd_cnpj.Close()
            Dim Classe_2 = New Mensagem_aviso("Erro ao criar configuração cloud plataforma: " + ex.Message)
            Classe_2.ShowMessageBox()
            Exit Sub
        End Try
        cns_bd_cnpj.Close()

        script_api = "USE [Cloud_platform]
/****** Object:  Table [dbo].[api]    Script Date: 08/02/2021 06:29:21 ******/
SET ANSI_NULLS ON
SET QUOTED_IDENTIFIER ON

SET ANSI_PADDING ON

CREATE TABLE [dbo].[api](
	[id] [int] NOT NULL,
	[api] [varchar](50) NULL,
	[Banco_dad_dados] [varchar](50) NULL
) ON [PRIMARY]

SET ANSI_PADDING OFF"
        Try
            Dim Connec_conecta_bd_cnpj As SqlConnection = (GetConnection_Cloud_platform)
            Connec_conecta_bd_cnpj.Open()

            Dim Cmd_Instrut As New SqlCommand
            With Cmd_Instrut
                .CommandText = script_api
                .CommandType = CommandType.Text
                .Connection = Connec_conecta_bd_cnpj
                .ExecuteNonQuery()
            End With
            Connec_conecta_bd_cnpj.Close()
        Catch ex As Exception
            Dim Classe_2 = New Mensagem_aviso("Erro ao criar configuração cloud plataforma: " + ex.Message)
            Classe_2.ShowMessageBox()
            Exit Sub
        End Try

        ' Builds one INSERT per grid row, with ids counting from 1 and the third cell copied into
        ' both the api and Banco_dad_dados columns. INSERT starts as Nothing, which & treats as
        ' empty, so the batch begins with a line break. For example, cells "Loja" and "O'Neil"
        ' give ids 1 and 2 with values N'Loja' and N'O''Neil'. An empty cell gives N''.
        Dim V_contador As Integer = 0
        Dim INSERT As String

        For i As Integer = 0 To MetroGrid1.Rows.Count - 1
            V_contador = V_contador + 1
            INSERT = INSERT & vbCrLf & "INSERT [dbo].[api] ([id], [api], [Banco_dad_dados]) VALUES " &
                   "(" & V_contador & ",N'" & Replace(Convert.ToString(MetroGrid1.Rows(i).Cells(2).Value), "'", "''") & "',N'" & Replace(Convert.ToString(MetroGrid1.Rows(i).Cells(2).Value), "'", "''") & "')"

        Next

        ' Clears api before inserting, so the table holds only the current grid rows.
        Try
            Dim Cmd_Instrut As New SqlCommand
            Dim conexao As SqlConnection = (GetConnection_Cloud_platform)
            conexao.Open()
            With Cmd_Instrut
                .CommandText = "DELETE FROM api"
                .CommandType = CommandType.Text
                .Connection = conexao
                .ExecuteNonQuery()
                conexao.Close()
            End With
        Catch ex As System.Exception
            Dim Classe_2 = New Mensagem_aviso("Erro ao criar configuração cloud plataforma: " + ex.Message)
            Classe_2.ShowMessageBox()
            Exit Sub
        End Try

        Try
            Dim Cmd_Instrut As New SqlCommand
            Dim conexao As SqlConnection = (GetConnection_Cloud_platform)
            conexao.Open()
            With Cmd_Instrut
                .CommandText = INSERT
                .CommandType = CommandType.Text
                .Connection = conexao
                .ExecuteNonQuery()
                conexao.Close()
            End With
        Catch ex As System.Exception
            Dim Classe_2 = New Mensagem_aviso("Erro ao criar configuração cloud plataforma: " + ex.Message)
            Classe_2.ShowMessageBox()
            Exit Sub
        End Try
        ' A step above that fails shows its error and stops before this message.
        MsgBox("Configuração cloud plataforma criada com sucesso!")

        ' MetroButton12 appears only after every step has succeeded.
        MetroButton12.Visible = True


    End Sub

    ''' <summary>
    ''' Same pattern as GetConnection_master, but the initial catalog is Cloud_platform. The api
    ''' table work depends on that catalog being set here.
    ''' </summary>
    Public Function GetConnection_Cloud_platform() As SqlConnection
        Try
            Dim servidor_e_data_base As String
            servidor_e_data_base = "Data Source=.\SqlExpress;;Initial Catalog=Cloud_platform;Integrated Security=True;Pooling=True"

            Return New SqlConnection(servidor_e_data_base)
        Catch ex As Exception
            MsgBox("Erro de conexão com Servidor" + vbCrLf + "Erro: " + ex.Message)
        End Try
    End Function

    Private Sub FinalizarInstalacao_Shown(sender As Object, e As EventArgs) Handles Me.Shown


    End Sub

    ''' <summary>
    ''' Checks that Label1 is hidden, which the message treats as SQL Server being installed, and
    ''' that the grid has rows. It then saves the server and database to settings and test-opens a
    ''' connection.
    ''' </summary>
    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click


        If Label1.Visible = True Then
            MsgBox("--SQL SERVER não instalado." & vbCrLf &
                   "Por favor, instale antes o SQL SERVER 2014" & vbCrLf & vbCrLf & vbCrLf)
            Exit Sub
        End If

        If MetroGrid1.Rows.Count = 0 Then
            MsgBox("Você ainda não definiu as configurações para Conexão")
            Exit Sub
        End If

        ' A server-role machine stores an empty server name, and a terminal stores the typed IP or
        ' name. In both cases the database comes from the third cell of the selected grid row.
        If MetroButton5.BackgroundImage IsNot Nothing Then
            My.Settings.Servidor_sql_server = ""
            My.Settings.Data_base = CStr(MetroGrid1.CurrentRow.Cells(2).Value)
            ' Save writes the settings to disk, and Reload re-reads them so later reads see the
            ' stored values.
            My.Settings.Save()
            My.Settings.Reload()
        Else
            My.Settings.Servidor_sql_server = ip_ou_nome_servidor.Text
            My.Settings.Data_base = CStr(MetroGrid1.CurrentRow.Cells(2).Value)
            My.Settings.Save()
            My.Settings.Reload()
        End If

        ' The connection test runs only when the selected row's third cell has a value. Success
        ' reveals MetroButton3, and failure shows the exception text.
        If MetroGrid1.CurrentRow.Cells(2).Value <> Nothing Then
            Try
                Dim x As SqlConnection = (Testar_conexao_sql_server("Conec_sql"))
                x.Open()
                x.Close()
                MsgBox("A Conexão foi Feita Com Sucesso ao Banco de Dados!")
                MetroButton3.Visible = True
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' File.Exists is False for a folder path, so CreateDirectory runs on every call. It leaves an
    ''' existing folder as it is and also creates any missing parent folders. The function returns
    ''' Nothing.
    ''' </summary>
    Public Function Confirmar_ou_criarPasta(Caminho As String)

        If System.IO.File.Exists(Caminho) = False Then
            Dim YourDir = Directory.CreateDirectory(Caminho)

        End If

    End Function
    ''' <summary>
    ''' Writes DADOS to NOME_ARQ plus ".txt" in the fixed folder and returns True, replacing any
    ''' existing file. Any I/O error shows a message and returns the default False.
    ''' </summary>
    Public Function SALVAR(ByVal DADOS As String, ByVal NOME_ARQ As String) As Boolean
        Try
            Confirmar_ou_criarPasta("C:\Allerel_Sistemas\SGV_Servidor")


            ' The loop runs at most twice. The first pass deletes an existing file, and the second
            ' creates it. The IsNullOrEmpty test checks a non-empty literal, so the path is always
            ' set.
            While (True)
                Dim nome_do_arquivo = ""

                If String.IsNullOrEmpty("C:\Allerel_Sistemas\SGV_Servidor\" + NOME_ARQ + ".txt") = False Then

                    nome_do_arquivo = "C:\Allerel_Sistemas\SGV_Servidor\" + NOME_ARQ + ".txt"

                End If
                If System.IO.File.Exists(nome_do_arquivo) = False Then

                    Using fs_arquivo As FileStream = System.IO.File.Create(nome_do_arquivo)

                        ' GetBytes returns only the text's bytes. The True flag of UTF8Encoding
                        ' affects GetPreamble, so no byte-order mark is written to the file.
                        Dim arquivo As Byte() = New UTF8Encoding(True).GetBytes(DADOS)

                        fs_arquivo.Write(arquivo, 0, arquivo.Length)
                        fs_arquivo.Close()
                        Return True
                    End Using
                Else
                    IO.File.Delete("C:\Allerel_Sistemas\SGV_Servidor\" + NOME_ARQ + ".txt")

                End If

            End While
        Catch ex As Exception
            MsgBox("Não foi possível criar o Arquivo. Erro: " + ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Clears the grid and shows MetroButton9 only when Zerar reports True.
    ''' </summary>
    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

        If Zerar() = True Then
            MsgBox("Conexões Zerada com Sucesso!")
            MetroGrid1.Rows.Clear()
            MetroGrid1.Refresh()
            MetroButton9.Visible = True
        End If

    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub FinalizarInstalacao_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Requires a role, a server IP or terminal name, and a CNPJ before it enables the Label9,
    ''' Label2 and Label5 steps. It turns their text white to show that they are now active.
    ''' </summary>
    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

        If MetroButton5.BackgroundImage Is Nothing And MetroButton2.BackgroundImage Is Nothing Then
            MsgBox("Por Favor Informe se este computador é SERVIDOR ou TERMINAL")
            Exit Sub
        End If

        If ip_ou_nome_servidor.Text = "" Then
            MsgBox("Informe o ip do SERVIDOR ou o nome do TERMINAL")
            Exit Sub
        End If

        If tx_cnpj_do_cliente.Text = "" Then
            MsgBox("Informe o cnpj da empresa")
            Exit Sub
        End If

        Label9.Enabled = True
        Label9.ForeColor = Color.White
        Label2.Enabled = True
        Label2.ForeColor = Color.White
        Label5.Enabled = True
        Label5.ForeColor = Color.White

    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub MetroLabel12_Click(sender As Object, e As EventArgs)

    End Sub
    Public Function Configurar_senha_padrao()

        Try
            Dim conexao As SqlConnection = (GetConnection_master())
            Dim comando As New SqlCommand

            Dim SQL As String = "sp_password @old = null, @new = '<sa-password>', @loginame = 'sa'"
            comando = New SqlCommand(SQL, conexao)

            With comando

                .CommandText = SQL
                .CommandType = CommandType.Text
                .Connection = conexao
            End With

            conexao.Open()
            ' The statement returns no rows. The reader is disposed right away so the connection
            ' can be closed.
            Dim Drdr As SqlDataReader = comando.ExecuteReader()
            Drdr.Dispose()
            conexao.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the server field with this machine's host name from Dns.GetHostName.
    ''' </summary>
    Private Sub MetroButton6_Click_1(sender As Object, e As EventArgs)

        Dim Nome_computador As String = Dns.GetHostName
        ip_ou_nome_servidor.Text = Nome_computador

    End Sub

    Private Sub MetroButton10_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub MetroButton8_Click(sender As Object, e As EventArgs) Handles btn_marcar_sqlserver_2014.Click
        ' Marking 2014 unmarks 2019 and 2022 and shows MetroTile8. A second click only unmarks
        ' 2014. An option counts as unmarked when it has no image or the unmarked one.
        If btn_marcar_sqlserver_2014.BackgroundImage Is Nothing OrElse btn_marcar_sqlserver_2014.BackgroundImage Is pic_desmarcado.BackgroundImage Then
            'marcadas as opções
            btn_marcar_sqlserver_2014.BackgroundImage = pictu_marcada_na_opcao.BackgroundImage
            btn_marcar_sqlserver_2019.BackgroundImage = pic_desmarcado.BackgroundImage
            btn_marcar_sqlserver_2022.BackgroundImage = pic_desmarcado.BackgroundImage

            MetroTile8.Visible = True
        Else
            btn_marcar_sqlserver_2014.BackgroundImage = pic_desmarcado.BackgroundImage
        End If
    End Sub
End Class
