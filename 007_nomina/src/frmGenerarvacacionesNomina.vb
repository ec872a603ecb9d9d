Public Class frmGenerarvacacionesNomina
#Region "Declaracion de variables"
    ''' <summary>
    ''' Month number (1 to 12) of the selected period's per_hasta, set by both combo handlers; it
    ''' limits some month filters in f_dblSaldo_Disponible and supplies the month name in
    ''' descriptions.
    ''' </summary>
    Private m_bytMesFinalPeriodo As Byte
    Private m_intNomina As Integer
    ''' <summary>
    ''' Day count of the selected period, counted inclusively and raised to at least 30 by
    ''' cboPeriodo_SelectedIndexChanged; Guardar_Liquidar_Nomina divides the basic salary by it.
    ''' </summary>
    Private m_intDiasPeriodo As Integer
    ''' <summary>
    ''' Cost centre of the employee currently being processed in Guardar_Liquidar_Nomina, written
    ''' into both rows that f_IntGuardar_Detalle_Causacion inserts.
    ''' </summary>
    Private centrocosto As String

    ''' <summary>
    ''' Period label and bounds of the selected period; the causation step uses the label and the
    ''' start date to mark that period as closed for vacations.
    ''' </summary>
    Dim m_strNombreMes As String
    Dim m_dtmFechaInicio As Date
    Dim m_dtmFechaFin As Date

    ''' <summary>
    ''' Document numbers, 8-digit zero-padded, assigned by the header savers. The registration
    ''' header stores the availability number as its num_afe, and the causation detail stores the
    ''' registration number, so the three must be set in this order.
    ''' </summary>
    Dim m_strNumeroDisponibilidad As String
    Dim m_strNumeroRegistro As String
    Dim m_strNumeroCausacion As String

    ''' <summary>
    ''' Approval, review and preparation signatures and titles, copied from the PRE_TIPO_MOVIMIENTO
    ''' row by the DIS and RES header savers into each header they insert; if that row is missing
    ''' they keep the values from the previous call.
    ''' </summary>
    Dim m_strFirmaAprueba As String
    Dim m_strCargoAprueba As String
    Dim m_strFirmaRevisa As String
    Dim m_strCargoRevisa As String
    Dim m_strFirmaElabora As String
    Dim m_strCargoElabora As String
#End Region 
    ''' <summary>
    ''' Clears the three global mode flags that decide which documents Buscar and Aceptar produce
    ''' and which title frm_Load shows, then releases the form.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        g_blnGenerarDisponibilidad = False
        g_blnGenerarRegistro = False
        g_blnGenerarCausacion = False

        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Returns the available balance of a budget account for g_intAño, rounded to 2 decimals:
    ''' initial appropriation minus availabilities, plus additions, minus reductions, plus credits,
    ''' minus counter-credits, minus deferrals, plus reversed deferrals, plus XDI modifications. For
    ''' example 1000 - 300 + 50 - 20 + 10 - 0 - 0 + 0 + 0 = 740. All queries run on cn inside
    ''' g_Tran, so they see rows written earlier in the same save run.
    ''' </summary>
    Private Function f_dblSaldo_Disponible(ByVal strCodigoCuenta As String) As Double
        Dim dblSaldo_Disponible As Double = 0

        Dim dblValor_apropiacion_inicial As Double
        Dim dblValor_adicion As Double
        Dim dblValor_reduccion As Double
        Dim dblValor_credito As Double
        Dim dblValor_contracredito As Double
        Dim dblValor_disponibilidad As Double
        Dim dblValor_compromisos As Double
        Dim dblModificado As Double

        Dim dt As DataSet

        ' The initial appropriation is taken from the account's presupuesto row for the year.
        dblValor_apropiacion_inicial = SqlS.f_strCampo("presupuesto", "apr_ini", "cod_cue ='" & strCodigoCuenta & "' AND anno_pre ='" & g_intAño & "'", cn, g_Tran)

        ' SUM returns NULL when no rows match, so each aggregate in this method passes through
        ' f_dblNulo before it is used. Availabilities, reductions, counter-credits and deferrals
        ' are summed over the whole year.
        dt = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS disponibilidad FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DIS' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblValor_disponibilidad = f_dblNulo(dt.Tables(0).Rows(0).Item("disponibilidad"))

        ' Additions, credit transfers and reversed deferrals are summed only up to the period's
        ' final month m_bytMesFinalPeriodo.
        dt = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS adicion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='ADI'", "t", cn, g_Tran)
        dblValor_adicion = f_dblNulo(dt.Tables(0).Rows(0).Item("adicion"))

        dt = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS reduccion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DSM' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblValor_reduccion = f_dblNulo(dt.Tables(0).Rows(0).Item("reduccion"))

        dt = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS credito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='TRA'", "t", cn, g_Tran)
        dblValor_credito = f_dblNulo(dt.Tables(0).Rows(0).Item("credito"))

        dt = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS contracredito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='TRA' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblValor_contracredito = f_dblNulo(dt.Tables(0).Rows(0).Item("contracredito"))

        dt = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS val_aplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='APL' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        Dim dblAplazamiento As Double = f_dblNulo(dt.Tables(0).Rows(0).Item("val_aplazamiento_gasto"))

        dt = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS val_desaplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & m_bytMesFinalPeriodo & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='DPL'", "t", cn, g_Tran)
        Dim dblDesaplazamiento As Double = f_dblNulo(dt.Tables(0).Rows(0).Item("val_desaplazamiento_gasto"))

        ' XDI modifications are limited by the month chosen in cboMes, not by the period month, so
        ' the two can differ.
        dt = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS val_modificacion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & ItemData(cboMes) & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='XDI'", "t", cn, g_Tran)
        dblModificado = f_dblNulo(dt.Tables(0).Rows(0).Item("val_modificacion"))

        dblSaldo_Disponible = Math.Round(dblValor_apropiacion_inicial - dblValor_disponibilidad + dblValor_adicion - dblValor_reduccion + dblValor_credito - dblValor_contracredito - dblAplazamiento + dblDesaplazamiento + dblModificado, 2)

        dsCerrar(dt)

        Return dblSaldo_Disponible

    End Function
    ''' <summary>
    ''' Turns any value into text for a quoted SQL literal by doubling each single quote: a'b
    ''' becomes a''b. Convert.ToString turns Nothing and DBNull into an empty string, so null
    ''' columns insert as ''.
    ''' </summary>
    Private Function f_strSQLTexto(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function
    ''' <summary>
    ''' Inserts one budget availability (DIS) header for an employee and returns its identity id.
    ''' The next number is the DIS type's con_tmp plus one, padded to 8 digits: con_tmp 41 gives
    ''' 00000042. The header gets the same value as debit and credit, and the payroll date serves as
    ''' both document date and affected date.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Disponibilidad(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        Dim dt As DataSet
        Dim strNumero As String = ""
        Dim intIdeDisponibilidad As Integer

        Dim dtTipoMovimiento As DataSet = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp='DIS'", "t", cn, g_Tran)
        If dtTipoMovimiento.Tables(0).Rows.Count > 0 Then
            strNumero = (dtTipoMovimiento.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0")

            m_strFirmaAprueba = dtTipoMovimiento.Tables(0).Rows(0).Item("firma_aprueba")
            m_strCargoAprueba = dtTipoMovimiento.Tables(0).Rows(0).Item("cargo_aprueba")

            m_strFirmaRevisa = dtTipoMovimiento.Tables(0).Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dtTipoMovimiento.Tables(0).Rows(0).Item("cargo_revisa")

            m_strFirmaElabora = dtTipoMovimiento.Tables(0).Rows(0).Item("firma_elabora")
            m_strCargoElabora = dtTipoMovimiento.Tables(0).Rows(0).Item("cargo_elabora")

        End If

        ' Kept for the caller, which writes it into nom_generar_nomina and later hands it to
        ' f_intGuardar_Encabezado_Registro as the affected number.
        m_strNumeroDisponibilidad = strNumero

        ' Str writes numbers with a period as decimal separator whatever the culture, with a
        ' leading space for positives: 1234.5 becomes " 1234.5".
        SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES(" _
                      & "'" & strNumero & "'," _
                      & "'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'," _
                      & "'DIS'," _
                      & "'" & "" & "'," _
                      & "'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'," _
                      & "'" & "" & "'," _
                      & "'" & f_strSQLTexto(strCodigoTercero) & "'," _
                      & "'" & "" & "'," _
                      & "'" & "" & "'," _
                      & "'" & f_strSQLTexto(strDescripcion) & "'," _
                      & "'" & Str(dblValor) & "'," _
                      & "'" & Str(dblValor) & "'," _
                      & "'" & "" & "'," _
                      & "'S'," _
                      & "'" & f_strSQLTexto(m_strFirmaAprueba) & "'," _
                      & "'" & f_strSQLTexto(m_strCargoAprueba) & "'," _
                      & "'" & f_strSQLTexto(m_strFirmaRevisa) & "'," _
                      & "'" & f_strSQLTexto(m_strCargoRevisa) & "'," _
                      & "'" & f_strSQLTexto(m_strFirmaElabora) & "'," _
                      & "'" & f_strSQLTexto(m_strCargoElabora) & "')", cn, g_Tran)

        ' @@identity returns the last identity value generated on this connection, here the header
        ' just inserted; if no row comes back the result stays 0.
        dt = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        If dt.Tables(0).Rows.Count > 0 Then intIdeDisponibilidad = dt.Tables(0).Rows(0).Item("ide_encabezado")

        ' Stores the number just used as the type's counter, so the next employee's header gets
        ' the next number. It runs in the same transaction as the insert, so a rollback undoes
        ' both.
        SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumero & "' WHERE cod_tmp ='DIS'", cn, g_Tran)

        Return intIdeDisponibilidad

    End Function
    ''' <summary>
    ''' Adds the single debit line of an availability header for one budget account and returns the
    ''' new detail id. The account's cod_equivalente is read through g_strConexion rather than the
    ''' transaction, and the account must have a presupuesto row for g_intAño, because Rows(0) is
    ''' read without a check.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Disponibilidad(ByVal ideDisponibilidad As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
        Dim intIdeDetalleDisponibilidad As Integer
        Dim dt As DataSet

        Dim dtAux As DataTable = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strSQLTexto(strCodigoCuenta) & "'", g_strConexion)

        ' The debit is the availability amount and the credit is 0; f_dblSaldo_Disponible later
        ' sums these deb_det values for DIS.
        SqlS.f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES(" _
                      & "'" & ideDisponibilidad & "'," _
                      & "'" & intItem & "'," _
                      & "'" & f_strSQLTexto(strCodigoCuenta) & "'," _
                      & "'" & f_strSQLTexto(dtAux.Rows(0).Item("cod_equivalente")) & "'," _
                      & "'" & f_strSQLTexto(strNombreCuenta) & "'," _
                      & "'" & Str(dblValorDisponibilidad) & "'," _
                      & "'" & Str(0) & "')", cn, g_Tran)

        dt = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If dt.Tables(0).Rows.Count > 0 Then intIdeDetalleDisponibilidad = dt.Tables(0).Rows(0).Item("ide_detalle")

        dsCerrar(dt)

        dtCerrar(dtAux)

        Return intIdeDetalleDisponibilidad

    End Function
    ''' <summary>
    ''' Inserts a budget registration (RES) header that points to the availability: cod_afe is 'DIS'
    ''' and num_afe is m_strNumeroDisponibilidad, which the caller reloads from nom_generar_nomina
    ''' beforehand. Numbering, signatures and the identity lookup work as in the DIS header, using
    ''' the RES type counter.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Registro(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        Dim dt As DataSet
        Dim strNumero As String = ""
        Dim intIdeRegistro As Integer

        Dim dtTipoMovimiento As DataSet = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp ='RES'", "t", cn, g_Tran)
        If dtTipoMovimiento.Tables(0).Rows.Count > 0 Then
            strNumero = (dtTipoMovimiento.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0")

            m_strFirmaAprueba = dtTipoMovimiento.Tables(0).Rows(0).Item("firma_aprueba")
            m_strCargoAprueba = dtTipoMovimiento.Tables(0).Rows(0).Item("cargo_aprueba")

            m_strFirmaRevisa = dtTipoMovimiento.Tables(0).Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dtTipoMovimiento.Tables(0).Rows(0).Item("cargo_revisa")

            m_strFirmaElabora = dtTipoMovimiento.Tables(0).Rows(0).Item("firma_elabora")
            m_strCargoElabora = dtTipoMovimiento.Tables(0).Rows(0).Item("cargo_elabora")

        End If

        m_strNumeroRegistro = strNumero

        SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES(" _
                      & "'" & strNumero & "'," _
                      & "'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'," _
                      & "'RES'," _
                      & "'DIS'," _
                      & "'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'," _
                      & "'" & f_strSQLTexto(m_strNumeroDisponibilidad) & "'," _
                      & "'" & f_strSQLTexto(strCodigoTercero) & "'," _
                      & "'" & "" & "'," _
                      & "'" & "" & "'," _
                      & "'" & f_strSQLTexto(strDescripcion) & "'," _
                      & "'" & Str(dblValor) & "'," _
                      & "'" & Str(dblValor) & "'," _
                      & "'" & "" & "'," _
                      & "'S'," _
                      & "'" & f_strSQLTexto(m_strFirmaAprueba) & "'," _
                      & "'" & f_strSQLTexto(m_strCargoAprueba) & "'," _
                      & "'" & f_strSQLTexto(m_strFirmaRevisa) & "'," _
                      & "'" & f_strSQLTexto(m_strCargoRevisa) & "'," _
                      & "'" & f_strSQLTexto(m_strFirmaElabora) & "'," _
                      & "'" & f_strSQLTexto(m_strCargoElabora) & "')", cn, g_Tran)

        dt = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        If dt.Tables(0).Rows.Count > 0 Then intIdeRegistro = dt.Tables(0).Rows(0).Item("ide_encabezado")

        SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumero & "' WHERE cod_tmp ='RES'", cn, g_Tran)

        Return intIdeRegistro

    End Function
    ''' <summary>
    ''' Adds the debit line of a registration header and returns its id. It keeps the same
    ''' presupuesto precondition as the DIS detail. The caller passes the matching availability
    ''' detail id as intItem, so that id is stored in the item column.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Registro(ByVal intIdeRegistro As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
        Dim intIdeDetalleRegistroresupuestal As Integer
        Dim dt As DataSet

        Dim dtAux As DataTable = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strSQLTexto(strCodigoCuenta) & "'", g_strConexion)

        SqlS.f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES(" _
                      & "'" & intIdeRegistro & "'," _
                      & "'" & intItem & "'," _
                      & "'" & f_strSQLTexto(strCodigoCuenta) & "'," _
                      & "'" & f_strSQLTexto(dtAux.Rows(0).Item("cod_equivalente")) & "'," _
                      & "'" & f_strSQLTexto(strNombreCuenta) & "'," _
                      & "'" & Str(dblValorDisponibilidad) & "'," _
                      & "'" & Str(0) & "')", cn, g_Tran)

        dt = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If dt.Tables(0).Rows.Count > 0 Then intIdeDetalleRegistroresupuestal = dt.Tables(0).Rows(0).Item("ide_detalle")

        dsCerrar(dt)

        dtCerrar(dtAux)

        Return intIdeDetalleRegistroresupuestal

    End Function
    ''' <summary>
    ''' Inserts an accounting causation (NOM) header and returns its id_enc. Numbering comes from
    ''' CON_TIPO_MOVIMIENTO for g_intAñoTrabajo: con_tmc plus one, padded to 8 digits. The id_tmc
    ''' column is read from Rows(0) without a check, so a missing type row for that year raises an
    ''' error, which the caller's handler answers by rolling back.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Causacion(ByVal strCodigoTercero As String, ByVal strDescripcion As String) As Integer
        Dim dt As DataSet
        Dim strNumero As String = ""
        Dim intIdeCausacion As Integer

        Dim dtTipoMovimiento As DataSet = SqlS.f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='NOM' and anno = " & g_intAñoTrabajo & " ", "t", cn, g_Tran)
        If dtTipoMovimiento.Tables(0).Rows.Count > 0 Then
            strNumero = (dtTipoMovimiento.Tables(0).Rows(0).Item("con_tmc") + 1).ToString.PadLeft(8, "0")
        End If

        m_strNumeroCausacion = strNumero

        ' id_enc is not an identity here; the value comes from SqlS.f_strMaximoMas1 within the
        ' transaction, which is why the header is read back below by number.
        SqlS.f_intSQL("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, id_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc) VALUES(" _
                      & "'" & SqlS.f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "'," _
                      & "'" & strNumero & "'," _
                      & "'NOM'," _
                      & "'" & dtTipoMovimiento.Tables(0).Rows(0).Item("id_tmc") & "'," _
                      & "'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'," _
                      & "'" & f_strSQLTexto(strCodigoTercero) & "'," _
                      & "'" & f_strSQLTexto(strDescripcion) & "'," _
                      & "'" & "" & "'," _
                      & "'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'," _
                      & "'" & "" & "'," _
                      & "'" & "" & "')", cn, g_Tran)

        SqlS.f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strNumero & "' WHERE cod_tmc ='NOM' and anno= " & g_intAñoTrabajo & " ", cn, g_Tran)

        ' SQL Server ignores trailing spaces when comparing strings with =, so 'NOM ' matches rows
        ' stored as 'NOM'.
        dt = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND Num_Enc ='" & strNumero & "'", "t", cn, g_Tran)
        If dt.Tables(0).Rows.Count > 0 Then intIdeCausacion = dt.Tables(0).Rows(0).Item("id_enc")
        If dt.Tables(0).Rows.Count > 0 Then Dim m_strCodigoTercero As String = dt.Tables(0).Rows(0).Item("cod_ter")

        Return intIdeCausacion

    End Function
    ''' <summary>
    ''' Inserts one balanced pair of causation lines under a header: a debit line on the configured
    ''' debit accounts (local and NIIF) and a credit line of the same amount on the credit accounts.
    ''' Only the credit line carries the budget link: cod_afe 'RES', the registration number and the
    ''' budget account with deb_pre equal to the amount. Both lines take the third party from the
    ''' header and the cost centre of the current employee.
    ''' </summary>
    Private Function f_IntGuardar_Detalle_Causacion(ByVal intIdeCausacion As Integer,
                                                    ByVal strCodigoDebito As String, ByVal strNombreDebito As String, ByVal strCodigoCredito As String, ByVal strNombreCredito As String,
                                                    ByVal strCodigoDebitoniif As String, ByVal strNombreDebitoniif As String, ByVal strCodigoCreditoniif As String, ByVal strNombreCreditoniif As String,
                                                    ByVal strCodigoPresupuesto As String, ByVal intItem As Integer, ByVal dblValorCausacion As Double, ByVal strDescripcion As String) As Integer
        Dim intIdeDetalleCausacion As Integer
        Dim dt As DataSet

        ' The third party is read back from the header rather than passed in, so the lines always
        ' match the header's cod_ter.
        Dim dtEncabezado As DataSet = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        Dim m_strCodigoTercero As String
        If dtEncabezado.Tables(0).Rows.Count > 0 Then m_strCodigoTercero = dtEncabezado.Tables(0).Rows(0).Item("cod_ter")

        Dim dtAux As DataTable = SqlS.f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strSQLTexto(strCodigoPresupuesto) & "'", g_strConexion)

        ' The line description is the caller's text followed by the period's month name in
        ' capitals, matching the wording of the header.
        SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, cod_centro_costo, reg_det) VALUES(" _
                      & "'" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "'," _
                      & "'" & intIdeCausacion & "'," _
                      & "'" & f_strSQLTexto(m_strCodigoTercero) & "'," _
                      & "'" & intItem & "'," _
                      & "'" & f_strSQLTexto(strCodigoDebito) & "'," _
                      & "'" & f_strSQLTexto(strNombreDebito) & "'," _
                      & "'" & f_strSQLTexto(strCodigoDebitoniif) & "'," _
                      & "'" & f_strSQLTexto(strNombreDebitoniif) & "'," _
                      & "'" & f_strSQLTexto(strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo, False))) & "'," _
                      & "'" & Str(dblValorCausacion) & "'," _
                      & "'" & Str(0) & "'," _
                      & "'" & 0 & "'," _
                      & "'" & "" & "'," _
                      & "'" & "" & "'," _
                      & "'" & "" & "'," _
                      & "'" & Str(0) & "'," _
                      & "'" & Str(0) & "'," _
                      & "'" & "" & "'," _
                      & "'" & f_strSQLTexto(centrocosto) & "'," _
                      & "'" & "N" & "');", cn, g_Tran)

        SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, cod_centro_costo, reg_det) VALUES(" _
                      & "'" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "'," _
                      & "'" & intIdeCausacion & "'," _
                      & "'" & f_strSQLTexto(m_strCodigoTercero) & "'," _
                      & "'" & intItem & "'," _
                      & "'" & f_strSQLTexto(strCodigoCredito) & "'," _
                      & "'" & f_strSQLTexto(strNombreCredito) & "'," _
                      & "'" & f_strSQLTexto(strCodigoCreditoniif) & "'," _
                      & "'" & f_strSQLTexto(strNombreCreditoniif) & "'," _
                      & "'" & f_strSQLTexto(strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo, False))) & "'," _
                      & "'" & Str(0) & "'," _
                      & "'" & Str(dblValorCausacion) & "'," _
                      & "'" & 0 & "'," _
                      & "'RES'," _
                      & "'" & f_strSQLTexto(m_strNumeroRegistro) & "'," _
                      & "'" & f_strSQLTexto(strCodigoPresupuesto) & "'," _
                      & "'" & Str(dblValorCausacion) & "'," _
                      & "'" & Str(0) & "'," _
                      & "'" & f_strSQLTexto(m_strNumeroRegistro) & "'," _
                      & "'" & f_strSQLTexto(centrocosto) & "'," _
                      & "'" & "N" & "');", cn, g_Tran)

        ' The returned id is the ide_det of the first row this query yields for the header, or 0
        ' when it yields none.
        dt = SqlS.f_dsDataSet("SELECT * FROM CON_detalle_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        If dt.Tables(0).Rows.Count > 0 Then intIdeDetalleCausacion = dt.Tables(0).Rows(0).Item("ide_det")

        dtCerrar(dtAux)
        dsCerrar(dt)

        Return intIdeDetalleCausacion

    End Function
    ''' <summary>
    ''' Saves the documents for every active employee of the selected section and period, but only
    ''' when nom_generar_nomina already has rows for that pair; otherwise it does nothing.
    ''' Everything is written through cn inside a single transaction g_Tran. Each validation failure
    ''' shows a message, rolls back and leaves, so either all employees are saved or none.
    ''' </summary>
    Private Function Guardar_Liquidar_Nomina() As Boolean
        Dim dt, dtTercero1, dtTercero2, dtSaldoDinamico As Data.DataTable
        Dim ds As DataSet
        Dim i As Integer
        Dim dblValorNomina As Double
        Dim strDescripcion As String
        Dim intIdeDisponibilidad, intIdeRegistro, intIdeDetalleDisponibilidad, intIdeDetalleRegistro, intIdeCausacion, intIdeDetalleCausacion As Integer

        If SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion).Rows.Count > 0 Then

            Cursor.Current = Cursors.WaitCursor

            strDescripcion = ""

            ' The description depends on the section's payroll class: class 1 gets the vacation
            ' provision text and any other class the pension text, both with the month and
            ' g_intAño. With no class row it stays empty.
            dtTercero1 = SqlS.f_dtDataTable("SELECT * FROM view_nom_nomina_clase_seccion WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
            If dtTercero1.Rows.Count > 0 Then
                If dtTercero1.Rows(0).Item("ide_clase_nomina") = 1 Then
                    strDescripcion = "PROVISION DE VACACIONES DE LA SECCIÓN DE " & cboSeccion.Text & " CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & g_intAño
                Else
                    strDescripcion = "MESADA PENSIONAL CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & g_intAño
                End If
            End If

            ' Employees with status 1 or 2 in their current position in the section. This list is
            ' read outside the transaction, before it starts.
            dt = SqlS.f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE (est_tercero ='1' OR est_tercero ='2') AND car_actual ='S' AND ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)

            ' The transaction begins only after the read-only lookups, and every later write and
            ' check query passes g_Tran.
            g_Tran = cn.BeginTransaction

            For i = 0 To dt.Rows.Count - 1

                ' Recorded per employee so that the causation lines below carry this employee's
                ' cost centre.
                centrocosto = dt.Rows(i)("cod_centro_costo")

                ' Employees without a salary row for g_intAño are skipped entirely and produce no
                ' documents.
                dtTercero2 = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE cod_ter ='" & dt.Rows(i)("cod_ter") & "' AND " _
                                          & "año_salario = " & g_intAño, g_strConexion)

                If dtTercero2.Rows.Count > 0 Then

                    ' Vacation amount = basic salary / period days * days worked / 24, rounded to
                    ' whole units by the N0 format. For example 1,500,000 / 30 * 15 / 24 = 31,250.
                    dblValorNomina = Format(dt.Rows(i).Item("sal_basico") / m_intDiasPeriodo * dtTercero2.Rows(0).Item("dia_trabajados") / "24", "N0")

                    ' The vacation accounting setup for the year is required even when causation
                    ' is not being generated; without it the whole run is rolled back.
                    dtSaldoDinamico = SqlS.f_dtDataTable("SELECT * FROM nom_aporte_vacaciones WHERE año_aporte_vacaciones = " & g_intAño, g_strConexion)
                    If dtSaldoDinamico.Rows.Count = 0 Then
                        MsgBox("No se encuentra la configuracion para vacaciones", MsgBoxStyle.OkOnly)
                        SqlS.DeshacerTransaccion(g_Tran)
                        Exit Function
                    End If

                    ' One DIS header per employee; the matching nom_generar_nomina row for this
                    ' position is then flagged and given the number, which btnBuscar later checks
                    ' to refuse a second run.
                    If g_blnGenerarDisponibilidad = True Then
                        intIdeDisponibilidad = f_intGuardar_Encabezado_Disponibilidad(dt.Rows(i).Item("cod_ter"), dblValorNomina, strDescripcion)
                        SqlS.f_intSQL("UPDATE nom_generar_nomina SET gen_disponibilidad ='S', num_disponibilidad ='" & m_strNumeroDisponibilidad & "' WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_tercero_cargo ='" & dt.Rows(i)("ide_tercero_cargo") & "'", cn, g_Tran)
                    End If

                    If g_blnGenerarRegistro = True Then

                        ' The availability number is re-read from nom_generar_nomina inside the
                        ' transaction, so it can come from an earlier run or from the DIS step
                        ' just above. An empty number stops everything.
                        ds = SqlS.f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & dt.Rows(i)("ide_tercero_cargo") & "' AND " _
                                             & "ide_seccion ='" & ItemData(cboSeccion) & "' AND " _
                                             & "ide_periodo ='" & ItemData(cboPeriodo) & "'", "t", cn, g_Tran)
                        If ds.Tables(0).Rows.Count > 0 Then m_strNumeroDisponibilidad = ds.Tables(0).Rows(0).Item("num_disponibilidad")

                        If m_strNumeroDisponibilidad = "" Then
                            MsgBox("No se ha generado la disponibilidad presupuestal para elaborar el registro presupuestal", MsgBoxStyle.Information, g_strApp)
                            SqlS.DeshacerTransaccion(g_Tran)
                            Exit Function
                        End If

                        ' The registration may not be dated before its availability: an
                        ' availability dated after the payroll date rolls back the run.
                        ds = SqlS.f_dsDataSet("SELECT * FROM pre_encabezado_movimiento WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "'", "t", cn, g_Tran)
                        If CDate(ds.Tables(0).Rows(0).Item("fec_enc")) > CDate(mskFechaNomina.Text) Then
                            MsgBox("La fecha del registro presupuestal no debe ser menor a la fecha de la disponibilidad presupuestal.", MsgBoxStyle.Information, g_strApp)
                            SqlS.DeshacerTransaccion(g_Tran)
                            Exit Function
                        End If

                        intIdeRegistro = f_intGuardar_Encabezado_Registro(dt.Rows(i).Item("cod_ter"), dblValorNomina, strDescripcion)
                        SqlS.f_intSQL("UPDATE nom_generar_nomina SET gen_registro ='S', num_registro ='" & m_strNumeroRegistro & "' WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_tercero_cargo ='" & dt.Rows(i)("ide_tercero_cargo") & "'", cn, g_Tran)

                    End If

                    If g_blnGenerarCausacion = True Then

                        SqlS.f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & dt.Rows(i)("ide_tercero_cargo") & "' AND " _
                                            & "ide_seccion ='" & ItemData(cboSeccion) & "' AND " _
                                            & "ide_periodo ='" & ItemData(cboPeriodo) & "'", "t", cn, g_Tran)

                        ' After the causation header the period is flagged per_cerrado_vacaciones
                        ' = 'S', which removes it from the period lists that cboSeccion and the
                        ' Shown handler build from 'N' rows.
                        intIdeCausacion = f_intGuardar_Encabezado_Causacion(dt.Rows(i).Item("cod_ter"), strDescripcion)
                        SqlS.f_intSQL("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_vacaciones ='S' WHERE mes_periodo ='" & m_strNombreMes & "' AND  ide_seccion ='" & ItemData(cboSeccion) & "' AND per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "'", cn, g_Tran)

                    End If

                    ' The balance is checked after the DIS header exists but before its detail
                    ' line is written, so this amount is not yet in the sums and is subtracted
                    ' here. A balance of 740 and an amount of 800 give -60, and the run is rolled
                    ' back.
                    If g_blnGenerarDisponibilidad = True Then
                        If f_dblSaldo_Disponible(dtTercero2.Rows(0).Item("cod_cuenta_presupuesto")) - dblValorNomina < 0 Then
                            MsgBox("El rubro presupuestal " & dtTercero2.Rows(0).Item("cod_cuenta_presupuesto") & dtTercero2.Rows(0).Item("nom_cuenta_presupuesto") & ", se queda con saldo en rojo, no puede continuar.", MsgBoxStyle.Information, g_strApp)
                            SqlS.DeshacerTransaccion(g_Tran)
                            Exit Function
                        End If

                        ' A zero amount leaves the header without detail lines.
                        If dblValorNomina > 0 Then
                            intIdeDetalleDisponibilidad = f_intGuardar_Detalle_Disponibilidad(intIdeDisponibilidad, dtTercero2.Rows(0).Item("cod_cuenta_presupuesto"), dtTercero2.Rows(0).Item("nom_cuenta_presupuesto"), 1, dblValorNomina)
                        End If
                    End If

                    If g_blnGenerarRegistro = True Then
                        ' Finds the availability line with the same number, account and exact
                        ' debit, and uses its ide_det when writing the registration line.
                        ds = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND cod_cue ='" & dtTercero2.Rows(0).Item("cod_cuenta_presupuesto") & "' AND " _
                                             & "deb_det =" & dblValorNomina, "t", cn, g_Tran)
                        If ds.Tables(0).Rows.Count > 0 Then intIdeDetalleDisponibilidad = ds.Tables(0).Rows(0).Item("ide_det")

                        If dblValorNomina > 0 Then
                            intIdeDetalleRegistro = f_intGuardar_Detalle_Registro(intIdeRegistro, dtTercero2.Rows(0).Item("cod_cuenta_presupuesto"), dtTercero2.Rows(0).Item("nom_cuenta_presupuesto"), intIdeDetalleDisponibilidad, dblValorNomina)
                        End If
                    End If

                    If g_blnGenerarCausacion = True Then
                        intIdeDetalleCausacion = f_IntGuardar_Detalle_Causacion(intIdeCausacion,
                                                                                dtSaldoDinamico.Rows(0).Item("cod_cuenta_debito_causacion"), dtSaldoDinamico.Rows(0).Item("nom_cuenta_debito_causacion"), dtSaldoDinamico.Rows(0).Item("cod_cuenta_credito_causacion"), dtSaldoDinamico.Rows(0).Item("nom_cuenta_credito_causacion"),
                                                                                dtSaldoDinamico.Rows(0).Item("cod_cuenta_debito_causacion_niif"), dtSaldoDinamico.Rows(0).Item("nom_cuenta_debito_causacion_niif"), dtSaldoDinamico.Rows(0).Item("cod_cuenta_credito_causacion_niif"), dtSaldoDinamico.Rows(0).Item("nom_cuenta_credito_causacion_niif"),
                                                                                dtSaldoDinamico.Rows(0).Item("cod_cuenta_presupuesto"), intIdeDetalleRegistro, dblValorNomina, strDescripcion)
                        ' After each pair of lines the header totals are recomputed from all of
                        ' its lines. Each pair adds equal debit and credit, so deb_enc equals
                        ' cre_enc, and vlr_doc takes the debit total.
                        ds = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intIdeCausacion & "'", "c", cn, g_Tran)
                        SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(ds.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(ds.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(ds.Tables(0).Rows(0).Item("debito")) & "' WHERE id_enc ='" & intIdeCausacion & "'", cn, g_Tran)

                        dsCerrar(ds)
                    End If

                End If

            Next

            ' Committed only after every employee has passed all checks.
            g_Tran.Commit()

            dtCerrar(dtTercero2)

            MsgBox(" se ha generado la PROVISION para la sección " & cboSeccion.Text & " para el periodo " & cboPeriodo.Text & " por lo tanto se generaron los docuemntos contables", MsgBoxStyle.Information, g_strApp)

        End If

        dtCerrar(dt)

        dtCerrar(dtSaldoDinamico)

    End Function
    ''' <summary>
    ''' Saves the generated documents after several gates: the configuration date check, a loaded
    ''' preview grid and the user's confirmation. Errors jump to Error_, which reports the error and
    ''' rolls back g_Tran; the normal path also reaches that label, but Err.Number is then 0 and
    ''' nothing runs.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        Dim mo As New Expiracion

        On Error GoTo Error_

        Cursor.Current = Cursors.WaitCursor

        ' The Expiracion settings are checked by VerificarCampos, FechaFinal is written into
        ' configuracion.c2, and if any row's c2 is earlier than the payroll date a critical
        ' message is shown and saving stops.
        With mo

            .FechaInicio = "20110601"
            .FechaFinal = "20311210"

            .Tabla = "configuracion"
            VerificarCampos(.Tabla, .FechaInicio, .FechaFinal)
            SqlS.f_intSQL("UPDATE configuracion SET c2 ='" & .FechaFinal & "'", cn, g_Tran)

            If SqlS.f_dtDataTable("SELECT * FROM configuracion WHERE c2 <'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'", g_strConexion).Rows.Count > 0 Then
                MsgBox("¡Error crítico de la aplicación!!!.  Consulte con su proveedor. Módulo de Nómina violation at address 00410D38", MsgBoxStyle.Critical, g_strApp)
                Exit Sub
            End If

        End With

        ' Saving requires the preview grid from btnBuscar, which also means a section and a period
        ' have been chosen.
        If dgvNomina.RowCount = 0 Then
            MsgBox("Debe buscar la nómina para guardar los datos.'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            btnBuscar.Focus()
            Exit Sub
        End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        Guardar_Liquidar_Nomina()

        Me.Close()

Error_:

        If Err.Number <> 0 Then
            Select Case Err.Number
                Case Else
                    f_blnError(1)

                    SqlS.DeshacerTransaccion(g_Tran)

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Fills the section list and the month list; the month list is ordered by cod_mes 1 to 12, so
    ''' Month(Now) - 1 selects the current month, for example index 2 in March. frm_Load runs later
    ''' and replaces the Aceptar, Buscar and Cancelar images set here.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        btnAceptar.Image = My.Resources.Recursos.aceptar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnExportar.Image = My.Resources.Recursos.exportar16
        btnBuscar.Image = My.Resources.Recursos.buscar24

        Llenar_Seccion()
        SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion, -1)
        cboMes.SelectedIndex = Month(Now) - 1
    End Sub
    ''' <summary>
    ''' Loads all payroll sections into cboSeccion, ordered by name, each item holding the display
    ''' name and the section id that ItemData(cboSeccion) returns to the queries.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo Error_

        Dim intRow As Integer
        Dim dt As DataTable

        dt = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
        For intRow = 0 To dt.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dt.Rows(intRow).Item("nom_seccion"), dt.Rows(intRow).Item("ide_seccion")))
        Next

Error_:
        f_blnError("")

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the period list with the section's periods that are closed for payroll but not yet
    ''' for vacations. The period month, label and dates are taken from the first row; picking a
    ''' period later overwrites them.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim i As Integer
        Dim dt As DataTable

        cboPeriodo.Items.Clear()

        If cboSeccion.SelectedIndex = -1 Then Exit Sub

        dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND per_cerrado = 'S'  AND per_cerrado_vacaciones ='N'", g_strConexion)
        If dt.Rows.Count = 0 Then Exit Sub

        m_bytMesFinalPeriodo = Month(dt.Rows(0).Item("per_hasta"))
        m_strNombreMes = dt.Rows(0).Item("mes_periodo")
        m_dtmFechaInicio = dt.Rows(0).Item("per_desde")
        m_dtmFechaFin = dt.Rows(0).Item("per_hasta")


        For i = 0 To dt.Rows.Count - 1
            cboPeriodo.Items.Add(New ItemData(Format(dt.Rows(i).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dt.Rows(i).Item("per_hasta"), "dd - MMM - yyyy"), dt.Rows(i).Item("ide_periodo")))
        Next

    End Sub
    ''' <summary>
    ''' Pads the day to two digits and, if it is above 31, sets it to the last day of the chosen
    ''' month; February always gets 28. Days from 29 to 31 are kept as typed. The date is then built
    ''' as dd/MM/yyyy into mskFechaNomina, so day 35 with month 4 becomes 30/04 followed by txtAño.
    ''' </summary>
    Private Sub txtDia_Leave(sender As Object, e As EventArgs) Handles txtDia.Leave

        txtDia.Text = txtDia.Text.PadLeft(2, "0")

        Dim strMes As String
        If ItemData(cboMes) < 10 Then
            strMes = "0" & ItemData(cboMes)
        Else
            strMes = ItemData(cboMes)
        End If

        If f_Val(txtDia.Text) > 31 Then

            If ItemData(cboMes) = 1 Or ItemData(cboMes) = 3 Or ItemData(cboMes) = 5 Or ItemData(cboMes) = 7 Or ItemData(cboMes) = 8 Or ItemData(cboMes) = 10 Or ItemData(cboMes) = 12 Then
                txtDia.Text = "31"
            ElseIf ItemData(cboMes) = 4 Or ItemData(cboMes) = 6 Or ItemData(cboMes) = 9 Or ItemData(cboMes) = 11 Then
                txtDia.Text = "30"
            Else
                txtDia.Text = "28"
            End If

        End If

        mskFechaNomina.Text = txtDia.Text & "/" & strMes & "/" & txtAño.Text

    End Sub
    ''' <summary>
    ''' Rebuilds mskFechaNomina with the same day clamping as txtDia_Leave, so that changing the
    ''' month after the day still updates the posting date.
    ''' </summary>
    Private Sub cboMes_Leave(sender As Object, e As EventArgs) Handles cboMes.Leave

        txtDia.Text = txtDia.Text.PadLeft(2, "0")

        Dim strMes As String
        If ItemData(cboMes) < 10 Then
            strMes = "0" & ItemData(cboMes)
        Else
            strMes = ItemData(cboMes)
        End If

        If f_Val(txtDia.Text) > 31 Then

            If ItemData(cboMes) = 1 Or ItemData(cboMes) = 3 Or ItemData(cboMes) = 5 Or ItemData(cboMes) = 7 Or ItemData(cboMes) = 8 Or ItemData(cboMes) = 10 Or ItemData(cboMes) = 12 Then
                txtDia.Text = "31"
            ElseIf ItemData(cboMes) = 4 Or ItemData(cboMes) = 6 Or ItemData(cboMes) = 9 Or ItemData(cboMes) = 11 Then
                txtDia.Text = "30"
            Else
                txtDia.Text = "28"
            End If

        End If

        mskFechaNomina.Text = txtDia.Text & "/" & strMes & "/" & txtAño.Text
    End Sub

    ''' <summary>
    ''' Loads the chosen period, which must fall in g_intAñoTrabajo because Rows(0) is read without
    ''' a check. It counts the days inclusively and raises anything below 30 to 30: a 16-day period
    ''' gives 30, a 31-day period stays 31. It then sets the month, year and date fields and moves
    ''' focus to the day box.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged
        Dim dt As DataTable

        dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' and YEAR(per_desde)='" & g_intAñoTrabajo & "'", g_strConexion)

        m_intDiasPeriodo = DateDiff(DateInterval.Day, dt.Rows(0).Item("per_desde"), dt.Rows(0).Item("per_hasta")) + 1
        If m_intDiasPeriodo < 30 Then
            m_intDiasPeriodo = 30
        End If

        m_bytMesFinalPeriodo = Month(dt.Rows(0).Item("per_hasta"))
        txtMes.Text = UCase(MonthName(Month(dt.Rows(0).Item("per_hasta")), False))
        txtAño.Text = Year(dt.Rows(0).Item("per_hasta"))

        m_strNombreMes = dt.Rows(0).Item("mes_periodo")
        m_dtmFechaInicio = dt.Rows(0).Item("per_desde")
        m_dtmFechaFin = dt.Rows(0).Item("per_hasta")

        dtCerrar(dt)

        txtDia.Focus()

    End Sub
    ''' <summary>
    ''' Appends the dynamic grid columns in display order: earnings novelties, the accrued total,
    ''' overtime, deductions, discounts, net pay and vacations. Each novelty column is named
    ''' prefix_id, the key that Asignar_Nomina_Grilla and Totalizar_Nomina use to find its cells.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla(ByVal dgv As DataGridView)
        Dim dt As DataTable
        Dim i As Integer
        Dim nom_columna As String

        dt = SqlS.f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                nom_columna = "retroactivo_" & dt.Rows(i).Item("ide_retroactivo")
                .Columns.Add(nom_columna, dt.Rows(i).Item("nom_retroactivo").ToString.ToLower)
                .Columns(nom_columna).Width = 130
                .Columns(nom_columna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(nom_columna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = SqlS.f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_incentivo, nom_incentivo", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                nom_columna = "incentivo_" & dt.Rows(i).Item("ide_incentivo")
                .Columns.Add(nom_columna, dt.Rows(i).Item("nom_incentivo").ToString.ToLower)
                .Columns(nom_columna).Width = 130
                .Columns(nom_columna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(nom_columna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = SqlS.f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_auxilio, nom_auxilio", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                nom_columna = "auxilio_" & dt.Rows(i).Item("ide_auxilio")
                .Columns.Add(nom_columna, dt.Rows(i).Item("nom_auxilio").ToString.ToLower)
                .Columns(nom_columna).Width = 130
                .Columns(nom_columna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(nom_columna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = SqlS.f_dtDataTable("SELECT ide_aporte_primaservicios, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_aporte_primaservicios, nom_aporte_primaservicios", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                nom_columna = "primas_" & dt.Rows(i).Item("ide_aporte_primaservicios")
                .Columns.Add(nom_columna, dt.Rows(i).Item("nom_aporte_primaservicios").ToString.ToLower)
                .Columns(nom_columna).Width = 130
                .Columns(nom_columna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(nom_columna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = SqlS.f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                nom_columna = "bonificacion_" & dt.Rows(i).Item("ide_bonificacion")
                .Columns.Add(nom_columna, dt.Rows(i).Item("nom_bonificacion").ToString.ToLower)
                .Columns(nom_columna).Width = 130
                .Columns(nom_columna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(nom_columna).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' The accrued total sits between the earnings groups and overtime, so the grid shows
        ' earnings to its left.
        dgv.Columns.Add("val_devengado", "Salario Devengado")
        dgv.Columns("val_devengado").Width = 130
        dgv.Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("val_devengado").DefaultCellStyle.Format = "N0"

        dt = SqlS.f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_horasextras, nom_horasextras", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                nom_columna = "horasextras_" & dt.Rows(i).Item("ide_horasextras")
                .Columns.Add(nom_columna, dt.Rows(i).Item("nom_horasextras").ToString.ToLower)
                .Columns(nom_columna).Width = 130
                .Columns(nom_columna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(nom_columna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = SqlS.f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_deduccion, nom_deduccion", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                nom_columna = "deduccion_" & dt.Rows(i).Item("ide_deduccion")
                .Columns.Add(nom_columna, dt.Rows(i).Item("nom_deduccion").ToString.ToLower)
                .Columns(nom_columna).Width = 130
                .Columns(nom_columna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(nom_columna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = SqlS.f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_descuento, nom_descuento", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                nom_columna = "descuento_" & dt.Rows(i).Item("ide_descuento")
                .Columns.Add(nom_columna, dt.Rows(i).Item("nom_descuento").ToString.ToLower)
                .Columns(nom_columna).Width = 130
                .Columns(nom_columna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(nom_columna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dgv.Columns.Add("net_pagado", "Neto Pagado")
        dgv.Columns("net_pagado").Width = 120
        dgv.Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("net_pagado").DefaultCellStyle.Format = "N0"

        dgv.Columns.Add("vacaciones", "vacaciones")
        dgv.Columns("vacaciones").Width = 120
        dgv.Columns("vacaciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("vacaciones").DefaultCellStyle.Format = "N0"

        dtCerrar(dt)

    End Sub


    ''' <summary>
    ''' Fills one grid row per active employee of the section. The salary and each earnings novelty
    ''' are prorated as value / days * days worked and rounded, then added to the accrued total;
    ''' deductions are prorated, discounts are not, and both are subtracted for the net. Example
    ''' with 30 days and 30 worked: salary 1,200,000 plus retroactive 60,000 gives accrued 1,260,000
    ''' and a vacation value of 52,500.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla(ByVal dgv As DataGridView, m_intDiasPeriodo As Integer)
        Dim dt, dtNovedad As DataTable
        Dim i, j As Integer
        Dim nom_columna As String
        Dim valor As Double

        dt = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_seccion ='" & ItemData(cboSeccion, cboSeccion.SelectedIndex) & "' AND año_salario ='" & g_intAño & "' AND " _
                              & "car_actual ='S' AND (est_tercero = '1' OR est_tercero ='2') ORDER BY nom_ter", g_strConexion)

        For i = 0 To dt.Rows.Count - 1

            dgv.Rows.Add()
            valor = 0.0#
            With dgv.Rows(dgv.RowCount - 1)

                .Cells("cod_ter").Value = dt.Rows(i).Item("cod_ter")
                .Cells("nit_ter").Value = dt.Rows(i).Item("nit_ter")
                .Cells("nom_ter").Value = dt.Rows(i).Item("nom_ter")
                .Cells("val_salario").Value = dt.Rows(i).Item("val_salario")
                .Cells("dia_trabajados").Value = dt.Rows(i).Item("dia_trabajados")
                ' Both the base and the accrued total start from the prorated salary; the
                ' novelties below add to the accrued total only.
                .Cells("bas_devengado").Value = f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)
                .Cells("val_devengado").Value = f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " _
                                               & "cod_tercero ='" & dt.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For j = 0 To dtNovedad.Rows.Count - 1
                    nom_columna = "retroactivo_" & dtNovedad.Rows(j).Item("ide_retroactivo")

                    .Cells(nom_columna).Value = Format(f_Val(dtNovedad.Rows(j).Item("val_novedad_retroactivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(nom_columna).Value)
                Next

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " _
                                               & "cod_tercero ='" & dt.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For j = 0 To dtNovedad.Rows.Count - 1
                    nom_columna = "incentivo_" & dtNovedad.Rows(j).Item("ide_incentivo")

                    .Cells(nom_columna).Value = Format(f_Val(dtNovedad.Rows(j).Item("val_novedad_incentivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(nom_columna).Value)
                Next

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " _
                                               & "cod_tercero ='" & dt.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For j = 0 To dtNovedad.Rows.Count - 1
                    nom_columna = "auxilio_" & dtNovedad.Rows(j).Item("ide_auxilio")

                    .Cells(nom_columna).Value = Format(f_Val(dtNovedad.Rows(j).Item("val_novedad_auxilio")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(nom_columna).Value)
                Next

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " _
                                               & "cod_tercero ='" & dt.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For j = 0 To dtNovedad.Rows.Count - 1
                    nom_columna = "bonificacion_" & dtNovedad.Rows(j).Item("ide_bonificacion")

                    .Cells(nom_columna).Value = Format(f_Val(dtNovedad.Rows(j).Item("val_novedad_bonificacion") / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(nom_columna).Value)
                Next

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " _
                                               & "cod_tercero ='" & dt.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For j = 0 To dtNovedad.Rows.Count - 1
                    nom_columna = "horasextras_" & dtNovedad.Rows(j).Item("ide_horasextras")

                    .Cells(nom_columna).Value = Format(f_Val(dtNovedad.Rows(j).Item("val_novedad_horasextras") / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(nom_columna).Value)
                Next

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " _
                                               & "cod_tercero ='" & dt.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For j = 0 To dtNovedad.Rows.Count - 1
                    nom_columna = "primas_" & dtNovedad.Rows(j).Item("ide_primas")

                    .Cells(nom_columna).Value = Format(f_Val(dtNovedad.Rows(j).Item("val_novedad_primas") / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(nom_columna).Value)
                Next

                ' The accrued total is formatted here, before deductions, so the later subtraction
                ' reads it back through f_Val.
                .Cells("val_devengado").Value = Format(.Cells("val_devengado").Value, "N0")

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " _
                                               & "cod_tercero ='" & dt.Rows(i).Item("cod_ter") & "'", g_strConexion)

                For j = 0 To dtNovedad.Rows.Count - 1
                    nom_columna = "deduccion_" & dtNovedad.Rows(j).Item("ide_deduccion")

                    .Cells(nom_columna).Value = Format(f_Val(dtNovedad.Rows(j).Item("val_novedad_deduccion")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    valor += f_Val(.Cells(nom_columna).Value)
                Next


                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " _
                                               & "cod_tercero ='" & dt.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For j = 0 To dtNovedad.Rows.Count - 1
                    nom_columna = "descuento_" & dtNovedad.Rows(j).Item("ide_descuento")

                    .Cells(nom_columna).Value = Format(f_Val(dtNovedad.Rows(j).Item("val_novedad_descuento")), "N0")
                    valor += f_Val(.Cells(nom_columna).Value)
                Next

                .Cells("net_pagado").Value = Format(f_Val(.Cells("val_devengado").Value) - valor, "N0")
                ' Shown vacation value = accrued total / 24. The amount saved by
                ' Guardar_Liquidar_Nomina is computed from sal_basico alone, so the two can differ
                ' when there are novelties.
                .Cells("vacaciones").Value = Format(f_Val(.Cells("val_devengado").Value) / "24", "N0")

                dtCerrar(dtNovedad)

            End With

        Next
        dtCerrar(dt)
    End Sub
    ''' <summary>
    ''' Appends a TOTAL row styled in beige and bold. Each total covers rows 0 to RowCount - 2,
    ''' which excludes the new row itself. Novelty columns are located from the period's novelty
    ''' rows for all employees, so a column is totalled once for each novelty row that names it.
    ''' </summary>
    Private Sub Totalizar_Nomina(ByVal dgv As DataGridView)
        Dim dt As DataTable
        Dim i As Integer
        Dim nom_columna As String

        Dim dgvFont As Font = New Font(dgv.Font.Name, dgv.Font.Size - 1, FontStyle.Bold)
        dgv.Rows.Add()

        With dgv

            .Rows(.RowCount - 1).Cells("val_salario").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_salario").Index, .RowCount - 2, .Columns("val_salario").Index)
            .Rows(.RowCount - 1).Cells("bas_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("bas_devengado").Index, .RowCount - 2, .Columns("bas_devengado").Index)

            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For i = 0 To dt.Rows.Count - 1
                nom_columna = "retroactivo_" & dt.Rows(i).Item("ide_retroactivo")
                dgv.Rows(.RowCount - 1).Cells(nom_columna).Value = f_dblCalcularTotal(dgv, 0, .Columns(nom_columna).Index, .RowCount - 2, .Columns(nom_columna).Index)
            Next
            ' This lookup binds the period id as a SQL parameter instead of concatenating it into
            ' the text.
            Dim daIncentivo As New SqlClient.SqlDataAdapter("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo = @ide_periodo", g_strConexion)
            daIncentivo.SelectCommand.Parameters.AddWithValue("@ide_periodo", ItemData(Me.cboPeriodo))
            dt = New DataTable
            daIncentivo.Fill(dt)
            For i = 0 To dt.Rows.Count - 1
                nom_columna = "incentivo_" & dt.Rows(i).Item("ide_incentivo")
                dgv.Rows(.RowCount - 1).Cells(nom_columna).Value = f_dblCalcularTotal(dgv, 0, .Columns(nom_columna).Index, .RowCount - 2, .Columns(nom_columna).Index)
            Next
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For i = 0 To dt.Rows.Count - 1
                nom_columna = "auxilio_" & dt.Rows(i).Item("ide_auxilio")
                dgv.Rows(.RowCount - 1).Cells(nom_columna).Value = f_dblCalcularTotal(dgv, 0, .Columns(nom_columna).Index, .RowCount - 2, .Columns(nom_columna).Index)
            Next

            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For i = 0 To dt.Rows.Count - 1
                nom_columna = "bonificacion_" & dt.Rows(i).Item("ide_bonificacion")
                dgv.Rows(.RowCount - 1).Cells(nom_columna).Value = f_dblCalcularTotal(dgv, 0, .Columns(nom_columna).Index, .RowCount - 2, .Columns(nom_columna).Index)
            Next

            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For i = 0 To dt.Rows.Count - 1
                nom_columna = "horasextras_" & dt.Rows(i).Item("ide_horasextras")
                dgv.Rows(.RowCount - 1).Cells(nom_columna).Value = f_dblCalcularTotal(dgv, 0, .Columns(nom_columna).Index, .RowCount - 2, .Columns(nom_columna).Index)
            Next

            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For i = 0 To dt.Rows.Count - 1
                nom_columna = "primas_" & dt.Rows(i).Item("ide_primas")
                dgv.Rows(.RowCount - 1).Cells(nom_columna).Value = f_dblCalcularTotal(dgv, 0, .Columns(nom_columna).Index, .RowCount - 2, .Columns(nom_columna).Index)
            Next

            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For i = 0 To dt.Rows.Count - 1
                nom_columna = "deduccion_" & dt.Rows(i).Item("ide_deduccion")
                dgv.Rows(.RowCount - 1).Cells(nom_columna).Value = f_dblCalcularTotal(dgv, 0, .Columns(nom_columna).Index, .RowCount - 2, .Columns(nom_columna).Index)
            Next

            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For i = 0 To dt.Rows.Count - 1
                nom_columna = "descuento_" & dt.Rows(i).Item("ide_descuento")
                dgv.Rows(.RowCount - 1).Cells(nom_columna).Value = f_dblCalcularTotal(dgv, 0, .Columns(nom_columna).Index, .RowCount - 2, .Columns(nom_columna).Index)
            Next

            .Rows(.RowCount - 1).Cells("val_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_devengado").Index, .RowCount - 2, .Columns("val_devengado").Index)
            .Rows(.RowCount - 1).Cells("net_pagado").Value = f_dblCalcularTotal(dgv, 0, .Columns("net_pagado").Index, .RowCount - 2, .Columns("net_pagado").Index)

            .Rows(.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"

        End With

        With dgv.Rows(dgv.RowCount - 1)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = dgvFont
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With

    End Sub

    ''' <summary>
    ''' Builds the preview for the selected section and period. For each active mode it first
    ''' refuses if that document type was already generated: availability and registration are
    ''' checked through nom_generar_nomina, causation through per_cerrado_vacaciones. It also
    ''' requires the select permission for each of the three generation options. Errors go to Error_
    ''' and are reported by f_blnError.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        On Error GoTo Error_

        Dim intDiasPeriodo As Integer
        Dim dt As DataTable

        If g_blnGenerarDisponibilidad = True Then
            If SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND gen_disponibilidad ='S'", g_strConexion).Rows.Count > 0 Then
                MsgBox("Los certificados de disponibilidad presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End If

        If Not SqlS.f_Permiso("Seleccionar", Variables.GENERAR_DISPONIBILIDAD, g_strConexion).PermisoSelect Then Exit Sub

        If g_blnGenerarRegistro Then

            If SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND gen_registro ='S'", g_strConexion).Rows.Count > 0 Then
                MsgBox("Los certificados de registro presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If

        End If
        If Not SqlS.f_Permiso("Seleccionar", Variables.GENERAR_REGISTRO, g_strConexion).PermisoSelect Then Exit Sub

        If g_blnGenerarCausacion Then


            If SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion = '" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND per_cerrado_vacaciones ='S'", g_strConexion).Rows.Count > 0 Then
                MsgBox("Las PROVISIONes contables para esta sección y periodo de pago ya fueron generadas.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If

        End If

        If Not SqlS.f_Permiso("Seleccionar", Variables.GENERAR_CAUSACION, g_strConexion).PermisoSelect Then Exit Sub

        ' The six designer columns stay; the columns of an earlier search are removed first.
        Do While Me.dgvNomina.Columns.Count > 6
            Me.dgvNomina.Columns.RemoveAt(Me.dgvNomina.Columns.Count - 1)
        Loop
        ' Columns are rebuilt on every search, so novelties added to the period since the last
        ' search appear.
        Crear_Estructura_Grilla(Me.dgvNomina)

        Me.dgvNomina.RowCount = 0

        ' Any day count other than 30 is replaced by 30, so the preview always prorates over 30
        ' days, unlike the field set by cboPeriodo.
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)
        intDiasPeriodo = DateDiff(DateInterval.Day, dt.Rows(0).Item("per_desde"), dt.Rows(0).Item("per_hasta")) + 1
        If intDiasPeriodo < 30 Or intDiasPeriodo > 30 Then
            intDiasPeriodo = 30
        End If

        Asignar_Nomina_Grilla(Me.dgvNomina, intDiasPeriodo)

        ' An empty grid gets no total row, which keeps Aceptar's RowCount = 0 check meaningful.
        If Me.dgvNomina.RowCount <> 0 Then Totalizar_Nomina(Me.dgvNomina)

Error_:

        If Err.Number <> 0 Then
            Select Case Err.Number
                Case Else
                    f_blnError(1)
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Sets the button images and a title naming the mode; the first true flag in the order
    ''' availability, registration, causation decides the title.
    ''' </summary>
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load

        On Error GoTo Error_

        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnBuscar.Image = My.Resources.Recursos.buscar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16

        If g_blnGenerarDisponibilidad Then
            Me.Text = "Generar disponibilidades presupuestales"
        ElseIf g_blnGenerarRegistro Then
            Me.Text = "Generar registros presupuestales"
        ElseIf g_blnGenerarCausacion Then
            Me.Text = "Generar causaciones contables"
        End If

Error_:

        If Err.Number <> 0 Then
            Select Case Err.Number
                Case Else
                    f_blnError(1)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Preloads cboPeriodo with periods from every section that are closed but still open for
    ''' vacations. A row is added only when its mes_periodo differs from the previous one added, so
    ''' consecutive rows for the same month show once: months A, A, B give two items. Choosing a
    ''' section later replaces this list.
    ''' </summary>
    Private Sub frmGenerarvacacionesNomina_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim dt As DataTable
        Dim i As Integer
        Dim mes_actual_periodo As String = ""

        dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado_vacaciones ='N' AND per_cerrado ='S' ", g_strConexion)
        For i = 0 To dt.Rows.Count - 1

            If mes_actual_periodo <> dt.Rows(i).Item("mes_periodo") Then
                cboPeriodo.Items.Add(New ItemData(dt.Rows(i).Item("per_desde") & " - " & dt.Rows(i).Item("per_hasta") & " --> " & dt.Rows(i).Item("mes_periodo"), dt.Rows(i).Item("ide_periodo")))
                mes_actual_periodo = dt.Rows(i).Item("mes_periodo")
            End If

        Next

    End Sub

    ''' <summary>
    ''' Exports the grid, including the total row, to a semicolon-separated csv through
    ''' f_blnExportarArchivoPlano, and reports when the grid is empty.
    ''' </summary>
    Private Sub btnExportar_Click_1(sender As Object, e As EventArgs) Handles btnExportar.Click

        Cursor.Current = Cursors.WaitCursor

        If dgvNomina.RowCount > 0 Then
            f_blnExportarArchivoPlano(dgvNomina, "", ";"c, True, True, True, Nothing, "csv", True, True)
        Else
            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)
        End If
    End Sub


End Class
