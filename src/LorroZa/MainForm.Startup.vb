' Sets up the main form's startup, drawing and CSI program connection. On load, the first
' command-line argument goes into Args, and ActAll loads data through LoadData. ActAll then fills
' the inputs, labels, images and load-case list, and turns on AllowPaint so pbRepPantalla_Paint
' can draw the wall section. Load then starts SAP2000 or ETABS through CSIProgramINI, which leaves
' its API object in myCsiObject for CSIProgramFIN to close later. If startup fails, the path of a
' sibling executable is written to a temp file and the form closes, or a message is shown.
Imports ETABSv17
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds the label of each load type whose Pr..._H array is not empty to the list, in the fixed
    ''' order of the If lines. For example, if only PrTerrTrasdos_H and PrSismo_H have items, the
    ''' list shows TxTerrTrasdos then TxSismo; if none have items, the list stays empty.
    ''' </summary>
    Public Sub ExtractLoadCases(chlb As ListBox)
        Dim i As Integer
        Dim s(-1) As String
        chlb.Items.Clear()

        ' s starts with zero elements, and each ReDim Preserve grows it by one so the label can go
        ' in the new last slot.
        If PrTerrTrasdos_H.Length > 0 Then ReDim Preserve s(s.Length) : s(s.Length - 1) = TxTerrTrasdos
        If PrTerrIntrados_H.Length > 0 Then ReDim Preserve s(s.Length) : s(s.Length - 1) = TxTerrIntrados
        If PrAguaTrasdos_H.Length > 0 Then ReDim Preserve s(s.Length) : s(s.Length - 1) = TxAguaTrasdos
        If PrAguaIntrados_H.Length > 0 Then ReDim Preserve s(s.Length) : s(s.Length - 1) = TxAguaIntrados
        If PrScLin_H.Length > 0 Then ReDim Preserve s(s.Length) : s(s.Length - 1) = TxScLin
        If PrScUnifInf_H.Length > 0 Then ReDim Preserve s(s.Length) : s(s.Length - 1) = TxScUnifInf
        If PrScUnifFin_H.Length > 0 Then ReDim Preserve s(s.Length) : s(s.Length - 1) = TxScUnifFin
        If PrSismo_H.Length > 0 Then ReDim Preserve s(s.Length) : s(s.Length - 1) = TxSismo

        For i = 0 To s.Length - 1
            chlb.Items.Add(s(i))
        Next
    End Sub

    Public Sub DrawPantalla(ByVal Pb As PictureBox)
        Pb.Refresh()
    End Sub

    ''' <summary>
    ''' Fix truncates toward zero, so Trunc(-2.7) is -2 and Trunc(2.7) is 2. Values outside the
    ''' Integer range make CInt throw OverflowException.
    ''' </summary>
    Public Function Trunc(ByVal X As Double) As Integer
        Trunc = CInt(Fix(X))
    End Function
    ''' <summary>
    ''' Keeps the sign of X because Fix truncates toward zero: Resto(2.7) is about 0.7 and
    ''' Resto(-2.7) about -0.7.
    ''' </summary>
    Public Function Resto(ByVal X As Double) As Double
        Resto = X - Fix(X)
    End Function

    Public Sub ActAll()
        Dim Result As Boolean
        ' Nothing on the form changes unless LoadData succeeds.
        Result = LoadData(Args)
        If Result Then
            ' Multiplying by 1000, rounding and dividing back keeps three decimals; Math.Round
            ' rounds halves to even. For example, AnchoMuro = 1 gives IntXOpt 0.2, IntXMin 0.05
            ' and IntXMax 1.
            IntXOpt = Math.Round((1000 * AnchoMuro / 5)) / 1000
            IntZOpt = Math.Round((1000 * (AltPant + EspBase + mcIncH - mcDistTopS2) / 25)) / 1000
            IntXMin = Math.Round((1000 * AnchoMuro / 20)) / 1000
            ' Dividing by 0.8 / CoefIncGraf is the same as multiplying by CoefIncGraf / 0.8. A
            ' height sum of 5 with CoefIncGraf 1 gives 6.25.
            IntZMin = Math.Round((1000 * (AltPant + EspBase + mcIncH - mcDistTopS2) / (0.8 / CoefIncGraf))) / 1000
            IntXMax = Math.Round((1000 * AnchoMuro)) / 1000
            IntZMax = Math.Round((1000 * AltPant / 5)) / 1000

            edIntX.Text = IntXOpt.ToString
            edIntZ.Text = IntZOpt.ToString
            edModelName.Text = "Mi_Modelo"
            ' The default folder is the user's Documents folder plus the program name, such as
            ' ...\ETABS.
            edModelPath.Text = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & IO.Path.DirectorySeparatorChar & CSIProgramName

            ' Only "SAP2000" and "ETABS" set the versions text and images. Any other name, or an
            ' AppType other than "tInt" or "tNac", leaves the previous images in place.
            If CSIProgramName = "SAP2000" Then
                VersionesCompatibles = "Versiones 19, 20, 21 y versiones superiores"
                If AppType = "tInt" Then
                    pbMainLogo.Image = My.Resources.CSIsap_galrevio_dn
                ElseIf AppType = "tNac" Then
                    pbMainLogo.Image = My.Resources.CSIsap_galrevio_cu
                End If
                btGenModel.Image = My.Resources.IconSAP
            ElseIf CSIProgramName = "ETABS" Then
                VersionesCompatibles = "Versiones 16, 17, 18 y versiones superiores"
                If AppType = "tInt" Then
                    pbMainLogo.Image = My.Resources.CSIetabs_galrevio_dn
                ElseIf AppType = "tNac" Then
                    pbMainLogo.Image = My.Resources.CSIetabs_galrevio_cu
                End If
                btGenModel.Image = My.Resources.IconETABS
            End If

            ' CSIProgramVersion is read here, so this label is only current after CSIProgramINI
            ' has run; that is why Load calls ActAll a second time on success.
            lbVersion.Text = "Nota:" & vbCr & "El modelo de la pantalla se generará con la versión " & CSIProgramVersion.ToString & " de " & CSIProgramName
            lbPrcModelInfo.Text = WaitPrcModelo
            btGenModel.Text = GenModelo
            btCloseModel.Text = CerModelo
            btSendToGalrevio.Text = SendToSHC

            btCloseModel.Image = My.Resources.iconExit
            btSendToGalrevio.Image = My.Resources.iconForward

            pbInt.Image = My.Resources.Int
            pbClose.Image = My.Resources.m_close_normal
            pbMinimize.Image = My.Resources.m_min_normal
            pbMaximize.Image = My.Resources.m_max_unavailable

            ExtractLoadCases(chlbLoadCases)

            ' AllowPaint must be True before the refresh, because the Paint handler draws nothing
            ' while it is False.
            AllowPaint = True
            DrawPantalla(pbRepPantalla)
        End If
    End Sub

    ''' <summary>
    ''' Returns a when the two are equal, or when either is NaN, since a &gt; b is then False.
    ''' </summary>
    Public Function MinValue(ByVal a As Double, ByVal b As Double) As Double
        If a > b Then
            Return b
        Else
            Return a
        End If
    End Function

    Private Sub pbRepPantalla_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles pbRepPantalla.Paint
        Dim MargenAux As Double = 20
        Dim relacion As Double
        Dim Cb As New SolidBrush(Color.Gray)
        Dim CbAcot As New SolidBrush(Color.RoyalBlue)
        Dim Cp As New Pen(Color.Black, 2)
        Dim CpAcot As New Pen(Color.RoyalBlue, 1)
        Dim CpAcotF As New Pen(Color.RoyalBlue, 2)
        Dim font_MuroESTILO As New Font("arial", 9)
        Dim estiloAcot As StringFormatFlags
        Dim Verticalstring As New System.Drawing.StringFormat()
        Dim Puntos(3) As Point
        If AllowPaint Then

            ' The scale in pixels per metre is the smaller of the height fit and the bottom-width
            ' fit, so the whole section fits. A 20 px margin goes on each side, plus 80 px
            ' vertically and 40 px horizontally for the dimension lines. Example: a 400x300 box
            ' with AltPant 4 and EspBotPant 2 gives min(280/4, 220/2) = 70.
            relacion = MinValue((pbRepPantalla.Height - (2 * MargenAux) - 80) / AltPant, _
                                       (pbRepPantalla.Width - (2 * MargenAux) - 40) / EspBotPant)

            '
            '       ----3----2
            '      /         /
            '     /          /
            '    /           /
            '   0-----------1
            '
            '
            Puntos(0).X = CInt(Fix(((pbRepPantalla.Width - relacion * EspBotPant) / 2)) - 20)
            ' Points 0 and 1 share the bottom edge, centred vertically. In the example, Y =
            ' Fix((400+280)/2) = 340, and the X values are 80-20 = 60 and 220-20 = 200 after the
            ' 20 px shift left that leaves room for the right-hand dimension.
            Puntos(0).Y = CInt(Fix((pbRepPantalla.Height + relacion * AltPant) / 2))

            Puntos(1).X = CInt(Fix(((pbRepPantalla.Width + relacion * EspBotPant) / 2)) - 20)
            Puntos(1).Y = CInt(Fix((pbRepPantalla.Height + relacion * AltPant) / 2))

            ' The top-left corner sits DistMedPant metres right of the bottom-left corner, and the
            ' top-right corner is EspTopPant further on. Both are at top Y = Fix((400-280)/2) = 60
            ' in the example.
            Puntos(3).X = CInt(Puntos(0).X + Fix(relacion * DistMedPant))
            Puntos(3).Y = CInt(Fix((pbRepPantalla.Height - relacion * AltPant) / 2))

            Puntos(2).X = CInt(Puntos(0).X + Fix(relacion * DistMedPant + relacion * EspTopPant))
            Puntos(2).Y = CInt(Fix((pbRepPantalla.Height - relacion * AltPant) / 2))

            ' The point order 0,1,2,3 traces the outline without crossing, so the filled polygon
            ' is the section.
            e.Graphics.FillPolygon(Cb, Puntos)
            e.Graphics.DrawPolygon(Cp, Puntos)


            'COTA VERTICAL 1
            e.Graphics.DrawLine(CpAcot, Puntos(1).X + 7, Puntos(1).Y, Puntos(1).X + 40, Puntos(1).Y)
            ' The vertical dimension uses two extension lines reaching to P1.X+40 and a dimension
            ' line at P1.X+33, inset 7 px at each end. A 10 px diagonal tick marks each end, and
            ' the height label is drawn rotated and centred between the two levels.
            e.Graphics.DrawLine(CpAcot, Puntos(2).X + 7, Puntos(2).Y, Puntos(1).X + 40, Puntos(2).Y)
            e.Graphics.DrawLine(CpAcot, Puntos(1).X + 33, Puntos(1).Y + 7, Puntos(1).X + 33, Puntos(2).Y - 7)
            e.Graphics.DrawLine(CpAcotF, Puntos(1).X + 38, Puntos(1).Y + 5, Puntos(1).X + 28, Puntos(1).Y - 5)
            e.Graphics.DrawLine(CpAcotF, Puntos(1).X + 38, Puntos(2).Y + 5, Puntos(1).X + 28, Puntos(2).Y - 5)
            Verticalstring.Alignment = StringAlignment.Center
            Verticalstring.LineAlignment = StringAlignment.Center
            Verticalstring.FormatFlags = StringFormatFlags.DirectionVertical
            e.Graphics.DrawString(Format(AltPant, "0.00 m"), font_MuroESTILO, CbAcot, Puntos(1).X + 41, (Puntos(1).Y + Puntos(2).Y) / 2, Verticalstring)

            'COTA HORIZONTAL 1
            e.Graphics.DrawLine(CpAcot, Puntos(0).X, Puntos(0).Y + 7, Puntos(0).X, Puntos(0).Y + 40)
            e.Graphics.DrawLine(CpAcot, Puntos(1).X, Puntos(1).Y + 7, Puntos(1).X, Puntos(1).Y + 40)
            e.Graphics.DrawLine(CpAcot, Puntos(0).X - 7, Puntos(0).Y + 33, Puntos(1).X + 7, Puntos(1).Y + 33)
            e.Graphics.DrawLine(CpAcotF, Puntos(0).X + 5, Puntos(0).Y + 28, Puntos(0).X - 5, Puntos(0).Y + 38)
            e.Graphics.DrawLine(CpAcotF, Puntos(1).X + 5, Puntos(1).Y + 28, Puntos(1).X - 5, Puntos(1).Y + 38)
            ' Replacing DirectionVertical here makes the width labels read horizontally; the
            ' centre alignment set above still applies.
            Verticalstring.FormatFlags = StringFormatFlags.DisplayFormatControl

            ' A bottom edge 50 px wide or less is too narrow for the label. The dimension line is
            ' then carried 50 px to the right and the text is centred at P1.X+30.
            If Puntos(1).X - Puntos(0).X > 50 Then
                e.Graphics.DrawString(Format(EspBotPant, "0.00 m"), font_MuroESTILO, CbAcot, (Puntos(0).X + Puntos(1).X) / 2, Puntos(1).Y + 25, Verticalstring)
            Else
                e.Graphics.DrawLine(CpAcot, Puntos(1).X, Puntos(1).Y + 33, Puntos(1).X + 50, Puntos(1).Y + 33)
                e.Graphics.DrawString(Format(EspBotPant, "0.00 m"), font_MuroESTILO, CbAcot, Puntos(1).X + 30, Puntos(1).Y + 25, Verticalstring)
            End If

            'COTA HORIZONTAL 2
            e.Graphics.DrawLine(CpAcot, Puntos(2).X, Puntos(2).Y - 7, Puntos(2).X, Puntos(2).Y - 40)
            e.Graphics.DrawLine(CpAcot, Puntos(3).X, Puntos(3).Y - 7, Puntos(3).X, Puntos(3).Y - 40)
            e.Graphics.DrawLine(CpAcot, Puntos(3).X - 7, Puntos(3).Y - 33, Puntos(2).X + 7, Puntos(2).Y - 33)
            e.Graphics.DrawLine(CpAcotF, Puntos(3).X - 5, Puntos(3).Y - 28, Puntos(3).X + 5, Puntos(3).Y - 38)
            e.Graphics.DrawLine(CpAcotF, Puntos(2).X - 5, Puntos(2).Y - 28, Puntos(2).X + 5, Puntos(2).Y - 38)
            Verticalstring.FormatFlags = StringFormatFlags.DisplayFormatControl

            ' Same narrow-edge rule for the top width, with the label 41 px above the top edge.
            If Puntos(2).X - Puntos(3).X > 50 Then
                e.Graphics.DrawString(Format(EspTopPant, "0.00 m"), font_MuroESTILO, CbAcot, (Puntos(3).X + Puntos(2).X) / 2, Puntos(3).Y - 41, Verticalstring)
            Else
                e.Graphics.DrawLine(CpAcot, Puntos(2).X, Puntos(2).Y - 33, Puntos(2).X + 50, Puntos(2).Y - 33)
                e.Graphics.DrawString(Format(EspTopPant, "0.00 m"), font_MuroESTILO, CbAcot, Puntos(2).X + 30, Puntos(3).Y - 41, Verticalstring)
            End If


        End If
        ' Each repaint creates its own brushes, pens, font and format, so each one frees them.
        Cb.Dispose()
        CbAcot.Dispose()
        Cp.Dispose()
        CpAcot.Dispose()
        CpAcotF.Dispose()
        font_MuroESTILO.Dispose()
        Verticalstring.Dispose()
    End Sub

    ''' <summary>
    ''' Returns False only if Process.Start throws, for example when the file is missing. The form
    ''' is closed only after the process has started.
    ''' </summary>
    Public Function RunExe(ByVal Path As String, ByVal Args As String, ByVal CloseCurrentExeOnSuccessfully As Boolean) As Boolean
        Dim MyProcess As System.Diagnostics.Process
        Dim ex As System.Exception
        Try
            MyProcess = New System.Diagnostics.Process
            MyProcess.StartInfo.FileName = Path
            MyProcess.StartInfo.Arguments = Args
            MyProcess.Start()
        Catch ex
            Return False
        End Try
        If CloseCurrentExeOnSuccessfully Then Me.Close()
        Return True
    End Function

    ''' <summary>
    ''' OpenMode.Output overwrites any existing file, so the file named scdataE in the temp folder
    ''' ends up holding only Param and a line break.
    ''' </summary>
    Public Sub GenErrorFile(ByVal Param As String, ByVal CloseProgram As Boolean)
        Dim ArchivoDeTexto As Integer
        ArchivoDeTexto = FreeFile()
        FileOpen(ArchivoDeTexto, System.IO.Path.GetTempPath & "scdataE", OpenMode.Output)
        PrintLine(ArchivoDeTexto, Param)
        FileClose(ArchivoDeTexto)
        If CloseProgram Then
            Me.Close()
        End If
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Result As Boolean
        Dim i As Integer
        Dim TempErr As System.Exception
        Dim CurrentProgramName As String
        Dim TitleMsgBox, TextMsgBox As String
        Dim ProgramRunList(2) As String

        Result = False
        CurrentProgramName = System.IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath)

        Try
            ' Empties the temp file at startup, so an earlier run cannot leave a path in it. If
            ' writing fails, the message is shown and the thread exits.
            GenErrorFile("", False)
        Catch ex As System.Exception
            MsgBox(ex.Message)
            Application.ExitThread()
        End Try

        Try
            ' CommandLineArgs.Item(0) throws when there are no arguments; that case is treated as
            ' empty, and an empty argument ends the program.
            Args = My.Application.CommandLineArgs.Item(0)
        Catch TempErr
            Args = ""
        End Try

        If Args = "" Then
            Application.ExitThread()
            Exit Sub
        End If

        ActAll()

        ' Centres the form on the point (CenterPosX, CenterPosY).
        Me.Location = New Point(CenterPosX - (Me.Width / 2), CenterPosY - (Me.Height / 2))

        TitleMsgBox = "Error al iniciar plugins"
        TextMsgBox = "Ocurrió un error al intentar inicializar el plugins para el modelado de la pantalla del muro en " & CSIProgramName & _
                     vbCr & vbCr & "El error ocurrido puede ser debido a que no existe ninguna versión compatible de " & _
                     CSIProgramName & " instalada en el equipo, o que presentan problemas al ejecutarse" & vbCr & vbCr & _
                     "Este plugin es compatible con las siguienes versiones de " & _
                     CSIProgramName & ":" & vbCr & vbCr & " - " & VersionesCompatibles

        ' Builds the three executable names with suffixes 1 to 3. For any other program name, the
        ' entries stay Nothing.
        For i = 0 To 2
            If CSIProgramName = "SAP2000" Then
                ProgramRunList(i) = "Cyvivik_ModPantallaSAP2000_" & (i + 1).ToString
            ElseIf CSIProgramName = "ETABS" Then
                ProgramRunList(i) = "LorroZa_" & (i + 1).ToString
            End If
        Next

        Result = CSIProgramINI()

        If Not Result Then
            ' Finds this executable's position in the list. If the name is not there, the loop
            ' finishes with i = 3.
            For i = 0 To 2
                If CurrentProgramName = ProgramRunList(i) Then Exit For
            Next

            ' Only the first and second executables have a later one to fall back to. For example,
            ' LorroZa_1 writes the path of LorroZa_2.exe if that file exists, or otherwise the
            ' path of LorroZa_3.exe, and then closes. LorroZa_2 checks only LorroZa_3.exe.
            If i < 2 Then
                If System.IO.File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & IO.Path.DirectorySeparatorChar & ProgramRunList(i + 1) & ".exe") Then
                    GenErrorFile(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & IO.Path.DirectorySeparatorChar & ProgramRunList(i + 1) & ".exe", True)
                ElseIf i + 1 = 1 And System.IO.File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & IO.Path.DirectorySeparatorChar & ProgramRunList(2) & ".exe") Then
                    GenErrorFile(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & IO.Path.DirectorySeparatorChar & ProgramRunList(2) & ".exe", True)
                Else
                    MsgBox(TextMsgBox, , TitleMsgBox)
                    Me.Close()
                End If
            Else
                MsgBox(TextMsgBox, , TitleMsgBox)
                Me.Close()
            End If
        Else
            ' Runs ActAll again now that CSIProgramVersion is set, so the version label shows it.
            ActAll()
        End If
    End Sub

    Private Sub pbClose_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles pbClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Holding the left button moves the form by the screen distance the cursor moved since the
    ''' last event. mPos is updated on every move, so each step adds only the latest delta.
    ''' </summary>
    Private Sub pbBackGround_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbBackGround.MouseMove, pbMainLogo.MouseMove
        If MouseButtons = Windows.Forms.MouseButtons.Left Then
            dPos = MousePosition - mPos
            Me.Location += dPos
        End If
        mPos = MousePosition
    End Sub

    Private Sub pbBackGround_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbBackGround.MouseDown, pbMainLogo.MouseDown
        ' Setting mPos on press keeps the first drag step from jumping by the distance covered
        ' since the last move.
        mPos = MousePosition
    End Sub

    Private Sub pbClose_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbClose.MouseDown
        ' These handlers swap the close and minimize images for the pressed, hover and normal
        ' states.
        pbClose.Image = My.Resources.m_close_pressed
    End Sub

    Private Sub pbClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbClose.MouseLeave
        pbClose.Image = My.Resources.m_close_normal
    End Sub

    Private Sub pbMinimize_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbMinimize.MouseDown
        pbMinimize.Image = My.Resources.m_min_pressed
    End Sub

    Private Sub pbMinimize_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbMinimize.MouseLeave
        pbMinimize.Image = My.Resources.m_min_normal
    End Sub

    Private Sub pbClose_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbClose.MouseEnter
        pbClose.Image = My.Resources.m_close_hover
    End Sub


    Private Sub pbMinimize_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbMinimize.MouseEnter
        pbMinimize.Image = My.Resources.m_min_hover
    End Sub


    ''' <summary>
    ''' The loop always runs at least once and counts up in steps of 10. T = 0 gives one pass and T
    ''' = 25 gives three; each pass handles pending messages and repaints the form.
    ''' </summary>
    Public Sub RefreshAndWait(Optional ByRef T As Integer = 0)
        Dim counter, step1 As Integer
        step1 = 10
        counter = 0
        Do
            counter = counter + step1
            Application.DoEvents()
            Me.Refresh()
        Loop Until (counter >= T)
    End Sub

    ''' <summary>
    ''' Runs four steps in order: create the API helper, create the program object by ProgID, read
    ''' its API version, then start the application. A failure at any step returns False at once.
    ''' </summary>
    Public Function CSIProgramINI() As Boolean

        ' Cleared at the start, so a reference from an earlier run does not carry into this
        ' attempt.
        myCsiObject = Nothing

        Dim exHELP As System.Exception
        Dim exAV As System.Exception
        Dim exRUN As System.Exception
        Dim ex As System.Exception

        ProcesandoModelo(True)

        Try
            myHelper = New ETABSv17.Helper
        Catch exHELP
            Return False
        End Try

        Call RefreshAndWait(0)

        Try
            If CSIProgramName = "SAP2000" Then
                ' If CSIProgramName matches neither branch, myCsiObject stays Nothing. The version
                ' call below then throws and the function returns False.
                myCsiObject = myHelper.CreateObjectProgID("CSI.SAP2000.API.SapObject")
            ElseIf CSIProgramName = "ETABS" Then
                myCsiObject = myHelper.CreateObjectProgID("CSI.ETABS.API.ETABSObject")
            End If
        Catch exAV
            Return False
        End Try

        Call RefreshAndWait(0)

        Try
            CSIProgramVersion = myCsiObject.GetOAPIVersionNumber
        Catch exRUN
            Return False
        End Try
        lbRunModelInfo.Text = "Abriendo " & CSIProgramName & " v" & CSIProgramVersion.ToString

        ' Each RefreshAndWait(0) lets the form repaint, so the new label text shows before the
        ' next slow call.
        Call RefreshAndWait(0)

        Try
            Call RefreshAndWait(0)
            Ret = myCsiObject.ApplicationStart
        Catch ex
            Return False
        End Try

        ProcesandoModelo(False)

        Return True

    End Function

    Public Function CSIProgramFIN() As Boolean

        Try
            ' Passing False to ApplicationExit closes the program without saving the model.
            myCsiObject.ApplicationExit(False)
            myCsiModel = Nothing
            myCsiObject = Nothing
        Catch ex As System.Exception
            myCsiModel = Nothing
            myCsiObject = Nothing
            btGenModel.Text = GenModelo
            btCloseModel.Visible = False
            btSendToGalrevio.Visible = False
            Return False
        End Try

        ' After a successful exit, the generate button shows its default text again and the close
        ' and send buttons are hidden.
        btGenModel.Text = GenModelo
        btCloseModel.Visible = False
        btSendToGalrevio.Visible = False
        Return True
    End Function

End Class
