''' <summary>
''' Lets the user pick restrained joints and load combinations from the open CSI model and tabulates
''' their support reactions, then writes the table to a temporary text file before ending the
''' application. FormData_Shown builds the DataTable columns, binds them to the grid, fills the two
''' checked lists and runs a first GetDatas. After that, every tick, selection change, update click
''' or turn of chAutoUpdate goes through GetDatas, which rebuilds Dt from MainForm.myCsiModel. The
''' model's units are switched to kN-m while reading and then restored. btNext hands the table to
''' ExportDatas, and btBack or a failed read returns to MainForm with BackToMainForm set so
''' FormClosing does not prompt.
''' </summary>
Public Class FormData

    ''' <summary>
    ''' Last screen position of the mouse, kept by MouseDown and MouseMove so each move can shift
    ''' the borderless form by the difference.
    ''' </summary>
    Dim mPos As Point
    Dim dPos As Point
    Dim ContCombos As Integer
    ''' <summary>
    ''' Set just before closing to go back to MainForm, so FormClosing leaves the model and the
    ''' application running.
    ''' </summary>
    Dim BackToMainForm As Boolean = False
    ''' <summary>
    ''' True while a GetDatas call is already waiting in the message queue after an ItemCheck, so a
    ''' burst of ticks queues only one rebuild.
    ''' </summary>
    Dim RebuildQueued As Boolean = False
    ''' <summary>
    ''' Units the model had before GetDatas switched them; the catch block also reads this to
    ''' restore them after a failure.
    ''' </summary>
    Dim PresentUnits As ETABSv17.eUnits

#Region "DataTable"
    ''' <summary>
    ''' Table behind DataGridView, cleared and refilled on each rebuild; its column order fixes the
    ''' grid column indexes used in DataGridViewFormat and ExportDatas.
    ''' </summary>
    Dim Dt As New DataTable
    Dim Dr As DataRow
    ''' <summary>
    ''' The header texts use Chr(13) to split each force header into name, component and unit lines.
    ''' </summary>
    Dim DtNo As New DataColumn("  No  ", GetType(Integer))
    Dim DtObj As New DataColumn("Apoyo", GetType(String))
    Dim DtLoadCase As New DataColumn("Combinación de Carga", GetType(String))
    Dim DtF3 As New DataColumn("Carga Axial" + Chr(13) + "-F3-" + Chr(13) + "(kN)", GetType(Double))
    Dim DtF2 As New DataColumn("Carga Lateral" + Chr(13) + "-F2-" + Chr(13) + "(kN)", GetType(Double))
    Dim DtM1 As New DataColumn("Momento Flector" + Chr(13) + "-M1-" + Chr(13) + "(kNm)", GetType(Double))
#End Region

#Region "Control de botones principales: Cerrar, Minimizar y Mover"
    Private Sub pbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Drags the form with the left button. For example, a last position of (100,100) and a current
    ''' one of (110,95) move the form by (10,-5).
    ''' </summary>
    Private Sub pbBackGround_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbMainLogo.MouseMove, pbBackGround.MouseMove
        If Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
            dPos = Control.MousePosition - mPos
            Me.Location = Me.Location + dPos
        End If
        mPos = Control.MousePosition
    End Sub
    ''' <summary>
    ''' Resets the reference point on press, so the first move of a drag does not jump by the
    ''' distance covered since the last hover.
    ''' </summary>
    Private Sub pbBackGround_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbMainLogo.MouseDown, pbBackGround.MouseDown
        mPos = Control.MousePosition
    End Sub
    ''' <summary>
    ''' Places the form where MainForm was and picks the logo from the program name and AppType. Any
    ''' other pair keeps the image the control already has.
    ''' </summary>
    Private Sub FormData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---------------------------Mueve el form a las coordenadas de MainForm
        Me.Location = New Point(MainForm.Location.X, MainForm.Location.Y)
        '---------------------------Pone el logo correspondiente al form
        If MainForm.CSIProgramName = "SAP2000" Then
            If MainForm.AppType = "tInt" Then
                pbMainLogo.Image = My.Resources.CSIsap_galrevio_dn
            ElseIf MainForm.AppType = "tNac" Then
                pbMainLogo.Image = My.Resources.CSIsap_galrevio_cu
            End If
        ElseIf MainForm.CSIProgramName = "ETABS" Then
            If MainForm.AppType = "tInt" Then
                pbMainLogo.Image = My.Resources.CSIetabs_galrevio_dn
            ElseIf MainForm.AppType = "tNac" Then
                pbMainLogo.Image = My.Resources.CSIetabs_galrevio_cu
            End If
        End If
        ''''---------------------------Pone las imagenes de los botones
        pbClose.Image = My.Resources.m_close_normal
        pbMinimize.Image = My.Resources.m_min_normal
        ' The maximize button only gets the unavailable image and has no click handler, so the
        ' form cannot be maximized.
        pbMaximize.Image = My.Resources.m_max_unavailable
    End Sub

    Private Sub pbClose_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbClose.MouseDown
        pbClose.Image = My.Resources.m_close_pressed
    End Sub
    Private Sub pbClose_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbClose.MouseEnter
        pbClose.Image = My.Resources.m_close_hover
    End Sub
    Private Sub pbClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbClose.MouseLeave
        pbClose.Image = My.Resources.m_close_normal
    End Sub

    Private Sub pbMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub pbMinimize_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbMinimize.MouseDown
        pbMinimize.Image = My.Resources.m_min_pressed
    End Sub
    Private Sub pbMinimize_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbMinimize.MouseEnter
        pbMinimize.Image = My.Resources.m_min_hover
    End Sub
    Private Sub pbMinimize_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbMinimize.MouseLeave
        pbMinimize.Image = My.Resources.m_min_normal
    End Sub
#End Region

#Region "Datos segun MainForm.myCsiModel"

#Region "Funciones generales"
    ''' <summary>
    ''' Ticks or clears every item by index. Each SetItemChecked that changes a mark raises
    ''' ItemCheck, which queues one rebuild through chlbCases_ItemCheck.
    ''' </summary>
    Public Sub CheckAll(ByVal ChLb As Object, ByVal Check As Boolean)
        'ChLb Es un CheckedListBox
        For i As Integer = 0 To ChLb.Items.Count - 1
            ChLb.SetItemChecked(i, Check)
        Next
    End Sub

    ''' <summary>
    ''' Looks for any item whose text equals Str and is checked. If a name appears twice and only
    ''' the second copy is ticked, the loop goes on past the first and still returns True. An empty
    ''' list returns False.
    ''' </summary>
    Public Function IfCaseIsChecked(ByVal Str As String, ByVal ChLb As Object) As Boolean
        'ChLb = CheckedListBox (objeto)
        'Str = textobjeto (cadena)
        Dim i As Integer = 0
        For i = 0 To ChLb.Items.Count - 1
            'Se compara el texto del elemento ChLb.Items(i) y si está marcado
            If ChLb.Items.Item(i) = Str And ChLb.GetItemChecked(i) Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region

    ''' <summary>
    ''' Refills the list with every load case name and marks each case for output, so later result
    ''' queries include it. Returns the number of names reported by the model.
    ''' </summary>
    Public Function ExtractLoadCases(ByVal ChLb As Object) As Long
        'ChLb Es un CheckedListBox
        ChLb.Items.Clear()
        Dim i As Integer
        Dim CaseNames(0 To 0) As String
        Dim NumberNames As Long
        ' The one-slot array is resized by the API call to hold NumberNames entries.
        MainForm.myCsiModel.LoadCases.GetNameList(NumberNames, CaseNames)
        '-----------------------------------------------------------Llenando ChLb
        For i = 0 To NumberNames - 1
            MainForm.myCsiModel.Results.Setup.SetCaseSelectedForOutput(CaseNames(i))
            ChLb.Items.Add(CaseNames(i))
        Next
        Return NumberNames
    End Function

    ''' <summary>
    ''' Same as ExtractLoadCases, but for response combinations. Marking each combo for output is
    ''' what lets JointReact return rows for it in GetDatas.
    ''' </summary>
    Public Function ExtractLoadCombos(ByVal ChLb As Object) As Long
        'ChLb Es un CheckedListBox
        ChLb.Items.Clear()
        Dim i As Integer
        Dim CaseNames(0 To 0) As String
        Dim NumberNames As Long
        MainForm.myCsiModel.RespCombo.GetNameList(NumberNames, CaseNames)
        '-----------------------------------------------------------Llenando ChLb
        For i = 0 To NumberNames - 1
            MainForm.myCsiModel.Results.Setup.SetComboSelectedForOutput(CaseNames(i))
            ChLb.Items.Add(CaseNames(i))
        Next
        Return NumberNames
    End Function

    ''' <summary>
    ''' Lists only points with at least one of their six degrees of freedom restrained. The returned
    ''' count is the total number of point objects, so it can be larger than the number of items
    ''' added.
    ''' </summary>
    Public Function ExtractJoints(ByVal ChLb As Object) As Long
        'ChLb Es un CheckedListBox
        ChLb.Items.Clear()
        Dim i As Integer
        Dim ObjectNames(0 To 5) As String
        Dim NumberNames As Long
        Dim IfRestrained(0 To 5) As Boolean
        MainForm.myCsiModel.PointObj.GetNameList(NumberNames, ObjectNames)
        '-----------------------------------------------------------Llenando ChLb
        For i = 0 To NumberNames - 1
            ' IfRestrained is refilled for each point, and the test below reads all six flags, U1
            ' to R3.
            MainForm.myCsiModel.PointObj.GetRestraint(ObjectNames(i), IfRestrained)
            If IfRestrained(0) Or IfRestrained(1) Or IfRestrained(2) Or IfRestrained(3) Or IfRestrained(4) Or IfRestrained(5) Then
                ChLb.Items.Add(ObjectNames(i))
            End If
        Next
        ' Returns the model's point count, not ChLb.Items.Count.
        Return NumberNames
    End Function

    ''' <summary>
    ''' Column indexes follow the order in which FormData_Shown adds the columns to Dt, so this must
    ''' run after DataSource is set. Indexes 3 to 5 are the three force columns, shown to three
    ''' decimals.
    ''' </summary>
    Public Sub DataGridViewFormat()
        DataGridView.Columns(0).Visible = True
        DataGridView.Columns(0).Width = 40
        DataGridView.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns(1).Visible = True
        DataGridView.Columns(1).Width = 40
        DataGridView.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns(2).Visible = True
        DataGridView.Columns(2).Width = 200
        DataGridView.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns(3).Visible = True
        DataGridView.Columns(3).Width = 80
        DataGridView.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns(3).DefaultCellStyle.Format = "0.000"
        DataGridView.Columns(4).Visible = True
        DataGridView.Columns(4).Width = 90
        DataGridView.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns(4).DefaultCellStyle.Format = "0.000"
        DataGridView.Columns(5).Visible = True
        DataGridView.Columns(5).Width = 100
        DataGridView.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns(5).DefaultCellStyle.Format = "0.000"
        DataGridView.AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
    End Sub

    ''' <summary>
    ''' Rebuilds Dt from the model when auto-update is on or when Manual is True; otherwise it only
    ''' shows btUpdate and disables btNext, leaving the old rows in place. Every checked joint is
    ''' queried, and one numbered row is added for each result whose load case or combo name is
    ''' ticked in chlbCombos.
    ''' </summary>
    Public Sub GetDatas(ByVal Manual As Boolean)

        Dim ItemTypeElm As ETABSv17.eItemTypeElm
        Dim NumberResults As Long
        Dim Obj() As String = Nothing
        Dim Elm() As String = Nothing
        Dim LoadCase() As String = Nothing
        Dim StepType() As String = Nothing
        Dim StepNum() As Double = Nothing
        Dim F1() As Double = Nothing
        Dim F2() As Double = Nothing
        Dim F3() As Double = Nothing
        Dim M1() As Double = Nothing
        Dim M2() As Double = Nothing
        Dim M3() As Double = Nothing
        Dim UnitsSwitched As Boolean = False

        ' The row counter restarts on every call, including calls that skip the rebuild.
        ContCombos = 0

        Try
            ' While the rebuild runs, the controls are hidden and a centred loading image is
            ' shown, so the user cannot change selections mid-read.
            If chAutoUpdate.Checked = True Or Manual = True Then
                DataGridView.Visible = False
                GroupBox1.Visible = False
                GroupBox3.Visible = False
                lbInfo.Visible = False
                btNext.Visible = False
                btBack.Visible = False
                btUpdate.Visible = False
                chAutoUpdate.Visible = False
                ' Centres the image. For example, a form 450 high with a 100-high image gets Top =
                ' 175.
                ImagLoading.Top = (Me.Height - ImagLoading.Height) / 2
                ImagLoading.Left = (Me.Width - ImagLoading.Width) / 2
                ImagLoading.Visible = True
                ImagLoading.Enabled = True
                '-----------------------------------------------------------Guardando unidades
                PresentUnits = MainForm.myCsiModel.GetPresentUnits
                ' Results are read in kN and m so the values match the units in the column
                ' headers. UnitsSwitched tells the catch block whether the model's units still
                ' need restoring.
                MainForm.myCsiModel.SetPresentUnits(ETABSv17.eUnits.kN_m_C)
                UnitsSwitched = True
                '-----------------------------------------------------------Llenando Dt
                Dt.Clear()
                For i As Integer = 0 To chlbJoints.Items.Count - 1
                    If chlbJoints.GetItemChecked(i) Then
                        ' The API fills the output arrays with NumberResults rows, one per load
                        ' case or combo and step for that joint. Only F2, F3 and M1 are kept in
                        ' the table.
                        MainForm.myCsiModel.Results.JointReact(chlbJoints.Items(i), ItemTypeElm, NumberResults, Obj, Elm, LoadCase, StepType, StepNum, F1, F2, F3, M1, M2, M3)
                        For j As Integer = 0 To NumberResults - 1
                            ' Rows from combos that are not ticked are dropped. Because Dr(DtNo)
                            ' takes the running ContCombos, the numbering stays 1, 2, 3… across
                            ' all joints.
                            If IfCaseIsChecked(LoadCase(j), chlbCombos) Then
                                ContCombos = ContCombos + 1
                                Dr = Dt.NewRow()
                                Dr(DtNo) = ContCombos
                                Dr(DtObj) = Obj(j)
                                Dr(DtLoadCase) = LoadCase(j)
                                Dr(DtF3) = F3(j)
                                Dr(DtF2) = F2(j)
                                Dr(DtM1) = M1(j)
                                Dt.Rows.Add(Dr)
                            End If
                        Next
                    End If
                    ' Repaints after each joint so the loading image stays drawn during long
                    ' reads.
                    Me.Refresh()
                Next
                '-----------------------------------------------------------Regresando unidades
                MainForm.myCsiModel.SetPresentUnits(PresentUnits)
                UnitsSwitched = False
                '-----------------------------------------------------------No permitiendo ordenar las columnas
                For i As Integer = 0 To DataGridView.ColumnCount - 1
                    DataGridView.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
                lbInfo.Text = "Casos de carga seleccionados: " & ContCombos.ToString
                '-----------------------------------------------------------Habilitando btNext solo si hay datos
                If DataGridView.RowCount = 0 Then
                    btNext.Enabled = False
                Else
                    btNext.Enabled = True
                End If
                ImagLoading.Visible = False
                ImagLoading.Enabled = False
                DataGridView.Visible = True
                GroupBox1.Visible = True
                GroupBox3.Visible = True
                lbInfo.Visible = True
                btNext.Visible = True
                btBack.Visible = True
                chAutoUpdate.Visible = True
            Else
                ' btUpdate is hidden during a rebuild and shown again only here, when a change is
                ' skipped because auto-update is off.
                btUpdate.Visible = True
                btNext.Enabled = False
            End If
        Catch ex As Exception
            ' The model gets back its units if the failure came while they were switched. The error
            ' message and the return to MainForm happen only while the form is visible.
            ' BackToMainForm makes FormClosing skip the prompt to close the model.
            If UnitsSwitched Then MainForm.myCsiModel.SetPresentUnits(PresentUnits)
            If Me.Visible Then
                MsgBox("Error al solicitar datos")
                MainForm.Location = New Point(Location.X, Location.Y)
                BackToMainForm = True
                Me.Close()
            End If
        End Try

    End Sub

    Private Sub btUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUpdate.Click
        GetDatas(True)
    End Sub
    ''' <summary>
    ''' Rebuilds immediately only when the box becomes checked. Unchecking does nothing until the
    ''' next change or btUpdate click.
    ''' </summary>
    Private Sub chAutoUpdate_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chAutoUpdate.CheckStateChanged
        If chAutoUpdate.Checked Then
            GetDatas(True)
        End If
    End Sub
    ''' <summary>
    ''' Unless the form is closing to go back to MainForm, closing it ends the program. With a live
    ''' object but no model it calls CSIProgramFIN and exits at once. With a model it asks whether
    ''' to keep it: Cancel stops the close, No calls CSIProgramFIN before exiting, and Yes exits
    ''' without that call.
    ''' </summary>
    Private Sub FormData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not BackToMainForm Then
            ' When myCsiObject is Nothing, nothing is called and the form simply closes.
            If MainForm.myCsiObject Is Nothing Then
            Else
                If MainForm.myCsiModel Is Nothing Then
                    MainForm.CSIProgramFIN()
                    Application.ExitThread()
                Else
                    Dim Answer As MsgBoxResult
                    Answer = MsgBox("Existe un modelo de " + MainForm.CSIProgramName + " ejecutándose" + vbCr + vbCr + _
                                    "¿Desea mantener el modelo abierto?" + vbCr + vbCr + _
                                    "Si elige ¨No¨, el modelo se cerrará sin guardar los cambios realizados", MsgBoxStyle.YesNoCancel, "Cerrar modelo")
                    If Answer = MsgBoxResult.Cancel Then
                        e.Cancel = True
                    ElseIf Answer = MsgBoxResult.No Then
                        MainForm.CSIProgramFIN()
                        Application.ExitThread()
                    ElseIf Answer = MsgBoxResult.Yes Then
                        Application.ExitThread()
                    End If
                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Moves MainForm to this form's position before closing, so the switch back appears in place.
    ''' The flag makes FormClosing skip its prompt.
    ''' </summary>
    Private Sub btBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBack.Click
        MainForm.Location = New Point(Location.X, Location.Y)
        BackToMainForm = True
        Me.Close()
    End Sub

#Region "Guardar datos"
    ''' <summary>
    ''' Writes the current grid rows to a fixed-name file in the temp folder as lines of
    ''' "&amp;"-separated fields ending in "$": first a code, the module name, the program name, the
    ''' form centre and the row count, then one line per row. Returns whether the file exists after
    ''' it is closed.
    ''' </summary>
    Public Function ExportDatas() As Boolean

        Dim FileCode As Integer
        Dim FileNo As Integer
        Dim InpFile As String
        Dim InpLine As String
        Dim Str As String = "CSITOSHC_CYVIVIK"

        ' Any failure to delete the old file is ignored; opening in Output mode below truncates it
        ' anyway.
        If System.IO.File.Exists(System.IO.Path.GetTempPath + Str) Then
            Try
                System.IO.File.Delete(System.IO.Path.GetTempPath + Str)
            Catch ex As Exception
            End Try
        End If

        ' The code is MainForm.FileCode times the current hour and minute read as a number. For
        ' example, a FileCode of 3 at 09:05 gives 3 × 905 = 2715.
        FileCode = MainForm.FileCode * Convert.ToInt64(Now.ToString("HHmm"))
        FileNo = FreeFile()
        InpFile = System.IO.Path.GetTempPath + Str

        FileOpen(FileNo, InpFile, OpenMode.Output)
        PrintLine(FileNo, "FileCode&" + FileCode.ToString + "$")
        PrintLine(FileNo, "Mod&" + Str + "$")
        PrintLine(FileNo, Str + "CSIProgramName&" + MainForm.CSIProgramName + "$")
        ' The centre is taken as the left edge plus half the width, cut to a whole number. For
        ' example, X = 200 with Width = 451 gives Fix(425.5) = 425.
        PrintLine(FileNo, Str + "CenterPosX&" + Fix(Location.X + (Width / 2)).ToString + "$")
        PrintLine(FileNo, Str + "CenterPosY&" + Fix(Location.Y + (Height / 2)).ToString + "$")
        PrintLine(FileNo, Str + "cComb&" + ContCombos.ToString + "$")
        For i As Integer = 0 To DataGridView.RowCount - 1
            ' Each line starts with Str and the 1-based row index, followed by grid columns 1 to
            ' 5: support, combo, F3, F2, M1. Column 0 is left out because i + 1 gives the same
            ' number while sorting is off.
            InpLine = Str + (i + 1).ToString + "&" + DataGridView.Item(1, i).Value.ToString + "&" + DataGridView.Item(2, i).Value.ToString + "&" + DataGridView.Item(3, i).Value.ToString + "&" + DataGridView.Item(4, i).Value.ToString + "&" + DataGridView.Item(5, i).Value.ToString + "&$"
            PrintLine(FileNo, InpLine)
        Next
        FileClose(FileNo)

        If System.IO.File.Exists(InpFile) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Exports and then ends the thread. If there is no model, it also calls CSIProgramFIN without
    ''' asking. Otherwise Yes keeps the model open, No calls CSIProgramFIN, and Cancel does nothing.
    ''' If ExportDatas returns False in any branch, the application keeps running.
    ''' </summary>
    Private Sub btNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNext.Click

        If MainForm.myCsiModel Is Nothing Then
            If ExportDatas() Then
                MainForm.CSIProgramFIN()
                Application.ExitThread()
            End If
        Else
            Dim Answer As MsgBoxResult
            Answer = MsgBox("Los datos extraidos del modelo se enviarán a Galrevio y se perderá el vínculo actual con " + MainForm.CSIProgramName + vbCr + vbCr + vbCr + _
                            "¿Desea mantener el modelo de " + MainForm.CSIProgramName + " abierto?" + vbCr + vbCr + _
                            "Si elige ¨No¨, el modelo se cerrará sin guardar los cambios realizados", MsgBoxStyle.YesNoCancel, "Enviar datos a Galrevio")
            If Answer = MsgBoxResult.Yes Then
                If ExportDatas() Then
                    Application.ExitThread()
                End If
            ElseIf Answer = MsgBoxResult.No Then
                If ExportDatas() Then
                    MainForm.CSIProgramFIN()
                    Application.ExitThread()
                End If
            End If
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Changing the highlighted item in either list also triggers a rebuild, subject to the
    ''' auto-update check in GetDatas.
    ''' </summary>
    Private Sub chlbCases_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chlbJoints.SelectedValueChanged, chlbCombos.SelectedValueChanged
        GetDatas(False)
    End Sub

    Private Sub chlbCases_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles chlbJoints.ItemCheck, chlbCombos.ItemCheck
        ' A tick changes no selection, so it rebuilds the table here. ItemCheck fires before the
        ' mark changes, so the rebuild is queued until it has changed; a run of ticks, as from
        ' CheckAll, queues a single rebuild.
        If Not RebuildQueued Then
            RebuildQueued = True
            ' BeginInvoke runs the lambda after the current message is handled. The flag is
            ' cleared before GetDatas, so ticks made during the rebuild can queue another one.
            BeginInvoke(New MethodInvoker(Sub()
                                              RebuildQueued = False
                                              GetDatas(False)
                                          End Sub))
        End If
    End Sub

    ''' <summary>
    ''' DoEvents lets the form finish painting before the model is queried. The order matters:
    ''' columns first, then binding, then grid formatting, then the lists, then the first rebuild.
    ''' </summary>
    Private Sub FormData_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Application.DoEvents()
        '-------------------------Llena el DataGridView
        Dt.Columns.Clear()
        Dt.Columns.Add(DtNo)
        Dt.Columns.Add(DtObj)
        Dt.Columns.Add(DtLoadCase)
        Dt.Columns.Add(DtF3)
        Dt.Columns.Add(DtF2)
        Dt.Columns.Add(DtM1)
        ' Binding creates the grid columns in Dt's column order, which DataGridViewFormat relies
        ' on.
        DataGridView.DataSource = Dt
        '-------------------------Da formato al DataGridView
        DataGridViewFormat()
        '-------------------------Extrae los datos necesarios
        ExtractLoadCombos(chlbCombos)
        ' Combos are listed before joints. Both extractions clear their lists first, so they start
        ' empty.
        ExtractJoints(chlbJoints)
        ' Ticking all joints raises ItemCheck, which queues one GetDatas that runs after this
        ' handler. That extra rebuild happens only if auto-update is on.
        CheckAll(chlbJoints, True)
        '-------------------------Chekea las combinaciones de interés
        For i As Integer = 0 To chlbCombos.Items.Count - 1
            ' Only a combo whose name is exactly "D + ET" is ticked by default. If none matches,
            ' no combo is ticked and the first rebuild adds no rows, which leaves btNext disabled.
            If chlbCombos.Items(i) = "D + ET" Then
                chlbCombos.SetItemChecked(i, True)
            End If
        Next
        '-------------------------Inicia el proceso
        GetDatas(False)
    End Sub

    ''' <summary>
    ''' Shows fixed guidance text for choosing combinations and does not change any selection.
    ''' </summary>
    Private Sub lbReadMoreCombos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbReadMoreCombos.Click
        MsgBox("Los estados de carga recibidos desde Galrevio y la geometría del muro no deben modificarse." + vbCr + vbCr + _
               "Las combinaciones de carga que se envíen de vuelta a Galrevio deben contener todos los estados " + _
               "de carga recibidos y no pueden afectarse por factores de mayoración o minoración." + vbCr + vbCr + _
               "Las combinaciones de carga si pueden contener estados de carga adicionales creados en " + MainForm.CSIProgramName + ", " + _
               "preferiblemente característicos (sin factores de mayoración o minoración)." + vbCr + vbCr + _
               "El factor de mayoración de los esfuerzos para el diseño estructural del muro se definirá directamente en Galrevio.", _
               MsgBoxStyle.OkOnly, _
               "Seleccionar combinaciones")
    End Sub
    Private Sub lbReadMoreJoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbReadMoreJoints.Click
        MsgBox("Se deben seleccionar todos los apoyos correspondientes a la base del muro." + vbCr + vbCr + _
               "En el modelo de " + MainForm.CSIProgramName + " se pueden adicionar apoyos que no correspondan con la base del muro, " + _
               "pero estos no deben seleccionarse para enviar de vuelta a Galrevio.", _
               MsgBoxStyle.OkOnly, _
               "Seleccionar apoyos")
    End Sub

    ''' <summary>
    ''' Underlines the label on hover, like a link. Each enter or leave builds a new Font from the
    ''' current one.
    ''' </summary>
    Private Sub lbReadMoreCombos_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbReadMoreCombos.MouseEnter
        lbReadMoreCombos.Font = New Font(lbReadMoreCombos.Font, FontStyle.Underline)
    End Sub
    Private Sub lbReadMoreCombos_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbReadMoreCombos.MouseLeave
        lbReadMoreCombos.Font = New Font(lbReadMoreCombos.Font, FontStyle.Regular)
    End Sub

    Private Sub lbReadMoreJoints_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbReadMoreJoints.MouseEnter
        lbReadMoreJoints.Font = New Font(lbReadMoreJoints.Font, FontStyle.Underline)
    End Sub
    Private Sub lbReadMoreJoints_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbReadMoreJoints.MouseLeave
        lbReadMoreJoints.Font = New Font(lbReadMoreJoints.Font, FontStyle.Regular)
    End Sub
End Class
