' Builds a concrete wall model in ETABS from the form's data and runs the form controls around it.
' The generate button connects to the program if it isn't connected, then calls CSIProgramDES.
' That function starts a blank model in kN-m units and saves it if asked. It then defines one
' concrete material and two response combinations, and lays the wall out row by row as a grid of
' four-node shell areas with averaged pressure loads, base restraints and a single tendon load.
' The shared myCsiObject and myCsiModel decide what the close, send and form-closing handlers do.
' The interval boxes are filtered on each key press and clamped when they lose focus.
Imports System.IO

Imports ETABSv17
Imports LorroZa.FormData
Imports System.Globalization

Partial Public Class MainForm

    Inherits System.Windows.Forms.Form


#Region "Generación del modelo"

    ''' <summary>
    ''' Returns True when generation reaches the end and False as soon as any exception is thrown;
    ''' both paths call ProcesandoModelo(False) to end the processing state started below. Each API
    ''' call stores its return code in Ret, and only the save result is checked here, so a call the
    ''' program rejects does not stop generation.
    ''' </summary>
    Function CSIProgramDES() As Boolean
        Try
            ' Filled by GetPoints with an area's point names in the order they were given to
            ' AddByCoord; indexes 0 and 1 are the bottom edge and 2 and 3 the top edge.
            Dim AreaNombre() As String

            Dim Coord_X() As Double ' Coordenada X de los nudos del elemento lámina
            Dim Coord_Y() As Double ' Coordenada Y de los nudos del elemento lámina
            Dim Coord_Z() As Double ' Coordenada Z de los nudos del elemento lámina

            Dim CoorZ1 As Double ' Coordenada Z del nudo inferior
            Dim CoorZ2 As Double ' Coordenada Z del nudo superior
            Dim Espesor1 As Double ' Espesor del elemento lámina en el nudo inferior
            Dim Espesor2 As Double ' Espesor del elemento lámina en el nudo superior
            Dim Espesor As Double ' Espesor medio del elemento lámina

            Dim IntFranja As Double ' Intervalo de la estructura a generar en cada una de las barras triangulares que conforman el pandeo
            Dim IntAltura As Double ' Intervalo de la estructura a generar en alturas horizontales


            Dim FranjasX As Integer ' Numero de barras triangulares necesarias con intervalo fijo de espacio "IntFranja" para cubrir el frente de pandeo
            Dim FranjasZ As Integer ' Numero de barras triangulares necesarias con intervalo fijo de altura "IntAltura" para cubrir la altura de la pantalla

            Dim AnchoReal As Double ' Ancho que se genera (siempre es parecido pero no exactamente igual al ancho real)
            Dim AltPantReal As Double ' Altura de pantalla que se genera (siempre es parecido pero no exactamente igual a la altura de pantalla real)

            Dim CargaNombre() As String ' Nombre de las cargas que existen en el modelo ETABS y que se asignan a las áreas triangulares

            Dim CoorX As Integer ' Franja X que se está generando en cada iteración
            Dim CoorZ As Integer ' Franja Z que se está generando en cada iteración

            Dim ContAreas As Integer ' Contador de las áreas a las que se va a asignar carga de presión
            Dim ContPresion As Integer ' Contador de los puntos de presión

            ' Six flags, one per degree of freedom, all set True before they are applied to base
            ' points.
            Dim Restraint() As Boolean ' Matriz de restricciones de los nudos

            Dim PrTerrT_Med As Double ' Presión media en el área en la que se está generando una nueva carga de presión

            Dim PrTerrT_Sum As Double ' Presión total en el área en la que se está generando una nueva carga

            Dim NpPrTerr As Integer ' Número de puntos de medición de presión en el rango de altura del área en la que se está generando la carga

            'Mostramos en el status bar el estado del proceso y muestra el elemento de anulación de proceso.
            ProcesandoModelo(True)
            lbRunModelInfo.Text = "Iniciando nuevo modelo"
            RefreshAndWait()
            ' From here on myCsiModel is set, which the send, close and form-closing handlers
            ' test.
            myCsiModel = myCsiObject.SapModel
            'Nuevo modelo
            Ret = myCsiModel.InitializeNewModel(eUnits.kN_m_C)
            'Abrimos el nuevo modelo.
            Ret = myCsiModel.File.NewBlank

            RefreshAndWait()


            ' Guardamos el modelo
            '================================================
            If chSaveModel.Checked Then
                Try
                    lbRunModelInfo.Text = "Guardando modelo"
                    RefreshAndWait()
                    If Directory.Exists(edModelPath.Text) = False Then
                        Directory.CreateDirectory(edModelPath.Text)
                    End If
                Catch ex As Exception
                End Try
                ' The model is saved before any geometry so that it has a file path. Analysis
                ' below runs only when saving is on. A failure to create the folder is swallowed
                ' and shows up in Save's return code, which is reported to the user.
                Ret = myCsiModel.File.Save(edModelPath.Text & Path.DirectorySeparatorChar & edModelName.Text)
                If Ret <> 0 Then MsgBox("No se pudo guardar el modelo en " & edModelPath.Text & vbCr & vbCr & "El modelo no se podrá calcular hasta que se guarde", MsgBoxStyle.Exclamation, "Guardar modelo")
            End If
            RefreshAndWait()
            '================================================


            'Definimos material hormigón en CSI
            '================================================
            lbRunModelInfo.Text = "Definiendo material"
            RefreshAndWait(1000)
            ' Every wall section created in the row loop refers to this material by the name HGON,
            ' so both places must use the same name.
            Ret = myCsiModel.PropMaterial.SetMaterial("HGON", eMatType.Concrete)
            Ret = myCsiModel.PropMaterial.SetMPIsotropic("HGON", Ec, Uc, Ac)
            Ret = myCsiModel.PropMaterial.SetWeightAndMass("HGON", 1, Wc)
            Ret = myCsiModel.PropMaterial.SetOConcrete("HGON", fc, False, 0, 2, 2, 0.002219, 0.005, 0, 0, 0)



            ' Creamos estados y combos de carga
            '================================================
            lbRunModelInfo.Text = "Definiendo estados y combinaciones de carga"
            RefreshAndWait(1000)

            ' "D + ET" adds DEAD and every listed pattern with factor 1; the other combination
            ' uses 1.2 for DEAD and 1.6 for each listed pattern.
            Dim ComboEnvTot As String = "D + ET"
            Dim ComboEnvELU As String = "1,2D + 1,6ET"

            Ret = myCsiModel.RespCombo.Add(ComboEnvTot, 0)
            Ret = myCsiModel.RespCombo.Add(ComboEnvELU, 0)

            ' DEAD gets self-weight multiplier 1, so the concrete weight enters through it; the
            ' listed patterns get 0 and carry only the loads assigned below.
            Ret = myCsiModel.LoadPatterns.Add("DEAD", eLoadPatternType.Dead, 1, True)
            Ret = myCsiModel.RespCombo.SetCaseList(ComboEnvTot, eCNameType.LoadCase, "DEAD", 1)
            Ret = myCsiModel.RespCombo.SetCaseList(ComboEnvELU, eCNameType.LoadCase, "DEAD", 1.2)
            ' All items of the list are added, checked or not, because Items is read rather than
            ' CheckedItems; the pattern names are the item texts, which the load loop compares
            ' with TxTerrTrasdos and the other names.
            For i As Integer = 0 To (chlbLoadCases.Items.Count - 1)
                Ret = myCsiModel.LoadPatterns.Add(chlbLoadCases.Items(i), eLoadPatternType.Other, 0, True)
                Ret = myCsiModel.RespCombo.SetCaseList(ComboEnvTot, eCNameType.LoadCase, chlbLoadCases.Items(i), 1)
                Ret = myCsiModel.RespCombo.SetCaseList(ComboEnvELU, eCNameType.LoadCase, chlbLoadCases.Items(i), 1.6)
            Next i

            RefreshAndWait()

            ' Conformamos la pared y asignamos las cargas
            '================================================
            ReDim Coord_X(3)
            ReDim Coord_Y(3)
            ReDim Coord_Z(3)

            ' The text is converted implicitly to Double; the Leave handler at the end clamps
            ' these boxes, and a non-numeric value here ends in the Catch and a False result.
            IntFranja = edIntX.Text
            IntAltura = edIntZ.Text
            RefreshAndWait()

            ' Both results are used below as the size of a final, shorter strip or row, and zero
            ' means the intervals fit exactly.
            AnchoReal = IntFranja * Resto(AnchoMuro / IntFranja)
            AltPantReal = IntAltura * Resto(AltPant / IntAltura)


            ' Example with AnchoMuro 5.5 and IntFranja 1: Fix gives 5, and if AnchoReal is nonzero
            ' a sixth strip is added running from 5 to 5 + AnchoReal.
            If AnchoReal = 0 Then
                FranjasX = Fix(AnchoMuro / IntFranja)
            Else
                FranjasX = Fix(AnchoMuro / IntFranja) + 1
            End If
            If AltPantReal = 0 Then
                FranjasZ = Fix(AltPant / IntAltura)
            Else
                FranjasZ = Fix(AltPant / IntAltura) + 1
            End If


            ' Reset here so the tendon load is placed at most once per generation.
            TTAdicAsign = False
            ReDim AreaNombre(0)
            ReDim CargaNombre(FranjasX * FranjasZ - 1)
            ReDim Restraint(5)

            lbRunModelInfo.Text = "Conformando muro y asignando cargas"
            RefreshAndWait()

            ' Rows are built from the bottom up with Y kept at 0, so the wall lies in the XZ plane
            ' and the local-3 pressures below act normal to it.
            For CoorZ = 0 To (FranjasZ - 1)
                Coord_Y(0) = 0
                Coord_Y(1) = 0
                Coord_Y(2) = 0
                Coord_Y(3) = 0

                ' Only the top row uses AltPantReal as its height; every other row is IntAltura
                ' high.
                If CoorZ = (FranjasZ - 1) And AltPantReal <> 0 Then
                    Coord_Z(0) = CoorZ * IntAltura
                    Coord_Z(1) = CoorZ * IntAltura
                    Coord_Z(2) = CoorZ * IntAltura + AltPantReal
                    Coord_Z(3) = CoorZ * IntAltura + AltPantReal
                Else
                    Coord_Z(0) = CoorZ * IntAltura
                    Coord_Z(1) = CoorZ * IntAltura
                    Coord_Z(2) = CoorZ * IntAltura + IntAltura
                    Coord_Z(3) = CoorZ * IntAltura + IntAltura
                End If

                CoorZ1 = Coord_Z(0)
                CoorZ2 = Coord_Z(2)
                ' Thickness varies linearly from EspBotPant at Z = 0 to EspTopPant at AltPant.
                ' Example: bottom 0.5, top 0.3, AltPant 5, row 0 to 1 gives 0.5 and 0.46.
                Espesor1 = (CoorZ1 * (EspTopPant - EspBotPant) / AltPant) + EspBotPant
                Espesor2 = (CoorZ2 * (EspTopPant - EspBotPant) / AltPant) + EspBotPant
                ' The mean, 0.48 in that example, becomes section SH plus the row number, which
                ' every strip in the row shares, so thickness changes only between rows.
                Espesor = (Espesor2 + Espesor1) / 2

                ' Creamos la sección del muro
                Ret = myCsiModel.PropArea.SetWall("SH" & CoorZ.ToString, eWallPropType.Specified, eShellType.ShellThin, "HGON", Espesor)

                For CoorX = 0 To (FranjasX - 1)
                    ' The last strip is AnchoReal wide when the width does not divide evenly.
                    If CoorX = (FranjasX - 1) And AnchoReal <> 0 Then
                        Coord_X(0) = CoorX * IntFranja
                        Coord_X(1) = CoorX * IntFranja + AnchoReal
                        Coord_X(2) = CoorX * IntFranja + AnchoReal
                        Coord_X(3) = CoorX * IntFranja
                    Else
                        ' Points run bottom-left, bottom-right, top-right, top-left. The restraint
                        ' code relies on GetPoints indexes 0 and 1 being the bottom edge, and the
                        ' tendon code relies on 2 and 3 being the top.
                        Coord_X(0) = CoorX * IntFranja
                        Coord_X(1) = CoorX * IntFranja + IntFranja
                        Coord_X(2) = CoorX * IntFranja + IntFranja
                        Coord_X(3) = CoorX * IntFranja


                    End If

                    ' AddByCoord writes the program's area name back into the element passed by
                    ' reference, and it is overwritten for each strip; later calls find the area
                    ' by its user name, column and row joined by a dash, such as "2-0".
                    Ret = myCsiModel.AreaObj.AddByCoord(4, Coord_X, Coord_Y, Coord_Z, CargaNombre(CoorZ), "SH" & CoorZ.ToString, CoorX.ToString & "-" & CoorZ.ToString, "Global")

                    ' Each pattern is matched by name to one pressure series; a pattern that
                    ' matches none of the names gets no area load.
                    For ContAreas = 0 To (chlbLoadCases.Items.Count - 1)
                        If chlbLoadCases.Items(ContAreas) = TxTerrTrasdos Then
                            NpPrTerr = 0
                            PrTerrT_Sum = 0
                            PrTerrT_Med = 0
                            For ContPresion = 0 To (PrTerrTrasdos_H.Length - 1)
                                ' Heights are measured from the base by subtracting EspBase, and
                                ' the band is half-open. Example: EspBase 0.5 and H 1.5 give 1.0,
                                ' which falls in the row from 1 to 2, not the row from 0 to 1.
                                If ((PrTerrTrasdos_H(ContPresion) - EspBase) >= CoorZ1 And (PrTerrTrasdos_H(ContPresion) - EspBase) < CoorZ2) Then
                                    NpPrTerr += 1
                                    PrTerrT_Sum += PrTerrTrasdos_P(ContPresion)
                                End If
                            Next ContPresion

                            ' When no point falls in the band, 0/0 gives NaN, the comparison is
                            ' False and no load is set. A positive mean is sent negated along
                            ' local axis 3.
                            PrTerrT_Med = PrTerrT_Sum / NpPrTerr
                            If PrTerrT_Med > 0 Then Ret = myCsiModel.AreaObj.SetLoadUniform(CoorX.ToString & "-" & CoorZ.ToString, chlbLoadCases.Items(ContAreas), -PrTerrT_Med, 3, True, "Local")

                        End If
                        If chlbLoadCases.Items(ContAreas) = TxTerrIntrados Then
                            NpPrTerr = 0
                            PrTerrT_Sum = 0
                            PrTerrT_Med = 0
                            For ContPresion = 0 To (PrTerrIntrados_H.Length - 1)
                                If ((PrTerrIntrados_H(ContPresion) - EspBase) >= CoorZ1 And (PrTerrIntrados_H(ContPresion) - EspBase) < CoorZ2) Then
                                    NpPrTerr += 1
                                    PrTerrT_Sum += PrTerrIntrados_P(ContPresion)
                                End If
                            Next ContPresion

                            PrTerrT_Med = PrTerrT_Sum / NpPrTerr
                            ' Intrados means are kept only when negative, so the negated value is
                            ' positive and pushes the opposite way from the trasdos loads.
                            If PrTerrT_Med < 0 Then Ret = myCsiModel.AreaObj.SetLoadUniform(CoorX.ToString & "-" & CoorZ.ToString, chlbLoadCases.Items(ContAreas), -PrTerrT_Med, 3, True, "Local")

                        End If
                        If chlbLoadCases.Items(ContAreas) = TxScLin Then
                            NpPrTerr = 0
                            PrTerrT_Sum = 0
                            PrTerrT_Med = 0
                            For ContPresion = 0 To (PrScLin_H.Length - 1)
                                If ((PrScLin_H(ContPresion) - EspBase) >= CoorZ1 And (PrScLin_H(ContPresion) - EspBase) < CoorZ2) Then
                                    NpPrTerr += 1
                                    PrTerrT_Sum += PrScLin_P(ContPresion)
                                End If
                            Next ContPresion

                            PrTerrT_Med = PrTerrT_Sum / NpPrTerr
                            ' Same averaging and sign rule as the trasdos soil load, applied to
                            ' the line surcharge series.
                            If PrTerrT_Med > 0 Then Ret = myCsiModel.AreaObj.SetLoadUniform(CoorX.ToString & "-" & CoorZ.ToString, chlbLoadCases.Items(ContAreas), -PrTerrT_Med, 3, True, "Local")

                        End If
                        If chlbLoadCases.Items(ContAreas) = TxScUnifInf Then
                            NpPrTerr = 0
                            PrTerrT_Sum = 0
                            PrTerrT_Med = 0
                            For ContPresion = 0 To (PrScUnifInf_H.Length - 1)
                                If ((PrScUnifInf_H(ContPresion) - EspBase) >= CoorZ1 And (PrScUnifInf_H(ContPresion) - EspBase) < CoorZ2) Then
                                    NpPrTerr += 1
                                    PrTerrT_Sum += PrScUnifInf_P(ContPresion)
                                End If
                            Next ContPresion

                            PrTerrT_Med = PrTerrT_Sum / NpPrTerr
                            If PrTerrT_Med > 0 Then Ret = myCsiModel.AreaObj.SetLoadUniform(CoorX.ToString & "-" & CoorZ.ToString, chlbLoadCases.Items(ContAreas), -PrTerrT_Med, 3, True, "Local")

                        End If
                        If chlbLoadCases.Items(ContAreas) = TxScUnifFin Then
                            NpPrTerr = 0
                            PrTerrT_Sum = 0
                            PrTerrT_Med = 0
                            For ContPresion = 0 To (PrScUnifFin_H.Length - 1)
                                If ((PrScUnifFin_H(ContPresion) - EspBase) >= CoorZ1 And (PrScUnifFin_H(ContPresion) - EspBase) < CoorZ2) Then
                                    NpPrTerr += 1
                                    PrTerrT_Sum += PrScUnifFin_P(ContPresion)
                                End If
                            Next ContPresion

                            PrTerrT_Med = PrTerrT_Sum / NpPrTerr
                            If PrTerrT_Med > 0 Then Ret = myCsiModel.AreaObj.SetLoadUniform(CoorX.ToString & "-" & CoorZ.ToString, chlbLoadCases.Items(ContAreas), -PrTerrT_Med, 3, True, "Local")

                        End If
                        If chlbLoadCases.Items(ContAreas) = TxAguaTrasdos Then
                            NpPrTerr = 0
                            PrTerrT_Sum = 0
                            PrTerrT_Med = 0
                            For ContPresion = 0 To (PrAguaTrasdos_H.Length - 1)
                                If ((PrAguaTrasdos_H(ContPresion) - EspBase) >= CoorZ1 And (PrAguaTrasdos_H(ContPresion) - EspBase) < CoorZ2) Then
                                    NpPrTerr += 1
                                    PrTerrT_Sum += PrAguaTrasdos_P(ContPresion)
                                End If
                            Next ContPresion

                            PrTerrT_Med = PrTerrT_Sum / NpPrTerr
                            ' Same averaging and sign rule as the trasdos soil load, applied to
                            ' the trasdos water series.
                            If PrTerrT_Med > 0 Then Ret = myCsiModel.AreaObj.SetLoadUniform(CoorX.ToString & "-" & CoorZ.ToString, chlbLoadCases.Items(ContAreas), -PrTerrT_Med, 3, True, "Local")

                        End If
                        If chlbLoadCases.Items(ContAreas) = TxAguaIntrados Then
                            NpPrTerr = 0
                            PrTerrT_Sum = 0
                            PrTerrT_Med = 0
                            For ContPresion = 0 To (PrAguaIntrados_H.Length - 1)
                                If ((PrAguaIntrados_H(ContPresion) - EspBase) >= CoorZ1 And (PrAguaIntrados_H(ContPresion) - EspBase) < CoorZ2) Then
                                    NpPrTerr += 1
                                    PrTerrT_Sum += PrAguaIntrados_P(ContPresion)
                                End If
                            Next ContPresion

                            PrTerrT_Med = PrTerrT_Sum / NpPrTerr
                            ' Like the intrados soil load, only negative means are applied.
                            If PrTerrT_Med < 0 Then Ret = myCsiModel.AreaObj.SetLoadUniform(CoorX.ToString & "-" & CoorZ.ToString, chlbLoadCases.Items(ContAreas), -PrTerrT_Med, 3, True, "Local")

                        End If

                        If chlbLoadCases.Items(ContAreas) = TxSismo Then
                            PrTerrT_Sum = 0
                            PrTerrT_Med = 0
                            For ContPresion = 0 To (PrSismo_H.Length - 1)
                                If ((PrSismo_H(ContPresion) - EspBase) >= CoorZ1 And (PrSismo_H(ContPresion) - EspBase) < CoorZ2) Then
                                    PrTerrT_Sum += PrSismo_P(ContPresion)
                                End If
                            Next ContPresion
                            ' The seismic sum is divided by the row height, not by the point
                            ' count. Example: points summing 12 in a 0.5 m row give 24.
                            PrTerrT_Med = PrTerrT_Sum / (CoorZ2 - CoorZ1)

                            If PrTerrT_Med > 0 Then Ret = myCsiModel.AreaObj.SetLoadUniform(CoorX.ToString & "-" & CoorZ.ToString, chlbLoadCases.Items(ContAreas), -PrTerrT_Med, 3, True, "Local")
                        End If

                    Next ContAreas

                    ' Cargas y restricciones dado que sólo aparecen las cargas puntuales arriba
                    If CoorZ = 0 Then
                        ' Each base strip's bottom-edge points are fully fixed. Neighbouring
                        ' strips share a corner point, which is simply restrained again.
                        Ret = myCsiModel.AreaObj.GetPoints(CoorX.ToString & "-" & CoorZ.ToString, 4, AreaNombre)
                        For ContPresion = 0 To 5
                            Restraint(ContPresion) = True
                        Next ContPresion
                        Ret = myCsiModel.PointObj.SetRestraint(AreaNombre(0), Restraint, eItemType.Objects)
                        Ret = myCsiModel.PointObj.SetRestraint(AreaNombre(1), Restraint, eItemType.Objects)
                    End If
                    RefreshAndWait()
                Next CoorX


                ' Añadimos las cargas de tendones o de barras
                If (TTAdicResul > 0 And TTAdicAsign = False) Then

                    If TTAdicPosic <= CoorZ2 Then
                        ' The flag is set even when TxTerrTrasdos is not among the patterns, so
                        ' later rows do not try again.
                        TTAdicAsign = True
                        For ContAreas = 0 To (chlbLoadCases.Items.Count - 1)
                            If chlbLoadCases.Items(ContAreas) = TxTerrTrasdos Then
                                For CoorX = 0 To (FranjasX - 1)
                                    Ret = myCsiModel.AreaObj.GetPoints(CoorX.ToString & "-" & CoorZ.ToString, 4, AreaNombre)
                                    ' The top-left point of each strip plus the top-right point of
                                    ' the last strip give FranjasX + 1 distinct top nodes, which
                                    ' share the force and moment equally. Example: 120 over 5
                                    ' strips gives 6 nodes with 20 each. The Replace flag
                                    ' overwrites any earlier force on a node in this pattern.
                                    Ret = myCsiModel.PointObj.SetLoadForce(AreaNombre(3), TxTerrTrasdos, {0, TTAdicResul / (FranjasX + 1), 0, -(TTAdicResul * TTAdicBrazo) / (FranjasX + 1), 0, 0}, True, "Global")
                                    If (CoorX = (FranjasX - 1)) Then
                                        Ret = myCsiModel.PointObj.SetLoadForce(AreaNombre(2), TxTerrTrasdos, {0, TTAdicResul / (FranjasX + 1), 0, -(TTAdicResul * TTAdicBrazo) / (FranjasX + 1), 0, 0}, True, "Global")
                                    End If
                                Next CoorX
                            End If
                        Next ContAreas
                    End If
                End If

                ' Refreshes about every fifth of the rows. With fewer than six rows the divisor is
                ' 0, the Double Mod gives NaN and no refresh happens inside the loop; the call
                ' after the loop still refreshes once.
                If (CoorZ Mod Fix((FranjasZ - 1) / 5) = 0) Then Ret = myCsiModel.View.RefreshView(0, False)
            Next CoorZ

            Ret = myCsiModel.View.RefreshView(0, False)
            '================================================


            'Procesamos el modelo.
            '================================================
            If chSaveModel.Checked And chRunModel.Checked Then
                lbRunModelInfo.Text = "Calculando modelo"
                RefreshAndWait()
                Ret = myCsiModel.Analyze.RunAnalysis()
            End If
            '================================================


        Catch ex As Exception
            ' Any exception, from the API or from converting the form values, ends generation here
            ' and leaves whatever was built so far in the model.
            ProcesandoModelo(False)
            Return False
        End Try

        ' The beep marks a generation that finished without exceptions.
        Beep()
        ProcesandoModelo(False)

        Return True

    End Function

    ''' <summary>
    ''' Generates the model on the first click, and on later clicks, once the caption reads
    ''' ActModelo, rebuilds it.
    ''' </summary>
    Private Sub btGenModel_Click(sender As Object, e As EventArgs) Handles btGenModel.Click
        Dim OK As Boolean
        ' Connects to the program on first use; later clicks reuse the connection.
        If myCsiObject Is Nothing Then
            CSIProgramINI()
        End If

        OK = CSIProgramDES()
        ' A success sets the caption to ActModelo, and the failure branch uses this caption to
        ' tell a failed update from a failed first build.
        If OK Then
            btGenModel.Text = ActModelo
        Else
            ' After a failed update the program is closed and the user may start a fresh instance
            ' and generate again.
            If btGenModel.Text = ActModelo Then

                CSIProgramFIN()

                If MsgBox("¿Desea generar un nuevo modelo en " & CSIProgramName & "?", MsgBoxStyle.YesNo, "Error al actualizar el modelo generado en " & CSIProgramName) = MsgBoxResult.Yes Then
                    CSIProgramINI()
                    ' A regeneration that fails again is closed and reported like a first one.
                    If Not CSIProgramDES() Then
                        CSIProgramFIN()
                        MsgBox("Ocurrió un error generando el modelo en " & CSIProgramName)
                    End If
                End If

            Else
                ' A failed first build closes the program and reports the error.
                CSIProgramFIN()
                MsgBox("Ocurrió un error generando el modelo en " & CSIProgramName)
            End If

        End If


    End Sub

#End Region

    ''' <summary>
    ''' Decides whether the connected program is closed along with the form.
    ''' </summary>
    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Dim Restart As MsgBoxResult

        If Not (myCsiObject Is Nothing) Then

            ' With no model there is nothing to keep, so the program is closed without asking.
            If (myCsiModel Is Nothing) Then

                CSIProgramFIN()

            Else

                Restart = MsgBox("Existe un modelo de " & CSIProgramName & " ejecutándose" & vbCr & vbCr _
                      & "¿Desea mantener el modelo abierto?" & vbCr & vbCr _
                      & "Si elige ¨No¨, el modelo se cerrará sin guardar los cambios realizados", MsgBoxStyle.YesNoCancel,
                      "Cerrar modelo")

                ' Cancel keeps the form open, No closes the program without saving, and Yes leaves
                ' the program running with its model.
                If Restart = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf Restart = MsgBoxResult.No Then
                    CSIProgramFIN()
                End If

            End If
        End If


    End Sub

    Private Sub pbMinimize_Click(sender As Object, e As EventArgs) Handles pbMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub


    ''' <summary>
    ''' Handles both interval boxes and checks both of them whichever one lost focus: values above
    ''' the maximum or below the minimum are clamped to that limit, and text that does not parse is
    ''' replaced with the optimum.
    ''' </summary>
    Private Sub edIntZ_Leave(sender As Object, e As EventArgs) Handles edIntX.Leave, edIntZ.Leave

        Try
            If Convert.ToDouble(edIntX.Text) > IntXMax Then
                edIntX.Text = IntXMax.ToString
            ElseIf Convert.ToDouble(edIntX.Text) < IntXMin Then
                edIntX.Text = IntXMin.ToString
            End If
        Catch ex As Exception
            edIntX.Text = IntXOpt.ToString
        End Try

        Try
            If Convert.ToDouble(edIntZ.Text) > IntZMax Then
                edIntZ.Text = IntZMax.ToString
            ElseIf Convert.ToDouble(edIntZ.Text) < IntZMin Then
                edIntZ.Text = IntZMin.ToString
            End If
        Catch ex As Exception
            edIntZ.Text = IntZOpt.ToString
        End Try


    End Sub


    ''' <summary>
    ''' Enables the file controls only when saving is on; chRunModel follows because analysis runs
    ''' only after a save.
    ''' </summary>
    Private Sub chSaveModel_CheckedChanged(sender As Object, e As EventArgs) Handles chSaveModel.CheckedChanged
        lbModelName.Enabled = chSaveModel.Checked
        lbModelPath.Enabled = chSaveModel.Checked
        edModelName.Enabled = chSaveModel.Checked
        edModelPath.Enabled = chSaveModel.Checked
        chRunModel.Enabled = chSaveModel.Checked
        btSelectModelPath.Enabled = chSaveModel.Checked
    End Sub

    Private Sub btSelectModelPath_Click(sender As Object, e As EventArgs) Handles btSelectModelPath.Click
        FolderBrowserDialog.ShowDialog()
        ' An empty selection leaves the current path as it is.
        If Not (FolderBrowserDialog.SelectedPath = "") Then edModelPath.Text = FolderBrowserDialog.SelectedPath
    End Sub

    ''' <summary>
    ''' Opens FormData only for a model that has results, offering to run the analysis first when it
    ''' has none.
    ''' </summary>
    Private Sub btSendToGalrevio_Click(sender As Object, e As EventArgs) Handles btSendToGalrevio.Click

        Dim F As New FormData

        Try
            If Not (myCsiModel Is Nothing) Then
                ' A locked model is treated as one with results. The main form is hidden while
                ' FormData is shown modally and comes back when it closes.
                If myCsiModel.GetModelIsLocked Then
                    Me.Hide()
                    F.ShowDialog()
                    Me.Show()
                Else
                    If MsgBox("El modelo no contiene resultados" & vbCr & vbCr & "¿Desea ejecutar el análisis del modelo?", MsgBoxStyle.YesNo, "Error") = MsgBoxResult.Yes Then
                        ProcesandoModelo(True)
                        lbRunModelInfo.Text = "Calculando modelo"
                        RefreshAndWait()
                        Ret = myCsiModel.Analyze.RunAnalysis()
                        ProcesandoModelo(False)
                        ' A zero return code is still checked for a lock, and both failures show
                        ' the same message.
                        If Ret = 0 Then
                            If myCsiModel.GetModelIsLocked Then
                                Me.Hide()
                                F.ShowDialog()
                                Me.Show()
                            Else
                                MsgBox("Ocurrió un error durante la ejecución del análisis del modelo" & vbCr & vbCr & "Esto puede ser debido a que no existe un modelo definido, o que el actual modelo no haya sido guardado aun" & vbCr & vbCr & "Intente ejecutar el análisis directamente desde " & CSIProgramName)
                            End If
                        Else
                            MsgBox("Ocurrió un error durante la ejecución del análisis del modelo" & vbCr & vbCr & "Esto puede ser debido a que no existe un modelo definido, o que el actual modelo no haya sido guardado aun" & vbCr & vbCr & "Intente ejecutar el análisis directamente desde " & CSIProgramName)
                        End If

                    End If
                End If
            Else
                MsgBox("No hay ningun modelo definido")
            End If
        Catch ex As Exception
            ' The nested Try keeps a failure while showing the error from escaping the handler,
            ' and Show brings back the form if it was hidden.
            Try
                ' The processing view is left if the failure came during the analysis.
                ProcesandoModelo(False)
                MsgBox("Error al solicitar datos")
                Me.Show()
            Catch ex2 As Exception
            End Try
        End Try

    End Sub

    Private Sub btCloseModel_Click(sender As Object, e As EventArgs) Handles btCloseModel.Click
        If MsgBox("Esta acción cerrará el modelo de " & CSIProgramName & " actual sin guardar los cambios realizados" & vbCr & vbCr & "¿Desea continuar de todo modos?", MsgBoxStyle.YesNo, "Cerrar modelo") = MsgBoxResult.Yes Then
            CSIProgramFIN()
        End If
    End Sub


    Private Sub edIntX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles edIntX.KeyPress, edIntZ.KeyPress

        Dim Texto As String

        'Bloquea que haya más texto que números
        e.Handled = True

        ' Keys stay blocked by the Handled flag set above unless a rule below releases them. The
        ' text is read from whichever box raised the event.
        Texto = sender.text

        'Si se ha introducido un separador de decimales lo gestiona para no permitir mas de uno
        If Texto.Contains(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then

            'Si es un número o retroceso lo permite
            If IsNumeric(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Then e.Handled = False

        Else

            'Si es un número, retroceso o separador de decimales lo permite
            If IsNumeric(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Or e.KeyChar = "." Then
                ' Outside the branch above, a comma or period is allowed only while the text has
                ' no separator, so at most one separator ever gets in.
                e.Handled = False

                ' Both keys are replaced by the current culture's separator, so a period becomes a
                ' comma where the culture uses one, and the text can then be parsed with that
                ' culture.
                If e.KeyChar = "," Or e.KeyChar = "." Then e.KeyChar = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

            End If

        End If


    End Sub

End Class
