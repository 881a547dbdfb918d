<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRcvdData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRcvdData))
        Me.btCancel = New System.Windows.Forms.Button()
        Me.cbShcVersions = New System.Windows.Forms.ComboBox()
        Me.tiCheckData = New System.Windows.Forms.Timer(Me.components)
        Me.lbInfo = New System.Windows.Forms.Label()
        Me.MenuGalrevio = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenGalrevioMAIN = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenGalrevioCIMA = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenGalrevioCIMC = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenGalrevioMPIL = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenGalrevioMURC = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenGalrevioDEFO = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenGalrevioFCOMP = New System.Windows.Forms.ToolStripMenuItem()
        Me.gb1 = New System.Windows.Forms.GroupBox()
        Me.btCancelIntLongitud = New System.Windows.Forms.Button()
        Me.lbModulo = New System.Windows.Forms.Label()
        Me.edIntLongitud = New System.Windows.Forms.TextBox()
        Me.lbIntLongitud = New System.Windows.Forms.Label()
        Me.btAcceptIntLongitud = New System.Windows.Forms.Button()
        Me.lbModificarLongitudMOD = New System.Windows.Forms.Label()
        Me.lbModificarLongitud = New System.Windows.Forms.Label()
        Me.pbPresentation = New System.Windows.Forms.PictureBox()
        Me.ImagbtInfo = New System.Windows.Forms.PictureBox()
        Me.ImagWaiting = New System.Windows.Forms.PictureBox()
        Me.btOpenGalrevio = New System.Windows.Forms.Button()
        Me.pbMainLogo = New System.Windows.Forms.PictureBox()
        Me.pbMaximize = New System.Windows.Forms.PictureBox()
        Me.pbMinimize = New System.Windows.Forms.PictureBox()
        Me.pbClose = New System.Windows.Forms.PictureBox()
        Me.pbBackGround = New System.Windows.Forms.PictureBox()
        Me.MenuGalrevio.SuspendLayout()
        Me.gb1.SuspendLayout()
        CType(Me.pbPresentation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImagbtInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImagWaiting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMainLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMaximize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBackGround, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btCancel
        '
        Me.btCancel.BackColor = System.Drawing.Color.White
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.btCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btCancel.Location = New System.Drawing.Point(808, 565)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(96, 29)
        Me.btCancel.TabIndex = 80
        Me.btCancel.Text = "Cancelar"
        Me.btCancel.UseCompatibleTextRendering = True
        Me.btCancel.UseVisualStyleBackColor = False
        '
        'cbShcVersions
        '
        Me.cbShcVersions.BackColor = System.Drawing.SystemColors.Control
        Me.cbShcVersions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbShcVersions.DropDownWidth = 1
        Me.cbShcVersions.Enabled = False
        Me.cbShcVersions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbShcVersions.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShcVersions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbShcVersions.FormattingEnabled = True
        Me.cbShcVersions.Location = New System.Drawing.Point(267, 567)
        Me.cbShcVersions.MaxDropDownItems = 10
        Me.cbShcVersions.Name = "cbShcVersions"
        Me.cbShcVersions.Size = New System.Drawing.Size(63, 27)
        Me.cbShcVersions.TabIndex = 83
        Me.cbShcVersions.Visible = False
        '
        'tiCheckData
        '
        '
        'lbInfo
        '
        Me.lbInfo.AutoSize = True
        Me.lbInfo.BackColor = System.Drawing.Color.White
        Me.lbInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lbInfo.Location = New System.Drawing.Point(153, 496)
        Me.lbInfo.Name = "lbInfo"
        Me.lbInfo.Size = New System.Drawing.Size(233, 20)
        Me.lbInfo.TabIndex = 86
        Me.lbInfo.Text = "Esperando datos de Galrevio"
        Me.lbInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuGalrevio
        '
        Me.MenuGalrevio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuGalrevio.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuGalrevio.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenGalrevioMAIN, Me.OpenGalrevioCIMA, Me.OpenGalrevioCIMC, Me.OpenGalrevioMPIL, Me.OpenGalrevioMURC, Me.OpenGalrevioDEFO, Me.OpenGalrevioFCOMP})
        Me.MenuGalrevio.Name = "OpenGalrevioCima"
        Me.MenuGalrevio.Size = New System.Drawing.Size(435, 236)
        '
        'OpenGalrevioMAIN
        '
        Me.OpenGalrevioMAIN.Image = My.Resources.Resources.scIcon
        Me.OpenGalrevioMAIN.Name = "OpenGalrevioMAIN"
        Me.OpenGalrevioMAIN.Size = New System.Drawing.Size(434, 30)
        Me.OpenGalrevioMAIN.Text = "Ejecutar ventana principal"
        '
        'OpenGalrevioCIMA
        '
        Me.OpenGalrevioCIMA.Image = My.Resources.Resources.B5
        Me.OpenGalrevioCIMA.Name = "OpenGalrevioCIMA"
        Me.OpenGalrevioCIMA.Size = New System.Drawing.Size(434, 30)
        Me.OpenGalrevioCIMA.Text = "Ejecutar módulo de cimientos aislados"
        '
        'OpenGalrevioCIMC
        '
        Me.OpenGalrevioCIMC.Image = My.Resources.Resources.B10
        Me.OpenGalrevioCIMC.Name = "OpenGalrevioCIMC"
        Me.OpenGalrevioCIMC.Size = New System.Drawing.Size(434, 30)
        Me.OpenGalrevioCIMC.Text = "Ejecutar módulo de cimientos combinados"
        '
        'OpenGalrevioMPIL
        '
        Me.OpenGalrevioMPIL.Image = My.Resources.Resources.B9
        Me.OpenGalrevioMPIL.Name = "OpenGalrevioMPIL"
        Me.OpenGalrevioMPIL.Size = New System.Drawing.Size(434, 30)
        Me.OpenGalrevioMPIL.Text = "Ejecutar módulo de pilotes aislados"
        '
        'OpenGalrevioMURC
        '
        Me.OpenGalrevioMURC.Image = My.Resources.Resources.B7
        Me.OpenGalrevioMURC.Name = "OpenGalrevioMURC"
        Me.OpenGalrevioMURC.Size = New System.Drawing.Size(434, 30)
        Me.OpenGalrevioMURC.Text = "Ejecutar módulo de muros de contención de tierra"
        '
        'OpenGalrevioDEFO
        '
        Me.OpenGalrevioDEFO.Image = My.Resources.Resources.B4
        Me.OpenGalrevioDEFO.Name = "OpenGalrevioDEFO"
        Me.OpenGalrevioDEFO.Size = New System.Drawing.Size(434, 30)
        Me.OpenGalrevioDEFO.Text = "Ejecutar módulo de deformación (Flecha)"
        '
        'OpenGalrevioFCOMP
        '
        Me.OpenGalrevioFCOMP.Image = My.Resources.Resources.B3
        Me.OpenGalrevioFCOMP.Name = "OpenGalrevioFCOMP"
        Me.OpenGalrevioFCOMP.Size = New System.Drawing.Size(434, 30)
        Me.OpenGalrevioFCOMP.Text = "Ejecutar módulo de columnas"
        '
        'gb1
        '
        Me.gb1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.gb1.Controls.Add(Me.btCancelIntLongitud)
        Me.gb1.Controls.Add(Me.lbModulo)
        Me.gb1.Controls.Add(Me.edIntLongitud)
        Me.gb1.Controls.Add(Me.lbIntLongitud)
        Me.gb1.Controls.Add(Me.btAcceptIntLongitud)
        Me.gb1.Controls.Add(Me.lbModificarLongitudMOD)
        Me.gb1.Controls.Add(Me.lbModificarLongitud)
        Me.gb1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gb1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gb1.Location = New System.Drawing.Point(224, 150)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(511, 196)
        Me.gb1.TabIndex = 89
        Me.gb1.TabStop = False
        Me.gb1.Visible = False
        '
        'btCancelIntLongitud
        '
        Me.btCancelIntLongitud.BackColor = System.Drawing.Color.DarkSlateGray
        Me.btCancelIntLongitud.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCancelIntLongitud.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCancelIntLongitud.ForeColor = System.Drawing.Color.White
        Me.btCancelIntLongitud.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btCancelIntLongitud.Location = New System.Drawing.Point(245, 151)
        Me.btCancelIntLongitud.Name = "btCancelIntLongitud"
        Me.btCancelIntLongitud.Size = New System.Drawing.Size(90, 26)
        Me.btCancelIntLongitud.TabIndex = 93
        Me.btCancelIntLongitud.Text = "Cancelar"
        Me.btCancelIntLongitud.UseCompatibleTextRendering = True
        Me.btCancelIntLongitud.UseVisualStyleBackColor = False
        '
        'lbModulo
        '
        Me.lbModulo.AutoSize = True
        Me.lbModulo.BackColor = System.Drawing.Color.DarkSlateGray
        Me.lbModulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbModulo.ForeColor = System.Drawing.Color.White
        Me.lbModulo.Location = New System.Drawing.Point(221, 41)
        Me.lbModulo.Name = "lbModulo"
        Me.lbModulo.Size = New System.Drawing.Size(79, 20)
        Me.lbModulo.TabIndex = 92
        Me.lbModulo.Text = "MODULO"
        Me.lbModulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edIntLongitud
        '
        Me.edIntLongitud.BackColor = System.Drawing.Color.DarkSlateGray
        Me.edIntLongitud.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edIntLongitud.ForeColor = System.Drawing.Color.White
        Me.edIntLongitud.Location = New System.Drawing.Point(220, 119)
        Me.edIntLongitud.Name = "edIntLongitud"
        Me.edIntLongitud.Size = New System.Drawing.Size(80, 26)
        Me.edIntLongitud.TabIndex = 91
        Me.edIntLongitud.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbIntLongitud
        '
        Me.lbIntLongitud.AutoSize = True
        Me.lbIntLongitud.BackColor = System.Drawing.Color.DarkSlateGray
        Me.lbIntLongitud.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIntLongitud.ForeColor = System.Drawing.Color.White
        Me.lbIntLongitud.Location = New System.Drawing.Point(83, 96)
        Me.lbIntLongitud.Name = "lbIntLongitud"
        Me.lbIntLongitud.Size = New System.Drawing.Size(361, 20)
        Me.lbIntLongitud.TabIndex = 90
        Me.lbIntLongitud.Text = "Introduzca la longitud del elemento en milímetros: "
        Me.lbIntLongitud.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btAcceptIntLongitud
        '
        Me.btAcceptIntLongitud.BackColor = System.Drawing.Color.DarkSlateGray
        Me.btAcceptIntLongitud.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAcceptIntLongitud.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAcceptIntLongitud.ForeColor = System.Drawing.Color.White
        Me.btAcceptIntLongitud.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAcceptIntLongitud.Location = New System.Drawing.Point(148, 151)
        Me.btAcceptIntLongitud.Name = "btAcceptIntLongitud"
        Me.btAcceptIntLongitud.Size = New System.Drawing.Size(90, 26)
        Me.btAcceptIntLongitud.TabIndex = 89
        Me.btAcceptIntLongitud.Text = "Aceptar"
        Me.btAcceptIntLongitud.UseCompatibleTextRendering = True
        Me.btAcceptIntLongitud.UseVisualStyleBackColor = False
        '
        'lbModificarLongitudMOD
        '
        Me.lbModificarLongitudMOD.AutoSize = True
        Me.lbModificarLongitudMOD.BackColor = System.Drawing.Color.DarkSlateGray
        Me.lbModificarLongitudMOD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbModificarLongitudMOD.ForeColor = System.Drawing.Color.White
        Me.lbModificarLongitudMOD.Location = New System.Drawing.Point(178, 16)
        Me.lbModificarLongitudMOD.Name = "lbModificarLongitudMOD"
        Me.lbModificarLongitudMOD.Size = New System.Drawing.Size(172, 20)
        Me.lbModificarLongitudMOD.TabIndex = 88
        Me.lbModificarLongitudMOD.Text = "Se recibieron datos de:"
        Me.lbModificarLongitudMOD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbModificarLongitud
        '
        Me.lbModificarLongitud.AutoSize = True
        Me.lbModificarLongitud.BackColor = System.Drawing.Color.DarkSlateGray
        Me.lbModificarLongitud.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbModificarLongitud.ForeColor = System.Drawing.Color.White
        Me.lbModificarLongitud.Location = New System.Drawing.Point(10, 72)
        Me.lbModificarLongitud.Name = "lbModificarLongitud"
        Me.lbModificarLongitud.Size = New System.Drawing.Size(489, 20)
        Me.lbModificarLongitud.TabIndex = 87
        Me.lbModificarLongitud.Text = "Se requiere la asistencia del usuario para continuar con la operación"
        Me.lbModificarLongitud.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbPresentation
        '
        Me.pbPresentation.BackColor = System.Drawing.Color.White
        Me.pbPresentation.Location = New System.Drawing.Point(20, 122)
        Me.pbPresentation.Name = "pbPresentation"
        Me.pbPresentation.Size = New System.Drawing.Size(891, 269)
        Me.pbPresentation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbPresentation.TabIndex = 88
        Me.pbPresentation.TabStop = False
        '
        'ImagbtInfo
        '
        Me.ImagbtInfo.BackColor = System.Drawing.Color.White
        Me.ImagbtInfo.Image = My.Resources.Resources.MainIconInfo_normal
        Me.ImagbtInfo.Location = New System.Drawing.Point(881, 91)
        Me.ImagbtInfo.Name = "ImagbtInfo"
        Me.ImagbtInfo.Size = New System.Drawing.Size(29, 30)
        Me.ImagbtInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImagbtInfo.TabIndex = 87
        Me.ImagbtInfo.TabStop = False
        '
        'ImagWaiting
        '
        Me.ImagWaiting.BackColor = System.Drawing.Color.White
        Me.ImagWaiting.Location = New System.Drawing.Point(29, 497)
        Me.ImagWaiting.Name = "ImagWaiting"
        Me.ImagWaiting.Size = New System.Drawing.Size(118, 20)
        Me.ImagWaiting.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImagWaiting.TabIndex = 85
        Me.ImagWaiting.TabStop = False
        '
        'btOpenGalrevio
        '
        Me.btOpenGalrevio.BackColor = System.Drawing.Color.White
        Me.btOpenGalrevio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btOpenGalrevio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOpenGalrevio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.btOpenGalrevio.Image = My.Resources.Resources.scIcon
        Me.btOpenGalrevio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btOpenGalrevio.Location = New System.Drawing.Point(27, 565)
        Me.btOpenGalrevio.Name = "btOpenGalrevio"
        Me.btOpenGalrevio.Size = New System.Drawing.Size(234, 29)
        Me.btOpenGalrevio.TabIndex = 84
        Me.btOpenGalrevio.Text = "       Ejecutar Galrevio ..."
        Me.btOpenGalrevio.UseCompatibleTextRendering = True
        Me.btOpenGalrevio.UseVisualStyleBackColor = False
        '
        'pbMainLogo
        '
        Me.pbMainLogo.BackColor = System.Drawing.Color.White
        Me.pbMainLogo.Enabled = False
        Me.pbMainLogo.Location = New System.Drawing.Point(12, 16)
        Me.pbMainLogo.Name = "pbMainLogo"
        Me.pbMainLogo.Size = New System.Drawing.Size(385, 48)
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
        Me.pbBackGround.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.pbBackGround.Image = My.Resources.Resources.m_MainBG
        Me.pbBackGround.Location = New System.Drawing.Point(1, 1)
        Me.pbBackGround.Name = "pbBackGround"
        Me.pbBackGround.Size = New System.Drawing.Size(930, 620)
        Me.pbBackGround.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbBackGround.TabIndex = 70
        Me.pbBackGround.TabStop = False
        '
        'frmRcvdData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.CancelButton = Me.btCancel
        Me.ClientSize = New System.Drawing.Size(932, 622)
        Me.Controls.Add(Me.gb1)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.pbPresentation)
        Me.Controls.Add(Me.ImagbtInfo)
        Me.Controls.Add(Me.lbInfo)
        Me.Controls.Add(Me.ImagWaiting)
        Me.Controls.Add(Me.btOpenGalrevio)
        Me.Controls.Add(Me.cbShcVersions)
        Me.Controls.Add(Me.pbMainLogo)
        Me.Controls.Add(Me.pbMaximize)
        Me.Controls.Add(Me.pbMinimize)
        Me.Controls.Add(Me.pbClose)
        Me.Controls.Add(Me.pbBackGround)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRcvdData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Galrevio"
        Me.MenuGalrevio.ResumeLayout(False)
        Me.gb1.ResumeLayout(False)
        Me.gb1.PerformLayout()
        CType(Me.pbPresentation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImagbtInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImagWaiting, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents cbShcVersions As System.Windows.Forms.ComboBox
    Friend WithEvents btOpenGalrevio As System.Windows.Forms.Button
    Friend WithEvents tiCheckData As System.Windows.Forms.Timer
    Friend WithEvents lbInfo As System.Windows.Forms.Label
    Friend WithEvents ImagWaiting As System.Windows.Forms.PictureBox
    Friend WithEvents ImagbtInfo As System.Windows.Forms.PictureBox
    Friend WithEvents pbPresentation As System.Windows.Forms.PictureBox
    Friend WithEvents MenuGalrevio As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenGalrevioMAIN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenGalrevioCIMA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenGalrevioMPIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenGalrevioMURC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenGalrevioDEFO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbModificarLongitud As System.Windows.Forms.Label
    Friend WithEvents btAcceptIntLongitud As System.Windows.Forms.Button
    Friend WithEvents lbModificarLongitudMOD As System.Windows.Forms.Label
    Friend WithEvents edIntLongitud As System.Windows.Forms.TextBox
    Friend WithEvents lbIntLongitud As System.Windows.Forms.Label
    Friend WithEvents lbModulo As System.Windows.Forms.Label
    Friend WithEvents btCancelIntLongitud As System.Windows.Forms.Button
    Friend WithEvents OpenGalrevioCIMC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenGalrevioFCOMP As System.Windows.Forms.ToolStripMenuItem
End Class
