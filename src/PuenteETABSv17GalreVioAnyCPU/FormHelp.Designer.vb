<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHelp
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
        Me.lbAyuda = New System.Windows.Forms.Label()
        Me.btCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbAyuda
        '
        Me.lbAyuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAyuda.Location = New System.Drawing.Point(12, 12)
        Me.lbAyuda.Name = "lbAyuda"
        Me.lbAyuda.Size = New System.Drawing.Size(396, 130)
        Me.lbAyuda.TabIndex = 0
        Me.lbAyuda.Text = "1. Marque los casos de carga, las combinaciones y los apoyos cuyas reacciones desea enviar." & vbCrLf & vbCrLf &
            "2. Si el modelo no tiene resultados, pulse el botón para ejecutar el análisis." & vbCrLf & vbCrLf &
            "3. Elija la versión de GalreVio y pulse «Enviar a Galrevio»."
        '
        'btCerrar
        '
        Me.btCerrar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btCerrar.Location = New System.Drawing.Point(318, 150)
        Me.btCerrar.Name = "btCerrar"
        Me.btCerrar.Size = New System.Drawing.Size(90, 26)
        Me.btCerrar.TabIndex = 1
        Me.btCerrar.Text = "Cerrar"
        Me.btCerrar.UseVisualStyleBackColor = True
        '
        'FormHelp
        '
        Me.AcceptButton = Me.btCerrar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 188)
        Me.Controls.Add(Me.btCerrar)
        Me.Controls.Add(Me.lbAyuda)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ayuda"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lbAyuda As System.Windows.Forms.Label
    Friend WithEvents btCerrar As System.Windows.Forms.Button
End Class
