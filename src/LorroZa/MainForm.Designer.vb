<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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

    Friend WithEvents pbRepPantalla As PictureBox
    Friend WithEvents pbBackGround As PictureBox
    Friend WithEvents pbMaximize As PictureBox
    Friend WithEvents pbMinimize As PictureBox
    Friend WithEvents pbClose As PictureBox
    Friend WithEvents lbLoadCases As Label
    Friend WithEvents lbEsqPantalla As Label
    Friend WithEvents pbMainLogo As PictureBox
    Friend WithEvents btGenModel As Button
    Friend WithEvents gbInt As GroupBox
    Friend WithEvents lbIntX As Label
    Friend WithEvents lbIntZ As Label
    Friend WithEvents edIntX As TextBox
    Friend WithEvents edIntZ As TextBox
    Friend WithEvents pbInt As PictureBox
    Friend WithEvents lbIntX1 As Label
    Friend WithEvents lbIntZ1 As Label
    Friend WithEvents btCloseModel As Button
    Friend WithEvents ImagLoading As PictureBox
    Friend WithEvents gbOptions As GroupBox
    Friend WithEvents edModelPath As TextBox
    Friend WithEvents edModelName As TextBox
    Friend WithEvents lbModelName As Label
    Friend WithEvents lbModelPath As Label
    Friend WithEvents chSaveModel As CheckBox
    Friend WithEvents btSelectModelPath As Button
    Friend WithEvents FolderBrowserDialog As FolderBrowserDialog
    Friend WithEvents chRunModel As CheckBox
    Friend WithEvents lbVersion As Label
    Friend WithEvents lbPrcModelInfo As Label
    Friend WithEvents btSendToGalrevio As Button
    Friend WithEvents lbRunModelInfo As TextBox
    Friend WithEvents BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents chlbLoadCases As ListBox
End Class
