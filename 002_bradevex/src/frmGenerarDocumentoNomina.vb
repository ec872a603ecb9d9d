' Lists a payroll section's employees for an open period in a grid, prorating salary and
' novelties, and on save posts budget availability (DIS), budget registration (RES) and accounting
' accrual (NOM) documents per employee. The global flags g_blnGenerarDisponibilidad,
' g_blnGenerarRegistro and g_blnGenerarCausacion choose which documents are written and set the
' title; closing the form clears them. The user picks a section, a period, then day and month,
' which build mskFechaNomina. Buscar rebuilds the grid, and Aceptar runs Guardar_Liquidar_Nomina
' inside one transaction held in g_Tran. Header routines keep the numbers they issue in form
' fields that later detail, link and status updates read, so headers come first.
Imports System
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports FirebirdSql.Data.FirebirdClient
Imports System.Runtime.InteropServices

Public Class frmGenerarDocumentoNomina
    ''' <summary>
    ''' Month (1–12) of the selected period's per_hasta, set when a period is chosen. It caps
    ''' MONTH(fec_enc) in several balance queries, names the month in the payroll reason text and is
    ''' appended to accrual line descriptions. A period must be chosen before saving, because
    ''' MonthName rejects 0.
    ''' </summary>
    Dim m_bytMesFinalPeriodo As Byte
    ''' <summary>
    ''' m_intDiasPeriodo is the divisor used to prorate salary and novelties on save.
    ''' cboPeriodo_SelectedIndexChanged sets it, and it always ends up as 30. btnBuscar_Click and
    ''' Asignar_Nomina_Grilla use their own local value with the same name.
    ''' </summary>
    Dim m_intNomina, m_intDiasPeriodo As Integer
    ''' <summary>
    ''' Document numbers for the employee being processed. The availability number is set by its
    ''' header routine or reloaded from nom_generar_nomina, then copied into the registration
    ''' header's num_afe. The registration number goes into the accrual credit lines. Each number is
    ''' also saved back on the employee's nom_generar_nomina row.
    ''' </summary>
    Dim m_strNumeroDisponibilidad, m_strNumeroRegistro, m_strNumeroCausacion As String
    ''' <summary>
    ''' Signer names and positions copied from the movement-type row by whichever budget header
    ''' routine ran last, then written into that header. If the type row is missing, the values from
    ''' the previous call are reused.
    ''' </summary>
    Dim m_strFirmaAprueba, m_strCargoAprueba, m_strFirmaRevisa, m_strCargoRevisa, m_strFirmaElabora, m_strCargoElabora As String

    ''' <summary>
    ''' Resets all three mode flags, so whatever opens this form next must set its mode again, then
    ''' disposes the form.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        g_blnGenerarDisponibilidad = False
        g_blnGenerarRegistro = False
        g_blnGenerarCausacion = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit between quotes in the concatenated SQL; for example
    ''' a'b becomes a''b. Convert.ToString turns Nothing and DBNull into an empty string, so null
    ''' values are written as ''.
    ''' </summary>
    Private Shared Function f_strLiteral(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Computes the remaining budget balance of one account for g_intAño. Every figure is read
    ''' through cn and g_Tran, so lines already inserted during the current save are counted. For
    ''' instance, if an earlier employee in the same run got a 4,000,000 availability line on an
    ''' account with a 10,000,000 appropriation and no other movements, the next employee sees
    ''' 6,000,000. The result is rounded to two decimals, and the caller compares it with the amount
    ''' it is about to commit.
    ''' </summary>
    Private Function f_dblSaldo_Disponible(ByVal strCodigoCuenta As String) As Double
        f_dblSaldo_Disponible = 0
        strCodigoCuenta = f_strLiteral(strCodigoCuenta)

        ' Despite its name, dblTraslado receives the sum of DIS debits. dblCredito and
        ' dblContracredito carry the TRA debit and credit sums.
        Dim dblApropiacion, dblAdicion, dblReduccion, dblCredito, dblContracredito, dblAplazamientoGasto, dblDesaplazamientoGasto, dblModificacion, dblTraslado As Double
        Dim dslDatos As DataSet

        ' Initial appropriation (apr_ini) from presupuesto for the account and year; it is the
        ' starting point of the balance.
        dblApropiacion = CDbl(SqlS.f_strCampo("presupuesto", "apr_ini", "cod_cue ='" & strCodigoCuenta & "' AND anno_pre ='" & g_intAño & "'", cn, g_Tran))

        ' DIS debits for the whole year, with no month limit, so every availability already issued
        ' this year reduces the balance.
        dslDatos = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS disponibilidad FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DIS' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblTraslado = pg.f_dblNulo(dslDatos.Tables(0).Rows(0).Item("disponibilidad"))

        ' ADI debits count only up to m_bytMesFinalPeriodo, so additions dated after the period's
        ' last month are left out. The DIS, DSM, TRA-credit and APL sums cover the whole year,
        ' while ADI, TRA-debit, DPL and XDI are capped by month.
        dslDatos = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS adicion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='ADI'", "t", cn, g_Tran)
        dblAdicion = pg.f_dblNulo(dslDatos.Tables(0).Rows(0).Item("adicion"))

        ' DSM credits for the year are subtracted as reductions.
        dslDatos = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS reduccion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DSM' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblReduccion = pg.f_dblNulo(dslDatos.Tables(0).Rows(0).Item("reduccion"))

        ' TRA debits up to the final month are added to the balance. The next query takes all TRA
        ' credits for the year, which are subtracted.
        dslDatos = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS credito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='TRA'", "t", cn, g_Tran)
        dblCredito = pg.f_dblNulo(dslDatos.Tables(0).Rows(0).Item("credito"))

        dslDatos = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS contracredito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='TRA' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblContracredito = pg.f_dblNulo(dslDatos.Tables(0).Rows(0).Item("contracredito"))

        ' APL credits for the year reduce the balance; the DPL debits up to the final month, read
        ' next, add back to it.
        dslDatos = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS val_aplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='APL' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblAplazamientoGasto = pg.f_dblNulo(dslDatos.Tables(0).Rows(0).Item("val_aplazamiento_gasto"))

        dslDatos = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS val_desaplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & m_bytMesFinalPeriodo & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='DPL'", "t", cn, g_Tran)
        dblDesaplazamientoGasto = pg.f_dblNulo(dslDatos.Tables(0).Rows(0).Item("val_desaplazamiento_gasto"))

        ' XDI credits up to the final month are added to the balance, not subtracted.
        dslDatos = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS val_modificacion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & m_bytMesFinalPeriodo & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='XDI'", "t", cn, g_Tran)
        dblModificacion = pg.f_dblNulo(dslDatos.Tables(0).Rows(0).Item("val_modificacion"))

        ' Worked example: appropriation 10,000,000, DIS 3,000,000, ADI 500,000, DSM 200,000, TRA
        ' debit 100,000, TRA credit 300,000, APL and DPL 0, XDI 50,000. That gives 10,000,000 −
        ' 3,000,000 + 500,000 − 200,000 + 100,000 − 300,000 + 50,000 = 7,150,000.
        f_dblSaldo_Disponible = Math.Round(dblApropiacion - dblTraslado + dblAdicion - dblReduccion + dblCredito - dblContracredito - dblAplazamientoGasto + dblDesaplazamientoGasto + dblModificacion, 2)

        pg.dsCerrar(dslDatos)
    End Function

    ''' <summary>
    ''' Writes one availability (DIS) header for an employee and returns its identity id, or 0 when
    ''' no identity row comes back. The number comes from the DIS counter in PRE_TIPO_MOVIMIENTO, is
    ''' stored in m_strNumeroDisponibilidad for the caller, and is written back as the new counter
    ''' after the insert. All statements run on g_Tran, so a later rollback undoes header and
    ''' counter together.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Disponibilidad(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        f_intGuardar_Encabezado_Disponibilidad = 0

        Dim strNumeroDisponibilidad As String = ""
        Dim dslTipoMovimiento As DataSet

        dslTipoMovimiento = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp='DIS'", "t", cn, g_Tran)

        If dslTipoMovimiento.Tables(0).Rows.Count > 0 Then
            ' The next number is the counter plus one, left-padded with zeros to eight characters:
            ' a stored 41 gives "00000042". With no DIS type row, the number stays empty.
            strNumeroDisponibilidad = (dslTipoMovimiento.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0"c)
            ' These signer fields are shared with the registration header routine and keep their
            ' previous values when the type row is missing.
            m_strFirmaAprueba = dslTipoMovimiento.Tables(0).Rows(0).Item("firma_aprueba")
            m_strCargoAprueba = dslTipoMovimiento.Tables(0).Rows(0).Item("cargo_aprueba")
            m_strFirmaRevisa = dslTipoMovimiento.Tables(0).Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dslTipoMovimiento.Tables(0).Rows(0).Item("cargo_revisa")
            m_strFirmaElabora = dslTipoMovimiento.Tables(0).Rows(0).Item("firma_elabora")
            m_strCargoElabora = dslTipoMovimiento.Tables(0).Rows(0).Item("cargo_elabora")
        End If

        ' Guardar_Liquidar_Nomina writes this number into nom_generar_nomina right after this
        ' call, and the registration header links to it.
        m_strNumeroDisponibilidad = strNumeroDisponibilidad

        ' The payroll date in mskFechaNomina is parsed with CDate and written as yyyyMMdd in both
        ' fec_enc and fec_afe. Debit and credit both hold the full value. Str formats amounts with
        ' a period as decimal separator whatever the regional settings, so they read as numbers in
        ' the SQL text.
        SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES('" & f_strLiteral(strNumeroDisponibilidad) & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','DIS','','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','','" & f_strLiteral(strCodigoTercero) & "','','','" & f_strLiteral(strDescripcion) & "','" & Str(dblValor) & "','" & Str(dblValor) & "','','S','" & f_strLiteral(m_strFirmaAprueba) & "','" & f_strLiteral(m_strCargoAprueba) & "','" & f_strLiteral(m_strFirmaRevisa) & "','" & f_strLiteral(m_strCargoRevisa) & "','" & f_strLiteral(m_strFirmaElabora) & "','" & f_strLiteral(m_strCargoElabora) & "')", cn, g_Tran)

        'Recuperar el identity generado
        Dim dslIdentity As DataSet = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        ' SELECT @@identity runs right after the insert, on the same connection and transaction,
        ' to read the identity that insert generated. Afterward the DIS counter is set to the
        ' number just used, so the next call issues one higher.
        If dslIdentity.Tables(0).Rows.Count > 0 Then f_intGuardar_Encabezado_Disponibilidad = dslIdentity.Tables(0).Rows(0).Item("ide_encabezado")

        'Actualizar Tipo de movimiento
        SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroDisponibilidad & "' WHERE cod_tmp ='DIS'", cn, g_Tran)
    End Function

    ''' <summary>
    ''' Adds one debit line under an availability header and returns its identity, or 0. The caller
    ''' passes the header id from f_intGuardar_Encabezado_Disponibilidad and the line's item number:
    ''' 1 for salary, and 60 or 30 counting down for novelties.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Disponibilidad(ByVal ideDisponibilidad As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
        f_intGuardar_Detalle_Disponibilidad = 0

        Dim dslIdentity As DataSet
        Dim dtbCuentas As DataTable

        ' The equivalent code is looked up through g_strConexion, outside the save transaction.
        ' The insert below reads Rows(0), so the account must exist in presupuesto for g_intAño,
        ' or an exception is raised.
        dtbCuentas = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoCuenta) & "'", g_strConexion)

        ' The line carries the value as debit and zero as credit. The header id and item number go
        ' in as quoted text.
        SqlS.f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" & ideDisponibilidad & "','" & intItem & "','" & f_strLiteral(strCodigoCuenta) & "','" & f_strLiteral(dtbCuentas.Rows(0).Item("cod_equivalente")) & "','" & f_strLiteral(strNombreCuenta) & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)

        dslIdentity = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        ' Same identity read as for the header; 0 is returned when no row comes back.
        If dslIdentity.Tables(0).Rows.Count > 0 Then f_intGuardar_Detalle_Disponibilidad = dslIdentity.Tables(0).Rows(0).Item("ide_detalle")

        pg.dsCerrar(dslIdentity)
        pg.dtCerrar(dtbCuentas)
    End Function

    ''' <summary>
    ''' Writes the registration (RES) header and returns its identity, or 0. It follows the
    ''' availability header's pattern, using the RES counter. It links back through cod_afe 'DIS'
    ''' and num_afe = m_strNumeroDisponibilidad, so the caller must load that number for the same
    ''' employee first. The new number lands in m_strNumeroRegistro.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Registro(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        f_intGuardar_Encabezado_Registro = 0

        Dim strNumeroRegistro As String = ""
        Dim dslIdentity, dslTipoMovimiento As DataSet

        dslTipoMovimiento = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp ='RES'", "t", cn, g_Tran)
        If dslTipoMovimiento.Tables(0).Rows.Count > 0 Then
            ' Same numbering rule as availability: RES counter plus one, padded to eight digits,
            ' or empty when the RES type row is missing.
            strNumeroRegistro = (dslTipoMovimiento.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0"c)
            m_strFirmaAprueba = dslTipoMovimiento.Tables(0).Rows(0).Item("firma_aprueba")
            m_strCargoAprueba = dslTipoMovimiento.Tables(0).Rows(0).Item("cargo_aprueba")
            m_strFirmaRevisa = dslTipoMovimiento.Tables(0).Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dslTipoMovimiento.Tables(0).Rows(0).Item("cargo_revisa")
            m_strFirmaElabora = dslTipoMovimiento.Tables(0).Rows(0).Item("firma_elabora")
            m_strCargoElabora = dslTipoMovimiento.Tables(0).Rows(0).Item("cargo_elabora")
        End If

        m_strNumeroRegistro = strNumeroRegistro

        ' Differs from the availability insert in cod_tmp 'RES', cod_afe 'DIS' and num_afe, which
        ' tie this registration to the availability certificate it draws on.
        SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES('" & f_strLiteral(strNumeroRegistro) & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','RES','DIS','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & f_strLiteral(m_strNumeroDisponibilidad) & "','" & f_strLiteral(strCodigoTercero) & "','','','" & f_strLiteral(strDescripcion) & "','" & Str(dblValor) & "','" & Str(dblValor) & "','','S','" & f_strLiteral(m_strFirmaAprueba) & "','" & f_strLiteral(m_strCargoAprueba) & "','" & f_strLiteral(m_strFirmaRevisa) & "','" & f_strLiteral(m_strCargoRevisa) & "','" & f_strLiteral(m_strFirmaElabora) & "','" & f_strLiteral(m_strCargoElabora) & "')", cn, g_Tran)

        'Recuperar el identity generado
        dslIdentity = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        ' Identity of the new header; the RES counter is then advanced to the number just issued.
        If dslIdentity.Tables(0).Rows.Count > 0 Then f_intGuardar_Encabezado_Registro = dslIdentity.Tables(0).Rows(0).Item("ide_encabezado")

        'Actualizar Tipo de movimiento
        SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroRegistro & "' WHERE cod_tmp ='RES'", cn, g_Tran)
    End Function

    ''' <summary>
    ''' Adds one debit line under a registration header and returns its identity, or 0. Its item is
    ''' not a running sequence. The caller passes the ide_det of the availability line with the same
    ''' account and amount, so each registration line points at the availability line it consumes.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Registro(ByVal intIdeRegistro As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
        f_intGuardar_Detalle_Registro = 0

        Dim dslIdentity As DataSet
        Dim dtbCuentas As DataTable

        ' Same lookup of cod_equivalente outside the transaction as in the availability detail; a
        ' missing account for the year raises an exception on Rows(0).
        dtbCuentas = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoCuenta) & "'", g_strConexion)

        ' Value as debit, zero credit, under the registration header id.
        SqlS.f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" & intIdeRegistro & "','" & intItem & "','" & f_strLiteral(strCodigoCuenta) & "','" & f_strLiteral(dtbCuentas.Rows(0).Item("cod_equivalente")) & "','" & f_strLiteral(strNombreCuenta) & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)

        dslIdentity = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If dslIdentity.Tables(0).Rows.Count > 0 Then f_intGuardar_Detalle_Registro = dslIdentity.Tables(0).Rows(0).Item("ide_detalle")

        pg.dsCerrar(dslIdentity)
        pg.dtCerrar(dtbCuentas)
    End Function

    ''' <summary>
    ''' Writes the accounting accrual (NOM) header and returns its id_enc, or 0 if the read-back
    ''' finds nothing. The number is con_tmc from CON_TIPO_MOVIMIENTO plus one, padded to eight
    ''' digits, and is kept in m_strNumeroCausacion.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Causacion(ByVal strCodigoTercero As String, ByVal strDescripcion As String) As Integer
        f_intGuardar_Encabezado_Causacion = 0

        Dim strNumeroCausacion As String = ""
        Dim strTercero As String
        Dim dslEncabezadoCausacion, dslTipoCausacion As DataSet

        dslTipoCausacion = SqlS.f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='NOM'", "t", cn, g_Tran)
        ' Same padding as the budget counters: con_tmc 41 gives "00000042". With no NOM type row,
        ' the number is empty.
        If dslTipoCausacion.Tables(0).Rows.Count > 0 Then strNumeroCausacion = (dslTipoCausacion.Tables(0).Rows(0).Item("con_tmc") + 1).ToString.PadLeft(8, "0"c)

        m_strNumeroCausacion = strNumeroCausacion

        ' id_enc here is not an identity; it comes from SqlS.f_strMaximoMas1 on
        ' con_encabezado_movimiento, inside the same transaction. Both fec_enc and fec_doc take
        ' the payroll date. The debit and credit totals are filled in by Guardar_Liquidar_Nomina
        ' once all lines exist.
        SqlS.f_intSQL("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc) VALUES('" & SqlS.f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" & f_strLiteral(strNumeroCausacion) & "','NOM','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & f_strLiteral(strCodigoTercero) & "','" & f_strLiteral(strDescripcion) & "','','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','','')", cn, g_Tran)
        ' The counter is advanced before the read-back, still inside g_Tran.
        SqlS.f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strNumeroCausacion & "' WHERE cod_tmc ='NOM'", cn, g_Tran)

        ' With no identity to read, the new header is found again by movement type and number to
        ' obtain its id_enc.
        dslEncabezadoCausacion = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND Num_Enc ='" & strNumeroCausacion & "'", "t", cn, g_Tran)

        If dslEncabezadoCausacion.Tables(0).Rows.Count > 0 Then f_intGuardar_Encabezado_Causacion = dslEncabezadoCausacion.Tables(0).Rows(0).Item("id_enc")
        If dslEncabezadoCausacion.Tables(0).Rows.Count > 0 Then strTercero = dslEncabezadoCausacion.Tables(0).Rows(0).Item("cod_ter")
    End Function

    ''' <summary>
    ''' Writes one balanced pair of accrual lines, a debit and a credit of dblValorCausacion, under
    ''' header intIdeCausacion. Both lines use the header's third party and the same item, which the
    ''' caller sets to the registration detail id. The description gets the uppercase name of
    ''' m_bytMesFinalPeriodo appended. The function returns the ide_det of the first line read back,
    ''' or 0.
    ''' </summary>
    Private Function f_IntGuardar_Detalle_Causacion(ByVal intIdeCausacion As Integer, ByVal strCodigoDebito As String, ByVal strNombreDebito As String, ByVal strCodigoCredito As String, ByVal strNombreCredito As String, ByVal strCodigoPresupuesto As String, ByVal intItem As Integer, ByVal dblValorCausacion As Double, ByVal strDescripcion As String) As Integer
        f_IntGuardar_Detalle_Causacion = 0

        Dim dslEncabezadoCausacion, dslDetalleCausacion As DataSet
        Dim dtbCuentas As DataTable
        Dim strTercero As String

        ' The third party is taken from the header rather than passed in. If the header is not
        ' found, strTercero stays Nothing and f_strLiteral writes it as an empty string.
        dslEncabezadoCausacion = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        If dslEncabezadoCausacion.Tables(0).Rows.Count > 0 Then strTercero = dslEncabezadoCausacion.Tables(0).Rows(0).Item("cod_ter")

        dtbCuentas = SqlS.f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoPresupuesto) & "'", g_strConexion)

        ' Debit line: debit account, full value as debit, zero credit, empty budget link fields,
        ' reg_det 'N'.
        SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeCausacion & "','" & f_strLiteral(strTercero) & "','" & intItem & "','" & f_strLiteral(strCodigoDebito) & "','" & f_strLiteral(strNombreDebito) & "','" & f_strLiteral(strDescripcion) & UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','0','','','','" & Str(0) & "','" & Str(0) & "','','N');", cn, g_Tran)

        ' Credit line: credit account and full value as credit, plus the budget link. cod_afe is
        ' 'RES', num_afe and num_reg take m_strNumeroRegistro, cod_pre holds the budget account
        ' and deb_pre the value.
        SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeCausacion & "','" & f_strLiteral(strTercero) & "','" & intItem & "','" & f_strLiteral(strCodigoCredito) & "','" & f_strLiteral(strNombreCredito) & "','" & f_strLiteral(strDescripcion) & UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & Str(0) & "','" & Str(dblValorCausacion) & "','0','RES','" & f_strLiteral(m_strNumeroRegistro) & "','" & f_strLiteral(strCodigoPresupuesto) & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','" & f_strLiteral(m_strNumeroRegistro) & "','N');", cn, g_Tran)

        dslDetalleCausacion = SqlS.f_dsDataSet("SELECT * FROM CON_detalle_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        If dslDetalleCausacion.Tables(0).Rows.Count > 0 Then f_IntGuardar_Detalle_Causacion = dslDetalleCausacion.Tables(0).Rows(0).Item("ide_det")

        pg.dtCerrar(dtbCuentas)
        pg.dsCerrar(dslDetalleCausacion)
    End Function

    ''' <summary>
    ''' Posts the selected documents for every active employee of the section and returns True when
    ''' it finishes; every early exit returns the default False. All work runs in one transaction on
    ''' cn. A negative balance, or a missing or later-dated availability, rolls back everything
    ''' written so far for all employees and stops. Per employee the order is: headers
    ''' (availability, registration, accrual), the salary line, the retroactive, overtime,
    ''' incentive, allowance and bonus lines, then the accrual totals.
    ''' </summary>
    Private Function Guardar_Liquidar_Nomina() As Boolean
        Dim dtbGenerarNomina As DataTable

        ' The section and period must already have payroll rows in nom_generar_nomina. Those rows
        ' are updated later, per ide_tercero_cargo, with the generated numbers.
        dtbGenerarNomina = SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "' AND ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)

        If dtbGenerarNomina.Rows.Count > 0 Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            'Obtener la razón de la nómina
            Dim strRazonNomina, strRazonPago As String: strRazonNomina = "" : strRazonPago = ""
            Dim dtbSeccion As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_nom_nomina_clase_seccion WHERE " & "ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "'", g_strConexion)
            If dtbSeccion.Rows.Count > 0 Then
                ' ide_clase_nomina 1 gives the salary reason text naming the section, month and
                ' year; any other class gives the pension text. With no section row, the reason
                ' stays empty.
                If dtbSeccion.Rows(0).Item("ide_clase_nomina") = 1 Then 'Nomina
                    strRazonNomina = "SUELDO DE NOMINA DE LA SECCIÓN DE " & cboSeccion.Text & " CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & g_intAño
                    strRazonPago = "PAGO SUELDO DE NOMINA CORRESPONDIENTE AL MES DE "
                Else 'Mesada pensional
                    strRazonNomina = "MESADA PENSIONAL CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & g_intAño
                    strRazonPago = "PAGO MESADA PENSIONAL CORRESPONDIENTE AL MES DE "
                End If
            End If

            ' Active employees (est_tercero 1 or 2) with their current position in the section;
            ' each row drives one set of documents.
            Dim dtbTerceroCargo As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE (est_tercero ='1' OR est_tercero ='2') AND car_actual ='S' AND ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "'", g_strConexion)

            ' The transaction is kept in the global g_Tran because every SqlS call below,
            ' including those in the helper functions, passes it along with cn. Lookups through
            ' g_strConexion run outside it.
            g_Tran = cn.BeginTransaction()

            For lng As Integer = 0 To dtbTerceroCargo.Rows.Count - 1
                ' Salary data for the year is required: an employee without a
                ' view_nom_tercero_salario row is skipped entirely. The tercero row is read
                ' through Rows(0) below, so it must exist.
                Dim dtbSalarioTercero As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE " & "cod_ter ='" & f_strLiteral(dtbTerceroCargo.Rows(lng).Item("cod_ter")) & "' AND " & "año_salario = " & g_intAño, g_strConexion)
                Dim dtbTercero As DataTable = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE cod_ter ='" & f_strLiteral(dtbTerceroCargo.Rows(lng).Item("cod_ter")) & "'", g_strConexion)

                If dtbSalarioTercero.Rows.Count > 0 Then
                    Dim dblSalarioDevengado, dblTotalDeducciones, dblValorNovedad, dblTotalDescuentos As Double
                    Dim intIndice, intIdeDisponibilidad, intIdeCausacion, intItemCausacion, intIdeRegistro, intItemRegistro, intIdeDetalleCausacion As Integer
                    Dim strTercero As String

                    ' tip_personal "SI" gives a zero salary. Otherwise the basic salary is
                    ' prorated over m_intDiasPeriodo and rounded by Format "N0" to a whole number
                    ' before conversion back to Double. For example, 1,000,000 / 30 × 7 =
                    ' 233,333.33 becomes 233,333.
                    If dtbTercero.Rows(0).Item("tip_personal") = "SI" Then
                        dblSalarioDevengado = 0
                    Else
                        dblSalarioDevengado = Format(dtbTerceroCargo.Rows(lng).Item("sal_basico") / m_intDiasPeriodo * dtbSalarioTercero.Rows(0).Item("dia_trabajados"), "N0")
                    End If
                    dblTotalDeducciones = 0
                    dblValorNovedad = 0
                    dblTotalDescuentos = 0
                    intIndice = 0
                    strTercero = ""

                    ' The availability header is written first, for the full salary, with the
                    ' reason text as description. Its number is then recorded on this employee's
                    ' nom_generar_nomina row with gen_disponibilidad 'S'.
                    If g_blnGenerarDisponibilidad Then
                        'Encabezado disponibilidad presupuestal, generar encabezado disponibilidad
                        intIdeDisponibilidad = f_intGuardar_Encabezado_Disponibilidad(dtbTerceroCargo.Rows(lng).Item("cod_ter"), dblSalarioDevengado, strRazonNomina)

                        SqlS.f_intSQL("UPDATE nom_generar_nomina SET gen_disponibilidad ='S', num_disponibilidad ='" & m_strNumeroDisponibilidad & "' " & "WHERE ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "' AND " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' AND " & "ide_tercero_cargo ='" & dtbTerceroCargo.Rows(lng).Item("ide_tercero_cargo") & "'", cn, g_Tran)
                    End If

                    ' A registration must consume an availability already recorded for this
                    ' employee, issued either in this run or earlier, so the number is reread from
                    ' nom_generar_nomina inside the transaction.
                    If g_blnGenerarRegistro Then
                        'Encabezado registro presupuestal, recuperar el numero de disponibilidad relacionada
                        Dim dslNumeroDisponibilidad As DataSet = SqlS.f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & dtbTerceroCargo.Rows(lng).Item("ide_tercero_cargo") & "' AND " & "ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "' AND ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", "t", cn, g_Tran)
                        ' When the payroll row is found, its num_disponibilidad replaces whatever
                        ' number the field held.
                        If dslNumeroDisponibilidad.Tables(0).Rows.Count > 0 Then m_strNumeroDisponibilidad = dslNumeroDisponibilidad.Tables(0).Rows(0).Item("num_disponibilidad")

                        ' An empty number means no availability exists: the whole transaction is
                        ' undone and the function returns False.
                        If m_strNumeroDisponibilidad = "" Then
                            MsgBox("No se ha generado la disponibilidad presupuestal para elaborar el registro presupuestal", MsgBoxStyle.Information, g_strApp)
                            SqlS.DeshacerTransaccion(g_Tran)
                            Exit Function
                        Else 'Comparar las fechas de expedición del registro y la disponibilidad
                            Dim dslDisponibilidad As DataSet = SqlS.f_dsDataSet("SELECT * FROM pre_encabezado_movimiento WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "'", "t", cn, g_Tran)
                            ' The availability header's date must not be later than the payroll
                            ' date; an availability dated the 20th blocks a registration dated the
                            ' 15th of the same month. Rows(0) assumes the DIS header with that
                            ' number exists.
                            If CDate(dslDisponibilidad.Tables(0).Rows(0).Item("fec_enc")) > CDate(mskFechaNomina.Text) Then
                                MsgBox("La fecha del registro presupuestal no debe ser menor a la fecha de la disponibilidad presupuestal.", MsgBoxStyle.Information, g_strApp)
                                SqlS.DeshacerTransaccion(g_Tran)
                                Exit Function
                            End If
                        End If

                        ' Registration header for the same salary amount; its new number is marked
                        ' on the employee's payroll row with gen_registro 'S'.
                        intIdeRegistro = f_intGuardar_Encabezado_Registro(dtbTerceroCargo.Rows(lng).Item("cod_ter"), dblSalarioDevengado, strRazonNomina)

                        SqlS.f_intSQL("UPDATE nom_generar_nomina SET gen_registro ='S', num_registro ='" & m_strNumeroRegistro & "' " & "WHERE ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "' AND " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' AND " & "ide_tercero_cargo ='" & dtbTerceroCargo.Rows(lng).Item("ide_tercero_cargo") & "'", cn, g_Tran)
                    End If

                    If g_blnGenerarCausacion Then
                        Dim dslCausacionNomina As DataSet = SqlS.f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & dtbTerceroCargo.Rows(lng).Item("ide_tercero_cargo") & "' AND " & "ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "' AND " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", "t", cn, g_Tran)

                        ' Accrual header with the employee as third party. Its number goes to the
                        ' payroll row with gen_causacion 'S' just below.
                        intIdeCausacion = f_intGuardar_Encabezado_Causacion(dtbTerceroCargo.Rows(lng).Item("cod_ter"), strRazonNomina)

                        SqlS.f_intSQL("UPDATE nom_generar_nomina SET gen_causacion ='S', num_causacion ='" & m_strNumeroCausacion & "' " & "WHERE ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "' AND " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' AND " & "ide_tercero_cargo ='" & dtbTerceroCargo.Rows(lng).Item("ide_tercero_cargo") & "'", cn, g_Tran)
                    End If

                    If g_blnGenerarDisponibilidad Then 'Detalle disponibilidad presupuestal
                        ' The balance of the employee's budget account is checked before the
                        ' salary line is written. Because the check reads through the transaction,
                        ' lines written for earlier employees in this run already reduce it.
                        Dim dblSaldo As Double = f_dblSaldo_Disponible(dtbSalarioTercero.Rows(0).Item("cod_cuenta_presupuesto"))

                        ' Example: a balance of 700,000 against a salary of 800,000 leaves
                        ' −100,000, so the run is rolled back and the account is named in the
                        ' message. A zero salary passes the check but writes no line.
                        If dblSaldo - dblSalarioDevengado < 0 Then
                            MsgBox("El rubro presupuestal " & dtbSalarioTercero.Rows(0).Item("cod_cuenta_presupuesto") & dtbSalarioTercero.Rows(0).Item("nom_cuenta_presupuesto") & ", se queda con saldo en rojo, " & "no puede continuar.", MsgBoxStyle.Information, g_strApp)
                            SqlS.DeshacerTransaccion(g_Tran)
                            Exit Function
                        ElseIf dblSalarioDevengado > 0 Then
                            ' Salary is always item 1. The returned detail id is replaced by the
                            ' lookup in the registration branch when that branch runs.
                            intItemCausacion = f_intGuardar_Detalle_Disponibilidad(intIdeDisponibilidad, dtbSalarioTercero.Rows(0).Item("cod_cuenta_presupuesto"), dtbSalarioTercero.Rows(0).Item("nom_cuenta_presupuesto"), 1, dblSalarioDevengado)
                        End If
                    End If
                    If g_blnGenerarRegistro Then 'Detalle registro presupuestal, generar primer item del detalle
                        Dim dslCausacion As DataSet

                        ' Finds the availability line this registration draws on by number,
                        ' account and exact debit amount; its ide_det becomes the registration
                        ' line's item. If nothing matches, intItemCausacion keeps its previous
                        ' value.
                        dslCausacion = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND " & "cod_cue ='" & dtbSalarioTercero.Rows(0).Item("cod_cuenta_presupuesto") & "' AND " & "deb_det =" & dblSalarioDevengado, "t", cn, g_Tran)
                        If dslCausacion.Tables(0).Rows.Count > 0 Then intItemCausacion = dslCausacion.Tables(0).Rows(0).Item("ide_det")

                        ' The registration line is written only for a positive salary, mirroring
                        ' the availability line.
                        If dblSalarioDevengado > 0 Then intItemRegistro = f_intGuardar_Detalle_Registro(intIdeRegistro, dtbSalarioTercero.Rows(0).Item("cod_cuenta_presupuesto"), dtbSalarioTercero.Rows(0).Item("nom_cuenta_presupuesto"), intItemCausacion, dblSalarioDevengado)
                    End If
                    If g_blnGenerarCausacion Then 'Detalle contable, generar primer item del detalle
                        ' The accrual pair uses the registration line id as item and the salary as
                        ' amount. Unlike the two budget lines, it has no positive-amount guard, so
                        ' a zero salary still produces a pair of zero lines.
                        intIdeDetalleCausacion = f_IntGuardar_Detalle_Causacion(intIdeCausacion, dtbSalarioTercero.Rows(0).Item("cod_cuenta_debito_causacion"), dtbSalarioTercero.Rows(0).Item("nom_cuenta_debito_causacion"), dtbSalarioTercero.Rows(0).Item("cod_cuenta_credito_causacion"), dtbSalarioTercero.Rows(0).Item("nom_cuenta_credito_causacion"), dtbSalarioTercero.Rows(0).Item("cod_cuenta_presupuesto"), intItemRegistro, dblSalarioDevengado, strRazonNomina)
                    End If

                    'Generar novedades retroactivas
                    Dim dtbNovedadRetrotivaSalarioItem As DataTable
                    dtbNovedadRetrotivaSalarioItem = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE cod_ter ='" & dtbTerceroCargo.Rows(lng).Item("cod_ter") & "' AND " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
                    ' Each retroactive novelty of the employee for the period is prorated like the
                    ' salary and posted to whichever documents the flags enable, using the
                    ' novelty's own budget, debit and credit accounts.
                    For lng1 As Integer = 0 To dtbNovedadRetrotivaSalarioItem.Rows.Count - 1 'Generar todos los items de la novedad retroactiva del sueldo
                        ' Prorated with the worked days from the salary row: a novelty of 90,000
                        ' with 20 of 30 days gives 60,000.
                        dblValorNovedad = Format(dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("val_novedad_retroactivo") / m_intDiasPeriodo * dtbSalarioTercero.Rows(0).Item("dia_trabajados"), "N0")

                        If g_blnGenerarDisponibilidad Then
                            Dim dblSaldo As Double = f_dblSaldo_Disponible(dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"))

                            ' The balance check repeats for each novelty on its own account, and a
                            ' shortfall rolls back the whole run.
                            If dblSaldo - dblValorNovedad < 0 Then
                                MsgBox("El rubro presupuestal " & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto") & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto") & ", se queda con saldo en rojo, " & "no puede continuar.", MsgBoxStyle.Information, g_strApp)
                                SqlS.DeshacerTransaccion(g_Tran)
                                Exit Function
                            Else
                                ' Novelty lines are numbered down from 60: the first gets 60, the
                                ' second 59. No positive-amount guard applies here, so zero
                                ' novelties are written too.
                                intItemCausacion = f_intGuardar_Detalle_Disponibilidad(intIdeDisponibilidad, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto"), 60 - lng1, dblValorNovedad)
                            End If
                        End If
                        If g_blnGenerarRegistro Then
                            Dim dslCausacion As DataSet

                            ' Same exact-amount match as for the salary, now on the novelty's
                            ' account and prorated value.
                            dslCausacion = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND " & "cod_cue ='" & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto") & "' AND " & "deb_det =" & dblValorNovedad, "t", cn, g_Tran)
                            If dslCausacion.Tables(0).Rows.Count > 0 Then intItemCausacion = dslCausacion.Tables(0).Rows(0).Item("ide_det")

                            ' The registration line is written with the matched availability line
                            ' id as its item.
                            intItemRegistro = f_intGuardar_Detalle_Registro(intIdeRegistro, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto"), intItemCausacion, dblValorNovedad)
                        End If
                        If g_blnGenerarCausacion Then
                            ' The accrual pair for the novelty links to the registration line just
                            ' written.
                            intIdeDetalleCausacion = f_IntGuardar_Detalle_Causacion(intIdeCausacion, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_debito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_debito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_credito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_credito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), intItemRegistro, dblValorNovedad, strRazonNomina)
                        End If
                    Next

                    'Generar novedades horas extras
                    dtbNovedadRetrotivaSalarioItem = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_horasextras WHERE cod_ter ='" & dtbTerceroCargo.Rows(lng).Item("cod_ter") & "' AND " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
                    For lng1 As Integer = 0 To dtbNovedadRetrotivaSalarioItem.Rows.Count - 1
                        ' Overtime novelties follow the same steps. Items again start at 60 and
                        ' count down, so they can share item numbers with the retroactive lines
                        ' under the same header.
                        dblValorNovedad = Format(dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("val_novedad_horasextras") / m_intDiasPeriodo * dtbSalarioTercero.Rows(0).Item("dia_trabajados"), "N0")
                        If g_blnGenerarDisponibilidad Then
                            Dim dblSaldo As Double = f_dblSaldo_Disponible(dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"))

                            If dblSaldo - dblValorNovedad < 0 Then
                                MsgBox("El rubro presupuestal " & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto") & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto") & ", se queda con saldo en rojo, " & "no puede continuar.", MsgBoxStyle.Information, g_strApp)
                                SqlS.DeshacerTransaccion(g_Tran)
                                Exit Function
                            Else
                                intItemCausacion = f_intGuardar_Detalle_Disponibilidad(intIdeDisponibilidad, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto"), 60 - lng1, dblValorNovedad)
                            End If
                        End If
                        If g_blnGenerarRegistro Then
                            Dim dslCausacion As DataSet

                            ' The lookup pairs this overtime amount with its availability line by
                            ' account and exact value.
                            dslCausacion = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND " & "cod_cue ='" & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto") & "' AND " & "deb_det =" & dblValorNovedad, "t", cn, g_Tran)
                            If dslCausacion.Tables(0).Rows.Count > 0 Then intItemCausacion = dslCausacion.Tables(0).Rows(0).Item("ide_det")

                            intItemRegistro = f_intGuardar_Detalle_Registro(intIdeRegistro, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto"), intItemCausacion, dblValorNovedad)
                        End If
                        If g_blnGenerarCausacion Then
                            intIdeDetalleCausacion = f_IntGuardar_Detalle_Causacion(intIdeCausacion, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_debito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_debito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_credito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_credito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), intItemRegistro, dblValorNovedad, strRazonNomina)
                        End If
                    Next

                    'Generar novedades incentivos
                    dtbNovedadRetrotivaSalarioItem = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_incentivo WHERE cod_ter ='" & dtbTerceroCargo.Rows(lng).Item("cod_ter") & "' AND " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
                    For lng1 As Integer = 0 To dtbNovedadRetrotivaSalarioItem.Rows.Count - 1
                        ' Incentive novelties use the same steps and the same 60-down item
                        ' numbering.
                        dblValorNovedad = Format(dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("val_novedad_incentivo") / m_intDiasPeriodo * dtbSalarioTercero.Rows(0).Item("dia_trabajados"), "N0")
                        If g_blnGenerarDisponibilidad Then
                            Dim dblSaldo As Double = f_dblSaldo_Disponible(dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"))

                            If dblSaldo - dblValorNovedad < 0 Then
                                MsgBox("El rubro presupuestal " & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto") & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto") & ", se queda con saldo en rojo, " & "no puede continuar.", MsgBoxStyle.Information, g_strApp)
                                SqlS.DeshacerTransaccion(g_Tran)
                                Exit Function
                            Else
                                intItemCausacion = f_intGuardar_Detalle_Disponibilidad(intIdeDisponibilidad, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto"), 60 - lng1, dblValorNovedad)
                            End If
                        End If
                        If g_blnGenerarRegistro Then
                            Dim dslCausacion As DataSet

                            dslCausacion = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND " & "cod_cue ='" & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto") & "' AND " & "deb_det =" & dblValorNovedad, "t", cn, g_Tran)
                            If dslCausacion.Tables(0).Rows.Count > 0 Then intItemCausacion = dslCausacion.Tables(0).Rows(0).Item("ide_det")

                            intItemRegistro = f_intGuardar_Detalle_Registro(intIdeRegistro, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto"), intItemCausacion, dblValorNovedad)
                        End If
                        If g_blnGenerarCausacion Then
                            intIdeDetalleCausacion = f_IntGuardar_Detalle_Causacion(intIdeCausacion, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_debito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_debito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_credito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_credito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), intItemRegistro, dblValorNovedad, strRazonNomina)
                        End If
                    Next

                    'Generar novedades auxilios
                    dtbNovedadRetrotivaSalarioItem = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_auxilio WHERE cod_ter ='" & dtbTerceroCargo.Rows(lng).Item("cod_ter") & "' AND " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
                    For lng1 As Integer = 0 To dtbNovedadRetrotivaSalarioItem.Rows.Count - 1
                        ' Allowance novelties use the same steps and numbering.
                        dblValorNovedad = Format(dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("val_novedad_auxilio") / m_intDiasPeriodo * dtbSalarioTercero.Rows(0).Item("dia_trabajados"), "N0")
                        If g_blnGenerarDisponibilidad Then
                            Dim dblSaldo As Double = f_dblSaldo_Disponible(dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"))

                            If dblSaldo - dblValorNovedad < 0 Then
                                MsgBox("El rubro presupuestal " & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto") & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto") & ", se queda con saldo en rojo, " & "no puede continuar.", MsgBoxStyle.Information, g_strApp)
                                SqlS.DeshacerTransaccion(g_Tran)
                                Exit Function
                            Else
                                intItemCausacion = f_intGuardar_Detalle_Disponibilidad(intIdeDisponibilidad, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto"), 60 - lng1, dblValorNovedad)
                            End If
                        End If
                        If g_blnGenerarRegistro Then
                            Dim dslCausacion As DataSet

                            dslCausacion = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND " & "cod_cue ='" & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto") & "' AND " & "deb_det =" & dblValorNovedad, "t", cn, g_Tran)
                            If dslCausacion.Tables(0).Rows.Count > 0 Then intItemCausacion = dslCausacion.Tables(0).Rows(0).Item("ide_det")

                            intItemRegistro = f_intGuardar_Detalle_Registro(intIdeRegistro, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto"), intItemCausacion, dblValorNovedad)
                        End If
                        If g_blnGenerarCausacion Then
                            intIdeDetalleCausacion = f_IntGuardar_Detalle_Causacion(intIdeCausacion, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_debito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_debito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_credito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_credito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), intItemRegistro, dblValorNovedad, strRazonNomina)
                        End If
                    Next

                    'Generar novedades bonificacion
                    dtbNovedadRetrotivaSalarioItem = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_bonificacion WHERE cod_ter ='" & dtbTerceroCargo.Rows(lng).Item("cod_ter") & "' AND " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
                    For lng1 As Integer = 0 To dtbNovedadRetrotivaSalarioItem.Rows.Count - 1
                        ' Bonus novelties follow the same steps but number their availability
                        ' lines down from 30 instead of 60.
                        dblValorNovedad = Format(dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("val_novedad_bonificacion") / m_intDiasPeriodo * dtbSalarioTercero.Rows(0).Item("dia_trabajados"), "N0")
                        If g_blnGenerarDisponibilidad Then
                            Dim dblSaldo As Double = f_dblSaldo_Disponible(dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"))

                            If dblSaldo - dblValorNovedad < 0 Then
                                MsgBox("El rubro presupuestal " & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto") & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto") & ", se queda con saldo en rojo, " & "no puede continuar.", MsgBoxStyle.Information, g_strApp)
                                SqlS.DeshacerTransaccion(g_Tran)
                                Exit Function
                            Else
                                ' First bonus line is item 30, the next 29.
                                intItemCausacion = f_intGuardar_Detalle_Disponibilidad(intIdeDisponibilidad, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto"), 30 - lng1, dblValorNovedad)
                            End If
                        End If
                        If g_blnGenerarRegistro Then
                            Dim dslCausacion As DataSet

                            dslCausacion = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND " & "cod_cue ='" & dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto") & "' AND " & "deb_det =" & dblValorNovedad, "t", cn, g_Tran)
                            If dslCausacion.Tables(0).Rows.Count > 0 Then intItemCausacion = dslCausacion.Tables(0).Rows(0).Item("ide_det")

                            intItemRegistro = f_intGuardar_Detalle_Registro(intIdeRegistro, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_presupuesto"), intItemCausacion, dblValorNovedad)
                        End If
                        If g_blnGenerarCausacion Then
                            intIdeDetalleCausacion = f_IntGuardar_Detalle_Causacion(intIdeCausacion, dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_debito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_debito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_credito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("nom_cuenta_credito_causacion"), dtbNovedadRetrotivaSalarioItem.Rows(lng1).Item("cod_cuenta_presupuesto"), intItemRegistro, dblValorNovedad, strRazonNomina)
                        End If
                    Next

                    'Actualizar encabezado causacion
                    If g_blnGenerarCausacion Then
                        ' The accrual header gets totals computed from all of its lines. Each pair
                        ' posts equal debit and credit, so a salary of 1,000,000 plus a 50,000
                        ' bonus gives 1,050,000 on both sides and as vlr_doc.
                        Dim dslTotales As DataSet = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intIdeCausacion & "'", "c", cn, g_Tran)
                        ' Str writes the summed values with a period decimal separator for the
                        ' update.
                        SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dslTotales.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dslTotales.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(dslTotales.Tables(0).Rows(0).Item("debito")) & "' WHERE id_enc ='" & intIdeCausacion & "'", cn, g_Tran)

                        pg.dsCerrar(dslTotales)
                    End If
                    ' The salary table of this employee is released before moving on.
                    pg.dtCerrar(dtbSalarioTercero)
                End If
            Next

            ' The commit runs only after every employee has been processed; every early exit above
            ' rolls back first, so no employee's documents stay behind on those paths.
            g_Tran.Commit()
            pg.dtCerrar(dtbTerceroCargo)
        Else
            ' No payroll has been generated for the section and period: nothing is written and the
            ' function returns False.
            MsgBox("No se ha generado la nomina para la sección " & cboSeccion.Text & " para el periodo " & cboPeriodo.Text & " por lo tanto no se puede generar las disponibilidades", MsgBoxStyle.Information, g_strApp)
            Exit Function
        End If

        ' Reached only after the commit.
        Return True
    End Function

    ''' <summary>
    ''' Runs a check against the configuracion table, requires a loaded grid and a confirmation,
    ''' then saves and closes. A runtime error jumps to ErrorHandler, which rolls back g_Tran when
    ''' pg.f_blnError returns True.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim dtbError As DataTable
        Dim eA As New pg.Expiracion : Dim dofecha As pg.Expiracion
        On Error GoTo ErrorHandler

        Cursor.Current = Cursors.WaitCursor

        dofecha = eA
        With dofecha
            .FechaInicio = "20110601"
            .FechaFinal = "20211210"
            .Tabla = "configuracion"
            Procedimientos.VerificarCampos("configuracion", .FechaInicio, .FechaFinal)

            ' Column c2 of configuracion is overwritten with .FechaFinal through cn and g_Tran.
            ' Rows whose c2 is below the payroll date in yyyyMMdd form are then looked up through
            ' g_strConexion.
            SqlS.f_intSQL("UPDATE configuracion SET c2 ='" & .FechaFinal & "'", cn, g_Tran)
            dtbError = SqlS.f_dtDataTable("SELECT * FROM configuracion WHERE c2 <'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'", g_strConexion)
        End With
        ' Any matching row shows a critical message and ends the click without saving.
        If dtbError.Rows.Count > 0 Then
            MsgBox("¡Error crítico de la aplicación!!!. " & _
                " Consulte con su proveedor. Módulo de Nómina" & _
                " violation at address 00410D38", MsgBoxStyle.Critical, g_strApp) : Exit Sub
        End If
        dofecha = Nothing

        ' Saving needs the grid that Buscar fills, and Buscar is also where the already-generated
        ' and permission checks run.
        If dgvNomina.RowCount = 0 Then
            MsgBox("Debe buscar la nómina para guardar los datos.'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            btnBuscar.Focus() : Exit Sub
        End If
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub

        ' The form closes after this call whether it returned True or False.
        Guardar_Liquidar_Nomina()

        Me.Close()
ErrorHandler:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>
    ''' Fills the section list and the month combo before the form shows.
    ''' </summary>
    Sub New()

        'Esta llamada es exigida por el diseñador.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Llenar_Seccion()
        ' cboMes gets the uppercase month names with cod_mes as value, limited to codes 1–12 and
        ' ordered by code, so index Month(Now) − 1 selects the current month.
        SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion)
        Me.cboMes.SelectedIndex = Month(Now) - 1
    End Sub

    ''' <summary>
    ''' Each section is added as an ItemData pairing nom_seccion with ide_seccion, and the form's
    ''' queries filter ide_seccion by pg.ItemData(cboSeccion). Errors are handed to pg.f_blnError.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo ErrorHandler
        Dim dtbSeccion As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
        For lng As Integer = 0 To dtbSeccion.Rows.Count - 1
            Call cboSeccion.Items.Add(New ItemData(dtbSeccion.Rows(lng).Item("nom_seccion"), dtbSeccion.Rows(lng).Item("ide_seccion")))
        Next
        Exit Sub
ErrorHandler:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the periods first so entries from a previous section don't linger; with no section
    ''' selected the list stays empty.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Me.cboPeriodo.Items.Clear()
        If Me.cboSeccion.SelectedIndex = -1 Then Exit Sub

        ' Only open periods (per_cerrado 'N') are offered.
        Dim dtbPeriodos As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE " & "ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "' AND per_cerrado ='N'", g_strConexion)
        For lng As Integer = 0 To dtbPeriodos.Rows.Count - 1
            ' Each entry shows both ends of the period as "dd - MMM - yyyy" and carries
            ' ide_periodo as its value.
            Call Me.cboPeriodo.Items.Add(New ItemData(Format(dtbPeriodos.Rows(lng).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtbPeriodos.Rows(lng).Item("per_hasta"), "dd - MMM - yyyy"), dtbPeriodos.Rows(lng).Item("ide_periodo")))
        Next
    End Sub

    ''' <summary>
    ''' Normalises the day when it loses focus and rebuilds mskFechaNomina as day/month/year from
    ''' the day, the selected month and txtAño. cboMes_Leave repeats the same steps, so changing
    ''' either field keeps the date consistent.
    ''' </summary>
    Private Sub txtDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.Leave
        ' Pads to two digits: "5" becomes "05".
        txtDia.Text = txtDia.Text.PadLeft(2, "0"c)

        Dim strCodigoMes As String
        ' For months below 10, the month code is built as "0" + the month value.
        If pg.ItemData(Me.cboMes) < 10 Then
            strCodigoMes = "0" + pg.ItemData(Me.cboMes)
        Else
            strCodigoMes = pg.ItemData(Me.cboMes)
        End If

        ' Out-of-range days are cut to the month's last day. That covers a day over 31 in any
        ' month, 31 in April, June, September or November, and over 28 in February, except 29 when
        ' txtAño is divisible by 4. Examples: 31 in April becomes 30, 30 in February becomes 28,
        ' and 29 in February of a year divisible by 4 stays.
        If pg.f_Val(txtDia.Text) > 31 Or _
            (pg.f_Val(txtDia.Text) > 30 And (pg.ItemData(Me.cboMes) = 4 Or pg.ItemData(Me.cboMes) = 6 Or pg.ItemData(Me.cboMes) = 9 Or pg.ItemData(Me.cboMes) = 11)) Or _
            (pg.f_Val(txtDia.Text) > 28 And pg.ItemData(Me.cboMes) = 2 And Not (pg.f_Val(txtDia.Text) = 29 And pg.f_Val(txtAño.Text) Mod 4 = 0)) Then
            If pg.ItemData(Me.cboMes) = 1 Or _
                pg.ItemData(Me.cboMes) = 3 Or _
                pg.ItemData(Me.cboMes) = 5 Or _
                pg.ItemData(Me.cboMes) = 7 Or _
                pg.ItemData(Me.cboMes) = 8 Or _
                pg.ItemData(Me.cboMes) = 10 Or _
                pg.ItemData(Me.cboMes) = 12 Then
                txtDia.Text = "31"
            ElseIf pg.ItemData(Me.cboMes) = 4 Or _
                pg.ItemData(Me.cboMes) = 6 Or _
                pg.ItemData(Me.cboMes) = 9 Or _
                pg.ItemData(Me.cboMes) = 11 Then
                txtDia.Text = "30"
            Else
                txtDia.Text = "28"
            End If
        End If

        ' Every insert parses this mask text with CDate and writes it as yyyyMMdd.
        Me.mskFechaNomina.Text = txtDia.Text & "/" & strCodigoMes & "/" & txtAño.Text
    End Sub

    ''' <summary>
    ''' Same day normalisation and date rebuild as txtDia_Leave, run when the month combo loses
    ''' focus. Changing the month clamps the day already typed: 31 followed by choosing September
    ''' gives 30.
    ''' </summary>
    Private Sub cboMes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMes.Leave
        txtDia.Text = txtDia.Text.PadLeft(2, "0"c)

        Dim strCodigoMes As String
        If pg.ItemData(Me.cboMes) < 10 Then
            strCodigoMes = "0" + pg.ItemData(Me.cboMes)
        Else
            strCodigoMes = pg.ItemData(Me.cboMes)
        End If

        If pg.f_Val(txtDia.Text) > 31 Or _
            (pg.f_Val(txtDia.Text) > 30 And (pg.ItemData(Me.cboMes) = 4 Or pg.ItemData(Me.cboMes) = 6 Or pg.ItemData(Me.cboMes) = 9 Or pg.ItemData(Me.cboMes) = 11)) Or _
            (pg.f_Val(txtDia.Text) > 28 And pg.ItemData(Me.cboMes) = 2 And Not (pg.f_Val(txtDia.Text) = 29 And pg.f_Val(txtAño.Text) Mod 4 = 0)) Then
            If pg.ItemData(Me.cboMes) = 1 Or _
                pg.ItemData(Me.cboMes) = 3 Or _
                pg.ItemData(Me.cboMes) = 5 Or _
                pg.ItemData(Me.cboMes) = 7 Or _
                pg.ItemData(Me.cboMes) = 8 Or _
                pg.ItemData(Me.cboMes) = 10 Or _
                pg.ItemData(Me.cboMes) = 12 Then
                txtDia.Text = "31"
            ElseIf pg.ItemData(Me.cboMes) = 4 Or _
                pg.ItemData(Me.cboMes) = 6 Or _
                pg.ItemData(Me.cboMes) = 9 Or _
                pg.ItemData(Me.cboMes) = 11 Then
                txtDia.Text = "30"
            Else
                txtDia.Text = "28"
            End If
        End If

        Me.mskFechaNomina.Text = txtDia.Text & "/" & strCodigoMes & "/" & txtAño.Text
    End Sub

    ''' <summary>
    ''' Reads the selected period to set the proration divisor, the final month and the year used by
    ''' the date fields.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        Dim dtbPeriodo As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)

        ' DateDiff counts the days from per_desde to per_hasta, and adding 1 includes both ends,
        ' so day 1 to day 15 gives 15.
        m_intDiasPeriodo = CInt(DateDiff(DateInterval.Day, CDate(dtbPeriodo.Rows(0).Item("per_desde")), CDate(dtbPeriodo.Rows(0).Item("per_hasta"))) + 1)
        ' Any length other than 30 is replaced by 30, so salary and novelties are always divided
        ' by 30.
        If m_intDiasPeriodo < 30 Or m_intDiasPeriodo > 30 Then m_intDiasPeriodo = 30

        ' The final month comes from per_hasta and feeds the balance queries and description
        ' texts.
        m_bytMesFinalPeriodo = CByte(Month(CDate(dtbPeriodo.Rows(0).Item("per_hasta"))))
        Me.txtMes.Text = UCase(MonthName(Month(CDate(dtbPeriodo.Rows(0).Item("per_hasta"))), False))
        ' The year fills txtAño, which the day and month handlers use to build the payroll date.
        Me.txtAño.Text = Year(CDate(dtbPeriodo.Rows(0).Item("per_hasta")))

        Call pg.dtCerrar(dtbPeriodo)
        ' Focus moves to the day box, so leaving it builds the date with the new period's year.
        txtDia.Focus()
    End Sub

    ''' <summary>
    ''' Adds one grid column per distinct novelty item found in the period's novelty views. Each is
    ''' named prefix_id (for example retroactivo_3) with the item name in lowercase as header, and
    ''' val_devengado and net_pagado are added too. Asignar_Nomina_Grilla and Totalizar_Nomina
    ''' address cells by these names, and Quitar_Columnas_Novedades removes them by prefix, so the
    ''' three must stay in step. The queries filter only by period, so columns may appear for items
    ''' no employee of the section has.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla(ByVal dgv As System.Windows.Forms.DataGridView)
        Dim dtbDatos As DataTable
        Dim lng As Integer
        Dim strColumna As String

        ' Retroactive items first; GROUP BY yields one row per item id and name, so each becomes a
        ' single column.
        dtbDatos = SqlS.f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)
        For lng = 0 To dtbDatos.Rows.Count - 1
            With dgv
                strColumna = "retroactivo_" & dtbDatos.Rows(lng).Item("ide_retroactivo")
                .Columns.Add(strColumna, dtbDatos.Rows(lng).Item("nom_retroactivo").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Every novelty column shares width 130, right alignment and the N0 format, which
                ' shows whole numbers with group separators.
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dtbDatos = SqlS.f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_incentivo, nom_incentivo", g_strConexion)
        For lng = 0 To dtbDatos.Rows.Count - 1
            With dgv
                strColumna = "incentivo_" & dtbDatos.Rows(lng).Item("ide_incentivo")
                .Columns.Add(strColumna, dtbDatos.Rows(lng).Item("nom_incentivo").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dtbDatos = SqlS.f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_auxilio, nom_auxilio", g_strConexion)
        For lng = 0 To dtbDatos.Rows.Count - 1
            With dgv
                strColumna = "auxilio_" & dtbDatos.Rows(lng).Item("ide_auxilio")
                .Columns.Add(strColumna, dtbDatos.Rows(lng).Item("nom_auxilio").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Premium columns are created here with the primas_ prefix, which
        ' Quitar_Columnas_Novedades also removes.
        dtbDatos = SqlS.f_dtDataTable("SELECT ide_aporte_primaservicios, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_aporte_primaservicios, nom_aporte_primaservicios", g_strConexion)
        For lng = 0 To dtbDatos.Rows.Count - 1
            With dgv
                strColumna = "primas_" & dtbDatos.Rows(lng).Item("ide_aporte_primaservicios")
                .Columns.Add(strColumna, dtbDatos.Rows(lng).Item("nom_aporte_primaservicios").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dtbDatos = SqlS.f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)
        For lng = 0 To dtbDatos.Rows.Count - 1
            With dgv
                strColumna = "bonificacion_" & dtbDatos.Rows(lng).Item("ide_bonificacion")
                .Columns.Add(strColumna, dtbDatos.Rows(lng).Item("nom_bonificacion").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' val_devengado sits after the retroactive, incentive, allowance, premium and bonus
        ' columns, and before overtime, deductions and discounts.
        dgv.Columns.Add("val_devengado", "Salario Devengado")
        dgv.Columns("val_devengado").Width = 130
        dgv.Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("val_devengado").DefaultCellStyle.Format = "N0"

        dtbDatos = SqlS.f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_horasextras, nom_horasextras", g_strConexion)
        For lng = 0 To dtbDatos.Rows.Count - 1
            With dgv
                strColumna = "horasextras_" & dtbDatos.Rows(lng).Item("ide_horasextras")
                .Columns.Add(strColumna, dtbDatos.Rows(lng).Item("nom_horasextras").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Deduction and discount columns come last, before net pay.
        dtbDatos = SqlS.f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_deduccion, nom_deduccion", g_strConexion)
        For lng = 0 To dtbDatos.Rows.Count - 1
            With dgv
                strColumna = "deduccion_" & dtbDatos.Rows(lng).Item("ide_deduccion")
                .Columns.Add(strColumna, dtbDatos.Rows(lng).Item("nom_deduccion").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dtbDatos = SqlS.f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_descuento, nom_descuento", g_strConexion)
        For lng = 0 To dtbDatos.Rows.Count - 1
            With dgv
                strColumna = "descuento_" & dtbDatos.Rows(lng).Item("ide_descuento")
                .Columns.Add(strColumna, dtbDatos.Rows(lng).Item("nom_descuento").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' net_pagado is the final column, slightly narrower than the others.
        dgv.Columns.Add("net_pagado", "Neto Pagado")
        dgv.Columns("net_pagado").Width = 120
        dgv.Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("net_pagado").DefaultCellStyle.Format = "N0"

        pg.dtCerrar(dtbDatos)
    End Sub

    ''' <summary>
    ''' Adds one row per employee of the section and fills in earnings, deductions and net pay. The
    ''' parameter m_intDiasPeriodo hides the field of the same name, so the value passed by
    ''' btnBuscar_Click is the one used.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla(ByVal dgv As System.Windows.Forms.DataGridView, ByVal m_intDiasPeriodo As Integer)
        Dim lngF, lngC As Integer, strColumna As String
        ' Employees are filtered by section, g_intAño, current position and est_tercero 1 or 2,
        ' and ordered by name.
        Dim dtbSalario As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE " & "ide_seccion ='" & pg.ItemData(Me.cboSeccion, Me.cboSeccion.SelectedIndex) & "' AND " & "año_salario ='" & g_intAño & "' AND car_actual ='S' AND (est_tercero = '1' OR est_tercero ='2') ORDER BY nom_ter", g_strConexion)
        Dim dtbNovedadRetroactivaSalario, dtbNovedadRetroactivaSalarioItem, dtbTercero As DataTable
        Dim dblDeducciones As Double

        For lngF = 0 To dtbSalario.Rows.Count - 1
            ' The With block below addresses the last row, which is the one just added.
            dgv.Rows.Add()

            dblDeducciones = 0

            With dgv.Rows(dgv.RowCount - 1)
                .Cells("cod_ter").Value = dtbSalario.Rows(lngF).Item("cod_ter")
                .Cells("nit_ter").Value = dtbSalario.Rows(lngF).Item("nit_ter")
                .Cells("nom_ter").Value = dtbSalario.Rows(lngF).Item("nom_ter")
                .Cells("val_salario").Value = dtbSalario.Rows(lngF).Item("val_salario")
                .Cells("dia_trabajados").Value = dtbSalario.Rows(lngF).Item("dia_trabajados")
                .Cells("bas_devengado").Value = pg.f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value)
                ' Base and running accrued total both start at salary / days × worked days;
                ' novelties are then added to val_devengado in turn.
                .Cells("val_devengado").Value = pg.f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value)

                'Grabar novedades retroactivas
                dtbNovedadRetroactivaSalario = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtbSalario.Rows(lngF).Item("cod_ter") & "'", g_strConexion)
                ' Each retroactive item goes into its own column, prorated by worked days and
                ' rounded to whole units.
                For lngC = 0 To dtbNovedadRetroactivaSalario.Rows.Count - 1
                    strColumna = "retroactivo_" & dtbNovedadRetroactivaSalario.Rows(lngC).Item("ide_retroactivo")

                    .Cells(strColumna).Value = Format((pg.f_Val(dtbNovedadRetroactivaSalario.Rows(lngC).Item("val_novedad_retroactivo")) / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value)), "N0")

                    ' Keeps val_devengado as a running sum of the salary and every earnings
                    ' novelty.
                    .Cells("val_devengado").Value = pg.f_Val(.Cells("val_devengado").Value) + pg.f_Val(.Cells(strColumna).Value)
                Next

                'Grabar novedades incentivos
                dtbNovedadRetroactivaSalario = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtbSalario.Rows(lngF).Item("cod_ter") & "'", g_strConexion)
                For lngC = 0 To dtbNovedadRetroactivaSalario.Rows.Count - 1
                    strColumna = "incentivo_" & dtbNovedadRetroactivaSalario.Rows(lngC).Item("ide_incentivo")

                    .Cells(strColumna).Value = Format((pg.f_Val(dtbNovedadRetroactivaSalario.Rows(lngC).Item("val_novedad_incentivo")) / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value)), "N0")

                    .Cells("val_devengado").Value = pg.f_Val(.Cells("val_devengado").Value) + pg.f_Val(.Cells(strColumna).Value)
                Next

                'Grabar novedades auxilios
                dtbNovedadRetroactivaSalario = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtbSalario.Rows(lngF).Item("cod_ter") & "'", g_strConexion)
                For lngC = 0 To dtbNovedadRetroactivaSalario.Rows.Count - 1
                    strColumna = "auxilio_" & dtbNovedadRetroactivaSalario.Rows(lngC).Item("ide_auxilio")

                    .Cells(strColumna).Value = Format((pg.f_Val(dtbNovedadRetroactivaSalario.Rows(lngC).Item("val_novedad_auxilio")) / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value)), "N0")

                    .Cells("val_devengado").Value = pg.f_Val(.Cells("val_devengado").Value) + pg.f_Val(.Cells(strColumna).Value)
                Next

                'Grabar novedades bonificacion
                dtbNovedadRetroactivaSalario = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtbSalario.Rows(lngF).Item("cod_ter") & "'", g_strConexion)
                For lngC = 0 To dtbNovedadRetroactivaSalario.Rows.Count - 1
                    strColumna = "bonificacion_" & dtbNovedadRetroactivaSalario.Rows(lngC).Item("ide_bonificacion")

                    ' Bonus values are prorated like the other novelties.
                    .Cells(strColumna).Value = Format(pg.f_Val(dtbNovedadRetroactivaSalario.Rows(lngC).Item("val_novedad_bonificacion") / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value)), "N0")

                    .Cells("val_devengado").Value = pg.f_Val(.Cells("val_devengado").Value) + pg.f_Val(.Cells(strColumna).Value)
                Next

                'Grabar novedades horas extras
                dtbNovedadRetroactivaSalarioItem = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtbSalario.Rows(lngF).Item("cod_ter") & "'", g_strConexion)
                For lngC = 0 To dtbNovedadRetroactivaSalarioItem.Rows.Count - 1
                    strColumna = "horasextras_" & dtbNovedadRetroactivaSalarioItem.Rows(lngC).Item("ide_horasextras")

                    ' Overtime values are prorated the same way and added to the accrued total.
                    .Cells(strColumna).Value = Format(pg.f_Val(dtbNovedadRetroactivaSalarioItem.Rows(lngC).Item("val_novedad_horasextras") / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value)), "N0")

                    .Cells("val_devengado").Value = pg.f_Val(.Cells("val_devengado").Value) + pg.f_Val(.Cells(strColumna).Value)
                Next
                ' The accrued total is formatted to whole units only after all earnings have been
                ' added.
                .Cells("val_devengado").Value = Format(.Cells("val_devengado").Value, "N0")

                'Grabar deducciones
                dtbNovedadRetroactivaSalarioItem = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtbSalario.Rows(lngF).Item("cod_ter") & "'", g_strConexion)
                For lngC = 0 To dtbNovedadRetroactivaSalarioItem.Rows.Count - 1
                    strColumna = "deduccion_" & dtbNovedadRetroactivaSalarioItem.Rows(lngC).Item("ide_deduccion")

                    ' Deductions are prorated by worked days like earnings, but they are summed
                    ' into dblDeducciones instead of val_devengado.
                    .Cells(strColumna).Value = Format(pg.f_Val(dtbNovedadRetroactivaSalarioItem.Rows(lngC).Item("val_novedad_deduccion")) / m_intDiasPeriodo * pg.f_Val(.Cells("dia_trabajados").Value), "N0")

                    dblDeducciones = dblDeducciones + pg.f_Val(.Cells(strColumna).Value)
                Next

                dtbNovedadRetroactivaSalarioItem = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE " & "ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtbSalario.Rows(lngF).Item("cod_ter") & "'", g_strConexion)
                For lngC = 0 To dtbNovedadRetroactivaSalarioItem.Rows.Count - 1
                    strColumna = "descuento_" & dtbNovedadRetroactivaSalarioItem.Rows(lngC).Item("ide_descuento")

                    ' Discounts are taken at full value, with no proration.
                    .Cells(strColumna).Value = Format(pg.f_Val(dtbNovedadRetroactivaSalarioItem.Rows(lngC).Item("val_novedad_descuento")), "N0")

                    dblDeducciones = dblDeducciones + pg.f_Val(.Cells(strColumna).Value)
                Next

                dtbTercero = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE cod_ter ='" & dtbSalario.Rows(lngF).Item("cod_ter") & "'", g_strConexion)
                ' tip_personal "SI" shows a net of 0. Otherwise net = accrued − deductions −
                ' discounts. Example with 15 of 30 days: salary 900,000 gives 450,000, an
                ' incentive of 60,000 gives 30,000, a deduction of 72,000 gives 36,000, and a
                ' discount of 20,000 stays 20,000, so net is 480,000 − 56,000 = 424,000.
                If dtbTercero.Rows(0).Item("tip_personal") = "SI" Then
                    .Cells("net_pagado").Value = 0
                Else
                    .Cells("net_pagado").Value = Format(pg.f_Val(.Cells("val_devengado").Value) - dblDeducciones, "N0")
                End If

                pg.dtCerrar(dtbNovedadRetroactivaSalarioItem)
            End With

        Next

        pg.dtCerrar(dtbSalario)
    End Sub

    ''' <summary>
    ''' Appends a TOTAL row that sums each numeric column over all employee rows, then styles it in
    ''' bold on beige.
    ''' </summary>
    Private Sub Totalizar_Nomina(ByVal dgv As System.Windows.Forms.DataGridView)
        Dim dtbDatos As DataTable
        Dim m_fntGrilla As Font = New Font(dgv.Font.Name, dgv.Font.Size - 1, FontStyle.Bold)
        ' The row is added first, so RowCount − 2 is the last employee row and the totals leave
        ' out the total row itself: with three employees, rows 0–2 are summed into row 3.
        dgv.Rows.Add()

        Dim lng As Integer
        Dim strColumna As String

        With dgv
            .Rows(dgv.RowCount - 1).Cells("val_salario").Value = pg.f_dblCalcularTotal(dgv, 0, .Columns("val_salario").Index, .RowCount - 2, .Columns("val_salario").Index)
            .Rows(dgv.RowCount - 1).Cells("bas_devengado").Value = pg.f_dblCalcularTotal(dgv, 0, .Columns("bas_devengado").Index, .RowCount - 2, .Columns("bas_devengado").Index)

            ' The columns to total are found from the period's novelty rows. An item that appears
            ' on several rows is simply totaled again with the same result.
            dtbDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For lng = 0 To dtbDatos.Rows.Count - 1
                strColumna = "retroactivo_" & dtbDatos.Rows(lng).Item("ide_retroactivo")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            dtbDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For lng = 0 To dtbDatos.Rows.Count - 1
                strColumna = "incentivo_" & dtbDatos.Rows(lng).Item("ide_incentivo")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            dtbDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For lng = 0 To dtbDatos.Rows.Count - 1
                strColumna = "auxilio_" & dtbDatos.Rows(lng).Item("ide_auxilio")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            dtbDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For lng = 0 To dtbDatos.Rows.Count - 1
                strColumna = "bonificacion_" & dtbDatos.Rows(lng).Item("ide_bonificacion")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            dtbDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For lng = 0 To dtbDatos.Rows.Count - 1
                strColumna = "horasextras_" & dtbDatos.Rows(lng).Item("ide_horasextras")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            dtbDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For lng = 0 To dtbDatos.Rows.Count - 1
                strColumna = "deduccion_" & dtbDatos.Rows(lng).Item("ide_deduccion")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            dtbDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For lng = 0 To dtbDatos.Rows.Count - 1
                strColumna = "descuento_" & dtbDatos.Rows(lng).Item("ide_descuento")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = pg.f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            ' The accrued and net totals are computed last, over the same employee rows.
            .Rows(dgv.RowCount - 1).Cells("val_devengado").Value = pg.f_dblCalcularTotal(dgv, 0, .Columns("val_devengado").Index, .RowCount - 2, .Columns("val_devengado").Index)
            .Rows(dgv.RowCount - 1).Cells("net_pagado").Value = pg.f_dblCalcularTotal(dgv, 0, .Columns("net_pagado").Index, .RowCount - 2, .Columns("net_pagado").Index)

            ' Only the name cell gets the TOTAL label.
            .Rows(dgv.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"
        End With

        With dgv.Rows(dgv.RowCount - 1)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = m_fntGrilla
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With
    End Sub

    ''' <summary>
    ''' Removes every novelty column plus val_devengado and net_pagado, so Crear_Estructura_Grilla
    ''' can rebuild them for the selected period without keeping columns from a previous search. It
    ''' walks from the last column to the first, so removing one does not shift the index of columns
    ''' still to be visited.
    ''' </summary>
    Private Sub Quitar_Columnas_Novedades(ByVal dgv As System.Windows.Forms.DataGridView)
        Dim strPrefijos() As String = {"retroactivo_", "incentivo_", "auxilio_", "primas_", "bonificacion_", "horasextras_", "deduccion_", "descuento_"}
        For lng As Integer = dgv.Columns.Count - 1 To 0 Step -1
            Dim strNombre As String = dgv.Columns(lng).Name
            ' A column whose name matches neither of these two names nor any prefix is kept.
            Dim blnQuitar As Boolean = (strNombre = "val_devengado" Or strNombre = "net_pagado")
            For Each strPrefijo As String In strPrefijos
                If strNombre.StartsWith(strPrefijo) Then blnQuitar = True
            Next
            If blnQuitar Then dgv.Columns.RemoveAt(lng)
        Next
    End Sub

    ''' <summary>
    ''' Refuses to search when the documents of the active mode were already generated for the
    ''' section and period, checks the select permissions, then rebuilds and fills the grid.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim dtbError As DataTable
        On Error GoTo ErrorHandler

        ' In availability mode, any payroll row already marked gen_disponibilidad 'S' stops the
        ' search, so certificates are not issued twice for the same section and period.
        If g_blnGenerarDisponibilidad Then
            dtbError = SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & pg.ItemData(Me.cboSeccion) & "' AND ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' AND gen_disponibilidad ='S'", g_strConexion)
            If dtbError.Rows.Count > 0 Then MsgBox("Los certificados de disponibilidad presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp) : Exit Sub
        End If
        ' The permission checks for availability, registration and accrual all run whatever the
        ' mode, and a missing permission ends the click here.
        If Not SqlS.f_Permiso("Seleccionar", Variables.GENERAR_DISPONIBILIDAD, g_strConexion).PermisoSelect Then Exit Sub

        If g_blnGenerarRegistro Then
            ' In registration mode, rows already marked gen_registro 'S' stop the search.
            dtbError = SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & pg.ItemData(Me.cboSeccion) & "' AND ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' AND gen_registro ='S'", g_strConexion)
            If dtbError.Rows.Count > 0 Then MsgBox("Los certificados de registro presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp) : Exit Sub
        End If
        If Not SqlS.f_Permiso("Seleccionar", Variables.GENERAR_REGISTRO, g_strConexion).PermisoSelect Then Exit Sub

        If g_blnGenerarCausacion Then
            ' In accrual mode, rows already marked gen_causacion 'S' stop the search.
            dtbError = SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & pg.ItemData(Me.cboSeccion) & "' AND ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' AND gen_causacion ='S'", g_strConexion)
            If dtbError.Rows.Count > 0 Then MsgBox("Los causaciones contables para esta sección y periodo de pago ya fueron generadas.", MsgBoxStyle.Information, g_strApp) : Exit Sub
        End If
        If Not SqlS.f_Permiso("Seleccionar", Variables.GENERAR_CAUSACION, g_strConexion).PermisoSelect Then Exit Sub

        ' Columns are dropped and recreated for the selected period before any row is added.
        Call Quitar_Columnas_Novedades(dgvNomina)
        Call Crear_Estructura_Grilla(dgvNomina)
        ' Rows are cleared after the columns are rebuilt, so each search starts from an empty
        ' grid.
        dgvNomina.RowCount = 0

        Dim m_intDiasPeriodo As Integer
        Dim dtbPeriodo As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "'", g_strConexion)
        ' Same 30-day rule as in cboPeriodo_SelectedIndexChanged, kept in a local variable that is
        ' passed to the grid fill.
        m_intDiasPeriodo = DateDiff(DateInterval.Day, CDate(dtbPeriodo.Rows(0).Item("per_desde")), CDate(dtbPeriodo.Rows(0).Item("per_hasta"))) + 1
        If (m_intDiasPeriodo < 30) Or (m_intDiasPeriodo > 30) Then
            m_intDiasPeriodo = 30
        End If

        Call Asignar_Nomina_Grilla(dgvNomina, m_intDiasPeriodo)
        ' The total row is added only when at least one employee row exists.
        If dgvNomina.RowCount <> 0 Then Totalizar_Nomina(dgvNomina)

        Exit Sub
ErrorHandler:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Sets the button images and picks the title from the first mode flag set, checking
    ''' availability, then registration, then accrual.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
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
        Exit Sub
ErrorHandler:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub
End Class
