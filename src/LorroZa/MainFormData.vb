' Loads saved data from a text file into fields of the form. Each line of the file holds a tag, an
' ampersand, a value and a dollar sign. The whole file is read into memory first. Then each scalar
' tag is found by its own scan from the top, and each point series is found by a count tag whose
' value says how many _H/_P row pairs follow it directly. Values go straight into form fields as
' they are parsed, and Ec, Uc, Ac, Gc and Wc are set as soon as the HGON row is found. Any parse
' error ends the load with False and leaves fields that were already set.
Option Strict Off
Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Returns True when every scan and pair loop completes, and False on the first exception of
    ''' any kind. A False result rolls nothing back: scalars and arrays parsed before the failing
    ''' step keep their new values, and point arrays not yet reached stay erased.
    ''' </summary>
    Public Function LoadData(ByVal Path As String) As Boolean
        Try

            ' A missing or unreadable path throws here, and the outer Catch turns that into False.
            Dim FileStreamGlobalData As New IO.StreamReader(Path)
            Dim line As String = ""
            ' Datos keeps every line so each tag scan can restart from row 0 and each pair loop
            ' can index rows directly. Its items are Object, so the comparisons and Substring
            ' calls below are late-bound under Option Strict Off.
            Dim Datos As New ArrayList
            Dim RowInicio As Integer
            Dim RowFin As Integer
            ' Each cInt local holds one block's point count, each Count local holds the row index
            ' of the current pair, and each _Actual Double holds the converted value of one row
            ' before it is stored.
            Dim cIntPantalla, CountCIntPantalla As Integer
            Dim EspVariablePantalla_H_Actual, EspVariablePantalla_P_Actual As Double
            Dim cIntTerrTrasdos, CountPrTerrTrasdos As Integer
            Dim PrTerrTrasdos_H_Actual, PrTerrTrasdos_P_Actual As Double
            Dim cIntTerrIntrados, CountPrTerrIntrados As Integer
            Dim PrTerrIntrados_H_Actual, PrTerrIntrados_P_Actual As Double
            Dim cIntAguaTrasdos, CountPrAguaTrasdos As Integer
            Dim PrAguaTrasdos_H_Actual, PrAguaTrasdos_P_Actual As Double
            Dim cIntAguaIntrados, CountPrAguaIntrados As Integer
            Dim PrAguaIntrados_H_Actual, PrAguaIntrados_P_Actual As Double
            Dim cIntScLin, CountPrScLin As Integer
            Dim PrScLin_H_Actual, PrScLin_P_Actual As Double
            Dim cIntScUnifFin, CountPrScUnifFin As Integer
            Dim PrScUnifFin_H_Actual, PrScUnifFin_P_Actual As Double
            Dim cIntScUnifInf, CountPrScUnifInf As Integer
            Dim PrScUnifInf_H_Actual, PrScUnifInf_P_Actual As Double
            Dim cIntSismo, CountPrSismo As Integer
            Dim PrSismo_H_Actual, PrSismo_P_Actual As Double


            ' The point arrays of an earlier load are dropped, so a count tag missing from this
            ' file fails the load instead of refilling them from another block's rows.
            Erase EspVariablePantalla_H, EspVariablePantalla_P, PrTerrTrasdos_H, PrTerrTrasdos_P, PrTerrIntrados_H, PrTerrIntrados_P,
                  PrAguaTrasdos_H, PrAguaTrasdos_P, PrAguaIntrados_H, PrAguaIntrados_P, PrScLin_H, PrScLin_P,
                  PrScUnifFin_H, PrScUnifFin_P, PrScUnifInf_H, PrScUnifInf_P, PrSismo_H, PrSismo_P

            'Leemos el texto y lo almacenamos en Datos()
            Do
                ' ReadLine returns Nothing at the end of the file. That Nothing ends the loop and
                ' is not added, while blank lines are kept as empty strings.
                line = FileStreamGlobalData.ReadLine
                If Not line Is Nothing Then Datos.Add(line)


            Loop While Not line Is Nothing
            ' The file is closed once all lines are in Datos, and the rest of the method works
            ' only on that list.
            FileStreamGlobalData.Close()

            'Buscamos Identificadores.....

            For i = 0 To Datos.Count - 1
                'Buscamos FileCode******************************
                Try
                    ' Each scan takes the text before the first ampersand as the tag, and the text
                    ' between that ampersand and the first dollar sign as the value. For the line
                    ' SCMCONCSIFileCode&123$ the ampersand is at 17 and the dollar sign at 21, so
                    ' the value starts at 18 with length 21 - 17 - 1 = 3, giving 123. Blank lines
                    ' are skipped before this parse.
                    If Datos(i) <> "" Then
                        ' A non-empty line with no ampersand makes IndexOf return -1 and
                        ' Substring(0, -1) throw. So such a line anywhere before the matching row
                        ' fails the whole load, even if it belongs to no tag.
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIFileCode" Then
                            ' Convert.ToInt64 throws on a value that is not an integer or does not
                            ' fit Int64. A missing dollar sign gives a negative length and also
                            ' throws. Either way the load returns False.
                            FileCode = (Convert.ToInt64(Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1)))
                            ' Exit For keeps the first row with this tag and ignores later
                            ' duplicates. If no row matches, the loop ends quietly and FileCode
                            ' keeps its previous value.
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    ' Returning from inside the loop skips every later scan, so nothing after this
                    ' tag is loaded.
                    Return False
                End Try
            Next
            For i = 0 To Datos.Count - 1
                'Buscamos AppType*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIAppType" Then
                            AppType = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next
            For i = 0 To Datos.Count - 1
                'CenterPos'*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSICenterPosX" Then
                            ' The value is assigned as text. Under Option Strict Off it is
                            ' converted implicitly to the type of CenterPosX, and text that cannot
                            ' be converted throws into the Catch and returns False. The scalar
                            ' scans that follow work the same way.
                            CenterPosX = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next
            'CenterPos'*******************************
            For i = 0 To Datos.Count - 1
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSICenterPosY" Then
                            CenterPosY = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next

            For i = 0 To Datos.Count - 1
                'ExpTo*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIExpTo" Then
                            ' The tag is ExpTo but the value goes into CSIProgramName, so a search
                            ' for the field name in the file format will not find this tag.
                            CSIProgramName = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next
            For i = 0 To Datos.Count - 1
                'CoefIncGraf*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSICoefIncGraf" Then
                            CoefIncGraf = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next
            ' Each scalar scan restarts at row 0, so scalar tags may appear in any order in the
            ' file. A count tag's pair rows must still follow it directly.
            For i = 0 To Datos.Count - 1
                'AltPant*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIAltPant" Then
                            AltPant = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                Return False
                End Try
            Next
            For i = 0 To Datos.Count - 1
                'EspBase*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIEspBase" Then
                            EspBase = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next
            For i = 0 To Datos.Count - 1
                'EspTopPant*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIEspTopPant" Then
                            EspTopPant = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next
            For i = 0 To Datos.Count - 1
                'EspBotPant*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIEspBotPant" Then
                            EspBotPant = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                Return False
                End Try
            Next
            For i = 0 To Datos.Count - 1
                'DistMedPant*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIDistMedPant" Then
                            DistMedPant = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next
            For i = 0 To Datos.Count - 1
                'mcDistTopS2*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSImcDistTopS2" Then
                            mcDistTopS2 = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                Return False
                End Try
            Next
            For i = 0 To Datos.Count - 1
                'buscar mcincH
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSImcIncH" Then
                            mcIncH = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                Return False
                End Try
            Next
            For i = 0 To Datos.Count - 1
                'HGON*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIHGON" Then
                            ' Only fc is read from this row. Ec and Gc are derived from it, and
                            ' Uc, Ac and Wc are fixed values. All six are set only when the HGON
                            ' tag is present, so a file without it leaves them at their earlier
                            ' values.
                            fc = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            ' fc is divided by 1000 before the square root and the result is
                            ' multiplied back by 1000. For fc = 25000: sqrt(25) = 5, 4700 * 5 =
                            ' 23500, so Ec = 23,500,000. A negative fc makes Math.Sqrt return NaN
                            ' rather than throw, so the load still succeeds.
                            Ec = 4700 * Math.Sqrt(fc / 1000) * 1000
                            Uc = 0.2
                            Ac = 0.0000099
                            ' Gc depends on Ec, so it must be set after Ec. With Ec = 23,500,000,
                            ' Gc is 9,400,000.
                            Gc = 0.4 * Ec
                            Wc = 24
                            Exit For
                        End If
                    End If

                Catch ex As Exception
                Return False
                End Try
            Next
            For i = 0 To Datos.Count - 1
                'cIntPantalla*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIcIntPantalla" Then
                            ' The count text is converted to Integer here, and text that is not
                            ' numeric throws and returns False.
                            cIntPantalla = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            ' ReDim with cIntPantalla - 1 as the upper bound gives exactly
                            ' cIntPantalla elements. A count of 0 gives an empty array, so no rows
                            ' are read. A negative count throws inside this Try and returns False.
                            ReDim EspVariablePantalla_H(cIntPantalla - 1)
                            ReDim EspVariablePantalla_P(cIntPantalla - 1)
                            ' Pairs start on the row right after the count tag. With the tag on
                            ' row 10 and a count of 3, RowInicio is 11 and RowFin is 10 + 2 * 3 =
                            ' 16, the last pair row.
                            RowInicio = i + 1
                            RowFin = i + 2 * EspVariablePantalla_H.Length
                            Exit For

                        End If
                    End If
                Catch ex As Exception
                Return False
                End Try
            Next
            ' Row RowInicio + 2j holds point j's _H value and the next row holds its _P value.
            ' With RowInicio 11, j = 0 reads rows 11 and 12, j = 1 reads rows 13 and 14, and j = 2
            ' reads rows 15 and 16.
            For j = 0 To EspVariablePantalla_H.Length - 1
                ' This loop is outside the inner Try. A file that ends before all pairs are read
                ' throws on Datos, and the outer Catch returns False.
                CountCIntPantalla = 2 * j + RowInicio
                ' Only the text between the ampersand and the dollar sign is used. The tag of a
                ' pair row is never checked, so the rows must come in exact _H, _P order.
                ' Assigning to the Double local converts the text, and non-numeric text throws.
                EspVariablePantalla_H_Actual = (Datos(CountCIntPantalla + 0).Substring(Datos(CountCIntPantalla + 0).IndexOf("&", 0) + 1, Datos(CountCIntPantalla + 0).IndexOf("$", 0) - Datos(CountCIntPantalla + 0).IndexOf("&", 0) - 1))
                EspVariablePantalla_P_Actual = (Datos(CountCIntPantalla + 1).Substring(Datos(CountCIntPantalla + 1).IndexOf("&", 0) + 1, Datos(CountCIntPantalla + 1).IndexOf("$", 0) - Datos(CountCIntPantalla + 1).IndexOf("&", 0) - 1))
                EspVariablePantalla_H(j) = EspVariablePantalla_H_Actual
                EspVariablePantalla_P(j) = EspVariablePantalla_P_Actual
            Next
            ' RowInicio is shared by every block, so each pair loop must run directly after its
            ' own count scan. Moving another count scan between them would make the pair loop read
            ' the wrong rows. If a count tag is missing, its array was erased at the start, so
            ' .Length throws and the load returns False.
            For i = 0 To Datos.Count - 1
                'cIntTerrTrasdos*******************************
                Try
                    If Datos(i) <> "" Then
                        ' Same count-then-pairs layout as the cIntPantalla block, filling
                        ' PrTerrTrasdos_H and PrTerrTrasdos_P.
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIcIntTerrTrasdos" Then
                            cIntTerrTrasdos = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            ReDim PrTerrTrasdos_H(cIntTerrTrasdos - 1)
                            ReDim PrTerrTrasdos_P(cIntTerrTrasdos - 1)
                            RowInicio = i + 1
                            RowFin = i + 2 * PrTerrTrasdos_H.Length
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                Return False
                End Try
            Next
            ' Reads the PrTerrTrasdos pairs from the RowInicio just set by the scan above.
            For j = 0 To PrTerrTrasdos_H.Length - 1
                CountPrTerrTrasdos = 2 * j + RowInicio
                PrTerrTrasdos_H_Actual = (Datos(CountPrTerrTrasdos + 0).Substring(Datos(CountPrTerrTrasdos + 0).IndexOf("&", 0) + 1, Datos(CountPrTerrTrasdos + 0).IndexOf("$", 0) - Datos(CountPrTerrTrasdos + 0).IndexOf("&", 0) - 1))
                PrTerrTrasdos_P_Actual = (Datos(CountPrTerrTrasdos + 1).Substring(Datos(CountPrTerrTrasdos + 1).IndexOf("&", 0) + 1, Datos(CountPrTerrTrasdos + 1).IndexOf("$", 0) - Datos(CountPrTerrTrasdos + 1).IndexOf("&", 0) - 1))
                PrTerrTrasdos_H(j) = PrTerrTrasdos_H_Actual
                PrTerrTrasdos_P(j) = PrTerrTrasdos_P_Actual
            Next
            'TTAdicResul

            For i = 0 To Datos.Count - 1
                'TTAdicResul*******************************
                Try
                    If Datos(i) <> "" Then
                        ' These three scalar scans sit between two series blocks but leave
                        ' RowInicio untouched, so they do not disturb the pair loop that follows
                        ' the next count scan.
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSITTAdicResul" Then
                            TTAdicResul = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next

            For i = 0 To Datos.Count - 1
                'TTAdicBrazo*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSITTAdicBrazo" Then
                            TTAdicBrazo = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next


            For i = 0 To Datos.Count - 1
                'TTAdicPosic*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSITTAdicPosic" Then
                            TTAdicPosic = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next

            'CIntPrTerrIntrados
            For i = 0 To Datos.Count - 1
                'cIntTerrIntrados*******************************
                Try
                    If Datos(i) <> "" Then
                        ' The cIntTerrIntrados block and the five after it repeat the same layout.
                        ' Each scan moves RowInicio to its own tag, so each pair loop reads only
                        ' its own rows.
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIcIntTerrIntrados" Then
                            cIntTerrIntrados = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            ReDim PrTerrIntrados_H(cIntTerrIntrados - 1)
                            ReDim PrTerrIntrados_P(cIntTerrIntrados - 1)
                            RowInicio = i + 1
                            RowFin = i + 2 * PrTerrIntrados_H.Length
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False

                End Try
            Next
            ' Reads the PrTerrIntrados pairs, two rows per point, starting right after the
            ' cIntTerrIntrados row.
            For j = 0 To PrTerrIntrados_H.Length - 1
                CountPrTerrIntrados = 2 * j + RowInicio
                PrTerrIntrados_H_Actual = (Datos(CountPrTerrIntrados + 0).Substring(Datos(CountPrTerrIntrados + 0).IndexOf("&", 0) + 1, Datos(CountPrTerrIntrados + 0).IndexOf("$", 0) - Datos(CountPrTerrIntrados + 0).IndexOf("&", 0) - 1))
                PrTerrIntrados_P_Actual = (Datos(CountPrTerrIntrados + 1).Substring(Datos(CountPrTerrIntrados + 1).IndexOf("&", 0) + 1, Datos(CountPrTerrIntrados + 1).IndexOf("$", 0) - Datos(CountPrTerrIntrados + 1).IndexOf("&", 0) - 1))
                PrTerrIntrados_H(j) = PrTerrIntrados_H_Actual
                PrTerrIntrados_P(j) = PrTerrIntrados_P_Actual
            Next
            For i = 0 To Datos.Count - 1
                'cIntAguaTrasdos*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIcIntAguaTrasdos" Then
                            ' If a count tag is present but followed by fewer rows than its count,
                            ' the load fails in the pair loop below, not in this scan.
                            cIntAguaTrasdos = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            ReDim PrAguaTrasdos_H(cIntAguaTrasdos - 1)
                            ReDim PrAguaTrasdos_P(cIntAguaTrasdos - 1)
                            RowInicio = i + 1
                            RowFin = i + 2 * PrAguaTrasdos_H.Length
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next
            ' Reads the PrAguaTrasdos pairs from the rows after the cIntAguaTrasdos row.
            For j = 0 To PrAguaTrasdos_H.Length - 1
                CountPrAguaTrasdos = 2 * j + RowInicio
                PrAguaTrasdos_H_Actual = (Datos(CountPrAguaTrasdos + 0).Substring(Datos(CountPrAguaTrasdos + 0).IndexOf("&", 0) + 1, Datos(CountPrAguaTrasdos + 0).IndexOf("$", 0) - Datos(CountPrAguaTrasdos + 0).IndexOf("&", 0) - 1))
                PrAguaTrasdos_P_Actual = (Datos(CountPrAguaTrasdos + 1).Substring(Datos(CountPrAguaTrasdos + 1).IndexOf("&", 0) + 1, Datos(CountPrAguaTrasdos + 1).IndexOf("$", 0) - Datos(CountPrAguaTrasdos + 1).IndexOf("&", 0) - 1))
                PrAguaTrasdos_H(j) = PrAguaTrasdos_H_Actual
                PrAguaTrasdos_P(j) = PrAguaTrasdos_P_Actual
            Next
            For i = 0 To Datos.Count - 1
                'cIntAguaIntrados*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIcIntAguaIntrados" Then
                            cIntAguaIntrados = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            ReDim PrAguaIntrados_H(cIntAguaIntrados - 1)
                            ReDim PrAguaIntrados_P(cIntAguaIntrados - 1)
                            RowInicio = i + 1
                            RowFin = i + 2 * PrAguaIntrados_H.Length
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next
            ' Reads the PrAguaIntrados pairs. A pair row whose value is not numeric ends the load
            ' here with False.
            For j = 0 To PrAguaIntrados_H.Length - 1
                CountPrAguaIntrados = 2 * j + RowInicio
                PrAguaIntrados_H_Actual = (Datos(CountPrAguaIntrados + 0).Substring(Datos(CountPrAguaIntrados + 0).IndexOf("&", 0) + 1, Datos(CountPrAguaIntrados + 0).IndexOf("$", 0) - Datos(CountPrAguaIntrados + 0).IndexOf("&", 0) - 1))
                PrAguaIntrados_P_Actual = (Datos(CountPrAguaIntrados + 1).Substring(Datos(CountPrAguaIntrados + 1).IndexOf("&", 0) + 1, Datos(CountPrAguaIntrados + 1).IndexOf("$", 0) - Datos(CountPrAguaIntrados + 1).IndexOf("&", 0) - 1))
                PrAguaIntrados_H(j) = PrAguaIntrados_H_Actual
                PrAguaIntrados_P(j) = PrAguaIntrados_P_Actual
            Next
            For i = 0 To Datos.Count - 1
                'cIntScLin*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIcIntScLin" Then
                            cIntScLin = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            ReDim PrScLin_H(cIntScLin - 1)
                            ReDim PrScLin_P(cIntScLin - 1)
                            RowInicio = i + 1
                            RowFin = i + 2 * PrScLin_H.Length
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next

            ' Reads the PrScLin pairs, two rows per point, from RowInicio onward.
            For j = 0 To PrScLin_H.Length - 1
                CountPrScLin = 2 * j + RowInicio
                PrScLin_H_Actual = (Datos(CountPrScLin + 0).Substring(Datos(CountPrScLin + 0).IndexOf("&", 0) + 1, Datos(CountPrScLin + 0).IndexOf("$", 0) - Datos(CountPrScLin + 0).IndexOf("&", 0) - 1))
                PrScLin_P_Actual = (Datos(CountPrScLin + 1).Substring(Datos(CountPrScLin + 1).IndexOf("&", 0) + 1, Datos(CountPrScLin + 1).IndexOf("$", 0) - Datos(CountPrScLin + 1).IndexOf("&", 0) - 1))
                PrScLin_H(j) = PrScLin_H_Actual
                PrScLin_P(j) = PrScLin_P_Actual

            Next
            For i = 0 To Datos.Count - 1
                'cIntScUnifFin*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIcIntScUnifFin" Then
                            cIntScUnifFin = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            ReDim PrScUnifFin_H(cIntScUnifFin - 1)
                            ReDim PrScUnifFin_P(cIntScUnifFin - 1)
                            RowInicio = i + 1
                            RowFin = i + 2 * PrScUnifFin_H.Length
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next
            ' Reads the PrScUnifFin pairs from the rows after the cIntScUnifFin row.
            For j = 0 To PrScUnifFin_H.Length - 1
                CountPrScUnifFin = 2 * j + RowInicio
                PrScUnifFin_H_Actual = (Datos(CountPrScUnifFin + 0).Substring(Datos(CountPrScUnifFin + 0).IndexOf("&", 0) + 1, Datos(CountPrScUnifFin + 0).IndexOf("$", 0) - Datos(CountPrScUnifFin + 0).IndexOf("&", 0) - 1))
                PrScUnifFin_P_Actual = (Datos(CountPrScUnifFin + 1).Substring(Datos(CountPrScUnifFin + 1).IndexOf("&", 0) + 1, Datos(CountPrScUnifFin + 1).IndexOf("$", 0) - Datos(CountPrScUnifFin + 1).IndexOf("&", 0) - 1))
                PrScUnifFin_H(j) = PrScUnifFin_H_Actual
                PrScUnifFin_P(j) = PrScUnifFin_P_Actual

            Next
            For i = 0 To Datos.Count - 1
                'cIntScUnifInf*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIcIntScUnifInf" Then
                            cIntScUnifInf = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            ReDim PrScUnifInf_H(cIntScUnifInf - 1)
                            ReDim PrScUnifInf_P(cIntScUnifInf - 1)
                            RowInicio = i + 1
                            RowFin = i + 2 * PrScUnifInf_H.Length
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next
            ' Reads the PrScUnifInf pairs from the rows after the cIntScUnifInf row.
            For j = 0 To PrScUnifInf_H.Length - 1
                CountPrScUnifInf = 2 * j + RowInicio
                PrScUnifInf_H_Actual = (Datos(CountPrScUnifInf + 0).Substring(Datos(CountPrScUnifInf + 0).IndexOf("&", 0) + 1, Datos(CountPrScUnifInf + 0).IndexOf("$", 0) - Datos(CountPrScUnifInf + 0).IndexOf("&", 0) - 1))
                PrScUnifInf_P_Actual = (Datos(CountPrScUnifInf + 1).Substring(Datos(CountPrScUnifInf + 1).IndexOf("&", 0) + 1, Datos(CountPrScUnifInf + 1).IndexOf("$", 0) - Datos(CountPrScUnifInf + 1).IndexOf("&", 0) - 1))
                PrScUnifInf_H(j) = PrScUnifInf_H_Actual
                PrScUnifInf_P(j) = PrScUnifInf_P_Actual

            Next
            For i = 0 To Datos.Count - 1
                'cIntSismo*******************************
                Try
                    If Datos(i) <> "" Then
                        If Datos(i).Substring(0, Datos(i).IndexOf("&", 0)) = "SCMCONCSIcIntSismo" Then
                            ' This is the last series block, parsed the same way as the others.
                            cIntSismo = (Datos(i).Substring(Datos(i).IndexOf("&", 0) + 1, Datos(i).IndexOf("$", 0) - Datos(i).IndexOf("&", 0) - 1))
                            ReDim PrSismo_H(cIntSismo - 1)
                            ReDim PrSismo_P(cIntSismo - 1)
                            RowInicio = i + 1
                            RowFin = i + 2 * PrSismo_H.Length
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            Next

            ' Once this loop finishes, the method falls through to Return True.
            For j = 0 To PrSismo_H.Length - 1
                CountPrSismo = 2 * j + RowInicio
                PrSismo_H_Actual = (Datos(CountPrSismo + 0).Substring(Datos(CountPrSismo + 0).IndexOf("&", 0) + 1, Datos(CountPrSismo + 0).IndexOf("$", 0) - Datos(CountPrSismo + 0).IndexOf("&", 0) - 1))

                PrSismo_P_Actual = (Datos(CountPrSismo + 1).Substring(Datos(CountPrSismo + 1).IndexOf("&", 0) + 1, Datos(CountPrSismo + 1).IndexOf("$", 0) - Datos(CountPrSismo + 1).IndexOf("&", 0) - 1))
                PrSismo_H(j) = PrSismo_H_Actual

                PrSismo_P(j) = PrSismo_P_Actual

            Next
        Catch ex As Exception
            ' Catches failures outside the per-scan Try blocks: opening or reading the file, a
            ' missing count tag, and every pair-loop error.
            Return False
        End Try
        ' Reached only when every scan and pair loop has completed. Absent scalar tags do not
        ' prevent it.
        Return True
    End Function
End Class
