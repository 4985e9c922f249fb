Imports System.IO
Imports System.IO.Compression
Imports System.Xml
Imports System.Text
Imports System.Security.Principal
Imports System.Runtime.InteropServices
Imports Ionic.Zip

Public Class INSTALAR
    Dim _NOVA_INSTALACAO As Boolean
    Dim ATUALIZAR_ATUALIZADOR As Boolean
    Public Property NOVA_INSTALACAO As Boolean
        Get
            Return _NOVA_INSTALACAO
        End Get
        Set(value As Boolean)
            _NOVA_INSTALACAO = value
        End Set
    End Property

    Public Property ATUALIZAR_ATUALIZADOR_ As Boolean
        Get
            Return ATUALIZAR_ATUALIZADOR
        End Get
        Set(value As Boolean)
            ATUALIZAR_ATUALIZADOR = value
        End Set
    End Property


    Public Property Destino_do_arquivo_de_update1 As String
        Get
            Return Destino_do_arquivo_de_update
        End Get
        Set(value As String)
            Destino_do_arquivo_de_update = value
        End Set
    End Property


    Dim Destino_do_arquivo_de_update As String
    Dim AuxiXML_Config_UNINFE As String
    '*** PROPRIEDADES DO OBJETO TRATAMENTO
    Dim _TRMl As New Cl_TratamentoXML
    Dim _VERSAO_DESKTOP As String
    Dim _CNPJ_CLIENTE As String
    Dim _UPDATE_UNINFE_WEB As Boolean
    Dim _EmTerminal_Server As String
    Dim _PATH_DOWNLOAD As String
    Dim _DOWNLOAD_AUTOMATICO As Boolean

    Private Property VERSAO_DESKTOP As String
        Get
            Return _VERSAO_DESKTOP
        End Get
        Set(value As String)
            _VERSAO_DESKTOP = value
        End Set
    End Property


    Private Property CNPJ_CLIENTE As String
        Get
            Return _CNPJ_CLIENTE
        End Get
        Set(value As String)
            _CNPJ_CLIENTE = value
        End Set
    End Property

    Private Property UPDATE_UNINFE_WEB As Boolean
        Get
            Return _UPDATE_UNINFE_WEB
        End Get
        Set(value As Boolean)
            _UPDATE_UNINFE_WEB = value
        End Set
    End Property

    Public Property EmTerminal_Server As String
        Get
            Return _EmTerminal_Server
        End Get
        Set(value As String)
            _EmTerminal_Server = value
        End Set
    End Property

    Public Property PATH_DOWNLOAD As String
        Get
            Return _PATH_DOWNLOAD
        End Get
        Set(value As String)
            _PATH_DOWNLOAD = value
        End Set
    End Property
    Public Property DOWNLOAD_AUTOMATICO As Boolean
        Get
            Return _DOWNLOAD_AUTOMATICO
        End Get
        Set(value As Boolean)
            _DOWNLOAD_AUTOMATICO = value
        End Set
    End Property
    Dim streamFonte As FileStream
    Dim streamDestino As FileStream
    Dim streamCompactado As GZipStream
    Dim streamDescompactado As GZipStream



    Dim _InstalarServidor As Boolean
    Dim _LER_ARQUIVO As String
    Public Property InstalarServidor As Boolean
        Get
            Return _InstalarServidor
        End Get
        Set(value As Boolean)
            _InstalarServidor = value
        End Set
    End Property


    Private Sub INSTALAR_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim principal As New WindowsPrincipal(WindowsIdentity.GetCurrent())

    End Sub
    Function InstalarSubstituindo(Destino As String, Origem As String) As Boolean
        Try
            Dim Caminho_origem As String = Origem
            Dim Caminho_destino As String = Destino


            pgbarDownload.Text = "Preparando arquivos..."

            Using zip1 As ZipFile = ZipFile.Read(Caminho_origem)
                pgbarDownload.Text = "Descompactando arquivos Principais..."
                For Each Arq As ZipEntry In zip1
                    LER_ARQUIVO = Caminho_destino
                    If Not CaminhoDentroDaPasta(Caminho_destino, Arq.FileName) Then Continue For
                    Arq.Extract(Caminho_destino, ExtractExistingFileAction.OverwriteSilently)
                Next

            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    Private Function CaminhoDentroDaPasta(pastaBase As String, nomeEntrada As String) As Boolean
        Dim baseCompleta As String = Path.GetFullPath(pastaBase).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim alvo As String = Path.GetFullPath(Path.Combine(baseCompleta, nomeEntrada))
        Return alvo.StartsWith(baseCompleta, StringComparison.OrdinalIgnoreCase)
    End Function
    Function Definir_novo_servidor() As Boolean

        Try
            Do

                Dim str As String = ""
                If Not String.IsNullOrEmpty("C:\Allerel_Sistemas\SGV_Servidor\HostServer.txt") Then
                    str = "C:\Allerel_Sistemas\SGV_Servidor\HostServer.txt"
                End If

                'Para criar
                Dim unic As String = ""
                unic = "Servidor=2"

                'Para Criar
                If File.Exists(str) = False Then
                    Using AV As FileStream = File.Create(str)
                        Dim data1 As Byte() = (New UTF8Encoding(True)).GetBytes(unic)
                        AV.Write(data1, 0, data1.Length)
                        AV.Close()
                        Return True
                    End Using
                Else

                    File.Delete("C:\Allerel_Sistemas\SGV_Servidor\HostServer.txt")

                End If

                'Para Deletar
            Loop

        Catch ex As Exception
            MsgBox("Não foi possível criar o Arquivo. Erro: " + ex.Message, MsgBoxStyle.MsgBoxRight)
        End Try

    End Function
    Function PrepararArquivos() As Boolean
        Dim di As New IO.DirectoryInfo("C:\Allerel_Sistemas\UPDATE")
        pgbarDownload.Text = "Preparando arquivos...."

        Dim aryFi As IO.FileInfo() = Nothing
        Dim fi As IO.FileInfo = Nothing
        aryFi = di.GetFiles("*.gz")

        pgbarDownload.Maximum = aryFi.Length
        pgbarDownload.Value = 0
        Dim I As Integer
        For I = 0 To aryFi.Length - 1
            fi = aryFi(I)
            Dim xx As String() = {(fi.Name)}
            DataGridView1.Rows.Add(xx)
            pgbarDownload.Value = pgbarDownload.Value + 1
        Next
        Return True
    End Function
    Function Descompactar_arquivo_gz(ByVal arquivoOrigem As String, ByVal arquivoDestino As String)
        Try
            streamFonte = New FileStream(arquivoOrigem, FileMode.Open, FileAccess.Read)
            streamDestino = New FileStream(arquivoDestino, FileMode.Create, FileAccess.Write)
            streamDescompactado = New GZipStream(streamFonte, CompressionMode.Decompress, True)
            Dim vBuffer(4096) As Byte
            Do
                Dim vLeitura = streamDescompactado.Read(vBuffer, 0, 4096)
                If vLeitura = 0 Then Exit Do
                streamDestino.Write(vBuffer, 0, vLeitura)
            Loop
            Return True
        Catch ex As Exception

        Finally
            If streamFonte IsNot Nothing Then streamFonte.Close()
            If streamDescompactado IsNot Nothing Then streamDescompactado.Close()
            If streamDestino IsNot Nothing Then streamDestino.Close()
        End Try
    End Function
    Function MatarProcessosF() As Boolean
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Allerel_SistemasGESTOR_DAV")
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Allerel_SistemasGESTOR_NFCE")
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Allerel_SistemasGESTOR")
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Allerel_Sistemas_Cloud_Driver")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()

        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Monitor_MDe")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("TFORCA_DE_VENDAS")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("TFESTOQUE")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("TFINANCEIRO")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("TPESSOAS")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("TPRINT")


        Return True
    End Function
    Private Sub MetroButton5_Click(sender As Object, e As EventArgs) Handles MetroButton5.Click

        Executa()


    End Sub

    Private Sub MetroLabel7_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub MetroButton1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub MetroButton2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub MetroButton6_Click(sender As Object, e As EventArgs) Handles MetroButton6.Click

        Application.Exit()


    End Sub

    Private Sub MetroButton3_Click(sender As Object, e As EventArgs) Handles MetroButton3.Click

        If MetroButton3.BackgroundImage Is Nothing Then
            MetroButton3.BackgroundImage = My.Resources.checkmark_for_verification
            MetroButton3.BackColor = MetroFramework.MetroColors.Blue
            MetroButton4.BackColor = MetroFramework.MetroColors.Silver
            MetroButton4.BackgroundImage = Nothing
        Else
            MetroButton3.BackColor = MetroFramework.MetroColors.Silver
            MetroButton3.BackgroundImage = Nothing


        End If

    End Sub

    Private Sub MetroButton4_Click(sender As Object, e As EventArgs) Handles MetroButton4.Click

        If MetroButton4.BackgroundImage Is Nothing Then
            MetroButton4.BackgroundImage = My.Resources.checkmark_for_verification
            MetroButton4.BackColor = MetroFramework.MetroColors.Blue
            MetroButton3.BackColor = MetroFramework.MetroColors.Silver
            MetroButton3.BackgroundImage = Nothing
        Else
            MetroButton4.BackColor = MetroFramework.MetroColors.Silver
            MetroButton4.BackgroundImage = Nothing

        End If
    End Sub

    Public Sub copiarDiretorio(CaminhoFonte As String, CaminhoDestino As String, Optional Sobrepor As Boolean = False)

        Dim DirFonte As New System.IO.DirectoryInfo(CaminhoFonte)
        Dim DirDestino As New System.IO.DirectoryInfo(CaminhoDestino)

        If DirFonte.Exists Then

            If Not DirDestino.Parent.Exists() Then
                Throw New IO.DirectoryNotFoundException(" O diretório de destino não existe : " & DirDestino.FullName)
            End If

            If Not DirDestino.Exists() Then DirDestino.Create()


            For Each Arquivo As IO.FileInfo In DirFonte.GetFiles
                If Sobrepor Then
                    Arquivo.CopyTo(System.IO.Path.Combine(DirDestino.FullName, Arquivo.Name), True)
                Else

                    If Not System.IO.File.Exists(System.IO.Path.Combine(DirDestino.FullName, Arquivo.Name)) Then
                        Arquivo.CopyTo(System.IO.Path.Combine(DirDestino.FullName, Arquivo.Name), False)
                    End If
                End If
            Next

            For Each Diretorio As IO.DirectoryInfo In DirFonte.GetDirectories
                Call copiarDiretorio(Diretorio.FullName, System.IO.Path.Combine(DirDestino.FullName, Diretorio.Name), Sobrepor)
            Next

        Else
            Throw New System.IO.DirectoryNotFoundException("Diretório origem não existe " & DirFonte.FullName)
        End If

    End Sub
    Private Sub INSTALAR_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Monitor_MDe")
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Allerel_SistemasGESTOR_NFCE")
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Allerel_SistemasGESTOR_DAV")
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Allerel_SistemasGESTOR")
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("SINCRONIZADOR_MYSQL")
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("UninFe")
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Allerel_Sistemas_Cloud_Driver")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Allerel_SistemasGESTOR_DAV")
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Allerel_SistemasGESTOR_NFCE")
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("Allerel_SistemasGESTOR")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()


        If Not Directory.Exists("C:\Allerel_Sistemas") Then
            Confirmar_ou_criarPasta("C:\Allerel_Sistemas\SGV_Servidor")
        End If
        Application.DoEvents()

        Application.DoEvents()
        Funcoes.MatarProcessos("Monitor_MDe")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("TNFCE")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()


        Funcoes.MatarProcessos("TFESTOQUE")

        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("TFINANCEIRO")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("TFORCA_DE_VENDAS")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("TNFCE")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("TPESSOAS")
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Funcoes.MatarProcessos("TPRINT")

        MetroButton5.BackColor = MetroFramework.MetroColors.Blue

        If DOWNLOAD_AUTOMATICO = True Then
            Executa()
            MetroButton5.Enabled = False
            MetroButton6.Enabled = False
        End If

    End Sub
    Sub ExecutaUpdAtualizado()

        If MatarProcessosF() = True Then
            If MatarProcessosF() = True Then
                Dim arquivoDestino As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\" + Replace(Replace("Update.exe.gz", ".gz", ""), ".exe", "") + ".exe"
                Dim arquivoOrigem As String = "C:\Allerel_Sistemas\Atualizador\Update.exe.gz"
                If Descompactar_arquivo_gz(arquivoOrigem, arquivoDestino) = False Then
                    MsgBox("Erro ao descompactar os Arquivos .exe")
                End If

                Dim arquivoDestino1 As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\" + Replace(Replace("Update.exe.config.gz", ".gz", ""), ".exe.config", "") + ".exe.config"
                Dim arquivoOrigem1 As String = "C:\Allerel_Sistemas\UPDATE\Update.exe.config.gz"
                If Descompactar_arquivo_gz(arquivoOrigem1, arquivoDestino1) = False Then
                    MsgBox("Erro ao descompactar os Arquivos .Exe.config")
                End If

                Dim arquivoDestino2 As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\" + Replace(Replace("Update.xml.gz", ".gz", ""), ".xml", "") + ".xml"
                Dim arquivoOrigem2 As String = "C:\Allerel_Sistemas\UPDATE\Update.xml.gz"
                If Descompactar_arquivo_gz(arquivoOrigem2, arquivoDestino2) = False Then
                    MsgBox("Erro ao descompactar os Arquivos .xml")
                End If

            End If

            Threading.Thread.Sleep(1000)
            File.Delete("C:\Allerel_Sistemas\Atualizador\Update.xml.gz")
            Threading.Thread.Sleep(1000)
            File.Delete("C:\Allerel_Sistemas\Atualizador\Update.exe.config.gz")
            Threading.Thread.Sleep(1000)
            File.Delete("C:\Allerel_Sistemas\Atualizador\Update.exe.gz")
            Application.Exit()
            Process.Start("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR.exe")
            Application.Exit()
        End If
    End Sub

    Function Apagar_Arquivos_dentro_da_pasta(Pasta As String, Extensao As String) As Boolean
        Try
            Dim Diretorio As New IO.DirectoryInfo(Pasta)

            Dim lista = From Arquivos As IO.FileInfo In Diretorio.EnumerateFiles(Extensao) 'EXTENSÃO A SER DELETADA

            For Each Item As IO.FileInfo In lista
                Try
                    If Not Item.FullName.Contains("Update") AndAlso
                     Not Item.FullName.Contains("GenoNFeXml") AndAlso
                     Not Item.FullName.Contains("NOVO_ICONE") Then
                        File.Delete(Item.FullName)
                    End If

                Catch ex As Exception

                End Try
            Next
            Return True
        Catch ex As Exception
        Catch ex As IO.IOException

        End Try
    End Function
    Private Sub EnviarArquivoParaLixeira(recurso As String)
        Try
            My.Computer.FileSystem.DeleteFile(recurso, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs,
        Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)

        Catch ex As Exception
        End Try
    End Sub
    Private Sub EnviarDiretorioParaLixeira(recurso As String)
        Try
            My.Computer.FileSystem.DeleteDirectory(recurso, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs,
        Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)

        Catch ex As Exception
        End Try
    End Sub
    Function Ediretorio(path As String) As Boolean
        'Retorna TRUE or FALSE  
        Try

            Dim attr As System.IO.FileAttributes = System.IO.File.GetAttributes(path)
            Return ((attr And System.IO.FileAttributes.Directory) = System.IO.FileAttributes.Directory)
        Catch ex As Exception
        End Try
    End Function

    Function Apagar_arquivos(Pasta As String)
        Try
            Dim caminho As String = ""
            If Pasta = String.Empty = False Then
                caminho = Pasta
            End If
            Try
                If Ediretorio(caminho) = True Then

                    If IO.Directory.Exists(caminho) = True Then
                        EnviarDiretorioParaLixeira(caminho)
                    End If
                Else


                    If IO.File.Exists(caminho) = True Then
                        EnviarArquivoParaLixeira(caminho)
                    End If

                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Function
    Sub Excluir_maximo_de_arquivos_anteriores()
        Try
            Apagar_arquivos("C:\Allerel_Sistemas\Allerel_SistemasGESTOR")


        Catch ex As Exception


        End Try
    End Sub
    Sub Executa()
        If Not Directory.Exists("C:\Allerel_Sistemas") Then Confirmar_ou_criarPasta("C:\Allerel_Sistemas")
        Confirmar_ou_criarPasta("C:\Allerel_Sistemas\Allerel_SistemasGESTOR")
        Confirmar_ou_criarPasta("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Pub")
        Confirmar_ou_criarPasta("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Relatorios")
        Confirmar_ou_criarPasta("C:\Allerel_Sistemas\UPDATE")
        If MatarProcessosF() = True Then

            If NOVA_INSTALACAO = False Then
                If InstalarSubstituindo("C:\Allerel_Sistemas\UPDATE", Destino_do_arquivo_de_update) = True Then

                    If PrepararArquivos() = True Then

                        Try

                            Apagar_Arquivos_dentro_da_pasta("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\", "*.*")


                        Catch ex As Exception
                        End Try

                        Dim Nx As Integer
                        Button4.Text = "Instalando...!"
                        Button4.Refresh()
                        pgbarDownload.Maximum = DataGridView1.Rows.Count
                        pgbarDownload.Value = 0
                        For Nx = 0 To DataGridView1.Rows.Count - 1
                            If DataGridView1.Rows(Nx).Cells(0).Value Is Nothing Then
                                Exit For
                            Else
                                Button4.Text = DataGridView1.Rows(Nx).Cells(0).Value
                                Button4.Refresh()
                                If DataGridView1.Rows(Nx).Cells(0).Value.ToString.Contains(".dll") AndAlso
                                    (DataGridView1.Rows(Nx).Cells(0).Value <> "CircularProgressBar.dll.gz" And
                                    DataGridView1.Rows(Nx).Cells(0).Value <> "Ionic.Zip.dll.gz" And
                                    DataGridView1.Rows(Nx).Cells(0).Value <> "MetroFramework.dll.gz" And
                                    DataGridView1.Rows(Nx).Cells(0).Value <> "MetroFramework.Fonts.dll.gz" And
                                    DataGridView1.Rows(Nx).Cells(0).Value <> "WinFormAnimation.dll.gz") Then
                                    Dim arquivoDestino As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\" + Replace(Replace(DataGridView1.Rows(Nx).Cells(0).Value, ".gz", ""), ".dll", "") + ".dll"
                                    Dim arquivoOrigem As String = "C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value

                                    If Descompactar_arquivo_gz(arquivoOrigem, arquivoDestino) = False Then
                                    End If

                                End If
                                If DataGridView1.Rows(Nx).Cells(0).Value.ToString.Contains(".exe") Then


                                    If DataGridView1.Rows(Nx).Cells(0).Value = "Update.exe.gz" Then
                                        FileCopy("C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value, "C:\Allerel_Sistemas\Atualizador\Update.exe.gz")
                                    End If


                                    If DataGridView1.Rows(Nx).Cells(0).Value <> "Suporte002.exe.gz" And
                                    DataGridView1.Rows(Nx).Cells(0).Value <> "Update.exe.gz" Then
                                        Dim arquivoDestino3 As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\" + Replace(Replace(DataGridView1.Rows(Nx).Cells(0).Value, ".gz", ""), ".exe", "") + ".exe"
                                        Dim arquivoOrigem3 As String = "C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value
                                        If Descompactar_arquivo_gz(arquivoOrigem3, arquivoDestino3) = False Then
                                        End If

                                    End If

                                End If

                                If DataGridView1.Rows(Nx).Cells(0).Value.ToString.Contains(".jpg") Then
                                    Dim arquivoDestino3 As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Pub\" + Replace(Replace(DataGridView1.Rows(Nx).Cells(0).Value, ".gz", ""), ".jpg", "") + ".jpg"
                                    Dim arquivoOrigem3 As String = "C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value
                                    If Descompactar_arquivo_gz(arquivoOrigem3, arquivoDestino3) = False Then
                                    End If

                                End If
                                If DataGridView1.Rows(Nx).Cells(0).Value.ToString.Contains(".jpeg") Then
                                    Dim arquivoDestino4 As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Pub\" + Replace(Replace(DataGridView1.Rows(Nx).Cells(0).Value, ".gz", ""), ".jpeg", "") + ".jpeg"
                                    Dim arquivoOrigem4 As String = "C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value
                                    If Descompactar_arquivo_gz(arquivoOrigem4, arquivoDestino4) = False Then
                                    End If

                                End If
                                If DataGridView1.Rows(Nx).Cells(0).Value.ToString.Contains(".png") Then
                                    Dim arquivoDestino5 As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Pub\" + Replace(Replace(DataGridView1.Rows(Nx).Cells(0).Value, ".gz", ""), ".png", "") + ".png"
                                    Dim arquivoOrigem5 As String = "C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value
                                    If Descompactar_arquivo_gz(arquivoOrigem5, arquivoDestino5) = False Then
                                    End If

                                End If
                                If DataGridView1.Rows(Nx).Cells(0).Value.ToString.Contains(".rpt") Then
                                    Dim arquivoDestino6 As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Relatorios\" + Replace(Replace(DataGridView1.Rows(Nx).Cells(0).Value, ".gz", ""), ".rpt", "") + ".rpt"
                                    Dim arquivoOrigem6 As String = "C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value
                                    If Descompactar_arquivo_gz(arquivoOrigem6, arquivoDestino6) = False Then
                                    End If

                                End If
                                If DataGridView1.Rows(Nx).Cells(0).Value.ToString.Contains(".xml") Then
                                    If DataGridView1.Rows(Nx).Cells(0).Value = "Update.xml.gz" Then
                                        FileCopy("C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value, "C:\Allerel_Sistemas\Atualizador\Update.xml.gz")
                                    End If


                                    Dim arquivoDestino7 As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\" + Replace(Replace(DataGridView1.Rows(Nx).Cells(0).Value, ".gz", ""), ".xml", "") + ".xml"
                                    Dim arquivoOrigem7 As String = "C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value
                                    If Descompactar_arquivo_gz(arquivoOrigem7, arquivoDestino7) = False Then
                                    End If

                                End If
                                If DataGridView1.Rows(Nx).Cells(0).Value.ToString.Contains(".xml") Then
                                    Dim arquivoDestino8 As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\" + Replace(Replace(DataGridView1.Rows(Nx).Cells(0).Value, ".gz", ""), ".xml", "") + ".xml"
                                    Dim arquivoOrigem8 As String = "C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value
                                    If Descompactar_arquivo_gz(arquivoOrigem8, arquivoDestino8) = False Then
                                    End If

                                End If
                                If DataGridView1.Rows(Nx).Cells(0).Value.ToString.Contains(".config") Then
                                    If DataGridView1.Rows(Nx).Cells(0).Value = "Update.exe.config.gz" Then
                                        FileCopy("C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value, "C:\Allerel_Sistemas\Atualizador\Update.exe.config.gz")
                                    End If


                                    Dim arquivoDestino9 As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\" + Replace(Replace(DataGridView1.Rows(Nx).Cells(0).Value, ".gz", ""), ".exe.config", "") + ".exe.config"
                                    Dim arquivoOrigem9 As String = "C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value
                                    If Descompactar_arquivo_gz(arquivoOrigem9, arquivoDestino9) = False Then
                                    End If
                                End If
                                If DataGridView1.Rows(Nx).Cells(0).Value.ToString.Contains(".frx") Then
                                    Dim arquivoDestino10 As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\" + Replace(Replace(DataGridView1.Rows(Nx).Cells(0).Value, ".gz", ""), ".frx", "") + ".frx"
                                    Dim arquivoOrigem10 As String = "C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value
                                    If Descompactar_arquivo_gz(arquivoOrigem10, arquivoDestino10) = False Then
                                    End If
                                End If
                                If DataGridView1.Rows(Nx).Cells(0).Value.ToString.Contains(".pdf") Then
                                    Dim arquivoDestino11 As String = "C:\Allerel_Sistemas\Allerel_SistemasGESTOR\" + Replace(Replace(DataGridView1.Rows(Nx).Cells(0).Value, ".gz", ""), ".pdf", "") + ".pdf"
                                    Dim arquivoOrigem11 As String = "C:\Allerel_Sistemas\UPDATE\" & DataGridView1.Rows(Nx).Cells(0).Value
                                    If Descompactar_arquivo_gz(arquivoOrigem11, arquivoDestino11) = False Then
                                    End If
                                End If
                                pgbarDownload.Value += 1
                                pgbarDownload.Text = pgbarDownload.Value & "%"
                            End If
                        Next

                    End If

                Else
                    Exit Sub
                End If
            End If

            If NOVA_INSTALACAO = True Then
                Try
                    File.Delete("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.Zip")
                Catch ex As Exception

                End Try


                Dim frm As New FinalizarInstalacao
                frm.Computador_servidor1 = Computador_servidor
                frm.ShowDialog()

            End If

            Try
                File.Delete("C:\Allerel_Sistemas\Atualizador\ARQUIVOS.Zip")
            Catch ex As Exception

            End Try
            If NOVA_INSTALACAO = False Then
                Process.Start("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\UpdateBanco.exe")

            End If


            Application.Exit()
            Process.Start("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Allerel_SistemasGESTOR.exe")


        End If
    End Sub

    Private Sub MetroLabel2_Click(sender As Object, e As EventArgs)

        Try
            Process.Start("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\Suporte002.exe")
        Catch ex As Exception
            MsgBox("Não foi possível encontrar o arquivo de Suporte")
        End Try

    End Sub

    Private Sub MetroLabel3_Click(sender As Object, e As EventArgs)

        Try
            Process.Start("C:\Allerel_Sistemas\Allerel_SistemasGESTOR\MatarProcessos.exe")
        Catch ex As Exception
            MsgBox("Não foi possível encontrar o arquivo de encerrar processos")
        End Try
    End Sub

    Private Sub MetroLabel4_Click(sender As Object, e As EventArgs)
        Try
            Process.Start("Chrome.exe", "www.arildosistemas.example")
        Catch ex As Exception
            Process.Start("iexplore.exe", "www.arildosistemas.example")
        End Try

    End Sub
    Function LER_VER_DESKTOP() As Boolean


    End Function
    Function GravarVersaoERP(VERSAO_ERP_WEB As String) As Boolean


    End Function
    Private Sub MetroLabel3_Click_1(sender As Object, e As EventArgs)


    End Sub
    Private Sub MetroLabel2_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs)

    End Sub
    Function Confirmar_ou_criarPasta(Caminho As String)
        If File.Exists(Caminho) = False Then
            Directory.CreateDirectory(Caminho)
        End If
    End Function



    Private Sub Label2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub MetroLabel4_Click_1(sender As Object, e As EventArgs) Handles MetroLabel4.Click

    End Sub

    Public Property LER_ARQUIVO As String
        Get
            Return _LER_ARQUIVO
        End Get
        Set(value As String)
            _LER_ARQUIVO = value
        End Set
    End Property
    Dim ARQUIVOS As String
    Dim CONEXAO As String
    Dim HOST As String
    Dim USER As String
    Dim BD As String
    Dim SSL As String
    Dim Computador_servidor As Boolean
    Public Property Computador_servidor1 As Boolean
        Get
            Return Computador_servidor
        End Get
        Set(value As Boolean)
            Computador_servidor = value
        End Set
    End Property

End Class

' The XML handling object that INSTALAR keeps as a field; nothing is called on it.
Public Class Cl_TratamentoXML
End Class
