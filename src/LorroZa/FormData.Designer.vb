<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormData))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbReadMoreCombos = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chlbCombos = New System.Windows.Forms.CheckedListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lbReadMoreJoints = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chlbJoints = New System.Windows.Forms.CheckedListBox()
        Me.DataGridView = New System.Windows.Forms.DataGridView()
        Me.chAutoUpdate = New System.Windows.Forms.CheckBox()
        Me.lbInfo = New System.Windows.Forms.Label()
        Me.btUpdate = New System.Windows.Forms.Button()
        Me.btBack = New System.Windows.Forms.Button()
        Me.btNext = New System.Windows.Forms.Button()
        Me.ImagLoading = New System.Windows.Forms.PictureBox()
        Me.pbMainLogo = New System.Windows.Forms.PictureBox()
        Me.pbMaximize = New System.Windows.Forms.PictureBox()
        Me.pbMinimize = New System.Windows.Forms.PictureBox()
        Me.pbClose = New System.Windows.Forms.PictureBox()
        Me.pbBackGround = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImagLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMainLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMaximize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBackGround, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.lbReadMoreCombos)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.chlbCombos)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(28, 95)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(284, 251)
        Me.GroupBox1.TabIndex = 75
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Combinaciones de carga"
        '
        'lbReadMoreCombos
        '
        Me.lbReadMoreCombos.AutoSize = True
        Me.lbReadMoreCombos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbReadMoreCombos.ForeColor = System.Drawing.Color.Crimson
        Me.lbReadMoreCombos.Location = New System.Drawing.Point(110, 75)
        Me.lbReadMoreCombos.Name = "lbReadMoreCombos"
        Me.lbReadMoreCombos.Size = New System.Drawing.Size(71, 15)
        Me.lbReadMoreCombos.TabIndex = 20
        Me.lbReadMoreCombos.Text = "Leer mas ..."
        Me.lbReadMoreCombos.UseMnemonic = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(6, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 15)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "más desfavorable."
        Me.Label6.UseMnemonic = False
        '
        'chlbCombos
        '
        Me.chlbCombos.AccessibleName = ""
        Me.chlbCombos.CheckOnClick = True
        Me.chlbCombos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chlbCombos.FormattingEnabled = True
        Me.chlbCombos.Location = New System.Drawing.Point(4, 105)
        Me.chlbCombos.Name = "chlbCombos"
        Me.chlbCombos.ScrollAlwaysVisible = True
        Me.chlbCombos.Size = New System.Drawing.Size(276, 139)
        Me.chlbCombos.TabIndex = 18
        Me.chlbCombos.ThreeDCheckBoxes = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(6, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(274, 15)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "diseño para la combinación de carga que resulte"
        Me.Label5.UseMnemonic = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(6, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(265, 15)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "enviarán  a  Galrevio.  Galrevio  realizará el"
        Me.Label3.UseMnemonic = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(6, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(265, 15)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Seleccione las combinaciones de carga que se"
        Me.Label4.UseMnemonic = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Controls.Add(Me.lbReadMoreJoints)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.chlbJoints)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(28, 354)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(284, 239)
        Me.GroupBox3.TabIndex = 77
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Apoyos"
        '
        'lbReadMoreJoints
        '
        Me.lbReadMoreJoints.AutoSize = True
        Me.lbReadMoreJoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbReadMoreJoints.ForeColor = System.Drawing.Color.Crimson
        Me.lbReadMoreJoints.Location = New System.Drawing.Point(116, 35)
        Me.lbReadMoreJoints.Name = "lbReadMoreJoints"
        Me.lbReadMoreJoints.Size = New System.Drawing.Size(71, 15)
        Me.lbReadMoreJoints.TabIndex = 21
        Me.lbReadMoreJoints.Text = "Leer mas ..."
        Me.lbReadMoreJoints.UseMnemonic = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(6, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 15)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "base de la pantalla."
        Me.Label2.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Seleccione los apoyos correspondientes a la"
        Me.Label1.UseMnemonic = False
        '
        'chlbJoints
        '
        Me.chlbJoints.AccessibleName = ""
        Me.chlbJoints.CheckOnClick = True
        Me.chlbJoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chlbJoints.FormattingEnabled = True
        Me.chlbJoints.Location = New System.Drawing.Point(4, 64)
        Me.chlbJoints.Name = "chlbJoints"
        Me.chlbJoints.ScrollAlwaysVisible = True
        Me.chlbJoints.Size = New System.Drawing.Size(276, 169)
        Me.chlbJoints.TabIndex = 7
        Me.chlbJoints.ThreeDCheckBoxes = True
        '
        'DataGridView
        '
        Me.DataGridView.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.DataGridView.AllowUserToAddRows = False
        Me.DataGridView.AllowUserToDeleteRows = False
        Me.DataGridView.AllowUserToResizeColumns = False
        Me.DataGridView.AllowUserToResizeRows = False
        Me.DataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView.Location = New System.Drawing.Point(326, 121)
        Me.DataGridView.MultiSelect = False
        Me.DataGridView.Name = "DataGridView"
        Me.DataGridView.ReadOnly = True
        Me.DataGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataGridView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView.RowHeadersVisible = False
        Me.DataGridView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView.Size = New System.Drawing.Size(576, 379)
        Me.DataGridView.StandardTab = True
        Me.DataGridView.TabIndex = 79
        '
        'chAutoUpdate
        '
        Me.chAutoUpdate.AutoSize = True
        Me.chAutoUpdate.BackColor = System.Drawing.Color.White
        Me.chAutoUpdate.Checked = True
        Me.chAutoUpdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chAutoUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chAutoUpdate.Location = New System.Drawing.Point(326, 95)
        Me.chAutoUpdate.Name = "chAutoUpdate"
        Me.chAutoUpdate.Size = New System.Drawing.Size(280, 20)
        Me.chAutoUpdate.TabIndex = 80
        Me.chAutoUpdate.Text = "Actualizar cambios automaticamente"
        Me.chAutoUpdate.UseVisualStyleBackColor = False
        '
        'lbInfo
        '
        Me.lbInfo.AutoSize = True
        Me.lbInfo.BackColor = System.Drawing.Color.White
        Me.lbInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbInfo.Location = New System.Drawing.Point(323, 568)
        Me.lbInfo.Name = "lbInfo"
        Me.lbInfo.Size = New System.Drawing.Size(199, 16)
        Me.lbInfo.TabIndex = 82
        Me.lbInfo.Text = "Casos de carga seleccionados:"
        '
        'btUpdate
        '
        Me.btUpdate.BackColor = System.Drawing.Color.White
        Me.btUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btUpdate.ForeColor = System.Drawing.Color.Red
        Me.btUpdate.Location = New System.Drawing.Point(326, 510)
        Me.btUpdate.Name = "btUpdate"
        Me.btUpdate.Size = New System.Drawing.Size(576, 35)
        Me.btUpdate.TabIndex = 84
        Me.btUpdate.Text = "Actualizar cambios"
        Me.btUpdate.UseVisualStyleBackColor = False
        '
        'btBack
        '
        Me.btBack.BackColor = System.Drawing.Color.White
        Me.btBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btBack.Image = My.Resources.Resources.iconBack
        Me.btBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btBack.Location = New System.Drawing.Point(587, 555)
        Me.btBack.Name = "btBack"
        Me.btBack.Size = New System.Drawing.Size(122, 38)
        Me.btBack.TabIndex = 85
        Me.btBack.Text = "          Atrás"
        Me.btBack.UseVisualStyleBackColor = False
        '
        'btNext
        '
        Me.btNext.BackColor = System.Drawing.Color.White
        Me.btNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNext.Image = My.Resources.Resources.iconMuro
        Me.btNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btNext.Location = New System.Drawing.Point(730, 555)
        Me.btNext.Name = "btNext"
        Me.btNext.Size = New System.Drawing.Size(172, 38)
        Me.btNext.TabIndex = 83
        Me.btNext.Text = "           Enviar a Galrevio"
        Me.btNext.UseVisualStyleBackColor = False
        '
        'ImagLoading
        '
        Me.ImagLoading.BackColor = System.Drawing.Color.White
        Me.ImagLoading.Enabled = False
        Me.ImagLoading.Image = My.Resources.Resources.app_loading
        Me.ImagLoading.Location = New System.Drawing.Point(326, 121)
        Me.ImagLoading.Name = "ImagLoading"
        Me.ImagLoading.Size = New System.Drawing.Size(64, 64)
        Me.ImagLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImagLoading.TabIndex = 81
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
        Me.pbMainLogo.TabIndex = 74
        Me.pbMainLogo.TabStop = False
        '
        'pbMaximize
        '
        Me.pbMaximize.BackColor = System.Drawing.Color.White
        Me.pbMaximize.Location = New System.Drawing.Point(849, 1)
        Me.pbMaximize.Name = "pbMaximize"
        Me.pbMaximize.Size = New System.Drawing.Size(41, 30)
        Me.pbMaximize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbMaximize.TabIndex = 73
        Me.pbMaximize.TabStop = False
        '
        'pbMinimize
        '
        Me.pbMinimize.BackColor = System.Drawing.Color.White
        Me.pbMinimize.Location = New System.Drawing.Point(808, 1)
        Me.pbMinimize.Name = "pbMinimize"
        Me.pbMinimize.Size = New System.Drawing.Size(41, 30)
        Me.pbMinimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbMinimize.TabIndex = 72
        Me.pbMinimize.TabStop = False
        '
        'pbClose
        '
        Me.pbClose.BackColor = System.Drawing.Color.White
        Me.pbClose.Location = New System.Drawing.Point(890, 1)
        Me.pbClose.Name = "pbClose"
        Me.pbClose.Size = New System.Drawing.Size(41, 30)
        Me.pbClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbClose.TabIndex = 71
        Me.pbClose.TabStop = False
        '
        'pbBackGround
        '
        Me.pbBackGround.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pbBackGround.Image = CType(resources.GetObject("pbBackGround.Image"), System.Drawing.Image)
        Me.pbBackGround.Location = New System.Drawing.Point(1, 1)
        Me.pbBackGround.Name = "pbBackGround"
        Me.pbBackGround.Size = New System.Drawing.Size(930, 620)
        Me.pbBackGround.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbBackGround.TabIndex = 70
        Me.pbBackGround.TabStop = False
        '
        'FormData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(932, 622)
        Me.Controls.Add(Me.btBack)
        Me.Controls.Add(Me.btUpdate)
        Me.Controls.Add(Me.btNext)
        Me.Controls.Add(Me.lbInfo)
        Me.Controls.Add(Me.ImagLoading)
        Me.Controls.Add(Me.chAutoUpdate)
        Me.Controls.Add(Me.DataGridView)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.pbMainLogo)
        Me.Controls.Add(Me.pbMaximize)
        Me.Controls.Add(Me.pbMinimize)
        Me.Controls.Add(Me.pbClose)
        Me.Controls.Add(Me.pbBackGround)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormData"
        Me.Text = "Galrevio"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImagLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMainLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMaximize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBackGround, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbMainLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pbMaximize As System.Windows.Forms.PictureBox
    Friend WithEvents pbMinimize As System.Windows.Forms.PictureBox
    Friend WithEvents pbClose As System.Windows.Forms.PictureBox
    Friend WithEvents pbBackGround As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chlbJoints As System.Windows.Forms.CheckedListBox
    Friend WithEvents DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents chAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents ImagLoading As System.Windows.Forms.PictureBox
    Friend WithEvents lbInfo As System.Windows.Forms.Label
    Friend WithEvents btUpdate As System.Windows.Forms.Button
    Friend WithEvents btNext As System.Windows.Forms.Button
    Friend WithEvents btBack As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chlbCombos As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbReadMoreCombos As System.Windows.Forms.Label
    Friend WithEvents lbReadMoreJoints As System.Windows.Forms.Label
End Class
