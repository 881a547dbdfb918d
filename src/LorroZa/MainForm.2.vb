Imports System.ComponentModel
Imports ETABSv17

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

End Class
