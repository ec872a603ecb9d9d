' Writes the documents for employer payroll contributions: a budget registration header ('RES')
' with its lines, an accounting causation header ('NOM') with paired debit and credit lines, and a
' payment header ('EGR') with its debit and credit lines. Inserts, updates and header lookups run
' on the shared connection cn inside transaction g_Tran, while the presupuesto lookups use
' g_strConexion. Each header takes its number from its type's counter row, adds one, pads it to
' eight digits and writes the counter back. The registration and causation numbers are kept in
' form fields so later lines can point back to them: causation credit lines cite the registration
' and payment debit lines cite the causation. The headers therefore have to be saved in that
' order. Text values are placed in the SQL through f_strLiteral.
Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the 'RES' budget header for one third party and returns its identity, or 0 if the
    ''' identity query gives no row.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Registro(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        Dim strNumeroMovimiento As String = ""
        Dim intIdeRP As Integer
        Dim dtsReg As DataSet = f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp ='RES'", "t", cn, g_Tran)
        If dtsReg.Tables(0).Rows.Count > 0 Then
            ' The stored counter plus one, padded to eight digits: a counter of 41 gives
            ' "00000042". If no 'RES' row exists, the number stays "" and the signature fields
            ' below keep whatever values they had before.
            strNumeroMovimiento = (dtsReg.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0")
            ' The signer names and roles from the movement type are copied into form fields, and
            ' the insert below writes them onto the header.
            m_strFirmaAprueba = dtsReg.Tables(0).Rows(0).Item("firma_aprueba")
            m_strCargoAprueba = dtsReg.Tables(0).Rows(0).Item("cargo_aprueba")
            m_strFirmaRevisa = dtsReg.Tables(0).Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dtsReg.Tables(0).Rows(0).Item("cargo_revisa")
            m_strFirmaElabora = dtsReg.Tables(0).Rows(0).Item("firma_elabora")
            m_strCargoElabora = dtsReg.Tables(0).Rows(0).Item("cargo_elabora")
        End If
        ' Kept for f_IntGuardar_Detalle_Causacion, whose credit line uses this number as num_afe
        ' and num_reg.
        m_strNumeroRegistro = strNumeroMovimiento

        ' Debit and credit both get dblValor. Str always writes a period as the decimal separator
        ' and puts a leading space before non-negative values, so 1500.5 becomes " 1500.5". Both
        ' dates come from txtFechaDisponibilidad, and CDate throws if that text is not a date. The
        ' header cites the availability number held in m_strNumeroDisponibilidad.
        f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES('" & strNumeroMovimiento & "','" & Format(CDate(txtFechaDisponibilidad.Text), "yyyyMMdd") & "','RES','DIS','" & Format(CDate(txtFechaDisponibilidad.Text), "yyyyMMdd") & "','" & f_strLiteral(m_strNumeroDisponibilidad) & "','" & f_strLiteral(strCodigoTercero) & "','" & "','" & "','" & f_strLiteral(strDescripcion) & "','" & Str(dblValor) & "','" & Str(dblValor) & "','" & "','S','" & f_strLiteral(m_strFirmaAprueba) & "','" & f_strLiteral(m_strCargoAprueba) & "','" & f_strLiteral(m_strFirmaRevisa) & "','" & f_strLiteral(m_strCargoRevisa) & "','" & f_strLiteral(m_strFirmaElabora) & "','" & f_strLiteral(m_strCargoElabora) & "')", cn, g_Tran)
        ' @@identity is read on the same connection and transaction right after the insert, so it
        ' gives the id generated for this header.
        Dim dtsIdeUltimoRegistro As DataSet = f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        If dtsIdeUltimoRegistro.Tables(0).Rows.Count > 0 Then
            intIdeRP = dtsIdeUltimoRegistro.Tables(0).Rows(0).Item("ide_encabezado")
        End If
        ' The counter is written back inside the same transaction, so the number only stays used
        ' if the caller commits.
        f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroMovimiento & "' WHERE cod_tmp ='RES'", cn, g_Tran)
        Return intIdeRP
    End Function
    ''' <summary>
    ''' Adds one debit line to a 'RES' header and returns the new line's identity, or 0 if the
    ''' identity query gives no row.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Registro(ByVal intIdeRegistro As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
        Dim intIdePre As Integer
        ' Reads the account's cod_equivalente for budget year g_intAño through g_strConexion,
        ' outside g_Tran.
        Dim dtt As DataTable = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoCuenta) & "'", g_strConexion)
        ' The account must exist in presupuesto for that year, because Rows(0) throws on an empty
        ' table and the insert is then never run. The credit is always 0.
        f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" & intIdeRegistro & "','" & intItem & "','" & f_strLiteral(strCodigoCuenta) & "','" & dtt.Rows(0).Item("cod_equivalente") & "','" & f_strLiteral(strNombreCuenta) & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)
        Dim dts As DataSet = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If dts.Tables(0).Rows.Count > 0 Then
            intIdePre = dts.Tables(0).Rows(0).Item("ide_detalle")
        End If
        dsCerrar(dts)
        dtCerrar(dtt)
        Return intIdePre
    End Function

    ''' <summary>
    ''' Creates the 'NOM' accounting header for the working year g_intAñoTrabajo and returns its
    ''' id_enc, or 0 if the read-back finds nothing.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Causacion(ByVal strCodigoTercero As String, ByVal strDescripcion As String) As Integer
        Dim strNumeroMovimiento As String = ""
        Dim intIdeCON As Integer
        Dim dtsTmc As DataSet = f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='NOM' and anno = " & g_intAñoTrabajo & " ", "t", cn, g_Tran)
        If dtsTmc.Tables(0).Rows.Count > 0 Then
            ' Same numbering as the registration: con_tmc 7 becomes "00000008".
            strNumeroMovimiento = (dtsTmc.Tables(0).Rows(0).Item("con_tmc") + 1).ToString.PadLeft(8, "0")
        End If
        ' Kept for the payment debit lines, which cite it as num_afe with cod_afe 'NOM'.
        m_strNumeroCausacion = strNumeroMovimiento
        Dim strIdeEncabezado As String = f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran)
        ' id_tmc comes from the same counter row, so a missing 'NOM' row for the year makes
        ' Rows(0) throw here. Entry date and document date are both taken from txtFechaCausacion.
        f_intSQL("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, id_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc) VALUES('" & strIdeEncabezado & "','" & strNumeroMovimiento & "','" & "NOM" & "','" & dtsTmc.Tables(0).Rows(0).Item("id_tmc") & "','" & Format(CDate(txtFechaCausacion.Text), "yyyyMMdd") & "','" & f_strLiteral(strCodigoTercero) & "','" & f_strLiteral(strDescripcion) & "','" & "','" & Format(CDate(txtFechaCausacion.Text), "yyyyMMdd") & "','" & "" & "','" & "" & "')", cn, g_Tran)
        f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strNumeroMovimiento & "' WHERE cod_tmc ='NOM' and anno = " & g_intAñoTrabajo & " ", cn, g_Tran)
        ' The id came from f_strMaximoMas1, not an identity, so it is read back using the id and
        ' document number just assigned.
        Dim dtsIdeUltimoRegistro As DataSet = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND Num_Enc ='" & strNumeroMovimiento & "' AND id_Enc ='" & strIdeEncabezado & "'", "t", cn, g_Tran)
        If dtsIdeUltimoRegistro.Tables(0).Rows.Count > 0 Then
            intIdeCON = dtsIdeUltimoRegistro.Tables(0).Rows(0).Item("id_enc")
        End If
        Return intIdeCON
    End Function

    ''' <summary>
    ''' Writes a balanced pair of lines for one concept on a causation header: a debit on the
    ''' expense account and a credit that carries the budget link. Both lines share intItem.
    ''' </summary>
    Private Function f_IntGuardar_Detalle_Causacion(ByVal intIdeCausacion As Integer, ByVal strCodigoDebito As String, ByVal strNombreDebito As String, ByVal strCodigoCredito As String, ByVal strNombreCredito As String, ByVal strCodigoDebitoniif As String, ByVal strNombreDebitoniif As String, ByVal strCodigoCreditoniif As String, ByVal strNombreCreditoniif As String, ByVal strCodigoPresupuesto As String, ByVal intItem As Integer, ByVal dblValorCausacion As Double, ByVal strDescripcion As String) As Integer
        Dim intIdeCON As Integer
        Dim strCodigoTercero As String
        ' The third party is taken from the header, so every line carries the header's cod_ter. If
        ' the header is not found, it stays Nothing and f_strLiteral turns it into "".
        Dim dtsIdeCausacion As DataSet = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        If dtsIdeCausacion.Tables(0).Rows.Count > 0 Then
            strCodigoTercero = dtsIdeCausacion.Tables(0).Rows(0).Item("cod_ter")
        End If

        Dim dttPre As DataTable = f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoPresupuesto) & "'", g_strConexion)

        ' The debit line. The description is followed directly by the upper-cased month name of
        ' m_bytMesFinalPeriodo, with no separator, in the current culture's language. A separate
        ' f_strMaximoMas1 call supplies each line's ide_det.
        f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeCausacion & "','" & f_strLiteral(strCodigoTercero) & "','" & intItem & "','" & f_strLiteral(strCodigoDebito) & "','" & f_strLiteral(strNombreDebito) & "','" & f_strLiteral(strCodigoDebitoniif) & "','" & f_strLiteral(strNombreDebitoniif) & "','" & f_strLiteral(strDescripcion) & UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','" & "0" & "','" & "','" & "','" & "','" & Str(0) & "','" & Str(0) & "','" & "" & "','N');", cn, g_Tran)
        ' The credit line. It points to the registration through cod_afe 'RES' and num_afe
        ' m_strNumeroRegistro, and records the value as deb_pre against strCodigoPresupuesto. The
        ' registration header must therefore have been saved earlier in the same run.
        f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeCausacion & "','" & f_strLiteral(strCodigoTercero) & "','" & intItem & "','" & f_strLiteral(strCodigoCredito) & "','" & f_strLiteral(strNombreCredito) & "','" & f_strLiteral(strCodigoCreditoniif) & "','" & f_strLiteral(strNombreCreditoniif) & "','" & f_strLiteral(strDescripcion) & UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & Str(0) & "','" & Str(dblValorCausacion) & "','" & "0" & "','" & "RES" & "','" & m_strNumeroRegistro & "','" & f_strLiteral(strCodigoPresupuesto) & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','" & m_strNumeroRegistro & "','N');", cn, g_Tran)

        ' Returns the ide_det of the first row this query yields for the header. With no ORDER BY,
        ' which row comes first is left to the database.
        Dim dtsIdeDesCausacion As DataSet = f_dsDataSet("SELECT * FROM CON_detalle_MOVIMIENTO WHERE id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        If dtsIdeDesCausacion.Tables(0).Rows.Count > 0 Then
            intIdeCON = dtsIdeDesCausacion.Tables(0).Rows(0).Item("ide_det")
        End If

        dtCerrar(dttPre)
        dsCerrar(dtsIdeDesCausacion)

        Return intIdeCON
    End Function

    ''' <summary>
    ''' Creates the 'EGR' payment header and returns its id_enc, or 0 if the read-back finds
    ''' nothing. Unlike the other headers, its number is not kept in a form field.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Egreso(ByVal strCodigoTercero As String, ByVal strNumeroCheque As String, ByVal strDescripcion As String) As Integer
        Dim intIdeEgreso As Integer
        Dim strNumeroMovimiento As String = ""
        Dim dtsTmc As DataSet = f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='EGR' and anno = " & g_intAñoTrabajo & " ", "t", cn, g_Tran)
        If dtsTmc.Tables(0).Rows.Count > 0 Then
            strNumeroMovimiento = (dtsTmc.Tables(0).Rows(0).Item("con_tmc") + 1).ToString.PadLeft(8, "0")
        End If
        Dim strIdeEncabezado As String = f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran)
        ' The cheque number goes into num_doc. Both dates come from txtFechaEgreso, and a missing
        ' 'EGR' counter row for the year makes Rows(0) throw.
        f_intSQL("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, id_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc) VALUES('" & strIdeEncabezado & "','" & strNumeroMovimiento & "','" & "EGR" & "','" & dtsTmc.Tables(0).Rows(0).Item("id_tmc") & "','" & Format(CDate(txtFechaEgreso.Text), "yyyyMMdd") & "','" & f_strLiteral(strCodigoTercero) & "','" & f_strLiteral(strDescripcion) & "','" & f_strLiteral(strNumeroCheque) & "','" & Format(CDate(txtFechaEgreso.Text), "yyyyMMdd") & "','" & "" & "','" & "" & "')", cn, g_Tran)
        f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strNumeroMovimiento & "' WHERE cod_tmc ='EGR' and anno = " & g_intAñoTrabajo & " ", cn, g_Tran)

        ' The id is read back by id and document number, as for the causation header.
        Dim dtsIdeUltimoRegistro As DataSet = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'EGR ' AND Num_Enc ='" & strNumeroMovimiento & "' AND id_Enc ='" & strIdeEncabezado & "'", "t", cn, g_Tran)
        If dtsIdeUltimoRegistro.Tables(0).Rows.Count > 0 Then
            intIdeEgreso = dtsIdeUltimoRegistro.Tables(0).Rows(0).Item("id_enc")
        End If
        Return intIdeEgreso
    End Function

    ''' <summary>
    ''' Writes the employer-side debit line of a payment. It links to the causation through cod_afe
    ''' 'NOM' and num_afe m_strNumeroCausacion and charges the value as deb_pre to
    ''' strCodigoPresupuesto, so the causation header must already be saved.
    ''' </summary>
    Private Sub Guardar_Detalle_Debito_Egreso_Patrono(ByVal intIdeEgreso As Integer, ByVal strCodigoDebito As String, ByVal strNombreDebito As String, ByVal strCodigoDebitoniif As String, ByVal strNombreDebitoniif As String, ByVal strCodigoPresupuesto As String, ByVal intItem As Integer, ByVal dblValorEgreso As Double, ByVal strDescripcion As String)
        Dim strCodigoTercero As String
        Dim dtsIdeEgreso As DataSet = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'EGR ' AND id_Enc ='" & intIdeEgreso & "'", "t", cn, g_Tran)
        If dtsIdeEgreso.Tables(0).Rows.Count > 0 Then
            strCodigoTercero = dtsIdeEgreso.Tables(0).Rows(0).Item("cod_ter")
        End If
        Dim dttPre As DataTable = f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoPresupuesto) & "'", g_strConexion)
        ' num_reg is left empty here, whereas the causation credit line fills it with the
        ' registration number.
        f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeEgreso & "','" & f_strLiteral(strCodigoTercero) & "','" & intItem & "','" & f_strLiteral(strCodigoDebito) & "','" & f_strLiteral(strNombreDebito) & "','" & f_strLiteral(strCodigoDebitoniif) & "','" & f_strLiteral(strNombreDebitoniif) & "','" & f_strLiteral(strDescripcion) & UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & Str(dblValorEgreso) & "','" & Str(0) & "','" & "0" & "','" & "NOM" & "','" & m_strNumeroCausacion & "','" & f_strLiteral(strCodigoPresupuesto) & "','" & Str(dblValorEgreso) & "','" & Str(0) & "','" & "" & "','N');", cn, g_Tran)
        dtCerrar(dttPre)
    End Sub

    ''' <summary>
    ''' Writes the same debit line as the employer variant, with the same causation link and budget
    ''' fields, but without the presupuesto lookup.
    ''' </summary>
    Private Sub Guardar_Detalle_Debito_Egreso_Empleado(ByVal intIdeEgreso As Integer, ByVal strCodigoDebito As String, ByVal strNombreDebito As String, ByVal strCodigoDebitoniif As String, ByVal strNombreDebitoniif As String, ByVal strCodigoPresupuesto As String, ByVal intItem As Integer, ByVal dblValorEgreso As Double, ByVal strDescripcion As String)
        Dim strCodigoTercero As String
        Dim dtsIdeEgreso As DataSet = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'EGR ' AND id_Enc ='" & intIdeEgreso & "'", "t", cn, g_Tran)
        If dtsIdeEgreso.Tables(0).Rows.Count > 0 Then
            strCodigoTercero = dtsIdeEgreso.Tables(0).Rows(0).Item("cod_ter")
        End If
        f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeEgreso & "','" & f_strLiteral(strCodigoTercero) & "','" & intItem & "','" & f_strLiteral(strCodigoDebito) & "','" & f_strLiteral(strNombreDebito) & "','" & f_strLiteral(strCodigoDebitoniif) & "','" & f_strLiteral(strNombreDebitoniif) & "','" & f_strLiteral(strDescripcion) & UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & Str(dblValorEgreso) & "','" & Str(0) & "','" & "0" & "','" & "NOM" & "','" & m_strNumeroCausacion & "','" & f_strLiteral(strCodigoPresupuesto) & "','" & Str(dblValorEgreso) & "','" & Str(0) & "','" & "" & "','N');", cn, g_Tran)
    End Sub

    ''' <summary>
    ''' Writes the balancing credit line of a payment, normally on the paying account. It has no
    ''' affected document and no budget values.
    ''' </summary>
    Private Sub Guardar_Detalle_Credito_Egreso(ByVal intIdeEgreso As Integer, ByVal strCodigoCredito As String, ByVal strNombreCredito As String, ByVal strCodigoCreditoniif As String, ByVal strNombreCreditoniif As String, ByVal intItem As Integer, ByVal dblValorEgreso As Double, ByVal strDescripcion As String)
        Dim strCodigoTercero As String
        Dim dtsIdeEgreso As DataSet = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'EGR ' AND id_Enc ='" & intIdeEgreso & "'", "t", cn, g_Tran)
        If dtsIdeEgreso.Tables(0).Rows.Count > 0 Then
            strCodigoTercero = dtsIdeEgreso.Tables(0).Rows(0).Item("cod_ter")
        End If
        f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue,cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeEgreso & "','" & f_strLiteral(strCodigoTercero) & "','" & intItem & "','" & f_strLiteral(strCodigoCredito) & "','" & f_strLiteral(strNombreCredito) & "','" & f_strLiteral(strCodigoCreditoniif) & "','" & f_strLiteral(strNombreCreditoniif) & "','" & f_strLiteral(strDescripcion) & UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & Str(0) & "','" & Str(dblValorEgreso) & "','" & "0" & "','" & "','" & "','" & "','" & Str(0) & "','" & Str(0) & "','" & "" & "','N');", cn, g_Tran)
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, so A'B becomes
    ''' A''B. Nothing becomes an empty string.
    ''' </summary>
    Private Function f_strLiteral(ByVal strValor As String) As String
        If strValor Is Nothing Then Return ""
        Return strValor.Replace("'", "''")
    End Function

End Class
