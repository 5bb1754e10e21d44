Partial Class frmPos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPos))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblestatus = New System.Windows.Forms.Label()
        Me.cmdConfig = New System.Windows.Forms.Button()
        Me.lblHora = New System.Windows.Forms.Label()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.lblServidor = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblBaseDatos = New System.Windows.Forms.Label()
        Me.lblDias = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblNroSerial = New System.Windows.Forms.Label()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.txtCodProd = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblUnidad = New System.Windows.Forms.Label()
        Me.lblMarca = New System.Windows.Forms.Label()
        Me.lblExistencia = New System.Windows.Forms.Label()
        Me.lblEtiquetaUnidad = New System.Windows.Forms.Label()
        Me.lblEtiquetaMarca = New System.Windows.Forms.Label()
        Me.lblEtiquetaExistencia = New System.Windows.Forms.Label()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.panelOferta = New System.Windows.Forms.Panel()
        Me.lblPrecioOferta = New System.Windows.Forms.Label()
        Me.lblOferta = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.lblTotalUsd = New System.Windows.Forms.Label()
        Me.lblEtiquetaTotalUsd = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblEtiquetaTotalBs = New System.Windows.Forms.Label()
        Me.lblIva = New System.Windows.Forms.Label()
        Me.lblEtiquetaIva = New System.Windows.Forms.Label()
        Me.lblPvp = New System.Windows.Forms.Label()
        Me.lblEtiquetaPvp = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pbBcv = New System.Windows.Forms.PictureBox()
        Me.lblBcv = New System.Windows.Forms.Label()
        Me.lblMensajeExpira = New System.Windows.Forms.Label()
        Me.lblMensajeVence = New System.Windows.Forms.Label()
        Me.lblFactor = New System.Windows.Forms.Label()
        Me.lblEtiquetaFactor = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.panelCanal = New System.Windows.Forms.Panel()
        Me.lblInstagramCanal = New System.Windows.Forms.Label()
        Me.lblWhatsAppCanal = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.lblCanalSaint = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panelOferta.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBcv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCanal.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel1.Controls.Add(Me.lblestatus)
        Me.Panel1.Controls.Add(Me.cmdConfig)
        Me.Panel1.Controls.Add(Me.lblHora)
        Me.Panel1.Controls.Add(Me.lblFecha)
        Me.Panel1.Controls.Add(Me.cmdSalir)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1218, 55)
        Me.Panel1.TabIndex = 0
        '
        'lblestatus
        '
        Me.lblestatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblestatus.AutoSize = True
        Me.lblestatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblestatus.ForeColor = System.Drawing.Color.White
        Me.lblestatus.Location = New System.Drawing.Point(1027, 18)
        Me.lblestatus.Name = "lblestatus"
        Me.lblestatus.Size = New System.Drawing.Size(66, 20)
        Me.lblestatus.TabIndex = 4
        Me.lblestatus.Text = "On-line"
        '
        'cmdConfig
        '
        Me.cmdConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConfig.BackgroundImage = CType(resources.GetObject("cmdConfig.BackgroundImage"), System.Drawing.Image)
        Me.cmdConfig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdConfig.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdConfig.FlatAppearance.BorderColor = System.Drawing.SystemColors.HotTrack
        Me.cmdConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdConfig.Location = New System.Drawing.Point(1108, 7)
        Me.cmdConfig.Name = "cmdConfig"
        Me.cmdConfig.Size = New System.Drawing.Size(48, 39)
        Me.cmdConfig.TabIndex = 3
        Me.cmdConfig.UseVisualStyleBackColor = True
        '
        'lblHora
        '
        Me.lblHora.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora.ForeColor = System.Drawing.Color.White
        Me.lblHora.Location = New System.Drawing.Point(3, 27)
        Me.lblHora.Name = "lblHora"
        Me.lblHora.Size = New System.Drawing.Size(307, 20)
        Me.lblHora.TabIndex = 2
        Me.lblHora.Text = "Label12"
        Me.lblHora.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFecha
        '
        Me.lblFecha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.ForeColor = System.Drawing.Color.White
        Me.lblFecha.Location = New System.Drawing.Point(3, 7)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(307, 20)
        Me.lblFecha.TabIndex = 1
        Me.lblFecha.Text = "Label12"
        Me.lblFecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.BackgroundImage = CType(resources.GetObject("cmdSalir.BackgroundImage"), System.Drawing.Image)
        Me.cmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSalir.FlatAppearance.BorderColor = System.Drawing.SystemColors.HotTrack
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSalir.Location = New System.Drawing.Point(1162, 7)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(48, 39)
        Me.cmdSalir.TabIndex = 0
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel2.Controls.Add(Me.panelCanal)
        Me.Panel2.Controls.Add(Me.PictureBox11)
        Me.Panel2.Controls.Add(Me.PictureBox9)
        Me.Panel2.Controls.Add(Me.lblServidor)
        Me.Panel2.Controls.Add(Me.PictureBox8)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.lblBaseDatos)
        Me.Panel2.Controls.Add(Me.lblDias)
        Me.Panel2.Controls.Add(Me.PictureBox5)
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.lblNroSerial)
        Me.Panel2.Controls.Add(Me.lblEmpresa)
        Me.Panel2.Location = New System.Drawing.Point(0, 654)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1218, 99)
        Me.Panel2.TabIndex = 1
        '
        'PictureBox11
        '
        Me.PictureBox11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(7, 17)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(180, 64)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 25
        Me.PictureBox11.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackgroundImage = CType(resources.GetObject("PictureBox9.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox9.Location = New System.Drawing.Point(7, 3)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(29, 28)
        Me.PictureBox9.TabIndex = 14
        Me.PictureBox9.TabStop = False
        Me.PictureBox9.Visible = False
        '
        'lblServidor
        '
        Me.lblServidor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServidor.ForeColor = System.Drawing.Color.White
        Me.lblServidor.Location = New System.Drawing.Point(43, 35)
        Me.lblServidor.Name = "lblServidor"
        Me.lblServidor.Size = New System.Drawing.Size(268, 28)
        Me.lblServidor.TabIndex = 13
        Me.lblServidor.Text = "Base de Datos"
        Me.lblServidor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblServidor.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImage = CType(resources.GetObject("PictureBox8.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox8.Location = New System.Drawing.Point(7, 35)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(29, 28)
        Me.PictureBox8.TabIndex = 12
        Me.PictureBox8.TabStop = False
        Me.PictureBox8.Visible = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(87, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 28)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Días"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Visible = False
        '
        'lblBaseDatos
        '
        Me.lblBaseDatos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseDatos.ForeColor = System.Drawing.Color.White
        Me.lblBaseDatos.Location = New System.Drawing.Point(42, 66)
        Me.lblBaseDatos.Name = "lblBaseDatos"
        Me.lblBaseDatos.Size = New System.Drawing.Size(268, 28)
        Me.lblBaseDatos.TabIndex = 8
        Me.lblBaseDatos.Text = "Base de Datos"
        Me.lblBaseDatos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBaseDatos.Visible = False
        '
        'lblDias
        '
        Me.lblDias.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDias.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDias.ForeColor = System.Drawing.Color.Lime
        Me.lblDias.Location = New System.Drawing.Point(42, 65)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(51, 28)
        Me.lblDias.TabIndex = 7
        Me.lblDias.Text = "365"
        Me.lblDias.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDias.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox5.Location = New System.Drawing.Point(7, 65)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(29, 28)
        Me.PictureBox5.TabIndex = 6
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox4.Location = New System.Drawing.Point(7, 66)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(29, 28)
        Me.PictureBox4.TabIndex = 5
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(453, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Versión 8.0.0.1"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Visible = False
        '
        'lblNroSerial
        '
        Me.lblNroSerial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNroSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNroSerial.ForeColor = System.Drawing.Color.White
        Me.lblNroSerial.Location = New System.Drawing.Point(-565, 30)
        Me.lblNroSerial.Name = "lblNroSerial"
        Me.lblNroSerial.Size = New System.Drawing.Size(227, 28)
        Me.lblNroSerial.TabIndex = 3
        Me.lblNroSerial.Text = "ADME227312848202162"
        Me.lblNroSerial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmpresa
        '
        Me.lblEmpresa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresa.ForeColor = System.Drawing.Color.White
        Me.lblEmpresa.Location = New System.Drawing.Point(272, -27)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(800, 28)
        Me.lblEmpresa.TabIndex = 2
        Me.lblEmpresa.Text = "Nombre de la Empresa"
        Me.lblEmpresa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEmpresa.Visible = False
        '
        'txtCodProd
        '
        Me.txtCodProd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCodProd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodProd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtCodProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodProd.Location = New System.Drawing.Point(12, 62)
        Me.txtCodProd.Name = "txtCodProd"
        Me.txtCodProd.Size = New System.Drawing.Size(1193, 49)
        Me.txtCodProd.TabIndex = 3
        Me.txtCodProd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(1085, 601)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(120, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 24
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(960, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(227, 157)
        Me.PictureBox1.TabIndex = 28
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblUnidad)
        Me.GroupBox1.Controls.Add(Me.lblMarca)
        Me.GroupBox1.Controls.Add(Me.lblExistencia)
        Me.GroupBox1.Controls.Add(Me.lblEtiquetaUnidad)
        Me.GroupBox1.Controls.Add(Me.lblEtiquetaMarca)
        Me.GroupBox1.Controls.Add(Me.lblEtiquetaExistencia)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.lblDescripcion)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 112)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1193, 171)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        '
        'lblUnidad
        '
        Me.lblUnidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnidad.Location = New System.Drawing.Point(161, 143)
        Me.lblUnidad.Name = "lblUnidad"
        Me.lblUnidad.Size = New System.Drawing.Size(494, 23)
        Me.lblUnidad.TabIndex = 6
        Me.lblUnidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMarca
        '
        Me.lblMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarca.Location = New System.Drawing.Point(161, 110)
        Me.lblMarca.Name = "lblMarca"
        Me.lblMarca.Size = New System.Drawing.Size(494, 23)
        Me.lblMarca.TabIndex = 5
        Me.lblMarca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExistencia
        '
        Me.lblExistencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExistencia.Location = New System.Drawing.Point(161, 76)
        Me.lblExistencia.Name = "lblExistencia"
        Me.lblExistencia.Size = New System.Drawing.Size(494, 23)
        Me.lblExistencia.TabIndex = 4
        Me.lblExistencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEtiquetaUnidad
        '
        Me.lblEtiquetaUnidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiquetaUnidad.Location = New System.Drawing.Point(9, 143)
        Me.lblEtiquetaUnidad.Name = "lblEtiquetaUnidad"
        Me.lblEtiquetaUnidad.Size = New System.Drawing.Size(146, 23)
        Me.lblEtiquetaUnidad.TabIndex = 3
        Me.lblEtiquetaUnidad.Text = "Unidad:"
        Me.lblEtiquetaUnidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEtiquetaMarca
        '
        Me.lblEtiquetaMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiquetaMarca.Location = New System.Drawing.Point(9, 110)
        Me.lblEtiquetaMarca.Name = "lblEtiquetaMarca"
        Me.lblEtiquetaMarca.Size = New System.Drawing.Size(146, 23)
        Me.lblEtiquetaMarca.TabIndex = 2
        Me.lblEtiquetaMarca.Text = "Marca:"
        Me.lblEtiquetaMarca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEtiquetaExistencia
        '
        Me.lblEtiquetaExistencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiquetaExistencia.Location = New System.Drawing.Point(9, 76)
        Me.lblEtiquetaExistencia.Name = "lblEtiquetaExistencia"
        Me.lblEtiquetaExistencia.Size = New System.Drawing.Size(146, 23)
        Me.lblEtiquetaExistencia.TabIndex = 1
        Me.lblEtiquetaExistencia.Text = "Existencia:"
        Me.lblEtiquetaExistencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescripcion
        '
        Me.lblDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDescripcion.Location = New System.Drawing.Point(6, 16)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(1181, 48)
        Me.lblDescripcion.TabIndex = 0
        Me.lblDescripcion.Text = "CONSULTE UN ARTICULO"
        Me.lblDescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.panelOferta)
        Me.GroupBox2.Controls.Add(Me.lblTotalUsd)
        Me.GroupBox2.Controls.Add(Me.lblEtiquetaTotalUsd)
        Me.GroupBox2.Controls.Add(Me.lblTotal)
        Me.GroupBox2.Controls.Add(Me.lblEtiquetaTotalBs)
        Me.GroupBox2.Controls.Add(Me.lblIva)
        Me.GroupBox2.Controls.Add(Me.lblEtiquetaIva)
        Me.GroupBox2.Controls.Add(Me.lblPvp)
        Me.GroupBox2.Controls.Add(Me.lblEtiquetaPvp)
        Me.GroupBox2.Controls.Add(Me.PictureBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 282)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1193, 312)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        '
        'panelOferta
        '
        Me.panelOferta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelOferta.BackColor = System.Drawing.Color.White
        Me.panelOferta.Controls.Add(Me.lblPrecioOferta)
        Me.panelOferta.Controls.Add(Me.lblOferta)
        Me.panelOferta.Controls.Add(Me.Label1)
        Me.panelOferta.Controls.Add(Me.PictureBox12)
        Me.panelOferta.Location = New System.Drawing.Point(6, 168)
        Me.panelOferta.Name = "panelOferta"
        Me.panelOferta.Size = New System.Drawing.Size(649, 50)
        Me.panelOferta.TabIndex = 10
        Me.panelOferta.Visible = False
        '
        'lblPrecioOferta
        '
        Me.lblPrecioOferta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrecioOferta.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrecioOferta.ForeColor = System.Drawing.Color.Red
        Me.lblPrecioOferta.Location = New System.Drawing.Point(403, 13)
        Me.lblPrecioOferta.Name = "lblPrecioOferta"
        Me.lblPrecioOferta.Size = New System.Drawing.Size(241, 25)
        Me.lblPrecioOferta.TabIndex = 3
        Me.lblPrecioOferta.Text = "$ 0,00"
        Me.lblPrecioOferta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOferta
        '
        Me.lblOferta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOferta.AutoSize = True
        Me.lblOferta.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOferta.ForeColor = System.Drawing.Color.Red
        Me.lblOferta.Location = New System.Drawing.Point(251, 13)
        Me.lblOferta.Name = "lblOferta"
        Me.lblOferta.Size = New System.Drawing.Size(127, 25)
        Me.lblOferta.TabIndex = 2
        Me.lblOferta.Text = "De 1 a 150"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(79, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 31)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "¡¡¡ Oferta !!!"
        '
        'PictureBox12
        '
        Me.PictureBox12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(63, 44)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox12.TabIndex = 0
        Me.PictureBox12.TabStop = False
        '
        'lblTotalUsd
        '
        Me.lblTotalUsd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalUsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalUsd.ForeColor = System.Drawing.Color.Green
        Me.lblTotalUsd.Location = New System.Drawing.Point(349, 265)
        Me.lblTotalUsd.Name = "lblTotalUsd"
        Me.lblTotalUsd.Size = New System.Drawing.Size(306, 45)
        Me.lblTotalUsd.TabIndex = 9
        Me.lblTotalUsd.Text = "0,00"
        Me.lblTotalUsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiquetaTotalUsd
        '
        Me.lblEtiquetaTotalUsd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEtiquetaTotalUsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiquetaTotalUsd.ForeColor = System.Drawing.Color.Green
        Me.lblEtiquetaTotalUsd.Location = New System.Drawing.Point(8, 265)
        Me.lblEtiquetaTotalUsd.Name = "lblEtiquetaTotalUsd"
        Me.lblEtiquetaTotalUsd.Size = New System.Drawing.Size(321, 44)
        Me.lblEtiquetaTotalUsd.TabIndex = 8
        Me.lblEtiquetaTotalUsd.Text = "Total $"
        Me.lblEtiquetaTotalUsd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Blue
        Me.lblTotal.Location = New System.Drawing.Point(349, 216)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(306, 53)
        Me.lblTotal.TabIndex = 7
        Me.lblTotal.Text = "0,00"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiquetaTotalBs
        '
        Me.lblEtiquetaTotalBs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEtiquetaTotalBs.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiquetaTotalBs.ForeColor = System.Drawing.Color.Blue
        Me.lblEtiquetaTotalBs.Location = New System.Drawing.Point(8, 216)
        Me.lblEtiquetaTotalBs.Name = "lblEtiquetaTotalBs"
        Me.lblEtiquetaTotalBs.Size = New System.Drawing.Size(321, 53)
        Me.lblEtiquetaTotalBs.TabIndex = 6
        Me.lblEtiquetaTotalBs.Text = "Total Bs."
        Me.lblEtiquetaTotalBs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIva
        '
        Me.lblIva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva.Location = New System.Drawing.Point(349, 55)
        Me.lblIva.Name = "lblIva"
        Me.lblIva.Size = New System.Drawing.Size(306, 34)
        Me.lblIva.TabIndex = 5
        Me.lblIva.Text = "0,00"
        Me.lblIva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiquetaIva
        '
        Me.lblEtiquetaIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiquetaIva.Location = New System.Drawing.Point(8, 55)
        Me.lblEtiquetaIva.Name = "lblEtiquetaIva"
        Me.lblEtiquetaIva.Size = New System.Drawing.Size(321, 34)
        Me.lblEtiquetaIva.TabIndex = 4
        Me.lblEtiquetaIva.Text = "Impuesto"
        Me.lblEtiquetaIva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPvp
        '
        Me.lblPvp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPvp.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvp.Location = New System.Drawing.Point(349, 12)
        Me.lblPvp.Name = "lblPvp"
        Me.lblPvp.Size = New System.Drawing.Size(306, 34)
        Me.lblPvp.TabIndex = 3
        Me.lblPvp.Text = "0,00"
        Me.lblPvp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiquetaPvp
        '
        Me.lblEtiquetaPvp.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiquetaPvp.Location = New System.Drawing.Point(8, 12)
        Me.lblEtiquetaPvp.Name = "lblEtiquetaPvp"
        Me.lblEtiquetaPvp.Size = New System.Drawing.Size(321, 34)
        Me.lblEtiquetaPvp.TabIndex = 2
        Me.lblEtiquetaPvp.Text = "Precio de Venta"
        Me.lblEtiquetaPvp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox3.Location = New System.Drawing.Point(676, 12)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(511, 294)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'pbBcv
        '
        Me.pbBcv.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pbBcv.BackgroundImage = CType(resources.GetObject("pbBcv.BackgroundImage"), System.Drawing.Image)
        Me.pbBcv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbBcv.Location = New System.Drawing.Point(457, 598)
        Me.pbBcv.Name = "pbBcv"
        Me.pbBcv.Size = New System.Drawing.Size(29, 31)
        Me.pbBcv.TabIndex = 31
        Me.pbBcv.TabStop = False
        '
        'lblBcv
        '
        Me.lblBcv.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBcv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBcv.ForeColor = System.Drawing.Color.Black
        Me.lblBcv.Location = New System.Drawing.Point(492, 599)
        Me.lblBcv.Name = "lblBcv"
        Me.lblBcv.Size = New System.Drawing.Size(268, 28)
        Me.lblBcv.TabIndex = 32
        Me.lblBcv.Text = "Fuente: Banco Central de Venezuela ( BCV )"
        Me.lblBcv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMensajeExpira
        '
        Me.lblMensajeExpira.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMensajeExpira.AutoSize = True
        Me.lblMensajeExpira.BackColor = System.Drawing.Color.Red
        Me.lblMensajeExpira.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajeExpira.ForeColor = System.Drawing.Color.White
        Me.lblMensajeExpira.Location = New System.Drawing.Point(12, 617)
        Me.lblMensajeExpira.Name = "lblMensajeExpira"
        Me.lblMensajeExpira.Size = New System.Drawing.Size(327, 32)
        Me.lblMensajeExpira.TabIndex = 64
        Me.lblMensajeExpira.Text = "Su Licencia a expirado, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "debe contactar al Canal Saint para su Activación."
        Me.lblMensajeExpira.Visible = False
        '
        'lblMensajeVence
        '
        Me.lblMensajeVence.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMensajeVence.AutoSize = True
        Me.lblMensajeVence.BackColor = System.Drawing.Color.Gold
        Me.lblMensajeVence.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajeVence.ForeColor = System.Drawing.Color.Black
        Me.lblMensajeVence.Location = New System.Drawing.Point(12, 617)
        Me.lblMensajeVence.Name = "lblMensajeVence"
        Me.lblMensajeVence.Size = New System.Drawing.Size(334, 32)
        Me.lblMensajeVence.TabIndex = 65
        Me.lblMensajeVence.Text = "Su Licencia está proxima a vencer, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "debe contactar al Canal Saint para su Renovación."
        Me.lblMensajeVence.Visible = False
        '
        'lblFactor
        '
        Me.lblFactor.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFactor.Location = New System.Drawing.Point(611, 627)
        Me.lblFactor.Name = "lblFactor"
        Me.lblFactor.Size = New System.Drawing.Size(74, 25)
        Me.lblFactor.TabIndex = 66
        Me.lblFactor.Text = "0,00"
        Me.lblFactor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiquetaFactor
        '
        Me.lblEtiquetaFactor.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblEtiquetaFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiquetaFactor.ForeColor = System.Drawing.Color.Black
        Me.lblEtiquetaFactor.Location = New System.Drawing.Point(510, 624)
        Me.lblEtiquetaFactor.Name = "lblEtiquetaFactor"
        Me.lblEtiquetaFactor.Size = New System.Drawing.Size(106, 28)
        Me.lblEtiquetaFactor.TabIndex = 67
        Me.lblEtiquetaFactor.Text = "Tasa de Cambio:"
        Me.lblEtiquetaFactor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer2
        '
        Me.Timer2.Interval = 5000
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 43200000
        '
        'Timer4
        '
        Me.Timer4.Enabled = True
        Me.Timer4.Interval = 30000
        '
        'Timer5
        '
        Me.Timer5.Interval = 60000
        '
        'panelCanal
        '
        Me.panelCanal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelCanal.Controls.Add(Me.lblInstagramCanal)
        Me.panelCanal.Controls.Add(Me.lblWhatsAppCanal)
        Me.panelCanal.Controls.Add(Me.PictureBox10)
        Me.panelCanal.Controls.Add(Me.PictureBox6)
        Me.panelCanal.Controls.Add(Me.lblCanalSaint)
        Me.panelCanal.Controls.Add(Me.PictureBox7)
        Me.panelCanal.Location = New System.Drawing.Point(457, 1)
        Me.panelCanal.Name = "panelCanal"
        Me.panelCanal.Size = New System.Drawing.Size(759, 100)
        Me.panelCanal.TabIndex = 26
        '
        'lblInstagramCanal
        '
        Me.lblInstagramCanal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInstagramCanal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstagramCanal.ForeColor = System.Drawing.Color.White
        Me.lblInstagramCanal.Location = New System.Drawing.Point(98, 66)
        Me.lblInstagramCanal.Name = "lblInstagramCanal"
        Me.lblInstagramCanal.Size = New System.Drawing.Size(616, 28)
        Me.lblInstagramCanal.TabIndex = 24
        Me.lblInstagramCanal.Text = "Base de Datos"
        Me.lblInstagramCanal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWhatsAppCanal
        '
        Me.lblWhatsAppCanal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWhatsAppCanal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWhatsAppCanal.ForeColor = System.Drawing.Color.White
        Me.lblWhatsAppCanal.Location = New System.Drawing.Point(98, 37)
        Me.lblWhatsAppCanal.Name = "lblWhatsAppCanal"
        Me.lblWhatsAppCanal.Size = New System.Drawing.Size(616, 28)
        Me.lblWhatsAppCanal.TabIndex = 23
        Me.lblWhatsAppCanal.Text = "Base de Datos"
        Me.lblWhatsAppCanal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox10
        '
        Me.PictureBox10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox10.BackgroundImage = CType(resources.GetObject("PictureBox10.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox10.Location = New System.Drawing.Point(720, 67)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(29, 28)
        Me.PictureBox10.TabIndex = 22
        Me.PictureBox10.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox6.Location = New System.Drawing.Point(720, 37)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(29, 28)
        Me.PictureBox6.TabIndex = 21
        Me.PictureBox6.TabStop = False
        '
        'lblCanalSaint
        '
        Me.lblCanalSaint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCanalSaint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCanalSaint.ForeColor = System.Drawing.Color.White
        Me.lblCanalSaint.Location = New System.Drawing.Point(98, 7)
        Me.lblCanalSaint.Name = "lblCanalSaint"
        Me.lblCanalSaint.Size = New System.Drawing.Size(616, 28)
        Me.lblCanalSaint.TabIndex = 20
        Me.lblCanalSaint.Text = "Base de Datos"
        Me.lblCanalSaint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox7
        '
        Me.PictureBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.BackgroundImage = CType(resources.GetObject("PictureBox7.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox7.Location = New System.Drawing.Point(720, 5)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(29, 28)
        Me.PictureBox7.TabIndex = 19
        Me.PictureBox7.TabStop = False
        '
        'frmPos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1217, 752)
        Me.Controls.Add(Me.lblEtiquetaFactor)
        Me.Controls.Add(Me.lblFactor)
        Me.Controls.Add(Me.lblMensajeExpira)
        Me.Controls.Add(Me.lblMensajeVence)
        Me.Controls.Add(Me.lblBcv)
        Me.Controls.Add(Me.pbBcv)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.txtCodProd)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmPos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DsPOS V 1.0.0.1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.panelOferta.ResumeLayout(False)
        Me.panelOferta.PerformLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBcv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelCanal.ResumeLayout(False)
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
