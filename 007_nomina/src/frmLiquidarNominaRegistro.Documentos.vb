' Writes the budget and accounting documents that a payroll liquidation produces, and also holds
' the form's input check and load setup. Each header method takes the next number from a per-type
' counter row, inserts the header, stores that number back as the counter and returns the new
' header id. The matching detail methods take that id as id_enc. Headers must be saved first: the
' RES header sets m_strNumeroRegistro for the causation credit line, and the COM header sets
' m_strNumeroCausacion, which both egress detail lines write as num_afe. Only the RES and COM
' headers refresh the shared signature fields.
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one debit line to the availability document whose header id is ideDisponibilidad and
    ''' returns the new line's id. The amount goes to deb_det with cre_det at zero, and the budget
    ''' equivalent code is copied from the presupuesto row for the same account in year g_intAño.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Disponibilidad(ideDisponibilidad As Integer, _
                                                         strCodigoCuenta As String, _
                                                         strNombreCuenta As String, _
                                                         intItem As Integer, _
                                                         dblValorDisponibilidad As Double) As Integer
        Dim dtbEquivalente As DataTable
        Dim dtsDetalleDisponibilidad As DataSet
        Dim intIdeDisponibilidad As Integer

        ' This lookup passes g_strConexion instead of cn and g_Tran like the writes do. A matching
        ' presupuesto row is a precondition: with none, Rows(0) in the insert throws before this
        ' line is written.
        dtbEquivalente = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoCuenta) & "'", g_strConexion)

        ' Str writes the amount with a period as decimal separator whatever the culture, and puts
        ' a leading space before non-negative values, so 1500.5 becomes " 1500.5".
        SqlS.f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" & ideDisponibilidad & "','" & intItem & "','" & f_strLiteral(strCodigoCuenta) & "','" & f_strLiteral(dtbEquivalente.Rows(0)("cod_equivalente")) & "','" & f_strLiteral(strNombreCuenta) & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)

        ' @@identity returns the last identity value made in the session, here the line just
        ' inserted. If no row comes back, the method returns 0.
        dtsDetalleDisponibilidad = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If dtsDetalleDisponibilidad.Tables(0).Rows.Count > 0 Then
            intIdeDisponibilidad = dtsDetalleDisponibilidad.Tables(0).Rows(0)("ide_detalle")
        End If
        dsCerrar(dtsDetalleDisponibilidad)
        dtCerrar(dtbEquivalente)

        Return intIdeDisponibilidad
    End Function

    ''' <summary>
    ''' Creates the RES budget document header for one third party and returns its id. deb_enc and
    ''' cre_enc both receive dblValor and com_reg is 'S'. The header points to the availability
    ''' document through cod_afe 'DIS' and num_afe m_strNumeroDisponibilidad, so that member must
    ''' already hold its number.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Registro(strCodigoTercero As String, dblValor As Double, strDescripcion As String) As Integer
        Dim strNumeroRegistro As String = ""
        Dim dtsContador As DataSet
        Dim dtsEncabezado As DataSet
        Dim intIdeEncabezado As Integer

        dtsContador = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp ='RES'", "t", cn, g_Tran)
        If dtsContador.Tables(0).Rows.Count > 0 Then
            ' The next number is the stored counter plus one, padded to eight digits: a con_tmp of
            ' 41 gives "00000042". If no RES row exists, the number stays empty and the signature
            ' fields keep whatever values an earlier call left.
            strNumeroRegistro = (dtsContador.Tables(0).Rows(0)("con_tmp") + 1).ToString.PadLeft(8, "0")
            m_strFirmaAprueba = dtsContador.Tables(0).Rows(0)("firma_aprueba")
            m_strCargoAprueba = dtsContador.Tables(0).Rows(0)("cargo_aprueba")
            m_strFirmaRevisa = dtsContador.Tables(0).Rows(0)("firma_revisa")
            m_strCargoRevisa = dtsContador.Tables(0).Rows(0)("cargo_revisa")
            m_strFirmaElabora = dtsContador.Tables(0).Rows(0)("firma_elabora")
            m_strCargoElabora = dtsContador.Tables(0).Rows(0)("cargo_elabora")
        End If
        ' Kept in a member because f_IntGuardar_Detalle_Causacion writes it as num_afe and num_reg
        ' on its credit line.
        m_strNumeroRegistro = strNumeroRegistro

        SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES(" & _
                      "'" & strNumeroRegistro & "'," & _
                      "'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'," & _
                      "'" & "RES" & "'," & _
                      "'" & "DIS" & "'," & _
                      "'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'," & _
                      "'" & f_strLiteral(m_strNumeroDisponibilidad) & "'," & _
                      "'" & f_strLiteral(strCodigoTercero) & "'," & _
                      "'" & "" & "'," & _
                      "'" & "" & "'," & _
                      "'" & f_strLiteral(strDescripcion & UCase(MonthName(CInt(m_bytMesFinalPeriodo)))) & "'," & _
                      "'" & Str(dblValor) & "'," & _
                      "'" & Str(dblValor) & "'," & _
                      "'" & "" & "'," & _
                      "'" & "S" & "'," & _
                      "'" & f_strLiteral(m_strFirmaAprueba) & "','" & f_strLiteral(m_strCargoAprueba) & "','" & _
                      f_strLiteral(m_strFirmaRevisa) & "','" & f_strLiteral(m_strCargoRevisa) & "','" & _
                      f_strLiteral(m_strFirmaElabora) & "','" & f_strLiteral(m_strCargoElabora) & "')", cn, g_Tran)

        ' Returns 0 when the identity query brings back no row.
        dtsEncabezado = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        If dtsEncabezado.Tables(0).Rows.Count > 0 Then
            intIdeEncabezado = dtsEncabezado.Tables(0).Rows(0)("ide_encabezado")
        End If
        ' Stores the padded number back as the counter, so the next RES header follows it:
        ' 00000042 stored here leads to 00000043 next time.
        SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroRegistro & "' WHERE cod_tmp ='RES'", cn, g_Tran)

        Return intIdeEncabezado
    End Function

    ''' <summary>
    ''' Same insert as f_intGuardar_Detalle_Disponibilidad, but under a RES header id. It writes a
    ''' debit line with cre_det 0 and the year's budget equivalent code, and returns the new line's
    ''' id or 0.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Registro(intIdeRegistro As Integer, _
                                                   strCodigoCuenta As String, _
                                                   strNombreCuenta As String, _
                                                   intItem As Integer, _
                                                   dblValorDisponibilidad As Double) As Integer
        Dim dtbEquivalente As DataTable
        Dim dtsDetalleRegistro As DataSet
        Dim intIdeRegistroDetalle As Integer

        dtbEquivalente = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoCuenta) & "'", g_strConexion)

        SqlS.f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" & intIdeRegistro & "','" & intItem & "','" & f_strLiteral(strCodigoCuenta) & "','" & f_strLiteral(dtbEquivalente.Rows(0)("cod_equivalente")) & "','" & f_strLiteral(strNombreCuenta) & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)

        dtsDetalleRegistro = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If dtsDetalleRegistro.Tables(0).Rows.Count > 0 Then
            intIdeRegistroDetalle = dtsDetalleRegistro.Tables(0).Rows(0)("ide_detalle")
        End If
        dsCerrar(dtsDetalleRegistro)
        dtCerrar(dtbEquivalente)

        Return intIdeRegistroDetalle
    End Function

    ''' <summary>
    ''' Creates the COM accounting header and returns its id. num_doc, cod_ret and obs_enc are left
    ''' empty, and fec_doc repeats the form date used for fec_enc.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Causacion(strCodigoTercero As String, strDescripcion As String) As Integer
        Dim strNumeroCausacion As String = ""
        Dim dtsContador As DataSet
        Dim dtsEncabezado As DataSet
        Dim intIdeEncabezado As Integer

        dtsContador = SqlS.f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='COM'", "t", cn, g_Tran)
        If dtsContador.Tables(0).Rows.Count > 0 Then
            ' Numbering works as in the RES header: con_tmc plus one, padded with leading zeros to
            ' eight digits. The signature fields are overwritten with the COM row's values and
            ' reused by the insert below.
            strNumeroCausacion = (dtsContador.Tables(0).Rows(0)("con_tmc") + 1).ToString.PadLeft(8, "0")
            m_strFirmaAprueba = dtsContador.Tables(0).Rows(0)("firma_aprueba")
            m_strCargoAprueba = dtsContador.Tables(0).Rows(0)("cargo_aprueba")
            m_strFirmaRevisa = dtsContador.Tables(0).Rows(0)("firma_revisa")
            m_strCargoRevisa = dtsContador.Tables(0).Rows(0)("cargo_revisa")
            m_strFirmaElabora = dtsContador.Tables(0).Rows(0)("firma_elabora")
            m_strCargoElabora = dtsContador.Tables(0).Rows(0)("cargo_elabora")
        End If
        ' Both egress detail methods write this number as num_afe, so this header has to be saved
        ' before them.
        m_strNumeroCausacion = strNumeroCausacion

        SqlS.f_intSQL("INSERT INTO con_encabezado_movimiento (num_enc, cod_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES('" & strNumeroCausacion & "','COM','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & f_strLiteral(strCodigoTercero) & "','" & f_strLiteral(strDescripcion & UCase(MonthName(CInt(m_bytMesFinalPeriodo)))) & "','" & "" & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & "" & "','" & "" & "','" & f_strLiteral(m_strFirmaAprueba) & "','" & f_strLiteral(m_strCargoAprueba) & "','" & f_strLiteral(m_strFirmaRevisa) & "','" & f_strLiteral(m_strCargoRevisa) & "','" & f_strLiteral(m_strFirmaElabora) & "','" & f_strLiteral(m_strCargoElabora) & "')", cn, g_Tran)
        ' The stored counter becomes the number just used, so the next COM header gets the one
        ' after it.
        SqlS.f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strNumeroCausacion & "' WHERE cod_tmc ='COM'", cn, g_Tran)

        dtsEncabezado = SqlS.f_dsDataSet("SELECT @@identity AS ide_causacion", "t", cn, g_Tran)
        If dtsEncabezado.Tables(0).Rows.Count > 0 Then
            intIdeEncabezado = dtsEncabezado.Tables(0).Rows(0)("ide_causacion")
        End If

        Return intIdeEncabezado
    End Function

    ''' <summary>
    ''' Writes a pair of lines with the same item number under the COM header: a debit on
    ''' strCodigoDebito and a credit on strCodigoCredito, each for dblValorCausacion. Only the
    ''' credit line carries budget data.
    ''' </summary>
    Private Function f_IntGuardar_Detalle_Causacion(intIdeCausacion As Integer, _
                                                    strCodigoDebito As String, _
                                                    strNombreDebito As String, _
                                                    strCodigoCredito As String, _
                                                    strNombreCredito As String, _
                                                    strCodigoPresupuesto As String, _
                                                    intItem As Integer, _
                                                    dblValorCausacion As Double, _
                                                    strDescripcion As String) As Integer
        Dim dtbEquivalente As DataTable
        Dim dtsDetalleCausacion As DataSet
        Dim intIdeCausacionDetalle As Integer

        ' The budget equivalent is looked up by strCodigoPresupuesto, not by either accounting
        ' account, and must exist for year g_intAño.
        dtbEquivalente = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoPresupuesto) & "'", g_strConexion)

        ' Debit line: deb_det holds the amount. cre_det and both budget amounts are zero, and the
        ' link and budget code fields are empty.
        SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (id_enc, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, cod_equivalente, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & intIdeCausacion & "','" & intItem & "','" & f_strLiteral(strCodigoDebito) & "','" & f_strLiteral(strNombreDebito) & "','" & f_strLiteral(strDescripcion & UCase(MonthName(CInt(m_bytMesFinalPeriodo)))) & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','" & 0 & "','" & "','" & "','" & "','" & "','" & Str(0) & "','" & Str(0) & "','" & "','" & "N" & "');", cn, g_Tran)
        ' Credit line: cre_det holds the amount and deb_pre repeats it. cod_afe 'RES' with
        ' m_strNumeroRegistro in num_afe and num_reg refers to the RES document. For 2000, this
        ' line gets cre_det 2000 and deb_pre 2000, while the debit line gets deb_det 2000.
        SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (id_enc, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, cod_equivalente, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & intIdeCausacion & "','" & intItem & "','" & f_strLiteral(strCodigoCredito) & "','" & f_strLiteral(strNombreCredito) & "','" & f_strLiteral(strDescripcion & UCase(MonthName(CInt(m_bytMesFinalPeriodo)))) & "','" & Str(0) & "','" & Str(dblValorCausacion) & "','" & 0 & "','" & "RES" & "','" & f_strLiteral(m_strNumeroRegistro) & "','" & f_strLiteral(strCodigoPresupuesto) & "','" & f_strLiteral(dtbEquivalente.Rows(0)("cod_equivalente")) & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','" & f_strLiteral(m_strNumeroRegistro) & "','" & "N" & "');", cn, g_Tran)

        ' Two inserts ran, so @@identity gives the credit line's id, and that is the value
        ' returned.
        dtsDetalleCausacion = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If dtsDetalleCausacion.Tables(0).Rows.Count > 0 Then
            intIdeCausacionDetalle = dtsDetalleCausacion.Tables(0).Rows(0)("ide_detalle")
        End If
        dtCerrar(dtbEquivalente)
        dsCerrar(dtsDetalleCausacion)

        Return intIdeCausacionDetalle
    End Function

    ''' <summary>
    ''' Creates the NOM egress header for the working year g_intAñoTrabajo and returns its id, with
    ''' strNumeroCheque in num_doc. It refreshes no signature fields and leaves m_strNumeroCausacion
    ''' unchanged.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Egreso(strCodigoTercero As String, strNumeroCheque As String, strDescripcion As String) As Integer
        Dim strNumeroCausacion As String = ""
        Dim dtsContador As DataSet
        Dim dtsEncabezado As DataSet
        Dim intIdeEncabezado As Integer

        ' Unlike the RES and COM counters, the NOM counter row is chosen per year through anno,
        ' and its id_tmc is copied into the header.
        dtsContador = SqlS.f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='NOM' and anno = " & g_intAñoTrabajo & " ", "t", cn, g_Tran)
        If dtsContador.Tables(0).Rows.Count > 0 Then
            strNumeroCausacion = (dtsContador.Tables(0).Rows(0)("con_tmc") + 1).ToString.PadLeft(8, "0")
        End If
        ' id_enc is supplied by SqlS.f_strMaximoMas1. The description is stored as given, without
        ' the month name that the other headers append.
        SqlS.f_intSQL("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, id_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc) VALUES('" & SqlS.f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" & strNumeroCausacion & "','NOM','" & dtsContador.Tables(0).Rows(0)("id_tmc") & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & f_strLiteral(strCodigoTercero) & "','" & f_strLiteral(strDescripcion) & "','" & f_strLiteral(strNumeroCheque) & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & "" & "','" & "" & "')", cn, g_Tran)
        ' Stores the number just used, so the next NOM header for the same year gets the following
        ' one.
        SqlS.f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strNumeroCausacion & "' WHERE cod_tmc ='NOM' and anno = " & g_intAñoTrabajo & " ", cn, g_Tran)

        ' The new id is found by type, the working year's id_tmc and the number just written, not
        ' read back from the insert.
        dtsEncabezado = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_tmc ='" & dtsContador.Tables(0).Rows(0)("id_tmc") & "' AND Num_Enc ='" & strNumeroCausacion & "'", "t", cn, g_Tran)
        ' If the lookup finds nothing, 0 is returned.
        If dtsEncabezado.Tables(0).Rows.Count > 0 Then
            intIdeEncabezado = dtsEncabezado.Tables(0).Rows(0)("id_enc")
        End If

        Return intIdeEncabezado
    End Function

    ''' <summary>
    ''' Adds the debit line of an egress. The amount goes to deb_det and deb_pre, with
    ''' strCodigoPresupuesto as cod_pre, cod_afe 'NOM' and m_strNumeroCausacion as num_afe. Both the
    ''' local and NIIF account pairs are stored, and cod_centro_costo comes from the centrocosto
    ''' member.
    ''' </summary>
    Private Sub Guardar_Detalle_Debito_Egreso(intIdeEgreso As Integer, _
                                              strCodigoDebito As String, _
                                              strNombreDebito As String, _
                                              strCodigoDebitoniif As String, _
                                              strNombreDebitoniif As String, _
                                              strCodigoPresupuesto As String, _
                                              intItem As Integer, _
                                              dblValorEgreso As Double, _
                                              strDescripcion As String)
        Dim strCodigoTercero As String
        Dim dtsEncabezado As DataSet
        Dim dtbEquivalente As DataTable

        ' The third party code is copied from the header so that every line carries it. The header
        ' is found by the id that f_intGuardar_Encabezado_Egreso returned.
        dtsEncabezado = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeEgreso & "'", "t", cn, g_Tran)
        If dtsEncabezado.Tables(0).Rows.Count > 0 Then
            strCodigoTercero = dtsEncabezado.Tables(0).Rows(0)("cod_ter")
        End If

        dtbEquivalente = SqlS.f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoPresupuesto) & "'", g_strConexion)
        ' ide_det is supplied by SqlS.f_strMaximoMas1, called once for each line right inside its
        ' own insert.
        SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg,cod_centro_costo, reg_det) VALUES('" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeEgreso & "','" & f_strLiteral(strCodigoTercero) & "','" & intItem & "','" & f_strLiteral(strCodigoDebito) & "','" & f_strLiteral(strNombreDebito) & "','" & f_strLiteral(strCodigoDebitoniif) & "','" & f_strLiteral(strNombreDebitoniif) & "','" & f_strLiteral(strDescripcion & UCase(MonthName(CInt(m_bytMesFinalPeriodo)))) & "','" & Str(dblValorEgreso) & "','" & Str(0) & "','" & 0 & "','NOM','" & f_strLiteral(m_strNumeroCausacion) & "','" & f_strLiteral(strCodigoPresupuesto) & "','" & Str(dblValorEgreso) & "','" & Str(0) & "','" & "','" & f_strLiteral(centrocosto) & "','" & "N" & "');", cn, g_Tran)
        dtCerrar(dtbEquivalente)
    End Sub

    ''' <summary>
    ''' Credit counterpart of Guardar_Detalle_Debito_Egreso. The amount goes to cre_det; deb_det and
    ''' both budget amounts are zero and cod_pre is empty. cod_afe 'NOM', num_afe, the third party
    ''' and the cost centre are written as on the debit line. Calling both with 900 gives deb_det
    ''' 900 on one line and cre_det 900 on the other.
    ''' </summary>
    Private Sub Guardar_Detalle_Credito_Egreso(intIdeEgreso As Integer, _
                                               strCodigoCredito As String, _
                                               strNombreCredito As String, _
                                               strCodigoCreditoniif As String, _
                                               strNombreCreditoniif As String, _
                                               intItem As Integer, _
                                               dblValorEgreso As Double, _
                                               strDescripcion As String)
        Dim strCodigoTercero As String
        Dim dtsEncabezado As DataSet

        dtsEncabezado = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeEgreso & "'", "t", cn, g_Tran)
        If dtsEncabezado.Tables(0).Rows.Count > 0 Then
            strCodigoTercero = dtsEncabezado.Tables(0).Rows(0)("cod_ter")
        End If

        SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, cod_centro_costo, reg_det) VALUES('" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeEgreso & "','" & f_strLiteral(strCodigoTercero) & "','" & intItem & "','" & f_strLiteral(strCodigoCredito) & "','" & f_strLiteral(strNombreCredito) & "','" & f_strLiteral(strCodigoCreditoniif) & "','" & f_strLiteral(strNombreCreditoniif) & "','" & f_strLiteral(strDescripcion & UCase(MonthName(CInt(m_bytMesFinalPeriodo)))) & "','" & Str(0) & "','" & Str(dblValorEgreso) & "','" & 0 & "','" & "NOM" & "','" & f_strLiteral(m_strNumeroCausacion) & "','" & "" & "','" & Str(0) & "','" & Str(0) & "','" & "" & "','" & f_strLiteral(centrocosto) & "','" & "N" & "');", cn, g_Tran)
    End Sub

    ''' <summary>
    ''' Checks the section, then the period, then the date. Only the first failing check shows its
    ''' message and moves focus to its control, and True comes back only when all three pass.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim blnDatosCorrectos As Boolean

        If cboSeccion.Text = "" Then
            MsgBox("debe seleccionar la sección.", vbInformation, My.Application.Info.ProductName)
            cboSeccion.Focus()
        ElseIf cboPeriodo.Text = "" Then
            MsgBox("debe seleccionar el periodo.", vbInformation, My.Application.Info.ProductName)
            cboPeriodo.Focus()
        ElseIf Not IsDate(mskFechaNomina.Text) Then
            MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", vbInformation, My.Application.Info.ProductName)
            mskFechaNomina.Focus()
        Else
            blnDatosCorrectos = True
        End If

        Return blnDatosCorrectos
    End Function

    ''' <summary>
    ''' Turns any value into text for the SQL strings, doubling each single quote so a value like
    ''' a'b is written as a''b. Nothing and DBNull become an empty string.
    ''' </summary>
    Private Shared Function f_strLiteral(valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Releases the form's resources as soon as it has closed.
    ''' </summary>
    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Public Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Errors while assigning the images are ignored, so a missing resource cannot stop the
        ' form from loading. On Error GoTo 0 then restores normal error raising for the grid
        ' setup.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnGenerar.Image = My.Resources.Recursos.aceptar16
        btnExportar.Image = My.Resources.Recursos.exportar16
        On Error GoTo 0

        ' The key columns stay in the grid but hidden, so each row still holds cod_ter and the
        ' patronal ids. Setting AutoGenerateColumns to False stops a data source from adding
        ' columns beyond the defined ones.
        With dgvNomina
            .columns.Item("cod_ter").visible = False
            .columns.Item("ide_patronal_salud_nomina").visible = False
            .columns.Item("ide_patronal_pension_nomina").visible = False

            .AutoGenerateColumns = False
        End With
    End Sub

End Class
