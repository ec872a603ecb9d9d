Module Procedimientos

    Public Function EncriptarTexto(ByVal mTexto As String) As String
        ' Each character of the text is XORed with the key character at the same position modulo
        ' the key length, so running the function again on its output gives back the original
        ' text; empty text comes back empty.
        Dim mClave As String = "anilorac"
        Dim x As Integer
        Dim mCar As String

        Dim lClave As Integer
        Dim lTexto As Integer
        lClave = Len(mClave)
        lTexto = Len(mTexto)
        For x = 1 To lTexto
            ' The index expression maps x into 1..lClave: VB's True is -1, so when x Mod lClave is
            ' 0 the term adds lClave. With the 8-character key, x=8 gives 0+8=8 and x=9 gives 1,
            ' wrapping to the first key character. mCar holds the key code as text and is turned
            ' back into a number for the Xor.
            mCar = Asc(Mid(mClave, x Mod lClave - lClave * (x Mod lClave = 0), 1))
            ' The Mid statement replaces the character in the ByVal copy, so the caller's string
            ' is not changed.
            Mid(mTexto, x, 1) = Chr(Asc(Mid(mTexto, x, 1)) Xor mCar)
        Next
        Return mTexto
    End Function

    Friend Sub SelecccionarSocio(ByRef txtCodigo As TextBox)
        ' Any error, such as the dialog failing to open, is skipped and the following steps still
        ' run, including the write-back into the TextBox.
        On Error Resume Next
        With frmSelCueContabilidad
            ' The dialog's default instance receives the current code in its own g_strEnviar
            ' member, and whatever that member holds after the modal ShowDialog returns is copied
            ' back, so a dialog that leaves it untouched leaves the TextBox as it was.
            .g_strEnviar = txtCodigo.Text
            .ShowDialog()
            txtCodigo.Text = .g_strEnviar
        End With
    End Sub

    Friend Sub SelecccionarCuentaCambio(ByRef txtCodigo As TextBox)
        On Error Resume Next
        With frmSeleccionarComprobanteCuentaCambiar
            ' The picker is primed with the working year g_intAñoActual before it opens; the code
            ' round trip through g_strEnviar works as in SelecccionarSocio.
            .txtAno.Text = g_intAñoActual
            .g_strEnviar = txtCodigo.Text
            .ShowDialog()
            txtCodigo.Text = .g_strEnviar
        End With
    End Sub

    ''' <summary>
    ''' Left-pads C with zeros to Ancho characters, e.g. ("45", 5) gives F=3 and "00045". When C
    ''' already has Ancho characters or more, F is zero or negative, the loop doesn't run and C is
    ''' returned untruncated.
    ''' </summary>
    Public Function CuadrarAncho(ByVal C As String, ByVal Ancho As Integer) As String
        Dim i As Integer
        Dim F As Integer
        F = Ancho - Len(C)
        For i = 1 To F
            C = "0" & C
        Next
        CuadrarAncho = C
    End Function

    ''' <summary>
    ''' Rounds numero half up to the nearest multiple of Aprox and returns it as Object, since no
    ''' type is declared; an Aprox of zero or below rounds to one decimal instead.
    ''' </summary>
    Public Function Redondeo(ByVal numero As Double, ByVal Aprox As Double)
        Dim a As Double
        Dim mm As Double
        If Aprox > 0 Then
            a = Int(numero / Aprox)
            ' The remainder comes from the integer part only, so fractions don't count toward the
            ' half. With Aprox 100, 1260 gives a=12 and mm=60 >= 50, so 1300; 1249.9 gives a=12
            ' and mm=49, so 1200.
            mm = Int(numero) Mod Aprox
            If mm >= Aprox / 2 Then
                a = a + 1
            End If
            Redondeo = a * Aprox
        Else
            Redondeo = Math.Round(numero, 1)
        End If
    End Function

    ''' <summary>
    ''' Accepts either a MaskedTextBox or a plain value such as a grid cell. It returns True only
    ''' for a parseable date whose year lies in 1900-2100, and shows a message on failure unless
    ''' bMotrarMensaje is False.
    ''' </summary>
    Friend Function f_blnFechaCorrecta(ByVal mskFecha As Object, Optional ByVal bMotrarMensaje As Boolean = True) As Boolean
        ' Resume Next is what lets a non-mask value through: the cast to MaskedTextBox fails,
        ' strFecha is then taken from the value itself, and the Focus and selection calls after a
        ' message are skipped.
        On Error Resume Next

        ' This local hides the module constant of the same name declared in mdlVariable.
        Dim strMensajeError As String = ""
        Dim strFormato As String
        Dim strFecha As String

        strFecha = CType(mskFecha, MaskedTextBox).Text
        If strFecha Is Nothing Or strFecha.ToString.Length = 0 Then
            strFecha = mskFecha
        End If

        ' Starts as False, so every early exit reports an invalid date, including the silent
        ' Return when no year can be found.
        f_blnFechaCorrecta = False

        If Not IsDate(strFecha) Then
            strMensajeError = "Fecha o formato incorrecto."
            If bMotrarMensaje Then
                MsgBox(strMensajeError, 48 + 0, "Atención")
                CType(mskFecha, MaskedTextBox).Focus()
                CType(mskFecha, MaskedTextBox).SelectionStart = 0
                CType(mskFecha, MaskedTextBox).SelectionLength = 10
            End If
        Else
            Dim ano As Integer
            Dim posicionAño As Byte

            ' The year is read from characters 7-10, its place in a dd/MM/yyyy text such as
            ' "15/03/2024". If those aren't numeric it is read from characters 1-4, and if those
            ' aren't numeric either the function returns False without a message.
            ano = Val(Mid(strFecha, 7, 4))

            If IsNumeric(Mid(strFecha, 7, 4)) Then
                posicionAño = 7
            Else
                posicionAño = 1
                ano = Val(Mid(strFecha, posicionAño, 4))
                If Not IsNumeric(Mid(strFecha, posicionAño, 4)) Then
                    Return f_blnFechaCorrecta
                End If
            End If


            ' Bounds are inclusive, so 1900 and 2100 pass and 1899 fails. On failure, selecting
            ' from offset 6 for 4 characters highlights the year of a dd/MM/yyyy entry.
            If Not (Val(Mid(strFecha, posicionAño, 4)) >= 1900 And Val(Mid(strFecha, posicionAño, 4)) <= 2100) Then
                strMensajeError = "El año " & Val(Mid(strFecha, 7, 4)) & " no es válido, debe estar entre [1900-2100]."
                If bMotrarMensaje Then
                    MsgBox(strMensajeError, 16, "Atención")
                    CType(mskFecha, MaskedTextBox).Focus()
                    CType(mskFecha, MaskedTextBox).SelectionStart = 6
                    CType(mskFecha, MaskedTextBox).SelectionLength = 4
                End If
            Else
                f_blnFechaCorrecta = True
            End If
        End If
        Return f_blnFechaCorrecta
    End Function

    ''' <summary>
    ''' Checks the named column row by row with f_blnFechaCorrecta, which shows its message for the
    ''' first bad value. That row is then selected and its cell made current before returning False;
    ''' a grid with no rows returns True.
    ''' </summary>
    Friend Function f_blnValidaFechaDgv(ByRef xDgv As DataGridView, ByVal strNombreColumna As String) As Boolean
        Dim intRowFila As Integer
        With xDgv
            .Focus()
            For intRowFila = 0 To xDgv.RowCount - 1
                If Not f_blnFechaCorrecta(xDgv.Rows(intRowFila).Cells(strNombreColumna).Value) Then
                    .Rows(intRowFila).Selected = True
                    .CurrentCell = .Rows(intRowFila).Cells(strNombreColumna)
                    Return False
                End If
            Next
        End With
        Return True
    End Function

    Friend Function f_strFechaSemilla(ByVal smk As System.Windows.Forms.MaskedTextBox) As String
        ' An unparseable text yields "19000101" with no separators, while a valid date is
        ' formatted with dashes, e.g. 15 March 2024 becomes "2024-03-15".
        If Not IsDate(smk.Text) Then
            Return "19000101"
        Else
            Return Format(CDate(smk.Text), "yyyy-MM-dd")
        End If
    End Function

    Public Sub actualizar_graficas(mesfecha As String, txtvalor As String, txtvalor1 As String)
        ' Single quotes are doubled so that the values stay inside their quoted SQL literals.
        txtvalor = Replace(txtvalor, "'", "''")
        txtvalor1 = Replace(txtvalor1, "'", "''")
        ' Month n writes valor for that month and base for the next one into the BSC row picked by
        ' codinforme and the working year, e.g. mesfecha "3" sets valor_marzo and base_abril.
        ' December has no following month, so only valor_diciembre is written, and a value outside
        ' 1-12 matches no branch and updates nothing.
        If mesfecha = 1 Then
            f_intSQL("UPDATE BSC SET  valor_enero = '" & txtvalor & "', base_febrero = '" & txtvalor1 & "'WHERE datos_sys = '" & codinforme & "' AND ano =" & g_intAñoActual, cn, g_Tran)
        ElseIf mesfecha = 2 Then
            f_intSQL("UPDATE BSC SET  valor_febrero = '" & txtvalor & "', base_marzo = '" & txtvalor1 & "'WHERE datos_sys = '" & codinforme & "' AND ano =" & g_intAñoActual, cn, g_Tran)
        ElseIf mesfecha = 3 Then
            f_intSQL("UPDATE BSC SET  valor_marzo = '" & txtvalor & "', base_abril = '" & txtvalor1 & "'WHERE datos_sys = '" & codinforme & "' AND ano =" & g_intAñoActual, cn, g_Tran)
        ElseIf mesfecha = 4 Then
            f_intSQL("UPDATE BSC SET  valor_abril = '" & txtvalor & "', base_mayo = '" & txtvalor1 & "'WHERE datos_sys = '" & codinforme & "' AND ano =" & g_intAñoActual, cn, g_Tran)
        ElseIf mesfecha = 5 Then
            f_intSQL("UPDATE BSC SET  valor_mayo = '" & txtvalor & "', base_junio = '" & txtvalor1 & "'WHERE datos_sys = '" & codinforme & "' AND ano =" & g_intAñoActual, cn, g_Tran)
        ElseIf mesfecha = 6 Then
            f_intSQL("UPDATE BSC SET  valor_junio = '" & txtvalor & "', base_julio = '" & txtvalor1 & "'WHERE datos_sys = '" & codinforme & "' AND ano =" & g_intAñoActual, cn, g_Tran)
        ElseIf mesfecha = 7 Then
            f_intSQL("UPDATE BSC SET  valor_julio = '" & txtvalor & "', base_agosto = '" & txtvalor1 & "'WHERE datos_sys = '" & codinforme & "' AND ano =" & g_intAñoActual, cn, g_Tran)
        ElseIf mesfecha = 8 Then
            f_intSQL("UPDATE BSC SET  valor_agosto = '" & txtvalor & "', base_septiembre = '" & txtvalor1 & "'WHERE datos_sys = '" & codinforme & "' AND ano =" & g_intAñoActual, cn, g_Tran)
        ElseIf mesfecha = 9 Then
            f_intSQL("UPDATE BSC SET  valor_septiembre = '" & txtvalor & "', base_octubre = '" & txtvalor1 & "'WHERE datos_sys = '" & codinforme & "' AND ano =" & g_intAñoActual, cn, g_Tran)
        ElseIf mesfecha = 10 Then
            f_intSQL("UPDATE BSC SET  valor_octubre = '" & txtvalor & "', base_noviembre = '" & txtvalor1 & "'WHERE datos_sys = '" & codinforme & "' AND ano =" & g_intAñoActual, cn, g_Tran)
        ElseIf mesfecha = 11 Then
            f_intSQL("UPDATE BSC SET  valor_noviembre = '" & txtvalor & "', base_diciembre = '" & txtvalor1 & "'WHERE datos_sys = '" & codinforme & "' AND ano =" & g_intAñoActual, cn, g_Tran)
        ElseIf mesfecha = 12 Then
            f_intSQL("UPDATE BSC SET  valor_diciembre = '" & txtvalor & "'WHERE datos_sys = '" & codinforme & "' AND ano =" & g_intAñoActual, cn, g_Tran)

        End If

    End Sub

    ''' <summary>
    ''' Returns False after a message when strFecha falls inside a row of con_periodo_cierre, and
    ''' True when no period covers it. Dates are compared as yyyyMMdd text, so 15 March 2024 is
    ''' tested as '20240315' against fecha_inicial and fecha_final, both bounds inclusive.
    ''' </summary>
    Friend Function f_dblPeriodoCerrado(ByVal strFecha As String, ByVal strCuentaBanco As String) As Boolean
        On Error GoTo L0
        Dim dtaDataTable As DataTable
        Dim bytMes As Integer
        Dim intAño As Integer

        bytMes = Month(CDate(strFecha))
        intAño = Year(CDate(strFecha))


        dtaDataTable = f_dtDataTable("SELECT * FROM " _
                                & "con_periodo_cierre WHERE fecha_inicial <='" & Format(CDate(strFecha), "yyyyMMdd") & "'" _
                                & " AND fecha_final >='" & Format(CDate(strFecha), "yyyyMMdd") & "'", g_strConexion)

        If dtaDataTable.Rows.Count > 0 Then
            MsgBox("No se puede realizar esta operación porque el período se encuentra cerrado.", 64, g_strApp)
            Return False
        Else
            Return True
        End If

' Any error lands here, such as a strFecha that CDate can't read. pg.f_blnError is called, the
' error is cleared, and the function ends with its default False, the same result as a closed
' period.
L0:
        Dim strErrores As String = ""
        Call pg.f_blnError(strErrores)
        Err.Clear()
    End Function

    Friend Sub SelecccionarCambiarCuentaComprobante(ByRef txtCodigo As TextBox, ByVal strFecha As String)
        On Error Resume Next
        With frmSeleccionarCuentaCambiar
            ' The dialog receives the date before it opens; the code round trip through its
            ' g_strEnviar works as in the other pickers.
            .strFecha = strFecha
            .g_strEnviar = txtCodigo.Text
            .ShowDialog()
            txtCodigo.Text = .g_strEnviar
        End With
    End Sub

    Friend Sub SelecccionarComprobanteCambiarCuentaComprobante(ByRef txtCodigo As TextBox, ByVal strCod_Tms As String)
        On Error Resume Next
        With frmCambiarCuentaComprobanteSeleccionar
            ' strCod_Tms is handed to the dialog as strCod_tmc before it opens.
            .strCod_tmc = strCod_Tms
            .g_strEnviar = txtCodigo.Text
            .ShowDialog()
            txtCodigo.Text = .g_strEnviar
        End With
    End Sub

    ''' <summary>
    ''' Maximum is set first and Value is then reset to 0, so the bar is shown empty, ready for a
    ''' run of intMaximun steps.
    ''' </summary>
    Friend Sub ActivaPGB(ByVal xPgb As ToolStripProgressBar, ByVal intMaximun As Integer)
        With xPgb
            .Maximum = intMaximun
            .Value = 0
            .Visible = True
        End With
    End Sub

    ''' <summary>The rows of a query on cn (inside g_Tran while one is open), with its values as @p0, @p1...</summary>
    Friend Function f_dtConsulta(ByVal SQL As String, ByVal ParamArray Valores() As Object) As DataTable
        ' Parameter names follow argument order, so the first extra value binds to @p0, and with
        ' no values the SQL runs unparameterised. AddWithValue infers each SQL type from the .NET
        ' value. Fill opens cn itself if it is closed and closes it again afterwards.
        Dim cmd As New SqlCommand(SQL, cn, g_Tran)
        For i As Integer = 0 To Valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, Valores(i))
        Next
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(cmd)
        da.Fill(dt)
        Return dt
    End Function

    ''' <summary>Runs a statement on cn inside g_Tran, with its values as @p0, @p1...</summary>
    Friend Sub EjecutarSQL(ByVal SQL As String, ByVal ParamArray Valores() As Object)
        Dim cmd As New SqlCommand(SQL, cn, g_Tran)
        For i As Integer = 0 To Valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, Valores(i))
        Next
        ' Unlike Fill, ExecuteNonQuery needs cn to be open already; the affected-row count it
        ' returns is discarded.
        cmd.ExecuteNonQuery()
    End Sub

End Module
