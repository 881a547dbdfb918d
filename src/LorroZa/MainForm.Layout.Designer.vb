Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.lbLoadCases = New System.Windows.Forms.Label()
        Me.lbEsqPantalla = New System.Windows.Forms.Label()
        Me.gbInt = New System.Windows.Forms.GroupBox()
        Me.lbIntX1 = New System.Windows.Forms.Label()
        Me.lbIntZ1 = New System.Windows.Forms.Label()
        Me.lbIntX = New System.Windows.Forms.Label()
        Me.lbIntZ = New System.Windows.Forms.Label()
        Me.edIntX = New System.Windows.Forms.TextBox()
        Me.edIntZ = New System.Windows.Forms.TextBox()
        Me.pbInt = New System.Windows.Forms.PictureBox()
        Me.btGenModel = New System.Windows.Forms.Button()
        Me.btCloseModel = New System.Windows.Forms.Button()
        Me.gbOptions = New System.Windows.Forms.GroupBox()
        Me.lbVersion = New System.Windows.Forms.Label()
        Me.chRunModel = New System.Windows.Forms.CheckBox()
        Me.btSelectModelPath = New System.Windows.Forms.Button()
        Me.edModelPath = New System.Windows.Forms.TextBox()
        Me.edModelName = New System.Windows.Forms.TextBox()
        Me.lbModelName = New System.Windows.Forms.Label()
        Me.lbModelPath = New System.Windows.Forms.Label()
        Me.chSaveModel = New System.Windows.Forms.CheckBox()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.lbPrcModelInfo = New System.Windows.Forms.Label()
        Me.btSendToGalrevio = New System.Windows.Forms.Button()
        Me.ImagLoading = New System.Windows.Forms.PictureBox()
        Me.pbMainLogo = New System.Windows.Forms.PictureBox()
        Me.pbMaximize = New System.Windows.Forms.PictureBox()
        Me.pbMinimize = New System.Windows.Forms.PictureBox()
        Me.pbClose = New System.Windows.Forms.PictureBox()
        Me.pbRepPantalla = New System.Windows.Forms.PictureBox()
        Me.pbBackGround = New System.Windows.Forms.PictureBox()
        Me.lbRunModelInfo = New System.Windows.Forms.TextBox()
        Me.BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.chlbLoadCases = New System.Windows.Forms.ListBox()
        Me.gbInt.SuspendLayout()
        CType(Me.pbInt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbOptions.SuspendLayout()
        CType(Me.ImagLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMainLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMaximize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbRepPantalla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBackGround, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbLoadCases
        '
        Me.lbLoadCases.AutoSize = True
        Me.lbLoadCases.BackColor = System.Drawing.Color.White
        Me.lbLoadCases.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLoadCases.Location = New System.Drawing.Point(229, 97)
        Me.lbLoadCases.Name = "lbLoadCases"
        Me.lbLoadCases.Size = New System.Drawing.Size(118, 16)
        Me.lbLoadCases.TabIndex = 67
        Me.lbLoadCases.Text = "Casos de carga"
        '
        'lbEsqPantalla
        '
        Me.lbEsqPantalla.AutoSize = True
        Me.lbEsqPantalla.BackColor = System.Drawing.Color.White
        Me.lbEsqPantalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEsqPantalla.Location = New System.Drawing.Point(32, 97)
        Me.lbEsqPantalla.Name = "lbEsqPantalla"
        Me.lbEsqPantalla.Size = New System.Drawing.Size(155, 16)
        Me.lbEsqPantalla.TabIndex = 68
        Me.lbEsqPantalla.Text = "Esquema de pantalla"
        '
        'gbInt
        '
        Me.gbInt.BackColor = System.Drawing.Color.White
        Me.gbInt.Controls.Add(Me.lbIntX1)
        Me.gbInt.Controls.Add(Me.lbIntZ1)
        Me.gbInt.Controls.Add(Me.lbIntX)
        Me.gbInt.Controls.Add(Me.lbIntZ)
        Me.gbInt.Controls.Add(Me.edIntX)
        Me.gbInt.Controls.Add(Me.edIntZ)
        Me.gbInt.Controls.Add(Me.pbInt)
        Me.gbInt.Location = New System.Drawing.Point(222, 270)
        Me.gbInt.Name = "gbInt"
        Me.gbInt.Size = New System.Drawing.Size(223, 225)
        Me.gbInt.TabIndex = 78
        Me.gbInt.TabStop = False
        '
        'lbIntX1
        '
        Me.lbIntX1.AutoSize = True
        Me.lbIntX1.BackColor = System.Drawing.Color.White
        Me.lbIntX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIntX1.ForeColor = System.Drawing.Color.Black
        Me.lbIntX1.Location = New System.Drawing.Point(156, 196)
        Me.lbIntX1.Name = "lbIntX1"
        Me.lbIntX1.Size = New System.Drawing.Size(19, 16)
        Me.lbIntX1.TabIndex = 84
        Me.lbIntX1.Text = "m"
        '
        'lbIntZ1
        '
        Me.lbIntZ1.AutoSize = True
        Me.lbIntZ1.BackColor = System.Drawing.Color.White
        Me.lbIntZ1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIntZ1.ForeColor = System.Drawing.Color.Black
        Me.lbIntZ1.Location = New System.Drawing.Point(156, 165)
        Me.lbIntZ1.Name = "lbIntZ1"
        Me.lbIntZ1.Size = New System.Drawing.Size(19, 16)
        Me.lbIntZ1.TabIndex = 83
        Me.lbIntZ1.Text = "m"
        '
        'lbIntX
        '
        Me.lbIntX.AutoSize = True
        Me.lbIntX.BackColor = System.Drawing.Color.White
        Me.lbIntX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIntX.ForeColor = System.Drawing.Color.Black
        Me.lbIntX.Location = New System.Drawing.Point(53, 196)
        Me.lbIntX.Name = "lbIntX"
        Me.lbIntX.Size = New System.Drawing.Size(42, 16)
        Me.lbIntX.TabIndex = 82
        Me.lbIntX.Text = "Int X ="
        '
        'lbIntZ
        '
        Me.lbIntZ.AutoSize = True
        Me.lbIntZ.BackColor = System.Drawing.Color.White
        Me.lbIntZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIntZ.ForeColor = System.Drawing.Color.Black
        Me.lbIntZ.Location = New System.Drawing.Point(53, 165)
        Me.lbIntZ.Name = "lbIntZ"
        Me.lbIntZ.Size = New System.Drawing.Size(42, 16)
        Me.lbIntZ.TabIndex = 81
        Me.lbIntZ.Text = "Int Z ="
        '
        'edIntX
        '
        Me.edIntX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edIntX.Location = New System.Drawing.Point(97, 193)
        Me.edIntX.Name = "edIntX"
        Me.edIntX.Size = New System.Drawing.Size(55, 22)
        Me.edIntX.TabIndex = 80
        Me.edIntX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edIntZ
        '
        Me.edIntZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edIntZ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edIntZ.Location = New System.Drawing.Point(97, 162)
        Me.edIntZ.Name = "edIntZ"
        Me.edIntZ.Size = New System.Drawing.Size(55, 22)
        Me.edIntZ.TabIndex = 79
        Me.edIntZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pbInt
        '
        Me.pbInt.Location = New System.Drawing.Point(7, 15)
        Me.pbInt.Name = "pbInt"
        Me.pbInt.Size = New System.Drawing.Size(209, 132)
        Me.pbInt.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbInt.TabIndex = 78
        Me.pbInt.TabStop = False
        '
        'btGenModel
        '
        Me.btGenModel.BackColor = System.Drawing.Color.White
        Me.btGenModel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btGenModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btGenModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btGenModel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btGenModel.Location = New System.Drawing.Point(743, 555)
        Me.btGenModel.Name = "btGenModel"
        Me.btGenModel.Size = New System.Drawing.Size(160, 38)
        Me.btGenModel.TabIndex = 71
        Me.btGenModel.Text = "SEND"
        Me.btGenModel.UseCompatibleTextRendering = True
        Me.btGenModel.UseVisualStyleBackColor = False
        '
        'btCloseModel
        '
        Me.btCloseModel.BackColor = System.Drawing.Color.White
        Me.btCloseModel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCloseModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCloseModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btCloseModel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btCloseModel.Location = New System.Drawing.Point(574, 555)
        Me.btCloseModel.Name = "btCloseModel"
        Me.btCloseModel.Size = New System.Drawing.Size(160, 38)
        Me.btCloseModel.TabIndex = 79
        Me.btCloseModel.Text = "EXIT"
        Me.btCloseModel.UseCompatibleTextRendering = True
        Me.btCloseModel.UseVisualStyleBackColor = False
        Me.btCloseModel.Visible = False
        '
        'gbOptions
        '
        Me.gbOptions.BackColor = System.Drawing.Color.White
        Me.gbOptions.Controls.Add(Me.lbVersion)
        Me.gbOptions.Controls.Add(Me.chRunModel)
        Me.gbOptions.Controls.Add(Me.btSelectModelPath)
        Me.gbOptions.Controls.Add(Me.edModelPath)
        Me.gbOptions.Controls.Add(Me.edModelName)
        Me.gbOptions.Controls.Add(Me.lbModelName)
        Me.gbOptions.Controls.Add(Me.lbModelPath)
        Me.gbOptions.Controls.Add(Me.chSaveModel)
        Me.gbOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbOptions.Location = New System.Drawing.Point(454, 269)
        Me.gbOptions.Name = "gbOptions"
        Me.gbOptions.Size = New System.Drawing.Size(449, 226)
        Me.gbOptions.TabIndex = 81
        Me.gbOptions.TabStop = False
        '
        'lbVersion
        '
        Me.lbVersion.AutoSize = True
        Me.lbVersion.BackColor = System.Drawing.Color.White
        Me.lbVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVersion.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbVersion.Location = New System.Drawing.Point(8, 182)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Size = New System.Drawing.Size(162, 16)
        Me.lbVersion.TabIndex = 84
        Me.lbVersion.Text = "Version de SAP o ETABS"
        Me.lbVersion.Visible = False
        '
        'chRunModel
        '
        Me.chRunModel.AutoSize = True
        Me.chRunModel.Checked = True
        Me.chRunModel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chRunModel.Location = New System.Drawing.Point(11, 128)
        Me.chRunModel.Name = "chRunModel"
        Me.chRunModel.Size = New System.Drawing.Size(383, 20)
        Me.chRunModel.TabIndex = 83
        Me.chRunModel.Text = "Calcular modelo inmediatamente después de ser generado"
        Me.chRunModel.UseVisualStyleBackColor = True
        '
        'btSelectModelPath
        '
        Me.btSelectModelPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btSelectModelPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSelectModelPath.Location = New System.Drawing.Point(409, 76)
        Me.btSelectModelPath.Name = "btSelectModelPath"
        Me.btSelectModelPath.Size = New System.Drawing.Size(32, 22)
        Me.btSelectModelPath.TabIndex = 82
        Me.btSelectModelPath.Text = "(...)"
        Me.btSelectModelPath.UseVisualStyleBackColor = True
        '
        'edModelPath
        '
        Me.edModelPath.BackColor = System.Drawing.SystemColors.Window
        Me.edModelPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edModelPath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edModelPath.Location = New System.Drawing.Point(71, 76)
        Me.edModelPath.Name = "edModelPath"
        Me.edModelPath.ReadOnly = True
        Me.edModelPath.Size = New System.Drawing.Size(334, 22)
        Me.edModelPath.TabIndex = 81
        '
        'edModelName
        '
        Me.edModelName.BackColor = System.Drawing.SystemColors.Window
        Me.edModelName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edModelName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edModelName.Location = New System.Drawing.Point(71, 48)
        Me.edModelName.Name = "edModelName"
        Me.edModelName.Size = New System.Drawing.Size(173, 22)
        Me.edModelName.TabIndex = 80
        '
        'lbModelName
        '
        Me.lbModelName.AutoSize = True
        Me.lbModelName.Location = New System.Drawing.Point(8, 51)
        Me.lbModelName.Name = "lbModelName"
        Me.lbModelName.Size = New System.Drawing.Size(57, 16)
        Me.lbModelName.TabIndex = 2
        Me.lbModelName.Text = "Nombre"
        '
        'lbModelPath
        '
        Me.lbModelPath.AutoSize = True
        Me.lbModelPath.Location = New System.Drawing.Point(8, 79)
        Me.lbModelPath.Name = "lbModelPath"
        Me.lbModelPath.Size = New System.Drawing.Size(36, 16)
        Me.lbModelPath.TabIndex = 1
        Me.lbModelPath.Text = "Ruta"
        '
        'chSaveModel
        '
        Me.chSaveModel.AutoSize = True
        Me.chSaveModel.Checked = True
        Me.chSaveModel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chSaveModel.Location = New System.Drawing.Point(11, 18)
        Me.chSaveModel.Name = "chSaveModel"
        Me.chSaveModel.Size = New System.Drawing.Size(125, 20)
        Me.chSaveModel.TabIndex = 0
        Me.chSaveModel.Text = "Guardar modelo"
        Me.chSaveModel.UseVisualStyleBackColor = True
        '
        'lbPrcModelInfo
        '
        Me.lbPrcModelInfo.AutoSize = True
        Me.lbPrcModelInfo.BackColor = System.Drawing.Color.White
        Me.lbPrcModelInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPrcModelInfo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbPrcModelInfo.Location = New System.Drawing.Point(433, 211)
        Me.lbPrcModelInfo.Name = "lbPrcModelInfo"
        Me.lbPrcModelInfo.Size = New System.Drawing.Size(219, 25)
        Me.lbPrcModelInfo.TabIndex = 82
        Me.lbPrcModelInfo.Text = WaitPrcModelo
        Me.lbPrcModelInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbPrcModelInfo.Visible = False
        '
        'btSendToGalrevio
        '
        Me.btSendToGalrevio.BackColor = System.Drawing.Color.White
        Me.btSendToGalrevio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btSendToGalrevio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSendToGalrevio.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSendToGalrevio.Location = New System.Drawing.Point(222, 553)
        Me.btSendToGalrevio.Name = "btSendToGalrevio"
        Me.btSendToGalrevio.Size = New System.Drawing.Size(273, 40)
        Me.btSendToGalrevio.TabIndex = 83
        Me.btSendToGalrevio.Text = "SEND TO GALREVIO"
        Me.btSendToGalrevio.UseVisualStyleBackColor = False
        Me.btSendToGalrevio.Visible = False
        '
        'ImagLoading
        '
        Me.ImagLoading.BackColor = System.Drawing.Color.White
        Me.ImagLoading.Enabled = False
        Me.ImagLoading.Image = My.Resources.app_loading
        Me.ImagLoading.Location = New System.Drawing.Point(507, 144)
        Me.ImagLoading.Name = "ImagLoading"
        Me.ImagLoading.Size = New System.Drawing.Size(64, 64)
        Me.ImagLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImagLoading.TabIndex = 80
        Me.ImagLoading.TabStop = False
        Me.ImagLoading.Visible = False
        '
        'pbMainLogo
        '
        Me.pbMainLogo.BackColor = System.Drawing.Color.White
        Me.pbMainLogo.Location = New System.Drawing.Point(12, 16)
        Me.pbMainLogo.Name = "pbMainLogo"
        Me.pbMainLogo.Size = New System.Drawing.Size(426, 48)
        Me.pbMainLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbMainLogo.TabIndex = 69
        Me.pbMainLogo.TabStop = False
        '
        'pbMaximize
        '
        Me.pbMaximize.BackColor = System.Drawing.Color.White
        Me.pbMaximize.Location = New System.Drawing.Point(849, 1)
        Me.pbMaximize.Name = "pbMaximize"
        Me.pbMaximize.Size = New System.Drawing.Size(41, 30)
        Me.pbMaximize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbMaximize.TabIndex = 66
        Me.pbMaximize.TabStop = False
        '
        'pbMinimize
        '
        Me.pbMinimize.BackColor = System.Drawing.Color.White
        Me.pbMinimize.Location = New System.Drawing.Point(808, 1)
        Me.pbMinimize.Name = "pbMinimize"
        Me.pbMinimize.Size = New System.Drawing.Size(41, 30)
        Me.pbMinimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbMinimize.TabIndex = 65
        Me.pbMinimize.TabStop = False
        '
        'pbClose
        '
        Me.pbClose.BackColor = System.Drawing.Color.White
        Me.pbClose.Location = New System.Drawing.Point(890, 1)
        Me.pbClose.Name = "pbClose"
        Me.pbClose.Size = New System.Drawing.Size(41, 30)
        Me.pbClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbClose.TabIndex = 64
        Me.pbClose.TabStop = False
        '
        'pbRepPantalla
        '
        Me.pbRepPantalla.BackColor = System.Drawing.Color.White
        Me.pbRepPantalla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbRepPantalla.Location = New System.Drawing.Point(28, 118)
        Me.pbRepPantalla.Margin = New System.Windows.Forms.Padding(5)
        Me.pbRepPantalla.Name = "pbRepPantalla"
        Me.pbRepPantalla.Size = New System.Drawing.Size(184, 475)
        Me.pbRepPantalla.TabIndex = 16
        Me.pbRepPantalla.TabStop = False
        '
        'pbBackGround
        '
        Me.pbBackGround.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pbBackGround.Image = CType(resources.GetObject("pbBackGround.Image"), System.Drawing.Image)
        Me.pbBackGround.Location = New System.Drawing.Point(1, 1)
        Me.pbBackGround.Name = "pbBackGround"
        Me.pbBackGround.Size = New System.Drawing.Size(930, 620)
        Me.pbBackGround.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbBackGround.TabIndex = 17
        Me.pbBackGround.TabStop = False
        '
        'lbRunModelInfo
        '
        Me.lbRunModelInfo.BackColor = System.Drawing.Color.White
        Me.lbRunModelInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbRunModelInfo.Enabled = False
        Me.lbRunModelInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRunModelInfo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbRunModelInfo.Location = New System.Drawing.Point(402, 239)
        Me.lbRunModelInfo.Name = "lbRunModelInfo"
        Me.lbRunModelInfo.ReadOnly = True
        Me.lbRunModelInfo.Size = New System.Drawing.Size(285, 15)
        Me.lbRunModelInfo.TabIndex = 86
        Me.lbRunModelInfo.Text = "------"
        Me.lbRunModelInfo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lbRunModelInfo.Visible = False
        Me.lbRunModelInfo.WordWrap = False
        '
        'chlbLoadCases
        '
        Me.chlbLoadCases.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chlbLoadCases.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chlbLoadCases.ForeColor = System.Drawing.Color.MidnightBlue
        Me.chlbLoadCases.FormattingEnabled = True
        Me.chlbLoadCases.ItemHeight = 16
        Me.chlbLoadCases.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.chlbLoadCases.Location = New System.Drawing.Point(243, 129)
        Me.chlbLoadCases.Name = "chlbLoadCases"
        Me.chlbLoadCases.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.chlbLoadCases.Size = New System.Drawing.Size(660, 128)
        Me.chlbLoadCases.TabIndex = 87
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(932, 622)
        Me.Controls.Add(Me.lbRunModelInfo)
        Me.Controls.Add(Me.btSendToGalrevio)
        Me.Controls.Add(Me.lbPrcModelInfo)
        Me.Controls.Add(Me.gbOptions)
        Me.Controls.Add(Me.ImagLoading)
        Me.Controls.Add(Me.btCloseModel)
        Me.Controls.Add(Me.gbInt)
        Me.Controls.Add(Me.btGenModel)
        Me.Controls.Add(Me.pbMainLogo)
        Me.Controls.Add(Me.lbEsqPantalla)
        Me.Controls.Add(Me.lbLoadCases)
        Me.Controls.Add(Me.pbMaximize)
        Me.Controls.Add(Me.pbMinimize)
        Me.Controls.Add(Me.pbClose)
        Me.Controls.Add(Me.pbRepPantalla)
        Me.Controls.Add(Me.chlbLoadCases)
        Me.Controls.Add(Me.pbBackGround)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.Text = "Galrevio"
        Me.gbInt.ResumeLayout(False)
        Me.gbInt.PerformLayout()
        CType(Me.pbInt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOptions.ResumeLayout(False)
        Me.gbOptions.PerformLayout()
        CType(Me.ImagLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMainLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMaximize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbRepPantalla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBackGround, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
