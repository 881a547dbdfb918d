' Windows form that lists support reactions from the host structural model and hands a chosen
' subset to an external program. On load it finds installed versions of that program through the
' registry, saves the model's units and switches to kN and m, and fills three checked lists with
' load cases, combinations and restrained joints. It also adds the columns of the shared table Dt.
' GetDatas rebuilds Dt from JointReact for every checked joint, keeping only rows whose case or
' combination is checked. ExportDatas applies the same filter, writes the rows to a text file in
' the temp folder and launches the chosen program on it, and closing the form restores the saved
' units and calls Finish on the host callback. setSapModel must run before the form loads, since
' Load and Closing both use SapModel and ISapPlugin.
Imports System.ComponentModel
Imports System.IO
Imports ETABSv17


Public Class FormDatas

    Protected ParentPluginObject As cPlugin
    Protected SapModel As cSapModel
    ''' <summary>
    ''' Finish(0) is called on it from the Closing handler, which ends the plugin session on the
    ''' host side.
    ''' </summary>
    Public ISapPlugin As cPluginCallback

    ''' <summary>
    ''' Shared by Load, which adds the nine columns once, and GetDatas, which clears and refills the
    ''' rows; the grid is bound to it.
    ''' </summary>
    Public Dt As New DataTable
    ''' <summary>
    ''' Reused for every new row in GetDatas, so it only ever refers to the last row added.
    ''' </summary>
    Public Dr As DataRow
    Public DtNo As New DataColumn("No", GetType(Integer))
    Public DtObj As New DataColumn("Apoyo", GetType(String))
    Public DtLoadCase As New DataColumn("Caso de Carga", GetType(String))
    Public DtF1 As New DataColumn("Fx (kN)", GetType(Double))
    Public DtF2 As New DataColumn("Fy (kN)", GetType(Double))
    Public DtF3 As New DataColumn("Fz (kN)", GetType(Double))
    Public DtM1 As New DataColumn("Mx (kNm)", GetType(Double))
    Public DtM2 As New DataColumn("My (kNm)", GetType(Double))
    Public DtM3 As New DataColumn("Mz (kNm)", GetType(Double))

    ''' <summary>
    ''' Units the model had before Load switched to kN_m_C; the Closing handler puts them back.
    ''' </summary>
    Private PresentUnits As eUnits

    Private AppVersion As String = "1.3.0"
    Private AppCopyRight As String = "CopyRight © 2015 - 2019. Todos los derechos reservados."

    ''' <summary>
    ''' Parallel arrays: the same index gives a version label and the executable path read from the
    ''' registry. GetShcInstalledVersions resizes both.
    ''' </summary>
    Public ShcInstalledVersionsName(0) As String
    Public ShcInstalledVersionsPath(0) As String
    ''' <summary>
    ''' Index into both version arrays of the program to launch; -1 means none was found. The combo
    ''' box handler keeps it equal to the selected row.
    ''' </summary>
    Public ShcVersionToOpenIndex As Integer
    ''' <summary>
    ''' Last pointer position in screen coordinates, used to drag the form by its header; dPos holds
    ''' the offset of a single move.
    ''' </summary>
    Private mPos As Point
    Private dPos As Point

    Public Sub setParentPluginObject(ByRef inParentPluginObject As cPlugin)
        ParentPluginObject = inParentPluginObject
    End Sub

    Public Sub setSapModel(ByRef inSapModel As cSapModel, ByRef inISapPlugin As cPluginCallback)
        SapModel = inSapModel
        ISapPlugin = inISapPlugin
    End Sub

    ''' <summary>
    ''' Relies on Load having stored PresentUnits before changing them, so the model gets its
    ''' original units back.
    ''' </summary>
    Private Sub FormDatas_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SapModel.SetPresentUnits(PresentUnits)
        ISapPlugin.Finish(0)
    End Sub

    Public Sub SendToGalreVio(Path As String)
        ' -1 comes from GetShcInstalledVersions when no registered version has an existing
        ' executable, and is then copied into the combo box selection.
        If ShcVersionToOpenIndex = -1 Then
            MsgBox("La acción no se puede completar porque no se encontró ninguna versión de GalreVio compatible instalada en el equipo." & vbCr &
                   vbCr &
                   "GalreVio es compatible con este plugin a partir de la versión 8.3.1")
        Else
            If File.Exists(ShcInstalledVersionsPath(ShcVersionToOpenIndex)) Then
                ' With Wait set to True, Shell blocks until the launched program exits. Only then
                ' is this form closed. The program and the file are quoted, as their paths may
                ' hold spaces.
                Shell("""" & ShcInstalledVersionsPath(ShcVersionToOpenIndex) & """ """ & Path & """", AppWinStyle.NormalFocus, True)
                Me.Close()
            Else
                ' The path passed File.Exists when the registry was scanned at load, so reaching
                ' this branch means the file went missing since then.
                MsgBox("La acción no se puede completar porque no se encuentra el archivo especificado" & vbCr &
                   vbCr &
                   "Ruta: " & ShcInstalledVersionsPath(ShcVersionToOpenIndex))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Linear scan of a checked list box, reached late-bound through Object. Returns True on the
    ''' first item whose text equals Str and is checked; with no match the implicit return variable
    ''' keeps its default False. With duplicate names, any checked copy counts.
    ''' </summary>
    Public Function IfCaseIsChecked(Str As String, ChLb As Object) As Boolean
        For i As Integer = 0 To ChLb.Items.Count - 1
            If ChLb.Items.Item(i) = Str And ChLb.GetItemChecked(i) Then
                IfCaseIsChecked = True
                Exit Function
            End If
        Next
        Return IfCaseIsChecked
    End Function

    ''' <summary>
    ''' Rebuilds Dt from the model's joint reactions, but only when auto update is on or Manual is
    ''' True; otherwise it shows the update button and disables export so stale rows can't be sent.
    ''' While it works, the controls are hidden and a centred loading image is shown.
    ''' </summary>
    Public Sub GetDatas(ByVal Manual As Boolean)
        Dim ListaCasos() As String = Nothing
        Dim ListaCarga() As String = Nothing
        Dim coma() As String = Nothing
        Dim count As Integer = 0
        Dim nombres() As String = Nothing
        Dim listaTipos() As Double = Nothing
        Dim Fx() As Double = Nothing
        Dim Fy() As Double = Nothing
        Dim Fz() As Double = Nothing
        Dim Mx() As Double = Nothing
        Dim My() As Double = Nothing
        Dim Mz() As Double = Nothing
        Dim tipoObjeto As eItemTypeElm
        Dim numeroObjetos As Long

        If chAutoUpdate.Checked Or Manual Then

            DataGridView1.Visible = False
            GroupBox1.Visible = False
            GroupBox2.Visible = False
            GroupBox3.Visible = False
            lbInfo.Visible = False
            btNext.Visible = False
            btUpdate.Visible = False
            chAutoUpdate.Visible = False

            ' Centres the image in the form, e.g. form height 600 and image height 100 give Top =
            ' 250.
            ImagLoading.Top = ((Me.Height - ImagLoading.Height) / 2)
            ImagLoading.Left = ((Me.Width - ImagLoading.Width) / 2)
            ImagLoading.Visible = True
            ImagLoading.Enabled = True

            ' Rows are cleared and count restarts at 0 on every call, so the No column always runs
            ' 1, 2, 3 over the current filter.
            Dt.Clear()
            For i = 0 To chlbJoints.Items.Count - 1
                If chlbJoints.GetItemChecked(i) Then
                    ' Returns one entry per result for this joint, overwriting the arrays on each
                    ' call; coma holds the case or combination name of each entry and
                    ' numeroObjetos the entry count.
                    SapModel.Results.JointReact(chlbJoints.Items(i), tipoObjeto, numeroObjetos, nombres, ListaCarga, coma, ListaCasos, listaTipos, Fx, Fy, Fz, Mx, My, Mz)
                    For j As Integer = 0 To numeroObjetos - 1
                        ' An entry is kept when its name is checked in either the combinations
                        ' list or the cases list.
                        If IfCaseIsChecked(coma(j), chlbCombos) Or IfCaseIsChecked(coma(j), chlbCases) Then
                            count += 1
                            Dr = Dt.NewRow
                            Dr(DtNo) = count
                            Dr(DtObj) = nombres(j)
                            Dr(DtLoadCase) = coma(j)
                            Dr(DtF1) = Fx(j)
                            Dr(DtF2) = Fy(j)
                            Dr(DtF3) = Fz(j)
                            Dr(DtM1) = Mx(j)
                            Dr(DtM2) = My(j)
                            Dr(DtM3) = Mz(j)
                            Dt.Rows.Add(Dr)
                        End If
                    Next
                End If
                ' Repaints after each joint, checked or not, so the loading image stays drawn
                ' during a long loop.
                Me.Refresh()
            Next
            lbInfo.Text = "Casos de carga seleccionados: " + count.ToString
            ' Export is disabled when the filter leaves the grid empty.
            If DataGridView1.RowCount = 0 Then
                btNext.Enabled = False
            Else
                btNext.Enabled = True
            End If

            ImagLoading.Visible = False
            ImagLoading.Enabled = False

            DataGridView1.Visible = True
            GroupBox1.Visible = True
            GroupBox2.Visible = True
            GroupBox3.Visible = True
            lbInfo.Visible = True
            btNext.Visible = True
            ' btUpdate stays hidden here; it reappears only through the Else branch when auto
            ' update is off.
            chAutoUpdate.Visible = True
        Else
            btUpdate.Visible = True
            btNext.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the same filtered reactions as GetDatas to a fixed file name in the temp folder, then
    ''' passes that path to SendToGalreVio. It queries the model again instead of reading Dt, so the
    ''' file follows the current checks even if the grid is stale. Fields are joined with &amp; and
    ''' each line ends with $.
    ''' </summary>
    Public Sub ExportDatas(ByVal ExportCombos As Boolean)

        Dim MODELONAME As String = "ETABSTOSHC_CIMA"
        Dim S_ As String = "&"
        Dim E_ As String = "$"
        Dim Ruta As String

        Dim LineaDatos As String

        Dim NumeroArchivo As Integer
        Dim ListaCasos() As String = Nothing
        Dim ListaCarga() As String = Nothing
        Dim coma() As String = Nothing
        Dim nombres() As String = Nothing
        Dim listaTipos() As Double = Nothing
        Dim Fx() As Double = Nothing
        Dim Fy() As Double = Nothing
        Dim Fz() As Double = Nothing
        Dim Mx() As Double = Nothing
        Dim My() As Double = Nothing
        Dim Mz() As Double = Nothing
        Dim tipoObjeto As eItemTypeElm
        Dim numeroObjetos As Long
        Dim i As Integer

        NumeroArchivo = FreeFile()
        Ruta = Path.GetTempPath() & MODELONAME
        FileOpen(NumeroArchivo, Ruta, OpenMode.Output)
        ' Two header lines come first: the model tag, then the form's screen position, e.g.
        ' WinPos&120&80$.
        PrintLine(NumeroArchivo, "Mod" & S_ & MODELONAME & E_)
        PrintLine(NumeroArchivo, "WinPos" & S_ & Me.Location.X.ToString & S_ & Me.Location.Y.ToString & E_)

        For i = 0 To chlbJoints.Items.Count - 1
            If chlbJoints.GetItemChecked(i) Then
                SapModel.Results.JointReact(chlbJoints.Items(i), tipoObjeto, numeroObjetos, nombres, ListaCarga, coma, ListaCasos, listaTipos, Fx, Fy, Fz, Mx, My, Mz)
                For j As Integer = 0 To numeroObjetos - 1

                    If IfCaseIsChecked(coma(j), chlbCombos) Or IfCaseIsChecked(coma(j), chlbCases) Then
                        ' Example: joint 12 under combination C1 with Fx = 2 and all else 0 gives
                        ' ETABSTOSHC_CIMA&12&C1&2&0&0&0&0&0&$, with one separator before the end
                        ' mark.
                        LineaDatos = MODELONAME & S_ &
                            nombres(j) & S_ &
                            coma(j) & S_ &
                            Fx(j).ToString & S_ &
                            Fy(j).ToString & S_ &
                            Fz(j).ToString & S_ &
                            Mx(j).ToString & S_ &
                            My(j).ToString & S_ &
                            Mz(j).ToString & S_ & E_
                        PrintLine(NumeroArchivo, LineaDatos)
                    End If
                Next
            End If
        Next
        ' The file is closed before the program is launched on it, so its contents are flushed
        ' first.
        FileClose(NumeroArchivo)
        SendToGalreVio(Ruta)
    End Sub

    ''' <summary>
    ''' Columns are looked up by their header text, so renaming a DataColumn field above needs the
    ''' same change here. Forces and moments show three decimals.
    ''' </summary>
    Public Sub DataGridViewFormat()
        DataGridView1.Columns("No").Visible = True
        DataGridView1.Columns("No").Width = 40
        DataGridView1.Columns("No").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("No").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("Apoyo").Visible = True
        DataGridView1.Columns("Apoyo").Width = 50
        DataGridView1.Columns("Apoyo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Apoyo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("Caso de Carga").Visible = True
        DataGridView1.Columns("Caso de Carga").Width = 150
        DataGridView1.Columns("Caso de Carga").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Caso de Carga").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("Fx (kN)").Visible = True
        DataGridView1.Columns("Fx (kN)").Width = 75
        DataGridView1.Columns("Fx (kN)").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Fx (kN)").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Fx (kN)").DefaultCellStyle.Format = "0.000"

        DataGridView1.Columns("Fy (kN)").Visible = True
        DataGridView1.Columns("Fy (kN)").Width = 75
        DataGridView1.Columns("Fy (kN)").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Fy (kN)").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Fy (kN)").DefaultCellStyle.Format = "0.000"

        DataGridView1.Columns("Fz (kN)").Visible = True
        DataGridView1.Columns("Fz (kN)").Width = 75
        DataGridView1.Columns("Fz (kN)").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Fz (kN)").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Fz (kN)").DefaultCellStyle.Format = "0.000"

        DataGridView1.Columns("Mx (kNm)").Visible = True
        DataGridView1.Columns("Mx (kNm)").Width = 75
        DataGridView1.Columns("Mx (kNm)").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Mx (kNm)").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Mx (kNm)").DefaultCellStyle.Format = "0.000"

        DataGridView1.Columns("My (kNm)").Visible = True
        DataGridView1.Columns("My (kNm)").Width = 75
        DataGridView1.Columns("My (kNm)").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("My (kNm)").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("My (kNm)").DefaultCellStyle.Format = "0.000"

        DataGridView1.Columns("Mz (kNm)").Visible = True
        DataGridView1.Columns("Mz (kNm)").Width = 75
        DataGridView1.Columns("Mz (kNm)").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Mz (kNm)").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Mz (kNm)").DefaultCellStyle.Format = "0.000"

        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
    End Sub

    ''' <summary>
    ''' True when GetCaseStatus reports at least one load case; the status values themselves are not
    ''' checked.
    ''' </summary>
    Public Function CheckCases() As Boolean
        Dim CaseName(0) As String
        Dim number As Integer
        Dim caseStatus(0) As Integer

        SapModel.Analyze.GetCaseStatus(number, CaseName, caseStatus)
        If number = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Probes value names i.j.k under key H, with i from 8 to 20 and j, k from 0 to 9, counting
    ''' those whose value is an existing file, then sizes both arrays and probes again to fill them.
    ''' The order is ascending, so the returned last index is the highest version found. Example:
    ''' entries 8.5.0 and 9.0.2 give index 1, the 9.0.2 entry; with none found both arrays become
    ''' empty and -1 is returned.
    ''' </summary>
    Public Function GetShcInstalledVersions(H As String) As Integer
        Dim index As Integer = -1
        Dim letraV As String = "v"

        For i = 8 To 20
            For j = 0 To 9
                For k = 0 To 9
                    If My.Computer.Registry.GetValue(H,
                       i.ToString & "." & j.ToString & "." & k.ToString, Nothing) IsNot Nothing Then
                        If File.Exists(My.Computer.Registry.GetValue(H,
                           i.ToString & "." & j.ToString & "." & k.ToString, Nothing)) Then
                            index = index + 1
                        End If
                    End If
                Next
            Next
        Next

        ' ReDim to -1 yields zero-length arrays, which the loop in Load then skips.
        ReDim ShcInstalledVersionsName(index)
        ReDim ShcInstalledVersionsPath(index)

        ' Same probe order as the counting pass, so each hit fills the next slot of both arrays.
        index = -1
        For i = 8 To 20
            For j = 0 To 9
                For k = 0 To 9
                    If My.Computer.Registry.GetValue(H,
                       i.ToString & "." & j.ToString & "." & k.ToString, Nothing) IsNot Nothing Then
                        If File.Exists(My.Computer.Registry.GetValue(H,
                           i.ToString & "." & j.ToString & "." & k.ToString, Nothing)) Then
                            index = index + 1
                            ShcInstalledVersionsName(index) = letraV & i.ToString & "." & j.ToString & "." & k.ToString
                            ShcInstalledVersionsPath(index) = My.Computer.Registry.GetValue(H,
                           i.ToString & "." & j.ToString & "." & k.ToString, Nothing)
                        End If
                    End If
                Next
            Next
        Next
        Return ShcInstalledVersionsName.Length - 1
    End Function

    ''' <summary>
    ''' Order matters here: units are saved before being switched, cases and combinations are
    ''' selected for output before results are read, and Dt gets its columns before it is bound and
    ''' formatted.
    ''' </summary>
    Private Sub FormDatas_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Conectando con GalreVio
        Dim Splash As New FormSplash

        ' The WOW6432Node key is tried first; the other key is read only when the first yields no
        ' version.
        ShcVersionToOpenIndex = GetShcInstalledVersions(
                "HKEY_LOCAL_MACHINE\SOFTWARE\WOW6432Node\GalreVio\InstalledVersions")

        If ShcVersionToOpenIndex = -1 Then
            ShcVersionToOpenIndex = GetShcInstalledVersions(
                "HKEY_LOCAL_MACHINE\SOFTWARE\GalreVio\InstalledVersions")
        End If

        cbShcVersions.Items.Clear()
        For i = 0 To ShcInstalledVersionsName.Length - 1
            cbShcVersions.Items.Add(ShcInstalledVersionsName(i))
        Next
        ' -1 is a valid SelectedIndex here and leaves the combo box empty. SendToGalreVio then
        ' shows its not-installed message.
        cbShcVersions.SelectedIndex = ShcVersionToOpenIndex

        'Conectando con ETABS
        PresentUnits = SapModel.GetPresentUnits()
        ' Matches the kN and kNm headings used in the grid and the values written by ExportDatas.
        SapModel.SetPresentUnits(eUnits.kN_m_C)

        'Establecemos los Casos de Carga
        ExtractLoadCases(chlbCases)
        ' Like the cases above, every combination is selected for output as it is listed, so
        ' JointReact returns results for it whatever the user checks.
        ExtractLoadCombos(chlbCombos)
        ExtractJoints(chlbJoints)

        ' An unlocked model holds no analysis results, so the run-analysis button is docked over
        ' the whole form until an analysis succeeds.
        If Not SapModel.GetModelIsLocked() Then
            btRunAnalysis.Text = "EL MODELO ACTUAL NO CONTIENE RESULTADOS" + vbCr + vbCr + "HAGA CLICK AQUÍ  PARA EJECUTAR EL ANÁLISIS DEL MODELO"
            btRunAnalysis.Dock = DockStyle.Fill
            btRunAnalysis.Visible = True
        End If

        ' Columns are added only here; Load runs once per form instance, so they are never
        ' duplicated.
        Dt.Columns.Add(DtNo)
        Dt.Columns.Add(DtObj)
        Dt.Columns.Add(DtLoadCase)
        Dt.Columns.Add(DtF1)
        Dt.Columns.Add(DtF2)
        Dt.Columns.Add(DtF3)
        Dt.Columns.Add(DtM1)
        Dt.Columns.Add(DtM2)
        Dt.Columns.Add(DtM3)

        DataGridView1.DataSource = Dt
        DataGridViewFormat()
        Splash.Show()
        Splash.Refresh()

        ' Combinations and supports start checked and cases unchecked; GetDatas(False) fills the
        ' grid only if auto update is already on.
        CheckAll(chlbCombos, True)
        CheckAll(chlbJoints, True)

        GetDatas(False)
    End Sub

    ''' <summary>
    ''' The function's own return variable is passed to GetNameList as the count, so the result is
    ''' the number of cases. Each case is selected for output before it is listed.
    ''' </summary>
    Public Function ExtractLoadCases(ByVal ChLb As Object) As Long
        Dim n As Integer
        Dim ListaCasos(0) As String
        'Borramos la listbox
        ChLb.Items.Clear()
        SapModel.LoadCases.GetNameList(ExtractLoadCases, ListaCasos)
        For n = 0 To ExtractLoadCases - 1
            SapModel.Results.Setup.SetCaseSelectedForOutput(ListaCasos(n), True)
            ChLb.Items.Add(ListaCasos(n))
        Next
    End Function

    Public Function ExtractLoadCombos(ByVal ChLb As Object) As Long
        Dim n As Integer
        Dim ListaCasos(0) As String
        'Borramos la listbox
        ChLb.Items.Clear()
        SapModel.RespCombo.GetNameList(ExtractLoadCombos, ListaCasos)
        For n = 0 To ExtractLoadCombos - 1
            SapModel.Results.Setup.SetComboSelectedForOutput(ListaCasos(n), True)
            ChLb.Items.Add(ListaCasos(n))
        Next
    End Function

    ''' <summary>
    ''' Returns the count of all points but lists only those with at least one restrained degree of
    ''' freedom, which are the supports whose reactions GetDatas reads.
    ''' </summary>
    Public Function ExtractJoints(ByVal ChLb As Object) As Long
        Dim n As Integer
        ' GetNameList resizes ListaJoints; ListaRes receives the six restraint flags of one point
        ' from GetRestraint.
        Dim ListaJoints(5) As String
        Dim ListaRes(5) As Boolean
        'Borramos la listbox
        ChLb.Items.Clear()
        SapModel.PointObj.GetNameList(ExtractJoints, ListaJoints)
        For n = 0 To ExtractJoints - 1
            SapModel.PointObj.GetRestraint(ListaJoints(n), ListaRes)
            If ListaRes(0) Or ListaRes(1) Or ListaRes(2) Or ListaRes(3) Or ListaRes(4) Or ListaRes(5) Then
                ChLb.Items.Add(ListaJoints(n))
            End If
        Next
    End Function

    ''' <summary>
    ''' Sets the check state of every item; callers run GetDatas afterwards to refresh the grid.
    ''' </summary>
    Public Sub CheckAll(ByVal ChLb As Object, Check As Boolean)
        For i As Integer = 0 To ChLb.Items.Count - 1
            ChLb.SetItemChecked(i, Check)
        Next
    End Sub

    Private Sub btCheckAllCases_Click(sender As Object, e As EventArgs) Handles btCheckAllCases.Click
        CheckAll(chlbCases, True)
        GetDatas(False)
    End Sub

    Private Sub btCheckAllCombos_Click(sender As Object, e As EventArgs) Handles btCheckAllCombos.Click
        CheckAll(chlbCombos, True)
        GetDatas(False)
    End Sub

    Private Sub btCheckAllJoints_Click(sender As Object, e As EventArgs) Handles btCheckAllJoints.Click
        CheckAll(chlbJoints, True)
        GetDatas(False)
    End Sub


    Private Sub btUnCheckAllCases_Click(sender As Object, e As EventArgs) Handles btUnCheckAllCases.Click
        CheckAll(chlbCases, False)
        GetDatas(False)
    End Sub

    Private Sub btUnCheckAllCombos_Click(sender As Object, e As EventArgs) Handles btUnCheckAllCombos.Click
        CheckAll(chlbCombos, False)
        GetDatas(False)
    End Sub

    Private Sub btUnCheckAllJoints_Click(sender As Object, e As EventArgs) Handles btUnCheckAllJoints.Click
        CheckAll(chlbJoints, False)
        GetDatas(False)
    End Sub

    ''' <summary>
    ''' One handler for all three lists, raised when the selected item changes.
    ''' </summary>
    Private Sub chlbCases_SelectedValueChanged(sender As Object, e As EventArgs) Handles chlbCases.SelectedValueChanged, chlbCombos.SelectedValueChanged, chlbJoints.SelectedValueChanged
        GetDatas(False)
    End Sub

    Private Sub btRunAnalysis_Click(sender As Object, e As EventArgs) Handles btRunAnalysis.Click
        ' Success needs both a zero return and a locked model; only then are the lists rebuilt and
        ' rechecked as in Load, since results now exist.
        Dim retorno As Integer = SapModel.Analyze.RunAnalysis()
        If retorno = 0 Then
            If SapModel.GetModelIsLocked() Then
                btRunAnalysis.Visible = False
                ExtractLoadCases(chlbCases)
                ExtractLoadCombos(chlbCombos)
                ExtractJoints(chlbJoints)
                CheckAll(chlbCombos, True)
                CheckAll(chlbJoints, True)
                GetDatas(False)
            Else
                MsgBox("Ocurrió un error durante la ejecución del análisis del modelo" & vbCr &
                   vbCr &
                   "Esto puede ser debido a que no existe un modelo definido, o que el actual modelo no haya sido guardado aun" & vbCr &
                   vbCr &
                   "Cierre esta ventana e intente ejecutar el análisis directamente desde ETABS")
            End If
        Else
            MsgBox("Ocurrió un error durante la ejecución del análisis del modelo" & vbCr &
                   vbCr &
                   "Esto puede ser debido a que no existe un modelo definido, o que el actual modelo no haya sido guardado aun" & vbCr &
                   vbCr &
                   "Cierre esta ventana e intente ejecutar el análisis directamente desde ETABS")
        End If
    End Sub

    Private Sub btNext_Click(sender As Object, e As EventArgs) Handles btNext.Click
        ExportDatas(True)
    End Sub

    Private Sub pbClose_Click(sender As Object, e As EventArgs) Handles pbClose.Click
        Me.Close()
    End Sub

    Private Sub pbClose_MouseLeave(sender As Object, e As EventArgs) Handles pbClose.MouseLeave
        ' Restores the normal image; MouseDown and MouseMove set the pressed and hover images.
        pbClose.Image = My.Resources.close_normal
    End Sub

    Private Sub pbClose_MouseDown(sender As Object, e As MouseEventArgs) Handles pbClose.MouseDown
        pbClose.Image = My.Resources.close_pressed
    End Sub
    Private Sub pbClose_MouseMove(sender As Object, e As MouseEventArgs) Handles pbClose.MouseMove
        pbClose.Image = My.Resources.close_hover
    End Sub

    Private Sub cbShcVersions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbShcVersions.SelectedIndexChanged
        ' The combo was filled from ShcInstalledVersionsName in order, so its row index also
        ' indexes ShcInstalledVersionsPath.
        ShcVersionToOpenIndex = cbShcVersions.SelectedIndex
    End Sub

    Private Sub imagHelp_Click(sender As Object, e As EventArgs) Handles imagHelp.Click
        Dim FH As New FormHelp
        FH.ShowDialog()
    End Sub

    ''' <summary>
    ''' Records the screen position where a drag starts on the header pictures or labels.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown, PictureBox2.MouseDown, Label1.MouseDown, Label2.MouseDown
        mPos = MousePosition
    End Sub

    ''' <summary>
    ''' While the left button is held, moves the form by the pointer's travel since the last event;
    ''' mPos is updated on every move so each step adds only the new offset. Example: pointer from
    ''' (100,50) to (104,47) shifts the form by (4,-3).
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove, PictureBox2.MouseMove, Label1.MouseMove, Label2.MouseMove
        If MouseButtons = Windows.Forms.MouseButtons.Left Then
            dPos = MousePosition - mPos
            Me.Location = Me.Location + dPos
        End If
        mPos = MousePosition
    End Sub


    ''' <summary>
    ''' Manual refresh; passing True bypasses the auto-update check in GetDatas.
    ''' </summary>
    Private Sub btUpdate_Click(sender As Object, e As EventArgs) Handles btUpdate.Click
        GetDatas(True)
    End Sub

    Private Sub chAutoUpdate_CheckStateChanged(sender As Object, e As EventArgs) Handles chAutoUpdate.CheckStateChanged
        ' Turning auto update on refreshes at once; turning it off leaves the current rows in
        ' place.
        If chAutoUpdate.Checked Then
            GetDatas(True)
        End If
    End Sub

    ''' <summary>
    ''' Reparents the labels onto the picture so their transparent background shows the image, and
    ''' places them 43 and 23 pixels above its bottom edge; this runs on every repaint.
    ''' </summary>
    Private Sub PictureBox3_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox3.Paint
        Label3.Parent = PictureBox3
        Label3.Location = New Point(5, PictureBox3.Height - 43)
        Label3.BackColor = Color.Transparent
        Label3.Text = "Versión de la aplicación: " + AppVersion
        Label4.Parent = PictureBox3
        Label4.Location = New Point(5, PictureBox3.Height - 23)
        Label4.BackColor = Color.Transparent
        Label4.Text = AppCopyRight
    End Sub

    ''' <summary>
    ''' Same reparenting for the header labels, without moving them.
    ''' </summary>
    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        Label1.Parent = PictureBox1
        Label1.BackColor = Color.Transparent
        Label2.Parent = PictureBox1
        Label2.BackColor = Color.Transparent
    End Sub
End Class
