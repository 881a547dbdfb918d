' Switches the form between a busy display and its normal input display. Passing True pins the
' window above others, hides the input controls and buttons, and shows a centred loading image
' with two status labels beneath it. Passing False releases the pin, brings the inputs back, and
' shows the close and send buttons only when a model object exists.
Imports System.Resources
Imports System.Runtime.InteropServices
Imports ETABSv17

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Public Sub ProcesandoModelo(ByRef Act As Boolean)
        ' Errors from the window calls are swallowed, so the controls below are still toggled.
        Try
            If Act Then
                ' HWND_TOPMOST pins the window topmost and HWND_NOTOPMOST releases it; wFlags makes
                ' the call ignore the zero position and size.
                SetWindowPos(Me.Handle.ToInt32, HWND_TOPMOST, 0, 0, 0, 0, wFlags)
            Else
                SetWindowPos(Me.Handle.ToInt32, HWND_NOTOPMOST, 0, 0, 0, 0, wFlags)
            End If

            Me.RefreshAndWait(0)
        Catch ex As Exception

        End Try

        pbRepPantalla.Visible = Not Act
        chlbLoadCases.Visible = Not Act
        gbInt.Visible = Not Act
        gbOptions.Visible = Not Act
        lbLoadCases.Visible = Not Act
        lbEsqPantalla.Visible = Not Act
        btGenModel.Visible = Not Act
        ' While busy, both buttons stay hidden whether or not a model is loaded.
        If Act Then
            btSendToGalrevio.Visible = Not Act
            btCloseModel.Visible = Not Act
        Else
            ' A failed check counts as no model, so both buttons stay hidden.
            Try
                If myCsiModel IsNot Nothing Then
                    btCloseModel.Visible = True
                    btSendToGalrevio.Visible = True
                Else
                    btCloseModel.Visible = False
                    btSendToGalrevio.Visible = False
                End If
            Catch ex As Exception
                btCloseModel.Visible = False
                btSendToGalrevio.Visible = False
            End Try
        End If
        lbPrcModelInfo.Visible = Act
        lbRunModelInfo.Visible = Act
        ' With a form height of 600 and an image height of 100, the image top is 250 and this
        ' label's top is 360, just under the image.
        lbPrcModelInfo.Top = CInt((Me.Height - ImagLoading.Height) / 2 + ImagLoading.Height + 10)
        lbPrcModelInfo.Left = CInt((Me.Width - lbPrcModelInfo.Width) / 2)
        ' Adds the first label's height, so this label sits directly below it.
        lbRunModelInfo.Top = CInt((Me.Height - ImagLoading.Height) / 2 + ImagLoading.Height + lbPrcModelInfo.Height + 10)
        lbRunModelInfo.Left = CInt((Me.Width - lbRunModelInfo.Width) / 2)

        ImagLoading.Top = CInt((Me.Height - ImagLoading.Height) / 2)
        ImagLoading.Left = CInt((Me.Width - ImagLoading.Width) / 2)
        ImagLoading.Visible = Act
        ImagLoading.Enabled = Act
    End Sub

    Private Sub chlbLoadCases_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("")
    End Sub
End Class
