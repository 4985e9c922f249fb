Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lblTamanho = New System.Windows.Forms.Label()
        Me.lblBaixados = New System.Windows.Forms.Label()
        Me.lblVelocidade = New System.Windows.Forms.Label()
        Me.lblVelocidadeKBits = New System.Windows.Forms.Label()
        Me.ttip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblTempoDecorrido = New System.Windows.Forms.Label()
        Me.lblMedia = New System.Windows.Forms.Label()
        Me.lblTempoRestante = New System.Windows.Forms.Label()
        Me.lblVelocidadeMaxima = New System.Windows.Forms.Label()
        Me.lbl_instalando = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerVerificar = New System.Windows.Forms.Timer(Me.components)
        Me.MetroPanel2 = New MetroFramework.Controls.MetroPanel()
        Me.MetroPanel3 = New MetroFramework.Controls.MetroPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.pic_precisa_atualizar = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblBanco = New MetroFramework.Controls.MetroLabel()
        Me.MetroButton7 = New MetroFramework.Controls.MetroButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.VersaoSGV = New MetroFramework.Controls.MetroLabel()
        Me.MetroButton5 = New MetroFramework.Controls.MetroButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MetroButton14 = New MetroFramework.Controls.MetroButton()
        Me.MetroButton13 = New MetroFramework.Controls.MetroButton()
        Me.btnBaixarAtualizadordeBanco = New MetroFramework.Controls.MetroButton()
        Me.MetroButton6 = New MetroFramework.Controls.MetroButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.AtualizarSGVNOtas = New MetroFramework.Controls.MetroButton()
        Me.AualizarPdvNaofiscal = New MetroFramework.Controls.MetroButton()
        Me.AtualizarNFCe = New MetroFramework.Controls.MetroButton()
        Me.versaoMde = New MetroFramework.Controls.MetroLabel()
        Me.versaoPrevenda = New MetroFramework.Controls.MetroLabel()
        Me.VersaoPDV = New MetroFramework.Controls.MetroLabel()
        Me.MetroButton1 = New MetroFramework.Controls.MetroButton()
        Me.lblPingHost = New System.Windows.Forms.Label()
        Me.MetroButton4 = New MetroFramework.Controls.MetroButton()
        Me.MetroButton3 = New MetroFramework.Controls.MetroButton()
        Me.MetroButton9 = New MetroFramework.Controls.MetroButton()
        Me.MetroButton2 = New MetroFramework.Controls.MetroButton()
        Me.EmpresaLicenciadada = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MetroPanel1 = New MetroFramework.Controls.MetroPanel()
        Me.Alerta1 = New System.Windows.Forms.PictureBox()
        Me.EstatusSGV = New System.Windows.Forms.PictureBox()
        Me.AlertaBD = New System.Windows.Forms.PictureBox()
        Me.EstatusPDV = New System.Windows.Forms.PictureBox()
        Me.IndicaSGVNotas = New System.Windows.Forms.PictureBox()
        Me.EstatusPREVENDA = New System.Windows.Forms.PictureBox()
        Me.IndicaPDVNAoFIscal = New System.Windows.Forms.PictureBox()
        Me.EstatusMDE = New System.Windows.Forms.PictureBox()
        Me.IndicaNFCe = New System.Windows.Forms.PictureBox()
        Me.Alerta7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Alerta6 = New System.Windows.Forms.PictureBox()
        Me.Alerta4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4Atualizadordebanco = New System.Windows.Forms.PictureBox()
        Me.Alerta3 = New System.Windows.Forms.PictureBox()
        Me.MetroButton8 = New MetroFramework.Controls.MetroButton()
        Me.MetroPanel4 = New MetroFramework.Controls.MetroPanel()
        Me.MetroButton17 = New MetroFramework.Controls.MetroButton()
        Me.MetroButton19 = New MetroFramework.Controls.MetroButton()
        Me.MetroButton18 = New MetroFramework.Controls.MetroButton()
        Me.MetroButton16 = New MetroFramework.Controls.MetroButton()
        Me.MetroButton15 = New MetroFramework.Controls.MetroButton()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.legenda_arquivo = New MetroFramework.Controls.MetroLabel()
        Me.MetroLabel1 = New MetroFramework.Controls.MetroLabel()
        Me.MetroLabel6 = New MetroFramework.Controls.MetroLabel()
        Me.lbl_velocidade = New MetroFramework.Controls.MetroLabel()
        Me.MetroLabel5 = New MetroFramework.Controls.MetroLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MetroLabel7 = New MetroFramework.Controls.MetroLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MetroLabel9 = New MetroFramework.Controls.MetroLabel()
        Me.MetroLabel8 = New MetroFramework.Controls.MetroLabel()
        Me.pgbarDownload = New System.Windows.Forms.ProgressBar()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MetroLabel11 = New MetroFramework.Controls.MetroLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.MetroButton10 = New MetroFramework.Controls.MetroButton()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbl_tamanho = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbl_velocidade_down = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbl_tempo_decorrido = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblvelocidadmedia = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.lbl_legenda_operacao = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.lbl_percentagem = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl_tamanho_baixado = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lbl_tamanho_arquivo = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.MetroPanel2.SuspendLayout()
        Me.MetroPanel3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_precisa_atualizar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MetroPanel1.SuspendLayout()
        CType(Me.Alerta1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EstatusSGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlertaBD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EstatusPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndicaSGVNotas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EstatusPREVENDA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndicaPDVNAoFIscal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EstatusMDE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndicaNFCe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Alerta7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Alerta6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Alerta4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4Atualizadordebanco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Alerta3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MetroPanel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTamanho
        '
        Me.lblTamanho.AutoEllipsis = True
        Me.lblTamanho.BackColor = System.Drawing.Color.Transparent
        Me.lblTamanho.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTamanho.ForeColor = System.Drawing.Color.Black
        Me.lblTamanho.Location = New System.Drawing.Point(516, 233)
        Me.lblTamanho.Name = "lblTamanho"
        Me.lblTamanho.Size = New System.Drawing.Size(70, 10)
        Me.lblTamanho.TabIndex = 6
        Me.lblTamanho.Text = "Tamanho : 0 KB"
        Me.lblTamanho.Visible = False
        '
        'lblBaixados
        '
        Me.lblBaixados.AutoEllipsis = True
        Me.lblBaixados.BackColor = System.Drawing.Color.Transparent
        Me.lblBaixados.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaixados.ForeColor = System.Drawing.Color.Black
        Me.lblBaixados.Location = New System.Drawing.Point(562, 210)
        Me.lblBaixados.Name = "lblBaixados"
        Me.lblBaixados.Size = New System.Drawing.Size(68, 10)
        Me.lblBaixados.TabIndex = 10
        Me.lblBaixados.Text = "Baixados : 0 KB"
        Me.lblBaixados.Visible = False
        '
        'lblVelocidade
        '
        Me.lblVelocidade.AutoEllipsis = True
        Me.lblVelocidade.BackColor = System.Drawing.Color.Transparent
        Me.lblVelocidade.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelocidade.ForeColor = System.Drawing.Color.Black
        Me.lblVelocidade.Location = New System.Drawing.Point(528, 213)
        Me.lblVelocidade.Name = "lblVelocidade"
        Me.lblVelocidade.Size = New System.Drawing.Size(102, 10)
        Me.lblVelocidade.TabIndex = 13
        Me.lblVelocidade.Text = "Velocidade : 0 KB/s"
        Me.ttip.SetToolTip(Me.lblVelocidade, "A velocidade atual aproximada do download em Kilo-bytes por segundo (1KB=1000byte" &
        "s)")
        Me.lblVelocidade.Visible = False
        '
        'lblVelocidadeKBits
        '
        Me.lblVelocidadeKBits.AutoEllipsis = True
        Me.lblVelocidadeKBits.BackColor = System.Drawing.Color.Transparent
        Me.lblVelocidadeKBits.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelocidadeKBits.ForeColor = System.Drawing.Color.Black
        Me.lblVelocidadeKBits.Location = New System.Drawing.Point(503, 216)
        Me.lblVelocidadeKBits.Name = "lblVelocidadeKBits"
        Me.lblVelocidadeKBits.Size = New System.Drawing.Size(102, 10)
        Me.lblVelocidadeKBits.TabIndex = 14
        Me.lblVelocidadeKBits.Text = "Velocidade: 0 kb/s"
        Me.ttip.SetToolTip(Me.lblVelocidadeKBits, "The approximate current speed your downloading at in kilo-bits (8 bits in 1 Byte) " &
        "each second")
        Me.lblVelocidadeKBits.Visible = False
        '
        'lblTempoDecorrido
        '
        Me.lblTempoDecorrido.AutoEllipsis = True
        Me.lblTempoDecorrido.BackColor = System.Drawing.Color.Transparent
        Me.lblTempoDecorrido.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempoDecorrido.ForeColor = System.Drawing.Color.Black
        Me.lblTempoDecorrido.Location = New System.Drawing.Point(712, 222)
        Me.lblTempoDecorrido.Name = "lblTempoDecorrido"
        Me.lblTempoDecorrido.Size = New System.Drawing.Size(89, 10)
        Me.lblTempoDecorrido.TabIndex = 15
        Me.lblTempoDecorrido.Text = "Tempo decorrido: n/a"
        Me.ttip.SetToolTip(Me.lblTempoDecorrido, "O tempo que foi gasto desde que o download iniciou")
        Me.lblTempoDecorrido.Visible = False
        '
        'lblMedia
        '
        Me.lblMedia.AutoSize = True
        Me.lblMedia.BackColor = System.Drawing.Color.Transparent
        Me.lblMedia.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedia.ForeColor = System.Drawing.Color.Black
        Me.lblMedia.Location = New System.Drawing.Point(721, 201)
        Me.lblMedia.Name = "lblMedia"
        Me.lblMedia.Size = New System.Drawing.Size(93, 19)
        Me.lblMedia.TabIndex = 18
        Me.lblMedia.Text = "Média: 0 KB/s"
        Me.ttip.SetToolTip(Me.lblMedia, "A velocidade média relativa para o download em progresso")
        Me.lblMedia.Visible = False
        '
        'lblTempoRestante
        '
        Me.lblTempoRestante.BackColor = System.Drawing.Color.Transparent
        Me.lblTempoRestante.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempoRestante.ForeColor = System.Drawing.Color.Black
        Me.lblTempoRestante.Location = New System.Drawing.Point(498, 219)
        Me.lblTempoRestante.Name = "lblTempoRestante"
        Me.lblTempoRestante.Size = New System.Drawing.Size(89, 10)
        Me.lblTempoRestante.TabIndex = 19
        Me.lblTempoRestante.Text = "Tempo restante: n/a"
        Me.ttip.SetToolTip(Me.lblTempoRestante, "O tempo restante aproximado para o download terminar")
        Me.lblTempoRestante.Visible = False
        '
        'lblVelocidadeMaxima
        '
        Me.lblVelocidadeMaxima.AutoSize = True
        Me.lblVelocidadeMaxima.BackColor = System.Drawing.Color.Transparent
        Me.lblVelocidadeMaxima.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelocidadeMaxima.ForeColor = System.Drawing.Color.Black
        Me.lblVelocidadeMaxima.Location = New System.Drawing.Point(-81, -7)
        Me.lblVelocidadeMaxima.Name = "lblVelocidadeMaxima"
        Me.lblVelocidadeMaxima.Size = New System.Drawing.Size(104, 19)
        Me.lblVelocidadeMaxima.TabIndex = 20
        Me.lblVelocidadeMaxima.Text = "Maximo: 0 KB/s"
        Me.ttip.SetToolTip(Me.lblVelocidadeMaxima, "A velocidade máxima detectada em Kilo-bytes para o download atual")
        Me.lblVelocidadeMaxima.Visible = False
        '
        'lbl_instalando
        '
        Me.lbl_instalando.AutoEllipsis = True
        Me.lbl_instalando.BackColor = System.Drawing.Color.Transparent
        Me.lbl_instalando.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_instalando.ForeColor = System.Drawing.Color.Black
        Me.lbl_instalando.Location = New System.Drawing.Point(397, 199)
        Me.lbl_instalando.Name = "lbl_instalando"
        Me.lbl_instalando.Size = New System.Drawing.Size(10, 10)
        Me.lbl_instalando.TabIndex = 22
        Me.lbl_instalando.Text = "Baixandao Arquivos... Por favar aguarde!"
        Me.lbl_instalando.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttip.SetToolTip(Me.lbl_instalando, "Shows how far along the download is based on a percentage value between 0 and 100" &
        "%")
        Me.lbl_instalando.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoEllipsis = True
        Me.lblStatus.BackColor = System.Drawing.Color.Black
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(34, 159)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(104, 21)
        Me.lblStatus.TabIndex = 8
        Me.lblStatus.Text = "Status: Idle"
        Me.ttip.SetToolTip(Me.lblStatus, "O status da aplicação")
        Me.lblStatus.Visible = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Allerel Sistemas"
        Me.NotifyIcon1.Visible = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'TimerVerificar
        '
        Me.TimerVerificar.Interval = 7000
        '
        'MetroPanel2
        '
        Me.MetroPanel2.BackColor = System.Drawing.Color.OrangeRed
        Me.MetroPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MetroPanel2.Controls.Add(Me.lblVelocidadeMaxima)
        Me.MetroPanel2.HorizontalScrollbarBarColor = True
        Me.MetroPanel2.HorizontalScrollbarHighlightOnWheel = False
        Me.MetroPanel2.HorizontalScrollbarSize = 10
        Me.MetroPanel2.Location = New System.Drawing.Point(517, 223)
        Me.MetroPanel2.Name = "MetroPanel2"
        Me.MetroPanel2.Size = New System.Drawing.Size(28, 10)
        Me.MetroPanel2.Style = MetroFramework.MetroColorStyle.Purple
        Me.MetroPanel2.TabIndex = 345345714
        Me.MetroPanel2.UseCustomBackColor = True
        Me.MetroPanel2.VerticalScrollbarBarColor = True
        Me.MetroPanel2.VerticalScrollbarHighlightOnWheel = False
        Me.MetroPanel2.VerticalScrollbarSize = 10
        Me.MetroPanel2.Visible = False
        '
        'MetroPanel3
        '
        Me.MetroPanel3.BackColor = System.Drawing.Color.White
        Me.MetroPanel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MetroPanel3.Controls.Add(Me.Label10)
        Me.MetroPanel3.Controls.Add(Me.PictureBox2)
        Me.MetroPanel3.Controls.Add(Me.pic_precisa_atualizar)
        Me.MetroPanel3.Controls.Add(Me.Label8)
        Me.MetroPanel3.Controls.Add(Me.Label7)
        Me.MetroPanel3.HorizontalScrollbarBarColor = True
        Me.MetroPanel3.HorizontalScrollbarHighlightOnWheel = False
        Me.MetroPanel3.HorizontalScrollbarSize = 10
        Me.MetroPanel3.Location = New System.Drawing.Point(521, 270)
        Me.MetroPanel3.Name = "MetroPanel3"
        Me.MetroPanel3.Size = New System.Drawing.Size(10, 10)
        Me.MetroPanel3.Style = MetroFramework.MetroColorStyle.Purple
        Me.MetroPanel3.TabIndex = 345345715
        Me.MetroPanel3.UseCustomBackColor = True
        Me.MetroPanel3.VerticalScrollbarBarColor = True
        Me.MetroPanel3.VerticalScrollbarHighlightOnWheel = False
        Me.MetroPanel3.VerticalScrollbarSize = 10
        Me.MetroPanel3.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label10.Location = New System.Drawing.Point(121, 86)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(500, 37)
        Me.Label10.TabIndex = 345345716
        Me.Label10.Text = "Não Existe atualizações no Momento!"
        Me.Label10.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Location = New System.Drawing.Point(-706, -204)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(59, 72)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 345345721
        Me.PictureBox2.TabStop = False
        '
        'pic_precisa_atualizar
        '
        Me.pic_precisa_atualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic_precisa_atualizar.Image = CType(resources.GetObject("pic_precisa_atualizar.Image"), System.Drawing.Image)
        Me.pic_precisa_atualizar.Location = New System.Drawing.Point(-705, -204)
        Me.pic_precisa_atualizar.Name = "pic_precisa_atualizar"
        Me.pic_precisa_atualizar.Size = New System.Drawing.Size(59, 72)
        Me.pic_precisa_atualizar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic_precisa_atualizar.TabIndex = 345345714
        Me.pic_precisa_atualizar.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(72, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(587, 63)
        Me.Label8.TabIndex = 345345715
        Me.Label8.Text = resources.GetString("Label8.Text")
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(70, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(495, 32)
        Me.Label7.TabIndex = 345345714
        Me.Label7.Text = "Existem Novas a Atualizações disponívels!"
        '
        'lblBanco
        '
        Me.lblBanco.AutoSize = True
        Me.lblBanco.FontSize = MetroFramework.MetroLabelSize.Small
        Me.lblBanco.FontWeight = MetroFramework.MetroLabelWeight.Regular
        Me.lblBanco.Location = New System.Drawing.Point(55, 169)
        Me.lblBanco.Name = "lblBanco"
        Me.lblBanco.Size = New System.Drawing.Size(73, 15)
        Me.lblBanco.TabIndex = 63
        Me.lblBanco.Text = "MetroLabel1"
        Me.lblBanco.Theme = MetroFramework.MetroThemeStyle.Dark
        '
        'MetroButton7
        '
        Me.MetroButton7.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton7.ForeColor = System.Drawing.Color.Black
        Me.MetroButton7.Location = New System.Drawing.Point(69, 136)
        Me.MetroButton7.Name = "MetroButton7"
        Me.MetroButton7.Size = New System.Drawing.Size(48, 26)
        Me.MetroButton7.TabIndex = 60
        Me.MetroButton7.Text = "Verificar "
        Me.MetroButton7.UseSelectable = True
        Me.MetroButton7.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.Black
        Me.RadioButton1.Location = New System.Drawing.Point(24, 131)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(153, 25)
        Me.RadioButton1.TabIndex = 56
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Sair sem Atualizar"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'VersaoSGV
        '
        Me.VersaoSGV.AutoSize = True
        Me.VersaoSGV.FontSize = MetroFramework.MetroLabelSize.Small
        Me.VersaoSGV.FontWeight = MetroFramework.MetroLabelWeight.Regular
        Me.VersaoSGV.Location = New System.Drawing.Point(39, 174)
        Me.VersaoSGV.Name = "VersaoSGV"
        Me.VersaoSGV.Size = New System.Drawing.Size(62, 15)
        Me.VersaoSGV.TabIndex = 32
        Me.VersaoSGV.Text = "VersaoSGV"
        Me.VersaoSGV.Theme = MetroFramework.MetroThemeStyle.Dark
        '
        'MetroButton5
        '
        Me.MetroButton5.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton5.Location = New System.Drawing.Point(44, 228)
        Me.MetroButton5.Name = "MetroButton5"
        Me.MetroButton5.Size = New System.Drawing.Size(105, 25)
        Me.MetroButton5.TabIndex = 38
        Me.MetroButton5.Text = "Verificar Atualizações"
        Me.MetroButton5.UseSelectable = True
        Me.MetroButton5.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(106, 138)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 46)
        Me.Button1.TabIndex = 74
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'MetroButton14
        '
        Me.MetroButton14.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton14.Location = New System.Drawing.Point(38, 123)
        Me.MetroButton14.Name = "MetroButton14"
        Me.MetroButton14.Size = New System.Drawing.Size(133, 48)
        Me.MetroButton14.TabIndex = 51
        Me.MetroButton14.Text = "Atualizar Uninf"
        Me.MetroButton14.UseSelectable = True
        '
        'MetroButton13
        '
        Me.MetroButton13.FontSize = MetroFramework.MetroButtonSize.Tall
        Me.MetroButton13.Location = New System.Drawing.Point(113, 125)
        Me.MetroButton13.Name = "MetroButton13"
        Me.MetroButton13.Size = New System.Drawing.Size(74, 25)
        Me.MetroButton13.TabIndex = 50
        Me.MetroButton13.Text = "SERVIDOR" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Serviços SGV"
        Me.MetroButton13.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.MetroButton13.Theme = MetroFramework.MetroThemeStyle.Dark
        Me.MetroButton13.UseSelectable = True
        '
        'btnBaixarAtualizadordeBanco
        '
        Me.btnBaixarAtualizadordeBanco.Enabled = False
        Me.btnBaixarAtualizadordeBanco.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.btnBaixarAtualizadordeBanco.Location = New System.Drawing.Point(68, 118)
        Me.btnBaixarAtualizadordeBanco.Name = "btnBaixarAtualizadordeBanco"
        Me.btnBaixarAtualizadordeBanco.Size = New System.Drawing.Size(144, 48)
        Me.btnBaixarAtualizadordeBanco.TabIndex = 59
        Me.btnBaixarAtualizadordeBanco.Text = "Atualizar DB"
        Me.btnBaixarAtualizadordeBanco.UseSelectable = True
        '
        'MetroButton6
        '
        Me.MetroButton6.Enabled = False
        Me.MetroButton6.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton6.Location = New System.Drawing.Point(61, 148)
        Me.MetroButton6.Name = "MetroButton6"
        Me.MetroButton6.Size = New System.Drawing.Size(158, 52)
        Me.MetroButton6.TabIndex = 40
        Me.MetroButton6.Text = "Cancelar DownLoad"
        Me.MetroButton6.UseSelectable = True
        Me.MetroButton6.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(89, 124)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 42)
        Me.Button3.TabIndex = 345345716
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'AtualizarSGVNOtas
        '
        Me.AtualizarSGVNOtas.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.AtualizarSGVNOtas.Location = New System.Drawing.Point(69, 116)
        Me.AtualizarSGVNOtas.Name = "AtualizarSGVNOtas"
        Me.AtualizarSGVNOtas.Size = New System.Drawing.Size(133, 48)
        Me.AtualizarSGVNOtas.TabIndex = 49
        Me.AtualizarSGVNOtas.Text = "Atualizar Notas"
        Me.AtualizarSGVNOtas.UseSelectable = True
        '
        'AualizarPdvNaofiscal
        '
        Me.AualizarPdvNaofiscal.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.AualizarPdvNaofiscal.Location = New System.Drawing.Point(76, 177)
        Me.AualizarPdvNaofiscal.Name = "AualizarPdvNaofiscal"
        Me.AualizarPdvNaofiscal.Size = New System.Drawing.Size(136, 48)
        Me.AualizarPdvNaofiscal.TabIndex = 47
        Me.AualizarPdvNaofiscal.Text = "Atualizar Pre ve"
        Me.AualizarPdvNaofiscal.UseSelectable = True
        '
        'AtualizarNFCe
        '
        Me.AtualizarNFCe.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.AtualizarNFCe.Location = New System.Drawing.Point(76, 123)
        Me.AtualizarNFCe.Name = "AtualizarNFCe"
        Me.AtualizarNFCe.Size = New System.Drawing.Size(132, 48)
        Me.AtualizarNFCe.TabIndex = 45
        Me.AtualizarNFCe.Text = "Atualizar NFCe"
        Me.AtualizarNFCe.UseSelectable = True
        '
        'versaoMde
        '
        Me.versaoMde.AutoSize = True
        Me.versaoMde.FontSize = MetroFramework.MetroLabelSize.Small
        Me.versaoMde.Location = New System.Drawing.Point(76, 174)
        Me.versaoMde.Name = "versaoMde"
        Me.versaoMde.Size = New System.Drawing.Size(63, 15)
        Me.versaoMde.TabIndex = 35
        Me.versaoMde.Text = "versaoMde"
        Me.versaoMde.Theme = MetroFramework.MetroThemeStyle.Dark
        '
        'versaoPrevenda
        '
        Me.versaoPrevenda.AutoSize = True
        Me.versaoPrevenda.FontSize = MetroFramework.MetroLabelSize.Small
        Me.versaoPrevenda.Location = New System.Drawing.Point(48, 162)
        Me.versaoPrevenda.Name = "versaoPrevenda"
        Me.versaoPrevenda.Size = New System.Drawing.Size(87, 15)
        Me.versaoPrevenda.TabIndex = 34
        Me.versaoPrevenda.Text = "versaoPrevenda"
        Me.versaoPrevenda.Theme = MetroFramework.MetroThemeStyle.Dark
        '
        'VersaoPDV
        '
        Me.VersaoPDV.AutoSize = True
        Me.VersaoPDV.FontSize = MetroFramework.MetroLabelSize.Small
        Me.VersaoPDV.Location = New System.Drawing.Point(33, 154)
        Me.VersaoPDV.Name = "VersaoPDV"
        Me.VersaoPDV.Size = New System.Drawing.Size(63, 15)
        Me.VersaoPDV.TabIndex = 33
        Me.VersaoPDV.Text = "VersaoPDV"
        Me.VersaoPDV.Theme = MetroFramework.MetroThemeStyle.Dark
        '
        'MetroButton1
        '
        Me.MetroButton1.FontSize = MetroFramework.MetroButtonSize.Tall
        Me.MetroButton1.Location = New System.Drawing.Point(183, 118)
        Me.MetroButton1.Name = "MetroButton1"
        Me.MetroButton1.Size = New System.Drawing.Size(74, 25)
        Me.MetroButton1.TabIndex = 27
        Me.MetroButton1.Text = "SGV" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Módulo Principal" &
    " do SGV"
        Me.MetroButton1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.MetroButton1.Theme = MetroFramework.MetroThemeStyle.Dark
        Me.MetroButton1.UseSelectable = True
        '
        'lblPingHost
        '
        Me.lblPingHost.AutoSize = True
        Me.lblPingHost.ForeColor = System.Drawing.Color.White
        Me.lblPingHost.Location = New System.Drawing.Point(102, 141)
        Me.lblPingHost.Name = "lblPingHost"
        Me.lblPingHost.Size = New System.Drawing.Size(56, 21)
        Me.lblPingHost.TabIndex = 43
        Me.lblPingHost.Text = "Label5"
        Me.lblPingHost.Visible = False
        '
        'MetroButton4
        '
        Me.MetroButton4.FontSize = MetroFramework.MetroButtonSize.Tall
        Me.MetroButton4.Location = New System.Drawing.Point(199, 107)
        Me.MetroButton4.Name = "MetroButton4"
        Me.MetroButton4.Size = New System.Drawing.Size(74, 24)
        Me.MetroButton4.TabIndex = 30
        Me.MetroButton4.Text = "SGV Notas" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Módulo de " &
    "Consulta" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de Notas na Sefaz"
        Me.MetroButton4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.MetroButton4.Theme = MetroFramework.MetroThemeStyle.Dark
        Me.MetroButton4.UseSelectable = True
        '
        'MetroButton3
        '
        Me.MetroButton3.FontSize = MetroFramework.MetroButtonSize.Tall
        Me.MetroButton3.Location = New System.Drawing.Point(103, 107)
        Me.MetroButton3.Name = "MetroButton3"
        Me.MetroButton3.Size = New System.Drawing.Size(74, 24)
        Me.MetroButton3.TabIndex = 29
        Me.MetroButton3.Text = "SGV Pré Venda" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Módulo d" &
    "e Emissão" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de Pré Venda PDV"
        Me.MetroButton3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.MetroButton3.Theme = MetroFramework.MetroThemeStyle.Dark
        Me.MetroButton3.UseSelectable = True
        '
        'MetroButton9
        '
        Me.MetroButton9.FontSize = MetroFramework.MetroButtonSize.Tall
        Me.MetroButton9.Location = New System.Drawing.Point(170, 146)
        Me.MetroButton9.Name = "MetroButton9"
        Me.MetroButton9.Size = New System.Drawing.Size(74, 25)
        Me.MetroButton9.TabIndex = 62
        Me.MetroButton9.Text = "Banco" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Banco de Dados" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " SGV"
        Me.MetroButton9.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.MetroButton9.Theme = MetroFramework.MetroThemeStyle.Dark
        Me.MetroButton9.UseSelectable = True
        '
        'MetroButton2
        '
        Me.MetroButton2.FontSize = MetroFramework.MetroButtonSize.Tall
        Me.MetroButton2.Location = New System.Drawing.Point(22, 107)
        Me.MetroButton2.Name = "MetroButton2"
        Me.MetroButton2.Size = New System.Drawing.Size(74, 24)
        Me.MetroButton2.TabIndex = 28
        Me.MetroButton2.Text = "SGV NFCe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Módulo de Em" &
    "issão" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de Cupom Fiscal PDV"
        Me.MetroButton2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.MetroButton2.Theme = MetroFramework.MetroThemeStyle.Dark
        Me.MetroButton2.UseSelectable = True
        '
        'EmpresaLicenciadada
        '
        Me.EmpresaLicenciadada.AutoSize = True
        Me.EmpresaLicenciadada.BackColor = System.Drawing.Color.Transparent
        Me.EmpresaLicenciadada.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.EmpresaLicenciadada.ForeColor = System.Drawing.SystemColors.Highlight
        Me.EmpresaLicenciadada.Location = New System.Drawing.Point(17, 12)
        Me.EmpresaLicenciadada.Name = "EmpresaLicenciadada"
        Me.EmpresaLicenciadada.Size = New System.Drawing.Size(148, 37)
        Me.EmpresaLicenciadada.TabIndex = 345345707
        Me.EmpresaLicenciadada.Text = "Instalador"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(21, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(278, 189)
        Me.Label1.TabIndex = 345345708
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'MetroPanel1
        '
        Me.MetroPanel1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.MetroPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MetroPanel1.Controls.Add(Me.Label1)
        Me.MetroPanel1.Controls.Add(Me.EmpresaLicenciadada)
        Me.MetroPanel1.Controls.Add(Me.MetroButton2)
        Me.MetroPanel1.Controls.Add(Me.Alerta1)
        Me.MetroPanel1.Controls.Add(Me.MetroButton9)
        Me.MetroPanel1.Controls.Add(Me.MetroButton3)
        Me.MetroPanel1.Controls.Add(Me.MetroButton4)
        Me.MetroPanel1.Controls.Add(Me.lblStatus)
        Me.MetroPanel1.Controls.Add(Me.lblPingHost)
        Me.MetroPanel1.Controls.Add(Me.MetroButton1)
        Me.MetroPanel1.Controls.Add(Me.VersaoPDV)
        Me.MetroPanel1.Controls.Add(Me.versaoPrevenda)
        Me.MetroPanel1.Controls.Add(Me.versaoMde)
        Me.MetroPanel1.Controls.Add(Me.AtualizarNFCe)
        Me.MetroPanel1.Controls.Add(Me.AualizarPdvNaofiscal)
        Me.MetroPanel1.Controls.Add(Me.AtualizarSGVNOtas)
        Me.MetroPanel1.Controls.Add(Me.Button3)
        Me.MetroPanel1.Controls.Add(Me.MetroButton6)
        Me.MetroPanel1.Controls.Add(Me.btnBaixarAtualizadordeBanco)
        Me.MetroPanel1.Controls.Add(Me.MetroButton13)
        Me.MetroPanel1.Controls.Add(Me.MetroButton14)
        Me.MetroPanel1.Controls.Add(Me.Button1)
        Me.MetroPanel1.Controls.Add(Me.MetroButton5)
        Me.MetroPanel1.Controls.Add(Me.VersaoSGV)
        Me.MetroPanel1.Controls.Add(Me.EstatusSGV)
        Me.MetroPanel1.Controls.Add(Me.AlertaBD)
        Me.MetroPanel1.Controls.Add(Me.EstatusPDV)
        Me.MetroPanel1.Controls.Add(Me.IndicaSGVNotas)
        Me.MetroPanel1.Controls.Add(Me.EstatusPREVENDA)
        Me.MetroPanel1.Controls.Add(Me.IndicaPDVNAoFIscal)
        Me.MetroPanel1.Controls.Add(Me.EstatusMDE)
        Me.MetroPanel1.Controls.Add(Me.IndicaNFCe)
        Me.MetroPanel1.Controls.Add(Me.RadioButton1)
        Me.MetroPanel1.Controls.Add(Me.Alerta7)
        Me.MetroPanel1.Controls.Add(Me.PictureBox3)
        Me.MetroPanel1.Controls.Add(Me.Alerta6)
        Me.MetroPanel1.Controls.Add(Me.MetroButton7)
        Me.MetroPanel1.Controls.Add(Me.Alerta4)
        Me.MetroPanel1.Controls.Add(Me.PictureBox4Atualizadordebanco)
        Me.MetroPanel1.Controls.Add(Me.Alerta3)
        Me.MetroPanel1.Controls.Add(Me.lblBanco)
        Me.MetroPanel1.HorizontalScrollbarBarColor = True
        Me.MetroPanel1.HorizontalScrollbarHighlightOnWheel = False
        Me.MetroPanel1.HorizontalScrollbarSize = 10
        Me.MetroPanel1.Location = New System.Drawing.Point(532, 184)
        Me.MetroPanel1.Name = "MetroPanel1"
        Me.MetroPanel1.Size = New System.Drawing.Size(13, 10)
        Me.MetroPanel1.Style = MetroFramework.MetroColorStyle.Magenta
        Me.MetroPanel1.TabIndex = 75
        Me.MetroPanel1.Theme = MetroFramework.MetroThemeStyle.Dark
        Me.MetroPanel1.UseCustomBackColor = True
        Me.MetroPanel1.VerticalScrollbarBarColor = True
        Me.MetroPanel1.VerticalScrollbarHighlightOnWheel = False
        Me.MetroPanel1.VerticalScrollbarSize = 10
        Me.MetroPanel1.Visible = False
        '
        'Alerta1
        '
        Me.Alerta1.BackgroundImage = CType(resources.GetObject("Alerta1.BackgroundImage"), System.Drawing.Image)
        Me.Alerta1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Alerta1.Location = New System.Drawing.Point(56, 179)
        Me.Alerta1.Name = "Alerta1"
        Me.Alerta1.Size = New System.Drawing.Size(10, 10)
        Me.Alerta1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Alerta1.TabIndex = 64
        Me.Alerta1.TabStop = False
        Me.Alerta1.Visible = False
        '
        'EstatusSGV
        '
        Me.EstatusSGV.Image = CType(resources.GetObject("EstatusSGV.Image"), System.Drawing.Image)
        Me.EstatusSGV.Location = New System.Drawing.Point(141, 141)
        Me.EstatusSGV.Name = "EstatusSGV"
        Me.EstatusSGV.Size = New System.Drawing.Size(26, 33)
        Me.EstatusSGV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.EstatusSGV.TabIndex = 52
        Me.EstatusSGV.TabStop = False
        Me.EstatusSGV.Visible = False
        '
        'AlertaBD
        '
        Me.AlertaBD.BackgroundImage = CType(resources.GetObject("AlertaBD.BackgroundImage"), System.Drawing.Image)
        Me.AlertaBD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.AlertaBD.Location = New System.Drawing.Point(89, 141)
        Me.AlertaBD.Name = "AlertaBD"
        Me.AlertaBD.Size = New System.Drawing.Size(30, 33)
        Me.AlertaBD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.AlertaBD.TabIndex = 73
        Me.AlertaBD.TabStop = False
        Me.AlertaBD.Visible = False
        '
        'EstatusPDV
        '
        Me.EstatusPDV.Image = CType(resources.GetObject("EstatusPDV.Image"), System.Drawing.Image)
        Me.EstatusPDV.Location = New System.Drawing.Point(107, 141)
        Me.EstatusPDV.Name = "EstatusPDV"
        Me.EstatusPDV.Size = New System.Drawing.Size(26, 33)
        Me.EstatusPDV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.EstatusPDV.TabIndex = 53
        Me.EstatusPDV.TabStop = False
        Me.EstatusPDV.Visible = False
        '
        'IndicaSGVNotas
        '
        Me.IndicaSGVNotas.BackgroundImage = CType(resources.GetObject("IndicaSGVNotas.BackgroundImage"), System.Drawing.Image)
        Me.IndicaSGVNotas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.IndicaSGVNotas.Location = New System.Drawing.Point(69, 187)
        Me.IndicaSGVNotas.Name = "IndicaSGVNotas"
        Me.IndicaSGVNotas.Size = New System.Drawing.Size(41, 35)
        Me.IndicaSGVNotas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IndicaSGVNotas.TabIndex = 72
        Me.IndicaSGVNotas.TabStop = False
        Me.IndicaSGVNotas.Visible = False
        '
        'EstatusPREVENDA
        '
        Me.EstatusPREVENDA.Image = CType(resources.GetObject("EstatusPREVENDA.Image"), System.Drawing.Image)
        Me.EstatusPREVENDA.Location = New System.Drawing.Point(123, 141)
        Me.EstatusPREVENDA.Name = "EstatusPREVENDA"
        Me.EstatusPREVENDA.Size = New System.Drawing.Size(26, 33)
        Me.EstatusPREVENDA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.EstatusPREVENDA.TabIndex = 54
        Me.EstatusPREVENDA.TabStop = False
        Me.EstatusPREVENDA.Visible = False
        '
        'IndicaPDVNAoFIscal
        '
        Me.IndicaPDVNAoFIscal.BackgroundImage = CType(resources.GetObject("IndicaPDVNAoFIscal.BackgroundImage"), System.Drawing.Image)
        Me.IndicaPDVNAoFIscal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.IndicaPDVNAoFIscal.Location = New System.Drawing.Point(59, 154)
        Me.IndicaPDVNAoFIscal.Name = "IndicaPDVNAoFIscal"
        Me.IndicaPDVNAoFIscal.Size = New System.Drawing.Size(41, 35)
        Me.IndicaPDVNAoFIscal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IndicaPDVNAoFIscal.TabIndex = 71
        Me.IndicaPDVNAoFIscal.TabStop = False
        Me.IndicaPDVNAoFIscal.Visible = False
        '
        'EstatusMDE
        '
        Me.EstatusMDE.Image = CType(resources.GetObject("EstatusMDE.Image"), System.Drawing.Image)
        Me.EstatusMDE.Location = New System.Drawing.Point(113, 142)
        Me.EstatusMDE.Name = "EstatusMDE"
        Me.EstatusMDE.Size = New System.Drawing.Size(26, 33)
        Me.EstatusMDE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.EstatusMDE.TabIndex = 55
        Me.EstatusMDE.TabStop = False
        Me.EstatusMDE.Visible = False
        '
        'IndicaNFCe
        '
        Me.IndicaNFCe.BackgroundImage = CType(resources.GetObject("IndicaNFCe.BackgroundImage"), System.Drawing.Image)
        Me.IndicaNFCe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.IndicaNFCe.Location = New System.Drawing.Point(55, 152)
        Me.IndicaNFCe.Name = "IndicaNFCe"
        Me.IndicaNFCe.Size = New System.Drawing.Size(41, 35)
        Me.IndicaNFCe.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IndicaNFCe.TabIndex = 70
        Me.IndicaNFCe.TabStop = False
        Me.IndicaNFCe.Visible = False
        '
        'Alerta7
        '
        Me.Alerta7.BackgroundImage = CType(resources.GetObject("Alerta7.BackgroundImage"), System.Drawing.Image)
        Me.Alerta7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Alerta7.Location = New System.Drawing.Point(113, 142)
        Me.Alerta7.Name = "Alerta7"
        Me.Alerta7.Size = New System.Drawing.Size(26, 33)
        Me.Alerta7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Alerta7.TabIndex = 69
        Me.Alerta7.TabStop = False
        Me.Alerta7.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(91, 141)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(26, 33)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 58
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'Alerta6
        '
        Me.Alerta6.BackgroundImage = CType(resources.GetObject("Alerta6.BackgroundImage"), System.Drawing.Image)
        Me.Alerta6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Alerta6.Location = New System.Drawing.Point(123, 141)
        Me.Alerta6.Name = "Alerta6"
        Me.Alerta6.Size = New System.Drawing.Size(26, 33)
        Me.Alerta6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Alerta6.TabIndex = 68
        Me.Alerta6.TabStop = False
        Me.Alerta6.Visible = False
        '
        'Alerta4
        '
        Me.Alerta4.BackgroundImage = CType(resources.GetObject("Alerta4.BackgroundImage"), System.Drawing.Image)
        Me.Alerta4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Alerta4.Location = New System.Drawing.Point(107, 141)
        Me.Alerta4.Name = "Alerta4"
        Me.Alerta4.Size = New System.Drawing.Size(26, 33)
        Me.Alerta4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Alerta4.TabIndex = 67
        Me.Alerta4.TabStop = False
        Me.Alerta4.Visible = False
        '
        'PictureBox4Atualizadordebanco
        '
        Me.PictureBox4Atualizadordebanco.Image = CType(resources.GetObject("PictureBox4Atualizadordebanco.Image"), System.Drawing.Image)
        Me.PictureBox4Atualizadordebanco.Location = New System.Drawing.Point(89, 141)
        Me.PictureBox4Atualizadordebanco.Name = "PictureBox4Atualizadordebanco"
        Me.PictureBox4Atualizadordebanco.Size = New System.Drawing.Size(26, 33)
        Me.PictureBox4Atualizadordebanco.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4Atualizadordebanco.TabIndex = 61
        Me.PictureBox4Atualizadordebanco.TabStop = False
        Me.PictureBox4Atualizadordebanco.Visible = False
        '
        'Alerta3
        '
        Me.Alerta3.BackgroundImage = CType(resources.GetObject("Alerta3.BackgroundImage"), System.Drawing.Image)
        Me.Alerta3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Alerta3.Location = New System.Drawing.Point(141, 141)
        Me.Alerta3.Name = "Alerta3"
        Me.Alerta3.Size = New System.Drawing.Size(26, 33)
        Me.Alerta3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Alerta3.TabIndex = 66
        Me.Alerta3.TabStop = False
        Me.Alerta3.Visible = False
        '
        'MetroButton8
        '
        Me.MetroButton8.BackColor = System.Drawing.Color.Silver
        Me.MetroButton8.FontSize = MetroFramework.MetroButtonSize.Tall
        Me.MetroButton8.FontWeight = MetroFramework.MetroButtonWeight.Regular
        Me.MetroButton8.Location = New System.Drawing.Point(722, 391)
        Me.MetroButton8.Name = "MetroButton8"
        Me.MetroButton8.Size = New System.Drawing.Size(151, 35)
        Me.MetroButton8.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroButton8.TabIndex = 345345717
        Me.MetroButton8.Text = "Cancelar"
        Me.MetroButton8.UseSelectable = True
        Me.MetroButton8.Visible = False
        '
        'MetroPanel4
        '
        Me.MetroPanel4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.MetroPanel4.Controls.Add(Me.MetroButton17)
        Me.MetroPanel4.Controls.Add(Me.MetroButton19)
        Me.MetroPanel4.Controls.Add(Me.MetroButton18)
        Me.MetroPanel4.Controls.Add(Me.MetroButton16)
        Me.MetroPanel4.Controls.Add(Me.MetroButton15)
        Me.MetroPanel4.HorizontalScrollbarBarColor = True
        Me.MetroPanel4.HorizontalScrollbarHighlightOnWheel = False
        Me.MetroPanel4.HorizontalScrollbarSize = 10
        Me.MetroPanel4.Location = New System.Drawing.Point(705, 211)
        Me.MetroPanel4.Name = "MetroPanel4"
        Me.MetroPanel4.Size = New System.Drawing.Size(54, 10)
        Me.MetroPanel4.TabIndex = 345345728
        Me.MetroPanel4.UseCustomBackColor = True
        Me.MetroPanel4.VerticalScrollbarBarColor = True
        Me.MetroPanel4.VerticalScrollbarHighlightOnWheel = False
        Me.MetroPanel4.VerticalScrollbarSize = 10
        Me.MetroPanel4.Visible = False
        '
        'MetroButton17
        '
        Me.MetroButton17.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton17.ForeColor = System.Drawing.Color.Black
        Me.MetroButton17.Location = New System.Drawing.Point(45, 86)
        Me.MetroButton17.Name = "MetroButton17"
        Me.MetroButton17.Size = New System.Drawing.Size(170, 19)
        Me.MetroButton17.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroButton17.TabIndex = 345345725
        Me.MetroButton17.Text = "Baixar Servidor SGV"
        Me.MetroButton17.Theme = MetroFramework.MetroThemeStyle.Light
        Me.MetroButton17.UseCustomBackColor = True
        Me.MetroButton17.UseCustomForeColor = True
        Me.MetroButton17.UseSelectable = True
        '
        'MetroButton19
        '
        Me.MetroButton19.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton19.ForeColor = System.Drawing.Color.Black
        Me.MetroButton19.Location = New System.Drawing.Point(45, 66)
        Me.MetroButton19.Name = "MetroButton19"
        Me.MetroButton19.Size = New System.Drawing.Size(170, 19)
        Me.MetroButton19.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroButton19.TabIndex = 345345724
        Me.MetroButton19.Text = "Baixar Runtime 64 Bits"
        Me.MetroButton19.Theme = MetroFramework.MetroThemeStyle.Light
        Me.MetroButton19.UseCustomBackColor = True
        Me.MetroButton19.UseCustomForeColor = True
        Me.MetroButton19.UseSelectable = True
        '
        'MetroButton18
        '
        Me.MetroButton18.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton18.ForeColor = System.Drawing.Color.Black
        Me.MetroButton18.Location = New System.Drawing.Point(45, 43)
        Me.MetroButton18.Name = "MetroButton18"
        Me.MetroButton18.Size = New System.Drawing.Size(170, 19)
        Me.MetroButton18.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroButton18.TabIndex = 345345723
        Me.MetroButton18.Text = "Baixar Runtime 32 Bits"
        Me.MetroButton18.Theme = MetroFramework.MetroThemeStyle.Light
        Me.MetroButton18.UseCustomBackColor = True
        Me.MetroButton18.UseCustomForeColor = True
        Me.MetroButton18.UseSelectable = True
        '
        'MetroButton16
        '
        Me.MetroButton16.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton16.ForeColor = System.Drawing.Color.Black
        Me.MetroButton16.Location = New System.Drawing.Point(45, 22)
        Me.MetroButton16.Name = "MetroButton16"
        Me.MetroButton16.Size = New System.Drawing.Size(170, 19)
        Me.MetroButton16.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroButton16.TabIndex = 345345721
        Me.MetroButton16.Text = "Baixar Unidanfe"
        Me.MetroButton16.Theme = MetroFramework.MetroThemeStyle.Light
        Me.MetroButton16.UseCustomBackColor = True
        Me.MetroButton16.UseCustomForeColor = True
        Me.MetroButton16.UseSelectable = True
        '
        'MetroButton15
        '
        Me.MetroButton15.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton15.ForeColor = System.Drawing.Color.Black
        Me.MetroButton15.Location = New System.Drawing.Point(45, 1)
        Me.MetroButton15.Name = "MetroButton15"
        Me.MetroButton15.Size = New System.Drawing.Size(170, 20)
        Me.MetroButton15.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroButton15.TabIndex = 345345720
        Me.MetroButton15.Text = "Baixar Uninfe"
        Me.MetroButton15.Theme = MetroFramework.MetroThemeStyle.Light
        Me.MetroButton15.UseCustomBackColor = True
        Me.MetroButton15.UseCustomForeColor = True
        Me.MetroButton15.UseSelectable = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(980, 96)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(29, 24)
        Me.Button2.TabIndex = 345345731
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'legenda_arquivo
        '
        Me.legenda_arquivo.FontSize = MetroFramework.MetroLabelSize.Small
        Me.legenda_arquivo.Location = New System.Drawing.Point(604, 202)
        Me.legenda_arquivo.Name = "legenda_arquivo"
        Me.legenda_arquivo.Size = New System.Drawing.Size(160, 17)
        Me.legenda_arquivo.TabIndex = 345345749
        Me.legenda_arquivo.Text = ".."
        Me.legenda_arquivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legenda_arquivo.Visible = False
        '
        'MetroLabel1
        '
        Me.MetroLabel1.FontSize = MetroFramework.MetroLabelSize.Small
        Me.MetroLabel1.Location = New System.Drawing.Point(705, 408)
        Me.MetroLabel1.Name = "MetroLabel1"
        Me.MetroLabel1.Size = New System.Drawing.Size(98, 10)
        Me.MetroLabel1.TabIndex = 345345750
        Me.MetroLabel1.Text = ".."
        Me.MetroLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MetroLabel1.Visible = False
        '
        'MetroLabel6
        '
        Me.MetroLabel6.FontSize = MetroFramework.MetroLabelSize.Tall
        Me.MetroLabel6.FontWeight = MetroFramework.MetroLabelWeight.Bold
        Me.MetroLabel6.Location = New System.Drawing.Point(537, 251)
        Me.MetroLabel6.Name = "MetroLabel6"
        Me.MetroLabel6.Size = New System.Drawing.Size(337, 37)
        Me.MetroLabel6.Style = MetroFramework.MetroColorStyle.Purple
        Me.MetroLabel6.TabIndex = 345345751
        Me.MetroLabel6.Text = "Atualização"
        Me.MetroLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.MetroLabel6.UseCustomForeColor = True
        Me.MetroLabel6.UseStyleColors = True
        Me.MetroLabel6.Visible = False
        '
        'lbl_velocidade
        '
        Me.lbl_velocidade.FontWeight = MetroFramework.MetroLabelWeight.Regular
        Me.lbl_velocidade.Location = New System.Drawing.Point(317, 50)
        Me.lbl_velocidade.Name = "lbl_velocidade"
        Me.lbl_velocidade.Size = New System.Drawing.Size(162, 19)
        Me.lbl_velocidade.TabIndex = 345345777
        Me.lbl_velocidade.Text = "0:00"
        Me.lbl_velocidade.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_velocidade.Visible = False
        '
        'MetroLabel5
        '
        Me.MetroLabel5.AutoSize = True
        Me.MetroLabel5.FontWeight = MetroFramework.MetroLabelWeight.Regular
        Me.MetroLabel5.Location = New System.Drawing.Point(684, 217)
        Me.MetroLabel5.Name = "MetroLabel5"
        Me.MetroLabel5.Size = New System.Drawing.Size(77, 19)
        Me.MetroLabel5.TabIndex = 345345776
        Me.MetroLabel5.Text = "Velocidade:"
        Me.MetroLabel5.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(507, 213)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 345345782
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.SteelBlue
        Me.Label4.Font = New System.Drawing.Font("Nirmala UI", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(525, 254)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 37)
        Me.Label4.TabIndex = 345345971
        Me.Label4.Text = "Cancelar"
        Me.Label4.Visible = False
        '
        'MetroLabel7
        '
        Me.MetroLabel7.AutoSize = True
        Me.MetroLabel7.BackColor = System.Drawing.Color.SteelBlue
        Me.MetroLabel7.FontSize = MetroFramework.MetroLabelSize.Tall
        Me.MetroLabel7.FontWeight = MetroFramework.MetroLabelWeight.Bold
        Me.MetroLabel7.ForeColor = System.Drawing.Color.White
        Me.MetroLabel7.Location = New System.Drawing.Point(532, 221)
        Me.MetroLabel7.Name = "MetroLabel7"
        Me.MetroLabel7.Size = New System.Drawing.Size(263, 25)
        Me.MetroLabel7.TabIndex = 545346231
        Me.MetroLabel7.Text = "Atualizador  | Instalador 2021"
        Me.MetroLabel7.UseCustomBackColor = True
        Me.MetroLabel7.UseCustomForeColor = True
        Me.MetroLabel7.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Nirmala UI", 19.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(539, 225)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(525, 17)
        Me.Label9.TabIndex = 545346234
        Me.Label9.Text = resources.GetString("Label9.Text")
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Nirmala UI", 19.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label11.Location = New System.Drawing.Point(540, 233)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(459, 50)
        Me.Label11.TabIndex = 545346236
        Me.Label11.Text = "                         Você está prestes a Instalar o Software" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Allerel SistemasGESTOR." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Visible = False
        '
        'MetroLabel9
        '
        Me.MetroLabel9.BackColor = System.Drawing.Color.White
        Me.MetroLabel9.FontWeight = MetroFramework.MetroLabelWeight.Regular
        Me.MetroLabel9.ForeColor = System.Drawing.Color.SteelBlue
        Me.MetroLabel9.Location = New System.Drawing.Point(641, 380)
        Me.MetroLabel9.Name = "MetroLabel9"
        Me.MetroLabel9.Size = New System.Drawing.Size(125, 19)
        Me.MetroLabel9.TabIndex = 545346243
        Me.MetroLabel9.Text = "0:00"
        Me.MetroLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MetroLabel9.UseCustomBackColor = True
        Me.MetroLabel9.UseCustomForeColor = True
        Me.MetroLabel9.Visible = False
        '
        'MetroLabel8
        '
        Me.MetroLabel8.AutoSize = True
        Me.MetroLabel8.BackColor = System.Drawing.Color.White
        Me.MetroLabel8.FontWeight = MetroFramework.MetroLabelWeight.Regular
        Me.MetroLabel8.ForeColor = System.Drawing.Color.SteelBlue
        Me.MetroLabel8.Location = New System.Drawing.Point(633, 226)
        Me.MetroLabel8.Name = "MetroLabel8"
        Me.MetroLabel8.Size = New System.Drawing.Size(107, 19)
        Me.MetroLabel8.TabIndex = 545346242
        Me.MetroLabel8.Text = "Tempo Restante"
        Me.MetroLabel8.UseCustomBackColor = True
        Me.MetroLabel8.UseCustomForeColor = True
        Me.MetroLabel8.Visible = False
        '
        'pgbarDownload
        '
        Me.pgbarDownload.ForeColor = System.Drawing.Color.SteelBlue
        Me.pgbarDownload.Location = New System.Drawing.Point(10, 45)
        Me.pgbarDownload.Name = "pgbarDownload"
        Me.pgbarDownload.Size = New System.Drawing.Size(811, 58)
        Me.pgbarDownload.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgbarDownload.TabIndex = 545346237
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Location = New System.Drawing.Point(631, 205)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(149, 103)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 545346244
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        Me.PictureBox4.WaitOnLoad = True
        '
        'PictureBox9
        '
        Me.PictureBox9.BackgroundImage = CType(resources.GetObject("PictureBox9.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox9.Location = New System.Drawing.Point(931, 212)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 545346250
        Me.PictureBox9.TabStop = False
        Me.PictureBox9.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImage = CType(resources.GetObject("PictureBox8.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox8.Location = New System.Drawing.Point(882, 212)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 545346249
        Me.PictureBox8.TabStop = False
        Me.PictureBox8.Visible = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = CType(resources.GetObject("PictureBox7.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Location = New System.Drawing.Point(833, 212)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 545346248
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox6.Location = New System.Drawing.Point(879, 180)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 545346247
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.Location = New System.Drawing.Point(834, 180)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(43, 39)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 545346246
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(-1, -2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(324, 684)
        Me.Label2.TabIndex = 545346251
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("Nirmala UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(20, 297)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(303, 20)
        Me.Label3.TabIndex = 545346253
        Me.Label3.Text = "Atualizações / Instalação"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Font = New System.Drawing.Font("Nirmala UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(12, 246)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(311, 45)
        Me.Label6.TabIndex = 545346254
        Me.Label6.Text = "Allerel Sistemas Gestor"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MetroLabel11
        '
        Me.MetroLabel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroLabel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.MetroLabel11.FontSize = MetroFramework.MetroLabelSize.Tall
        Me.MetroLabel11.FontWeight = MetroFramework.MetroLabelWeight.Bold
        Me.MetroLabel11.ForeColor = System.Drawing.Color.Black
        Me.MetroLabel11.Location = New System.Drawing.Point(3, -2)
        Me.MetroLabel11.Name = "MetroLabel11"
        Me.MetroLabel11.Size = New System.Drawing.Size(320, 126)
        Me.MetroLabel11.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroLabel11.TabIndex = 545346698
        Me.MetroLabel11.UseCustomBackColor = True
        Me.MetroLabel11.UseCustomForeColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label5.Font = New System.Drawing.Font("Cascadia Mono SemiBold", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(47, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(268, 37)
        Me.Label5.TabIndex = 545346700
        Me.Label5.Text = "Atualização"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(512, 205)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(107, 38)
        Me.Button5.TabIndex = 545346701
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Font = New System.Drawing.Font("Century Gothic", 15.0!)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(680, 221)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(380, 23)
        Me.Label18.TabIndex = 545347073
        Me.Label18.Text = "Modo Remoto (Fora da Rede Interna)"
        Me.Label18.Visible = False
        '
        'MetroButton10
        '
        Me.MetroButton10.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.MetroButton10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MetroButton10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroButton10.Location = New System.Drawing.Point(659, 221)
        Me.MetroButton10.Name = "MetroButton10"
        Me.MetroButton10.Size = New System.Drawing.Size(22, 25)
        Me.MetroButton10.Style = MetroFramework.MetroColorStyle.Purple
        Me.MetroButton10.TabIndex = 545347072
        Me.MetroButton10.UseCustomBackColor = True
        Me.MetroButton10.UseSelectable = True
        Me.MetroButton10.Visible = False
        '
        'Button6
        '
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.Location = New System.Drawing.Point(648, 205)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(107, 38)
        Me.Button6.TabIndex = 545347074
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(503, 286)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 23)
        Me.Label12.TabIndex = 545347076
        Me.Label12.Text = "Tam. Arq. :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Visible = False
        '
        'lbl_tamanho
        '
        Me.lbl_tamanho.AutoSize = True
        Me.lbl_tamanho.BackColor = System.Drawing.Color.White
        Me.lbl_tamanho.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_tamanho.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.lbl_tamanho.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.lbl_tamanho.Location = New System.Drawing.Point(264, 69)
        Me.lbl_tamanho.Name = "lbl_tamanho"
        Me.lbl_tamanho.Size = New System.Drawing.Size(56, 23)
        Me.lbl_tamanho.TabIndex = 545347077
        Me.lbl_tamanho.Text = "0.000"
        Me.lbl_tamanho.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_tamanho.Visible = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.White
        Me.PictureBox10.BackgroundImage = CType(resources.GetObject("PictureBox10.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox10.Location = New System.Drawing.Point(29, 46)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(116, 123)
        Me.PictureBox10.TabIndex = 545346252
        Me.PictureBox10.TabStop = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label14.Font = New System.Drawing.Font("Bahnschrift SemiBold SemiConden", 11.0!)
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(12, 568)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(297, 104)
        Me.Label14.TabIndex = 545347082
        Me.Label14.Text = "Desenvolvedor: Allerel Evtedex" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Empresa : Allerel Sistemas" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Direitos autorais : Allerel Evtedex"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_velocidade_down
        '
        Me.lbl_velocidade_down.AutoSize = True
        Me.lbl_velocidade_down.BackColor = System.Drawing.Color.White
        Me.lbl_velocidade_down.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_velocidade_down.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.lbl_velocidade_down.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lbl_velocidade_down.Location = New System.Drawing.Point(598, 16)
        Me.lbl_velocidade_down.Name = "lbl_velocidade_down"
        Me.lbl_velocidade_down.Size = New System.Drawing.Size(87, 23)
        Me.lbl_velocidade_down.TabIndex = 545347084
        Me.lbl_velocidade_down.Text = "0,00 mbs"
        Me.lbl_velocidade_down.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(379, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(214, 23)
        Me.Label16.TabIndex = 545347085
        Me.Label16.Text = "Velocidade de download"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 18.0!)
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(243, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 29)
        Me.Label13.TabIndex = 545347078
        Me.Label13.Text = "Tempo:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_tempo_decorrido
        '
        Me.lbl_tempo_decorrido.AutoSize = True
        Me.lbl_tempo_decorrido.BackColor = System.Drawing.Color.White
        Me.lbl_tempo_decorrido.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_tempo_decorrido.Font = New System.Drawing.Font("Tahoma", 18.0!)
        Me.lbl_tempo_decorrido.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.lbl_tempo_decorrido.Location = New System.Drawing.Point(378, 72)
        Me.lbl_tempo_decorrido.Name = "lbl_tempo_decorrido"
        Me.lbl_tempo_decorrido.Size = New System.Drawing.Size(73, 29)
        Me.lbl_tempo_decorrido.TabIndex = 545347079
        Me.lbl_tempo_decorrido.Text = "00:00"
        Me.lbl_tempo_decorrido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(343, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(157, 23)
        Me.Label17.TabIndex = 545347087
        Me.Label17.Text = "Velocidade média"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Visible = False
        '
        'lblvelocidadmedia
        '
        Me.lblvelocidadmedia.AutoSize = True
        Me.lblvelocidadmedia.BackColor = System.Drawing.Color.White
        Me.lblvelocidadmedia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblvelocidadmedia.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.lblvelocidadmedia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.lblvelocidadmedia.Location = New System.Drawing.Point(501, 67)
        Me.lblvelocidadmedia.Name = "lblvelocidadmedia"
        Me.lblvelocidadmedia.Size = New System.Drawing.Size(87, 23)
        Me.lblvelocidadmedia.TabIndex = 545347086
        Me.lblvelocidadmedia.Text = "0,00 mbs"
        Me.lblvelocidadmedia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblvelocidadmedia.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(152, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(561, 69)
        Me.Label15.TabIndex = 545347088
        Me.Label15.Text = "Allerel SistemasGestor"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(35, 168)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(508, 29)
        Me.Label19.TabIndex = 545347089
        Me.Label19.Text = "Allerel Sistemas - Soluções em Tecnologia"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label20.Font = New System.Drawing.Font("Corbel", 14.0!)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(32, 216)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(781, 89)
        Me.Label20.TabIndex = 545347090
        Me.Label20.Text = "Erp: Allerel_SistemasGestor: um Sistema completo para sua empresa, Controle seu es" &
    "toque, controle seu financeiro, emissor de Nota Fiscal NF-e e NFC-e, Gestão Empre" &
    "sarial e muito mais…"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(33, 190)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(783, 29)
        Me.Label21.TabIndex = 545347091
        Me.Label21.Text = "---------------------------------------------------------------------------------" &
    "-------------------"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Button7.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.Location = New System.Drawing.Point(402, 617)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(182, 42)
        Me.Button7.TabIndex = 545347092
        Me.Button7.Text = "Iniciar Instalação"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'lbl_legenda_operacao
        '
        Me.lbl_legenda_operacao.BackColor = System.Drawing.Color.White
        Me.lbl_legenda_operacao.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_legenda_operacao.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_legenda_operacao.ForeColor = System.Drawing.Color.Gray
        Me.lbl_legenda_operacao.Location = New System.Drawing.Point(9, 14)
        Me.lbl_legenda_operacao.Name = "lbl_legenda_operacao"
        Me.lbl_legenda_operacao.Size = New System.Drawing.Size(475, 29)
        Me.lbl_legenda_operacao.TabIndex = 545347093
        Me.lbl_legenda_operacao.Text = "Iniciando..."
        Me.lbl_legenda_operacao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(1226, -2)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(10, 684)
        Me.Label22.TabIndex = 545347094
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(304, 679)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(926, 10)
        Me.Label23.TabIndex = 545347095
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(308, -7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(928, 10)
        Me.Label24.TabIndex = 545347096
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbl_velocidade_down)
        Me.Panel1.Controls.Add(Me.pgbarDownload)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.lbl_tamanho)
        Me.Panel1.Controls.Add(Me.lbl_tempo_decorrido)
        Me.Panel1.Controls.Add(Me.lbl_legenda_operacao)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.lblvelocidadmedia)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.lbl_velocidade)
        Me.Panel1.Location = New System.Drawing.Point(393, 541)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(824, 122)
        Me.Panel1.TabIndex = 545347097
        Me.Panel1.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(647, 99)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(179, 24)
        Me.Label25.TabIndex = 545347098
        Me.Label25.Text = "Cancelar download"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(427, 100)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(203, 25)
        Me.CheckBox1.TabIndex = 545347209
        Me.CheckBox1.Text = "Continuar de onde parou"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'lbl_percentagem
        '
        Me.lbl_percentagem.BackColor = System.Drawing.Color.White
        Me.lbl_percentagem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_percentagem.Font = New System.Drawing.Font("Nirmala UI", 110.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_percentagem.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.lbl_percentagem.Location = New System.Drawing.Point(582, 277)
        Me.lbl_percentagem.Name = "lbl_percentagem"
        Me.lbl_percentagem.Size = New System.Drawing.Size(481, 162)
        Me.lbl_percentagem.TabIndex = 545347099
        Me.lbl_percentagem.Text = "000%"
        Me.lbl_percentagem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(394, 519)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(414, 23)
        Me.Label26.TabIndex = 545347099
        Me.Label26.Text = "O Download está demorando alem do estimado!"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label26.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.PictureBox10)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Location = New System.Drawing.Point(329, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(885, 296)
        Me.Panel2.TabIndex = 545347101
        '
        'lbl_tamanho_baixado
        '
        Me.lbl_tamanho_baixado.AutoSize = True
        Me.lbl_tamanho_baixado.BackColor = System.Drawing.Color.White
        Me.lbl_tamanho_baixado.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_tamanho_baixado.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.lbl_tamanho_baixado.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_tamanho_baixado.Location = New System.Drawing.Point(854, 480)
        Me.lbl_tamanho_baixado.Name = "lbl_tamanho_baixado"
        Me.lbl_tamanho_baixado.Size = New System.Drawing.Size(87, 23)
        Me.lbl_tamanho_baixado.TabIndex = 545347303
        Me.lbl_tamanho_baixado.Text = "0,00 mbs"
        Me.lbl_tamanho_baixado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(718, 480)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(130, 23)
        Me.Label27.TabIndex = 545347304
        Me.Label27.Text = "Total Baixados"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_tamanho_arquivo
        '
        Me.lbl_tamanho_arquivo.AutoSize = True
        Me.lbl_tamanho_arquivo.BackColor = System.Drawing.Color.White
        Me.lbl_tamanho_arquivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_tamanho_arquivo.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.lbl_tamanho_arquivo.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_tamanho_arquivo.Location = New System.Drawing.Point(837, 450)
        Me.lbl_tamanho_arquivo.Name = "lbl_tamanho_arquivo"
        Me.lbl_tamanho_arquivo.Size = New System.Drawing.Size(87, 23)
        Me.lbl_tamanho_arquivo.TabIndex = 545347301
        Me.lbl_tamanho_arquivo.Text = "0,00 mbs"
        Me.lbl_tamanho_arquivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(646, 450)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(185, 23)
        Me.Label28.TabIndex = 545347302
        Me.Label28.Text = "Tamanho do Aqruivo"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1229, 682)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_tamanho_baixado)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.lbl_tamanho_arquivo)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.lbl_percentagem)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.MetroLabel11)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.MetroLabel9)
        Me.Controls.Add(Me.MetroLabel8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.MetroLabel7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MetroLabel5)
        Me.Controls.Add(Me.MetroLabel1)
        Me.Controls.Add(Me.MetroButton8)
        Me.Controls.Add(Me.lblVelocidadeKBits)
        Me.Controls.Add(Me.lblTamanho)
        Me.Controls.Add(Me.lblBaixados)
        Me.Controls.Add(Me.lblVelocidade)
        Me.Controls.Add(Me.MetroPanel1)
        Me.Controls.Add(Me.lblTempoRestante)
        Me.Controls.Add(Me.MetroPanel3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.MetroLabel6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.legenda_arquivo)
        Me.Controls.Add(Me.MetroPanel4)
        Me.Controls.Add(Me.lblTempoDecorrido)
        Me.Controls.Add(Me.lblMedia)
        Me.Controls.Add(Me.lbl_instalando)
        Me.Controls.Add(Me.MetroPanel2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.MetroButton10)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ttip.SetToolTip(Me, "fasdfsd")
        Me.MetroPanel2.ResumeLayout(False)
        Me.MetroPanel2.PerformLayout()
        Me.MetroPanel3.ResumeLayout(False)
        Me.MetroPanel3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_precisa_atualizar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MetroPanel1.ResumeLayout(False)
        Me.MetroPanel1.PerformLayout()
        CType(Me.Alerta1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EstatusSGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlertaBD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EstatusPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IndicaSGVNotas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EstatusPREVENDA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IndicaPDVNAoFIscal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EstatusMDE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IndicaNFCe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Alerta7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Alerta6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Alerta4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4Atualizadordebanco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Alerta3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MetroPanel4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
