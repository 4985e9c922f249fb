Imports System.Data.SqlClient

''' <summary>What the tests read and set in the SQL Server stand-in, as a DBA would with a client.</summary>
Public Module Banco
    Public Const PastaDados As String = "C:\Program Files\Microsoft SQL Server\MSSQL15.SQLEXPRESS\MSSQL\DATA\"
    Public Const SenhaDoSistema As String = "<sa-password>"

    Public Function Consultar(sql As String, Optional bd As String = "master") As DataTable
        Using cn As New SqlConnection("Data Source=.\SqlExpress;Initial Catalog=" & bd & ";Integrated Security=True;Pooling=False"),
              adaptador As New SqlDataAdapter(sql, cn)
            Dim tabela As New DataTable
            adaptador.Fill(tabela)
            Return tabela
        End Using
    End Function

    Public Sub Executar(sql As String, Optional bd As String = "master")
        Consultar(sql, bd)
    End Sub

    Public Function AbreComSa(senha As String) As Boolean
        Try
            Using cn As New SqlConnection("Server=.\SQLEXPRESS;Database=master;User Id=sa;Password=" & senha & ";Pooling=False")
                cn.Open()
                Return True
            End Using
        Catch ex As SqlException
            Return False
        End Try
    End Function

    Public Sub SenhaDoSa(senha As String)
        Executar("EXEC sp_password NULL, '" & senha & "', 'sa'")
        ' The client's pool keeps a failed login's error for a while, as on Windows.
        SqlConnection.ClearAllPools()
    End Sub

    Public Sub Apagar(ParamArray bancos As String())
        For Each nome In bancos
            Try
                Executar("DROP DATABASE [" & nome & "]")
            Catch ex As SqlException
            End Try
        Next
    End Sub

    ''' <summary>A backup in the stand-in's plain format, with its logical names and the tables' SQL.</summary>
    Public Sub EscreverBackup(arquivo As String, logico As String, sql As String)
        File.WriteAllText(arquivo, "STANDIN-BACKUP 1" & vbLf &
                          "FILE D " & logico & "|" & PastaDados & logico & ".mdf" & vbLf &
                          "FILE L " & logico & "_log|" & PastaDados & logico & "_log.ldf" & vbLf &
                          "SQL" & vbLf & sql)
    End Sub

    Public Const TabelaConexoes As String =
        "CREATE TABLE [dbo].[TB_CN]( [ID] [int] NOT NULL, [EMPRESA] [varchar](50) NULL, [CNPJ] [varchar](50) NULL, [SERVIDOR] [varchar](50) NULL, [XML] [varchar](250) NULL, [Nome_banco_de_dados] [varchar](50) NULL ) ON [PRIMARY]" & vbLf

    ''' <summary>The wizard as frmMain opens it: shown, with its step buttons off.</summary>
    Public Function Assistente() As Update.FinalizarInstalacao
        Dim f As New Update.FinalizarInstalacao
        f.Desativar_botoes()
        f.Show()
        Return f
    End Function

    ''' <summary>The first panel as a user fills it: SERVIDOR and the three fields.</summary>
    Public Sub PrimeiroPainel(f As Update.FinalizarInstalacao, banco As String)
        Dialogos.Clicar(f.rd_servidor)
        Dialogos.Digitar(f, f.Label21, "Loja")
        Dialogos.Digitar(f, f.Label22, "12345678000190")
        Dialogos.Digitar(f, f.Label23, banco)
    End Sub

    ''' <summary>
    ''' The server's way from the wizard's start to the database panel: the first panel, "Avançar" (going on
    ''' with the pending settings), "SIM", "Avançar", SQL Server 2019 (or the old 2014), "Avançar".
    ''' </summary>
    Public Function AteOsBancos(Optional banco As String = "12345678000190_loja", Optional versaoAntiga As Boolean = False) As Update.FinalizarInstalacao
        Dim f = Assistente()
        PrimeiroPainel(f, banco)
        If versaoAntiga Then Dialogos.Clicar(f.MetroCheckBox2)
        For Each passo As Control In {f.MetroTile2, f.MetroButton5, f.MetroTile4, f.btn_marcar_sqlserver_2019, f.MetroTile8}
            Dialogos.Clicar(passo)
        Next
        Return f
    End Function
    ''' <summary>Stops the SQL Server stand-in that scripts/stubs.sh started, runs acao, and starts it again.</summary>
    Public Sub SemServidor(acao As Action)
        Dim pastas = If(Environment.GetEnvironmentVariable("STANDINS_DIR"), "/var/lib/standins")
        Dim raiz = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
        Process.Start("bash", "-c 'pkill -f SqlServerStandin.exe; while (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null; do sleep 0.1; done'").WaitForExit()
        SqlConnection.ClearAllPools()
        Try
            acao()
        Finally
            Process.Start("bash", "-c 'nohup mono " & raiz & "/stubs/SqlServer/bin/Release/net48/SqlServerStandin.exe >> " & pastas & "/sql.log 2>&1 & echo $! > " & pastas &
                          "/sql.pid; until (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null; do sleep 0.1; done'").WaitForExit()
            SqlConnection.ClearAllPools()
        End Try
    End Sub
End Module
