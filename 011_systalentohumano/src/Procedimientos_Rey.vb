' Shared helpers for the Windows Forms screens. They cover files and folders, clearing input
' controls, converting stored field values to and from the state of check boxes, radio buttons and
' masked text boxes, date, time and age arithmetic, duplicate and empty-row handling in
' DataGridView columns, and small count/min/max queries sent through SqlS with g_strConexion. Each
' loader that takes a Valor has a getter twin that turns the controls back into the same codes
' (1/0/-1/-2, "S"/"N", or three-letter codes), so a value saved by one is read back by the other.
' Date and time formatters return mask placeholders for missing values, so the result can go
' straight into MaskedTextBox.Text. Several routines refresh the shared g_dtmFechaServidor from
' the server before computing, and many catch exceptions and return a neutral default instead of
' throwing.
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Module Procedimientos_Rey
    ''' <summary>
    ''' Borrar archivos seleccionado
    ''' </summary>
    ''' <param name="strRutaConArchivoConExtension">Ruta mas archivo con Extension </param>
    ''' <returns></returns>
    Friend Function f_blnBorrarArchivo(strRutaConArchivoConExtension As String) As Boolean
        Try
            ' Checking first turns a missing file into a plain False instead of the
            ' FileNotFoundException that DeleteFile would raise.
            If IO.File.Exists(strRutaConArchivoConExtension) = False Then
                Return False
            End If

            ' OnlyErrorDialogs suppresses the progress UI but still shows errors.
            ' UICancelOption.DoNothing means a cancel from the user does not throw, so the method
            ' still reaches Return True in that case.
            My.Computer.FileSystem.DeleteFile(strRutaConArchivoConExtension, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

            ' Reached both after a real deletion and after a cancelled one.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Comprobar si una Ruta es un Directorio
    ''' </summary>
    ''' <param name="strRutaConNombreDirectorio">Ruta mas el nombre del Directorio</param>
    ''' <returns></returns>
    Friend Function f_blnComprobarDirectorio(strRutaConNombreDirectorio As String) As Boolean
        Dim blnDirectorio As Boolean
        Try
            blnDirectorio = Directory.Exists(strRutaConNombreDirectorio)
            If blnDirectorio = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Crear un directorio
    ''' </summary>
    ''' <param name="strRutaConNombreDirectorio">Ruta mas Nombre del directorio</param>
    ''' <returns></returns>
    Friend Function f_blnCrearDirectorio(strRutaConNombreDirectorio As String) As Boolean
        Try
            ' Reuses f_blnComprobarDirectorio, so a path naming an existing file is not treated as
            ' a folder and goes on to CreateDirectory, which then fails into the catch.
            If f_blnComprobarDirectorio(strRutaConNombreDirectorio) Then
                Return True
            Else
                Directory.CreateDirectory(strRutaConNombreDirectorio)
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Makes sure the archivoSIMIT folder exists next to the running executable, using
    ''' My.Application.Info.DirectoryPath as the base.
    ''' </summary>
    Friend Sub CompruebaDirectorio()
        ' f_blnCrearDirectorio already accepts an existing folder, so this outer check only saves
        ' a call.
        If f_blnComprobarDirectorio(My.Application.Info.DirectoryPath & "\archivoSIMIT") = False Then
            f_blnCrearDirectorio(My.Application.Info.DirectoryPath & "\archivoSIMIT")
        End If
    End Sub
    ''' <summary>
    ''' Verifica si salir del formulario en modificar
    ''' </summary>
    ''' <returns></returns>
    Friend Function VerificaSalir() As DialogResult
        Dim Pregunta As DialogResult = DialogResult.No
        Pregunta = MessageBox.Show("¿Desea guardar los cambio efectuados?.", g_strApp, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        Return Pregunta
    End Function
    ''' <summary>
    ''' Limpia Todos los Ojetos de un Container
    ''' </summary>
    ''' <param name="objContenedor"></param>
    Friend Sub LimpiarObjetosContenedor(objContenedor As Control)
        ' Lets pending window messages run before the work starts. It runs again on every nested
        ' call, because inner containers re-enter this Sub.
        Application.DoEvents()
        Dim obj As Object = Nothing
        With objContenedor
            ' Each call sets the wait cursor and restores Arrow at its own end, so the cursor
            ' returns to Arrow when a nested container is finished, before the outer loop
            ' completes.
            Cursor.Current = Cursors.WaitCursor
            For Each obj In .Controls
                ' Every type test ends with GoTo Salir, so a control is handled by at most one
                ' branch. The chain acts as If/ElseIf and the order of the tests matters for
                ' derived types.
                If TypeOf obj Is TextBox Then
                    If obj.visible = True Then
                        If obj.enabled = True Then
                            ' Read-only text boxes keep their content, so computed or display-only
                            ' fields survive a clear.
                            If Not obj.ReadOnly Then
                                CType(obj, TextBox).Text = ""
                            End If
                        End If
                    End If
                    GoTo Salir
                End If

                If TypeOf obj Is MaskedTextBox Then
                    If obj.visible = True Then
                        If obj.enabled = True Then
                            If Not obj.ReadOnly Then
                                ' Writes the same empty date shape that f_strFechaDevolverMSK
                                ' returns for missing dates, keeping cleared and freshly loaded
                                ' masks consistent.
                                CType(obj, MaskedTextBox).Text = "__/__/____"
                            End If
                        End If
                    End If
                    GoTo Salir
                End If

                If TypeOf obj Is ComboBox Then
                    If obj.visible = True Then
                        If obj.enabled = True Then
                            ' Text can only be blanked on editable styles. A DropDownList combo is
                            ' cleared through SelectedIndex alone.
                            If CType(obj, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList Then
                                CType(obj, ComboBox).Text = ""
                            End If
                            ' The Items.Count guard skips combos with no items, so SelectedIndex
                            ' is only reset on lists that have something to deselect.
                            If CType(obj, ComboBox).Items.Count > 0 Then
                                CType(obj, ComboBox).SelectedIndex = -1
                            End If
                        End If
                    End If
                    GoTo Salir
                End If

                If TypeOf obj Is CheckBox Then
                    If obj.visible = True Then
                        If obj.enabled = True Then
                            CType(obj, CheckBox).Checked = False
                        End If
                    End If
                    GoTo Salir
                End If

                If TypeOf obj Is DataGridView Then
                    If obj.visible = True Then
                        If obj.enabled = True Then
                            ' A bound grid is cleared by dropping its DataSource. An unbound grid
                            ' is cut back in size: one row when AllowUserToAddRows is on, because
                            ' that row is the new-row placeholder, and zero rows otherwise.
                            If CType(obj, DataGridView).DataSource IsNot Nothing Then
                                CType(obj, DataGridView).DataSource = Nothing
                            Else
                                If CType(obj, DataGridView).AllowUserToAddRows Then
                                    CType(obj, DataGridView).RowCount = 1
                                Else
                                    CType(obj, DataGridView).RowCount = 0
                                End If
                            End If
                        End If
                    End If
                    GoTo Salir
                End If

                If TypeOf obj Is CheckedListBox Then
                    If obj.visible = True Then
                        If obj.enabled = True Then
                            Dim i As Integer = 0
                            ' Unchecks every item by index. The items themselves stay in the list.
                            For i = 0 To CType(obj, CheckedListBox).Items.Count - 1
                                CType(obj, CheckedListBox).SetItemChecked(i, False)
                            Next i
                        End If
                    End If
                    GoTo Salir
                End If

                ' Containers are not cleared themselves; the recursive call applies the same rules
                ' to their children. TabPage and SplitterPanel derive from Panel, so the pages of
                ' a TabControl and the halves of a SplitContainer are reached through the Panel
                ' test.
                If TypeOf obj Is Form Or TypeOf obj Is GroupBox Or TypeOf obj Is Panel Or TypeOf obj Is TabControl Or TypeOf obj Is FlowLayoutPanel Or TypeOf obj Is SplitContainer Or TypeOf obj Is TableLayoutPanel Then
                    If obj.visible = True Then
                        If obj.enabled = True Then
                            LimpiarObjetosContenedor(obj)
                        End If
                    End If
                    GoTo Salir
                End If
' Target of every GoTo, acting as the loop's continue.
Salir:
            Next

            Cursor.Current = Cursors.Arrow
        End With
    End Sub
    ''' <summary>
    ''' Passes a month/year string through unchanged when Expresion_Regular.MesesAños accepts it,
    ''' and otherwise returns an empty string for storage.
    ''' </summary>
    Friend Function f_strFormatoMesesAñosGuardar(FechaMesesAños As String) As String
        f_strFormatoMesesAñosGuardar = ""
        If Expresion_Regular.MesesAños(FechaMesesAños) = False Then
            f_strFormatoMesesAñosGuardar = ""
        Else
            f_strFormatoMesesAñosGuardar = FechaMesesAños
        End If
    End Function
    ''' <summary>
    ''' Returns "" for Nothing, for an empty string, for the blank mask "__/____" and for anything
    ''' Expresion_Regular.MesesAños rejects. Otherwise the text is parsed with CDate under the
    ''' current culture and re-emitted with Style. A CDate failure also ends in the catch as "".
    ''' </summary>
    Friend Function f_strMesAñoDevolver(ByRef Fecha As String, Optional Style As String = "MM/yyyy") As String
        Try
            ' Convert.ToString turns Nothing into "", so this one test covers both null and empty.
            If String.IsNullOrEmpty(Convert.ToString(Fecha)) Then
                Return ""
            End If

            If Fecha = "__/____" Then
                Return ""
            End If

            If Expresion_Regular.MesesAños(Fecha) = False Then
                Return ""
            End If

            ' Style can change the output shape, for example to "MMMM yyyy", because the value is
            ' rebuilt from a parsed date rather than echoed.
            Return Format(CDate(Fecha), Style)
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Same checks as f_strMesAñoDevolver, but it takes a raw field value and returns the empty
    ''' month mask "__/____" instead of "". The result can therefore be assigned directly to a
    ''' month/year MaskedTextBox.
    ''' </summary>
    Friend Function f_strMesAñoDevolverMSK(ByRef Fecha As Object, Optional Style As String = "MM/yyyy") As String
        Try
            If pg.f_strNulo(Fecha) = "" Then
                Return "__/____"
            End If

            ' OrElse matters: for Nothing the first test is already True, so Fecha.Equals is never
            ' called on a null reference.
            If String.IsNullOrEmpty(Convert.ToString(Fecha)) OrElse Fecha.Equals(System.DBNull.Value) Then
                Return "__/____"
            End If

            If Expresion_Regular.MesesAños(Fecha) = False Then
                Return "__/____"
            End If

            ' Reached only after the month/year pattern check. A value that passes the pattern but
            ' that CDate cannot parse falls to the catch and returns the empty mask.
            Return Format(CDate(Fecha), Style)
        Catch ex As Exception
            Return "__/____"
        End Try
    End Function
    ''' <summary>
    ''' Turns a field value into dd/MM/yyyy text for a date MaskedTextBox. Missing values and
    ''' anything IsDate rejects return the empty mask "__/__/____". The default style drops any time
    ''' part.
    ''' </summary>
    Friend Function f_strFechaDevolverMSK(ByRef Fecha As Object, Optional Style As String = "dd/MM/yyyy") As String
        Try
            If pg.f_strNulo(Fecha) = "" Then
                Return "__/__/____"
            End If

            If String.IsNullOrEmpty(Convert.ToString(Fecha)) OrElse Fecha.Equals(System.DBNull.Value) Then
                Return "__/__/____"
            End If

            ' IsDate uses the current culture, so whether a string such as "13/01/2020" is
            ' accepted depends on the machine's regional settings.
            If IsDate(Fecha) = False Then
                Return "__/__/____"
            End If
            Return Format(CDate(Fecha), Style)
        Catch ex As Exception

            Return "__/__/____"
        End Try
    End Function
    ''' <summary>
    ''' Normalises a time string to Style, 24-hour HH:mm by default. A full date-time also passes
    ''' IsDate and only its time survives. Example: "14:30:59" becomes "14:30"; seconds are cut, not
    ''' rounded.
    ''' </summary>
    Friend Function f_strHoraDevolver(Hora As String, Optional Style As String = "HH:mm") As String
        Try
            If String.IsNullOrEmpty(Convert.ToString(Hora)) Then
                Return ""
            End If

            If (IsDate(Hora)) = False Then
                Return ""
            End If
            ' Hora is ByVal, so reassigning it here does not change the caller's variable.
            Hora = Format(CDate(Hora), Style)
            Return Hora
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Same as f_strHoraDevolver for a field value, but missing or invalid input returns the empty
    ''' time mask "__:__" so it fits a time MaskedTextBox.
    ''' </summary>
    Friend Function f_strHoraDevolverMSK(Hora As Object, Optional Style As String = "HH:mm") As String
        Try
            If pg.f_strNulo(Hora) = "" Then
                Return "__:__"
            End If

            If String.IsNullOrEmpty(Convert.ToString(Hora)) OrElse Hora.Equals(System.DBNull.Value) Then
                Return "__:__"
            End If

            If (IsDate(Hora)) = False Then
                Return "__:__"
            End If

            ' A DateTime from a database field formats directly here, with its date part ignored
            ' by the HH:mm style.
            Return Format(CDate(Hora), Style)
        Catch ex As Exception
            Return "__:__"
        End Try
    End Function
    Public Enum ResultadoDiferenciaFecha
        Dias
        Meses
        Años
        Todo
    End Enum
    ''' <summary>
    ''' Diferencia entre dos fechas
    ''' </summary>
    ''' <param name="FechaInicial">Fecha Inicial, Si se envia vacio se calcula con fecha actual</param>
    ''' <param name="FechaFinal">Fecha Final, Si se envia vacio se calcula con fecha actual</param>
    ''' <param name="ResultadoDMA">Example: Dias, Meses, Años, Todo</param>
    ''' <param name="SumaDiasAlosMeses">True: Sumara el total de días de los meses, 12 días = 0.4 meses, False: No sumara los días a los mese</param>
    ''' <param name="ConEtiqueta">True: Salida 10 mes, 7 meses, 3 dias, False= 10, 7(con decimales), 3 </param>
    ''' <returns></returns>
    Friend Function f_dtmDiferenciaFechas(FechaInicial As String, FechaFinal As String, Optional ResultadoDMA As ResultadoDiferenciaFecha = ResultadoDiferenciaFecha.Todo,
                                Optional SumaDiasAlosMeses As Boolean = False, Optional Style As String = "dd/MM/yyyy", Optional ConEtiqueta As Boolean = True) As String
        f_dtmDiferenciaFechas = ""

        ' An unparseable start date leaves the empty string assigned above as the result.
        If IsDate(FechaInicial) = False Then
            Exit Function
        End If

        ' An empty or unparseable end date is replaced by today's server date from
        ' SqlS.f_dtmFechaServidor, which also overwrites the shared g_dtmFechaServidor. The date
        ' is turned into text with Style and parsed back by CDate below.
        If String.IsNullOrEmpty(Convert.ToString(FechaFinal)) Then
            g_dtmFechaServidor = SqlS.f_dtmFechaServidor(g_strConexion)
            FechaFinal = Format(g_dtmFechaServidor, Style)
        Else
            If IsDate(FechaFinal) = False Then
                g_dtmFechaServidor = SqlS.f_dtmFechaServidor(g_strConexion)
                FechaFinal = Format(g_dtmFechaServidor, Style)
            End If
        End If

        ' Rebuilding from Year, Month and Day discards any time of day, so only calendar days are
        ' compared.
        Dim Desde As New Date(CDate(FechaInicial).Year, CDate(FechaInicial).Month, CDate(FechaInicial).Day)
        Dim Hasta As New Date(CDate(FechaFinal).Year, CDate(FechaFinal).Month, CDate(FechaFinal).Day)
        Dim TotalMeses As Double = 0
        Dim strDiferenciaFechas As String = ""
        Dim strDia As Double = 0
        Dim strMeses As Double = 0
        Dim strAños As Double = 0
        Dim strLblDia As String = ""
        Dim strLblMeses As String = ""
        Dim strLbÑoAño As String = ""
        Dim Meses As Double = 0
        Dim Dias As Double = 0
        Dim Años As Double = 0

        ' Inicio and Fin put the two dates in order so the day subtraction below is never
        ' negative. The month count uses Math.Abs for the same reason.
        Dim Inicio As Date = If(Desde <= Hasta, Desde, Hasta)
        Dim Fin As Date = If(Desde <= Hasta, Hasta, Desde)
        ' Each date becomes an absolute month number (years*12 + month), and the difference is the
        ' number of month boundaries crossed. If the end day is earlier in its month than the
        ' start day, the last month is incomplete and one is taken off. Example: 15/01/2020 to
        ' 10/03/2021 gives 14 boundaries; 10 < 15 gives 13 months.
        TotalMeses = (Desde.Year - 1) * 12 + Desde.Month
        Meses = Math.Abs((Hasta.Year - 1) * 12 + Hasta.Month - TotalMeses)
        If Fin.Day < Inicio.Day Then
            Meses -= 1
        End If
        ' Whole years come from integer division of the month count. In the example, 13 months
        ' give 1 year.
        Años = Meses \ 12
        ' The leftover days are measured from the earlier date advanced by the whole months.
        ' AddMonths keeps the day number, clamped to the month's end. In the example, 15/01/2020
        ' plus 13 months is 15/02/2021, and 23 days remain to 10/03/2021.
        Dias = (Fin - Inicio.AddMonths(CInt(Meses))).Days
        ' Keeps only the months beyond whole years. In the example, 13 becomes 1, so the result is
        ' 1 year, 1 month, 23 days.
        Meses = Meses - (Meses \ 12) * 12

        ' A leftover of 30 days or more becomes one more month, with the rest taken modulo 30.
        ' Example: 31/01/2021 to 30/03/2021 gives 1 month; 31/01 plus 1 month is 28/02, which
        ' leaves 30 days, so the result becomes 2 months and 0 days.
        If Dias >= 30 Then
            Meses += 1
            Dias = Dias - (Dias \ 30) * 30
        End If

        ' The month added above can reach 12, so it is carried into the years here.
        If Meses >= 12 Then
            Años += 1
            Meses = Meses - (Meses \ 12) * 12
        End If

        Select Case ResultadoDMA
            Case ResultadoDiferenciaFecha.Dias
                Return Dias
            Case ResultadoDiferenciaFecha.Meses
                ' With SumaDiasAlosMeses the leftover days become a fraction of a 30-day month,
                ' rounded to 2 decimals. Example: 2 months and 15 days give 2.5.
                If SumaDiasAlosMeses Then
                    Return Math.Round((Meses + (Dias / 30)), 2)
                Else
                    Return Meses
                End If
            Case ResultadoDiferenciaFecha.Años
                Return Años
            Case Else
        End Select


        strDia = Dias
        strAños = Años

        If SumaDiasAlosMeses Then
            strMeses = Math.Round((Meses + (Dias / 30)), 2)
        Else
            strMeses = Meses
        End If

        ' Units are plural only above 1, so a fractional 0.5 keeps the singular " Mes". Without
        ' ConEtiqueta the labels stay empty and only the numbers with ", " and " y " are joined.
        If ConEtiqueta Then
            strLbÑoAño = " Año" & IIf(strAños > 1, "s", "")
            strLblMeses = " Mes" & IIf(strMeses > 1, "es", "")
            strLblDia = " Día" & IIf(strDia > 1, "s", "")

        End If

        ' Each combination of zero and non-zero days, months and years has its own branch. When
        ' SumaDiasAlosMeses is on, the days are already inside the fractional months, so the
        ' branches with days and months show months only.
        If strDia = 0 And strMeses = 0 And strAños = 0 Then
            strDiferenciaFechas = "Fechas Iguales"
        ElseIf strDia <> 0 And strMeses = 0 And strAños = 0 Then
            strDiferenciaFechas = strDia & strLblDia

        ElseIf strDia = 0 And strMeses <> 0 And strAños = 0 Then
            strDiferenciaFechas = strMeses & strLblMeses

        ElseIf strDia = 0 And strMeses = 0 And strAños <> 0 Then
            strDiferenciaFechas = strAños & strLbÑoAño

        ElseIf strDia = 0 And strMeses <> 0 And strAños <> 0 Then
            strDiferenciaFechas = strAños & strLbÑoAño & " y " & strMeses & strLblMeses

        ElseIf strDia <> 0 And strMeses <> 0 And strAños = 0 Then
            If SumaDiasAlosMeses Then
                strDiferenciaFechas = strMeses & strLblMeses
            Else
                strDiferenciaFechas = strMeses & strLblMeses & " y " & strDia & strLblDia
            End If

        ElseIf strDia <> 0 And strMeses = 0 And strAños <> 0 Then
            ' Only reachable without SumaDiasAlosMeses, because with it any leftover days make the
            ' month part non-zero.
            strDiferenciaFechas = strAños & strLbÑoAño & " y " & strDia & strLblDia

        ElseIf strDia <> 0 And strMeses <> 0 And strAños <> 0 Then
            If SumaDiasAlosMeses Then
                strDiferenciaFechas = strAños & strLbÑoAño & " y " & strMeses & strLblMeses
            Else
                strDiferenciaFechas = strAños & strLbÑoAño & ", " & strMeses & strLblMeses & " y " & strDia & strLblDia
            End If

        End If

        Return strDiferenciaFechas

    End Function
    ''' <summary>
    ''' Empty input returns False with no message. Otherwise the text must pass IsDate and hold a
    ''' numeric year between 1900 and 2100, read at characters 7–10 as in dd/MM/yyyy or, failing
    ''' that, at characters 1–4 as in yyyy/MM/dd. Messages appear only when bMotrarMensaje is True.
    ''' </summary>
    Friend Function f_blnFechaCorrecta(Fecha As String, Optional bMotrarMensaje As Boolean = True) As Boolean
        Dim strMensaje As String = ""
        Dim hasta_el_año As Byte
        Dim año As String

        f_blnFechaCorrecta = False

        If Fecha.Trim.Length = 0 Then
            Exit Function
        End If

        If (IsDate(Fecha)) = False Then
            strMensaje = "Fecha o formato incorrecto."
            If bMotrarMensaje Then
                MsgBox(strMensaje, MsgBoxStyle.Exclamation, "Atención")
            End If

            Exit Function

        Else
            ' Example: "05/11/1985" yields "1985" here. "1985/11/05" yields "1/05", which is not
            ' numeric, so the fallback below reads "1985" from the start.
            año = Mid(Fecha, 7, 4)
            If IsNumeric(año) Then
                hasta_el_año = 7
            Else
                hasta_el_año = 1
                año = Mid(Fecha, hasta_el_año, 4)
            End If

            ' Reached when neither position holds a number, for example with a two-digit year such
            ' as "1/2/21".
            If IsNumeric(año) = False Then
                strMensaje = "El año " & año & " no es válido."
                If bMotrarMensaje Then
                    MsgBox(strMensaje, MsgBoxStyle.Critical, "Atención")
                End If

                Exit Function
            Else

                ' Val gives the numeric year for the range test. The empty Then branch means the
                ' year is in range and checking continues.
                If Val(año) >= 1900 And Val(año) <= 2100 Then
                Else
                    strMensaje = "El año " & año & " no es válido, debe estar entre [1900-2100]."
                    If bMotrarMensaje Then
                        MsgBox(strMensaje, MsgBoxStyle.Critical, "Atención")
                    End If

                    Exit Function
                End If

            End If
        End If


        Return True
    End Function

    ''' <summary>
    ''' Same pattern as f_blnFechaCorrecta with only the IsDate test. IsDate also accepts full
    ''' dates, so a date with no time passes too.
    ''' </summary>
    Friend Function f_blnHoraCorrecta(Hora As String, Optional bMotrarMensaje As Boolean = True) As Boolean
        Dim strMensaje As String = ""
        f_blnHoraCorrecta = False

        If Hora.Trim.Length = 0 Then
            Exit Function
        End If

        If (IsDate(Hora)) = False Then
            strMensaje = "Hora o formato incorrecto."
            If bMotrarMensaje Then
                MsgBox(strMensaje, MsgBoxStyle.Exclamation, "Atención")
            End If

            Exit Function
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns the input unchanged, not reformatted, when IsDate accepts it, and "" for blank or
    ''' unparseable text.
    ''' </summary>
    Friend Function f_strHora(Horas As String) As String
        f_strHora = ""

        If Horas.Trim.Length = 0 Then
            Exit Function
        End If

        If (IsDate(Horas)) = False Then
            f_strHora = ""
        Else

            f_strHora = Horas
        End If
    End Function

    ''' <summary>
    ''' Sets every item to blnValorChequeo. The result of Multiplo is not used; the call runs
    ''' Application.DoEvents at every 1000th index after index 0, so long lists keep the window
    ''' responsive.
    ''' </summary>
    Friend Sub ChequearDesChequearListBox(xChequedListBox As CheckedListBox, blnValorChequeo As Boolean)
        Dim i As Integer = 0

        For i = 0 To xChequedListBox.Items.Count - 1
            xChequedListBox.SetItemChecked(i, blnValorChequeo)
            Multiplo(i, 1000)
        Next i
    End Sub
    ''' <summary>
    ''' Chooses what f_strEdad returns. TotalMeses and TodalDias read the TotalMeses and TotalDias
    ''' members of clsFecha instead of the broken-down parts.
    ''' </summary>
    Public Enum FormatoEdad
        Dias
        Meses
        Años
        TotalMeses
        TodalDias
        Todo
    End Enum
    Friend Function f_strEdad(Fecha As Date, DiasMesesAñosTodo As FormatoEdad, Optional blnEtiqueta As Boolean = True, Optional strFormato As String = "AMD") As String
        Dim Edad As New clsFecha
        Dim strTotalEdad As String = ""
        Dim strAños As String = ""
        Dim strMeses As String = ""
        Dim strDias As String = ""

        If IsDate(Fecha) = False Then
            f_strEdad = "0"

            If blnEtiqueta Then
                f_strEdad = "Fecha Inválida"
            End If

            Exit Function
        End If

        ' Refreshes the shared g_dtmFechaServidor, so the age is measured against the server clock
        ' rather than the local one.
        g_dtmFechaServidor = SqlS.f_dtmFechaServidor(g_strConexion)
        Edad.DiferenciaFecha(Fecha, g_dtmFechaServidor)

        Select Case DiasMesesAñosTodo
            Case FormatoEdad.Dias
                strTotalEdad = Edad.Dias
                If blnEtiqueta Then
                    ' The unit text ends with a space, and the plural is used only for values
                    ' above 1.
                    strTotalEdad = Edad.Dias & " Día" & IIf(Edad.Dias > 1, "s ", " ")

                End If
            Case FormatoEdad.Meses
                strTotalEdad = Edad.Meses
                If blnEtiqueta Then
                    strTotalEdad = Edad.Meses & " Mes" & IIf(Edad.Meses > 1, "es ", " ")
                End If
            Case FormatoEdad.Años
                strTotalEdad = Edad.Años
                If blnEtiqueta Then
                    strTotalEdad = Edad.Años & " Año" & IIf(Edad.Años > 1, "s ", " ")
                End If
            Case FormatoEdad.TotalMeses
                ' A zero total is reported as "0", or as "RECIÉN NACIDO" when labels are on.
                If Edad.TotalMeses <> 0 Then
                    strTotalEdad = Edad.TotalMeses
                    If blnEtiqueta Then
                        strTotalEdad = Edad.TotalMeses & " Mes" & IIf(Edad.TotalMeses > 1, "es ", " ")
                    End If
                Else
                    strTotalEdad = "0"
                    If blnEtiqueta Then
                        strTotalEdad = "RECIÉN NACIDO"
                    End If

                End If
            Case FormatoEdad.TodalDias
                If Edad.TotalDias <> 0 Then
                    strTotalEdad = Edad.TotalDias
                    If blnEtiqueta Then
                        strTotalEdad = Edad.TotalDias & " Día" & IIf(Edad.TotalDias > 1, "s ", " ")
                    End If
                Else
                    strTotalEdad = "0"
                    If blnEtiqueta Then
                        strTotalEdad = "RECIÉN NACIDO"
                    End If
                End If
            Case Else
                strAños = ""
                strMeses = ""
                strDias = ""

                ' Each non-zero part becomes " n Unit " with its own spaces, and zero parts are
                ' left out. Example: 2 years, 0 months and 5 days give " 2 Años  5 Días ". In this
                ' branch the units are added whatever blnEtiqueta says; blnEtiqueta only changes
                ' the all-zero result.
                If Edad.Dias = 0 Then
                    strDias = ""
                Else
                    strDias = " " & Edad.Dias & " Día" & IIf(Edad.Dias > 1, "s ", " ")
                End If

                If Edad.Meses = 0 Then
                    strMeses = ""
                Else
                    strMeses = " " & Edad.Meses & " Mes" & IIf(Edad.Meses > 1, "es ", " ")
                End If


                If Edad.Años = 0 Then
                    strAños = ""
                Else
                    strAños = " " & Edad.Años & " Año" & IIf(Edad.Años > 1, "s ", " ")
                End If

                If strAños.Trim.Length = 0 And strMeses.Trim.Length = 0 And strDias.Trim.Length = 0 Then
                    strTotalEdad = "0"
                    If blnEtiqueta Then
                        strTotalEdad = "RECIÉN NACIDO"
                    End If
                Else
                    ' The comparison ignores case. "DMA" puts days first, and "AMD" or any unknown
                    ' format puts years first.
                    If strFormato.ToString.ToUpper = "AMD" Then
                        strTotalEdad = strAños & strMeses & strDias
                    ElseIf strFormato.ToString.ToUpper = "DMA" Then
                        strTotalEdad = strDias & strMeses & strAños
                    Else
                        strTotalEdad = strAños & strMeses & strDias
                    End If
                End If

        End Select
        Return strTotalEdad
    End Function
    ''' <summary>
    ''' Checked gives 1 and unchecked gives 0, the codes that the Sub overload below loads back into
    ''' a check box.
    ''' </summary>
    Friend Function CheckBoxValor(chk As CheckBox) As Short
        CheckBoxValor = 0
        Try
            Select Case chk.Checked
                Case True
                    CheckBoxValor = 1
                Case False
                    CheckBoxValor = 0
            End Select
        Catch ex As Exception
            CheckBoxValor = 0
        End Try

    End Function
    ''' <summary>
    ''' Only a numeric value equal to 1 gives True. Nothing, DBNull, blanks, non-numeric text, 0,
    ''' values above 1, negatives and fractions all give False. Example: "1" gives True, while "2"
    ''' and "0.5" give False.
    ''' </summary>
    Friend Function CheckBoxValor(Valor As Object) As Boolean
        Try
            CheckBoxValor = False
            If Valor Is Nothing OrElse Valor.Equals(System.DBNull.Value) Then
                CheckBoxValor = False
                Exit Function
            End If

            If String.IsNullOrEmpty(Convert.ToString(Valor)) Then
                CheckBoxValor = False
                Exit Function
            End If

            If Valor.ToString.Trim.Length = 0 Then
                CheckBoxValor = False
                Exit Function
            End If

            ' IsNumeric runs before Val, because Val would read "1abc" as 1.
            If IsNumeric(Valor) = False Then
                CheckBoxValor = False
                Exit Function
            End If

            If Val(Valor) > 1 Then
                CheckBoxValor = False
                Exit Function
            End If

            Select Case Val(Valor)
                Case 1
                    CheckBoxValor = True
                Case 0
                    CheckBoxValor = False
                Case Else
                    CheckBoxValor = False
            End Select
        Catch ex As Exception
            CheckBoxValor = False
        End Try

    End Function
    ''' <summary>
    ''' Loads a field into chk. The box ends checked only when Val(Valor) is exactly 1. The earlier
    ''' tests do not exit, so the final Select decides the state. For Nothing, Valor.ToString throws
    ''' and the catch leaves chk unchecked and enabled, ignoring ActivaObj.
    ''' </summary>
    Friend Sub CheckBoxValor(chk As CheckBox, Valor As Object, Optional ActivaObj As Boolean = True)
        Try
            ' Enabled is forced on first and set to ActivaObj only at the end of the normal path,
            ' so a caller passing False gets a read-only box only when loading succeeds.
            chk.Enabled = True

            If Valor Is Nothing OrElse Valor.Equals(System.DBNull.Value) Then
                chk.Checked = False
            End If

            If String.IsNullOrEmpty(Convert.ToString(Valor)) Then
                chk.Checked = False
            End If

            If Valor.ToString.Trim.Length = 0 Then
                chk.Checked = False
            End If

            If IsNumeric(Valor) = False Then
                chk.Checked = False
            End If

            If Val(Valor) > 1 Then
                chk.Checked = False
            End If

            ' This Select overrides whatever the checks above set. For example, "0.5" passes every
            ' check, reaches Case Else, and ends unchecked.
            Select Case Val(Valor)
                Case 1
                    chk.Checked = True
                Case 0
                    chk.Checked = False
                Case Else
                    chk.Checked = False
            End Select
            chk.Enabled = ActivaObj
        Catch ex As Exception
            chk.Checked = False
            chk.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Checked gives "S" and unchecked gives "N", the text codes read back by the overloads below.
    ''' </summary>
    Friend Function CheckBoxValorSiNo(chk As CheckBox) As String
        CheckBoxValorSiNo = "N"
        Try
            Select Case chk.Checked
                Case True
                    CheckBoxValorSiNo = "S"
                Case False
                    CheckBoxValorSiNo = "N"
            End Select
        Catch ex As Exception
            CheckBoxValorSiNo = "N"
        End Try

    End Function
    ''' <summary>
    ''' True only for "S" in either case. "N", blanks, DBNull and any other text give False. Spaces
    ''' are not trimmed before the Select, so " S" gives False.
    ''' </summary>
    Friend Function CheckBoxValorSiNo(Valor As Object) As Boolean
        Try
            CheckBoxValorSiNo = False
            If Valor Is Nothing OrElse Valor.Equals(System.DBNull.Value) Then
                CheckBoxValorSiNo = False
                Exit Function
            End If

            If String.IsNullOrEmpty(Convert.ToString(Valor)) Then
                CheckBoxValorSiNo = False
                Exit Function
            End If

            If Valor.ToString.Trim.Length = 0 Then
                CheckBoxValorSiNo = False
                Exit Function
            End If

            Select Case Valor.ToString.ToUpper
                Case "S"
                    CheckBoxValorSiNo = True
                Case "N"
                    CheckBoxValorSiNo = False
                Case Else
                    CheckBoxValorSiNo = False
            End Select
        Catch ex As Exception
            CheckBoxValorSiNo = False
        End Try

    End Function
    ''' <summary>
    ''' Loads an S/N field into a pair of check boxes. "S" in either case checks chkSi, and anything
    ''' else checks chkNo. Boxes are only ever set to True here, so the other box keeps its previous
    ''' state. For Nothing, the catch checks chkNo and leaves Enabled as it was.
    ''' </summary>
    Friend Sub ValorSiNo(chkSi As CheckBox, chkNo As CheckBox, Valor As Object, Optional ActivarObj As Boolean = True)
        Try
            If Valor Is Nothing OrElse Valor.Equals(System.DBNull.Value) Then
                chkNo.Checked = True
            End If

            If String.IsNullOrEmpty(Convert.ToString(Valor)) Then
                chkNo.Checked = True
            End If


            If Valor.ToString.Trim.Length = 0 Then
                chkNo.Checked = True
            End If

            ' This Select is what finally decides the state. The tests above only ever check
            ' chkNo.
            Select Case Valor.ToString.ToUpper
                Case "S"
                    chkSi.Checked = True
                Case Else
                    chkNo.Checked = True
            End Select

            chkSi.Enabled = ActivarObj
            chkNo.Enabled = ActivarObj
        Catch ex As Exception
            chkNo.Checked = True
        End Try
    End Sub
    ''' <summary>
    ''' An unanswered pair saves as "N", because only rbtSi is consulted.
    ''' </summary>
    Friend Function ValorSiNo(rbtSi As RadioButton) As String
        ValorSiNo = "N"
        Try
            Select Case rbtSi.Checked
                Case True
                    ValorSiNo = "S"
                Case False
                    ValorSiNo = "N"
            End Select
        Catch ex As Exception
            ValorSiNo = "N"
        End Try
    End Function
    ''' <summary>
    ''' Radio buttons in the same container uncheck each other, so the last one set to True wins and
    ''' the final Select decides. "S" in either case selects rbtSi, and anything else selects rbtNo.
    ''' For Nothing, Valor.ToString throws and the catch selects rbtNo without changing Enabled.
    ''' </summary>
    Friend Sub ValorSiNo(rbtSi As RadioButton, rbtNo As RadioButton, Valor As Object, Optional ActivarObj As Boolean = True)
        Try
            If Valor Is Nothing OrElse Valor.Equals(System.DBNull.Value) Then
                rbtNo.Checked = True
            End If

            If String.IsNullOrEmpty(Convert.ToString(Valor)) Then
                rbtNo.Checked = True
            End If


            If Valor.ToString.Trim.Length = 0 Then
                rbtNo.Checked = True
            End If

            Select Case Valor.ToString.ToUpper
                Case "S"
                    rbtSi.Checked = True
                Case Else
                    rbtNo.Checked = True
            End Select

            rbtSi.Enabled = ActivarObj
            rbtNo.Enabled = ActivarObj
        Catch ex As Exception
            rbtNo.Checked = True
        End Try
    End Sub
    ''' <summary>
    ''' Codes 1 and 0 for the two answers, and -2 when neither is checked. The third button is not
    ''' needed to compute the code.
    ''' </summary>
    Friend Function SiNoNoAplica(rbtSi As RadioButton, rbtNo As RadioButton) As Short
        SiNoNoAplica = -2
        Try
            If rbtSi.Checked Then
                SiNoNoAplica = 1
                Exit Function
            End If
            If rbtNo.Checked Then
                SiNoNoAplica = 0
                Exit Function
            End If

            SiNoNoAplica = -2
        Catch ex As Exception
            SiNoNoAplica = -2
        End Try
    End Function
    ''' <summary>
    ''' Inverse of the getter. Numeric 1 selects rbtSi and 0 selects rbtNo. Blank, non-numeric and
    ''' any other number, including -2, values above 1 and fractions, select rbtNoAplica. For
    ''' Nothing, Valor.ToString throws and the catch selects rbtNoAplica with Enabled unchanged.
    ''' </summary>
    Friend Sub SiNoNoAplica(rbtSi As RadioButton, rbtNo As RadioButton, rbtNoAplica As RadioButton, Valor As Object, Optional ActivarObj As Boolean = True)
        Try
            If Valor Is Nothing OrElse Valor.Equals(System.DBNull.Value) Then
                rbtNoAplica.Checked = True
            End If

            If String.IsNullOrEmpty(Convert.ToString(Valor)) Then
                rbtNoAplica.Checked = True
            End If


            If Valor.ToString.Trim.Length = 0 Then
                rbtNoAplica.Checked = True
            End If

            If IsNumeric(Valor) = False Then
                rbtNoAplica.Checked = True
            End If

            If Val(Valor) > 1 Then
                rbtNoAplica.Checked = True
            End If

            ' With grouped radio buttons the last assignment wins, so this chain decides even
            ' after the checks above. IsNumeric runs first so that text such as "1abc" is not read
            ' as 1 by Val.
            If IsNumeric(Valor) = False Then
                rbtNoAplica.Checked = True
            ElseIf Val(Valor) = 1 Then
                rbtSi.Checked = True
            ElseIf Val(Valor) = 0 Then
                rbtNo.Checked = True
            Else
                rbtNoAplica.Checked = True
            End If

            rbtSi.Enabled = ActivarObj
            rbtNo.Enabled = ActivarObj
            rbtNoAplica.Enabled = ActivarObj

        Catch ex As Exception
            rbtNoAplica.Checked = True
        End Try

    End Sub
    ''' <summary>
    ''' 1 when rbtSi is checked, 0 when rbtNo is checked, and -1 when neither is; the loader below
    ''' treats -1 as rbtNoSabe. The catch returns 0.
    ''' </summary>
    Friend Function SiNoNosabe(rbtSi As RadioButton, rbtNo As RadioButton) As Short
        SiNoNosabe = 0
        Try
            If rbtSi.Checked Then
                SiNoNosabe = 1
                Exit Function
            End If
            If rbtNo.Checked Then
                SiNoNosabe = 0
                Exit Function
            End If

            SiNoNosabe = -1
        Catch ex As Exception
            SiNoNosabe = 0
        End Try
    End Function
    ''' <summary>
    ''' 1 selects rbtSi and 0 selects rbtNo. Blank or non-numeric text gives Val = 0 and also ends
    ''' on rbtNo. Any other number, including -1 from the getter and values above 1, ends on
    ''' rbtNoSabe, because the last Checked = True in this chain wins.
    ''' </summary>
    Friend Sub SiNoNosabe(rbtSi As RadioButton, rbtNo As RadioButton, rbtNoSabe As RadioButton, Valor As Object, Optional ActivarObj As Boolean = True)
        Try
            If Valor Is Nothing OrElse Valor.Equals(System.DBNull.Value) Then
                rbtNo.Checked = True
            End If

            If String.IsNullOrEmpty(Convert.ToString(Valor)) Then
                rbtNo.Checked = True
            End If


            If Valor.ToString.Trim.Length = 0 Then
                rbtNo.Checked = True
            End If

            If IsNumeric(Valor) = False Then
                rbtNo.Checked = True
            End If

            If Val(Valor) > 1 Then
                rbtNo.Checked = True
            End If

            If Val(Valor) = 1 Then
                rbtSi.Checked = True
            ElseIf Val(Valor) = 0 Then
                rbtNo.Checked = True
            Else
                rbtNoSabe.Checked = True
            End If

            rbtSi.Enabled = ActivarObj
            rbtNo.Enabled = ActivarObj
            rbtNoSabe.Enabled = ActivarObj

        Catch ex As Exception
            rbtNo.Checked = True
        End Try

    End Sub
    ''' <summary>
    ''' 1, 0 and -1 for the three answers, and -2 when none is checked, matching the loader below.
    ''' </summary>
    Friend Function SiNoNosabeNoAplica(rbtSi As RadioButton, rbtNo As RadioButton, rbtNoSabe As RadioButton) As Short

        SiNoNosabeNoAplica = -2
        Try
            If rbtSi.Checked Then
                SiNoNosabeNoAplica = 1
                Exit Function
            End If
            If rbtNo.Checked Then
                SiNoNosabeNoAplica = 0
                Exit Function
            End If
            If rbtNoSabe.Checked Then
                SiNoNosabeNoAplica = -1
                Exit Function
            End If

            SiNoNosabeNoAplica = -2
        Catch ex As Exception
            SiNoNosabeNoAplica = -2
        End Try
    End Function
    ''' <summary>
    ''' 1 selects Sí, 0 selects No and -1 selects No sabe. Non-numeric, blank and any other number
    ''' select rbtNoAplica. For Nothing, the catch selects rbtNoAplica without touching Enabled.
    ''' </summary>
    Friend Sub SiNoNosabeNoAplica(rbtSi As RadioButton, rbtNo As RadioButton, rbtNoSabe As RadioButton, rbtNoAplica As RadioButton, Valor As Object, Optional ActivarObj As Boolean = True)
        Try
            If Valor Is Nothing OrElse Valor.Equals(System.DBNull.Value) Then
                rbtNoAplica.Checked = True
            End If

            If String.IsNullOrEmpty(Convert.ToString(Valor)) Then
                rbtNoAplica.Checked = True
            End If


            If Valor.ToString.Trim.Length = 0 Then
                rbtNoAplica.Checked = True
            End If

            If IsNumeric(Valor) = False Then
                rbtNoAplica.Checked = True
            End If

            If Val(Valor) > 1 Then
                rbtNoAplica.Checked = True
            End If

            ' IsNumeric is tested before Val, so "1abc" goes to rbtNoAplica instead of being read
            ' as 1.
            If IsNumeric(Valor) = False Then
                rbtNoAplica.Checked = True
            ElseIf Val(Valor) = 1 Then
                rbtSi.Checked = True
            ElseIf Val(Valor) = 0 Then
                rbtNo.Checked = True
            ElseIf Val(Valor) = -1 Then
                rbtNoSabe.Checked = True
            Else
                rbtNoAplica.Checked = True
            End If

            rbtSi.Enabled = ActivarObj
            rbtNo.Enabled = ActivarObj
            rbtNoAplica.Enabled = ActivarObj
            rbtNoSabe.Enabled = ActivarObj

        Catch ex As Exception
            rbtNoAplica.Checked = True
        End Try
    End Sub
    ''' <summary>
    ''' 1 when rbtNormal is checked, else 0. An error also returns 1, so a failure reads as normal.
    ''' </summary>
    Friend Function NormalAnormal(rbtNormal As RadioButton) As Short
        NormalAnormal = 1
        Try
            If rbtNormal.Checked Then
                NormalAnormal = 1
                Exit Function
            End If
            NormalAnormal = 0
        Catch ex As Exception
            NormalAnormal = 1
        End Try
    End Function
    ''' <summary>
    ''' Only a value of 0 selects rbtAnormal. Nothing, blanks, non-numeric text, values above 1 and
    ''' negatives select rbtNormal. Unlike the other loaders it exits early on blank or non-numeric
    ''' input and never changes Enabled.
    ''' </summary>
    Friend Sub NormalAnormal(rbtNormal As RadioButton, rbtAnormal As RadioButton, Valor As Object)
        Try
            If Valor Is Nothing OrElse Valor.Equals(System.DBNull.Value) Then
                rbtNormal.Checked = True
            End If

            ' For Nothing, Convert.ToString gives "", so Nothing also exits here and never reaches
            ' a member call on a null reference.
            If String.IsNullOrEmpty(Convert.ToString(Valor)) Then
                rbtNormal.Checked = True
                Exit Sub
            End If

            If IsNumeric(Valor) = False Then
                rbtNormal.Checked = True
                Exit Sub
            End If

            If Val(Valor) > 1 Then
                rbtNormal.Checked = True
                Exit Sub
            End If

            If Val(Valor) = 1 Then
                rbtNormal.Checked = True
            ElseIf Val(Valor) = 0 Then
                rbtAnormal.Checked = True
            Else
                rbtNormal.Checked = True
            End If
        Catch ex As Exception
            rbtNormal.Checked = True
        End Try
    End Sub
    ''' <summary>
    ''' "ALT" or "NOR" when that button is checked, otherwise "BAJ", so the third button is implied
    ''' when neither of the two passed is checked. An error gives "NOR".
    ''' </summary>
    Friend Function AltoNormalBajo(rbtAlto As RadioButton, rbtNormal As RadioButton) As String
        AltoNormalBajo = "NOR"

        Try
            If rbtAlto.Checked Then
                AltoNormalBajo = "ALT"
                Exit Function
            End If
            If rbtNormal.Checked Then
                AltoNormalBajo = "NOR"
                Exit Function
            End If
            AltoNormalBajo = "BAJ"
        Catch ex As Exception
            AltoNormalBajo = "NOR"
        End Try
    End Function

    ''' <summary>
    ''' "ALT", "NOR" and "BAJ" in any case select the matching button. Blank, DBNull and any other
    ''' text select rbtNormal. On success the three buttons are enabled or disabled together
    ''' according to ActivarObj.
    ''' </summary>
    Friend Sub AltoNormalBajo(rbtAlto As RadioButton, rbtNormal As RadioButton, rbtBajo As RadioButton, Valor As Object, Optional ActivarObj As Boolean = True)
        Try
            If Valor Is Nothing OrElse Valor.Equals(System.DBNull.Value) Then
                rbtNormal.Checked = True
            End If

            If String.IsNullOrEmpty(Convert.ToString(Valor)) Then
                rbtNormal.Checked = True
            End If


            If Valor.ToString.Trim.Length = 0 Then
                rbtNormal.Checked = True
            End If

            If Valor.ToString.ToUpper <> "ALT" Or Valor.ToString.ToUpper <> "NOR" Or Valor.ToString.ToUpper <> "BAJ" Then
                rbtNormal.Checked = True
            End If

            ' This chain decides the final state, because with grouped radio buttons the last one
            ' set to True stays checked.
            If Valor.ToString.ToUpper = "ALT" Then
                rbtAlto.Checked = True
            ElseIf Valor.ToString.ToUpper = "NOR" Then
                rbtNormal.Checked = True
            ElseIf Valor.ToString.ToUpper = "BAJ" Then
                rbtBajo.Checked = True
            Else
                rbtNormal.Checked = True
            End If

            rbtAlto.Enabled = ActivarObj
            rbtNormal.Enabled = ActivarObj
            rbtBajo.Enabled = ActivarObj

        Catch ex As Exception
            rbtNormal.Checked = True
        End Try
    End Sub
    ''' <summary>
    ''' "INT" or "NOR" when that button is checked, otherwise "LEV". An error gives "NOR".
    ''' </summary>
    Friend Function IntensoNormalLeve(rbtIntenso As RadioButton, rbtNormal As RadioButton) As String
        IntensoNormalLeve = "NOR"

        Try
            If rbtIntenso.Checked Then
                IntensoNormalLeve = "INT"
                Exit Function
            End If
            If rbtNormal.Checked Then
                IntensoNormalLeve = "NOR"
                Exit Function
            End If
            IntensoNormalLeve = "LEV"
        Catch ex As Exception
            IntensoNormalLeve = "NOR"
        End Try
    End Function

    ''' <summary>
    ''' Same scheme as AltoNormalBajo with the codes INT, NOR and LEV. Unmatched or missing values
    ''' select rbtNormal, and Enabled follows ActivarObj on success.
    ''' </summary>
    Friend Sub IntensoNormalLeve(rbtIntenso As RadioButton, rbtNormal As RadioButton, rbtLeve As RadioButton, Valor As Object, Optional ActivarObj As Boolean = True)
        Try
            If Valor Is Nothing OrElse Valor.Equals(System.DBNull.Value) Then
                rbtNormal.Checked = True
            End If

            If String.IsNullOrEmpty(Convert.ToString(Valor)) Then
                rbtNormal.Checked = True
            End If


            If Valor.ToString.Trim.Length = 0 Then
                rbtNormal.Checked = True
            End If

            If Valor.ToString.ToUpper <> "INT" Or Valor.ToString.ToUpper <> "NOR" Or Valor.ToString.ToUpper <> "LEV" Then
                rbtNormal.Checked = True
            End If

            If Valor.ToString.ToUpper = "INT" Then
                rbtIntenso.Checked = True
            ElseIf Valor.ToString.ToUpper = "NOR" Then
                rbtNormal.Checked = True
            ElseIf Valor.ToString.ToUpper = "LEV" Then
                rbtLeve.Checked = True
            Else
                rbtNormal.Checked = True
            End If

            rbtIntenso.Enabled = ActivarObj
            rbtNormal.Enabled = ActivarObj
            rbtLeve.Enabled = ActivarObj

        Catch ex As Exception
            rbtNormal.Checked = True
        End Try
    End Sub
    ''' <summary>
    ''' Binds a DataGridViewComboBoxColumn to every row of Tabla, sorted by the display field.
    ''' DataPropertyName is set to the value field, so the grid's own data needs a column of that
    ''' name for each cell to show and store the selection. CondicionIncluirWHERE is placed verbatim
    ''' before ORDER BY, so it must carry its own WHERE keyword.
    ''' </summary>
    Friend Sub LlenarDataGridViewComboBoxColumn(Tabla As String, NombreValueMember As String, NombreDisplayMember As String,
                                                xDgv As DataGridView, NombreColumnaComboBoxDataGridView As String,
                                                Optional CondicionIncluirWHERE As String = "")
        Dim SQL As String = ""
        Try
            ' A missing column, or one that is not a combo box column, makes this cast or the next
            ' property access fail and ends in the catch's message.
            Dim xColumnaComboBox As DataGridViewComboBoxColumn = CType(xDgv.Columns(NombreColumnaComboBoxDataGridView), DataGridViewComboBoxColumn)
            SQL = "SELECT * FROM " & Tabla & " " & CondicionIncluirWHERE & " " & "ORDER BY " & NombreDisplayMember

            ' The DataTable returned by SqlS.f_dtDataTable becomes the list source. DisplayMember
            ' and ValueMember must name columns of that table.
            xColumnaComboBox.DataSource = SqlS.f_dtDataTable(SQL, g_strConexion)
            xColumnaComboBox.DisplayMember = NombreDisplayMember
            xColumnaComboBox.ValueMember = NombreValueMember
            xColumnaComboBox.DataPropertyName = NombreValueMember
        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf &
             "Origen: " & ex.Source & " " & vbCrLf &
             "Descripción: " & vbCrLf & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Friend Function BuscarDatoAsignadoGrilla(xDgv As DataGridView, NombreColumnaBuscar As String, Optional Mensaje As String = "La información") As Boolean
        Dim i As Integer = 0
        Dim x As Integer = 0
        Dim StrDatoBuscar As String = ""
        Dim strDatoGrilla As String = ""
        Try
            ' The current row's value is compared with every other row, ignoring case and skipping
            ' empty cells. On a match the current cell is selected and emptied, and True is
            ' returned. A grid with no current row ends in the catch.
            x = xDgv.CurrentRow.Index
            With xDgv
                StrDatoBuscar = Convert.ToString(.Rows(x).Cells(NombreColumnaBuscar).Value).ToLower
                If .RowCount = 0 Then
                    Exit Function
                End If

                ' Exit Function returns the default False, so an empty current value never counts
                ' as a duplicate.
                If String.IsNullOrEmpty(Convert.ToString(.Rows(x).Cells(NombreColumnaBuscar).Value)) Then
                    Exit Function
                End If

                ' The new-row placeholder is included in the scan, but its empty cell is skipped
                ' by the length test below.
                For i = 0 To .RowCount - 1
                    ' The current row is skipped so that a value never matches itself.
                    If i = x Then
                    Else

                        If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells(NombreColumnaBuscar).Value)) Then
                            strDatoGrilla = ""
                        Else
                            strDatoGrilla = .Rows(i).Cells(NombreColumnaBuscar).Value.ToString.ToLower
                        End If

                        If strDatoGrilla.Length <> 0 Then
                            If strDatoGrilla = StrDatoBuscar Then
                                MessageBox.Show(Mensaje & " ya fue asignado en la grilla de datos.",
                                            g_strApp,
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information,
                                            MessageBoxDefaultButton.Button1)

                                .Rows(x).Cells(NombreColumnaBuscar).Selected = True
                                .CurrentCell = .Rows(x).Cells(NombreColumnaBuscar)
                                ' Clearing the cell after making it current leaves the user on
                                ' that cell to enter a different value.
                                .Rows(x).Cells(NombreColumnaBuscar).Value = ""
                                Return True
                            End If
                        End If

                    End If
                Next
            End With


            Return False

        Catch ex As Exception

            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf &
             "Origen: " & ex.Source & " " & vbCrLf &
             "Descripción: " & vbCrLf & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Any exception, including a missing column name, shows the message and returns True,
            ' so callers treat a failure like a duplicate and stop.
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Looks for DatoBuscar in every row, the current one included, ignoring case. The first match
    ''' is selected and made current but left unchanged, and True is returned. An empty grid exits
    ''' with False. Errors show a message and return True.
    ''' </summary>
    Friend Function BuscarDatoAsignadoGrilla2(xDgv As DataGridView, NombreColumnaBuscar As String, DatoBuscar As String, Optional Mensaje As String = "La información") As Boolean
        Dim i As Integer = 0
        Dim strDatoGrilla As String = ""
        Try

            With xDgv

                If .RowCount = 0 Then
                    Exit Function
                End If


                For i = 0 To .RowCount - 1

                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells(NombreColumnaBuscar).Value)) Then
                        strDatoGrilla = ""
                    Else
                        strDatoGrilla = .Rows(i).Cells(NombreColumnaBuscar).Value.ToString.ToLower
                    End If

                    If strDatoGrilla.Length <> 0 Then
                        If strDatoGrilla = DatoBuscar.ToString.ToLower Then
                            MessageBox.Show(Mensaje & " ya fue asignado en la grilla de datos.",
                                            g_strApp,
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information,
                                            MessageBoxDefaultButton.Button1)

                            ' Unlike BuscarDatoAsignadoGrilla, the existing value is kept; only
                            ' the focus moves to it.
                            .Rows(i).Cells(NombreColumnaBuscar).Selected = True
                            .CurrentCell = .Rows(i).Cells(NombreColumnaBuscar)
                            Return True
                        End If
                    End If

                Next
            End With


            Return False

        Catch ex As Exception

            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf &
             "Origen: " & ex.Source & " " & vbCrLf &
             "Descripción: " & vbCrLf & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Drops empty rows through EliminarFilas, then removes rows whose NombreColValidar value
    ''' repeats another row, ignoring case, keeping the first occurrence. Example: values A, b, a;
    ''' the third row matches row 0 and is removed, leaving A and b.
    ''' </summary>
    Friend Sub QuitarFilaRepetida(xDgv As DataGridView, NombreColValidar As String)
        Dim Columna As Integer = 0
        Dim Columna2 As Integer = 0
        Dim ValorColumna2 As String = ""

        With xDgv
            ' A grid with one row, whether the placeholder or a single data row, has nothing to
            ' compare.
            If .RowCount = 1 Then
                Exit Sub
            End If

            EliminarFilas(xDgv, NombreColValidar)

            ' Walking from the last row down means RemoveAt only shifts rows already visited, so
            ' the index stays valid for the rows still to come.
            For Columna = .RowCount - 1 To 0 Step -1
                If .Rows(Columna).IsNewRow = False Then

                    ' The upper bound leaves out the last row as a comparison target. That row is
                    ' the first one visited by the outer loop, so it has already been compared
                    ' against all earlier rows.
                    For Columna2 = 0 To .RowCount - 2
                        If Columna <> Columna2 Then
                            Dim strVal1 As String = Convert.ToString(.Rows(Columna2).Cells(NombreColValidar).Value).ToLower
                            ValorColumna2 = Convert.ToString(.Rows(Columna).Cells(NombreColValidar).Value).ToLower
                            If strVal1 = ValorColumna2 Then
                                ' After the removal, Exit For leaves the inner loop at once,
                                ' because RowCount has just shrunk and the current index no longer
                                ' names the same row.
                                If .Rows(Columna).IsNewRow = False Then
                                    .Rows.RemoveAt(Columna)
                                    Exit For
                                End If
                            End If
                        End If
                    Next Columna2

                End If
            Next Columna

        End With
    End Sub
    ''' <summary>
    ''' Removes row Row when its NomColumna cell is empty. The new-row placeholder, Row = -1 and a
    ''' grid without data rows are left alone.
    ''' </summary>
    Friend Sub EliminaFilaVacia(xDgv As DataGridView, NomColumna As String, Row As Integer)
        With xDgv
            ' With AllowUserToAddRows on, the placeholder counts in RowCount, so a count of 1
            ' means there are no data rows.
            If xDgv.AllowUserToAddRows Then
                If .RowCount = 1 Then Exit Sub
            Else
                If .RowCount = 0 Then Exit Sub
            End If

            If Row = -1 Then Exit Sub
            If .Rows(Row).IsNewRow = True Then Exit Sub
            If String.IsNullOrEmpty(Convert.ToString(.Rows(Row).Cells(NomColumna).Value)) Then
                .Rows.RemoveAt(Row)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Checks every row from last to first, so RemoveAt inside EliminaFilaVacia never shifts a row
    ''' not yet visited. A grid with a single row is skipped even when that row is an empty data
    ''' row. Errors are shown in a message box.
    ''' </summary>
    Friend Sub EliminarFilas(xDgv As DataGridView, NombreColumnaValidar As String)
        Try
            Dim row As Integer

            With xDgv
                If .RowCount = 1 Then Exit Sub
                For row = .RowCount - 1 To 0 Step -1
                    EliminaFilaVacia(xDgv, NombreColumnaValidar, row)
                Next
            End With

        Catch ex As Exception
            Dim strMensaje As String =
                "Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf &
                "Origen: " & ex.Source & " " & vbCrLf &
                "Descripción: " & vbCrLf & ex.Message
            MessageBox.Show(strMensaje, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Counts the rows of Tabla for one patient, filtering on the fixed column ide_paciente. Blank
    ''' arguments return 0 without querying. Only the patient value is quoted, with single quotes
    ''' doubled; Tabla and CampoIdeTabla go in as raw identifiers.
    ''' </summary>
    Friend Function TotalControlesAnteriores(Tabla As String, CampoIdeTabla As String, IdePaciente As String) As Integer
        Dim dt As DataTable = Nothing
        Dim dataRow As DataRow
        TotalControlesAnteriores = 0
        If Tabla.Trim.Length = 0 Then Exit Function
        If CampoIdeTabla.Trim.Length = 0 Then Exit Function
        If IdePaciente.Trim.Length = 0 Then Exit Function

        ' COUNT over CampoIdeTabla ignores rows where that field is NULL.
        dt = SqlS.f_dtDataTable("SELECT COUNT(" & CampoIdeTabla & ") as controlesanteriores FROM " & Tabla & " " &
                                           "WHERE ide_paciente='" & IdePaciente.Replace("'", "''") & "'", g_strConexion)

        If dt.Rows.Count = 0 Then Exit Function
        dataRow = dt.Rows(0)
        ' A NULL result maps to 0. Otherwise the value is converted implicitly to Integer.
        If Not IsDBNull(dataRow("controlesanteriores")) Then
            TotalControlesAnteriores = dataRow("controlesanteriores")
        Else
            TotalControlesAnteriores = 0
        End If
        dataRow = Nothing
    End Function
    ''' <summary>
    ''' Same count, limited to rows whose CampoFechaTabla falls in the server's current year. The
    ''' year expression depends on g_strTipoServidor: YEAR() for SQL Server and EXTRACT(YEAR FROM …)
    ''' for Firebird. The shared g_dtmFechaServidor is refreshed first.
    ''' </summary>
    Friend Function TotalControlesAnteriores(Tabla As String, CampoIdeTabla As String, ValorIdePaciente As String, CampoFechaTabla As String) As Integer
        Dim dt As DataTable = Nothing
        Dim dataRow As DataRow
        Dim SQl As String = ""

        TotalControlesAnteriores = 0

        If Tabla.Trim.Trim.Length = 0 Then Exit Function
        If CampoFechaTabla.Trim.Trim.Length = 0 Then Exit Function
        If ValorIdePaciente.Trim.Trim.Length = 0 Then Exit Function
        g_dtmFechaServidor = SqlS.f_dtmFechaServidor(g_strConexion)

        ' ToUpper makes the server-type match ignore case.
        Select Case g_strTipoServidor.ToUpper
            Case "SQL SERVER"
                SQl = "SELECT COUNT (" & CampoIdeTabla & ") AS controlesanteriores " &
                     "FROM " & Tabla & " " &
                     "WHERE " &
                     "YEAR(" & CampoFechaTabla & ")=" & g_dtmFechaServidor.Year & " " &
                     "AND " & "ide_paciente='" & ValorIdePaciente.Replace("'", "''") & "'"
            Case "POSTGRESQL"
            Case "FIREBIRDSQL"
                SQl = "SELECT COUNT (" & CampoIdeTabla & ") AS controlesanteriores " &
                         "FROM " & Tabla & " " &
                         "WHERE " &
                         "EXTRACT(YEAR FROM " & CampoFechaTabla & ") =" & g_dtmFechaServidor.Year & " " &
                         "AND " & "ide_paciente ='" & ValorIdePaciente.Replace("'", "''") & "'"
        End Select

        dt = SqlS.f_dtDataTable(SQl, g_strConexion)

        If dt.Rows.Count = 0 Then Exit Function
        dataRow = dt.Rows(0)
        If Not IsDBNull(dataRow("controlesanteriores")) Then
            TotalControlesAnteriores = dataRow("controlesanteriores")
        Else
            TotalControlesAnteriores = 0
        End If
        dataRow = Nothing
    End Function
    ''' <summary>
    ''' Largest CampoIdeTabla for the patient. Returns 0 when an argument is blank, when no row
    ''' comes back, or when MAX yields NULL because the patient has no rows.
    ''' </summary>
    Friend Function IdUltimaAtencion(Tabla As String, CampoIdeTabla As String, ValorIdePaciente As String) As Integer
        Dim dt As DataTable = Nothing
        Dim dataRow As DataRow
        IdUltimaAtencion = 0

        If Tabla.Trim.Trim.Length = 0 Then Exit Function
        If CampoIdeTabla.Trim.Trim.Length = 0 Then Exit Function
        If ValorIdePaciente.Trim.Trim.Length = 0 Then Exit Function


        dt = SqlS.f_dtDataTable("SELECT max(" & CampoIdeTabla & ") as IDultimaatencion " &
                                     "FROM " & Tabla & " " &
                                     "WHERE " & "ide_paciente ='" & ValorIdePaciente.Replace("'", "''") & "'", g_strConexion)


        If dt.Rows.Count = 0 Then Exit Function
        dataRow = dt.Rows(0)
        If Not IsDBNull(dataRow("IDultimaatencion")) Then
            IdUltimaAtencion = dataRow("IDultimaatencion")
        Else
            IdUltimaAtencion = 0
        End If
        dataRow = Nothing

    End Function
    ''' <summary>
    ''' Mirror of IdUltimaAtencion using MIN: the smallest CampoIdeTabla for the patient, or 0 when
    ''' there is none.
    ''' </summary>
    Friend Function IdPrimeraAtencion(Tabla As String, CampoIdeTabla As String, ValorIdePaciente As String) As Integer
        Dim dt As DataTable = Nothing
        Dim dataRow As DataRow
        IdPrimeraAtencion = 0

        If Tabla.Trim.Length = 0 Then Exit Function
        If CampoIdeTabla.Trim.Length = 0 Then Exit Function
        If ValorIdePaciente.Trim.Length = 0 Then Exit Function


        dt = SqlS.f_dtDataTable("SELECT min(" & CampoIdeTabla & ") as IDprimeraatencion FROM " & Tabla & " " &
                                     "WHERE " & "ide_paciente ='" & ValorIdePaciente.Replace("'", "''") & "'", g_strConexion)

        If dt.Rows.Count = 0 Then Exit Function
        dataRow = dt.Rows(0)
        If Not IsDBNull(dataRow("IDprimeraatencion")) Then
            IdPrimeraAtencion = dataRow("IDprimeraatencion")
        Else
            IdPrimeraAtencion = 0
        End If
        dataRow = Nothing
    End Function
    'Centrar controles sobre el Padre
    Friend Sub CentrarObjetos(Objeto As Object, Optional MoverAbajoArriba As Integer = 0, Optional MoverIzquierdaDerecha As Integer = 0)
        ' A Form is centred on the primary screen's working area, which excludes the taskbar. Any
        ' other object is cast to Control and centred in its parent's client area. Positive
        ' offsets move it down and right. Example: a 400-pixel-high form in a 1040-pixel-high area
        ' gets Top = 320 before the offset.
        If TypeOf Objeto Is Form Then
            With CType(Objeto, Form)
                Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
                .Top = (area.Height - .Height) \ 2 + MoverAbajoArriba
                .Left = (area.Width - .Width) \ 2 + MoverIzquierdaDerecha
                Exit Sub
            End With
        End If
        ' There is no Try here, so a non-Control object, or a control without a Parent, throws to
        ' the caller.
        With CType(Objeto, Control)
            .Top = (.Parent.ClientSize.Height - .Height) \ 2 + MoverAbajoArriba
            .Left = (.Parent.ClientSize.Width - .Width) \ 2 + MoverIzquierdaDerecha
        End With
    End Sub

    ''' <summary>
    ''' First CaracteresSeleccionar characters of Texto, trimmed. Returns "" for blank text, a count
    ''' of 0 or less, or a count above the trimmed length. The limit uses the trimmed length but
    ''' Substring reads the untrimmed text, so "  abc" with 3 gives "a".
    ''' </summary>
    Friend Function Izquierdo(Texto As String, CaracteresSeleccionar As Integer) As String
        Izquierdo = ""
        If Trim(Texto).Trim.Length = 0 Then Exit Function

        If CaracteresSeleccionar <= 0 Then
            Exit Function
        End If

        If CaracteresSeleccionar > Texto.Trim.Length Then
            Exit Function
        End If

        Izquierdo = Texto.Substring(0, CaracteresSeleccionar).Trim
    End Function
    ''' <summary>
    ''' Text from zero-based index PosicionInicial to the end, trimmed. Positions must be 1 or more
    ''' and at most the trimmed length. Example: ("abcdef", 2) gives "cdef", and a position equal to
    ''' the length gives "".
    ''' </summary>
    Friend Function IzquierdoInicial(Texto As String, PosicionInicial As Integer) As String
        IzquierdoInicial = ""
        If Trim(Texto).Trim.Length = 0 Then Exit Function

        If PosicionInicial <= 0 Then
            Exit Function
        End If

        If PosicionInicial > Texto.Trim.Length Then
            Exit Function
        End If

        IzquierdoInicial = Texto.Substring(PosicionInicial).Trim
    End Function
    ''' <summary>
    ''' Last CaracteresSeleccionar characters, counted back from the trimmed length. Example:
    ''' ("abcdef", 2) reads Substring(4, 2) and gives "ef".
    ''' </summary>
    Friend Function Derecho(Texto As String, CaracteresSeleccionar As Integer) As String
        Derecho = ""
        If Trim(Texto).Trim.Length = 0 Then Exit Function

        If CaracteresSeleccionar <= 0 Then
            Exit Function
        End If


        If CaracteresSeleccionar > Texto.Trim.Length Then
            Exit Function
        End If

        Derecho = Texto.Substring((Texto.Trim.Length - CaracteresSeleccionar), CaracteresSeleccionar).Trim
    End Function
    ''' <summary>
    ''' Case-insensitive EndsWith after trimming both strings. A blank text or blank suffix returns
    ''' False. Example: ("Informe.PDF ", ".pdf") gives True.
    ''' </summary>
    Friend Function TextoTermina(Texto As String, CadenaBuscar As String) As Boolean
        TextoTermina = False
        If Texto.Trim.Length = 0 Then Exit Function
        If CadenaBuscar.Trim.Length = 0 Then Exit Function

        Dim strTexto As String = Texto.ToLower.Trim
        Dim strCadenaBuscar As String = CadenaBuscar.ToLower.Trim

        If strTexto.EndsWith(strCadenaBuscar) Then
            TextoTermina = True
        End If

    End Function
    ''' <summary>
    ''' Opens a new, maximised Explorer window. With no Ruta it opens the application folder.
    ''' Otherwise it opens the folder that contains Ruta, or, with SeleccionarArchivo, that folder
    ''' with Ruta highlighted through /select.
    ''' </summary>
    Friend Sub ExplorarWindows(Optional Ruta As String = "", Optional SeleccionarArchivo As Boolean = False)
        Dim psi As New System.Diagnostics.ProcessStartInfo("explorer.exe")
        Dim strArgumento As String = "/n, /e, "
        If SeleccionarArchivo = True Then
            strArgumento = strArgumento & "/select, "
        End If

        If Ruta.Length = 0 Then
            ' The /select switch is not used on this path, even when SeleccionarArchivo is True.
            psi.Arguments = "/n, /e, " & My.Application.Info.DirectoryPath
        Else
            If SeleccionarArchivo = False Then
                ' GetDirectoryName drops the last path segment, so a folder path given without a
                ' trailing separator opens its parent folder.
                psi.Arguments = strArgumento & IO.Path.GetDirectoryName(Ruta)
            Else
                psi.Arguments = strArgumento & Ruta
            End If
        End If
        'Establecer el estado de la ventana del proceso.
        psi.WindowStyle = System.Diagnostics.ProcessWindowStyle.Maximized
        System.Diagnostics.Process.Start(psi)
    End Sub
    ''' <summary>
    ''' Returns True and warns when strCodigo is not a positive number. Val gives 0 for empty or
    ''' non-numeric text, so those also block. True means the record must not be edited or deleted.
    ''' </summary>
    Friend Function f_blnNoModificaElimina(strCodigo As String) As Boolean
        f_blnNoModificaElimina = False
        If Val(strCodigo) <= 0 Then
            f_blnNoModificaElimina = True
            MessageBox.Show("La información no puede ser modificar y/o eliminar.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Function
    ''' <summary>
    ''' Joins each date and time, parses them with Date.Parse under the current culture, and writes
    ''' the whole-minute gap as hours and minutes. Example: 08:15 to 10:20 is 125 minutes, giving "2
    ''' horas y 5 minutos". A zero or negative gap gives "". Unparseable input throws, because there
    ''' is no Try.
    ''' </summary>
    Friend Function TiempoTranscurrido(FechaInicial As String, HoraInicial As String, FechaFin As String, HoraFin As String) As String
        Dim strFechaHoraIncial As String = ""
        Dim strFechaHoraFin As String = ""
        Dim lblHora As String = ""
        Dim lblMinuto As String = ""
        Dim cantHora As Integer = 0
        Dim cantMinuto As Integer = 0

        TiempoTranscurrido = ""

        strFechaHoraIncial = FechaInicial & " " & HoraInicial
        strFechaHoraFin = FechaFin & " " & HoraFin

        cantMinuto = DateDiff(DateInterval.Minute, Date.Parse(strFechaHoraIncial), Date.Parse(strFechaHoraFin))
        ' Integer division and Mod split the minutes. For negative gaps both parts are zero or
        ' negative, and both labels stay empty.
        cantHora = cantMinuto \ 60
        cantMinuto = cantMinuto Mod 60

        If cantHora <= 0 Then
            lblHora = ""
        Else
            ' " y " is added only when minutes follow, so 120 minutes gives "2 horas".
            lblHora = String.Format("{0:N0} hora" & IIf(cantHora > 1, "s", "") & IIf(cantMinuto > 0, " y ", ""), (cantHora))
        End If

        If cantMinuto <= 0 Then
            lblMinuto = ""
        Else
            lblMinuto = String.Format("{0:N0} minuto" & IIf(cantMinuto > 1, "s", ""), (cantMinuto))
        End If


        TiempoTranscurrido = lblHora & lblMinuto
    End Function
    ''' <summary>
    ''' For a TextBox sender, writes a character counter to DondeMensaje.Text through late binding,
    ''' so any object with a Text property works. Example: "Completo (50)" when full, otherwise
    ''' "Caracter 12 de 50". Other senders are ignored.
    ''' </summary>
    Friend Sub TotalCarateres(sender As Object, DondeMensaje As Object)

        If TypeOf (sender) Is TextBox Then
            If CType(sender, TextBox).TextLength = CType(sender, TextBox).MaxLength Then
                DondeMensaje.Text = "Completo (" & CType(sender, TextBox).MaxLength & ")"
            Else
                DondeMensaje.Text = "Caracter " & CType(sender, TextBox).TextLength & " de " & CType(sender, TextBox).MaxLength
            End If
        End If
    End Sub
    ''' <summary>
    ''' Formats a time for embedding in SQL. Unparseable input gives the unquoted keyword NULL.
    ''' Otherwise it returns the Style text, wrapped in single quotes when Comilla is True. Example:
    ''' "7:5" gives '07:05'.
    ''' </summary>
    Friend Function f_strFormatoHora(Hora As String, Comilla As Boolean, Optional Style As String = "HH:mm") As String
        Dim strSimboloComilla As String = ""
        f_strFormatoHora = ""

        If Comilla Then
            strSimboloComilla = "'"
        End If

        If (IsDate(Hora)) = False Then
            f_strFormatoHora = "NULL"
            Exit Function
        End If


        ' Any g_strTipoServidor value other than these three returns the empty string set above.
        If g_strTipoServidor = "FIREBIRDSQL" Or g_strTipoServidor = "POSTGRESQL" Then
            f_strFormatoHora = strSimboloComilla & Format(CDate(Hora), Style) & strSimboloComilla
        ElseIf g_strTipoServidor = "SQL SERVER" Then
            f_strFormatoHora = strSimboloComilla & Format(CDate(Hora), Style) & strSimboloComilla
        End If
    End Function
    ''' <summary>
    ''' Sets the cell's own style, which takes precedence over row and column default colours.
    ''' </summary>
    Friend Sub ColoreaCelda(Dgv As DataGridView, Fila As Integer, NombreColumna As String, Color As Color)
        Dgv.Rows(Fila).Cells(NombreColumna).Style.BackColor = Color
    End Sub
    ''' <summary>
    ''' True when Valor is a non-zero multiple of EsMultiploDe, and in that case it also runs
    ''' Application.DoEvents. A zero divisor or a zero value returns False. Loops call it to yield
    ''' to the UI every N iterations: with the default 1000, i = 2000 returns True.
    ''' </summary>
    Friend Function Multiplo(Valor As Double, Optional EsMultiploDe As Double = 1000) As Boolean
        Try
            If EsMultiploDe = 0 Then
                Return False
            End If

            If Valor = 0 Then
                Return False
            End If

            If (Valor Mod EsMultiploDe) = 0 Then
                Application.DoEvents()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Even test by Mod 2 that also runs DoEvents on every even value. 0 counts as even, and
    ''' fractions such as 3.5 count as odd.
    ''' </summary>
    Friend Function EsPar(Valor As Double) As Boolean
        Try

            If (Valor Mod 2) = 0 Then
                Application.DoEvents()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Late-bound: True puts ObjetoHijo into ObjetoPadre by setting Parent, and False detaches it.
    ''' Any error is swallowed.
    ''' </summary>
    Friend Sub PonerQuitarParent(ObjetoPadre As Object, ObjetoHijo As Object, QuitarPonar As Boolean)
        Try
            Select Case QuitarPonar
                Case True
                    ObjetoHijo.parent = ObjetoPadre
                Case False
                    ObjetoHijo.parent = Nothing
            End Select

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Late-bound for list controls that expose FindString and SelectedIndex. Selects the first
    ''' item starting with TextoBuscar, ignoring case, or clears the selection for empty text.
    ''' FindString returns -1 when nothing matches, which also clears the selection.
    ''' </summary>
    Friend Sub BuscarEnObjeto(obj As Object, TextoBuscar As String)
        Try

            If String.IsNullOrEmpty(Convert.ToString(TextoBuscar)) Then
                obj.SelectedIndex = -1
            Else
                obj.SelectedIndex = obj.FindString(TextoBuscar)
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Pads Cadena to Longitud by repeating CaraterRelleno: on the right for "D", on the left for
    ''' "I" or any other value. Cadena is ByRef and is overwritten with the result. Example: ("45",
    ''' "0", 5, "I") gives "00045".
    ''' </summary>
    Friend Function f_strCompletarCon(ByRef Cadena As String, CaraterRelleno As String, ByRef Longitud As Byte, PosicionCadena As String) As String
        Dim Contador As Byte
        Dim CantdadRepite As Byte
        Dim strCadena As String = ""

        f_strCompletarCon = ""
        If Cadena.Length = 0 Then Exit Function
        If Longitud = 0 Then Exit Function
        If PosicionCadena.Length = 0 Then Exit Function


        ' The count uses the trimmed length. Equal lengths give 0 and no padding. A longer text
        ' makes the Byte subtraction overflow and raise OverflowException.
        CantdadRepite = Longitud - Cadena.Trim.Length
        For Contador = 1 To CantdadRepite
            strCadena = strCadena & CaraterRelleno
        Next

        Select Case PosicionCadena.ToUpper
            Case "I"
                Cadena = strCadena & Cadena
            Case "D"
                Cadena = Cadena & strCadena
            Case Else
                Cadena = strCadena & Cadena
        End Select
        Return Cadena
    End Function
    'Funcion que define el color de formulario (Gris Claro)
    Friend Sub BackColorFormulario(Formulario As Object)
        Formulario.BackColor = SystemColors.Control
    End Sub

    ''' <summary>
    ''' Cuts a field value to at most TamañoMaximo characters, and returns "" for DBNull and empty
    ''' values. With ConPuntosSuspensivos, three characters give way to "..." when more than 3
    ''' remain. Example: ("Informacion general", 10, True) gives "Informa...".
    ''' </summary>
    Friend Function f_strReducirCadena(CadenaReducir As Object, TamañoMaximo As Integer, Optional ConPuntosSuspensivos As Boolean = False) As String
        f_strReducirCadena = ""

        If IsDBNull(CadenaReducir) Then
            f_strReducirCadena = ""
            Exit Function
        End If


        If String.IsNullOrEmpty(Convert.ToString(CadenaReducir)) Then
            f_strReducirCadena = ""
            Exit Function
        End If

        ' Late-bound Trim on the Object. The limit is lowered to the trimmed length when the text
        ' is shorter than TamañoMaximo.
        If CadenaReducir.Trim.Length < TamañoMaximo Then
            TamañoMaximo = CadenaReducir.Trim.Length
        End If

        If ConPuntosSuspensivos Then
            ' Limits of 6 or less get no dots, so the result never consists mostly of dots.
            If TamañoMaximo - 3 > 3 Then
                f_strReducirCadena = Mid(CadenaReducir, 1, TamañoMaximo - 3) & "..."
            Else
                f_strReducirCadena = Mid(CadenaReducir, 1, TamañoMaximo)
            End If
        Else
            f_strReducirCadena = Mid(CadenaReducir, 1, TamañoMaximo)
        End If
    End Function
    ''' <summary>
    ''' Same rules for a String argument. Overload resolution picks this one for String values and
    ''' the Object one for field values such as DBNull.
    ''' </summary>
    Friend Function f_strReducirCadena(CadenaReducir As String, TamañoMaximo As Integer, Optional ConPuntosSuspensivos As Boolean = False) As String
        f_strReducirCadena = ""

        If String.IsNullOrEmpty(Convert.ToString(CadenaReducir)) Then
            f_strReducirCadena = ""
            Exit Function
        End If

        If CadenaReducir.Trim.Length < TamañoMaximo Then
            TamañoMaximo = CadenaReducir.Trim.Length
        End If

        If ConPuntosSuspensivos Then
            If TamañoMaximo - 3 > 3 Then
                f_strReducirCadena = Mid(CadenaReducir, 1, TamañoMaximo - 3) & "..."
            Else
                f_strReducirCadena = Mid(CadenaReducir, 1, TamañoMaximo)
            End If
        Else
            f_strReducirCadena = Mid(CadenaReducir, 1, TamañoMaximo)
        End If
    End Function
End Module
