' Builds the monthly severance (cesantías) and interest provision for one payroll section and
' period. Buscar fills a grid with each listed employee's prorated earnings, deductions and
' estimated cesantías, and Aceptar posts budget and accounting documents inside one transaction on
' cn. The global flags g_blnGenerarDisponibilidad, g_blnGenerarRegistro and g_blnGenerarCausacion
' decide which documents are posted; they are set before the form opens and cleared when it
' closes. Choosing a period stores its month, day count and date range in fields that the SQL
' builders and calculations read later, so a section and period must be chosen before searching or
' saving. Each header function also stores its new document number in a field that later header
' and detail inserts reference.
Imports CrystalDecisions.CrystalReports.Engine
Imports FirebirdSql.Data.FirebirdClient
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing

Public Class frmGenerarcesantias
    'Variables de busqueda de la información
    Dim m_bytMesFinalPeriodo As Byte
    Dim m_intNomina As Integer
    ''' <summary>
    ''' Days in the chosen period, counting both ends, raised to at least 30 by
    ''' cboPeriodo_SelectedIndexChanged. Guardar_Liquidar_Nomina divides the base salary by it, so
    ''' it must be set by selecting a period before saving.
    ''' </summary>
    Dim m_intDiasPeriodo As Integer
    ''' <summary>
    ''' The mes_periodo text of the chosen period. The final update of the save uses it to find the
    ''' period row it marks with per_cerrado_cesantias = 'S'.
    ''' </summary>
    Dim m_strNombreMes As String
    ''' <summary>
    ''' per_desde of the chosen period. Formatted as yyyyMMdd, it completes the WHERE clause of the
    ''' period-closing update together with the section and m_strNombreMes.
    ''' </summary>
    Dim m_dtmFechaInicio As Date
    Dim m_dtmFechaFin As Date
    ''' <summary>
    ''' Cost-centre code of the employee being processed. The save loop sets it before any causación
    ''' detail is written, and f_IntGuardar_Detalle_Causacion copies it into both detail lines, so
    ''' it always holds the current employee's value.
    ''' </summary>
    Dim centrocosto As String
    'Variables para el rubro presupuestal
    'Disponibilidad
    Dim m_strNumeroDisponibilidad As String
    'Registro
    Dim m_strNumeroRegistro As String
    'Causacion
    Dim m_strNumeroCausacion As String
    'Datos de firmas para Presupuestos
    Dim m_strFirmaAprueba As String
    ''' <summary>
    ''' The signature and role fields are filled from the PRE_TIPO_MOVIMIENTO row of the document
    ''' type being created (DIS or RES) and then written into that document's header. If no such row
    ''' exists, they keep whatever the previous header call loaded.
    ''' </summary>
    Dim m_strCargoAprueba As String
    Dim m_strFirmaRevisa As String
    Dim m_strCargoRevisa As String
    Dim m_strFirmaElabora As String
    Dim m_strCargoElabora As String

    ''' <summary>
    ''' Clears all three mode flags so that the next opening of the form must set one again. If none
    ''' is set, the window keeps its designer title and no document of any kind is posted.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.FormClosedEventArgs) _
            Handles MyBase.FormClosed
        g_blnGenerarDisponibilidad = False
        g_blnGenerarRegistro = False
        g_blnGenerarCausacion = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal by doubling each apostrophe. For
    ''' example, O'Neil becomes O''Neil. Convert.ToString turns Nothing and DBNull into an empty
    ''' string, so null values become '' instead of failing.
    ''' </summary>
    Private Function f_strSqlTexto(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Computes the remaining budget balance of one account for g_intAño. It takes the initial
    ''' appropriation, subtracts committed availabilities, reductions, counter-credits and
    ''' deferrals, adds additions, credits, un-deferrals and modifications, and rounds to 2
    ''' decimals. Every query runs on cn inside g_Tran, so it also sees documents inserted earlier
    ''' in the same save.
    ''' </summary>
    Private Function f_dblSaldo_Disponible(ByVal strCodigoCuenta As String) As Double
        f_dblSaldo_Disponible = 0

        Dim dblAprInicial As Double
        Dim dblValorDisponibilidad As Double
        Dim dblValorAdicion As Double
        Dim dblValorReduccion As Double
        Dim dblValorCredito As Double
        Dim dblValorContraCredito As Double
        Dim dblValorAplazamiento As Double
        Dim dblValorDesaplazamiento As Double
        Dim dblValorModificacion As Double
        Dim dtsPresupuesto As DataSet

        ' The account code is escaped once here and then reused in all nine queries below.
        strCodigoCuenta = f_strSqlTexto(strCodigoCuenta)

        'Valor principal devengado
        dblAprInicial = f_strCampo("presupuesto", "apr_ini", "cod_cue ='" & strCodigoCuenta & "' AND anno_pre ='" & g_intAño & "'", cn, g_Tran)

        'Suma de todos los CDP Disponibilidad presupuestal
        dtsPresupuesto = f_dsDataSet("SELECT SUM(deb_det) AS disponibilidad FROM view_pre_encabezado_detalle " & _
                                "WHERE cod_cue ='" & strCodigoCuenta & "' AND " & _
                                "cod_tmp ='DIS' AND " & _
                                "YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        ' f_dblNulo turns the NULL that SUM returns when no row matches into a usable number. For
        ' DIS the sum covers the whole year, with no month limit.
        dblValorDisponibilidad = f_dblNulo(dtsPresupuesto.Tables(0).Rows(0).Item("disponibilidad"))

        'Si hubo adiciones
        dtsPresupuesto = f_dsDataSet("SELECT SUM(deb_det) AS adicion FROM view_pre_encabezado_detalle " & _
                                "WHERE cod_cue ='" & strCodigoCuenta & "' AND " & _
                                "MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND " & _
                                "YEAR(fec_enc) ='" & g_intAño & "' AND " & _
                                "cod_tmp ='ADI'", "t", cn, g_Tran)
        ' Additions (ADI) count only up to m_bytMesFinalPeriodo. A June period ignores additions
        ' dated July or later.
        dblValorAdicion = f_dblNulo(dtsPresupuesto.Tables(0).Rows(0).Item("adicion"))
        'Si hubo reducciones
        dtsPresupuesto = f_dsDataSet("SELECT SUM(cre_det) AS reduccion FROM view_pre_encabezado_detalle " & _
                                "WHERE cod_cue ='" & strCodigoCuenta & "' AND " & _
                                "cod_tmp ='DSM' AND " & _
                                "YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        ' Reductions (DSM) are taken from the credit column over the whole year.
        dblValorReduccion = f_dblNulo(dtsPresupuesto.Tables(0).Rows(0).Item("reduccion"))

        'Si hubo transacciones de creditos
        dtsPresupuesto = f_dsDataSet("SELECT SUM(deb_det) AS credito FROM view_pre_encabezado_detalle " & _
                                "WHERE cod_cue ='" & strCodigoCuenta & "' AND " & _
                                "MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND " & _
                                "YEAR(fec_enc) ='" & g_intAño & "' AND " & _
                                "cod_tmp ='TRA'", "t", cn, g_Tran)
        ' Credits are the debit side of TRA transfers up to the period's month. The counter-credit
        ' query below reads the credit side of the same TRA documents.
        dblValorCredito = f_dblNulo(dtsPresupuesto.Tables(0).Rows(0).Item("credito"))
        'Si hubo transacciones de contracreditos
        dtsPresupuesto = f_dsDataSet("SELECT SUM(cre_det) AS contracredito FROM view_pre_encabezado_detalle " & _
                                "WHERE cod_cue ='" & strCodigoCuenta & "' AND " & _
                                "cod_tmp ='TRA' AND " & _
                                "YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        ' Counter-credits are the credit side of TRA documents, summed over the whole year.
        dblValorContraCredito = f_dblNulo(dtsPresupuesto.Tables(0).Rows(0).Item("contracredito"))

        'Si hubo transacciones de aplazamientos de gastos
        dtsPresupuesto = f_dsDataSet("SELECT SUM(cre_det) AS val_aplazamiento_gasto FROM view_pre_encabezado_detalle " & _
                                "WHERE cod_cue ='" & strCodigoCuenta & "' AND " & _
                                "cod_tmp ='APL' AND " & _
                                "YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        ' Deferrals (APL) are summed from the credit column for the whole year.
        dblValorAplazamiento = f_dblNulo(dtsPresupuesto.Tables(0).Rows(0).Item("val_aplazamiento_gasto"))

        'Si hubo transacciones de desaplazamientos de gastos
        dtsPresupuesto = f_dsDataSet("SELECT SUM(deb_det) AS val_desaplazamiento_gasto FROM view_pre_encabezado_detalle " & _
                                "WHERE cod_cue ='" & strCodigoCuenta & "' AND " & _
                                "MONTH(fec_enc) <='" & m_bytMesFinalPeriodo & "' AND " & _
                                "YEAR(fec_enc) ='" & g_intAño & "' AND " & _
                                "cod_tmp ='DPL'", "t", cn, g_Tran)
        ' Un-deferrals (DPL) are limited to the period month. In this query the month is compared
        ' as a quoted literal.
        dblValorDesaplazamiento = f_dblNulo(dtsPresupuesto.Tables(0).Rows(0).Item("val_desaplazamiento_gasto"))

        'Si hubo Modificacion al presupuesto
        dtsPresupuesto = f_dsDataSet("SELECT SUM(cre_det) AS val_modificacion FROM view_pre_encabezado_detalle " & _
                                "WHERE cod_cue ='" & strCodigoCuenta & "' AND " & _
                                "MONTH(fec_enc) <='" & ItemData(cboMes) & "' AND " & _
                                "YEAR(fec_enc) ='" & g_intAño & "' AND " & _
                                "cod_tmp ='XDI'", "t", cn, g_Tran)
        ' The modification (XDI) month limit comes from the cboMes selection, not from
        ' m_bytMesFinalPeriodo. A different month in cboMes therefore changes this term only.
        dblValorModificacion = f_dblNulo(dtsPresupuesto.Tables(0).Rows(0).Item("val_modificacion"))

        ' Example: apr_ini 1,000,000, DIS 300,000, ADI 50,000 and every other sum 0 gives
        ' 1,000,000 − 300,000 + 50,000 = 750,000. The caller rejects the posting when this balance
        ' minus the cesantías value is negative.
        f_dblSaldo_Disponible = Math.Round(dblAprInicial - dblValorDisponibilidad + dblValorAdicion - dblValorReduccion + dblValorCredito - dblValorContraCredito - dblValorAplazamiento + dblValorDesaplazamiento + dblValorModificacion, 2)
        ' Only the last DataSet assigned to dtsPresupuesto reaches dsCerrar. The earlier ones are
        ' simply replaced.
        dsCerrar(dtsPresupuesto)
    End Function

    'Presupuesto
    'Funciones para generar el documento de la disponibilidad presupuestal
    Private Function f_intGuardar_Encabezado_Disponibilidad(ByVal strCodigoTercero As String, _
                                            ByVal dblValor As Double, _
                                            ByVal strDescripcion As String) As Integer

        ' Creates one availability (DIS) header and returns its identity. The document number is
        ' the DIS counter plus one, padded to 8 digits, and the counter is written back afterwards
        ' so that the next call gets the following number. The header uses the payroll date from
        ' mskFechaNomina for both fec_enc and fec_afe.
        Dim intIdeDisponibilidad As Integer
        Dim dtsEncabezado As DataSet
        Dim dtsTipoMovimiento As DataSet
        Dim strNumeroDisponibilidad As String
        strNumeroDisponibilidad = ""
        strCodigoTercero = f_strSqlTexto(strCodigoTercero)
        strDescripcion = f_strSqlTexto(strDescripcion)

        'Obtener consecutivo de los encabezados de presupuesto
        dtsTipoMovimiento = f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp='DIS'", "t", cn, g_Tran)
        ' With no DIS row in PRE_TIPO_MOVIMIENTO, the number stays empty and the header is
        ' inserted with an empty num_enc.
        If dtsTipoMovimiento.Tables(0).Rows.Count > 0 Then
            ' Example: con_tmp 41 becomes 42 and then "00000042". PadLeft only adds zeros, so a
            ' value that already has 8 or more digits is kept unchanged.
            strNumeroDisponibilidad = (dtsTipoMovimiento.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0")
            'Recuperar los datos de las firmas del documento
            m_strFirmaAprueba = dtsTipoMovimiento.Tables(0).Rows(0).Item("firma_aprueba")
            m_strCargoAprueba = dtsTipoMovimiento.Tables(0).Rows(0).Item("cargo_aprueba")
            m_strFirmaRevisa = dtsTipoMovimiento.Tables(0).Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dtsTipoMovimiento.Tables(0).Rows(0).Item("cargo_revisa")
            m_strFirmaElabora = dtsTipoMovimiento.Tables(0).Rows(0).Item("firma_elabora")
            m_strCargoElabora = dtsTipoMovimiento.Tables(0).Rows(0).Item("cargo_elabora")
        End If

        'Grabar el numero de encabezado en forma global
        m_strNumeroDisponibilidad = strNumeroDisponibilidad
        'Guarda el encabezado de la disponibilidad.
        f_intSQL("INSERT INTO pre_encabezado_movimiento(" & _
                "num_enc, " & _
                "fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, " & _
                "tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, " & _
                "firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) " & _
                "VALUES('" & strNumeroDisponibilidad & "','" & _
                Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','DIS','" & _
                "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
                "','" & strCodigoTercero & "','" & _
                "','" & _
                "','" & strDescripcion & "','" & Str(dblValor) & "','" & _
                Str(dblValor) & "','" & _
                "','S','" & _
                f_strSqlTexto(m_strFirmaAprueba) & "','" & f_strSqlTexto(m_strCargoAprueba) & "','" & _
                f_strSqlTexto(m_strFirmaRevisa) & "','" & f_strSqlTexto(m_strCargoRevisa) & "','" & _
                f_strSqlTexto(m_strFirmaElabora) & "','" & f_strSqlTexto(m_strCargoElabora) & "')", _
                cn, g_Tran)

        'Obtener el id del encabezado para guardar los detalles
        dtsEncabezado = f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        ' The identity is read back in the same transaction right after the insert. When no row
        ' comes back, the function returns 0, and the details are then tied to header 0. The
        ' counter update that follows stores the padded text, which is why the next call can add 1
        ' to it.
        If dtsEncabezado.Tables(0).Rows.Count > 0 Then
            f_intGuardar_Encabezado_Disponibilidad = dtsEncabezado.Tables(0).Rows(0).Item("ide_encabezado")
        End If
        'Actualizar el consecutivo
        f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroDisponibilidad & "' WHERE " & _
                "cod_tmp ='DIS'", cn, g_Tran)
    End Function

    'Guardar el detalle del movimiento
    Private Function f_intGuardar_Detalle_Disponibilidad(ByVal ideDisponibilidad As Integer, _
                                            ByVal strCodigoCuenta As String, _
                                            ByVal strNombreCuenta As String, _
                                            ByVal intItem As Integer, _
                                            ByVal dblValorDisponibilidad As Double) As Integer
        ' Adds the single debit line of an availability under header ideDisponibilidad and returns
        ' the new detail identity. The credit side is written as 0.
        Dim dtsDetalle As DataSet
        Dim dtCodigoExogena As DataTable

        ' Both texts are escaped here and go straight into the insert below.
        strCodigoCuenta = f_strSqlTexto(strCodigoCuenta)
        strNombreCuenta = f_strSqlTexto(strNombreCuenta)

        'Buscar el codigo de la cuenta
        dtCodigoExogena = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE " & _
                                        "anno_pre ='" & g_intAño & "' AND " & _
                                        "cod_cue ='" & strCodigoCuenta & "'", g_strConexion)
        ' cod_equivalente comes from the presupuesto row of the same account and year. It is read
        ' through g_strConexion, outside the transaction, and Rows(0) needs that row to exist.
        f_intSQL("INSERT INTO pre_detalle_movimiento(" & _
                    "id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES(" & _
                    "'" & ideDisponibilidad & "','" & intItem & "','" & strCodigoCuenta & "','" & _
                    f_strSqlTexto(dtCodigoExogena.Rows(0).Item("cod_equivalente")) & "','" & strNombreCuenta & "','" & _
                    Str(dblValorDisponibilidad) & "','" & Str(0) & "')", _
                    cn, g_Tran)

        'Buscar el ide del detalle
        dtsDetalle = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        ' As with the headers, the detail id comes from the identity query on the same transaction
        ' and is 0 if nothing comes back.
        If dtsDetalle.Tables(0).Rows.Count > 0 Then
            f_intGuardar_Detalle_Disponibilidad = dtsDetalle.Tables(0).Rows(0).Item("ide_detalle")
        End If

        dsCerrar(dtsDetalle)
        dtCerrar(dtCodigoExogena)
    End Function

    'Funciones para generar el documento del registro presupuestal
    Private Function f_intGuardar_Encabezado_Registro(ByVal strCodigoTercero As String, _
                                             ByVal dblValor As Double, _
                                             ByVal strDescripcion As String) As Integer

        ' Same sequence as the availability header, but for type RES. Its header is tied to the
        ' availability through cod_afe 'DIS' and num_afe = m_strNumeroDisponibilidad, so that
        ' field must already hold the availability number when this runs.
        Dim intIdeRegistro As Integer
        Dim dtsEncabezado As DataSet
        Dim dtsTipoMovimiento As DataSet
        Dim strNumeroRegistro As String
        strNumeroRegistro = ""
        strCodigoTercero = f_strSqlTexto(strCodigoTercero)
        strDescripcion = f_strSqlTexto(strDescripcion)

        'Obtener consecutivo de los encabezados de presupuesto
        dtsTipoMovimiento = f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp ='RES'", "t", cn, g_Tran)
        ' Without an RES row, m_strNumeroRegistro becomes empty. The causación credit line and the
        ' nom_generar_nomina update then carry an empty register number.
        If dtsTipoMovimiento.Tables(0).Rows.Count > 0 Then
            ' Same numbering rule as DIS: counter + 1, zero-padded to 8 characters, written back
            ' after the insert.
            strNumeroRegistro = (dtsTipoMovimiento.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0")
            'Recuperar los datos de las firmas del documento
            m_strFirmaAprueba = dtsTipoMovimiento.Tables(0).Rows(0).Item("firma_aprueba")
            ' These values replace any signatures left over from a DIS header created earlier for
            ' the same employee.
            m_strCargoAprueba = dtsTipoMovimiento.Tables(0).Rows(0).Item("cargo_aprueba")
            m_strFirmaRevisa = dtsTipoMovimiento.Tables(0).Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dtsTipoMovimiento.Tables(0).Rows(0).Item("cargo_revisa")
            m_strFirmaElabora = dtsTipoMovimiento.Tables(0).Rows(0).Item("firma_elabora")
            m_strCargoElabora = dtsTipoMovimiento.Tables(0).Rows(0).Item("cargo_elabora")
        End If

        'Grabar el numero de encabezado en forma global
        m_strNumeroRegistro = strNumeroRegistro
        'Guarda el encabezado del registro.
        f_intSQL("INSERT INTO pre_encabezado_movimiento(" & _
                "num_enc, " & _
                "fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, " & _
                "tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, " & _
                "firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) " & _
                "VALUES('" & strNumeroRegistro & "','" & _
                Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','RES','DIS'," & _
                "'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & f_strSqlTexto(m_strNumeroDisponibilidad) & "'," & _
                "'" & strCodigoTercero & "','" & _
                "','" & _
                "','" & strDescripcion & "','" & Str(dblValor) & "','" & _
                Str(dblValor) & "','" & _
                "','S','" & _
                f_strSqlTexto(m_strFirmaAprueba) & "','" & f_strSqlTexto(m_strCargoAprueba) & "','" & _
                f_strSqlTexto(m_strFirmaRevisa) & "','" & f_strSqlTexto(m_strCargoRevisa) & "','" & _
                f_strSqlTexto(m_strFirmaElabora) & "','" & f_strSqlTexto(m_strCargoElabora) & "')", _
                cn, g_Tran)

        'Obtener el id del encabezado para guardar los detalles
        dtsEncabezado = f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        ' The returned header id is what the caller passes to f_intGuardar_Detalle_Registro.
        If dtsEncabezado.Tables(0).Rows.Count > 0 Then
            f_intGuardar_Encabezado_Registro = dtsEncabezado.Tables(0).Rows(0).Item("ide_encabezado")
        End If

        'Actualizar el consecutivo
        f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroRegistro & "' WHERE " & _
                "cod_tmp ='RES'", cn, g_Tran)
    End Function

    'Guardar el detalle del registro
    Private Function f_intGuardar_Detalle_Registro(ByVal intIdeRegistro As Integer, _
                                        ByVal strCodigoCuenta As String, _
                                        ByVal strNombreCuenta As String, _
                                        ByVal intItem As Integer, _
                                        ByVal dblValorDisponibilidad As Double) As Integer

        ' Writes one debit line of a budget register, in the same way as the availability detail.
        ' The last parameter is named for availability but carries the register value chosen by
        ' the caller.
        Dim dtsDetalle As DataSet
        Dim dtCodigoExogena As DataTable

        ' The escaped account code serves both the cod_equivalente lookup and the insert.
        strCodigoCuenta = f_strSqlTexto(strCodigoCuenta)
        strNombreCuenta = f_strSqlTexto(strNombreCuenta)

        'Buscar el codigo de la cuenta
        dtCodigoExogena = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE " & _
                                        "anno_pre ='" & g_intAño & "' AND " & _
                                        "cod_cue ='" & strCodigoCuenta & "'", g_strConexion)

        ' The item column receives intItem. In the save loop this is the ide_det of the matching
        ' availability detail, not a running line number.
        f_intSQL("INSERT INTO pre_detalle_movimiento(" & _
                    "id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES(" & _
                    "'" & intIdeRegistro & "','" & intItem & "','" & strCodigoCuenta & "','" & _
                    f_strSqlTexto(dtCodigoExogena.Rows(0).Item("cod_equivalente")) & "','" & strNombreCuenta & "','" & _
                    Str(dblValorDisponibilidad) & "','" & Str(0) & "')", _
                    cn, g_Tran)

        'Buscar el ide del detalle
        dtsDetalle = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        ' Returns 0 when the identity query yields no row.
        If dtsDetalle.Tables(0).Rows.Count > 0 Then
            f_intGuardar_Detalle_Registro = dtsDetalle.Tables(0).Rows(0).Item("ide_detalle")
        End If

        dsCerrar(dtsDetalle)
        dtCerrar(dtCodigoExogena)
    End Function

    'Causacion
    'Funciones para generar el documento de la causacion
    Private Function f_intGuardar_Encabezado_Causacion(ByVal strCodigoTercero As String, _
                                             ByVal strDescripcion As String) As Integer

        ' Creates one accounting (NOM) header for the working year g_intAñoTrabajo and returns its
        ' id_enc. Unlike the budget headers, it gets id_enc from f_strMaximoMas1 and finds the new
        ' row again by type and number, not by an identity query.
        Dim intIdeCausacion As Integer
        Dim dtsEncabezado As DataSet
        Dim dtsTipoMovimiento As DataSet
        Dim strNumeroCausacion As String
        strNumeroCausacion = ""
        ' Third-party code and description are escaped once and reused in the insert.
        strCodigoTercero = f_strSqlTexto(strCodigoTercero)
        strDescripcion = f_strSqlTexto(strDescripcion)

        'Obtener consecutivo de los encabezados de presupuesto
        dtsTipoMovimiento = f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='NOM' and anno = " & g_intAñoTrabajo & " ", "t", cn, g_Tran)
        ' The counter row is picked by both type NOM and year. Each working year therefore numbers
        ' its causaciones separately.
        If dtsTipoMovimiento.Tables(0).Rows.Count > 0 Then
            ' Example: con_tmc 7 becomes "00000008". The insert below reads id_tmc from Rows(0)
            ' outside this If, so a NOM row for g_intAñoTrabajo must exist or the insert raises an
            ' error.
            strNumeroCausacion = (dtsTipoMovimiento.Tables(0).Rows(0).Item("con_tmc") + 1).ToString.PadLeft(8, "0")
        End If

        'Grabar el numero de encabezado en forma global
        m_strNumeroCausacion = strNumeroCausacion
        'Guarda el encabezado de la causacion.
        f_intSQL("INSERT INTO con_encabezado_movimiento (" & _
                "id_enc, " & _
                "num_enc, " & _
                "cod_tmc, " & _
                "id_tmc, " & _
                "fec_enc, " & _
                "cod_ter, " & _
                "des_enc, " & _
                "num_doc, " & _
                "fec_doc, " & _
                "cod_ret, " & _
                "obs_enc" & _
                ") VALUES('" & f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" & _
                strNumeroCausacion & "','NOM','" & _
                dtsTipoMovimiento.Tables(0).Rows(0).Item("id_tmc") & "','" & _
                Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
                strCodigoTercero & "','" & _
                strDescripcion & "','" & _
                "','" & _
                Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
                "','" & _
                "" & "')", _
                cn, g_Tran)
        'Actualizar el consecutivo
        f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strNumeroCausacion & "' WHERE " & _
                "cod_tmc ='NOM' and anno = " & g_intAñoTrabajo & " ", cn, g_Tran)
        'Obtener el id del encabezado para guardar los detalles
        dtsEncabezado = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE " & _
                                    "Cod_Tmc = 'NOM ' AND " & _
                                    "Num_Enc ='" & strNumeroCausacion & "'", "t", cn, g_Tran)
        ' The header is looked up by Cod_Tmc and the new number. Its id_enc is returned, or 0 when
        ' the lookup finds nothing.
        If dtsEncabezado.Tables(0).Rows.Count > 0 Then
            f_intGuardar_Encabezado_Causacion = dtsEncabezado.Tables(0).Rows(0).Item("id_enc")
        End If
        ' The cod_ter read here goes into a local that dies with the If block, so it has no effect
        ' on the result.
        If dtsEncabezado.Tables(0).Rows.Count > 0 Then
            Dim strCodigoTercer As String = dtsEncabezado.Tables(0).Rows(0).Item("cod_ter")
        End If

    End Function

    'Guardar el detalle del registro
    Private Function f_IntGuardar_Detalle_Causacion(ByVal intIdeCausacion As Integer, _
                                                    ByVal strCodigoDebito As String, _
                                                    ByVal strNombreDebito As String, _
                                                    ByVal strCodigoCredito As String, _
                                                    ByVal strNombreCredito As String, _
                                                    ByVal strCodigoDebitoniif As String, _
                                                    ByVal strNombreDebitoniif As String, _
                                                    ByVal strCodigoCreditoniif As String, _
                                                    ByVal strNombreCreditoniif As String, _
                                                    ByVal strCodigoPresupuesto As String, _
                                                    ByVal intItem As Integer, _
                                                    ByVal dblValorCausacion As Double, _
                                                    ByVal strDescripcion As String) As Integer

        ' Writes a balanced pair of accounting lines for one causación: a debit line on the debit
        ' accounts and a credit line on the credit accounts, both for dblValorCausacion. Only the
        ' credit line carries the budget link (RES, register number, budget account and deb_pre).
        ' It returns the ide_det found for the header afterwards.
        Dim dtsDetalleCausacion As DataSet
        Dim dtsEncabezadoCausacion As DataSet
        Dim dtCodigoExogena As DataTable
        Dim strCodigoTercer As String


        ' The third party of both lines is taken from the stored header, not from a parameter, so
        ' the header must be committed in the same transaction before this call.
        dtsEncabezadoCausacion = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE " & _
                                    "Cod_Tmc = 'NOM ' AND " & _
                                    "id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        ' If the header is not found, strCodigoTercer stays Nothing. f_strSqlTexto below then
        ' turns it into an empty string.
        If dtsEncabezadoCausacion.Tables(0).Rows.Count > 0 Then
            strCodigoTercer = dtsEncabezadoCausacion.Tables(0).Rows(0).Item("cod_ter")
        End If
        ' All text values are escaped here because each one is concatenated into the two inserts.
        strCodigoTercer = f_strSqlTexto(strCodigoTercer)
        strCodigoDebito = f_strSqlTexto(strCodigoDebito)
        strNombreDebito = f_strSqlTexto(strNombreDebito)
        strCodigoCredito = f_strSqlTexto(strCodigoCredito)
        strNombreCredito = f_strSqlTexto(strNombreCredito)
        strCodigoDebitoniif = f_strSqlTexto(strCodigoDebitoniif)
        strNombreDebitoniif = f_strSqlTexto(strNombreDebitoniif)
        strCodigoCreditoniif = f_strSqlTexto(strCodigoCreditoniif)
        strNombreCreditoniif = f_strSqlTexto(strNombreCreditoniif)
        strCodigoPresupuesto = f_strSqlTexto(strCodigoPresupuesto)
        strDescripcion = f_strSqlTexto(strDescripcion)


        'Buscar el codigo de la cuenta
        dtCodigoExogena = f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE " & _
                                        "anno_pre ='" & g_intAño & "' AND " & _
                                        "cod_cue ='" & strCodigoPresupuesto & "'", g_strConexion)
        'Guarda el detalle del registro.
        f_intSQL("INSERT INTO con_detalle_movimiento (" & _
                    "ide_det," & _
                    "id_enc," & _
                   "cod_ter," & _
                   "item," & _
                   "cod_cue," & _
                   "nom_cue," & _
                   "cod_cue_niif," & _
                   "nom_cue_niif," & _
                   "des_det," & _
                   "deb_det," & _
                   "cre_det," & _
                   "bas_gra," & _
                   "cod_afe," & _
                   "num_afe," & _
                   "cod_pre," & _
                   "deb_pre," & _
                   "cre_pre," & _
                   "num_reg," & _
                   "cod_centro_costo," & _
                   "reg_det" & _
                   ") VALUES('" & _
                  SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & _
                  intIdeCausacion & "','" & _
                  strCodigoTercer & "','" & _
                  intItem & "','" & _
                  strCodigoDebito & "','" & _
                  strNombreDebito & "','" & _
                  strCodigoDebitoniif & "','" & _
                  strNombreDebitoniif & "','" & _
                  strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo)) & "','" & _
                  Str(dblValorCausacion) & "','" & _
                  Str(0) & "','" & _
                   "0" & "','" & _
                  "" & "','" & _
                  "" & "','" & _
                  "" & "','" & _
                  Str(0) & "','" & _
                  Str(0) & "','" & _
                  "','" & _
                  f_strSqlTexto(centrocosto) & "','" & _
                  "N" & "');", _
                    cn, g_Tran)

        ' The credit line mirrors the debit line above: the same value goes into cre_det and
        ' deb_pre, and m_strNumeroRegistro fills both num_afe and num_reg. Each line gets its own
        ' ide_det from f_strMaximoMas1, and the lines share intItem and the description, which
        ' carries the upper-case month name of m_bytMesFinalPeriodo.
        f_intSQL("INSERT INTO con_detalle_movimiento (" & _
                   "ide_det," & _
                   "id_enc," & _
                   "cod_ter," & _
                   "item," & _
                   "cod_cue," & _
                   "nom_cue," & _
                   "cod_cue_niif," & _
                   "nom_cue_niif," & _
                   "des_det," & _
                   "deb_det," & _
                   "cre_det," & _
                   "bas_gra," & _
                   "cod_afe," & _
                   "num_afe," & _
                   "cod_pre," & _
                   "deb_pre," & _
                   "cre_pre," & _
                   "num_reg," & _
                   "cod_centro_costo," & _
                   "reg_det" & _
                   ") VALUES('" & _
                  SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & _
                  intIdeCausacion & "','" & _
                  strCodigoTercer & "','" & _
                  intItem & "','" & _
                  strCodigoCredito & "','" & _
                  strNombreCredito & "','" & _
                  strCodigoCreditoniif & "','" & _
                  strNombreCreditoniif & "','" & _
                  strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo)) & "','" & _
                  Str(0) & "','" & _
                  Str(dblValorCausacion) & "','" & _
                   "0" & "','" & _
                  "RES" & "','" & _
                  m_strNumeroRegistro & "','" & _
                  strCodigoPresupuesto & "','" & _
                  Str(dblValorCausacion) & "','" & _
                  Str(0) & "','" & _
                  m_strNumeroRegistro & "','" & _
                  f_strSqlTexto(centrocosto) & "','" & _
                  "N" & "');", _
                    cn, g_Tran)
        'Buscar el ide del detalle
        dtsDetalleCausacion = f_dsDataSet("SELECT * FROM CON_detalle_MOVIMIENTO WHERE " & _
                                    "Cod_Tmc = 'NOM ' AND " & _
                                    "id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        ' The return value is the ide_det of the first row that comes back for the header. The
        ' caller ignores it.
        If dtsDetalleCausacion.Tables(0).Rows.Count > 0 Then
            f_IntGuardar_Detalle_Causacion = dtsDetalleCausacion.Tables(0).Rows(0).Item("ide_det")
        End If
        ' dtCodigoExogena is loaded above but only closed here. The inserts use the account code
        ' that was passed in.
        dtCerrar(dtCodigoExogena)
        dsCerrar(dtsDetalleCausacion)
    End Function

    ''' <summary>
    ''' Posts the provision for the selected section and period in one transaction: for each listed
    ''' employee it computes cesantías and interest, then creates the documents whose mode flags are
    ''' on. At the end it marks the period as cesantías-closed and commits. Any validation failure
    ''' rolls back and returns False. Without rows in nom_generar_nomina for the section and period,
    ''' nothing is posted and only the final message is shown.
    ''' </summary>
    Private Function Guardar_Liquidar_Nomina() As Boolean
        Dim dtsTercero As DataTable
        Dim dtsEncabezado As DataSet
        Dim dtsContabilizacion As DataSet
        Dim dtsDetalle As DataSet
        Dim dtsPresupuesto As DataTable
        Dim dtsSalario As DataTable
        Dim dtsSecciones As DataTable
        Dim dtsTercero_cargo As DataTable
        Dim dtsEncabezadoCausacion As DataSet
        Dim btePorcesntaje_Cesantias As Double
        Dim btePorcesntaje_Intereses As Double
        Dim dblValor_Cesantias As Double
        Dim dblValor_Intereses As Double
        Dim dtsCentroCosto As DataTable
        Dim dtsCta_pre_prima As DataTable
        Dim intEncabezadoDisponibilidadId As Integer
        Dim intDetalleDisponibilidadId As Integer
        Dim intEncabezadoRegistroId As Integer
        Dim intDetalleRegistroId As Integer
        Dim intEncabezadoCausacionId As Integer
        Dim intDetalleCausacionId As Integer
        Dim strRutaCertificado As String
        Dim intRow As Integer
        Dim strSqlSeleccionPresupuesto As String
        Dim strCodigoCuentaPresupuesto As String
        Dim dblValorPresupuesto As Double
        Dim dblValorCausacion As Double
        Dim strDescripcion As String
        Dim dataTableFormatoCertificado As DataTable
        Dim strSqlAux As String

        ' nom_generar_nomina must already hold rows for this section and period. Its per-employee
        ' rows are also where the availability and register numbers are stored and read back.
        strSqlAux = "SELECT * FROM nom_generar_nomina WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "'"

        If f_dtDataTable(strSqlAux, g_strConexion).Rows.Count > 0 Then
            ' The wait cursor stays on only until the next UI message pump. It does not wrap the
            ' work in any try/finally.
            Cursor.Current = Cursors.WaitCursor
            strDescripcion = ""
            'Seleccionar el centro de costo del tercero
            strSqlSeleccionPresupuesto = "SELECT * FROM view_nom_nomina_clase_seccion " & _
                                         "WHERE ide_seccion ='" & ItemData(cboSeccion) & "'"

            ' The section's payroll class picks the description: class 1 gives the cesantías
            ' provision text, and any other class gives the pension-payment text. With no matching
            ' row, the description stays empty.
            dtsSecciones = f_dtDataTable(strSqlSeleccionPresupuesto, g_strConexion)

            If dtsSecciones.Rows.Count > 0 Then
                If dtsSecciones.Rows(0).Item("ide_clase_nomina") = 1 Then
                    strDescripcion = "PROVISION DE CESANTIAS E INTERESES DE LA SECCIÓN DE " & cboSeccion.Text & " CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo)) & " AÑO " & g_intAño
                Else
                    ' Both texts end with the upper-case month from m_bytMesFinalPeriodo and the
                    ' year from g_intAño, so the period must have been chosen first.
                    strDescripcion = "MESADA PENSIONAL CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo)) & " AÑO " & g_intAño
                End If
            End If

            'Buscar los funcionarios para liquidar la nomina
            dtsTercero_cargo = f_dtDataTable("SELECT * FROM view_thu_tercero_cargo " & _
                                            "WHERE (est_tercero ='1' OR est_tercero ='2') AND car_actual ='S' AND " & _
                                            "ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)

            'Iniciar la transacción
            g_Tran = cn.BeginTransaction
            ' This runs right after g_Tran is opened. The percentages for g_intAño are read
            ' through g_strConexion, and at least one row must exist.
            Dim dataTable_porcentajes As DataTable = f_dtDataTable("SELECT * FROM nom_porcentaje_descuentos WHERE año_porcentaje = " & g_intAño, g_strConexion)
            ' intRow is still 0 at this point, so the first percentage row is used. The stored
            ' value is a percent, so 8.33 becomes 0.0833. The string "100" is converted to a
            ' number by VB before dividing.
            btePorcesntaje_Cesantias = dataTable_porcentajes.Rows(intRow).Item("por_cesantias") / "100"
            btePorcesntaje_Intereses = dataTable_porcentajes.Rows(intRow).Item("por_cesantias_intereces") / "100"

            ' Each iteration handles one employee cargo row and may create one DIS header, one RES
            ' header and one NOM header of its own. Documents are therefore per employee, not one
            ' per section.
            For intRow = 0 To dtsTercero_cargo.Rows.Count - 1

                ' Setting centrocosto here, before any causación call, is what makes both
                ' accounting lines of this employee carry this cost centre.
                centrocosto = dtsTercero_cargo.Rows(intRow).Item("cod_centro_costo")
                ' Salary data is read per employee and year. Employees without a row in
                ' view_nom_tercero_salario are skipped and get no documents.
                dtsSalario = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE cod_ter ='" & f_strSqlTexto(dtsTercero_cargo.Rows(intRow).Item("cod_ter")) & "' AND " & _
                                                                            "año_salario = " & g_intAño, g_strConexion)
                If dtsSalario.Rows.Count > 0 Then
                    ' Cesantías = sal_basico / m_intDiasPeriodo × dia_trabajados × percentage,
                    ' rounded to a whole number through Format "N0". Example: 1,200,000 / 30 × 30
                    ' × 0.0833 = 99,960.
                    dblValor_Cesantias = Format(dtsTercero_cargo.Rows(intRow).Item("sal_basico") / m_intDiasPeriodo * dtsSalario.Rows(0).Item("dia_trabajados") * btePorcesntaje_Cesantias, "N0")
                    ' The value passed to the causación is cesantías plus cesantías × interest
                    ' rate × 12. Example: with 99,960 and 1% (0.01) it is 99,960 + 11,995.2 =
                    ' 111,955.2.
                    dblValor_Intereses = dblValor_Cesantias + (dblValor_Cesantias * btePorcesntaje_Intereses * "12")

                    ' The cesantías account setup for the year is required even when causación is
                    ' off. Its absence aborts the whole save and rolls everything back.
                    dtsCta_pre_prima = f_dtDataTable("SELECT * FROM nom_aporte_cesantias WHERE año_aporte_cesantias = " & g_intAño, g_strConexion)

                    If dtsCta_pre_prima.Rows.Count = 0 Then
                        MsgBox("No se encuentra la configuracion para primas")
                        SqlS.DeshacerTransaccion(g_Tran)
                        Return False
                    End If
                    'Guardar el encabezado de la disponibilidad presupuestal
                    If g_blnGenerarDisponibilidad Then
                        ' The header takes the cesantías value. Its detail line is written further
                        ' below, only after the balance check passes.
                        intEncabezadoDisponibilidadId = f_intGuardar_Encabezado_Disponibilidad(dtsTercero_cargo.Rows(intRow).Item("cod_ter"), dblValor_Cesantias, strDescripcion)
                        'Guardar el campo para verificar que ya se genero la disponibilidad
                        f_intSQL("UPDATE nom_generar_nomina SET gen_disponibilidad ='S', num_disponibilidad ='" & m_strNumeroDisponibilidad & "' WHERE " & _
                                "ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_tercero_cargo ='" & dtsTercero_cargo.Rows(intRow).Item("ide_tercero_cargo") & "'", cn, g_Tran)
                    End If
                    'Guardar el encabezado del registro presupuestal
                    If g_blnGenerarRegistro Then
                        'Buscar si se genero la disponibilidad para generar el registro
                        dtsContabilizacion = f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & dtsTercero_cargo.Rows(intRow).Item("ide_tercero_cargo") & "' AND " & _
                                                        "ide_seccion ='" & ItemData(cboSeccion) & "' AND " & _
                                                        "ide_periodo ='" & ItemData(cboPeriodo) & "'", "t", cn, g_Tran)
                        ' The availability number comes from this employee's nom_generar_nomina
                        ' row, so a register needs an availability posted earlier for the same
                        ' cargo row.
                        If dtsContabilizacion.Tables(0).Rows.Count > 0 Then
                            ' This overwrites the field, so in registro mode the number written by
                            ' an earlier step or employee is replaced by the stored one. A NULL
                            ' here would fail the assignment instead of reaching the empty check.
                            m_strNumeroDisponibilidad = dtsContabilizacion.Tables(0).Rows(0).Item("num_disponibilidad")
                        End If
                        ' An empty number stops the save, rolls back and returns False before any
                        ' register is written.
                        If m_strNumeroDisponibilidad = "" Then
                            MsgBox("No se ha generado la disponibilidad presupuestal para elaborar el registro presupuestal", MsgBoxStyle.Information, g_strApp)
                            SqlS.DeshacerTransaccion(g_Tran)
                            Return False
                        End If

                        'Verificar que la fecha de la disponibilidad
                        dtsEncabezado = f_dsDataSet("SELECT * FROM pre_encabezado_movimiento WHERE " & _
                                            "cod_tmp ='DIS' AND " & _
                                            "num_enc ='" & f_strSqlTexto(m_strNumeroDisponibilidad) & "'", "t", cn, g_Tran)
                        'validar que la fecha de la disponibilidad sea menor a la fecha de la resolucion cuando es registro presupuestal
                        If CDate(dtsEncabezado.Tables(0).Rows(0).Item("fec_enc")) > CDate(mskFechaNomina.Text) Then
                            ' The check reads Rows(0) of the DIS header with that number. It
                            ' rejects any payroll date earlier than the availability date; equal
                            ' dates pass.
                            MsgBox("La fecha del registro presupuestal no debe ser menor a la fecha de la disponibilidad presupuestal.", MsgBoxStyle.Information, g_strApp)
                            SqlS.DeshacerTransaccion(g_Tran)
                            Return False
                        End If
                        ' The register header reuses the cesantías value and description, and it
                        ' links to m_strNumeroDisponibilidad set just above.
                        intEncabezadoRegistroId = f_intGuardar_Encabezado_Registro(dtsTercero_cargo.Rows(intRow).Item("cod_ter"), dblValor_Cesantias, strDescripcion)
                        'Guardar el campo para verificar que ya se genero el registro
                        f_intSQL("UPDATE nom_generar_nomina SET gen_registro ='S', num_registro ='" & m_strNumeroRegistro & "' WHERE " & _
                                "ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_tercero_cargo ='" & dtsTercero_cargo.Rows(intRow).Item("ide_tercero_cargo") & "'", cn, g_Tran)
                    End If

                    'Guardar el encabezado de la causacion
                    If g_blnGenerarCausacion Then
                        ' This row is read again here, but the header below depends only on the
                        ' third party and the description.
                        dtsEncabezadoCausacion = f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & dtsTercero_cargo.Rows(intRow).Item("ide_tercero_cargo") & "' AND " & _
                                                               "ide_seccion ='" & ItemData(cboSeccion) & "' AND " & _
                                                               "ide_periodo ='" & ItemData(cboPeriodo) & "'", "t", cn, g_Tran)

                        ' One NOM header per employee. Its id is used for both detail lines and
                        ' for the totals update that follows in this iteration.
                        intEncabezadoCausacionId = f_intGuardar_Encabezado_Causacion(dtsTercero_cargo.Rows(intRow).Item("cod_ter"), strDescripcion)
                    End If

                    'Calcular el valor del rubro presupuestal
                    If g_blnGenerarDisponibilidad Then
                        'Buscar el codigo de la cuenta presupuestal
                        If f_dblSaldo_Disponible(dtsSalario.Rows(0).Item("cod_cuenta_presupuesto")) - dblValor_Cesantias < 0 Then
                            ' The balance is checked per employee against documents already
                            ' inserted in this transaction, so earlier employees' availabilities
                            ' reduce the balance seen by later ones. A negative result rolls back
                            ' everything.
                            MsgBox("El rubro presupuestal " & dtsSalario.Rows(0).Item("cod_cuenta_presupuesto") & dtsSalario.Rows(0).Item("nom_cuenta_presupuesto") & ", se queda con saldo en rojo, no puede continuar.", MsgBoxStyle.Information, g_strApp)
                            SqlS.DeshacerTransaccion(g_Tran)
                            Return False
                        Else
                            ' A zero cesantías value leaves the DIS header without a detail line,
                            ' but the header and the nom_generar_nomina mark stay.
                            If dblValor_Cesantias > 0 Then
                                intDetalleDisponibilidadId = f_intGuardar_Detalle_Disponibilidad(intEncabezadoDisponibilidadId, dtsSalario.Rows(0).Item("cod_cuenta_presupuesto"), dtsSalario.Rows(0).Item("nom_cuenta_presupuesto"), 1, dblValor_Cesantias)
                            End If
                        End If
                    End If

                    'Si guarda el registro presupuestal
                    If g_blnGenerarRegistro Then
                        ' The matching availability detail is found by number, account and exact
                        ' debit equal to the cesantías value. The number goes straight into the
                        ' SQL text through the default conversion.
                        dtsDetalle = f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE " & _
                                           "cod_tmp ='DIS' AND " & _
                                           "num_enc ='" & f_strSqlTexto(m_strNumeroDisponibilidad) & "' AND " & _
                                           "cod_cue ='" & f_strSqlTexto(dtsSalario.Rows(0).Item("cod_cuenta_presupuesto")) & "' AND " & _
                                           "deb_det =" & dblValor_Cesantias, "t", cn, g_Tran)

                        ' With no match, intDetalleDisponibilidadId keeps its previous value: the
                        ' id just created in disponibilidad mode, an earlier employee's value, or
                        ' 0.
                        If dtsDetalle.Tables(0).Rows.Count > 0 Then
                            intDetalleDisponibilidadId = dtsDetalle.Tables(0).Rows(0).Item("ide_det")
                        End If

                        'Guardar el detalle del registro presupuestal
                        If dblValor_Cesantias > 0 Then
                            ' The found availability detail id goes in the item position of the
                            ' register detail.
                            intDetalleRegistroId = f_intGuardar_Detalle_Registro(intEncabezadoRegistroId, dtsSalario.Rows(0).Item("cod_cuenta_presupuesto"), dtsSalario.Rows(0).Item("nom_cuenta_presupuesto"), intDetalleDisponibilidadId, dblValor_Cesantias)
                        End If
                    End If

                    If g_blnGenerarCausacion Then
                        ' The accounts come from the yearly nom_aporte_cesantias setup.
                        ' intDetalleRegistroId goes in the item position, and the posted value is
                        ' the interest-inclusive amount from dblValor_Intereses.
                        f_IntGuardar_Detalle_Causacion(intEncabezadoCausacionId, _
                                        dtsCta_pre_prima.Rows(0).Item("cod_cuenta_debito_causacion"), _
                                        dtsCta_pre_prima.Rows(0).Item("nom_cuenta_debito_causacion"), _
                                        dtsCta_pre_prima.Rows(0).Item("cod_cuenta_credito_causacion"), _
                                        dtsCta_pre_prima.Rows(0).Item("nom_cuenta_credito_causacion") _
                                         , dtsCta_pre_prima.Rows(0).Item("cod_cuenta_debito_causacion_niif") _
                                        , dtsCta_pre_prima.Rows(0).Item("nom_cuenta_debito_causacion_niif"), _
                                        dtsCta_pre_prima.Rows(0).Item("cod_cuenta_credito_causacion_niif"), _
                                        dtsCta_pre_prima.Rows(0).Item("nom_cuenta_credito_causacion_niif"), _
                                        dtsCta_pre_prima.Rows(0).Item("cod_cuenta_presupuesto"), _
                                        intDetalleRegistroId, _
                                        dblValor_Intereses, strDescripcion)
                        ' Once both lines exist, the header's debit, credit and document totals
                        ' are set from the sums of its own detail lines. With one balanced pair,
                        ' debit and credit are equal.
                        Dim cmdTotales As New SqlClient.SqlCommand("UPDATE con_encabezado_movimiento SET deb_enc = (SELECT SUM(deb_det) FROM con_detalle_movimiento WHERE id_enc = @id_enc), " & _
                            "cre_enc = (SELECT SUM(cre_det) FROM con_detalle_movimiento WHERE id_enc = @id_enc), vlr_doc = (SELECT SUM(deb_det) FROM con_detalle_movimiento WHERE id_enc = @id_enc) WHERE id_enc = @id_enc", cn, g_Tran)
                        cmdTotales.Parameters.AddWithValue("@id_enc", intEncabezadoCausacionId)
                        cmdTotales.ExecuteNonQuery()
                    End If

                End If

            Next

            ' After the loop, the totals are recomputed for intEncabezadoCausacionId, which by now
            ' holds only the last employee's header, or 0 when no causación was made.
            dtsEncabezadoCausacion = f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                                             "FROM con_detalle_movimiento WHERE id_enc ='" & intEncabezadoCausacionId & "'", "c", cn, g_Tran)

            ' Str writes the sums with a dot decimal separator. A NULL sum, when no detail exists,
            ' goes to Str as is.
            f_intSQL("UPDATE con_encabezado_movimiento SET " & _
                    "deb_enc ='" & Str(dtsEncabezadoCausacion.Tables(0).Rows(0).Item("debito")) & "', " & _
                    "cre_enc ='" & Str(dtsEncabezadoCausacion.Tables(0).Rows(0).Item("credito")) & "', " & _
                    "vlr_doc ='" & Str(dtsEncabezadoCausacion.Tables(0).Rows(0).Item("debito")) & "' " & _
                    "WHERE id_enc ='" & intEncabezadoCausacionId & "'", cn, g_Tran)

            ' Marking the period per_cerrado_cesantias = 'S' removes it from the period lists,
            ' which only show 'N', and makes Buscar refuse it in causación mode.
            f_intSQL("UPDATE nom_periodo_liquidacion_pago " & _
                    "SET per_cerrado_cesantias ='S' " & _
                    "WHERE mes_periodo ='" & f_strSqlTexto(m_strNombreMes) & "' AND " & _
                            " ide_seccion ='" & ItemData(cboSeccion) & "' AND " & _
                            "per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "'", cn, g_Tran)
            ' Commit comes only after all employees succeed. Every early Return False above rolls
            ' back through DeshacerTransaccion first.
            g_Tran.Commit()

            dsCerrar(dtsEncabezadoCausacion)
            dtCerrar(dtsSalario)
        End If
        ' These close calls and the success message also run when nom_generar_nomina had no rows,
        ' so the user sees the message even though nothing was posted.
        dtCerrar(dtsTercero_cargo)
        dtCerrar(dtsCta_pre_prima)

        MsgBox(" Se ha generado la PROVISION para la sección " & cboSeccion.Text & " para el periodo " & cboPeriodo.Text & " por lo tanto se generaron los docuemntos contables", MsgBoxStyle.Information, g_strApp)

    End Function


    ''' <summary>
    ''' Runs the configuration date check, requires a searched grid and a confirmation, then saves
    ''' and closes the form. The result of Guardar_Liquidar_Nomina is not checked, so the form
    ''' closes after a rolled-back save too.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim objFechaValida As New Expiracion
        ' Any runtime error jumps to NombreError, where the transaction is rolled back if
        ' f_blnError returns True.
        On Error GoTo NombreError

        Cursor.Current = Cursors.WaitCursor

        ' The Expiracion object's start and end values are passed to VerificarCampos for the
        ' configuracion table.
        With objFechaValida
            .FechaInicio = "20110601"
            .FechaFinal = "20311210"
            .Tabla = "configuracion"

            VerificarCampos("configuracion", .FechaInicio, .FechaFinal)

            ' c2 of every configuracion row is set to FechaFinal. The next query then stops the
            ' save when any row's c2 is still earlier than the payroll date, compared as yyyyMMdd
            ' text.
            f_intSQL("UPDATE configuracion SET c2 ='" & .FechaFinal & "'", cn, g_Tran)
            If SqlS.f_dtDataTable("SELECT * FROM configuracion WHERE c2 <'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'", g_strConexion).Rows.Count > 0 Then
                MsgBox("¡Error crítico de la aplicación!!!.  Consulte con su proveedor. Módulo de Nómina", MsgBoxStyle.Critical, g_strApp)
                Exit Sub
            End If
        End With

        ' The grid only has rows after Buscar, which makes Buscar a precondition of saving.
        If dgvNomina.RowCount = 0 Then
            MsgBox("Debe buscar la nómina para guardar los datos." & "'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            btnBuscar.Focus()
            Exit Sub
        End If

        ' Answering No returns before anything is written. The configuracion update above has
        ' already run by then.
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub

        Guardar_Liquidar_Nomina()
        Me.Close()

        Exit Sub
NombreError:
        Dim strError As String = ""
        If f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Sets the button icons, loads the section combo and fills cboMes with months 1 to 12 ordered
    ''' by cod_mes.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ''Este llamado es exigido por el Diseñador de Windows Forms.
        InitializeComponent()


        btnAceptar.Image = My.Resources.Recursos.aceptar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnExportar.Image = My.Resources.Recursos.exportar16
        ''Agregue cualquier inicialización después de la llamada a InitializeComponent()
        Call Llenar_Seccion() 'Llenar las secciones

        SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion, -1)
        ' Selecting index Month(Now) − 1 assumes the combo holds exactly the twelve months in
        ' order, so in March it picks the third entry.
        cboMes.SelectedIndex = Month(Now) - 1
    End Sub

    ''' <summary>
    ''' Adds one ItemData per section, with the name shown and ide_seccion as the value, ordered by
    ''' name.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo NombreError
        Dim dtsSecciones As DataTable
        Dim intRow As Integer

        dtsSecciones = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
        For intRow = 0 To dtsSecciones.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData((dtsSecciones.Rows(intRow).Item("nom_seccion")), (dtsSecciones.Rows(intRow).Item("ide_seccion"))))
        Next

' The label is reached after the loop as well as on error, so f_blnError runs after every fill.
NombreError:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the period list for the chosen section from periods that are closed for payroll but
    ''' not yet for cesantías. It also preloads the month and date fields from the first such
    ''' period, which the period selection later overwrites.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dtsPeriodo As DataTable
        Dim intRow As Integer

        ' The list is cleared first, so periods added by the Shown handler for all sections are
        ' replaced by this section's only.
        cboPeriodo.Items.Clear()
        If cboSeccion.SelectedIndex <> -1 Then
            dtsPeriodo = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND per_cerrado = 'S'  AND per_cerrado_cesantias ='N'", g_strConexion)
            'Encontrar el mes a procesar
            If dtsPeriodo.Rows.Count > 0 Then
                ' These fields come from the first returned row, whichever period the user picks
                ' next.
                m_bytMesFinalPeriodo = Month(dtsPeriodo.Rows(0).Item("per_hasta"))
                m_strNombreMes = dtsPeriodo.Rows(0).Item("mes_periodo")
                m_dtmFechaInicio = dtsPeriodo.Rows(0).Item("per_desde")
                m_dtmFechaFin = dtsPeriodo.Rows(0).Item("per_hasta")
            End If
            'Agregar los periodos al combo
            For intRow = 0 To dtsPeriodo.Rows.Count - 1
                ' Each entry shows both dates as "dd - MMM - yyyy" and keeps ide_periodo as its
                ' value.
                cboPeriodo.Items.Add(New ItemData(Format(dtsPeriodo.Rows(intRow).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtsPeriodo.Rows(intRow).Item("per_hasta"), "dd - MMM - yyyy"), (dtsPeriodo.Rows(intRow).Item("ide_periodo"))))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Normalises the day text and rebuilds mskFechaNomina as dd/MM/yyyy from txtDia, the cboMes
    ''' value and txtAño. The cboMes Leave handler repeats the same steps, so the date stays
    ''' consistent whichever control loses focus last.
    ''' </summary>
    Private Sub txtDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.Leave
        Dim strMes As String
        Dim blnBisiesto As Boolean
        ' A single digit is padded, so "7" becomes "07".
        txtDia.Text = txtDia.Text.PadLeft(2, "0")

        If ItemData(cboMes) < 10 Then
            strMes = "0" & ItemData(cboMes)
        Else
            strMes = ItemData(cboMes)
        End If
        'Corregir el dia del mes en el caso de que lo pongan en un mayor numero
        If f_Val(txtDia.Text) > 31 Then
            ' Example: day 45 becomes 31 in January, 30 in April, and 28 in February whatever the
            ' year.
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
    ''' Identical to txtDia_Leave: pads the day, clamps values above 31 to the month's last day (28
    ''' for February) and rebuilds mskFechaNomina.
    ''' </summary>
    Private Sub cboMes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMes.Leave
        Dim strMes As String
        Dim blnBisiesto As Boolean
        txtDia.Text = txtDia.Text.PadLeft(2, "0")

        If ItemData(cboMes) < 10 Then
            strMes = "0" & ItemData(cboMes)
        Else
            strMes = ItemData(cboMes)
        End If
        'Corregir el dia del mes en el caso de que lo pongan en un mayor numero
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
    ''' Loads the chosen period for the working year and fills the shared month, day-count and date
    ''' fields, plus the month and year text boxes. The lookup also requires YEAR(per_desde) =
    ''' g_intAñoTrabajo, and Rows(0) must exist.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        Dim dtsPeriodo As DataTable

        dtsPeriodo = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'" & " and YEAR(per_desde)='" & g_intAñoTrabajo & "'", g_strConexion)
        ' The day count includes both ends. Example: 1 to 31 January gives 30 + 1 = 31, while 1 to
        ' 28 February gives 28, which the next line raises to 30.
        m_intDiasPeriodo = DateDiff(DateInterval.Day, CDate(dtsPeriodo.Rows(0).Item("per_desde")), CDate(dtsPeriodo.Rows(0).Item("per_hasta")), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
        If m_intDiasPeriodo < 30 Then m_intDiasPeriodo = 30
        m_bytMesFinalPeriodo = Month(dtsPeriodo.Rows(0).Item("per_hasta"))
        ' txtAño receives the year of per_hasta, which the Leave handlers then use to build
        ' mskFechaNomina.
        txtMes.Text = UCase(MonthName(Month(dtsPeriodo.Rows(0).Item("per_hasta"))))
        txtAño.Text = Year(dtsPeriodo.Rows(0).Item("per_hasta"))
        m_strNombreMes = dtsPeriodo.Rows(0).Item("mes_periodo")
        m_dtmFechaInicio = dtsPeriodo.Rows(0).Item("per_desde")
        m_dtmFechaFin = dtsPeriodo.Rows(0).Item("per_hasta")
        dtCerrar(dtsPeriodo)
        ' Focus moves to the day box, so leaving it builds the payroll date from the year just
        ' set.
        txtDia.Focus()
    End Sub

    ''' <summary>
    ''' Adds one grid column per distinct concept found in the period's novedad views, using the
    ''' prefixes retroactivo_, incentivo_, auxilio_, primas_, bonificacion_, horasextras_,
    ''' deduccion_ and descuento_ followed by the concept id, plus fixed total columns.
    ''' Asignar_Nomina_Grilla and Totalizar_Nomina address cells by these same names, so a concept
    ''' without a column here would make their cell lookups fail.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla(ByVal dgv As DataGridView)
        Dim dtsDatos As DataTable
        Dim i As Integer
        Dim strColumnName As String

        'conceptos de nómina que se hayan creado

        'Retroactivos
        dtsDatos = SqlS.f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE " & _
                                        "ide_periodo ='" & ItemData(cboPeriodo) & "' " & _
                                        "GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)

        For i = 0 To dtsDatos.Rows.Count - 1
            ' Example: ide_retroactivo 3 gives column "retroactivo_3", headed by its name in lower
            ' case.
            strColumnName = "retroactivo_" & dtsDatos.Rows(i).Item("ide_retroactivo")
            With dgv
                .Columns.Add(strColumnName, dtsDatos.Rows(i).Item("nom_retroactivo").ToString.ToLower)
                .Columns.Item(strColumnName).Width = 130
                .Columns.Item(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        'Incentivos
        dtsDatos = SqlS.f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE " & _
                                        "ide_periodo ='" & ItemData(cboPeriodo) & "' " & _
                                        "GROUP BY ide_incentivo, nom_incentivo", g_strConexion)

        For i = 0 To dtsDatos.Rows.Count - 1
            strColumnName = "incentivo_" & dtsDatos.Rows(i).Item("ide_incentivo")
            With dgv
                .Columns.Add(strColumnName, dtsDatos.Rows(i).Item("nom_incentivo").ToString.ToLower)
                .Columns.Item(strColumnName).Width = 130
                .Columns.Item(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        'Auxilios
        dtsDatos = SqlS.f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE " & _
                                        "ide_periodo ='" & ItemData(cboPeriodo) & "' " & _
                                        "GROUP BY ide_auxilio, nom_auxilio", g_strConexion)

        For i = 0 To dtsDatos.Rows.Count - 1
            strColumnName = "auxilio_" & dtsDatos.Rows(i).Item("ide_auxilio")
            With dgv
                .Columns.Add(strColumnName, dtsDatos.Rows(i).Item("nom_auxilio").ToString.ToLower)
                .Columns.Item(strColumnName).Width = 130
                .Columns.Item(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        'Primas / Aportes
        dtsDatos = SqlS.f_dtDataTable("SELECT ide_aporte_primaservicios, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE " & _
                                        "ide_periodo ='" & ItemData(cboPeriodo) & "' " & _
                                        "GROUP BY ide_aporte_primaservicios, nom_aporte_primaservicios", g_strConexion)

        For i = 0 To dtsDatos.Rows.Count - 1
            ' Prima columns are keyed by ide_aporte_primaservicios, while the fill and total code
            ' builds names from ide_primas. The two ids must match for those cells to be found.
            strColumnName = "primas_" & dtsDatos.Rows(i).Item("ide_aporte_primaservicios")
            With dgv
                .Columns.Add(strColumnName, dtsDatos.Rows(i).Item("nom_aporte_primaservicios").ToString.ToLower)
                .Columns.Item(strColumnName).Width = 130
                .Columns.Item(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        'Bonificaciones
        dtsDatos = SqlS.f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE " & _
                                        "ide_periodo ='" & ItemData(cboPeriodo) & "' " & _
                                        "GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)

        For i = 0 To dtsDatos.Rows.Count - 1
            strColumnName = "bonificacion_" & dtsDatos.Rows(i).Item("ide_bonificacion")
            With dgv
                .Columns.Add(strColumnName, dtsDatos.Rows(i).Item("nom_bonificacion").ToString.ToLower)
                .Columns.Item(strColumnName).Width = 130
                .Columns.Item(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        'Salario devengado
        With dgv
            ' val_devengado is added here and again after the overtime columns.
            ' Cells("val_devengado") refers to it by name in the fill and total code.
            .Columns.Add("val_devengado", "Salario Devengado")
            .Columns.Item("val_devengado").Width = 130
            .Columns.Item("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("val_devengado").DefaultCellStyle.Format = "N0"
        End With

        'Horas extras
        dtsDatos = SqlS.f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE " & _
                                        "ide_periodo ='" & ItemData(cboPeriodo) & "' " & _
                                        "GROUP BY ide_horasextras, nom_horasextras", g_strConexion)

        For i = 0 To dtsDatos.Rows.Count - 1
            strColumnName = "horasextras_" & dtsDatos.Rows(i).Item("ide_horasextras")
            With dgv
                .Columns.Add(strColumnName, dtsDatos.Rows(i).Item("nom_horasextras").ToString.ToLower)
                .Columns.Item(strColumnName).Width = 130
                .Columns.Item(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        'Salario devengado
        With dgv
            .Columns.Add("val_devengado", "Salario Devengado")
            .Columns.Item("val_devengado").Width = 130
            .Columns.Item("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("val_devengado").DefaultCellStyle.Format = "N0"
        End With

        'Deducciones

        dtsDatos = SqlS.f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE " & _
                                        "ide_periodo ='" & ItemData(cboPeriodo) & "' " & _
                                        "GROUP BY ide_deduccion, nom_deduccion", g_strConexion)

        For i = 0 To dtsDatos.Rows.Count - 1
            strColumnName = "deduccion_" & dtsDatos.Rows(i).Item("ide_deduccion")
            With dgv
                .Columns.Add(strColumnName, dtsDatos.Rows(i).Item("nom_deduccion").ToString.ToLower)
                .Columns.Item(strColumnName).Width = 130
                .Columns.Item(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next


        'Otros Descuentos
        dtsDatos = SqlS.f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE " & _
                                        "ide_periodo ='" & ItemData(cboPeriodo) & "' " & _
                                        "GROUP BY ide_descuento, nom_descuento", g_strConexion)

        For i = 0 To dtsDatos.Rows.Count - 1
            strColumnName = "descuento_" & dtsDatos.Rows(i).Item("ide_descuento")
            With dgv
                .Columns.Add(strColumnName, dtsDatos.Rows(i).Item("nom_descuento").ToString.ToLower)
                .Columns.Item(strColumnName).Width = 130
                .Columns.Item(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        'Neto Pagado
        With dgv
            ' The last three columns hold net pay, cesantías and interest. Asignar_Nomina_Grilla
            ' fills all three, but Totalizar_Nomina totals only net pay.
            .Columns.Add("net_pagado", "Neto Pagado")
            .Columns.Item("net_pagado").Width = 120
            .Columns.Item("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("net_pagado").DefaultCellStyle.Format = "N0"
        End With
        With dgv
            .Columns.Add("cesantias", "cesantias")
            .Columns.Item("cesantias").Width = 120
            .Columns.Item("cesantias").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("cesantias").DefaultCellStyle.Format = "N0"
        End With
        With dgv
            .Columns.Add("cesantias intereses", "cesantias intereses")
            .Columns.Item("cesantias intereses").Width = 120
            .Columns.Item("cesantias intereses").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("cesantias intereses").DefaultCellStyle.Format = "N0"
        End With


        dtCerrar(dtsDatos)
    End Sub

    ''' <summary>
    ''' Adds one grid row per employee of the section for g_intAño, then fills salary, prorated
    ''' earnings and deductions, net pay and the estimated cesantías and interest. The
    ''' m_intDiasPeriodo parameter hides the field, so the value Buscar passes, always 30, is what
    ''' divides here.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla(ByVal dgv As DataGridView, ByVal m_intDiasPeriodo As Integer)
        Dim dtsTercero As DataTable
        Dim dtsDatosTercero As DataTable
        Dim i As Integer
        Dim j As Integer
        Dim strColumnName As String
        Dim dblDeducciones As Double
        Dim dvRow As DataGridViewRow
        Dim blnExisteCuotaPrestamo As Boolean
        dtsTercero = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE " & _
                                        "ide_seccion ='" & ItemData(cboSeccion, cboSeccion.SelectedIndex) & "' AND " & _
                                        "año_salario ='" & g_intAño & "' AND car_actual ='S' " & _
                                        "AND (est_tercero = '1' OR est_tercero ='2') ORDER BY nom_ter", g_strConexion)
        ' Employees are listed by name and filtered like the save loop (car_actual 'S', state 1 or
        ' 2), but here their section comes from view_nom_tercero_salario.
        For i = 0 To dtsTercero.Rows.Count - 1
            dgv.Rows.Add()
            dblDeducciones = 0
            dvRow = dgv.Rows.Item(dgv.RowCount - 1)
            'Salario básico
            dvRow.Cells("cod_ter").Value = dtsTercero.Rows(i).Item("cod_ter")
            dvRow.Cells("nit_ter").Value = dtsTercero.Rows(i).Item("nit_ter")
            dvRow.Cells("nom_ter").Value = dtsTercero.Rows(i).Item("nom_ter")
            dvRow.Cells("val_salario").Value = dtsTercero.Rows(i).Item("val_salario")
            dvRow.Cells("dia_trabajados").Value = dtsTercero.Rows(i).Item("dia_trabajados")
            ' Example: salary 1,500,000 over 30 days with 15 days worked gives 750,000. This
            ' starts both the base and the running earnings total.
            dvRow.Cells("bas_devengado").Value = f_Val(dvRow.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(dvRow.Cells("dia_trabajados").Value)
            dvRow.Cells("val_devengado").Value = f_Val(dvRow.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(dvRow.Cells("dia_trabajados").Value)

            'Novedades: Retroactivos
            dtsDatosTercero = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'" & _
                                                  " AND cod_tercero ='" & f_strSqlTexto(dtsTercero.Rows(i).Item("cod_ter")) & "'", g_strConexion)

            For j = 0 To dtsDatosTercero.Rows.Count - 1
                strColumnName = "retroactivo_" & dtsDatosTercero.Rows(j).Item("ide_retroactivo")
                ' Each earnings novedad is prorated like the salary and rounded with "N0" before
                ' it is added to val_devengado. The row total is therefore a sum of rounded parts.
                dvRow.Cells(strColumnName).Value = Format((f_Val(dtsDatosTercero.Rows(j).Item("val_novedad_retroactivo")) / m_intDiasPeriodo * f_Val(dvRow.Cells("dia_trabajados").Value)), "N0")
                dvRow.Cells("val_devengado").Value = f_Val(dvRow.Cells("val_devengado").Value) + f_Val(dvRow.Cells(strColumnName).Value)
            Next

            'Novedades: Incentivos
            dtsDatosTercero = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'" & _
                                                  " AND cod_tercero ='" & f_strSqlTexto(dtsTercero.Rows(i).Item("cod_ter")) & "'", g_strConexion)

            For j = 0 To dtsDatosTercero.Rows.Count - 1
                strColumnName = "incentivo_" & dtsDatosTercero.Rows(j).Item("ide_incentivo")
                dvRow.Cells(strColumnName).Value = Format((f_Val(dtsDatosTercero.Rows(j).Item("val_novedad_incentivo")) / m_intDiasPeriodo * f_Val(dvRow.Cells("dia_trabajados").Value)), "N0")
                dvRow.Cells("val_devengado").Value = f_Val(dvRow.Cells("val_devengado").Value) + f_Val(dvRow.Cells(strColumnName).Value)
            Next

            'Novedades: Auxilios
            dtsDatosTercero = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'" & _
                                                  " AND cod_tercero ='" & f_strSqlTexto(dtsTercero.Rows(i).Item("cod_ter")) & "'", g_strConexion)

            For j = 0 To dtsDatosTercero.Rows.Count - 1
                strColumnName = "auxilio_" & dtsDatosTercero.Rows(j).Item("ide_auxilio")
                dvRow.Cells(strColumnName).Value = Format((f_Val(dtsDatosTercero.Rows(j).Item("val_novedad_auxilio")) / m_intDiasPeriodo * f_Val(dvRow.Cells("dia_trabajados").Value)), "N0")
                dvRow.Cells("val_devengado").Value = f_Val(dvRow.Cells("val_devengado").Value) + f_Val(dvRow.Cells(strColumnName).Value)
            Next

            'Novedades: BONOS
            dtsDatosTercero = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'" & _
                                                  " AND cod_tercero ='" & f_strSqlTexto(dtsTercero.Rows(i).Item("cod_ter")) & "'", g_strConexion)

            For j = 0 To dtsDatosTercero.Rows.Count - 1
                strColumnName = "bonificacion_" & dtsDatosTercero.Rows(j).Item("ide_bonificacion")
                ' For bonuses, overtime and primas the division happens before f_Val, on the raw
                ' field value. The result is the same proration.
                dvRow.Cells(strColumnName).Value = Format(f_Val(dtsDatosTercero.Rows(j).Item("val_novedad_bonificacion") / m_intDiasPeriodo * f_Val(dvRow.Cells("dia_trabajados").Value)), "N0")
                dvRow.Cells("val_devengado").Value = f_Val(dvRow.Cells("val_devengado").Value) + f_Val(dvRow.Cells(strColumnName).Value)
            Next

            'Novedades: Horas extras
            dtsDatosTercero = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'" & _
                                                  " AND cod_tercero ='" & f_strSqlTexto(dtsTercero.Rows(i).Item("cod_ter")) & "'", g_strConexion)

            For j = 0 To dtsDatosTercero.Rows.Count - 1
                strColumnName = "horasextras_" & dtsDatosTercero.Rows(j).Item("ide_horasextras")
                dvRow.Cells(strColumnName).Value = Format(f_Val(dtsDatosTercero.Rows(j).Item("val_novedad_horasextras") / m_intDiasPeriodo * f_Val(dvRow.Cells("dia_trabajados").Value)), "N0")
                dvRow.Cells("val_devengado").Value = f_Val(dvRow.Cells("val_devengado").Value) + f_Val(dvRow.Cells(strColumnName).Value)
            Next

            'Novedades: PRIMAS
            dtsDatosTercero = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'" & _
                                                  " AND cod_tercero ='" & f_strSqlTexto(dtsTercero.Rows(i).Item("cod_ter")) & "'", g_strConexion)

            For j = 0 To dtsDatosTercero.Rows.Count - 1
                strColumnName = "primas_" & dtsDatosTercero.Rows(j).Item("ide_primas")
                dvRow.Cells(strColumnName).Value = Format(f_Val(dtsDatosTercero.Rows(j).Item("val_novedad_primas") / m_intDiasPeriodo * f_Val(dvRow.Cells("dia_trabajados").Value)), "N0")
                dvRow.Cells("val_devengado").Value = f_Val(dvRow.Cells("val_devengado").Value) + f_Val(dvRow.Cells(strColumnName).Value)
            Next
            ' Earnings are rounded once more after all additions and before deductions are taken
            ' off.
            dvRow.Cells("val_devengado").Value = Format(dvRow.Cells("val_devengado").Value, "N0")

            'Novedades: Deducciones
            dtsDatosTercero = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'" & _
                                                  " AND cod_tercero ='" & f_strSqlTexto(dtsTercero.Rows(i).Item("cod_ter")) & "'", g_strConexion)

            For j = 0 To dtsDatosTercero.Rows.Count - 1
                strColumnName = "deduccion_" & dtsDatosTercero.Rows(j).Item("ide_deduccion")
                ' Deductions are prorated by days worked, while the "otros descuentos" below are
                ' taken at full value.
                dvRow.Cells(strColumnName).Value = Format(f_Val(dtsDatosTercero.Rows(j).Item("val_novedad_deduccion")) / m_intDiasPeriodo * f_Val(dvRow.Cells("dia_trabajados").Value), "N0")
                dblDeducciones = dblDeducciones + f_Val(dvRow.Cells(strColumnName).Value)
            Next

            'Novedades: Otros descuentos
            dtsDatosTercero = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'" & _
                                                  " AND cod_tercero ='" & f_strSqlTexto(dtsTercero.Rows(i).Item("cod_ter")) & "'", g_strConexion)

            For j = 0 To dtsDatosTercero.Rows.Count - 1
                strColumnName = "descuento_" & dtsDatosTercero.Rows(j).Item("ide_descuento")
                dvRow.Cells(strColumnName).Value = Format(f_Val(dtsDatosTercero.Rows(j).Item("val_novedad_descuento")), "N0")
                dblDeducciones = dblDeducciones + f_Val(dvRow.Cells(strColumnName).Value)
            Next

            ' Net pay = earnings − (prorated deductions + full discounts). Example: 1,200,000 −
            ' 120,000 = 1,080,000.
            dvRow.Cells("net_pagado").Value = Format(f_Val(dvRow.Cells("val_devengado").Value) - dblDeducciones, "N0")
            ' Cesantías here is earnings / 12, so 1,200,000 gives 100,000.
            dvRow.Cells("cesantias").Value = Format(f_Val(dvRow.Cells("val_devengado").Value) / 12, "N0")
            ' Interest works out to (earnings / 12) × 1/100 × 12, i.e. 1% of earnings: 1,200,000
            ' gives 12,000. The stored percentages used by the save are not read here.
            dvRow.Cells("cesantias intereses").Value = Format((f_Val(((dvRow.Cells("val_devengado").Value / "12") * "1") / "100") * 12), "N0")
            dtCerrar(dtsDatosTercero)
        Next

        dtCerrar(dtsTercero)
    End Sub

    ''' <summary>
    ''' Appends a TOTAL row styled bold on beige. Each total cell is filled with f_dblCalcularTotal
    ''' applied from row 0 to RowCount − 2, which leaves out the row just added.
    ''' </summary>
    Private Sub Totalizar_Nomina(ByVal dgv As DataGridView)
        Dim dtsDatos As DataTable
        Dim st As New Font(dgv.Font.Name, dgv.Font.Size - 1, FontStyle.Bold)
        Dim i As Integer
        Dim strColumnName As String
        'Totalizamos el salario
        dgv.Rows.Add()
        With dgv
            ' Only columns named here get a total. The cesantías and interest columns stay empty
            ' on the TOTAL row.
            .Rows.Item(dgv.RowCount - 1).Cells("val_salario").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_salario").Index, .RowCount - 2, .Columns("val_salario").Index)
            .Rows.Item(dgv.RowCount - 1).Cells("bas_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("bas_devengado").Index, .RowCount - 2, .Columns("bas_devengado").Index)

            'Retroactivos
            dtsDatos = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            ' One pass per novedad row of the period, not per distinct concept, so the same column
            ' total may be written several times with the same result.
            For i = 0 To dtsDatos.Rows.Count - 1
                strColumnName = "retroactivo_" & dtsDatos.Rows(i).Item("ide_retroactivo")
                .Rows.Item(dgv.RowCount - 1).Cells(strColumnName).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumnName).Index, .RowCount - 2, .Columns(strColumnName).Index)
            Next

            'Incentivos
            Dim daIncentivo As New SqlClient.SqlDataAdapter("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo = @ide_periodo", g_strConexion)
            ' Incentives are read through a parameterised SqlDataAdapter on g_strConexion. The
            ' other concept types use f_dtDataTable.
            daIncentivo.SelectCommand.Parameters.AddWithValue("@ide_periodo", ItemData(cboPeriodo))
            dtsDatos = New DataTable
            daIncentivo.Fill(dtsDatos)

            For i = 0 To dtsDatos.Rows.Count - 1
                strColumnName = "incentivo_" & dtsDatos.Rows(i).Item("ide_incentivo")
                .Rows.Item(dgv.RowCount - 1).Cells(strColumnName).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumnName).Index, .RowCount - 2, .Columns(strColumnName).Index)
            Next

            'Auxilios
            dtsDatos = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For i = 0 To dtsDatos.Rows.Count - 1
                strColumnName = "auxilio_" & dtsDatos.Rows(i).Item("ide_auxilio")
                .Rows.Item(dgv.RowCount - 1).Cells(strColumnName).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumnName).Index, .RowCount - 2, .Columns(strColumnName).Index)
            Next

            'Bonificaciones
            dtsDatos = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For i = 0 To dtsDatos.Rows.Count - 1
                strColumnName = "bonificacion_" & dtsDatos.Rows(i).Item("ide_bonificacion")
                .Rows.Item(dgv.RowCount - 1).Cells(strColumnName).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumnName).Index, .RowCount - 2, .Columns(strColumnName).Index)
            Next

            'horasextras
            dtsDatos = f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For i = 0 To dtsDatos.Rows.Count - 1
                strColumnName = "horasextras_" & dtsDatos.Rows(i).Item("ide_horasextras")
                .Rows.Item(dgv.RowCount - 1).Cells(strColumnName).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumnName).Index, .RowCount - 2, .Columns(strColumnName).Index)
            Next

            'Primas
            dtsDatos = f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For i = 0 To dtsDatos.Rows.Count - 1
                strColumnName = "primas_" & dtsDatos.Rows(i).Item("ide_primas")
                .Rows.Item(dgv.RowCount - 1).Cells(strColumnName).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumnName).Index, .RowCount - 2, .Columns(strColumnName).Index)
            Next

            'Deducciones
            dtsDatos = f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For i = 0 To dtsDatos.Rows.Count - 1
                strColumnName = "deduccion_" & dtsDatos.Rows(i).Item("ide_deduccion")
                .Rows.Item(dgv.RowCount - 1).Cells(strColumnName).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumnName).Index, .RowCount - 2, .Columns(strColumnName).Index)
            Next

            'otros descuentos
            dtsDatos = f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For i = 0 To dtsDatos.Rows.Count - 1
                strColumnName = "descuento_" & dtsDatos.Rows(i).Item("ide_descuento")
                .Rows.Item(dgv.RowCount - 1).Cells(strColumnName).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumnName).Index, .RowCount - 2, .Columns(strColumnName).Index)
            Next


            'Total devengado
            .Rows.Item(dgv.RowCount - 1).Cells("val_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_devengado").Index, .RowCount - 2, .Columns("val_devengado").Index)

            'Neto pagado
            .Rows.Item(dgv.RowCount - 1).Cells("net_pagado").Value = f_dblCalcularTotal(dgv, 0, .Columns("net_pagado").Index, .RowCount - 2, .Columns("net_pagado").Index)

            ' The label is written into the name column so the row reads as a total in the grid
            ' and in the CSV export.
            .Rows.Item(dgv.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"
        End With

        With dgv.Rows.Item(dgv.RowCount - 1)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = st
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With
    End Sub

    ''' <summary>
    ''' Refuses the search when the current mode's documents already exist for the section and
    ''' period, checks the three select permissions, then rebuilds the grid. Any runtime error goes
    ''' to f_blnError.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo NombreError
        Dim intDiasPeriodo As Integer
        Dim dtsPeriodo As DataTable

        'Verificar que no se haya generado la disponibilidad presupuestal
        If g_blnGenerarDisponibilidad Then
            If f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE " & _
                                        "ide_seccion = '" & ItemData(cboSeccion) & "' AND " & _
                                        "ide_periodo ='" & ItemData(cboPeriodo) & "' AND " & _
                                        "gen_disponibilidad ='S'", g_strConexion).Rows.Count > 0 Then
                MsgBox("Los certificados de disponibilidad presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End If

        ' All three permission checks run in sequence whatever the mode. Failing any one of them
        ' silently ends the search.
        If f_Permiso("Seleccionar", Variables.GENERAR_DISPONIBILIDAD, g_strConexion).PermisoSelect = False Then Exit Sub
        'Verificar que no se haya generado el registro presupuestal
        If g_blnGenerarRegistro Then
            If f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE " & _
                                        "ide_seccion = '" & ItemData(cboSeccion) & "' AND " & _
                                        "ide_periodo ='" & ItemData(cboPeriodo) & "' AND " & _
                                        "gen_registro ='S'", g_strConexion).Rows.Count > 0 Then
                MsgBox("Los certificados de registro presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End If

        If f_Permiso("Seleccionar", Variables.GENERAR_REGISTRO, g_strConexion).PermisoSelect = False Then Exit Sub
        'Verificar que no se haya causado la nomina
        If g_blnGenerarCausacion Then
            If f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE " & _
                                        "ide_seccion = '" & ItemData(cboSeccion) & "' AND " & _
                                        "ide_periodo ='" & ItemData(cboPeriodo) & "' AND " & _
                                        "per_cerrado_cesantias ='S'", g_strConexion).Rows.Count > 0 Then
                MsgBox("Las PROVISIONes contables para esta sección y periodo de pago ya fueron generadas.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End If
        If f_Permiso("Seleccionar", Variables.GENERAR_CAUSACION, g_strConexion).PermisoSelect = False Then Exit Sub
        ' Columns are added before the rows are cleared, and rows added later depend on these
        ' column names.
        Crear_Estructura_Grilla(dgvNomina)

        dgvNomina.RowCount = 0

        dtsPeriodo = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)
        ' The period length is counted inclusively and then forced to exactly 30, so the grid
        ' always prorates over 30 days while the save uses m_intDiasPeriodo, which can exceed 30.
        intDiasPeriodo = DateDiff(DateInterval.Day, CDate(dtsPeriodo.Rows(0).Item("per_desde")), CDate(dtsPeriodo.Rows(0).Item("per_hasta")), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
        If intDiasPeriodo < 30 Or intDiasPeriodo > 30 Then intDiasPeriodo = 30
        Asignar_Nomina_Grilla(dgvNomina, intDiasPeriodo)

        ' Totals are added only when at least one employee row exists, so an empty search leaves
        ' no TOTAL row and Aceptar refuses to save.
        If dgvNomina.RowCount <> 0 Then Totalizar_Nomina(dgvNomina)

        Exit Sub
NombreError:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Sets the toolbar icons and titles the window after the first mode flag found on, checked in
    ''' the order availability, register, causación. The save icon replaces the one the constructor
    ''' put on btnAceptar.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo NombreError

        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnBuscar.Image = My.Resources.Recursos.buscar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        'Ajuste a la apariencia
        If g_blnGenerarDisponibilidad Then
            Me.Text = "Generar disponibilidades presupuestales"
        ElseIf g_blnGenerarRegistro Then
            Me.Text = "Generar registros presupuestales"
        ElseIf g_blnGenerarCausacion Then
            Me.Text = "Generar causaciones contables"
        End If
        Exit Sub
NombreError:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Preloads cboPeriodo with every period, from all sections, that is payroll-closed but not
    ''' cesantías-closed. An entry is skipped only when its mes_periodo equals that of the row just
    ''' before it, so the result depends on the order rows come back in.
    ''' </summary>
    Private Sub frmGenerarcesantias_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim dtsPeriodo As DataTable
        Dim i As Integer
        Dim strPeriodoAnterior As String = ""
        dtsPeriodo = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE " & _
        "per_cerrado_cesantias ='N' AND per_cerrado ='S' ", g_strConexion)
        For i = 0 To dtsPeriodo.Rows.Count - 1
            If strPeriodoAnterior <> dtsPeriodo.Rows(i).Item("mes_periodo") Then
                ' The display text joins the raw dates and the month text. The value is
                ' ide_periodo, as in the section-filtered list.
                Me.cboPeriodo.Items.Add(New ItemData(dtsPeriodo.Rows(i).Item("per_desde") & " - " & dtsPeriodo.Rows(i).Item("per_hasta") & " --> " & dtsPeriodo.Rows(i).Item("mes_periodo"), (dtsPeriodo.Rows(i).Item("ide_periodo"))))
                strPeriodoAnterior = dtsPeriodo.Rows(i).Item("mes_periodo")
            End If
        Next
    End Sub


    ''' <summary>
    ''' Exports the grid, TOTAL row included, to a semicolon-separated CSV through
    ''' f_blnExportarArchivoPlano. An empty grid only shows a message.
    ''' </summary>
    Private Sub btnExportar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click

        Cursor.Current = Cursors.WaitCursor
        If dgvNomina.RowCount > 0 Then
            f_blnExportarArchivoPlano(dgvNomina, "", ";"c, True, True, True, Nothing, "csv", True, True)
        Else
            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)
        End If

    End Sub

End Class
