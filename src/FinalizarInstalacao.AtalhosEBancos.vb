' Finishes an installation from a Windows Forms dialog: it writes shortcuts to the installed
' executables, restores SQL Server databases from .bak files in the install folder and clears a
' connection table. Connections come from the Testar_conexao_sql_server overloads, which only
' build a SqlConnection for a SQLEXPRESS instance and leave opening and closing to the caller. The
' restore routines choose the instance data folder from Funcoes.Versao_do_banco_de_dados, so that
' value must be set before they run. Both the existence check in Label6_Click and a successful
' restore make btn_concluir_instalacao visible and enabled.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports Ionic.Zip
Imports IWshRuntimeLibrary
Imports File = System.IO.File
Imports MetroFramework

Partial Public Class FinalizarInstalacao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a .lnk file in the WshShell special folder named by destination, for example
    ''' "Desktop", pointing at the main executable; the shortcut file is overwritten if it already
    ''' exists, and COM errors propagate to the caller.
    ''' </summary>
    Public Shared Sub CriarAtalho_ERP(destination As String)
        Dim shell As New WshShell()
        Dim icoPath As String = Path.Combine(DirectCast(shell.SpecialFolders.Item(destination), String), "Allerel_SistemasGESTOR.lnk")
        Dim shortcut As IWshShortcut = CType(shell.CreateShortcut(icoPath), IWshShortcut)
        ' Path.Combine returns its second argument unchanged when that argument is rooted, so the
        ' system folder is ignored and the target is exactly the absolute path given.
        shortcut.TargetPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR.exe")
        shortcut.WorkingDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        shortcut.Description = "Allerel_Sistemas GESTOR"
        ' A WSH window style of 3 opens the target maximized.
        shortcut.WindowStyle = 3
        ' The icon path is relative, so it is resolved against the working directory set above
        ' rather than the executable's folder.
        shortcut.IconLocation = "Allerel_SistemasGESTOR.exe,0"
        shortcut.Save()
    End Sub

    ''' <summary>
    ''' Same steps as CriarAtalho_ERP, but the shortcut name, target, description and icon are those
    ''' of the NFCE executable.
    ''' </summary>
    Public Shared Sub CriarAtalho_NFCE(destination As String)
        Dim shell As New WshShell()
        Dim icoPath As String = Path.Combine(DirectCast(shell.SpecialFolders.Item(destination), String), "Allerel_SistemasGESTOR_NFCE.lnk")
        Dim shortcut As IWshShortcut = CType(shell.CreateShortcut(icoPath), IWshShortcut)
        shortcut.TargetPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR_NFCE.exe")
        shortcut.WorkingDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        shortcut.Description = "CUPOM FISCAL"
        shortcut.WindowStyle = 3
        shortcut.IconLocation = "Allerel_SistemasGESTOR_NFCE.exe,0"
        shortcut.Save()
    End Sub

    ''' <summary>
    ''' Same steps as CriarAtalho_ERP, but for the DAV executable.
    ''' </summary>
    Public Shared Sub CriarAtalho_PDF_NF(destination As String)
        Dim shell As New WshShell()
        Dim icoPath As String = Path.Combine(DirectCast(shell.SpecialFolders.Item(destination), String), "Allerel_SistemasGESTOR_DAV.lnk")
        Dim shortcut As IWshShortcut = CType(shell.CreateShortcut(icoPath), IWshShortcut)
        shortcut.TargetPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR_DAV.exe")
        shortcut.WorkingDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        shortcut.Description = "PDV PRE-VENDAS"
        shortcut.WindowStyle = 3
        shortcut.IconLocation = "Allerel_SistemasGESTOR_DAV.exe,0"
        shortcut.Save()
    End Sub

    ''' <summary>
    ''' Applies the grid's fonts and colours, then turns on wrapping so long cell text breaks onto
    ''' new lines and each row grows to fit it; it returns nothing useful.
    ''' </summary>
    Function QuebrarLinha()
        With MetroGrid1
            With MetroGrid1.ColumnHeadersDefaultCellStyle()
                .BackColor = MetroColors.Blue
                .ForeColor = MetroColors.White
                .Font = New Font("Times New Roman", 12, FontStyle.Regular)
            End With
            With MetroGrid1.DefaultCellStyle()
                .BackColor = MetroColors.White
                .ForeColor = MetroColors.Black
                .Font = New Font("Times New Roman", 12, FontStyle.Regular)
                .SelectionBackColor = MetroColors.Blue
                .SelectionForeColor = MetroColors.White
                .Font = New Font("Times New Roman", 12, FontStyle.Regular)
            End With
            With .RowHeadersDefaultCellStyle
                .BackColor = Color.White
                .ForeColor = Color.Blue
                .Font = New Font("Times New Roman", 12, FontStyle.Regular)
            End With
            ' Any failure while setting the sizing or wrap mode is swallowed, so the colours and
            ' fonts above still apply.
            Try
                MetroGrid1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                MetroGrid1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            Catch ex As Exception

            End Try
        End With
    End Function

    ''' <summary>
    ''' Deletes every row of TB_CN in the Conec_sql database and returns True; any failure,
    ''' including a connection that cannot be built, shows a message and returns False.
    ''' </summary>
    Function Zerar() As Boolean

        Try

            ' The Using block disposes the connection even when the DELETE throws.
            Using cn As SqlConnection = Testar_conexao_sql_server("Conec_sql")
                cn.Open()

                Dim cmd As New SqlCommand
                cmd.CommandText = "DELETE  FROM TB_CN"
                cmd.CommandType = CommandType.Text
                cmd.Connection = cn
                cmd.ExecuteNonQuery()
                cn.Close()
                Return (True)
            End Using

        Catch ex As Exception
            MsgBox("Não foi possível Criar o Arquivo de Congiuração. Erro: " & ex.Message)
            Return (False)
        End Try

    End Function

    Private Sub MetroTile5_Click(sender As Object, e As EventArgs) Handles MetroTile5.Click
        ' The grid is cleared only after the table delete succeeded, so the screen never shows an
        ' empty list while rows remain in the database.
        If Zerar() Then
            MetroGrid1.Rows.Clear()
            MetroGrid1.Refresh()
        End If
    End Sub

    Private Sub MetroTile2_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub MetroTile1_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Uses late-bound Wscript.Shell to write a shortcut under %USERPROFILE%\Desktop; any
    ''' exception, such as a missing Desktop folder, yields False and no message.
    ''' </summary>
    Function criar_atalho_erp() As Boolean
        Try


            Dim Caminho As String
            Dim ArquivoShortCut As Object
            Dim oShell = CreateObject("Wscript.Shell")
            'definido Caminho
            Caminho = oShell.ExpandEnvironmentStrings("%USERPROFILE%")
            'criando atalho
            ArquivoShortCut = oShell.CreateShortcut(Caminho & "\Desktop\Allerel Sistemas GESTOR.lnk")
            ' Unlike CriarAtalho_ERP, the working directory is the install folder, so relative
            ' paths used by the program resolve there.
            With ArquivoShortCut
                .TargetPath = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR.exe" '"Caminho da aplicaçao que será executada."
                .Description = "Tootip do atalho"
                .WorkingDirectory = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR" '"Caminho da pasta onde a aplicação está locali."
                .Save()
            End With
            Return True

        Catch ex As Exception

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Same pattern as criar_atalho_erp, targeting the NFCE executable.
    ''' </summary>
    Function criar_atalho_NFCe() As Boolean
        Try


            Dim Caminho As String
            Dim ArquivoShortCut As Object
            Dim oShell = CreateObject("Wscript.Shell")
            'definido Caminho
            Caminho = oShell.ExpandEnvironmentStrings("%USERPROFILE%")
            'criando atalho
            ArquivoShortCut = oShell.CreateShortcut(Caminho & "\Desktop\Cupom Fiscal.lnk")
            With ArquivoShortCut
                .TargetPath = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR_NFCE.exe" '"Caminho da aplicaçao que será executada."
                .Description = "Tootip do atalho"
                .WorkingDirectory = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR" '"Caminho da pasta onde a aplicação está locali."
                .Save()
            End With
            Return True

        Catch ex As Exception

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Same pattern as criar_atalho_erp, targeting the DAV executable.
    ''' </summary>
    Function criar_atalho_dav_pdf() As Boolean
        Try


            Dim Caminho As String
            Dim ArquivoShortCut As Object
            Dim oShell = CreateObject("Wscript.Shell")
            'definido Caminho
            Caminho = oShell.ExpandEnvironmentStrings("%USERPROFILE%")
            'criando atalho
            ArquivoShortCut = oShell.CreateShortcut(Caminho & "\Desktop\Dav PDV.lnk")
            With ArquivoShortCut
                .TargetPath = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR_DAV.exe" '"Caminho da aplicaçao que será executada."
                .Description = "Tootip do atalho"
                .WorkingDirectory = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR" '"Caminho da pasta onde a aplicação está locali."
                .Save()
            End With
            Return True

        Catch ex As Exception

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills the server field with this machine's host name, checks that the server and CNPJ fields
    ''' are set, and then toggles between marking this machine as server and clearing that choice.
    ''' </summary>
    Private Sub MetroButton5_Click(sender As Object, e As EventArgs) Handles MetroButton5.Click
        Dim ipConf As String
        ' The host name is assigned before the checks, so the server-name check passes unless the
        ' host name is empty.
        ipConf = Dns.GetHostName()
        ip_ou_nome_servidor.Text = ipConf

        If ip_ou_nome_servidor.Text = "" Then
            MsgBox("Informe o ip do SERVIDOR ou o nome do TERMINAL")
            Exit Sub
        End If
        If tx_cnpj_do_cliente.Text = "" Then
            MsgBox("Informe o cnpj da empresa")
            Exit Sub
        End If
        If ip_ou_nome_servidor.Text = "" Then
            MsgBox("Informe o ip do SERVIDOR ou o nome do TERMINAL")
            Exit Sub
        End If

        ' A missing background image is taken to mean "not yet marked"; otherwise the second click
        ' resets both buttons and the server field.
        If MetroButton5.BackgroundImage Is Nothing Then
            Marcar_servidor()
        Else

            ip_ou_nome_servidor.Text = Nothing
            MetroButton5.BackColor = MetroColors.Silver
            MetroButton5.BackgroundImage = Nothing
            MetroButton2.BackColor = MetroColors.Silver
            MetroButton2.BackgroundImage = Nothing

        End If
        ' Whichever branch ran, the radio button is shown and the database-creation labels and
        ' finish button are hidden again, so the user must repeat the database step.
        MetroRadioButton1.Visible = True
        MetroRadioButton1.BringToFront()
        Label6.Visible = False
        Label7.Visible = False
        btn_concluir_instalacao.Visible = False
        btn_concluir_instalacao.Visible = False

    End Sub

    ''' <summary>
    ''' Writes the desktop shortcut, ignoring its result, then launches the installed program and
    ''' disposes this form.
    ''' </summary>
    Private Sub MetroButton2_Click(sender As Object, e As EventArgs) Handles MetroButton2.Click
        criar_atalho_erp()
        ' These DoEvents calls let pending window messages be processed before the blocking
        ' message box.
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        MsgBox("Parabens. Instação concluida com sucesso!")
        Process.Start("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR.exe")
        Me.Dispose()

    End Sub

    Private Sub MetroButton6_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PictureBox9_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub ip_ou_nome_servidor_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ip_ou_nome_servidor_Leave(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Only builds a connection to the local SQLEXPRESS instance for the given database and does
    ''' not open it; if the constructor throws, a message is shown and Nothing is returned.
    ''' </summary>
    Public Function Testar_conexao_sql_server(banco_de_dados As String) As SqlConnection

        Try
            Dim nc As String = "Server=.\SQLEXPRESS;Database=" & banco_de_dados & ";User Id=SA;Password=<sa-password>;"

            Testar_conexao_sql_server = New SqlConnection(nc)
        Catch ex As Exception
            MsgBox("Erro de conexão com Servidor" & vbNewLine & "Erro: " & ex.Message)
        End Try

    End Function

    Private Sub Label2_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Restores the packaged backup under the name "_" plus the database name typed by the user,
    ''' placing its files in the data folder of the detected SQL Server instance.
    ''' </summary>
    Sub criar_database_modo_padrao()
        Dim var_serie_do_sql As String = ""
        var_serie_do_sql = Funcoes.Versao_do_banco_de_dados
        Dim var_nome_db As String = "_" & txt_nome_do_banco_de_dados.Text
        Dim err_classe As Mensagem_padrao
        Dim cn As SqlConnection = GetConnection_master()
        Try
            ' Caminho do arquivo .bak e nome do banco de dados
            Dim backupFilePath As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@banco.bak"
            Dim databaseName As String = var_nome_db
            Dim var_caminho As String = ""
            ' Example: a version string of "2019" gives MSSQL15.SQLEXPRESS, so the data file lands
            ' in ...\MSSQL15.SQLEXPRESS\MSSQL\DATA; an unknown version stops before anything
            ' touches the server.
            Select Case var_serie_do_sql
                Case "2025"
                    var_caminho = "MSSQL17.SQLEXPRESS"
                Case "2022"
                    var_caminho = "MSSQL16.SQLEXPRESS"
                Case "2019"
                    var_caminho = "MSSQL15.SQLEXPRESS"
                Case "2014"
                    var_caminho = "MSSQL12.SQLEXPRESS"
                Case Else
                    err_classe = New Mensagem_padrao("ERRO!" & vbNewLine & "Versão do sqlserver incorreta!" & vbNewLine & vbNewLine)
                    err_classe.ShowMessageBox_erro()
                    Exit Sub
            End Select

            If Not System.IO.File.Exists(backupFilePath) Then
                err_classe = New Mensagem_padrao("ERRO!" & vbNewLine & "Banco de dados não localizado!" & vbNewLine & vbNewLine)
                err_classe.ShowMessageBox_erro()
                Exit Sub
            End If

            ' Obter os nomes lógicos dos arquivos incluídos no backup
            Dim fileListQuery As String = $"RESTORE FILELISTONLY FROM DISK = '{backupFilePath}'"
            Dim nomeBanco As String = ""
            Dim nomeLog As String = ""

            ' RESTORE FILELISTONLY returns one row per file in the backup; the first row is read
            ' as the data file's logical name and the second as the log's, which the MOVE clauses
            ' need.
            Using fileListCmd As New SqlCommand(fileListQuery, cn)
                cn.Open()
                Dim reader As SqlDataReader = fileListCmd.ExecuteReader()
                If reader.Read() Then
                    nomeBanco = reader("LogicalName").ToString()
                    reader.Read()
                    nomeLog = reader("LogicalName").ToString()
                End If
                reader.Close()
            End Using
            ' The connection is closed here and reopened for the restore, so it starts again in a
            ' clean state.
            cn.Close()
            ' Caminho para os arquivos restaurados (ajuste conforme a instância do SQL Server)
            Dim caminhoBanco As String = $"C:\Program Files\Microsoft SQL Server\{var_caminho}\MSSQL\DATA\{databaseName}.mdf"
            Dim caminhoLog As String = $"C:\Program Files\Microsoft SQL Server\{var_caminho}\MSSQL\DATA\{databaseName}_log.ldf"

            ' Comando SQL para restaurar o banco de dados
            Dim sqlRestore As String = "USE [master]
RESTORE DATABASE @nomeDb FROM DISK = @arquivoBackup WITH FILE = 1,
MOVE @nomeBanco TO @caminhoBanco, 
MOVE @nomeLog TO @caminhoLog, 
REPLACE, STATS = 5"
            'REPLACE = sobreescreve se banco existir, STATS = porcentagem de restauração
            ' Executando o comando no SQL Server
            Using cmdRestore As New SqlCommand(sqlRestore, cn)
                cmdRestore.Parameters.AddWithValue("@nomeDb", databaseName)
                cmdRestore.Parameters.AddWithValue("@arquivoBackup", backupFilePath)
                cmdRestore.Parameters.AddWithValue("@nomeBanco", nomeBanco)
                cmdRestore.Parameters.AddWithValue("@caminhoBanco", caminhoBanco)
                cmdRestore.Parameters.AddWithValue("@nomeLog", nomeLog)
                cmdRestore.Parameters.AddWithValue("@caminhoLog", caminhoLog)
                cn.Open()
                cmdRestore.ExecuteNonQuery()
            End Using
            ' The finish button is enabled only after a successful restore; any failure shows the
            ' error box instead, and Finally closes the connection either way.
            err_classe = New Mensagem_padrao("SUCESSO!" & vbNewLine & "Banco de dados Implantado com Sucesso!" & vbNewLine & vbNewLine)
            err_classe.ShowMessageBox_sucesso()
            btn_concluir_instalacao.Enabled = True
            btn_concluir_instalacao.Visible = True
        Catch ex As Exception
            err_classe = New Mensagem_padrao("ERRO!" & vbNewLine & "Não foi possível implantar o banco de dados!" & vbNewLine & vbNewLine)
            err_classe.ShowMessageBox_erro()
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Sub

    Function criar_database_db_conexoes()
        If Not System.IO.File.Exists("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@bd_conexoes.bak") Then
            If Not Destino_do_arquivo_de_update = "" Then
                System.IO.File.Copy(Destino_do_arquivo_de_update, "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@bd_conexoes.bak")
            End If
        End If

        Dim cn As SqlConnection = GetConnection_master()
        Dim sql As String = ""
        Try

            ' Only the three version strings checked below select a script; any other leaves sql
            ' empty, so ExecuteNonQuery throws and the catch shows the warning.
            If Funcoes.Versao_do_banco_de_dados = "2019" Then
                sql = "USE [master]
RESTORE DATABASE [Conec_sql] FROM  DISK = N'C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@bd_conexoes.bak' WITH  FILE = 1,  MOVE N'Conec_sql' TO N'C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\Conec_sql.mdf',  MOVE N'Conec_sql_log' TO N'C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\Conec_sql_log.ldf',  KEEP_REPLICATION,  NOUNLOAD,  REPLACE,  STATS = 5
"
            End If
            If Funcoes.Versao_do_banco_de_dados = "2022" Then
                sql = "USE [master]
RESTORE DATABASE [Conec_sql] FROM  DISK = N'C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@bd_conexoes.bak' WITH  FILE = 1,  MOVE N'Conec_sql' TO N'C:\Program Files\Microsoft SQL Server\MSSQL16.SQLEXPRESS\MSSQL\DATA\Conec_sql.mdf',  MOVE N'Conec_sql_log' TO N'C:\Program Files\Microsoft SQL Server\MSSQL16.SQLEXPRESS\MSSQL\DATA\Conec_sql_log.ldf',  KEEP_REPLICATION,  NOUNLOAD,  REPLACE,  STATS = 5
"
            End If
            If Funcoes.Versao_do_banco_de_dados = "2025" Then
                sql = "USE [master]
RESTORE DATABASE [Conec_sql] FROM  DISK = N'C:\Allerel_Sistemas\Allerel_SistemasGESTOR\@bd_conexoes.bak' WITH  FILE = 1,  MOVE N'Conec_sql' TO N'C:\Program Files\Microsoft SQL Server\MSSQL17.SQLEXPRESS\MSSQL\DATA\Conec_sql.mdf',  MOVE N'Conec_sql_log' TO N'C:\Program Files\Microsoft SQL Server\MSSQL17.SQLEXPRESS\MSSQL\DATA\Conec_sql_log.ldf',  KEEP_REPLICATION,  NOUNLOAD,  REPLACE,  STATS = 5
"
            End If

            Using comando As New SqlCommand(sql, cn)
                cn.Open()
                comando.ExecuteNonQuery()
            End Using
            Dim err_classe As New Mensagem_padrao("SUCESSO!" & vbNewLine & "Banco de dados Implantado com Sucesso!" & vbNewLine & vbNewLine)
            err_classe.ShowMessageBox_sucesso()
            ' True is returned only on success; after the catch the function ends with Nothing.
            Return True
        Catch ex As Exception
            Dim msg As New Mensagem_aviso("Erro: Erro ao gravar conexão do banco de dados " & ex.Message)
            msg.ShowMessageBox()
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Same as the other overload but aimed at the SQLEXPRESS instance on the given host or IP.
    ''' </summary>
    Public Function Testar_conexao_sql_server(IpServidor As String, banco_de_dados As String) As SqlConnection

        Try
            Dim nc As String = "Server=" & IpServidor & "\SQLEXPRESS;Database=" & banco_de_dados & ";User Id=SA;Password=<sa-password>;"
            Testar_conexao_sql_server = New SqlConnection(nc)
        Catch ex As Exception
            Dim var_msg As Mensagem_aviso = New Mensagem_aviso("Erro ao tentar conectar(!) " & ex.Message)
            var_msg.ShowMessageBox()
        End Try

    End Function
    ''' <summary>
    ''' Checks whether the database "_" plus the typed name already exists by trying to open a
    ''' connection to it; success means it exists and the finish step is unlocked, otherwise
    ''' creation starts.
    ''' </summary>
    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        lbl_leganda_comando.Text = "Verificando banco existente..Aguarde!"
        lbl_leganda_comando.Refresh()
        Dim var_stab As String = "_" & txt_nome_do_banco_de_dados.Text

        Dim cn As SqlConnection = Testar_conexao_sql_server(Dns.GetHostName, "_" & txt_nome_do_banco_de_dados.Text)

        ' Failures to open are swallowed on purpose: a closed connection afterwards is read as
        ' "database not found".
        Try
            cn.Open()
        Catch ex As Exception

        End Try

        Dim err_classe As Mensagem_padrao

        If cn.State = ConnectionState.Open Then
            err_classe = New Mensagem_padrao("O Banco de dados { " & var_stab & " } já existe!")
            err_classe.ShowMessageBox_alerta()

            cn.Close()
            lbl_leganda_comando.Text = "Banco de dados já existe"
            lbl_leganda_comando.Refresh()
            ' Both creation labels are disabled so the existing database cannot be overwritten
            ' from this screen.
            Label6.Enabled = False
            Label7.Enabled = False
            btn_concluir_instalacao.Enabled = True
            btn_concluir_instalacao.Visible = True

            Exit Sub
        End If
        lbl_leganda_comando.Text = "Criando banco de dados.."
        lbl_leganda_comando.Refresh()
        ' Only reached when the connection could not be opened.
        finalizar_e_criar_bd()

        Exit Sub

    End Sub

End Class
