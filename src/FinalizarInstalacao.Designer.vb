Partial Class FinalizarInstalacao
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FinalizarInstalacao))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MetroButton5 = New MetroFramework.Controls.MetroButton()
        Me.MetroButton2 = New MetroFramework.Controls.MetroButton()
        Me.MetroGrid1 = New MetroFramework.Controls.MetroGrid()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Conector = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MetroLabel5 = New MetroFramework.Controls.MetroLabel()
        Me.MetroLabel6 = New MetroFramework.Controls.MetroLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MetroLabel7 = New MetroFramework.Controls.MetroLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_marcar_sqlserver_2014 = New MetroFramework.Controls.MetroButton()
        Me.MetroLabel11 = New MetroFramework.Controls.MetroLabel()
        Me.btn_marcar_sqlserver_2019 = New MetroFramework.Controls.MetroButton()
        Me.MetroLabel13 = New MetroFramework.Controls.MetroLabel()
        Me.MetroPanel1 = New MetroFramework.Controls.MetroPanel()
        Me.MetroTile6 = New MetroFramework.Controls.MetroTile()
        Me.MetroTile4 = New MetroFramework.Controls.MetroTile()
        Me.MetroPanel2 = New MetroFramework.Controls.MetroPanel()
        Me.MetroPanel4 = New MetroFramework.Controls.MetroPanel()
        Me.lbl_legenda = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MetroLabel2 = New MetroFramework.Controls.MetroLabel()
        Me.btn_marcar_sqlserver_2022 = New MetroFramework.Controls.MetroButton()
        Me.MetroTile13 = New MetroFramework.Controls.MetroTile()
        Me.MetroTile23 = New MetroFramework.Controls.MetroTile()
        Me.MetroTile12 = New MetroFramework.Controls.MetroTile()
        Me.MetroTile7 = New MetroFramework.Controls.MetroTile()
        Me.MetroTile8 = New MetroFramework.Controls.MetroTile()
        Me.MetroPanel3 = New MetroFramework.Controls.MetroPanel()
        Me.lbl_leganda_comando = New System.Windows.Forms.Label()
        Me.MetroRadioButton4 = New MetroFramework.Controls.MetroRadioButton()
        Me.MetroRadioButton3 = New MetroFramework.Controls.MetroRadioButton()
        Me.MetroCheckBox1 = New MetroFramework.Controls.MetroCheckBox()
        Me.MetroTile10 = New MetroFramework.Controls.MetroTile()
        Me.MetroTile9 = New MetroFramework.Controls.MetroTile()
        Me.btn_concluir_instalacao = New MetroFramework.Controls.MetroTile()
        Me.MetroButton13 = New MetroFramework.Controls.MetroButton()
        Me.MetroButton9 = New MetroFramework.Controls.MetroButton()
        Me.MetroTile5 = New MetroFramework.Controls.MetroTile()
        Me.MetroButton1 = New MetroFramework.Controls.MetroButton()
        Me.MetroButton3 = New MetroFramework.Controls.MetroButton()
        Me.MetroTile3 = New MetroFramework.Controls.MetroTile()
        Me.MetroButton12 = New MetroFramework.Controls.MetroButton()
        Me.MetroCheckBox2 = New MetroFramework.Controls.MetroCheckBox()
        Me.MetroRadioButton1 = New MetroFramework.Controls.MetroRadioButton()
        Me.MetroLabel15 = New MetroFramework.Controls.MetroLabel()
        Me.ip_ou_nome_servidor = New MetroFramework.Controls.MetroTextBox()
        Me.MetroPanel5 = New MetroFramework.Controls.MetroPanel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnl_servidor = New System.Windows.Forms.Panel()
        Me.btn_conectar_servidor = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_nome_do_banco_de_dados = New System.Windows.Forms.TextBox()
        Me.tx_cnpj_do_cliente = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_nome_fantasia = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.rd_terminal = New System.Windows.Forms.RadioButton()
        Me.rd_servidor = New System.Windows.Forms.RadioButton()
        Me.MetroTile2 = New MetroFramework.Controls.MetroTile()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MetroLabel4 = New MetroFramework.Controls.MetroLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lbl_legenda_mostrar = New System.Windows.Forms.Label()
        Me.btn_fehcar = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.MetroLabel3 = New MetroFramework.Controls.MetroLabel()
        Me.btn_marcar_versao_2025 = New MetroFramework.Controls.MetroButton()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MetroButton4 = New MetroFramework.Controls.MetroButton()
        Me.MetroButton6 = New MetroFramework.Controls.MetroButton()
        Me.pictu_marcada_na_opcao = New System.Windows.Forms.PictureBox()
        Me.pic_desmarcado = New System.Windows.Forms.PictureBox()
        CType(Me.MetroGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MetroPanel1.SuspendLayout()
        Me.MetroPanel2.SuspendLayout()
        Me.MetroPanel4.SuspendLayout()
        Me.MetroPanel3.SuspendLayout()
        Me.MetroPanel5.SuspendLayout()
        Me.pnl_servidor.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.pictu_marcada_na_opcao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_desmarcado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MetroButton5
        '
        Me.MetroButton5.BackColor = System.Drawing.Color.Silver
        Me.MetroButton5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MetroButton5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroButton5.Location = New System.Drawing.Point(96, 230)
        Me.MetroButton5.Name = "MetroButton5"
        Me.MetroButton5.Size = New System.Drawing.Size(23, 26)
        Me.MetroButton5.Style = MetroFramework.MetroColorStyle.Purple
        Me.MetroButton5.TabIndex = 345346030
        Me.MetroButton5.UseCustomBackColor = True
        Me.MetroButton5.UseSelectable = True
        '
        'MetroButton2
        '
        Me.MetroButton2.BackColor = System.Drawing.Color.Silver
        Me.MetroButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MetroButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroButton2.Location = New System.Drawing.Point(166, 230)
        Me.MetroButton2.Name = "MetroButton2"
        Me.MetroButton2.Size = New System.Drawing.Size(23, 28)
        Me.MetroButton2.Style = MetroFramework.MetroColorStyle.Purple
        Me.MetroButton2.TabIndex = 345346032
        Me.MetroButton2.UseCustomBackColor = True
        Me.MetroButton2.UseSelectable = True
        '
        'MetroGrid1
        '
        Me.MetroGrid1.AllowUserToAddRows = False
        Me.MetroGrid1.AllowUserToDeleteRows = False
        Me.MetroGrid1.AllowUserToResizeRows = False
        Me.MetroGrid1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MetroGrid1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MetroGrid1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.MetroGrid1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(219, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(247, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MetroGrid1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.MetroGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MetroGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Conector})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(247, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MetroGrid1.DefaultCellStyle = DataGridViewCellStyle2
        Me.MetroGrid1.EnableHeadersVisualStyles = False
        Me.MetroGrid1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MetroGrid1.GridColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MetroGrid1.Location = New System.Drawing.Point(23, 50)
        Me.MetroGrid1.Name = "MetroGrid1"
        Me.MetroGrid1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(219, Byte), Integer))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(247, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MetroGrid1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.MetroGrid1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.MetroGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MetroGrid1.Size = New System.Drawing.Size(888, 95)
        Me.MetroGrid1.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroGrid1.TabIndex = 345346034
        Me.MetroGrid1.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "ID"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 25
        '
        'Column2
        '
        Me.Column2.HeaderText = "EMPRESA"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 200
        '
        'Column3
        '
        Me.Column3.HeaderText = "CONEXÃO"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 200
        '
        'Column4
        '
        Me.Column4.HeaderText = "SERVIDOR"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 250
        '
        'Column5
        '
        Me.Column5.HeaderText = "XML"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 300
        '
        'Conector
        '
        Me.Conector.HeaderText = "V.Conector"
        Me.Conector.Name = "Conector"
        '
        'MetroLabel5
        '
        Me.MetroLabel5.AutoSize = True
        Me.MetroLabel5.BackColor = System.Drawing.Color.White
        Me.MetroLabel5.FontWeight = MetroFramework.MetroLabelWeight.Regular
        Me.MetroLabel5.ForeColor = System.Drawing.Color.SteelBlue
        Me.MetroLabel5.Location = New System.Drawing.Point(193, 234)
        Me.MetroLabel5.Name = "MetroLabel5"
        Me.MetroLabel5.Size = New System.Drawing.Size(39, 19)
        Me.MetroLabel5.TabIndex = 345346033
        Me.MetroLabel5.Text = "NÃO"
        Me.MetroLabel5.UseCustomBackColor = True
        Me.MetroLabel5.UseCustomForeColor = True
        '
        'MetroLabel6
        '
        Me.MetroLabel6.AutoSize = True
        Me.MetroLabel6.BackColor = System.Drawing.Color.White
        Me.MetroLabel6.FontWeight = MetroFramework.MetroLabelWeight.Regular
        Me.MetroLabel6.ForeColor = System.Drawing.Color.SteelBlue
        Me.MetroLabel6.Location = New System.Drawing.Point(121, 233)
        Me.MetroLabel6.Name = "MetroLabel6"
        Me.MetroLabel6.Size = New System.Drawing.Size(33, 19)
        Me.MetroLabel6.TabIndex = 345346031
        Me.MetroLabel6.Text = "SIM"
        Me.MetroLabel6.UseCustomBackColor = True
        Me.MetroLabel6.UseCustomForeColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Enabled = False
        Me.Label6.Font = New System.Drawing.Font("Microsoft JhengHei Light", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(315, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(242, 136)
        Me.Label6.TabIndex = 545346199
        Me.Label6.Text = "2º Criar banco de dados"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.Enabled = False
        Me.Label7.Font = New System.Drawing.Font("Microsoft JhengHei Light", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(48, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(261, 136)
        Me.Label7.TabIndex = 545346201
        Me.Label7.Text = "1º Criar banco de Conexões"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Cursor = System.Windows.Forms.Cursors.PanSW
        Me.Label8.Enabled = False
        Me.Label8.Font = New System.Drawing.Font("Microsoft JhengHei Light", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(297, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(318, 25)
        Me.Label8.TabIndex = 545346203
        Me.Label8.Text = "Integrar com plataforma cloud"
        Me.Label8.Visible = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RichTextBox1.Location = New System.Drawing.Point(637, 146)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(70, 30)
        Me.RichTextBox1.TabIndex = 545346205
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RichTextBox2.Location = New System.Drawing.Point(169, 79)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(70, 30)
        Me.RichTextBox2.TabIndex = 545346206
        Me.RichTextBox2.Text = ""
        Me.RichTextBox2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Red
        Me.Label1.Cursor = System.Windows.Forms.Cursors.PanSW
        Me.Label1.Font = New System.Drawing.Font("Microsoft JhengHei Light", 25.0!, System.Drawing.FontStyle.Underline)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(76, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(793, 43)
        Me.Label1.TabIndex = 545346207
        Me.Label1.Text = "Parece que o SQL SERVER 2014 não está Instalado"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.PanSW
        Me.Label2.Enabled = False
        Me.Label2.Font = New System.Drawing.Font("Microsoft JhengHei Light", 12.0!, System.Drawing.FontStyle.Underline)
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(518, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 20)
        Me.Label2.TabIndex = 545346216
        Me.Label2.Text = "Gravar"
        Me.Label2.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Cursor = System.Windows.Forms.Cursors.PanSW
        Me.Label9.Enabled = False
        Me.Label9.Font = New System.Drawing.Font("Microsoft JhengHei Light", 12.0!, System.Drawing.FontStyle.Underline)
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(409, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 20)
        Me.Label9.TabIndex = 545346215
        Me.Label9.Text = "Testar"
        Me.Label9.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Cursor = System.Windows.Forms.Cursors.PanSW
        Me.Label5.Enabled = False
        Me.Label5.Font = New System.Drawing.Font("Microsoft JhengHei Light", 12.0!, System.Drawing.FontStyle.Underline)
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(314, 464)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.TabIndex = 545346219
        Me.Label5.Text = "Limpar"
        Me.Label5.Visible = False
        '
        'MetroLabel7
        '
        Me.MetroLabel7.AutoSize = True
        Me.MetroLabel7.BackColor = System.Drawing.Color.White
        Me.MetroLabel7.FontSize = MetroFramework.MetroLabelSize.Tall
        Me.MetroLabel7.FontWeight = MetroFramework.MetroLabelWeight.Regular
        Me.MetroLabel7.ForeColor = System.Drawing.Color.SteelBlue
        Me.MetroLabel7.Location = New System.Drawing.Point(89, 196)
        Me.MetroLabel7.Name = "MetroLabel7"
        Me.MetroLabel7.Size = New System.Drawing.Size(280, 25)
        Me.MetroLabel7.TabIndex = 545346223
        Me.MetroLabel7.Text = "Este computador é o SERVIDOR ?"
        Me.MetroLabel7.UseCustomBackColor = True
        Me.MetroLabel7.UseCustomForeColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.PanSW
        Me.Label3.Enabled = False
        Me.Label3.Font = New System.Drawing.Font("Microsoft JhengHei Light", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(178, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(187, 20)
        Me.Label3.TabIndex = 545346226
        Me.Label3.Text = "Inserir Configurações"
        Me.Label3.Visible = False
        '
        'btn_marcar_sqlserver_2014
        '
        Me.btn_marcar_sqlserver_2014.BackColor = System.Drawing.Color.Silver
        Me.btn_marcar_sqlserver_2014.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_marcar_sqlserver_2014.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_marcar_sqlserver_2014.Location = New System.Drawing.Point(816, 377)
        Me.btn_marcar_sqlserver_2014.Name = "btn_marcar_sqlserver_2014"
        Me.btn_marcar_sqlserver_2014.Size = New System.Drawing.Size(23, 26)
        Me.btn_marcar_sqlserver_2014.Style = MetroFramework.MetroColorStyle.Purple
        Me.btn_marcar_sqlserver_2014.TabIndex = 545346239
        Me.btn_marcar_sqlserver_2014.UseCustomBackColor = True
        Me.btn_marcar_sqlserver_2014.UseSelectable = True
        Me.btn_marcar_sqlserver_2014.Visible = False
        '
        'MetroLabel11
        '
        Me.MetroLabel11.AutoSize = True
        Me.MetroLabel11.BackColor = System.Drawing.Color.White
        Me.MetroLabel11.FontWeight = MetroFramework.MetroLabelWeight.Regular
        Me.MetroLabel11.ForeColor = System.Drawing.Color.SteelBlue
        Me.MetroLabel11.Location = New System.Drawing.Point(649, 383)
        Me.MetroLabel11.Name = "MetroLabel11"
        Me.MetroLabel11.Size = New System.Drawing.Size(41, 19)
        Me.MetroLabel11.TabIndex = 545346240
        Me.MetroLabel11.Text = "2014"
        Me.MetroLabel11.UseCustomBackColor = True
        Me.MetroLabel11.UseCustomForeColor = True
        Me.MetroLabel11.Visible = False
        '
        'btn_marcar_sqlserver_2019
        '
        Me.btn_marcar_sqlserver_2019.BackColor = System.Drawing.Color.Silver
        Me.btn_marcar_sqlserver_2019.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_marcar_sqlserver_2019.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_marcar_sqlserver_2019.Location = New System.Drawing.Point(8, 36)
        Me.btn_marcar_sqlserver_2019.Name = "btn_marcar_sqlserver_2019"
        Me.btn_marcar_sqlserver_2019.Size = New System.Drawing.Size(23, 26)
        Me.btn_marcar_sqlserver_2019.Style = MetroFramework.MetroColorStyle.Purple
        Me.btn_marcar_sqlserver_2019.TabIndex = 545346241
        Me.btn_marcar_sqlserver_2019.UseCustomBackColor = True
        Me.btn_marcar_sqlserver_2019.UseSelectable = True
        '
        'MetroLabel13
        '
        Me.MetroLabel13.AutoSize = True
        Me.MetroLabel13.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.MetroLabel13.FontWeight = MetroFramework.MetroLabelWeight.Bold
        Me.MetroLabel13.ForeColor = System.Drawing.Color.SteelBlue
        Me.MetroLabel13.Location = New System.Drawing.Point(32, 39)
        Me.MetroLabel13.Name = "MetroLabel13"
        Me.MetroLabel13.Size = New System.Drawing.Size(41, 19)
        Me.MetroLabel13.TabIndex = 545346242
        Me.MetroLabel13.Text = "2019"
        Me.MetroLabel13.UseCustomBackColor = True
        Me.MetroLabel13.UseCustomForeColor = True
        '
        'MetroPanel1
        '
        Me.MetroPanel1.BackColor = System.Drawing.Color.White
        Me.MetroPanel1.Controls.Add(Me.MetroTile6)
        Me.MetroPanel1.Controls.Add(Me.MetroTile4)
        Me.MetroPanel1.Controls.Add(Me.MetroLabel7)
        Me.MetroPanel1.Controls.Add(Me.MetroLabel6)
        Me.MetroPanel1.Controls.Add(Me.MetroLabel5)
        Me.MetroPanel1.Controls.Add(Me.MetroButton2)
        Me.MetroPanel1.Controls.Add(Me.MetroButton5)
        Me.MetroPanel1.HorizontalScrollbarBarColor = True
        Me.MetroPanel1.HorizontalScrollbarHighlightOnWheel = False
        Me.MetroPanel1.HorizontalScrollbarSize = 10
        Me.MetroPanel1.Location = New System.Drawing.Point(718, 91)
        Me.MetroPanel1.Name = "MetroPanel1"
        Me.MetroPanel1.Size = New System.Drawing.Size(10, 568)
        Me.MetroPanel1.TabIndex = 545346244
        Me.MetroPanel1.UseCustomBackColor = True
        Me.MetroPanel1.VerticalScrollbarBarColor = True
        Me.MetroPanel1.VerticalScrollbarHighlightOnWheel = False
        Me.MetroPanel1.VerticalScrollbarSize = 10
        '
        'MetroTile6
        '
        Me.MetroTile6.ActiveControl = Nothing
        Me.MetroTile6.BackColor = System.Drawing.Color.AliceBlue
        Me.MetroTile6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroTile6.ForeColor = System.Drawing.Color.Black
        Me.MetroTile6.Location = New System.Drawing.Point(80, 352)
        Me.MetroTile6.Name = "MetroTile6"
        Me.MetroTile6.Size = New System.Drawing.Size(80, 88)
        Me.MetroTile6.Style = MetroFramework.MetroColorStyle.White
        Me.MetroTile6.TabIndex = 545346232
        Me.MetroTile6.Text = "Voltar"
        Me.MetroTile6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroTile6.TileImage = CType(resources.GetObject("MetroTile6.TileImage"), System.Drawing.Image)
        Me.MetroTile6.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTile6.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.MetroTile6.UseCustomBackColor = True
        Me.MetroTile6.UseCustomForeColor = True
        Me.MetroTile6.UseSelectable = True
        Me.MetroTile6.UseStyleColors = True
        Me.MetroTile6.UseTileImage = True
        '
        'MetroTile4
        '
        Me.MetroTile4.ActiveControl = Nothing
        Me.MetroTile4.BackColor = System.Drawing.Color.AliceBlue
        Me.MetroTile4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroTile4.ForeColor = System.Drawing.Color.Black
        Me.MetroTile4.Location = New System.Drawing.Point(185, 352)
        Me.MetroTile4.Name = "MetroTile4"
        Me.MetroTile4.Size = New System.Drawing.Size(80, 88)
        Me.MetroTile4.Style = MetroFramework.MetroColorStyle.White
        Me.MetroTile4.TabIndex = 545346231
        Me.MetroTile4.Text = "Avançar"
        Me.MetroTile4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroTile4.TileImage = CType(resources.GetObject("MetroTile4.TileImage"), System.Drawing.Image)
        Me.MetroTile4.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTile4.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.MetroTile4.UseCustomBackColor = True
        Me.MetroTile4.UseCustomForeColor = True
        Me.MetroTile4.UseSelectable = True
        Me.MetroTile4.UseStyleColors = True
        Me.MetroTile4.UseTileImage = True
        '
        'MetroPanel2
        '
        Me.MetroPanel2.BackColor = System.Drawing.Color.White
        Me.MetroPanel2.Controls.Add(Me.MetroPanel4)
        Me.MetroPanel2.Controls.Add(Me.pictu_marcada_na_opcao)
        Me.MetroPanel2.Controls.Add(Me.pic_desmarcado)
        Me.MetroPanel2.Controls.Add(Me.MetroButton6)
        Me.MetroPanel2.Controls.Add(Me.MetroButton4)
        Me.MetroPanel2.Controls.Add(Me.Panel1)
        Me.MetroPanel2.Controls.Add(Me.btn_marcar_sqlserver_2014)
        Me.MetroPanel2.Controls.Add(Me.MetroLabel11)
        Me.MetroPanel2.Controls.Add(Me.MetroTile13)
        Me.MetroPanel2.Controls.Add(Me.MetroTile23)
        Me.MetroPanel2.Controls.Add(Me.MetroTile12)
        Me.MetroPanel2.Controls.Add(Me.MetroTile7)
        Me.MetroPanel2.Controls.Add(Me.MetroTile8)
        Me.MetroPanel2.HorizontalScrollbarBarColor = True
        Me.MetroPanel2.HorizontalScrollbarHighlightOnWheel = False
        Me.MetroPanel2.HorizontalScrollbarSize = 10
        Me.MetroPanel2.Location = New System.Drawing.Point(62, 97)
        Me.MetroPanel2.Name = "MetroPanel2"
        Me.MetroPanel2.Size = New System.Drawing.Size(10, 562)
        Me.MetroPanel2.TabIndex = 545346245
        Me.MetroPanel2.UseCustomBackColor = True
        Me.MetroPanel2.VerticalScrollbarBarColor = True
        Me.MetroPanel2.VerticalScrollbarHighlightOnWheel = False
        Me.MetroPanel2.VerticalScrollbarSize = 10
        '
        'MetroPanel4
        '
        Me.MetroPanel4.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MetroPanel4.Controls.Add(Me.lbl_legenda)
        Me.MetroPanel4.Controls.Add(Me.Label13)
        Me.MetroPanel4.HorizontalScrollbarBarColor = True
        Me.MetroPanel4.HorizontalScrollbarHighlightOnWheel = False
        Me.MetroPanel4.HorizontalScrollbarSize = 10
        Me.MetroPanel4.Location = New System.Drawing.Point(92, 176)
        Me.MetroPanel4.Name = "MetroPanel4"
        Me.MetroPanel4.Size = New System.Drawing.Size(637, 159)
        Me.MetroPanel4.TabIndex = 545346256
        Me.MetroPanel4.UseCustomBackColor = True
        Me.MetroPanel4.UseCustomForeColor = True
        Me.MetroPanel4.VerticalScrollbarBarColor = True
        Me.MetroPanel4.VerticalScrollbarHighlightOnWheel = False
        Me.MetroPanel4.VerticalScrollbarSize = 10
        Me.MetroPanel4.Visible = False
        '
        'lbl_legenda
        '
        Me.lbl_legenda.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lbl_legenda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_legenda.Font = New System.Drawing.Font("Nirmala UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_legenda.ForeColor = System.Drawing.Color.Black
        Me.lbl_legenda.Location = New System.Drawing.Point(7, 75)
        Me.lbl_legenda.Name = "lbl_legenda"
        Me.lbl_legenda.Size = New System.Drawing.Size(620, 40)
        Me.lbl_legenda.TabIndex = 545346259
        Me.lbl_legenda.Text = "Configurando sqlserver"
        Me.lbl_legenda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label13.Font = New System.Drawing.Font("Nirmala UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(1, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(641, 40)
        Me.Label13.TabIndex = 545346258
        Me.Label13.Text = "Configurando sqlserver"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MetroLabel2
        '
        Me.MetroLabel2.AutoSize = True
        Me.MetroLabel2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.MetroLabel2.FontWeight = MetroFramework.MetroLabelWeight.Bold
        Me.MetroLabel2.ForeColor = System.Drawing.Color.SteelBlue
        Me.MetroLabel2.Location = New System.Drawing.Point(112, 39)
        Me.MetroLabel2.Name = "MetroLabel2"
        Me.MetroLabel2.Size = New System.Drawing.Size(41, 19)
        Me.MetroLabel2.TabIndex = 545346258
        Me.MetroLabel2.Text = "2022"
        Me.MetroLabel2.UseCustomBackColor = True
        Me.MetroLabel2.UseCustomForeColor = True
        '
        'btn_marcar_sqlserver_2022
        '
        Me.btn_marcar_sqlserver_2022.BackColor = System.Drawing.Color.Silver
        Me.btn_marcar_sqlserver_2022.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_marcar_sqlserver_2022.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_marcar_sqlserver_2022.Location = New System.Drawing.Point(88, 36)
        Me.btn_marcar_sqlserver_2022.Name = "btn_marcar_sqlserver_2022"
        Me.btn_marcar_sqlserver_2022.Size = New System.Drawing.Size(23, 26)
        Me.btn_marcar_sqlserver_2022.Style = MetroFramework.MetroColorStyle.Purple
        Me.btn_marcar_sqlserver_2022.TabIndex = 545346257
        Me.btn_marcar_sqlserver_2022.UseCustomBackColor = True
        Me.btn_marcar_sqlserver_2022.UseSelectable = True
        '
        'MetroTile13
        '
        Me.MetroTile13.ActiveControl = Nothing
        Me.MetroTile13.BackColor = System.Drawing.Color.AliceBlue
        Me.MetroTile13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroTile13.ForeColor = System.Drawing.Color.Black
        Me.MetroTile13.Location = New System.Drawing.Point(563, 3)
        Me.MetroTile13.Name = "MetroTile13"
        Me.MetroTile13.Size = New System.Drawing.Size(80, 43)
        Me.MetroTile13.Style = MetroFramework.MetroColorStyle.White
        Me.MetroTile13.TabIndex = 545346255
        Me.MetroTile13.Text = "Avançar"
        Me.MetroTile13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroTile13.TileImage = CType(resources.GetObject("MetroTile13.TileImage"), System.Drawing.Image)
        Me.MetroTile13.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTile13.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.MetroTile13.UseCustomBackColor = True
        Me.MetroTile13.UseCustomForeColor = True
        Me.MetroTile13.UseSelectable = True
        Me.MetroTile13.UseStyleColors = True
        Me.MetroTile13.UseTileImage = True
        Me.MetroTile13.Visible = False
        '
        'MetroTile23
        '
        Me.MetroTile23.ActiveControl = Nothing
        Me.MetroTile23.BackColor = System.Drawing.Color.AliceBlue
        Me.MetroTile23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroTile23.ForeColor = System.Drawing.Color.Black
        Me.MetroTile23.Location = New System.Drawing.Point(649, 3)
        Me.MetroTile23.Name = "MetroTile23"
        Me.MetroTile23.Size = New System.Drawing.Size(80, 80)
        Me.MetroTile23.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroTile23.TabIndex = 545346254
        Me.MetroTile23.Text = "Duplicar"
        Me.MetroTile23.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroTile23.TileImage = CType(resources.GetObject("MetroTile23.TileImage"), System.Drawing.Image)
        Me.MetroTile23.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTile23.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.MetroTile23.UseCustomBackColor = True
        Me.MetroTile23.UseCustomForeColor = True
        Me.MetroTile23.UseSelectable = True
        Me.MetroTile23.UseTileImage = True
        Me.MetroTile23.Visible = False
        '
        'MetroTile12
        '
        Me.MetroTile12.ActiveControl = Nothing
        Me.MetroTile12.BackColor = System.Drawing.Color.AliceBlue
        Me.MetroTile12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroTile12.ForeColor = System.Drawing.Color.Black
        Me.MetroTile12.Location = New System.Drawing.Point(735, 3)
        Me.MetroTile12.Name = "MetroTile12"
        Me.MetroTile12.Size = New System.Drawing.Size(80, 43)
        Me.MetroTile12.Style = MetroFramework.MetroColorStyle.White
        Me.MetroTile12.TabIndex = 545346253
        Me.MetroTile12.Text = "Avançar"
        Me.MetroTile12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroTile12.TileImage = CType(resources.GetObject("MetroTile12.TileImage"), System.Drawing.Image)
        Me.MetroTile12.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTile12.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.MetroTile12.UseCustomBackColor = True
        Me.MetroTile12.UseCustomForeColor = True
        Me.MetroTile12.UseSelectable = True
        Me.MetroTile12.UseStyleColors = True
        Me.MetroTile12.UseTileImage = True
        Me.MetroTile12.Visible = False
        '
        'MetroTile7
        '
        Me.MetroTile7.ActiveControl = Nothing
        Me.MetroTile7.BackColor = System.Drawing.Color.AliceBlue
        Me.MetroTile7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroTile7.ForeColor = System.Drawing.Color.Black
        Me.MetroTile7.Location = New System.Drawing.Point(92, 352)
        Me.MetroTile7.Name = "MetroTile7"
        Me.MetroTile7.Size = New System.Drawing.Size(80, 87)
        Me.MetroTile7.Style = MetroFramework.MetroColorStyle.White
        Me.MetroTile7.TabIndex = 545346244
        Me.MetroTile7.Text = "Voltar"
        Me.MetroTile7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroTile7.TileImage = CType(resources.GetObject("MetroTile7.TileImage"), System.Drawing.Image)
        Me.MetroTile7.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTile7.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.MetroTile7.UseCustomBackColor = True
        Me.MetroTile7.UseCustomForeColor = True
        Me.MetroTile7.UseSelectable = True
        Me.MetroTile7.UseStyleColors = True
        Me.MetroTile7.UseTileImage = True
        '
        'MetroTile8
        '
        Me.MetroTile8.ActiveControl = Nothing
        Me.MetroTile8.BackColor = System.Drawing.Color.AliceBlue
        Me.MetroTile8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroTile8.ForeColor = System.Drawing.Color.Black
        Me.MetroTile8.Location = New System.Drawing.Point(192, 352)
        Me.MetroTile8.Name = "MetroTile8"
        Me.MetroTile8.Size = New System.Drawing.Size(80, 87)
        Me.MetroTile8.Style = MetroFramework.MetroColorStyle.White
        Me.MetroTile8.TabIndex = 545346243
        Me.MetroTile8.Text = "Avançar"
        Me.MetroTile8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroTile8.TileImage = CType(resources.GetObject("MetroTile8.TileImage"), System.Drawing.Image)
        Me.MetroTile8.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTile8.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.MetroTile8.UseCustomBackColor = True
        Me.MetroTile8.UseCustomForeColor = True
        Me.MetroTile8.UseSelectable = True
        Me.MetroTile8.UseStyleColors = True
        Me.MetroTile8.UseTileImage = True
        Me.MetroTile8.Visible = False
        '
        'MetroPanel3
        '
        Me.MetroPanel3.BackColor = System.Drawing.Color.White
        Me.MetroPanel3.Controls.Add(Me.lbl_leganda_comando)
        Me.MetroPanel3.Controls.Add(Me.Label6)
        Me.MetroPanel3.Controls.Add(Me.MetroRadioButton4)
        Me.MetroPanel3.Controls.Add(Me.MetroRadioButton3)
        Me.MetroPanel3.Controls.Add(Me.Label7)
        Me.MetroPanel3.Controls.Add(Me.MetroCheckBox1)
        Me.MetroPanel3.Controls.Add(Me.MetroTile10)
        Me.MetroPanel3.Controls.Add(Me.MetroTile9)
        Me.MetroPanel3.Controls.Add(Me.btn_concluir_instalacao)
        Me.MetroPanel3.Controls.Add(Me.MetroGrid1)
        Me.MetroPanel3.Controls.Add(Me.Label1)
        Me.MetroPanel3.Controls.Add(Me.MetroButton13)
        Me.MetroPanel3.Controls.Add(Me.MetroButton9)
        Me.MetroPanel3.Controls.Add(Me.Label3)
        Me.MetroPanel3.Controls.Add(Me.Label5)
        Me.MetroPanel3.Controls.Add(Me.MetroTile5)
        Me.MetroPanel3.Controls.Add(Me.MetroButton1)
        Me.MetroPanel3.Controls.Add(Me.RichTextBox1)
        Me.MetroPanel3.Controls.Add(Me.Label2)
        Me.MetroPanel3.Controls.Add(Me.RichTextBox2)
        Me.MetroPanel3.Controls.Add(Me.MetroButton3)
        Me.MetroPanel3.Controls.Add(Me.Label9)
        Me.MetroPanel3.Controls.Add(Me.MetroTile3)
        Me.MetroPanel3.Controls.Add(Me.Label8)
        Me.MetroPanel3.Controls.Add(Me.MetroButton12)
        Me.MetroPanel3.HorizontalScrollbarBarColor = True
        Me.MetroPanel3.HorizontalScrollbarHighlightOnWheel = False
        Me.MetroPanel3.HorizontalScrollbarSize = 10
        Me.MetroPanel3.Location = New System.Drawing.Point(95, 92)
        Me.MetroPanel3.Name = "MetroPanel3"
        Me.MetroPanel3.Size = New System.Drawing.Size(10, 567)
        Me.MetroPanel3.TabIndex = 545346246
        Me.MetroPanel3.UseCustomBackColor = True
        Me.MetroPanel3.VerticalScrollbarBarColor = True
        Me.MetroPanel3.VerticalScrollbarHighlightOnWheel = False
        Me.MetroPanel3.VerticalScrollbarSize = 10
        '
        'lbl_leganda_comando
        '
        Me.lbl_leganda_comando.BackColor = System.Drawing.Color.White
        Me.lbl_leganda_comando.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_leganda_comando.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_leganda_comando.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.lbl_leganda_comando.Location = New System.Drawing.Point(3, -2)
        Me.lbl_leganda_comando.Name = "lbl_leganda_comando"
        Me.lbl_leganda_comando.Size = New System.Drawing.Size(1145, 83)
        Me.lbl_leganda_comando.TabIndex = 545346703
        Me.lbl_leganda_comando.Text = "Aguardando comando..."
        Me.lbl_leganda_comando.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MetroRadioButton4
        '
        Me.MetroRadioButton4.AutoSize = True
        Me.MetroRadioButton4.FontSize = MetroFramework.MetroCheckBoxSize.Tall
        Me.MetroRadioButton4.ForeColor = System.Drawing.Color.Red
        Me.MetroRadioButton4.Location = New System.Drawing.Point(129, 79)
        Me.MetroRadioButton4.Name = "MetroRadioButton4"
        Me.MetroRadioButton4.Size = New System.Drawing.Size(345, 25)
        Me.MetroRadioButton4.TabIndex = 545346257
        Me.MetroRadioButton4.Text = "Substituir banco atual (Modo avançado)"
        Me.MetroRadioButton4.UseCustomForeColor = True
        Me.MetroRadioButton4.UseSelectable = True
        Me.MetroRadioButton4.Visible = False
        '
        'MetroRadioButton3
        '
        Me.MetroRadioButton3.AutoSize = True
        Me.MetroRadioButton3.FontSize = MetroFramework.MetroCheckBoxSize.Tall
        Me.MetroRadioButton3.ForeColor = System.Drawing.Color.Red
        Me.MetroRadioButton3.Location = New System.Drawing.Point(129, 47)
        Me.MetroRadioButton3.Name = "MetroRadioButton3"
        Me.MetroRadioButton3.Size = New System.Drawing.Size(354, 25)
        Me.MetroRadioButton3.TabIndex = 545346256
        Me.MetroRadioButton3.Text = "Substituir banco atual (Usar WITH MOVE)"
        Me.MetroRadioButton3.UseCustomForeColor = True
        Me.MetroRadioButton3.UseSelectable = True
        Me.MetroRadioButton3.Visible = False
        '
        'MetroCheckBox1
        '
        Me.MetroCheckBox1.AutoSize = True
        Me.MetroCheckBox1.Location = New System.Drawing.Point(433, 469)
        Me.MetroCheckBox1.Name = "MetroCheckBox1"
        Me.MetroCheckBox1.Size = New System.Drawing.Size(169, 15)
        Me.MetroCheckBox1.TabIndex = 545346250
        Me.MetroCheckBox1.Text = "Sistema operação de 32 bits"
        Me.MetroCheckBox1.UseSelectable = True
        Me.MetroCheckBox1.Visible = False
        '
        'MetroTile10
        '
        Me.MetroTile10.ActiveControl = Nothing
        Me.MetroTile10.BackColor = System.Drawing.Color.AliceBlue
        Me.MetroTile10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroTile10.ForeColor = System.Drawing.Color.Black
        Me.MetroTile10.Location = New System.Drawing.Point(164, 350)
        Me.MetroTile10.Name = "MetroTile10"
        Me.MetroTile10.Size = New System.Drawing.Size(80, 88)
        Me.MetroTile10.Style = MetroFramework.MetroColorStyle.White
        Me.MetroTile10.TabIndex = 545346246
        Me.MetroTile10.Text = "Cancelar"
        Me.MetroTile10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroTile10.TileImage = CType(resources.GetObject("MetroTile10.TileImage"), System.Drawing.Image)
        Me.MetroTile10.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTile10.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.MetroTile10.UseCustomBackColor = True
        Me.MetroTile10.UseCustomForeColor = True
        Me.MetroTile10.UseSelectable = True
        Me.MetroTile10.UseStyleColors = True
        Me.MetroTile10.UseTileImage = True
        '
        'MetroTile9
        '
        Me.MetroTile9.ActiveControl = Nothing
        Me.MetroTile9.BackColor = System.Drawing.Color.AliceBlue
        Me.MetroTile9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroTile9.ForeColor = System.Drawing.Color.Black
        Me.MetroTile9.Location = New System.Drawing.Point(42, 350)
        Me.MetroTile9.Name = "MetroTile9"
        Me.MetroTile9.Size = New System.Drawing.Size(80, 88)
        Me.MetroTile9.Style = MetroFramework.MetroColorStyle.White
        Me.MetroTile9.TabIndex = 545346245
        Me.MetroTile9.Text = "Voltar"
        Me.MetroTile9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroTile9.TileImage = CType(resources.GetObject("MetroTile9.TileImage"), System.Drawing.Image)
        Me.MetroTile9.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTile9.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.MetroTile9.UseCustomBackColor = True
        Me.MetroTile9.UseCustomForeColor = True
        Me.MetroTile9.UseSelectable = True
        Me.MetroTile9.UseStyleColors = True
        Me.MetroTile9.UseTileImage = True
        '
        'btn_concluir_instalacao
        '
        Me.btn_concluir_instalacao.ActiveControl = Nothing
        Me.btn_concluir_instalacao.BackColor = System.Drawing.Color.White
        Me.btn_concluir_instalacao.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_concluir_instalacao.ForeColor = System.Drawing.Color.Black
        Me.btn_concluir_instalacao.Location = New System.Drawing.Point(271, 350)
        Me.btn_concluir_instalacao.Name = "btn_concluir_instalacao"
        Me.btn_concluir_instalacao.Size = New System.Drawing.Size(164, 88)
        Me.btn_concluir_instalacao.Style = MetroFramework.MetroColorStyle.White
        Me.btn_concluir_instalacao.TabIndex = 545346230
        Me.btn_concluir_instalacao.Text = "Concluir Instalação"
        Me.btn_concluir_instalacao.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_concluir_instalacao.TileImage = CType(resources.GetObject("btn_concluir_instalacao.TileImage"), System.Drawing.Image)
        Me.btn_concluir_instalacao.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_concluir_instalacao.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.btn_concluir_instalacao.UseCustomBackColor = True
        Me.btn_concluir_instalacao.UseCustomForeColor = True
        Me.btn_concluir_instalacao.UseSelectable = True
        Me.btn_concluir_instalacao.UseTileImage = True
        Me.btn_concluir_instalacao.Visible = False
        '
        'MetroButton13
        '
        Me.MetroButton13.BackColor = System.Drawing.Color.SteelBlue
        Me.MetroButton13.BackgroundImage = CType(resources.GetObject("MetroButton13.BackgroundImage"), System.Drawing.Image)
        Me.MetroButton13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MetroButton13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroButton13.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton13.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.MetroButton13.Location = New System.Drawing.Point(376, 76)
        Me.MetroButton13.Name = "MetroButton13"
        Me.MetroButton13.Size = New System.Drawing.Size(19, 22)
        Me.MetroButton13.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroButton13.TabIndex = 545346225
        Me.MetroButton13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroButton13.UseSelectable = True
        Me.MetroButton13.UseStyleColors = True
        Me.MetroButton13.Visible = False
        '
        'MetroButton9
        '
        Me.MetroButton9.BackColor = System.Drawing.Color.SteelBlue
        Me.MetroButton9.BackgroundImage = CType(resources.GetObject("MetroButton9.BackgroundImage"), System.Drawing.Image)
        Me.MetroButton9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MetroButton9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroButton9.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton9.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.MetroButton9.Location = New System.Drawing.Point(380, 464)
        Me.MetroButton9.Name = "MetroButton9"
        Me.MetroButton9.Size = New System.Drawing.Size(22, 22)
        Me.MetroButton9.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroButton9.TabIndex = 545346218
        Me.MetroButton9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroButton9.UseSelectable = True
        Me.MetroButton9.UseStyleColors = True
        Me.MetroButton9.Visible = False
        '
        'MetroTile5
        '
        Me.MetroTile5.ActiveControl = Nothing
        Me.MetroTile5.BackColor = System.Drawing.Color.Silver
        Me.MetroTile5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroTile5.Location = New System.Drawing.Point(415, 50)
        Me.MetroTile5.Name = "MetroTile5"
        Me.MetroTile5.Size = New System.Drawing.Size(153, 59)
        Me.MetroTile5.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroTile5.TabIndex = 345346040
        Me.MetroTile5.Text = "Limpar Config"
        Me.MetroTile5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroTile5.TileImage = CType(resources.GetObject("MetroTile5.TileImage"), System.Drawing.Image)
        Me.MetroTile5.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTile5.TileTextFontSize = MetroFramework.MetroTileTextSize.Tall
        Me.MetroTile5.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.MetroTile5.UseSelectable = True
        Me.MetroTile5.UseTileImage = True
        Me.MetroTile5.Visible = False
        '
        'MetroButton1
        '
        Me.MetroButton1.BackColor = System.Drawing.Color.SteelBlue
        Me.MetroButton1.BackgroundImage = CType(resources.GetObject("MetroButton1.BackgroundImage"), System.Drawing.Image)
        Me.MetroButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MetroButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroButton1.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.MetroButton1.Location = New System.Drawing.Point(583, 77)
        Me.MetroButton1.Name = "MetroButton1"
        Me.MetroButton1.Size = New System.Drawing.Size(19, 22)
        Me.MetroButton1.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroButton1.TabIndex = 545346217
        Me.MetroButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroButton1.UseSelectable = True
        Me.MetroButton1.UseStyleColors = True
        Me.MetroButton1.Visible = False
        '
        'MetroButton3
        '
        Me.MetroButton3.BackColor = System.Drawing.Color.SteelBlue
        Me.MetroButton3.BackgroundImage = CType(resources.GetObject("MetroButton3.BackgroundImage"), System.Drawing.Image)
        Me.MetroButton3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MetroButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroButton3.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton3.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.MetroButton3.Location = New System.Drawing.Point(467, 77)
        Me.MetroButton3.Name = "MetroButton3"
        Me.MetroButton3.Size = New System.Drawing.Size(19, 22)
        Me.MetroButton3.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroButton3.TabIndex = 545346214
        Me.MetroButton3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroButton3.UseSelectable = True
        Me.MetroButton3.UseStyleColors = True
        Me.MetroButton3.Visible = False
        '
        'MetroTile3
        '
        Me.MetroTile3.ActiveControl = Nothing
        Me.MetroTile3.BackColor = System.Drawing.Color.Silver
        Me.MetroTile3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroTile3.Location = New System.Drawing.Point(248, 51)
        Me.MetroTile3.Name = "MetroTile3"
        Me.MetroTile3.Size = New System.Drawing.Size(162, 59)
        Me.MetroTile3.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroTile3.TabIndex = 345346038
        Me.MetroTile3.Text = "Inserir Config"
        Me.MetroTile3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroTile3.TileImage = CType(resources.GetObject("MetroTile3.TileImage"), System.Drawing.Image)
        Me.MetroTile3.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTile3.TileTextFontSize = MetroFramework.MetroTileTextSize.Tall
        Me.MetroTile3.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.MetroTile3.UseSelectable = True
        Me.MetroTile3.UseTileImage = True
        Me.MetroTile3.Visible = False
        '
        'MetroButton12
        '
        Me.MetroButton12.BackColor = System.Drawing.Color.SteelBlue
        Me.MetroButton12.BackgroundImage = CType(resources.GetObject("MetroButton12.BackgroundImage"), System.Drawing.Image)
        Me.MetroButton12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MetroButton12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroButton12.FontSize = MetroFramework.MetroButtonSize.Medium
        Me.MetroButton12.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.MetroButton12.Location = New System.Drawing.Point(621, 111)
        Me.MetroButton12.Name = "MetroButton12"
        Me.MetroButton12.Size = New System.Drawing.Size(32, 34)
        Me.MetroButton12.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroButton12.TabIndex = 545346202
        Me.MetroButton12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroButton12.UseSelectable = True
        Me.MetroButton12.UseStyleColors = True
        Me.MetroButton12.Visible = False
        '
        'MetroCheckBox2
        '
        Me.MetroCheckBox2.AutoSize = True
        Me.MetroCheckBox2.FontSize = MetroFramework.MetroCheckBoxSize.Medium
        Me.MetroCheckBox2.FontWeight = MetroFramework.MetroCheckBoxWeight.Light
        Me.MetroCheckBox2.Location = New System.Drawing.Point(526, 29)
        Me.MetroCheckBox2.Name = "MetroCheckBox2"
        Me.MetroCheckBox2.Size = New System.Drawing.Size(242, 19)
        Me.MetroCheckBox2.TabIndex = 545346257
        Me.MetroCheckBox2.Text = "Usar versão antiga do sqlerver (2014)"
        Me.MetroCheckBox2.UseSelectable = True
        Me.MetroCheckBox2.Visible = False
        '
        'MetroRadioButton1
        '
        Me.MetroRadioButton1.AutoSize = True
        Me.MetroRadioButton1.FontSize = MetroFramework.MetroCheckBoxSize.Tall
        Me.MetroRadioButton1.Location = New System.Drawing.Point(741, 12)
        Me.MetroRadioButton1.Name = "MetroRadioButton1"
        Me.MetroRadioButton1.Size = New System.Drawing.Size(287, 25)
        Me.MetroRadioButton1.TabIndex = 545346253
        Me.MetroRadioButton1.Text = "Vou Restaurar o banco de dados"
        Me.MetroRadioButton1.UseSelectable = True
        Me.MetroRadioButton1.Visible = False
        '
        'MetroLabel15
        '
        Me.MetroLabel15.AutoSize = True
        Me.MetroLabel15.Location = New System.Drawing.Point(488, 469)
        Me.MetroLabel15.Name = "MetroLabel15"
        Me.MetroLabel15.Size = New System.Drawing.Size(88, 19)
        Me.MetroLabel15.TabIndex = 545346249
        Me.MetroLabel15.Text = "MetroLabel15"
        Me.MetroLabel15.Visible = False
        '
        'ip_ou_nome_servidor
        '
        Me.ip_ou_nome_servidor.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ip_ou_nome_servidor.CustomButton.AllowDrop = True
        Me.ip_ou_nome_servidor.CustomButton.AutoEllipsis = True
        Me.ip_ou_nome_servidor.CustomButton.Image = Nothing
        Me.ip_ou_nome_servidor.CustomButton.Location = New System.Drawing.Point(20, 2)
        Me.ip_ou_nome_servidor.CustomButton.Name = ""
        Me.ip_ou_nome_servidor.CustomButton.Size = New System.Drawing.Size(25, 25)
        Me.ip_ou_nome_servidor.CustomButton.Style = MetroFramework.MetroColorStyle.Blue
        Me.ip_ou_nome_servidor.CustomButton.TabIndex = 1
        Me.ip_ou_nome_servidor.CustomButton.Theme = MetroFramework.MetroThemeStyle.Light
        Me.ip_ou_nome_servidor.CustomButton.UseSelectable = True
        Me.ip_ou_nome_servidor.CustomButton.Visible = False
        Me.ip_ou_nome_servidor.DisplayIcon = True
        Me.ip_ou_nome_servidor.FontSize = MetroFramework.MetroTextBoxSize.Tall
        Me.ip_ou_nome_servidor.ForeColor = System.Drawing.Color.Black
        Me.ip_ou_nome_servidor.IconRight = True
        Me.ip_ou_nome_servidor.Lines = New String(-1) {}
        Me.ip_ou_nome_servidor.Location = New System.Drawing.Point(368, 85)
        Me.ip_ou_nome_servidor.MaxLength = 100
        Me.ip_ou_nome_servidor.Name = "ip_ou_nome_servidor"
        Me.ip_ou_nome_servidor.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ip_ou_nome_servidor.PromptText = "CNPJ da Empresa"
        Me.ip_ou_nome_servidor.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ip_ou_nome_servidor.SelectedText = ""
        Me.ip_ou_nome_servidor.SelectionLength = 0
        Me.ip_ou_nome_servidor.SelectionStart = 0
        Me.ip_ou_nome_servidor.ShortcutsEnabled = True
        Me.ip_ou_nome_servidor.Size = New System.Drawing.Size(48, 30)
        Me.ip_ou_nome_servidor.Style = MetroFramework.MetroColorStyle.Orange
        Me.ip_ou_nome_servidor.TabIndex = 545346233
        Me.ip_ou_nome_servidor.UseCustomBackColor = True
        Me.ip_ou_nome_servidor.UseCustomForeColor = True
        Me.ip_ou_nome_servidor.UseSelectable = True
        Me.ip_ou_nome_servidor.Visible = False
        Me.ip_ou_nome_servidor.WaterMark = "CNPJ da Empresa"
        Me.ip_ou_nome_servidor.WaterMarkColor = System.Drawing.Color.Gray
        Me.ip_ou_nome_servidor.WaterMarkFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Pixel)
        '
        'MetroPanel5
        '
        Me.MetroPanel5.BackColor = System.Drawing.Color.White
        Me.MetroPanel5.Controls.Add(Me.Label25)
        Me.MetroPanel5.Controls.Add(Me.Label16)
        Me.MetroPanel5.Controls.Add(Me.pnl_servidor)
        Me.MetroPanel5.Controls.Add(Me.PictureBox1)
        Me.MetroPanel5.Controls.Add(Me.DataGridView1)
        Me.MetroPanel5.Controls.Add(Me.rd_terminal)
        Me.MetroPanel5.Controls.Add(Me.rd_servidor)
        Me.MetroPanel5.Controls.Add(Me.MetroTile2)
        Me.MetroPanel5.Controls.Add(Me.ip_ou_nome_servidor)
        Me.MetroPanel5.Controls.Add(Me.Label18)
        Me.MetroPanel5.HorizontalScrollbarBarColor = True
        Me.MetroPanel5.HorizontalScrollbarHighlightOnWheel = False
        Me.MetroPanel5.HorizontalScrollbarSize = 10
        Me.MetroPanel5.Location = New System.Drawing.Point(11, 91)
        Me.MetroPanel5.Name = "MetroPanel5"
        Me.MetroPanel5.Size = New System.Drawing.Size(1206, 584)
        Me.MetroPanel5.TabIndex = 545346248
        Me.MetroPanel5.UseCustomBackColor = True
        Me.MetroPanel5.VerticalScrollbarBarColor = True
        Me.MetroPanel5.VerticalScrollbarHighlightOnWheel = False
        Me.MetroPanel5.VerticalScrollbarSize = 10
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(110, 396)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 21)
        Me.Label25.TabIndex = 545347207
        Me.Label25.Text = "Refresh"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(10, 4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(296, 28)
        Me.Label16.TabIndex = 545347206
        Me.Label16.Text = "CONFIGURAÇÕES NECESSÁRIAS"
        '
        'pnl_servidor
        '
        Me.pnl_servidor.Controls.Add(Me.btn_conectar_servidor)
        Me.pnl_servidor.Controls.Add(Me.Label23)
        Me.pnl_servidor.Controls.Add(Me.Label22)
        Me.pnl_servidor.Controls.Add(Me.Label21)
        Me.pnl_servidor.Controls.Add(Me.Button5)
        Me.pnl_servidor.Controls.Add(Me.MetroCheckBox2)
        Me.pnl_servidor.Controls.Add(Me.Label20)
        Me.pnl_servidor.Controls.Add(Me.txt_nome_do_banco_de_dados)
        Me.pnl_servidor.Controls.Add(Me.tx_cnpj_do_cliente)
        Me.pnl_servidor.Controls.Add(Me.Label14)
        Me.pnl_servidor.Controls.Add(Me.Label10)
        Me.pnl_servidor.Controls.Add(Me.Label15)
        Me.pnl_servidor.Controls.Add(Me.txt_nome_fantasia)
        Me.pnl_servidor.Location = New System.Drawing.Point(190, 369)
        Me.pnl_servidor.Name = "pnl_servidor"
        Me.pnl_servidor.Size = New System.Drawing.Size(915, 196)
        Me.pnl_servidor.TabIndex = 545346744
        '
        'btn_conectar_servidor
        '
        Me.btn_conectar_servidor.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btn_conectar_servidor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_conectar_servidor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_conectar_servidor.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btn_conectar_servidor.FlatAppearance.BorderSize = 0
        Me.btn_conectar_servidor.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_conectar_servidor.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_conectar_servidor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_conectar_servidor.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.btn_conectar_servidor.ForeColor = System.Drawing.Color.White
        Me.btn_conectar_servidor.Image = CType(resources.GetObject("btn_conectar_servidor.Image"), System.Drawing.Image)
        Me.btn_conectar_servidor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_conectar_servidor.Location = New System.Drawing.Point(774, 143)
        Me.btn_conectar_servidor.Name = "btn_conectar_servidor"
        Me.btn_conectar_servidor.Size = New System.Drawing.Size(141, 46)
        Me.btn_conectar_servidor.TabIndex = 545347246
        Me.btn_conectar_servidor.Text = "Conectar"
        Me.btn_conectar_servidor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_conectar_servidor.UseVisualStyleBackColor = False
        Me.btn_conectar_servidor.Visible = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Italic)
        Me.Label23.ForeColor = System.Drawing.Color.Gray
        Me.Label23.Location = New System.Drawing.Point(343, 159)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(425, 27)
        Me.Label23.TabIndex = 545347245
        Me.Label23.Text = "Digite o nome do banco de dados"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Italic)
        Me.Label22.ForeColor = System.Drawing.Color.Gray
        Me.Label22.Location = New System.Drawing.Point(23, 159)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(295, 27)
        Me.Label22.TabIndex = 545347244
        Me.Label22.Text = "Digite o cnpj"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Italic)
        Me.Label21.ForeColor = System.Drawing.Color.Gray
        Me.Label21.Location = New System.Drawing.Point(25, 94)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(293, 27)
        Me.Label21.TabIndex = 545347243
        Me.Label21.Text = "Digite o nome fantasia"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Century Gothic", 15.0!)
        Me.Button5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(11, 24)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(5, 168)
        Me.Button5.TabIndex = 545347206
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(17, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(336, 28)
        Me.Label20.TabIndex = 545347207
        Me.Label20.Text = "CONFIGURAÇÃO BANCO DE ADOS"
        '
        'txt_nome_do_banco_de_dados
        '
        Me.txt_nome_do_banco_de_dados.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.txt_nome_do_banco_de_dados.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_nome_do_banco_de_dados.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.txt_nome_do_banco_de_dados.Location = New System.Drawing.Point(335, 157)
        Me.txt_nome_do_banco_de_dados.Name = "txt_nome_do_banco_de_dados"
        Me.txt_nome_do_banco_de_dados.Size = New System.Drawing.Size(433, 32)
        Me.txt_nome_do_banco_de_dados.TabIndex = 545346747
        '
        'tx_cnpj_do_cliente
        '
        Me.tx_cnpj_do_cliente.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.tx_cnpj_do_cliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tx_cnpj_do_cliente.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.tx_cnpj_do_cliente.Location = New System.Drawing.Point(22, 157)
        Me.tx_cnpj_do_cliente.Name = "tx_cnpj_do_cliente"
        Me.tx_cnpj_do_cliente.Size = New System.Drawing.Size(307, 32)
        Me.tx_cnpj_do_cliente.TabIndex = 545346747
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(19, 131)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(309, 24)
        Me.Label14.TabIndex = 545346745
        Me.Label14.Text = "Cnpj do Cliente (somente números)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(23, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 24)
        Me.Label10.TabIndex = 545346748
        Me.Label10.Text = "Nome Fantasia"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(331, 131)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(231, 24)
        Me.Label15.TabIndex = 545346746
        Me.Label15.Text = "Nome do banco de dados"
        '
        'txt_nome_fantasia
        '
        Me.txt_nome_fantasia.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.txt_nome_fantasia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_nome_fantasia.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.txt_nome_fantasia.Location = New System.Drawing.Point(22, 91)
        Me.txt_nome_fantasia.Name = "txt_nome_fantasia"
        Me.txt_nome_fantasia.Size = New System.Drawing.Size(307, 32)
        Me.txt_nome_fantasia.TabIndex = 545346749
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(336, 89)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(39, 48)
        Me.PictureBox1.TabIndex = 545346746
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.ColumnHeadersHeight = 30
        Me.DataGridView1.ColumnHeadersVisible = False
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7, Me.Column8})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(11, 35)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 45
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1167, 305)
        Me.DataGridView1.TabIndex = 545346741
        '
        'Column6
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column6.HeaderText = "CONFIGURAÇÕES NECESSÁRIAS"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 570
        '
        'Column7
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.White
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column7.HeaderText = "ESTADO"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 160
        '
        'Column8
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(10, 5, 10, 5)
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.White
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column8.HeaderText = "AÇÃO"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Text = "Configurar"
        Me.Column8.ToolTipText = "Executa ajuste da configuração selecionada"
        Me.Column8.Width = 180
        '
        'rd_terminal
        '
        Me.rd_terminal.AutoSize = True
        Me.rd_terminal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rd_terminal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd_terminal.ForeColor = System.Drawing.Color.Black
        Me.rd_terminal.Location = New System.Drawing.Point(22, 509)
        Me.rd_terminal.Name = "rd_terminal"
        Me.rd_terminal.Size = New System.Drawing.Size(102, 25)
        Me.rd_terminal.TabIndex = 545346745
        Me.rd_terminal.TabStop = True
        Me.rd_terminal.Text = "TERMINAL"
        Me.rd_terminal.UseVisualStyleBackColor = True
        '
        'rd_servidor
        '
        Me.rd_servidor.AutoSize = True
        Me.rd_servidor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rd_servidor.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd_servidor.ForeColor = System.Drawing.Color.Black
        Me.rd_servidor.Location = New System.Drawing.Point(22, 474)
        Me.rd_servidor.Name = "rd_servidor"
        Me.rd_servidor.Size = New System.Drawing.Size(102, 25)
        Me.rd_servidor.TabIndex = 545346744
        Me.rd_servidor.TabStop = True
        Me.rd_servidor.Text = "SERVIDOR"
        Me.rd_servidor.UseVisualStyleBackColor = True
        '
        'MetroTile2
        '
        Me.MetroTile2.ActiveControl = Nothing
        Me.MetroTile2.BackColor = System.Drawing.Color.AliceBlue
        Me.MetroTile2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroTile2.ForeColor = System.Drawing.Color.Black
        Me.MetroTile2.Location = New System.Drawing.Point(1111, 495)
        Me.MetroTile2.Name = "MetroTile2"
        Me.MetroTile2.Size = New System.Drawing.Size(80, 88)
        Me.MetroTile2.Style = MetroFramework.MetroColorStyle.White
        Me.MetroTile2.TabIndex = 545346230
        Me.MetroTile2.Text = "Avançar"
        Me.MetroTile2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MetroTile2.TileImage = CType(resources.GetObject("MetroTile2.TileImage"), System.Drawing.Image)
        Me.MetroTile2.TileImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTile2.TileTextFontWeight = MetroFramework.MetroTileTextWeight.Regular
        Me.MetroTile2.UseCustomBackColor = True
        Me.MetroTile2.UseCustomForeColor = True
        Me.MetroTile2.UseSelectable = True
        Me.MetroTile2.UseStyleColors = True
        Me.MetroTile2.UseTileImage = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(17, 431)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(167, 28)
        Me.Label18.TabIndex = 545347203
        Me.Label18.Text = "CONFIGURAÇÃO"
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1237, 54)
        Me.Label4.TabIndex = 545346254
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Font = New System.Drawing.Font("Nirmala UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(20, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(223, 20)
        Me.Label11.TabIndex = 545346256
        Me.Label11.Text = "Atualizações / Instalação"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label12.Font = New System.Drawing.Font("Nirmala UI", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(16, -8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1045, 45)
        Me.Label12.TabIndex = 545346257
        Me.Label12.Text = "Allerel Sistemas Gestor"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MetroLabel4
        '
        Me.MetroLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.MetroLabel4.FontSize = MetroFramework.MetroLabelSize.Tall
        Me.MetroLabel4.FontWeight = MetroFramework.MetroLabelWeight.Bold
        Me.MetroLabel4.ForeColor = System.Drawing.Color.Black
        Me.MetroLabel4.Location = New System.Drawing.Point(29, 36)
        Me.MetroLabel4.Name = "MetroLabel4"
        Me.MetroLabel4.Size = New System.Drawing.Size(1200, 5)
        Me.MetroLabel4.Style = MetroFramework.MetroColorStyle.Blue
        Me.MetroLabel4.TabIndex = 545346701
        Me.MetroLabel4.UseCustomBackColor = True
        Me.MetroLabel4.UseCustomForeColor = True
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(542, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(309, 34)
        Me.Button1.TabIndex = 545346703
        Me.Button1.Text = "Verificar novamente as configurações"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lbl_legenda_mostrar
        '
        Me.lbl_legenda_mostrar.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lbl_legenda_mostrar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_legenda_mostrar.Font = New System.Drawing.Font("Segoe UI", 40.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_legenda_mostrar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.lbl_legenda_mostrar.Location = New System.Drawing.Point(10, 58)
        Me.lbl_legenda_mostrar.Name = "lbl_legenda_mostrar"
        Me.lbl_legenda_mostrar.Size = New System.Drawing.Size(1207, 241)
        Me.lbl_legenda_mostrar.TabIndex = 545346702
        Me.lbl_legenda_mostrar.Text = "Selecione Servidor ou Terminal"
        Me.lbl_legenda_mostrar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_fehcar
        '
        Me.btn_fehcar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_fehcar.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_fehcar.BackgroundImage = CType(resources.GetObject("btn_fehcar.BackgroundImage"), System.Drawing.Image)
        Me.btn_fehcar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_fehcar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_fehcar.FlatAppearance.BorderSize = 0
        Me.btn_fehcar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_fehcar.Font = New System.Drawing.Font("Yu Gothic Light", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btn_fehcar.ForeColor = System.Drawing.Color.White
        Me.btn_fehcar.Location = New System.Drawing.Point(1183, 8)
        Me.btn_fehcar.Name = "btn_fehcar"
        Me.btn_fehcar.Size = New System.Drawing.Size(40, 40)
        Me.btn_fehcar.TabIndex = 545347072
        Me.btn_fehcar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_fehcar.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(1226, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(10, 684)
        Me.Label17.TabIndex = 545347095
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(-6, -8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(10, 692)
        Me.Label19.TabIndex = 545347096
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(-19, 679)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(1253, 10)
        Me.Label24.TabIndex = 545347097
        '
        'MetroLabel3
        '
        Me.MetroLabel3.AutoSize = True
        Me.MetroLabel3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.MetroLabel3.FontWeight = MetroFramework.MetroLabelWeight.Bold
        Me.MetroLabel3.ForeColor = System.Drawing.Color.SteelBlue
        Me.MetroLabel3.Location = New System.Drawing.Point(191, 39)
        Me.MetroLabel3.Name = "MetroLabel3"
        Me.MetroLabel3.Size = New System.Drawing.Size(41, 19)
        Me.MetroLabel3.TabIndex = 545346260
        Me.MetroLabel3.Text = "2025"
        Me.MetroLabel3.UseCustomBackColor = True
        Me.MetroLabel3.UseCustomForeColor = True
        '
        'btn_marcar_versao_2025
        '
        Me.btn_marcar_versao_2025.BackColor = System.Drawing.Color.Silver
        Me.btn_marcar_versao_2025.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_marcar_versao_2025.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_marcar_versao_2025.Location = New System.Drawing.Point(167, 36)
        Me.btn_marcar_versao_2025.Name = "btn_marcar_versao_2025"
        Me.btn_marcar_versao_2025.Size = New System.Drawing.Size(23, 26)
        Me.btn_marcar_versao_2025.Style = MetroFramework.MetroColorStyle.Purple
        Me.btn_marcar_versao_2025.TabIndex = 545346259
        Me.btn_marcar_versao_2025.UseCustomBackColor = True
        Me.btn_marcar_versao_2025.UseSelectable = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(3, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(374, 25)
        Me.Label26.TabIndex = 545346261
        Me.Label26.Text = "Escolha a Versão do Banco de dados"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.MetroLabel3)
        Me.Panel1.Controls.Add(Me.btn_marcar_sqlserver_2019)
        Me.Panel1.Controls.Add(Me.btn_marcar_versao_2025)
        Me.Panel1.Controls.Add(Me.MetroLabel13)
        Me.Panel1.Controls.Add(Me.btn_marcar_sqlserver_2022)
        Me.Panel1.Controls.Add(Me.MetroLabel2)
        Me.Panel1.Location = New System.Drawing.Point(92, 176)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(637, 74)
        Me.Panel1.TabIndex = 545346262
        '
        'MetroButton4
        '
        Me.MetroButton4.BackColor = System.Drawing.Color.Silver
        Me.MetroButton4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MetroButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroButton4.Location = New System.Drawing.Point(696, 376)
        Me.MetroButton4.Name = "MetroButton4"
        Me.MetroButton4.Size = New System.Drawing.Size(23, 26)
        Me.MetroButton4.Style = MetroFramework.MetroColorStyle.Purple
        Me.MetroButton4.TabIndex = 545346263
        Me.MetroButton4.UseCustomBackColor = True
        Me.MetroButton4.UseSelectable = True
        Me.MetroButton4.Visible = False
        '
        'MetroButton6
        '
        Me.MetroButton6.BackColor = System.Drawing.Color.Silver
        Me.MetroButton6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MetroButton6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroButton6.Location = New System.Drawing.Point(846, 377)
        Me.MetroButton6.Name = "MetroButton6"
        Me.MetroButton6.Size = New System.Drawing.Size(23, 26)
        Me.MetroButton6.Style = MetroFramework.MetroColorStyle.Purple
        Me.MetroButton6.TabIndex = 545346264
        Me.MetroButton6.UseCustomBackColor = True
        Me.MetroButton6.UseSelectable = True
        Me.MetroButton6.Visible = False
        '
        'pictu_marcada_na_opcao
        '
        Me.pictu_marcada_na_opcao.BackgroundImage = CType(resources.GetObject("pictu_marcada_na_opcao.BackgroundImage"), System.Drawing.Image)
        Me.pictu_marcada_na_opcao.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictu_marcada_na_opcao.Location = New System.Drawing.Point(918, 371)
        Me.pictu_marcada_na_opcao.Name = "pictu_marcada_na_opcao"
        Me.pictu_marcada_na_opcao.Size = New System.Drawing.Size(24, 27)
        Me.pictu_marcada_na_opcao.TabIndex = 545347067
        Me.pictu_marcada_na_opcao.TabStop = False
        Me.pictu_marcada_na_opcao.Visible = False
        '
        'pic_desmarcado
        '
        Me.pic_desmarcado.BackgroundImage = CType(resources.GetObject("pic_desmarcado.BackgroundImage"), System.Drawing.Image)
        Me.pic_desmarcado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pic_desmarcado.Location = New System.Drawing.Point(888, 372)
        Me.pic_desmarcado.Name = "pic_desmarcado"
        Me.pic_desmarcado.Size = New System.Drawing.Size(19, 26)
        Me.pic_desmarcado.TabIndex = 545347066
        Me.pic_desmarcado.TabStop = False
        Me.pic_desmarcado.Visible = False
        '
        'FinalizarInstalacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1229, 682)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lbl_legenda_mostrar)
        Me.Controls.Add(Me.btn_fehcar)
        Me.Controls.Add(Me.MetroPanel5)
        Me.Controls.Add(Me.MetroLabel4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MetroPanel2)
        Me.Controls.Add(Me.MetroLabel15)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MetroPanel1)
        Me.Controls.Add(Me.MetroRadioButton1)
        Me.Controls.Add(Me.MetroPanel3)
        Me.ForeColor = System.Drawing.Color.SteelBlue
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FinalizarInstalacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.MetroGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MetroPanel1.ResumeLayout(False)
        Me.MetroPanel1.PerformLayout()
        Me.MetroPanel2.ResumeLayout(False)
        Me.MetroPanel2.PerformLayout()
        Me.MetroPanel4.ResumeLayout(False)
        Me.MetroPanel3.ResumeLayout(False)
        Me.MetroPanel3.PerformLayout()
        Me.MetroPanel5.ResumeLayout(False)
        Me.MetroPanel5.PerformLayout()
        Me.pnl_servidor.ResumeLayout(False)
        Me.pnl_servidor.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pictu_marcada_na_opcao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_desmarcado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
