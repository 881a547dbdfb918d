<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDatas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDatas))
        Me.lbInfo = New System.Windows.Forms.Label()
        Me.btUpdate = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chlbCases = New System.Windows.Forms.CheckedListBox()
        Me.btUnCheckAllCases = New System.Windows.Forms.Button()
        Me.btCheckAllCases = New System.Windows.Forms.Button()
        Me.chlbCombos = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btCheckAllCombos = New System.Windows.Forms.Button()
        Me.btUnCheckAllCombos = New System.Windows.Forms.Button()
        Me.chlbJoints = New System.Windows.Forms.CheckedListBox()
        Me.btRunAnalysis = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btCheckAllJoints = New System.Windows.Forms.Button()
        Me.btUnCheckAllJoints = New System.Windows.Forms.Button()
        Me.chAutoUpdate = New System.Windows.Forms.CheckBox()
        Me.cbShcVersions = New System.Windows.Forms.ComboBox()
        Me.btNext = New System.Windows.Forms.Button()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImagLoading = New System.Windows.Forms.PictureBox()
        Me.imagHelp = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.pbClose = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImagLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imagHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbInfo
        '
        Me.lbInfo.AutoSize = True
        Me.lbInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbInfo.Location = New System.Drawing.Point(254, 549)
        Me.lbInfo.Name = "lbInfo"
        Me.lbInfo.Size = New System.Drawing.Size(25, 13)
        Me.lbInfo.TabIndex = 75
        Me.lbInfo.Text = "Info"
        '
        'btUpdate
        '
        Me.btUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btUpdate.ForeColor = System.Drawing.Color.Red
        Me.btUpdate.Location = New System.Drawing.Point(257, 80)
        Me.btUpdate.Name = "btUpdate"
        Me.btUpdate.Size = New System.Drawing.Size(660, 22)
        Me.btUpdate.TabIndex = 73
        Me.btUpdate.Text = "Actualizar cambios"
        Me.btUpdate.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chlbCases)
        Me.GroupBox1.Controls.Add(Me.btUnCheckAllCases)
        Me.GroupBox1.Controls.Add(Me.btCheckAllCases)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(13, 108)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(229, 140)
        Me.GroupBox1.TabIndex = 70
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Estados de carga"
        '
        'chlbCases
        '
        Me.chlbCases.AccessibleName = ""
        Me.chlbCases.BackColor = System.Drawing.SystemColors.Window
        Me.chlbCases.CheckOnClick = True
        Me.chlbCases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chlbCases.FormattingEnabled = True
        Me.chlbCases.Location = New System.Drawing.Point(4, 19)
        Me.chlbCases.Name = "chlbCases"
        Me.chlbCases.ScrollAlwaysVisible = True
        Me.chlbCases.Size = New System.Drawing.Size(189, 109)
        Me.chlbCases.TabIndex = 14
        Me.chlbCases.ThreeDCheckBoxes = True
        '
        'btUnCheckAllCases
        '
        Me.btUnCheckAllCases.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btUnCheckAllCases.Image = My.Resources.Resources.UncheckAll
        Me.btUnCheckAllCases.Location = New System.Drawing.Point(199, 79)
        Me.btUnCheckAllCases.Name = "btUnCheckAllCases"
        Me.btUnCheckAllCases.Size = New System.Drawing.Size(23, 54)
        Me.btUnCheckAllCases.TabIndex = 15
        Me.btUnCheckAllCases.UseVisualStyleBackColor = True
        '
        'btCheckAllCases
        '
        Me.btCheckAllCases.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btCheckAllCases.Image = My.Resources.Resources.CheckAll
        Me.btCheckAllCases.Location = New System.Drawing.Point(199, 19)
        Me.btCheckAllCases.Name = "btCheckAllCases"
        Me.btCheckAllCases.Size = New System.Drawing.Size(23, 54)
        Me.btCheckAllCases.TabIndex = 14
        Me.btCheckAllCases.UseVisualStyleBackColor = True
        '
        'chlbCombos
        '
        Me.chlbCombos.AccessibleName = ""
        Me.chlbCombos.CheckOnClick = True
        Me.chlbCombos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chlbCombos.FormattingEnabled = True
        Me.chlbCombos.Location = New System.Drawing.Point(4, 19)
        Me.chlbCombos.Name = "chlbCombos"
        Me.chlbCombos.ScrollAlwaysVisible = True
        Me.chlbCombos.Size = New System.Drawing.Size(189, 124)
        Me.chlbCombos.TabIndex = 6
        Me.chlbCombos.ThreeDCheckBoxes = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chlbCombos)
        Me.GroupBox2.Controls.Add(Me.btCheckAllCombos)
        Me.GroupBox2.Controls.Add(Me.btUnCheckAllCombos)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(13, 254)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(229, 150)
        Me.GroupBox2.TabIndex = 71
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Combinaciones de carga"
        '
        'btCheckAllCombos
        '
        Me.btCheckAllCombos.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btCheckAllCombos.Image = My.Resources.Resources.CheckAll
        Me.btCheckAllCombos.Location = New System.Drawing.Point(199, 19)
        Me.btCheckAllCombos.Name = "btCheckAllCombos"
        Me.btCheckAllCombos.Size = New System.Drawing.Size(23, 54)
        Me.btCheckAllCombos.TabIndex = 9
        Me.btCheckAllCombos.UseVisualStyleBackColor = True
        '
        'btUnCheckAllCombos
        '
        Me.btUnCheckAllCombos.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btUnCheckAllCombos.Image = My.Resources.Resources.UncheckAll
        Me.btUnCheckAllCombos.Location = New System.Drawing.Point(199, 79)
        Me.btUnCheckAllCombos.Name = "btUnCheckAllCombos"
        Me.btUnCheckAllCombos.Size = New System.Drawing.Size(23, 54)
        Me.btUnCheckAllCombos.TabIndex = 10
        Me.btUnCheckAllCombos.UseVisualStyleBackColor = True
        '
        'chlbJoints
        '
        Me.chlbJoints.AccessibleName = ""
        Me.chlbJoints.CheckOnClick = True
        Me.chlbJoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chlbJoints.FormattingEnabled = True
        Me.chlbJoints.Location = New System.Drawing.Point(4, 19)
        Me.chlbJoints.Name = "chlbJoints"
        Me.chlbJoints.ScrollAlwaysVisible = True
        Me.chlbJoints.Size = New System.Drawing.Size(189, 124)
        Me.chlbJoints.TabIndex = 7
        Me.chlbJoints.ThreeDCheckBoxes = True
        '
        'btRunAnalysis
        '
        Me.btRunAnalysis.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btRunAnalysis.Cursor = System.Windows.Forms.Cursors.Default
        Me.btRunAnalysis.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btRunAnalysis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btRunAnalysis.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btRunAnalysis.ForeColor = System.Drawing.Color.Maroon
        Me.btRunAnalysis.Location = New System.Drawing.Point(258, 241)
        Me.btRunAnalysis.Name = "btRunAnalysis"
        Me.btRunAnalysis.Size = New System.Drawing.Size(660, 52)
        Me.btRunAnalysis.TabIndex = 69
        Me.btRunAnalysis.Text = "RUN ANALISYS"
        Me.btRunAnalysis.UseVisualStyleBackColor = False
        Me.btRunAnalysis.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chlbJoints)
        Me.GroupBox3.Controls.Add(Me.btCheckAllJoints)
        Me.GroupBox3.Controls.Add(Me.btUnCheckAllJoints)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(13, 404)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(229, 158)
        Me.GroupBox3.TabIndex = 72
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Apoyos"
        '
        'btCheckAllJoints
        '
        Me.btCheckAllJoints.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btCheckAllJoints.Image = My.Resources.Resources.CheckAll
        Me.btCheckAllJoints.Location = New System.Drawing.Point(199, 19)
        Me.btCheckAllJoints.Name = "btCheckAllJoints"
        Me.btCheckAllJoints.Size = New System.Drawing.Size(23, 54)
        Me.btCheckAllJoints.TabIndex = 11
        Me.btCheckAllJoints.UseVisualStyleBackColor = True
        '
        'btUnCheckAllJoints
        '
        Me.btUnCheckAllJoints.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btUnCheckAllJoints.Image = My.Resources.Resources.UncheckAll
        Me.btUnCheckAllJoints.Location = New System.Drawing.Point(199, 79)
        Me.btUnCheckAllJoints.Name = "btUnCheckAllJoints"
        Me.btUnCheckAllJoints.Size = New System.Drawing.Size(23, 54)
        Me.btUnCheckAllJoints.TabIndex = 12
        Me.btUnCheckAllJoints.UseVisualStyleBackColor = True
        '
        'chAutoUpdate
        '
        Me.chAutoUpdate.AutoSize = True
        Me.chAutoUpdate.Checked = True
        Me.chAutoUpdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chAutoUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chAutoUpdate.Location = New System.Drawing.Point(13, 85)
        Me.chAutoUpdate.Name = "chAutoUpdate"
        Me.chAutoUpdate.Size = New System.Drawing.Size(232, 17)
        Me.chAutoUpdate.TabIndex = 68
        Me.chAutoUpdate.Text = "Actualizar cambios automaticamente"
        Me.chAutoUpdate.UseVisualStyleBackColor = True
        Me.chAutoUpdate.Visible = False
        '
        'cbShcVersions
        '
        Me.cbShcVersions.BackColor = System.Drawing.SystemColors.Control
        Me.cbShcVersions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbShcVersions.DropDownWidth = 1
        Me.cbShcVersions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbShcVersions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShcVersions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbShcVersions.FormattingEnabled = True
        Me.cbShcVersions.Location = New System.Drawing.Point(840, 584)
        Me.cbShcVersions.MaxDropDownItems = 10
        Me.cbShcVersions.Name = "cbShcVersions"
        Me.cbShcVersions.Size = New System.Drawing.Size(79, 22)
        Me.cbShcVersions.TabIndex = 65
        '
        'btNext
        '
        Me.btNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNext.Location = New System.Drawing.Point(689, 583)
        Me.btNext.Name = "btNext"
        Me.btNext.Size = New System.Drawing.Size(148, 24)
        Me.btNext.TabIndex = 56
        Me.btNext.Text = "Enviar a Galrevio"
        Me.btNext.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(258, 114)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(661, 430)
        Me.DataGridView1.StandardTab = True
        Me.DataGridView1.TabIndex = 55
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(504, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(416, 16)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "ETABS Y GALREVIO PARA EL CÁLCULO DE CIMENTACIONES"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(5, 580)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 16)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "Version"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(5, 600)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 16)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "CopyRigth"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(504, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 16)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "MÓDULO DE CONEXIÓN ENTRE"
        '
        'ImagLoading
        '
        Me.ImagLoading.Enabled = False
        Me.ImagLoading.Image = My.Resources.Resources.app_loading
        Me.ImagLoading.Location = New System.Drawing.Point(258, 114)
        Me.ImagLoading.Name = "ImagLoading"
        Me.ImagLoading.Size = New System.Drawing.Size(64, 64)
        Me.ImagLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImagLoading.TabIndex = 74
        Me.ImagLoading.TabStop = False
        Me.ImagLoading.Visible = False
        '
        'imagHelp
        '
        Me.imagHelp.Image = My.Resources.Resources.help
        Me.imagHelp.Location = New System.Drawing.Point(782, 6)
        Me.imagHelp.Name = "imagHelp"
        Me.imagHelp.Size = New System.Drawing.Size(16, 16)
        Me.imagHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imagHelp.TabIndex = 66
        Me.imagHelp.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.max_unavailable
        Me.PictureBox8.Location = New System.Drawing.Point(846, 1)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(41, 30)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 63
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.min_unavailable
        Me.PictureBox7.Location = New System.Drawing.Point(805, 1)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(41, 30)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 62
        Me.PictureBox7.TabStop = False
        '
        'pbClose
        '
        Me.pbClose.Image = My.Resources.Resources.close_normal
        Me.pbClose.Location = New System.Drawing.Point(887, 1)
        Me.pbClose.Name = "pbClose"
        Me.pbClose.Size = New System.Drawing.Size(41, 30)
        Me.pbClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbClose.TabIndex = 61
        Me.pbClose.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox5.Image = My.Resources.Resources.bgRight
        Me.PictureBox5.Location = New System.Drawing.Point(923, 70)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.PictureBox5.Size = New System.Drawing.Size(7, 500)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 60
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox4.Image = My.Resources.Resources.bgLeft
        Me.PictureBox4.Location = New System.Drawing.Point(0, 70)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.PictureBox4.Size = New System.Drawing.Size(7, 500)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 59
        Me.PictureBox4.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.logo_normal
        Me.PictureBox2.Location = New System.Drawing.Point(12, 16)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(249, 45)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 58
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = My.Resources.Resources.bgTop
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Padding = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.PictureBox1.Size = New System.Drawing.Size(930, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 57
        Me.PictureBox1.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox3.Image = My.Resources.Resources.bgBottom
        Me.PictureBox3.Location = New System.Drawing.Point(0, 570)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Padding = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.PictureBox3.Size = New System.Drawing.Size(930, 52)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 67
        Me.PictureBox3.TabStop = False
        '
        'FormDatas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(930, 622)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btRunAnalysis)
        Me.Controls.Add(Me.lbInfo)
        Me.Controls.Add(Me.ImagLoading)
        Me.Controls.Add(Me.btUpdate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.imagHelp)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.pbClose)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.chAutoUpdate)
        Me.Controls.Add(Me.cbShcVersions)
        Me.Controls.Add(Me.btNext)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.PictureBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(930, 622)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(930, 622)
        Me.Name = "FormDatas"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SAP-GALREVIO-PLUGIN"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImagLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imagHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbInfo As System.Windows.Forms.Label
    Friend WithEvents ImagLoading As System.Windows.Forms.PictureBox
    Friend WithEvents btUpdate As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chlbCases As System.Windows.Forms.CheckedListBox
    Friend WithEvents btUnCheckAllCases As System.Windows.Forms.Button
    Friend WithEvents btCheckAllCases As System.Windows.Forms.Button
    Friend WithEvents imagHelp As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents pbClose As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents btCheckAllCombos As System.Windows.Forms.Button
    Friend WithEvents chlbCombos As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btUnCheckAllCombos As System.Windows.Forms.Button
    Friend WithEvents chlbJoints As System.Windows.Forms.CheckedListBox
    Friend WithEvents btCheckAllJoints As System.Windows.Forms.Button
    Friend WithEvents btUnCheckAllJoints As System.Windows.Forms.Button
    Friend WithEvents btRunAnalysis As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents cbShcVersions As System.Windows.Forms.ComboBox
    Friend WithEvents btNext As System.Windows.Forms.Button
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
