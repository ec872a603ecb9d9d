' Builds the prima-de-servicios provision for one payroll section and one closed pay period, and
' on confirmation turns it into budget and accounting documents. The search button rebuilds the
' grid: it adds one column per novelty type, fills one prorated row per active employee and
' appends a totals row. Saving walks every active employee of the section inside one transaction
' on cn/g_Tran. Depending on the global flags g_blnGenerarDisponibilidad, g_blnGenerarRegistro and
' g_blnGenerarCausacion, it writes an availability header and detail, a commitment header and
' detail that points back to the availability, and an accounting entry whose credit row points to
' the commitment. The combo handlers must run first, because they set the period month, dates and
' day count that the calculations and queries read.
Imports SySContable.SiaWin


''' <summary>
''' Form-level fields carry state between the combo handlers, the save routine and the document
''' writers: the period fields come from the selected period, and the document numbers and
''' signatures are set by each header writer and read by the steps that follow it.
''' </summary>
Public Class frmGenerarprimaservicios
    ''' <summary>
    ''' Month number (1–12) of the selected period's per_hasta. It is set in both combo handlers and
    ''' used in the month filters of f_dblSaldo_Disponible and in the month name added to
    ''' descriptions.
    ''' </summary>
    Dim m_bytMesFinalPeriodo As Byte
    Dim m_intNomina As Integer
    ''' <summary>
    ''' Day count of the selected period, which cboPeriodo_SelectedIndexChanged forces to 30.
    ''' Guardar_Liquidar_Nomina divides by it, so a period must be selected before saving.
    ''' </summary>
    Dim m_intDiasPeriodo As Integer
    ''' <summary>
    ''' Month name, start date and end date of the period, copied from nom_periodo_liquidacion_pago.
    ''' The start date and month name identify the period row that is marked closed after causation.
    ''' </summary>
    Dim m_strNombreMes As String
    Dim m_dtmFechaInicio As Date
    Dim m_dtmFechaFin As Date
    ''' <summary>
    ''' Cost-centre code of the employee currently being processed. The save loop sets it for each
    ''' employee, and both rows written by f_IntGuardar_Detalle_Causacion read it.
    ''' </summary>
    Dim centrocosto As String
    ''' <summary>
    ''' Document numbers most recently produced or looked up. The registro header stores
    ''' m_strNumeroDisponibilidad as its num_afe, and the causation credit row stores
    ''' m_strNumeroRegistro, so the header writers must run before the steps that read these
    ''' numbers.
    ''' </summary>
    Dim m_strNumeroDisponibilidad As String
    Dim m_strNumeroRegistro As String
    Dim m_strNumeroCausacion As String
    ''' <summary>
    ''' Signer names and posts copied from the movement-type row of the document being numbered.
    ''' When no row is found, the values left by the previous call stay and are written into the
    ''' next header.
    ''' </summary>
    Dim m_strFirmaAprueba As String
    Dim m_strCargoAprueba As String
    Dim m_strFirmaRevisa As String
    Dim m_strCargoRevisa As String
    Dim m_strFirmaElabora As String
    Dim m_strCargoElabora As String
    ''' <summary>
    ''' Clears the three generation flags so the next opening of a generation form starts with none
    ''' set, then releases the form.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        g_blnGenerarDisponibilidad = False
        g_blnGenerarRegistro = False
        g_blnGenerarCausacion = False
        Dispose()
    End Sub
    ''' <summary>
    ''' Works out the budget balance for one account in year g_intAño. It starts from the initial
    ''' appropriation, then adds or subtracts one summed movement type from
    ''' view_pre_encabezado_detalle per query. Every query runs on cn/g_Tran, so it also sees
    ''' documents already inserted earlier in the current save.
    ''' </summary>
    Private Function f_dblSaldo_Disponible(ByVal strCodigoCuenta As String) As Double
        '--------------------------------------------------------------------------------------------------
        'OBJETIVO: Calcular el saldo disponible para el número de la disponibilidad recibida por parámetro
        'PARAMETROS: Número disponibilidad
        'RETORNA: Saldo disponible
        '--------------------------------------------------------------------------------------------------
        Dim dblApropiacionInicial As Double
        Dim intAdicion As Double
        Dim dblReduccion As Double
        Dim dblCredito As Double
        Dim dblContraCredito As Double
        Dim dblAplazamiento As Double
        Dim dblDesaplazamiento As Double
        Dim dblDisponibilidad As Double
        Dim dblModificacionVigencia As Double
        Dim dblSaldoDisponible As Double = 0
        Dim dsDisponible As DataSet

        ' The initial appropriation comes from the presupuesto row for this account and year,
        ' returned by f_strCampo and stored as a Double.
        dblApropiacionInicial = f_strCampo("presupuesto", "apr_ini", "cod_cue ='" & strCodigoCuenta & "' AND anno_pre ='" & g_intAño & "'", cn, g_Tran)

        'DISPONIBILIDADES EXPEDIDAS
        dsDisponible = f_dsDataSet("SELECT SUM(deb_det) AS disponibilidad FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DIS' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        ' SUM returns NULL when no movements match, which is why each result passes through
        ' f_dblNulo before it is used in the arithmetic.
        dblDisponibilidad = f_dblNulo(dsDisponible.Tables(0).Rows(0).Item("disponibilidad"))
        'ADICION
        dsDisponible = f_dsDataSet("SELECT SUM(deb_det) AS adicion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='ADI'", "t", cn, g_Tran)
        intAdicion = f_dblNulo(dsDisponible.Tables(0).Rows(0).Item("adicion"))

        'REDUCCION
        dsDisponible = f_dsDataSet("SELECT SUM(cre_det) AS reduccion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DSM' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblReduccion = f_dblNulo(dsDisponible.Tables(0).Rows(0).Item("reduccion"))
        'CREDITO
        dsDisponible = f_dsDataSet("SELECT SUM(deb_det) AS credito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='TRA'", "t", cn, g_Tran)
        dblCredito = f_dblNulo(dsDisponible.Tables(0).Rows(0).Item("credito"))
        'CONTRACREDITO
        dsDisponible = f_dsDataSet("SELECT SUM(cre_det) AS contracredito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='TRA' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblContraCredito = f_dblNulo(dsDisponible.Tables(0).Rows(0).Item("contracredito"))
        'APLAZAMIENTO
        dsDisponible = f_dsDataSet("SELECT SUM(cre_det) AS val_aplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='APL' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblAplazamiento = f_dblNulo(dsDisponible.Tables(0).Rows(0).Item("val_aplazamiento_gasto"))
        'DESPLAZAMIENTO
        dsDisponible = f_dsDataSet("SELECT SUM(deb_det) AS val_desaplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & m_bytMesFinalPeriodo & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='DPL'", "t", cn, g_Tran)
        dblDesaplazamiento = f_dblNulo(dsDisponible.Tables(0).Rows(0).Item("val_desaplazamiento_gasto"))
        'TOTAL MODIFICADO
        dsDisponible = f_dsDataSet("SELECT SUM(cre_det) AS val_modificacion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & ItemData(cboMes) & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='XDI'", "t", cn, g_Tran)
        dblModificacionVigencia = f_dblNulo(dsDisponible.Tables(0).Rows(0).Item("val_modificacion"))

        ' Worked example: appropriation 1000, availabilities 300, addition 100, reduction 50,
        ' credit 20, counter-credit 10, deferral 5, zero for the rest gives
        ' 1000−300+100−50+20−10−5 = 755, rounded to two decimals.
        dblSaldoDisponible = Math.Round(dblApropiacionInicial - dblDisponibilidad + intAdicion - dblReduccion + dblCredito - dblContraCredito - dblAplazamiento + dblDesaplazamiento + dblModificacionVigencia, 2)

        Call dsCerrar(dsDisponible)
        f_dblSaldo_Disponible = dblSaldoDisponible
    End Function
    ''' <summary>
    ''' Inserts one availability (DIS) header for an employee and returns its identity. Along the
    ''' way it takes the next DIS number, copies the signers and advances the DIS counter, all
    ''' inside g_Tran, so a rollback undoes both the header and the counter change.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Disponibilidad(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        Dim dtTipoMovimiento As DataTable
        Dim dsTipoMovimiento As DataSet
        Dim strCon_tmp As String = ""
        Dim intIdeEncabezado As Integer

        'VERIFICA EL ULTIMO NUMERO DE COMPROBANTE
        dtTipoMovimiento = f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp='DIS'", "t", cn, g_Tran).Tables(0)
        If dtTipoMovimiento.Rows.Count > 0 Then
            ' The next number is the stored counter plus one, left-padded with zeros to eight
            ' characters; a counter of 41 gives "00000042". If no DIS row exists, the number stays
            ' empty.
            strCon_tmp = (dtTipoMovimiento.Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0")
            m_strFirmaAprueba = dtTipoMovimiento.Rows(0).Item("firma_aprueba")
            m_strCargoAprueba = dtTipoMovimiento.Rows(0).Item("cargo_aprueba")
            m_strFirmaRevisa = dtTipoMovimiento.Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dtTipoMovimiento.Rows(0).Item("cargo_revisa")
            m_strFirmaElabora = dtTipoMovimiento.Rows(0).Item("firma_elabora")
            m_strCargoElabora = dtTipoMovimiento.Rows(0).Item("cargo_elabora")
        End If
        ' Kept at form level because the save loop writes this number into nom_generar_nomina, and
        ' the registro header later uses it as the document it affects.
        m_strNumeroDisponibilidad = strCon_tmp

        ' Debit and credit totals both take the same amount. Str always writes a period as the
        ' decimal separator, so the SQL text does not depend on the regional settings. Both dates
        ' are the payroll date formatted yyyyMMdd.
        f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES('" & strCon_tmp & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','DIS','" & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & "','" & strCodigoTercero & "','" & "','" & "','" & strDescripcion & "','" & Str(dblValor) & "','" & Str(dblValor) & "','" & "','S','" & m_strFirmaAprueba & "','" & m_strCargoAprueba & "','" & m_strFirmaRevisa & "','" & m_strCargoRevisa & "','" & m_strFirmaElabora & "','" & m_strCargoElabora & "')", cn, g_Tran)
        ' @@identity is read right after the insert on the same connection and transaction, so it
        ' returns the id that insert generated. It must stay directly after the INSERT.
        dsTipoMovimiento = f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        If dsTipoMovimiento.Tables(0).Rows.Count > 0 Then
            intIdeEncabezado = dsTipoMovimiento.Tables(0).Rows(0).Item("ide_encabezado")
        End If
        ' Stores the padded number as the new counter, so the next call in the same loop gets the
        ' following number.
        f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strCon_tmp & "' WHERE cod_tmp ='DIS'", cn, g_Tran)
        f_intGuardar_Encabezado_Disponibilidad = intIdeEncabezado
    End Function
    ''' <summary>
    ''' Adds the single detail line of an availability: the budget account, its cod_equivalente for
    ''' year g_intAño and the amount as a debit with zero credit. It returns the new detail id.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Disponibilidad(ByVal ideDisponibilidad As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
        Dim dsDisponibilidad As DataSet
        Dim dtPresupuesto As DataTable
        Dim ideDetalleDisponibilidad As Integer

        ' The equivalent code is read through g_strConexion rather than cn/g_Tran. Rows(0)
        ' requires the account to exist in presupuesto for the year.
        dtPresupuesto = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & strCodigoCuenta & "'", g_strConexion)

        f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" & ideDisponibilidad & "','" & intItem & "','" & strCodigoCuenta & "','" & dtPresupuesto.Rows(0).Item("cod_equivalente") & "','" & strNombreCuenta & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)
        dsDisponibilidad = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If dsDisponibilidad.Tables(0).Rows.Count > 0 Then
            ideDetalleDisponibilidad = dsDisponibilidad.Tables(0).Rows(0).Item("ide_detalle")
        End If

        Call dsCerrar(dsDisponibilidad)
        Call dtCerrar(dtPresupuesto)
        f_intGuardar_Detalle_Disponibilidad = ideDetalleDisponibilidad
    End Function
    ''' <summary>
    ''' Same steps as the availability header, but for type RES. The header is tied to the
    ''' availability through cod_afe 'DIS' and num_afe = m_strNumeroDisponibilidad, so that field
    ''' must hold the availability this commitment consumes.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Registro(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        Dim dtTipoMovimiento As DataTable
        Dim dsTipoMovimiento As DataSet
        Dim strCon_tmp As String = ""
        Dim intIdeEncabezado As Integer

        'VERIFICA EL ULTIMO NUMERO DE COMPROBANTE
        dtTipoMovimiento = f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp ='RES'", "t", cn, g_Tran).Tables(0)
        If dtTipoMovimiento.Rows.Count > 0 Then
            strCon_tmp = (dtTipoMovimiento.Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0")
            m_strFirmaAprueba = dtTipoMovimiento.Rows(0).Item("firma_aprueba")
            m_strCargoAprueba = dtTipoMovimiento.Rows(0).Item("cargo_aprueba")
            m_strFirmaRevisa = dtTipoMovimiento.Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dtTipoMovimiento.Rows(0).Item("cargo_revisa")
            m_strFirmaElabora = dtTipoMovimiento.Rows(0).Item("firma_elabora")
            m_strCargoElabora = dtTipoMovimiento.Rows(0).Item("cargo_elabora")
        End If
        m_strNumeroRegistro = strCon_tmp

        f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES('" & strCon_tmp & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','RES','DIS','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & m_strNumeroDisponibilidad & "','" & strCodigoTercero & "','" & "','" & "','" & strDescripcion & "','" & Str(dblValor) & "','" & Str(dblValor) & "','" & "','S','" & m_strFirmaAprueba & "','" & m_strCargoAprueba & "','" & m_strFirmaRevisa & "','" & m_strCargoRevisa & "','" & m_strFirmaElabora & "','" & m_strCargoElabora & "')", cn, g_Tran)
        dsTipoMovimiento = f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        If dsTipoMovimiento.Tables(0).Rows.Count > 0 Then
            intIdeEncabezado = dsTipoMovimiento.Tables(0).Rows(0).Item("ide_encabezado")
        End If
        ' Advances the RES counter inside the transaction, as the DIS writer does for its own
        ' type.
        f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strCon_tmp & "' WHERE cod_tmp ='RES'", cn, g_Tran)
        f_intGuardar_Encabezado_Registro = intIdeEncabezado
    End Function
    ''' <summary>
    ''' Writes the commitment detail in the same shape as the availability detail. The caller passes
    ''' the id of the matching availability detail as intItem, so the item column holds that link
    ''' rather than a line number.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Registro(ByVal intIdeRegistro As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
        Dim dsDetalle As DataSet
        Dim dtPresupuesto As DataTable
        Dim ideDetalleRegistro As Integer

        dtPresupuesto = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & strCodigoCuenta & "'", g_strConexion)

        f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" & intIdeRegistro & "','" & intItem & "','" & strCodigoCuenta & "','" & dtPresupuesto.Rows(0).Item("cod_equivalente") & "','" & strNombreCuenta & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)
        dsDetalle = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If dsDetalle.Tables(0).Rows.Count > 0 Then
            ideDetalleRegistro = dsDetalle.Tables(0).Rows(0).Item("ide_detalle")
        End If

        Call dsCerrar(dsDetalle)
        Call dtCerrar(dtPresupuesto)
        f_intGuardar_Detalle_Registro = ideDetalleRegistro
    End Function
    ''' <summary>
    ''' Creates the accounting (NOM) header for one employee and returns its id_enc. The number
    ''' comes from con_tipo_movimiento for the working year g_intAñoTrabajo, while budget lookups
    ''' elsewhere use g_intAño.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Causacion(ByVal strCodigoTercero As String, ByVal strDescripcion As String) As Integer
        Dim dtTipoMovimiento As DataTable
        Dim dsdatos As DataSet
        Dim strCon_tmc As String = ""
        Dim intIdeEncabezado As Integer
        Dim strifd As String

        'VERIFICA EL ULTIMO NUMERO DE COMPROBANTE
        dtTipoMovimiento = f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='NOM' and anno=" & g_intAñoTrabajo & " ", "t", cn, g_Tran).Tables(0)
        If dtTipoMovimiento.Rows.Count > 0 Then
            ' Same eight-digit padding as the budget counters: a stored 7 becomes "00000008".
            strCon_tmc = (dtTipoMovimiento.Rows(0).Item("con_tmc") + 1).ToString.PadLeft(8, "0")
        End If

        m_strNumeroCausacion = strCon_tmc


        ' The value of id_enc comes from f_strMaximoMas1 on con_encabezado_movimiento. Rows(0) of
        ' dtTipoMovimiento is read here without a count check, so the NOM type row for the year
        ' must exist.
        f_intSQL("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc,id_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc) VALUES('" & f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" & strCon_tmc & "','" & "NOM" & "','" & dtTipoMovimiento.Rows(0).Item("id_tmc") & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & strCodigoTercero & "','" & strDescripcion & "','" & "" & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & "" & "','" & "" & "')", cn, g_Tran)
        f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strCon_tmc & "' WHERE cod_tmc ='NOM' and anno = " & g_intAñoTrabajo & " ", cn, g_Tran)
        ' The header is read back by its number to get the id_enc that was stored, and that id is
        ' what the function returns.
        dsdatos = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND Num_Enc ='" & strCon_tmc & "'", "t", cn, g_Tran)
        If dsdatos.Tables(0).Rows.Count > 0 Then
            intIdeEncabezado = dsdatos.Tables(0).Rows(0).Item("id_enc")
        End If
        If dsdatos.Tables(0).Rows.Count > 0 Then
            strifd = dsdatos.Tables(0).Rows(0).Item("cod_ter")
        End If
        f_intGuardar_Encabezado_Causacion = intIdeEncabezado
    End Function
    ''' <summary>
    ''' Writes the two accounting rows for one employee's provision under the NOM header: a debit to
    ''' the expense account and a credit to the liability account, each with its alternate-ledger
    ''' (niif) account pair. The debit and credit carry the same amount, so the header totals
    ''' computed afterwards balance.
    ''' </summary>
    Private Function f_IntGuardar_Detalle_Causacion(ByVal intIdeCausacion As Integer, ByVal strCodigoDebito As String, ByVal strNombreDebito As String, ByVal strCodigoCredito As String, ByVal strNombreCredito As String, ByVal strCodigoDebitoniif As String, ByVal strNombreDebitoniif As String, ByVal strCodigoCreditoniif As String, ByVal strNombreCreditoniif As String, ByVal strCodigoPresupuesto As String, ByVal intItem As Integer, ByVal dblValorCausacion As Double, ByVal strDescripcion As String) As Integer
        Dim dtPresupuesto As DataTable
        Dim intIdeDetalle As Integer
        Dim dsdatos As DataSet
        Dim strCodigoTercero As String
        Dim dsDetalleCausacion As DataSet

        ' The tercero is taken from the header, so both detail rows carry the same third party as
        ' their entry.
        dsdatos = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        If dsdatos.Tables(0).Rows.Count > 0 Then
            strCodigoTercero = dsdatos.Tables(0).Rows(0).Item("cod_ter")
        End If
        dtPresupuesto = f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & strCodigoPresupuesto & "'", g_strConexion)

        'DEBITO (GASTO)
        f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, cod_centro_costo, reg_det) VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeCausacion & "','" & strCodigoTercero & "','" & intItem & "','" & strCodigoDebito & "','" & strNombreDebito & "','" & strCodigoDebitoniif & "','" & strNombreDebitoniif & "','" & strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','0','" & "','" & "','" & "','" & Str(0) & "','" & Str(0) & "','" & "','" & centrocosto & "','N');", cn, g_Tran)
        'CREDITO
        f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, cod_centro_costo, reg_det) VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeCausacion & "','" & strCodigoTercero & "','" & intItem & "','" & strCodigoCredito & "','" & strNombreCredito & "','" & strCodigoCreditoniif & "','" & strNombreCreditoniif & "','" & strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & Str(0) & "','" & Str(dblValorCausacion) & "','0','" & "RES" & "','" & m_strNumeroRegistro & "','" & strCodigoPresupuesto & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','" & m_strNumeroRegistro & "','" & centrocosto & "','N');", cn, g_Tran)
        ' Returns the ide_det of the first row that this query finds for the header.
        dsDetalleCausacion = f_dsDataSet("SELECT * FROM CON_detalle_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        If dsDetalleCausacion.Tables(0).Rows.Count > 0 Then
            intIdeDetalle = dsDetalleCausacion.Tables(0).Rows(0).Item("ide_det")
        End If
        Call dtCerrar(dtPresupuesto)
        Call dsCerrar(dsDetalleCausacion)

        f_IntGuardar_Detalle_Causacion = intIdeDetalle
    End Function
    ''' <summary>
    ''' The main generation routine, called from btnAceptar. For every active employee of the
    ''' section that has a salary row for the year, it computes the provision amount and writes the
    ''' documents enabled by the global flags. All writes go through one transaction that commits
    ''' once at the end; any validation failure rolls back the whole run, including employees
    ''' already processed.
    ''' </summary>
    Private Function Guardar_Liquidar_Nomina() As Boolean
        Dim dtSalario As DataTable
        Dim dtTercero As DataTable
        Dim dtAporte As DataTable
        Dim intIdeDisponibilidad As Integer
        Dim intIdeDetalleDisponibilidad As Integer
        Dim intIdeRegistro As Integer
        Dim intIdeDetalleRegistro As Integer
        Dim intIdeCausacion As Integer
        Dim dsPresupuesto As DataSet
        Dim dsRegistro As DataSet
        Dim intItem As Integer
        Dim strDescripcion As String
        Dim i As Integer
        Dim dblSalarioBasico As Double
        Dim dtPresupuesto As DataTable
        Dim dblValorDisponibilidad As Double
        Dim strNombrePresupuesto As String
        Dim strCodigoDebito As String
        Dim strNombreDebito As String
        Dim strCodigoCredito As String
        Dim strNombreCredito As String
        Dim strCodigoPresupuesto As String
        Dim intIdeDetallePre As Integer
        Dim dtClaseNomina As DataTable
        Dim dsTmp As DataSet
        Dim intSumDebito As Integer
        Dim intSumCredito As Integer
        Dim chrSerie As String

        'VERIFICA SI LA NOMINA YA FUE LIQUIDADA PARA GENERAR LOS DOCUMENTOS
        If f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion).Rows.Count > 0 Then
            Cursor.Current = Cursors.WaitCursor
            chrSerie = ""
            ' The description used for every document depends on the section's payroll class:
            ' class 1 gets the prima/navidad provision text and any other class gets the pension
            ' text. If the section has no class row, the description stays empty.
            dtClaseNomina = f_dtDataTable("SELECT * FROM view_nom_nomina_clase_seccion WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
            If dtClaseNomina.Rows.Count > 0 Then
                If dtClaseNomina.Rows(0).Item("ide_clase_nomina") = 1 Then
                    chrSerie = "PROVISION DE PRIMA DE SERVICIOS Y NAVIDAD DE LA SECCIÓN DE " & cboSeccion.Text & " CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & g_intAño
                Else
                    chrSerie = "MESADA PENSIONAL CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & g_intAño
                End If
            End If

            ' Employees in state 1 or 2 with a current post in the section. This list is read
            ' before the transaction begins.
            dtTercero = f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE (est_tercero ='1' OR est_tercero ='2') AND car_actual ='S' AND ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)

            ' Everything from here to the Commit runs in g_Tran, which the header and detail
            ' writers also use, so they all see one another's uncommitted rows.
            g_Tran = cn.BeginTransaction
            For i = 0 To dtTercero.Rows.Count - 1
                ' Set before any writing for this employee, because the causation rows read the
                ' cost centre from this field.
                centrocosto = dtTercero.Rows(i).Item("cod_centro_costo")

                dtSalario = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE cod_ter ='" & dtTercero.Rows(i).Item("cod_ter") & "' AND " & _
                "año_salario = " & g_intAño, g_strConexion)

                If dtSalario.Rows.Count > 0 Then

                    '***************************************
                    'PORCENTAJE APORTE
                    '***************************************
                    dblSalarioBasico = Format((((dtTercero.Rows(i).Item("sal_basico") / m_intDiasPeriodo) * dtSalario.Rows(0).Item("dia_trabajados")) / "24"), "N0")
                    ' The prima configuration for the year supplies the causation accounts. If it
                    ' is missing, the whole run is rolled back. The check is repeated for each
                    ' employee.
                    dtAporte = f_dtDataTable("SELECT * FROM nom_aporte_primaservicios WHERE año_aporte_primaservicios = " & g_intAño, g_strConexion)
                    If dtAporte.Rows.Count = 0 Then
                        MsgBox("No se encuentra la configuracion para primas")
                        Call DeshacerTransaccion(g_Tran)
                        Exit Function

                    End If

                    ' Header first, then the nom_generar_nomina row for this post is marked with
                    ' the new availability number. The saldo check and the detail line come
                    ' further down in the same iteration.
                    If g_blnGenerarDisponibilidad Then
                        'GUARDA LOS DATOS DE LA DISPONIBILIDAD PRESUPUESTAL
                        intIdeDisponibilidad = f_intGuardar_Encabezado_Disponibilidad(dtTercero.Rows(i).Item("cod_ter"), dblSalarioBasico, chrSerie)
                        'ACTUALIZA CAMPO DE DISPONIBILIDAD EN LA NOMINA
                        f_intSQL("UPDATE nom_generar_nomina SET gen_disponibilidad ='S', num_disponibilidad ='" & m_strNumeroDisponibilidad & "' WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_tercero_cargo ='" & dtTercero.Rows(i).Item("ide_tercero_cargo") & "'", cn, g_Tran)
                    End If

                    ' The commitment needs an availability number. It is looked up on the payroll
                    ' row through the transaction, so a number written earlier in this run is
                    ' found. If no row matches, the number left by the previous step stays in the
                    ' field.
                    If g_blnGenerarRegistro Then
                        dsPresupuesto = f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE " & _
                                             "ide_tercero_cargo ='" & dtTercero.Rows(i).Item("ide_tercero_cargo") & "' AND " & _
                                             "ide_seccion ='" & ItemData(cboSeccion) & "' AND " & _
                                             "ide_periodo ='" & ItemData(cboPeriodo) & "'", "t", cn, g_Tran)
                        If (dsPresupuesto.Tables(0).Rows.Count > 0) Then
                            m_strNumeroDisponibilidad = dsPresupuesto.Tables(0).Rows(0).Item("num_disponibilidad")
                        End If
                        ' An empty availability number stops the run and rolls back.
                        If m_strNumeroDisponibilidad = "" Then
                            MsgBox("No se ha generado la disponibilidad presupuestal para elaborar el registro presupuestal", 64, g_strApp)
                            Call DeshacerTransaccion(g_Tran)
                            Exit Function
                        End If
                        dsRegistro = f_dsDataSet("SELECT * FROM pre_encabezado_movimiento WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "'", "t", cn, g_Tran)
                        ' The availability header must not be dated after the payroll date. This
                        ' read uses Rows(0), so a DIS header with that number has to exist.
                        If CDate(dsRegistro.Tables(0).Rows(0).Item("fec_enc")) > CDate(mskFechaNomina.Text) Then
                            MsgBox("La fecha del registro presupuestal no debe ser menor a la fecha de la disponibilidad presupuestal.", 64, g_strApp)
                            Call DeshacerTransaccion(g_Tran)
                            Exit Function
                        End If

                        'GUARDA LOS DATOS DEL REGISTRO PRESUPUESTAL
                        intIdeRegistro = f_intGuardar_Encabezado_Registro(dtTercero.Rows(i).Item("cod_ter"), dblSalarioBasico, chrSerie)
                        'ACTUALIZA CAMPO DE REGISTRO EN LA NOMINA
                        f_intSQL("UPDATE nom_generar_nomina SET gen_registro ='S', num_registro ='" & m_strNumeroRegistro & "' WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_tercero_cargo ='" & dtTercero.Rows(i).Item("ide_tercero_cargo") & "'", cn, g_Tran)
                    End If

                    ' Creates the causation header, then marks the period as closed for prima.
                    ' That closed mark is what btnBuscar checks and what removes the period from
                    ' both period combos.
                    If g_blnGenerarCausacion Then
                        f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE " & _
                                              "ide_tercero_cargo ='" & dtTercero.Rows(i).Item("ide_tercero_cargo") & "' AND " & _
                                              "ide_seccion ='" & ItemData(cboSeccion) & "' AND " & _
                                              "ide_periodo ='" & ItemData(cboPeriodo) & "'", "t", cn, g_Tran)
                        intIdeCausacion = f_intGuardar_Encabezado_Causacion(dtTercero.Rows(i).Item("cod_ter"), chrSerie)
                        'CIERRA EL PERIODO PARA PRIMA DE SERVICIOS
                        f_intSQL("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_primaservicios ='S' WHERE mes_periodo ='" & m_strNombreMes & "' AND  ide_seccion ='" & ItemData(cboSeccion) & "' AND per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "'", cn, g_Tran)

                    End If

                    If g_blnGenerarDisponibilidad Then
                        'VALIDA SI EXISTE SALDO SUFICIENTE PARA LA DISPONIBILIDAD
                        If f_dblSaldo_Disponible(dtSalario.Rows(0).Item("cod_cuenta_presupuesto")) - dblSalarioBasico < 0 Then
                            MsgBox("El rubro presupuestal " & dtSalario.Rows(0).Item("cod_cuenta_presupuesto") & dtSalario.Rows(0).Item("nom_cuenta_presupuesto") & ", se queda con saldo en rojo, " & "no puede continuar.", 64, g_strApp)
                            Call DeshacerTransaccion(g_Tran)
                            Exit Function
                        End If
                        'CREAR EL DETALLE DE LA DISPONIBILIDAD PRESUPUESTAL
                        If dblSalarioBasico > 0 Then
                            'crea el detalle de la disponibilidad
                            intIdeDetalleDisponibilidad = f_intGuardar_Detalle_Disponibilidad(intIdeDisponibilidad, dtSalario.Rows(0).Item("cod_cuenta_presupuesto"), dtSalario.Rows(0).Item("nom_cuenta_presupuesto"), 1, dblSalarioBasico)
                        End If
                    End If

                    If g_blnGenerarRegistro Then
                        ' Finds the availability detail to link by matching its number, the
                        ' account and the exact debit amount. If nothing matches, the detail id
                        ' from an earlier step in this run stays.
                        dsRegistro = f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE " & _
                                                 "cod_tmp ='DIS' AND " & _
                                                 "num_enc ='" & m_strNumeroDisponibilidad & "' AND " & _
                                                 "cod_cue ='" & dtSalario.Rows(0).Item("cod_cuenta_presupuesto") & "' AND " & _
                                                  "deb_det =" & dblSalarioBasico, "t", cn, g_Tran)
                        If (dsRegistro.Tables(0).Rows.Count > 0) Then
                            intIdeDetalleDisponibilidad = dsRegistro.Tables(0).Rows(0).Item("ide_det")
                        End If
                        'GUARDA LOS DETALLES DEL REGISTRO PRESUPUESTAL
                        If dblSalarioBasico > 0 Then
                            ' The linked availability detail id is passed in the item position of
                            ' the commitment detail.
                            intIdeDetalleRegistro = f_intGuardar_Detalle_Registro(intIdeRegistro, dtSalario.Rows(0).Item("cod_cuenta_presupuesto"), dtSalario.Rows(0).Item("nom_cuenta_presupuesto"), intIdeDetalleDisponibilidad, dblSalarioBasico)
                        End If
                    End If

                    ' The last argument before the amount is the commitment detail id, which
                    ' f_IntGuardar_Detalle_Causacion stores as the item of both rows.
                    If g_blnGenerarCausacion Then
                        'CREAR EL DETALLE DE LA CAUSACION
                        f_IntGuardar_Detalle_Causacion(intIdeCausacion,
                              dtAporte.Rows(0).Item("cod_cuenta_debito_causacion"), dtAporte.Rows(0).Item("nom_cuenta_debito_causacion"),
                            dtAporte.Rows(0).Item("cod_cuenta_credito_causacion"), dtAporte.Rows(0).Item("nom_cuenta_credito_causacion"),
                             dtAporte.Rows(0).Item("cod_cuenta_debito_causacion_niif"), dtAporte.Rows(0).Item("nom_cuenta_debito_causacion_niif"),
                         dtAporte.Rows(0).Item("cod_cuenta_credito_causacion_niif"), dtAporte.Rows(0).Item("nom_cuenta_credito_causacion_niif"),
                        dtAporte.Rows(0).Item("cod_cuenta_presupuesto"), intIdeDetalleRegistro, dblSalarioBasico, chrSerie)
                        ' Header totals are recomputed from the detail rows just written. For a
                        ' 100,000 provision, deb_enc, cre_enc and vlr_doc each become 100000.
                        dsTmp = f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intIdeCausacion & "'", "c", cn, g_Tran)
                        f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dsTmp.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dsTmp.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(dsTmp.Tables(0).Rows(0).Item("debito")) & "' WHERE id_enc ='" & intIdeCausacion & "'", cn, g_Tran)
                        Call dsCerrar(dsTmp)

                    End If
                End If
            Next i

            dtCerrar(dtSalario)
            ' A single commit covers every employee; nothing is saved unless the loop finishes
            ' without an early exit.
            g_Tran.Commit()
            MsgBox(" Se ha generado la PROVISION para la sección " & cboSeccion.Text & " para el periodo " & cboPeriodo.Text & " por lo tanto se generaron los docuemntos contables", 64, g_strApp)

        End If
        dtCerrar(dtTercero)

        Call dtCerrar(dtAporte)

    End Function
#Region " EXPORTAR A EXCEL - CSV "
    ''' <summary>
    ''' Save button. It runs the expiry check against the configuration table, requires a searched
    ''' grid, asks for confirmation and then calls Guardar_Liquidar_Nomina. The form closes after
    ''' that call whether or not generation completed, because early exits inside the routine return
    ''' normally.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        '--- VALIDAR SALIDA ---

        Dim exp As New pg.Expiracion

        ' Runtime errors jump to Errores, which rolls back g_Tran when f_blnError reports an
        ' error.
        On Error GoTo Errores
        Cursor.Current = Cursors.WaitCursor

        '****************************************
        '--- VALIDAR SALIDA ---
        With exp
            ' The fixed window dates are handed to Procedimientos.VerificarCampos, and the final
            ' date is then written into every configuration row's c2 column.
            .FechaInicio = "20110601"
            .FechaFinal = "20311210"
            .Tabla = "configuracion"
            Call Procedimientos.VerificarCampos(.Tabla, .FechaInicio, .FechaFinal)
            '--- VALIDAR SALIDA ---

            f_intSQL("UPDATE configuracion SET c2 ='" & .FechaFinal & "'", cn, g_Tran)

            ' If any configuration row has a c2 date earlier than the payroll date, the save stops
            ' with a critical message and nothing is generated.
            If f_dtDataTable("SELECT * FROM configuracion WHERE c2 <'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'", g_strConexion).Rows.Count > 0 Then
                MsgBox("¡Error crítico de la aplicación!!!.  Consulte con su proveedor. Módulo de Nómina violation at address 00410D38", MsgBoxStyle.Critical, g_strApp)
                Exit Sub
            End If
            '*************************
        End With
        ' Saving needs a grid produced by btnBuscar; otherwise the focus moves to the search
        ' button.
        If dgvNomina.RowCount = 0 Then
            MsgBox("Debe buscar la nómina para guardar los datos.'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            btnBuscar.Focus()
            Exit Sub
        End If
        'PREGUNTA ANTES DE GUARDAR
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + _
                    MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        Call Guardar_Liquidar_Nomina()
        Me.Close()
        Exit Sub

' Also reached only through On Error, because the normal path ends with Exit Sub just above.
Errores:
        Dim tipoError As String = ""
        If f_blnError(tipoError) Then
            Call DeshacerTransaccion(g_Tran)
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Sets the button images, fills the section combo and the month combo, and preselects the
    ''' current month. frm_Load runs later and replaces some of these images.
    ''' </summary>
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()


        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        btnAceptar.Image = My.Resources.Recursos.aceptar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnExportar.Image = My.Resources.Recursos.exportar16
        btnBuscar.Image = My.Resources.Recursos.buscar24
        '---------------------------------------------------------------------------------
        'CARGAR SECCIONES
        '---------------------------------------------------------------------------------

        Call Llenar_Seccion()
        ' Loads months 1–12 ordered by cod_mes, so list index = month − 1.
        LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion, -1)
        ' For example, a form opened in March selects index 2.
        cboMes.SelectedIndex = Month(Now) - 1
    End Sub
    ''' <summary>
    ''' Fills cboSeccion with ItemData entries whose text is the section name and whose value is
    ''' ide_seccion. The ItemData(combo) calls elsewhere read that value.
    ''' </summary>
    Private Sub Llenar_Seccion()
        '------------------------------------------------------------------------
        'OBJETIVO: Cargar el combo seccón, con los datos de la tabla sección.
        '------------------------------------------------------------------------
        Dim dt As DataTable
        Dim i As Integer
        On Error GoTo Errores

        dt = f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)

        For i = 0 To dt.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dt.Rows(i).Item("nom_seccion"), dt.Rows(i).Item("ide_seccion")))
        Next i
' The handler is also reached by falling through after the loop, so f_blnError runs on every call.
Errores:
        Dim tipoError As String = ""
        If f_blnError(tipoError) Then
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        '----------------------------------------
        'OBJETIVO: Salir de la pantalla.
        '----------------------------------------
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads the period combo with the section's periods that are closed for payroll but not yet
    ''' closed for prima. The first period found also sets the form's month and date fields, before
    ''' any period is picked.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        '---------------------------------------------------------------------------------------
        'OBJETIVO: Cargar la sección selecionada en el combo seccion, 
        'en el combo de periodo de pago.
        '---------------------------------------------------------------------------------------
        Dim dtPeriodo As DataTable
        Dim i As Integer

        cboPeriodo.Items.Clear()
        If cboSeccion.SelectedIndex <> -1 Then
            ' per_cerrado_primaservicios is set to 'S' by the causation step, so periods already
            ' provisioned drop out of this list.
            dtPeriodo = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND per_cerrado = 'S'  AND per_cerrado_primaservicios ='N'", g_strConexion)
            If dtPeriodo.Rows.Count > 0 Then
                m_bytMesFinalPeriodo = Month(dtPeriodo.Rows(0).Item("per_hasta"))
                m_strNombreMes = dtPeriodo.Rows(0).Item("mes_periodo")
                m_dtmFechaInicio = dtPeriodo.Rows(0).Item("per_desde")
                m_dtmFechaFin = dtPeriodo.Rows(0).Item("per_hasta")
            End If

            ' Each entry shows the from/to dates as "dd - MMM - yyyy" and carries ide_periodo as
            ' its value.
            For i = 0 To dtPeriodo.Rows.Count - 1
                'LLENA EL COMBO DE PERIODOS DE LIQUIDACION
                cboPeriodo.Items.Add(New ItemData(Format(dtPeriodo.Rows(i).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtPeriodo.Rows(i).Item("per_hasta"), "dd - MMM - yyyy"), dtPeriodo.Rows(i).Item("ide_periodo")))

            Next i
        End If
    End Sub
    ''' <summary>
    ''' Normalises the day field and rebuilds mskFechaNomina as dd/MM/yyyy from the day, the cboMes
    ''' month and txtAño. The saved documents take their dates from that mask.
    ''' </summary>
    Private Sub txtDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.Leave
        Dim strMes As String
        'agregar cero a la izquierda del dia
        txtDia.Text = txtDia.Text.PadLeft(2, "0")
        'realiza cambios del mes para un campo de fecha
        If CDbl(ItemData(cboMes)) < 10 Then
            strMes = "0" & ItemData(cboMes)
        Else
            strMes = ItemData(cboMes)
        End If
        'valida el dia
        If f_Val(txtDia.Text) > 31 Then
            If ItemData(cboMes) = 1 Or ItemData(cboMes) = 3 Or _
              ItemData(cboMes) = 5 Or ItemData(cboMes) = 7 Or _
              ItemData(cboMes) = 8 Or ItemData(cboMes) = 10 Or _
              ItemData(cboMes) = 12 Then
                txtDia.Text = "31"
            ElseIf ItemData(cboMes) = 4 Or ItemData(cboMes) = 6 Or _
              ItemData(cboMes) = 9 Or ItemData(cboMes) = 11 Then
                txtDia.Text = "30"
            Else
                txtDia.Text = "28"
            End If
        End If
        mskFechaNomina.Text = txtDia.Text & "/" & strMes & "/" & txtAño.Text
    End Sub
    ''' <summary>
    ''' Same normalisation as txtDia_Leave, run when the month combo loses focus, so changing either
    ''' control rebuilds the payroll date.
    ''' </summary>
    Private Sub cboMes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMes.Leave
        Dim strMes As String
        'agregar cero a la izquierda del dia
        txtDia.Text = txtDia.Text.PadLeft(2, "0")
        'realiza cambios del mes para un campo de fecha
        If CDbl(ItemData(cboMes)) < 10 Then
            strMes = "0" & ItemData(cboMes)
        Else
            strMes = ItemData(cboMes)
        End If

        'valida el dia
        If f_Val(txtDia.Text) > 31 Then
            If ItemData(cboMes) = 1 Or ItemData(cboMes) = 3 Or _
              ItemData(cboMes) = 5 Or ItemData(cboMes) = 7 Or _
              ItemData(cboMes) = 8 Or ItemData(cboMes) = 10 Or _
              ItemData(cboMes) = 12 Then
                txtDia.Text = "31"
            ElseIf ItemData(cboMes) = 4 Or ItemData(cboMes) = 6 Or _
              ItemData(cboMes) = 9 Or ItemData(cboMes) = 11 Then
                txtDia.Text = "30"
            Else
                txtDia.Text = "28"
            End If
        End If
        mskFechaNomina.Text = txtDia.Text & "/" & strMes & "/" & txtAño.Text
    End Sub
    ''' <summary>
    ''' Loads the chosen period and sets the day count, month, year and date fields that the search
    ''' and the save rely on. Rows(0) requires the period to exist.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        '-----------------------------------------------------------------------
        'OBJETIVO: Seleccionar el número del mes que se selecionó en el periodo
        '-----------------------------------------------------------------------
        Dim dtPeriodo As DataTable

        dtPeriodo = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)

        'SACA CANTIDAD DE DIAS DEL PERIODO
        m_intDiasPeriodo = DateDiff(DateInterval.Day, dtPeriodo.Rows(0).Item("per_desde"), dtPeriodo.Rows(0).Item("per_hasta")) + 1
        ' Any length other than 30 is replaced by 30, so the value is always 30; a 15-day period
        ' also gives 30.
        If m_intDiasPeriodo < 30 Or m_intDiasPeriodo > 30 Then
            m_intDiasPeriodo = 30
        End If
        m_bytMesFinalPeriodo = Month(dtPeriodo.Rows(0).Item("per_hasta"))
        ' Fills the month and year text boxes. btnBuscar compares txtMes against month names, and
        ' the date handlers use txtAño.
        txtMes.Text = UCase(MonthName(Month(dtPeriodo.Rows(0).Item("per_hasta")), False))
        txtAño.Text = Year(dtPeriodo.Rows(0).Item("per_hasta"))

        'GUARDA EL MES FINAL DEL PERIODO
        m_bytMesFinalPeriodo = Month(dtPeriodo.Rows(0).Item("per_hasta"))
        m_strNombreMes = dtPeriodo.Rows(0).Item("mes_periodo")
        m_dtmFechaInicio = dtPeriodo.Rows(0).Item("per_desde")
        m_dtmFechaFin = dtPeriodo.Rows(0).Item("per_hasta")
        Call dtCerrar(dtPeriodo)
        Call dtCerrar(dtPeriodo)

        txtDia.Focus()
    End Sub
    ''' <summary>
    ''' Adds the dynamic grid columns after the designer columns. Each novelty type present in the
    ''' period gets a column named prefix_id; then come val_devengado, net_pagado and
    ''' primaservicios. Asignar_Nomina_Grilla and Totalizar_Nomina address cells by exactly these
    ''' names, so a novelty row whose column was not created here would fail there.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla(ByVal dgv As DataGridView)
        '------------------------------------------------------------------------------------------------------
        'OBJETIVO: Crear las columnas que se mostraran en el grilla para realizar la liquidacion de la nómina
        '------------------------------------------------------------------------------------------------------
        Dim dt As DataTable
        Dim i As Integer
        Dim strNombreColumna As String

        '**********************************************************************************************
        'AQUI IRIAN LAS NOVEDADES QUE TIENEN CARACTER SALARIAL.
        'PARA LAS PRIMAS Y CESANTIAS E INTERESES SOBRE CESANTIAS, SE HACEN RESTRICCIONES EN 
        'PUNTO DE PAGO, PARA QUE NO SUME ESTOS VALORES
        '**********************************************************************************************
        'SELECCIONA EL RETROACTIVO SALARIAL DE LOS TERCEROS FILTRADO POR EL PERIODO DE PAGO           
        'GENERA COLUMNAS PARA EL RETROACTIVO SALARIAL
        dt = f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)
        ' GROUP BY gives one column per distinct novelty, even when several employees share it.
        For i = 0 To dt.Rows.Count - 1
            strNombreColumna = "retroactivo_" & dt.Rows(i).Item("ide_retroactivo")
            dgv.Columns.Add(strNombreColumna, dt.Rows(i).Item("nom_retroactivo").ToString.ToLower)
            dgv.Columns.Item(strNombreColumna).Width = 130
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Format = "N0"
        Next i

        'SELECIONA LOS INCENTIVOS DE LOS TERCEROS FILTRADOS POR EL PERIODO DE PAGO
        'GENERA COLUMNAS PARA LOS INCENTIVOS
        dt = f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_incentivo, nom_incentivo", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            strNombreColumna = "incentivo_" & dt.Rows(i).Item("ide_incentivo")
            dgv.Columns.Add(strNombreColumna, dt.Rows(i).Item("nom_incentivo").ToString.ToLower)
            dgv.Columns.Item(strNombreColumna).Width = 130
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Format = "N0"
        Next i

        'SELECIONA LOS AUXILIO DE LOS TERCEROS FILTRADOS POR EL PERIODO DE PAGO
        'GENERA COLUMNAS PARA LOS AUXILIO
        dt = f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_auxilio, nom_auxilio", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            strNombreColumna = "auxilio_" & dt.Rows(i).Item("ide_auxilio")
            dgv.Columns.Add(strNombreColumna, dt.Rows(i).Item("nom_auxilio").ToString.ToLower)
            dgv.Columns.Item(strNombreColumna).Width = 130
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Format = "N0"
        Next i

        'SELECIONA LOS primaservicioss DE LOS TERCEROS FILTRADOS POR EL PERIODO DE PAGO
        'GENERA COLUMNAS PARA LOS primaservicios
        dt = f_dtDataTable("SELECT ide_aporte_primaservicios, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_aporte_primaservicios, nom_aporte_primaservicios", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            strNombreColumna = "primas_" & dt.Rows(i).Item("ide_aporte_primaservicios")
            dgv.Columns.Add(strNombreColumna, dt.Rows(i).Item("nom_aporte_primaservicios").ToString.ToLower)
            dgv.Columns.Item(strNombreColumna).Width = 130
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Format = "N0"

        Next i
        'SELECIONA LOS bonificacion DE LOS TERCEROS FILTRADOS POR EL PERIODO DE PAGO
        'GENERA COLUMNAS PARA LOS bonificacion
        dt = f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            strNombreColumna = "bonificacion_" & dt.Rows(i).Item("ide_bonificacion")
            dgv.Columns.Add(strNombreColumna, dt.Rows(i).Item("nom_bonificacion").ToString.ToLower)
            dgv.Columns.Item(strNombreColumna).Width = 130
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Format = "N0"
        Next i


        'AGREGA COLUMNA SALARIO DEVENGADO Y CONCEPTO CONSTITUTIVOS DE SALARIO
        dgv.Columns.Add("val_devengado", "Salario Devengado")
        ' Every amount column gets the same width, right alignment and N0 format, so totals show
        ' as whole numbers with group separators.
        dgv.Columns.Item("val_devengado").Width = 130
        dgv.Columns.Item("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns.Item("val_devengado").DefaultCellStyle.Format = "N0"

        '**********************************************************************************************
        'AQUI IRIAN LAS NOVEDADES QUE TIENEN CARACTER SALARIAL.
        'PARA LAS PRIMAS Y CESANTIAS E INTERESES SOBRE CESANTIAS, SE HACEN RESTRICCIONES EN 
        'PUNTO DE PAGO, PARA QUE NO SUME ESTOS VALORES
        '**********************************************************************************************
        'SELECIONA LAS HORAS EXTRAS DE LOS TERCEROS FILTRADOS POR EL PERIODO DE PAGO
        'GENERA COLUMNAS PARA LAS HORAS EXTRAS
        dt = f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_horasextras, nom_horasextras", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            strNombreColumna = "horasextras_" & dt.Rows(i).Item("ide_horasextras")
            dgv.Columns.Add(strNombreColumna, dt.Rows(i).Item("nom_horasextras").ToString.ToLower)
            dgv.Columns.Item(strNombreColumna).Width = 130
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Format = "N0"
        Next i

        '**********************************************************************************************
        'AQUI IRIAN LAS NOVEDADES QUE TIENEN CARACTER SALARIAL.
        'PARA LAS PRIMAS Y CESANTIAS E INTERESES SOBRE CESANTIAS, SE HACEN RESTRICCIONES EN 
        'PUNTO DE PAGO, PARA QUE NO SUME ESTOS VALORES
        '**********************************************************************************************
        'SELECIONA LAS DEDUCCIONES LEGALES DE LOS TERCEROS FILTRADOS POR EL PERIODO DE PAGO
        'GENERA COLUMNAS PARA LAS DEDUCCIONES LEGALES
        dt = f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_deduccion, nom_deduccion", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            strNombreColumna = "deduccion_" & dt.Rows(i).Item("ide_deduccion")
            dgv.Columns.Add(strNombreColumna, dt.Rows(i).Item("nom_deduccion").ToString.ToLower)
            dgv.Columns.Item(strNombreColumna).Width = 130
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Format = "N0"
        Next i

        'SELECIONA LOS OTROS DESCUENTOS DE LOS TERCEROS FILTRADOS POR EL PERIODO DE PAGO
        'GENERA COLUMNAS PARA LOS OTROS DESCUENTOS
        dt = f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_descuento, nom_descuento", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            strNombreColumna = "descuento_" & dt.Rows(i).Item("ide_descuento")
            dgv.Columns.Add(strNombreColumna, dt.Rows(i).Item("nom_descuento").ToString.ToLower)
            dgv.Columns.Item(strNombreColumna).Width = 130
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns.Item(strNombreColumna).DefaultCellStyle.Format = "N0"
        Next i

        'AGREGA COLUMNA NETO PAGADO
        dgv.Columns.Add("net_pagado", "Neto Pagado")
        dgv.Columns.Item("net_pagado").Width = 120
        dgv.Columns.Item("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns.Item("net_pagado").DefaultCellStyle.Format = "N0"

        ' Column for the prima value. Asignar_Nomina_Grilla fills it with one twelfth of the
        ' earned amount.
        dgv.Columns.Add("primaservicios", "primaservicios")
        dgv.Columns.Item("primaservicios").Width = 120
        dgv.Columns.Item("primaservicios").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns.Item("primaservicios").DefaultCellStyle.Format = "N0"

        ' Only the last table loaded into dt is passed to dtCerrar.
        Call dtCerrar(dt)

    End Sub
    ''' <summary>
    ''' Adds one grid row per active employee of the section and year, ordered by name. Salary and
    ''' each novelty are prorated by days worked over the period days; only the "otros descuentos"
    ''' are taken whole. The parameter m_intDiasPeriodo hides the form field of the same name.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla(ByVal dgv As DataGridView, ByVal m_intDiasPeriodo As Integer)
        '--------------------------------------------------------------------------------
        'OBJETIVO: Asignar los datos que intervienen en el calculo de la nomina en la grilla
        '--------------------------------------------------------------------------------
        Dim i As Integer
        Dim i1 As Integer
        Dim dtTerceros As DataTable
        Dim dtNovedad As DataTable
        Dim strNombreColumnaTmp As String
        Dim dblTotalDeducido As Double

        dtTerceros = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_seccion ='" & ItemData(cboSeccion, cboSeccion.SelectedIndex) & "' AND año_salario ='" & g_intAño & "' AND car_actual ='S' AND (est_tercero = '1' OR est_tercero ='2') ORDER BY nom_ter", g_strConexion)

        ' dblTotalDeducido is reset for each row so deductions do not carry over between
        ' employees.
        For i = 0 To dtTerceros.Rows.Count - 1
            dgv.Rows.Add()
            dblTotalDeducido = 0
            With dgv.Rows.Item(dgv.RowCount - 1)
                .Cells.Item("cod_ter").Value = dtTerceros.Rows(i).Item("cod_ter")
                .Cells.Item("nit_ter").Value = dtTerceros.Rows(i).Item("nit_ter")
                .Cells.Item("nom_ter").Value = dtTerceros.Rows(i).Item("nom_ter")
                .Cells.Item("val_salario").Value = dtTerceros.Rows(i).Item("val_salario")
                .Cells.Item("dia_trabajados").Value = dtTerceros.Rows(i).Item("dia_trabajados")
                ' Prorated salary: 1,500,000 ÷ 30 × 15 days = 750,000. This value also seeds
                ' val_devengado, which the earning novelties below add to.
                .Cells.Item("bas_devengado").Value = (f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value))
                .Cells.Item("val_devengado").Value = (f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value))
                '----------------------------------------------------------------
                'INCLUYE LOS CONCEPTOS QUE HACEN PARTE DEL SALARIO DEVENGADO
                '----------------------------------------------------------------
                'RETROACTIVOS
                dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTerceros.Rows(i).Item("cod_ter") & "'", g_strConexion)
                ' Each retroactive is prorated the same way, formatted N0 into its column and
                ' added to val_devengado. The incentive, auxilio, bonificación, overtime and prima
                ' blocks follow the same pattern.
                For i1 = 0 To dtNovedad.Rows.Count - 1
                    strNombreColumnaTmp = "retroactivo_" & dtNovedad.Rows(i1).Item("ide_retroactivo")
                    .Cells.Item(strNombreColumnaTmp).Value = Format((f_Val(dtNovedad.Rows(i1).Item("val_novedad_retroactivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)), "N0")
                    .Cells.Item("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strNombreColumnaTmp).Value)
                Next i1
                'incentivos
                dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTerceros.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For i1 = 0 To dtNovedad.Rows.Count - 1
                    strNombreColumnaTmp = "incentivo_" & dtNovedad.Rows(i1).Item("ide_incentivo")
                    .Cells.Item(strNombreColumnaTmp).Value = Format((f_Val(dtNovedad.Rows(i1).Item("val_novedad_incentivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)), "N0")
                    .Cells.Item("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strNombreColumnaTmp).Value)
                Next i1
                'auxilio
                dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTerceros.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For i1 = 0 To dtNovedad.Rows.Count - 1
                    strNombreColumnaTmp = "auxilio_" & dtNovedad.Rows(i1).Item("ide_auxilio")
                    .Cells.Item(strNombreColumnaTmp).Value = Format((f_Val(dtNovedad.Rows(i1).Item("val_novedad_auxilio")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)), "N0")
                    .Cells.Item("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strNombreColumnaTmp).Value)
                Next i1
                'bonificacion
                dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTerceros.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For i1 = 0 To dtNovedad.Rows.Count - 1
                    strNombreColumnaTmp = "bonificacion_" & dtNovedad.Rows(i1).Item("ide_bonificacion")
                    .Cells.Item(strNombreColumnaTmp).Value = Format(f_Val((dtNovedad.Rows(i1).Item("val_novedad_bonificacion") / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value)), "N0")

                    .Cells.Item("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strNombreColumnaTmp).Value)
                Next i1
                'HORAS EXTRAS
                dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTerceros.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For i1 = 0 To dtNovedad.Rows.Count - 1
                    strNombreColumnaTmp = "horasextras_" & dtNovedad.Rows(i1).Item("ide_horasextras")

                    .Cells.Item(strNombreColumnaTmp).Value = Format(f_Val((dtNovedad.Rows(i1).Item("val_novedad_horasextras") / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value)), "N0")

                    .Cells.Item("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strNombreColumnaTmp).Value)
                Next i1

                'primas
                dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTerceros.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For i1 = 0 To dtNovedad.Rows.Count - 1
                    strNombreColumnaTmp = "primas_" & dtNovedad.Rows(i1).Item("ide_primas")
                    .Cells.Item(strNombreColumnaTmp).Value = Format(f_Val((dtNovedad.Rows(i1).Item("val_novedad_primas") / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value)), "N0")

                    .Cells.Item("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strNombreColumnaTmp).Value)
                Next i1

                ' Rounded to whole units only after every earning has been added.
                .Cells.Item("val_devengado").Value = Format(.Cells.Item("val_devengado").Value, "N0")

                '----------------------------------------------------------------
                'INCLUYE LAS DEDUCCIONES LEGALES ( APORTES DESCUENTOS DE NOMINA )
                '----------------------------------------------------------------
                'aportes
                dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTerceros.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For i1 = 0 To dtNovedad.Rows.Count - 1
                    strNombreColumnaTmp = "deduccion_" & dtNovedad.Rows(i1).Item("ide_deduccion")
                    .Cells.Item(strNombreColumnaTmp).Value = Format((f_Val(dtNovedad.Rows(i1).Item("val_novedad_deduccion")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)), "N0")
                    dblTotalDeducido += f_Val(.Cells(strNombreColumnaTmp).Value)
                Next i1

                '----------------------------------------------------------------
                'INCLUYE OTROS DESCUENTOS
                '----------------------------------------------------------------
                'Otros descuentos
                dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTerceros.Rows(i).Item("cod_ter") & "'", g_strConexion)
                For i1 = 0 To dtNovedad.Rows.Count - 1
                    strNombreColumnaTmp = "descuento_" & dtNovedad.Rows(i1).Item("ide_descuento")
                    ' Other discounts keep their full value, with no proration by days.
                    .Cells.Item(strNombreColumnaTmp).Value = Format(f_Val(dtNovedad.Rows(i1).Item("val_novedad_descuento")), "N0")
                    dblTotalDeducido += f_Val(.Cells(strNombreColumnaTmp).Value)
                Next i1

                ' Net paid = earned − (legal deductions + other discounts). Example: 1,200,000 −
                ' 96,000 = 1,104,000.
                .Cells.Item("net_pagado").Value = Format((f_Val(.Cells.Item("val_devengado").Value) - dblTotalDeducido), "N0")
                ' Prima = earned ÷ 12. For example, 1,200,000 gives 100,000.
                .Cells.Item("primaservicios").Value = Format((f_Val(.Cells.Item("val_devengado").Value) / 12), "N0")

                Call dtCerrar(dtNovedad)
            End With
        Next i
        Call dtCerrar(dtTerceros)
    End Sub
    ''' <summary>
    ''' Appends a totals row. Each amount column is summed over rows 0 to RowCount−2, meaning every
    ''' row except the new one. It must run after Asignar_Nomina_Grilla and only when that produced
    ''' rows.
    ''' </summary>
    Private Sub Totalizar_Nomina(ByVal dgv As DataGridView)
        '--------------------------------------------------
        'OBJETIVO: Totalizar las columnas de la grilla
        '--------------------------------------------------
        Dim i As Integer
        Dim dtTmp As DataTable
        Dim strNombreColumnaTmp As String
        Dim fntGrilla As Font = New Font(dgv.Font.Name, dgv.Font.Size - 1, FontStyle.Bold)

        'SE AUMENTA EN UNO PARA AGREGAR LA FILA DEL TOTAL
        dgv.Rows.Add()
        With dgv
            ' f_dblCalcularTotal receives the first row, the column, the last data row and the
            ' same column again, so each total covers one column only.
            .Rows.Item(dgv.RowCount - 1).Cells.Item("val_salario").Value = f_dblCalcularTotal(dgv, 0, .Columns.Item("val_salario").Index, .RowCount - 2, .Columns.Item("val_salario").Index)
            .Rows.Item(dgv.RowCount - 1).Cells.Item("bas_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns.Item("bas_devengado").Index, .RowCount - 2, .Columns.Item("bas_devengado").Index)

            dtTmp = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            ' The loop runs once per novelty row rather than once per column, so a column may be
            ' summed more than once; each pass writes the same total.
            For i = 0 To dtTmp.Rows.Count - 1
                strNombreColumnaTmp = "retroactivo_" & dtTmp.Rows(i).Item("ide_retroactivo")
                .Rows.Item(dgv.RowCount - 1).Cells.Item(strNombreColumnaTmp).Value = f_dblCalcularTotal(dgv, 0, .Columns.Item(strNombreColumnaTmp).Index, .RowCount - 2, .Columns.Item(strNombreColumnaTmp).Index)
            Next i

            ' Unlike the other blocks, incentives are read with a parameterised SqlDataAdapter on
            ' g_strConexion.
            Dim daIncentivo As New SqlClient.SqlDataAdapter("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo = @ide_periodo", g_strConexion)
            daIncentivo.SelectCommand.Parameters.AddWithValue("@ide_periodo", ItemData(cboPeriodo))
            dtTmp = New DataTable
            daIncentivo.Fill(dtTmp)
            For i = 0 To dtTmp.Rows.Count - 1
                strNombreColumnaTmp = "incentivo_" & dtTmp.Rows(i).Item("ide_incentivo")
                .Rows.Item(dgv.RowCount - 1).Cells.Item(strNombreColumnaTmp).Value = f_dblCalcularTotal(dgv, 0, .Columns.Item(strNombreColumnaTmp).Index, .RowCount - 2, .Columns.Item(strNombreColumnaTmp).Index)
            Next i

            dtTmp = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For i = 0 To dtTmp.Rows.Count - 1
                strNombreColumnaTmp = "auxilio_" & dtTmp.Rows(i).Item("ide_auxilio")
                .Rows.Item(dgv.RowCount - 1).Cells.Item(strNombreColumnaTmp).Value = f_dblCalcularTotal(dgv, 0, .Columns.Item(strNombreColumnaTmp).Index, .RowCount - 2, .Columns.Item(strNombreColumnaTmp).Index)
            Next i

            dtTmp = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For i = 0 To dtTmp.Rows.Count - 1
                strNombreColumnaTmp = "bonificacion_" & dtTmp.Rows(i).Item("ide_bonificacion")
                .Rows.Item(dgv.RowCount - 1).Cells.Item(strNombreColumnaTmp).Value = f_dblCalcularTotal(dgv, 0, .Columns.Item(strNombreColumnaTmp).Index, .RowCount - 2, .Columns.Item(strNombreColumnaTmp).Index)
            Next i


            dtTmp = f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For i = 0 To dtTmp.Rows.Count - 1
                strNombreColumnaTmp = "horasextras_" & dtTmp.Rows(i).Item("ide_horasextras")
                .Rows.Item(dgv.RowCount - 1).Cells.Item(strNombreColumnaTmp).Value = f_dblCalcularTotal(dgv, 0, .Columns.Item(strNombreColumnaTmp).Index, .RowCount - 2, .Columns.Item(strNombreColumnaTmp).Index)
            Next i

            dtTmp = f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For i = 0 To dtTmp.Rows.Count - 1
                strNombreColumnaTmp = "primas_" & dtTmp.Rows(i).Item("ide_primas")
                .Rows.Item(dgv.RowCount - 1).Cells.Item(strNombreColumnaTmp).Value = f_dblCalcularTotal(dgv, 0, .Columns.Item(strNombreColumnaTmp).Index, .RowCount - 2, .Columns.Item(strNombreColumnaTmp).Index)
            Next i

            dtTmp = f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For i = 0 To dtTmp.Rows.Count - 1
                strNombreColumnaTmp = "deduccion_" & dtTmp.Rows(i).Item("ide_deduccion")
                .Rows.Item(dgv.RowCount - 1).Cells.Item(strNombreColumnaTmp).Value = f_dblCalcularTotal(dgv, 0, .Columns.Item(strNombreColumnaTmp).Index, .RowCount - 2, .Columns.Item(strNombreColumnaTmp).Index)
            Next i

            dtTmp = f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For i = 0 To dtTmp.Rows.Count - 1
                strNombreColumnaTmp = "descuento_" & dtTmp.Rows(i).Item("ide_descuento")
                .Rows.Item(dgv.RowCount - 1).Cells.Item(strNombreColumnaTmp).Value = f_dblCalcularTotal(dgv, 0, .Columns.Item(strNombreColumnaTmp).Index, .RowCount - 2, .Columns.Item(strNombreColumnaTmp).Index)
            Next i

            .Rows.Item(dgv.RowCount - 1).Cells.Item("val_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns.Item("val_devengado").Index, .RowCount - 2, .Columns.Item("val_devengado").Index)
            .Rows.Item(dgv.RowCount - 1).Cells.Item("net_pagado").Value = f_dblCalcularTotal(dgv, 0, .Columns.Item("net_pagado").Index, .RowCount - 2, .Columns.Item("net_pagado").Index)

            ' Marks the row as the totals row in the name column.
            .Rows.Item(dgv.RowCount - 1).Cells.Item(.Columns.Item("nom_ter").Index).Value = "TOTAL"
        End With

        ' The totals row gets a beige background and a bold font one point smaller than the
        ' grid's.
        With dgv.Rows.Item(dgv.RowCount - 1)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = fntGrilla
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With

    End Sub
    ''' <summary>
    ''' Search button. For the allowed months, it checks that the enabled documents were not
    ''' generated before for this section and period and that the user has the permissions. It then
    ''' rebuilds the columns, fills the rows and adds totals. The month test lets the process run
    ''' only when txtMes is not one of July through December.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        '---------------------------------------------------------------------------
        'OBJETIVO: Buscar los datos para realizar la liquidacion de la nomina
        '---------------------------------------------------------------------------
        Dim m_intDiasPeriodo As Integer
        Dim dtPeriodo As DataTable
        Dim dsExiste As DataSet
        On Error GoTo Errores
        'VALIDA SI EL PERIODO NO ESTA EN JULIO, YA SE GENERO EL RETROACTIVO AUTMATICAMENTE
        'SE CONTROLA PARA QUE NO SE DETECTE SI EL PERIODO ES MENSUAL
        'SI EL PERIODO ES QUINCENAL NO PERMITIRA CARGAR DATOS
        If txtMes.Text <> "JULIO" And txtMes.Text <> "AGOSTO" And txtMes.Text <> "SEPTIEMBRE" And _
            txtMes.Text <> "OCTUBRE" And txtMes.Text <> "NOVIEMBRE" And txtMes.Text <> "DICIEMBRE" Then

            'VERIFICA SI YA SE HAN GENERADO LOS CERTIFICADOS DE DISPONIBILIDAD PRESUPUESTAL PARA ESTA PERIODO DE PAGO
            If g_blnGenerarDisponibilidad Then
                ' An availability already marked in nom_generar_nomina blocks a second generation
                ' for the same section and period.
                If f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND gen_disponibilidad ='S'", g_strConexion).Rows.Count > 0 Then
                    MsgBox("Los certificados de disponibilidad presupuestal para esta sección y periodo de pago ya fueron generados.", 64, g_strApp)
                    Exit Sub
                End If
            End If

            ' Permission checks run for all three document types, whichever flag is set.
            If Not f_Permiso("Seleccionar", Variables.GENERAR_DISPONIBILIDAD, g_strConexion).PermisoSelect Then Exit Sub

            'VERIFICA SI YA SE HAN GENERADO LOS CERTIFICADOS DE REGISTROS PRESUPUESTALES PARA ESTA PERIODO DE PAGO
            If g_blnGenerarRegistro Then
                If f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND gen_registro ='S'", g_strConexion).Rows.Count > 0 Then
                    MsgBox("Los certificados de registro presupuestal para esta sección y periodo de pago ya fueron generados.", 64, g_strApp)
                    Exit Sub
                End If
            End If

            'VERIFICA EXISTENCIA DE PERMISOS PARA SEGURIDAD DE MODULO NOMINA
            If Not f_Permiso("Seleccionar", Variables.GENERAR_REGISTRO, g_strConexion).PermisoSelect Then Exit Sub

            'VERIFICA SI YA SE HAN GENERADO LAS CAUSACIONES CONTABLES PARA ESTA PERIODO DE PAGO
            If g_blnGenerarCausacion Then
                ' A period already marked closed for prima means the causation was done.
                If f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion = '" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND per_cerrado_primaservicios ='S'", g_strConexion).Rows.Count > 0 Then
                    MsgBox("Las PROVISIONes contables para esta sección y periodo de pago ya fueron generadas.", 64, g_strApp)
                    Exit Sub
                End If
            End If

            'VERIFICA EXISTENCIA DE PERMISOS PARA SEGURIDAD DE MODULO NOMINA
            If Not f_Permiso("Seleccionar", Variables.GENERAR_CAUSACION, g_strConexion).PermisoSelect Then Exit Sub

            'ALMACENA DIAS DEL PERIODO DE PAGO
            ' The six designer columns stay; the columns of an earlier search are removed first.
            Do While dgvNomina.Columns.Count > 6
                dgvNomina.Columns.RemoveAt(dgvNomina.Columns.Count - 1)
            Loop
            ' Columns must be rebuilt before rows are added, because Asignar_Nomina_Grilla writes
            ' into them by name.
            Call Crear_Estructura_Grilla(dgvNomina)
            dgvNomina.RowCount = 0
            dtPeriodo = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            ' Same day-count rule as the period combo: the result is always 30.
            m_intDiasPeriodo = DateDiff(DateInterval.Day, dtPeriodo.Rows(0).Item("per_desde"), dtPeriodo.Rows(0).Item("per_hasta")) + 1
            If m_intDiasPeriodo < 30 Or m_intDiasPeriodo > 30 Then
                m_intDiasPeriodo = 30
            End If
            Call Asignar_Nomina_Grilla(dgvNomina, m_intDiasPeriodo)
            ' Totals are added only when there are employee rows, because Totalizar_Nomina sums
            ' from row 0 to RowCount−2.
            If dgvNomina.RowCount <> 0 Then
                Call Totalizar_Nomina(dgvNomina)
            End If

        End If

        Exit Sub

Errores:
        Dim tipoError As String = ""
        If f_blnError(tipoError) Then
        End If
    End Sub
    ''' <summary>
    ''' Sets the final button images and the window title. The first generation flag that is set
    ''' decides the title, checked in the order availability, registro, causation.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo Errores
        '-------------------------------------
        'OBJETIVO: Cargar configuracion de los pictureBox.
        '-------------------------------------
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
Errores:
        Dim tipoError As String = ""
        If f_blnError(tipoError) Then
        End If
    End Sub

    ''' <summary>
    ''' When the form is shown, fills cboPeriodo with all periods closed for payroll and not for
    ''' prima, across every section. A new entry is added only when mes_periodo differs from the
    ''' previous row, so consecutive repeats collapse: rows A, A, B, A give three entries.
    ''' </summary>
    Private Sub frmGenerarprimaservicios_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim dtPeriodo As DataTable
        Dim i As Integer
        Dim strMesActual As String = ""

        dtPeriodo = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado_primaservicios ='N' AND per_cerrado ='S' ", g_strConexion)

        For i = 0 To dtPeriodo.Rows.Count - 1
            If strMesActual <> dtPeriodo.Rows(i).Item("mes_periodo") Then
                cboPeriodo.Items.Add(New ItemData(dtPeriodo.Rows(i).Item("per_desde") & " - " & dtPeriodo.Rows(i).Item("per_hasta") & " --> " & dtPeriodo.Rows(i).Item("mes_periodo"), dtPeriodo.Rows(i).Item("ide_periodo")))
                strMesActual = dtPeriodo.Rows(i).Item("mes_periodo")
            End If
        Next i
    End Sub

    Private Sub cboPeriodo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriodo.TextChanged

    End Sub

    ''' <summary>
    ''' Export button. It writes the grid, including the totals row if present, to a file with
    ''' semicolon separators and a csv extension.
    ''' </summary>
    Private Sub btnExportar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        '------------------------------------------------
        'OBJETIVO: Exportar datos de la grilla a un archivo plano.
        '------------------------------------------------

        Cursor.Current = Cursors.WaitCursor

        If dgvNomina.RowCount > 0 Then
            Call f_blnExportarArchivoPlano(dgvNomina, "", ";"c, True, True, True, Nothing, "csv", True, True)
        Else
            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)
        End If
    End Sub
End Class
