''' <summary>
''' Information window that the user drags by the top band of its background picture and closes with
''' the close picture, the OK button or Escape. MouseDown stores the cursor's screen position, and
''' each MouseMove shifts the form by the change since that stored position.
''' </summary>
Public Class frmInfo

    Private mPos As Point
    Private dPos As Point
    Private Sub pbBG_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbBG.MouseDown
        mPos = MousePosition
    End Sub

    Private Sub pbBG_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbBG.MouseMove
        If e.Y < 64 Then
            If MouseButtons = MouseButtons.Left Then
                ' Moving by the delta since the last event keeps the drag incremental: a cursor
                ' going from (100, 20) to (105, 18) moves the form 5 right and 2 up.
                dPos = MousePosition - mPos
                Me.Location += dPos
            End If
        End If
        ' Refreshing on every move, even outside the top 64 pixels or with no button held, stops a
        ' later drag from jumping by the distance travelled in between.
        mPos = MousePosition
    End Sub

    Private Sub frmInfo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        pbClose.Image = My.Resources.close_normal
        pbMainLogo.Image = My.Resources.Galrevio_Revit
        pbLogo.Image = My.Resources.logo
    End Sub

    Private Sub pbClose_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pbClose.MouseDown
        pbClose.Image = My.Resources.close_pressed
    End Sub
    Private Sub pbClose_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles pbClose.MouseEnter
        pbClose.Image = My.Resources.close_hover
    End Sub
    Private Sub pbClose_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles pbClose.MouseLeave
        pbClose.Image = My.Resources.close_normal
    End Sub


    Private Sub pbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbClose.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

    Private Sub frmInfo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Escape) Then Me.Close()
    End Sub
End Class
