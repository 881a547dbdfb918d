
''' <summary>
''' Ayudas de las pruebas: valores del registro que se restauran al terminar, argumentos de la
''' línea de órdenes de la aplicación probada y los mensajes que muestran los formularios.
''' </summary>
Public Module Ayudas

    ''' <summary>
    ''' Fija (o borra, con Nothing) un valor del registro y devuelve una acción que deja el valor
    ''' anterior tal como estaba.
    ''' </summary>
    Public Function FijarValor(Clave As String, Nombre As String, Valor As String) As Action
        Dim raiz As RegistryKey = If(Clave.StartsWith("HKEY_LOCAL_MACHINE"), Registry.LocalMachine, Registry.CurrentUser)
        Dim ruta As String = Clave.Substring(Clave.IndexOf("\") + 1)
        Dim anterior As Object = Registry.GetValue(Clave, Nombre, Nothing)
        Dim Escribir = Sub(v As Object)
                           Using k As RegistryKey = raiz.CreateSubKey(ruta)
                               If v Is Nothing Then k.DeleteValue(Nombre, False) Else k.SetValue(Nombre, v)
                           End Using
                       End Sub
        Escribir(Valor)
        Return Sub() Escribir(anterior)
    End Function

    ''' <summary>
    ''' Da a My.Application del ensamblado probado los argumentos con que el programa se habría
    ''' iniciado.
    ''' </summary>
    Public Sub FijarArgumentos(Ensamblado As Assembly, ParamArray Args() As String)
        Dim proyecto As Type = Ensamblado.GetTypes().First(Function(t) t.FullName.EndsWith(".My.MyProject"))
        Dim app As Object = proyecto.GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim prop As PropertyInfo = GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance)
        prop.SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)(Args))
    End Sub

    ''' <summary>
    ''' Ejecuta Accion y cierra cada cuadro de mensaje que se abra mientras tanto, pulsando el botón
    ''' indicado. Devuelve el texto de los mensajes en el orden en que se mostraron.
    ''' </summary>
    Public Function Mensajes(Accion As Action, Optional Boton As DialogResult = DialogResult.OK) As List(Of String)
        Dim textos As New List(Of String)
        Dim campo As FieldInfo = Nothing
        Dim reloj As New Timer With {.Interval = 50}
        AddHandler reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                           If campo Is Nothing Then campo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           textos.Add(CStr(campo.GetValue(f)))
                                           f.DialogResult = Boton
                                       End If
                                   Next
                               End Sub
        reloj.Start()
        Try
            Accion()
        Finally
            reloj.Stop()
            reloj.Dispose()
        End Try
        Return textos
    End Function

    ''' <summary>
    ''' Ejecuta Accion y, en cuanto se abre un formulario modal de tipo T, le aplica AlAbrirse una
    ''' vez (que debe cerrarlo).
    ''' </summary>
    Public Sub ConDialogo(Of T As Form)(Accion As Action, AlAbrirse As Action(Of T))
        Dim hecho As Boolean = False
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If f IsNot Nothing AndAlso Not hecho Then
                                       hecho = True
                                       reloj.Stop()
                                       AlAbrirse(f)
                                   End If
                               End Sub
        reloj.Start()
        Try
            Accion()
        Finally
            reloj.Dispose()
        End Try
        Assert.True(hecho, "No se abrió " & GetType(T).Name)
    End Sub

End Module
