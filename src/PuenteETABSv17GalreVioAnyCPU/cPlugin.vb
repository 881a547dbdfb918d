' Exposes a COM-visible plugin whose Main takes the ETABS model and callback, passes both to a
' form and shows it, and tells the host through the callback if setup fails.
Option Explicit On

<ComClass(cPlugin.ClassId, cPlugin.InterfaceId, cPlugin.EventsId)> _
Public Class cPlugin

    Public Const ClassId As String = "6a652ac7-e2c4-4b8b-b749-c8e61e0d4f65"
    Public Const InterfaceId As String = "48a9cd50-4b08-457e-9a79-16936d16083a"
    Public Const EventsId As String = "9592ea92-4ec4-426b-8fdf-520d607b5646"

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub Main(ByRef SapModel As ETABSv17.cSapModel, ByRef ISapPlugin As ETABSv17.cPluginCallback)


        Dim _Form As New FormDatas
        Try
            _Form.setParentPluginObject(Me)
            _Form.setSapModel(SapModel, ISapPlugin)
            ' Show is modeless, so Main returns while the form stays open.
            _Form.Show()

        Catch ex As Exception
            MsgBox("El siguiente error terminó la ejecución de este Plug-In:" & vbNewLine & ex.Message)
            Try
                ' Finish is passed a nonzero value here, and any error it raises is ignored so the
                ' handler itself cannot throw.
                ISapPlugin.Finish(1)
            Catch ex2 As Exception

            End Try
        End Try

    End Sub
End Class
