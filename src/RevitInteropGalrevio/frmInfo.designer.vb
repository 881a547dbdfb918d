<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfo))
        Me.btOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.pbH1 = New System.Windows.Forms.PictureBox()
        Me.pbH2 = New System.Windows.Forms.PictureBox()
        Me.pbH3 = New System.Windows.Forms.PictureBox()
        Me.pbClose = New System.Windows.Forms.PictureBox()
        Me.pbMainLogo = New System.Windows.Forms.PictureBox()
        Me.pbBG = New System.Windows.Forms.PictureBox()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbH1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbH2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbH3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMainLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btOK
        '
        Me.btOK.BackColor = System.Drawing.Color.White
        Me.btOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.btOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btOK.Location = New System.Drawing.Point(466, 300)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(89, 25)
        Me.btOK.TabIndex = 81
        Me.btOK.Text = "OK"
        Me.btOK.UseCompatibleTextRendering = True
        Me.btOK.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(173, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(365, 97)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.Label2.Location = New System.Drawing.Point(36, 234)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(500, 35)
        Me.Label2.TabIndex = 86
        Me.Label2.Text = "Esta aplicación forma  parte  del software Galrevio,  los derechos  exclusivos  d" & _
    "e propiedad intelectual sobre este pertenecen a sus desarrolladores."
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(22, 294)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(372, 33)
        Me.Label3.TabIndex = 87
        Me.Label3.Text = "La Habana, Cuba - Junio de 2020" & Global.Microsoft.VisualBasic.ChrW(10) & "CopyRight © 2015 - 2020. Todos los derechos reservados."
        '
        'pbLogo
        '
        Me.pbLogo.BackColor = System.Drawing.Color.White
        Me.pbLogo.Enabled = False
        Me.pbLogo.Location = New System.Drawing.Point(47, 106)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(100, 97)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbLogo.TabIndex = 91
        Me.pbLogo.TabStop = False
        '
        'pbH1
        '
        Me.pbH1.BackColor = System.Drawing.Color.White
        Me.pbH1.Enabled = False
        Me.pbH1.Image = My.Resources.Resources.Header
        Me.pbH1.Location = New System.Drawing.Point(21, 88)
        Me.pbH1.Name = "pbH1"
        Me.pbH1.Size = New System.Drawing.Size(534, 5)
        Me.pbH1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbH1.TabIndex = 90
        Me.pbH1.TabStop = False
        '
        'pbH2
        '
        Me.pbH2.BackColor = System.Drawing.Color.White
        Me.pbH2.Enabled = False
        Me.pbH2.Image = My.Resources.Resources.Header
        Me.pbH2.Location = New System.Drawing.Point(22, 218)
        Me.pbH2.Name = "pbH2"
        Me.pbH2.Size = New System.Drawing.Size(534, 5)
        Me.pbH2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbH2.TabIndex = 89
        Me.pbH2.TabStop = False
        '
        'pbH3
        '
        Me.pbH3.BackColor = System.Drawing.Color.White
        Me.pbH3.Enabled = False
        Me.pbH3.Image = My.Resources.Resources.Header
        Me.pbH3.Location = New System.Drawing.Point(21, 277)
        Me.pbH3.Name = "pbH3"
        Me.pbH3.Size = New System.Drawing.Size(534, 5)
        Me.pbH3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbH3.TabIndex = 88
        Me.pbH3.TabStop = False
        '
        'pbClose
        '
        Me.pbClose.BackColor = System.Drawing.Color.White
        Me.pbClose.Location = New System.Drawing.Point(536, 1)
        Me.pbClose.Name = "pbClose"
        Me.pbClose.Size = New System.Drawing.Size(41, 30)
        Me.pbClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbClose.TabIndex = 76
        Me.pbClose.TabStop = False
        '
        'pbMainLogo
        '
        Me.pbMainLogo.BackColor = System.Drawing.Color.White
        Me.pbMainLogo.Enabled = False
        Me.pbMainLogo.Location = New System.Drawing.Point(9, 9)
        Me.pbMainLogo.Name = "pbMainLogo"
        Me.pbMainLogo.Size = New System.Drawing.Size(385, 48)
        Me.pbMainLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbMainLogo.TabIndex = 75
        Me.pbMainLogo.TabStop = False
        '
        'pbBG
        '
        Me.pbBG.Image = My.Resources.Resources.m_MainBGM
        Me.pbBG.Location = New System.Drawing.Point(1, 1)
        Me.pbBG.Name = "pbBG"
        Me.pbBG.Size = New System.Drawing.Size(576, 346)
        Me.pbBG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbBG.TabIndex = 48
        Me.pbBG.TabStop = False
        '
        'frmInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.ClientSize = New System.Drawing.Size(578, 348)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.pbH1)
        Me.Controls.Add(Me.pbH2)
        Me.Controls.Add(Me.pbH3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.pbClose)
        Me.Controls.Add(Me.pbMainLogo)
        Me.Controls.Add(Me.pbBG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Galrevio"
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbH1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbH2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbH3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMainLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbBG As System.Windows.Forms.PictureBox
    Friend WithEvents pbMainLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pbClose As System.Windows.Forms.PictureBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pbH3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbH2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbH1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox

End Class
