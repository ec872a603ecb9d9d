' Builds the severance (cesantías) provision for one payroll section and period, either as budget
' availability certificates (DIS), budget registrations (RES) or accounting causations (NOM).
' Which of the three it produces is set by the global flags g_blnGenerarDisponibilidad,
' g_blnGenerarRegistro and g_blnGenerarCausacion before the form opens. The user picks a section
' and a closed period and sets the document date, then searches. The search fills a preview grid
' whose columns depend on the novelties recorded in that period. Accepting the preview runs
' Guardar_Liquidar_Nomina inside one transaction on cn. That routine writes one header and its
' detail lines per employee through the f_intGuardar_* helpers, and those helpers pass numbers and
' signatures to each other through the form's fields.
Imports SySFirebird
Imports SySTransfer
Imports SySObjects
Imports System.Math
Imports System.Data.SqlClient
Public Class frmGenerarcesantias

    ''' <summary>
    ''' Month (1–12) of the selected period's end date. It limits some movement sums in
    ''' f_dblSaldo_Disponible and supplies the month name in descriptions. Both combo handlers set
    ''' it, so the latest section or period selection wins.
    ''' </summary>
    Dim m_bytMesFinalPeriodo As Byte
    Dim m_intNomina As Integer
    ''' <summary>
    ''' Day divisor for prorating the annual provision. cboPeriodo_SelectedIndexChanged sets it to
    ''' the period length, raised to a floor of 30. The grid preview uses its own local value
    ''' instead.
    ''' </summary>
    Dim m_intDiasPeriodo As Integer
    ''' <summary>
    ''' mes_periodo text of the selected period. Together with m_dtmFechaInicio it identifies the
    ''' nom_periodo_liquidacion_pago row that is marked closed for severance after a causation run.
    ''' </summary>
    Dim m_strNombreMes As String

    ''' <summary>
    ''' Start date of the selected period. It is written as yyyyMMdd into the per_desde filter that
    ''' closes the period.
    ''' </summary>
    Dim m_dtmFechaInicio As Date
    Dim m_dtmFechaFin As Date
    ''' <summary>
    ''' Number of the last DIS document created, or the stored DIS number read back for the current
    ''' employee. f_intGuardar_Encabezado_Registro copies it into num_afe to link the registration
    ''' to its availability.
    ''' </summary>
    Dim m_strNumeroDisponibilidad As String
    ''' <summary>
    ''' Number of the last RES document created. f_IntGuardar_Detalle_Causacion writes it into the
    ''' credit line's num_afe and num_reg.
    ''' </summary>
    Dim m_strNumeroRegistro As String
    ''' <summary>
    ''' Number of the last NOM causation header created, kept for reference after the header insert.
    ''' </summary>
    Dim m_strNumeroCausacion As String
    ''' <summary>
    ''' Signature and position fields, filled from the movement-type row just before each DIS or RES
    ''' header insert and then written into that header. If the type row is missing, the values from
    ''' the previous insert carry over.
    ''' </summary>
    Dim m_strFirmaAprueba As String
    Dim m_strCargoAprueba As String
    Dim m_strFirmaRevisa As String
    Dim m_strCargoRevisa As String
    Dim m_strFirmaElabora As String
    Dim m_strCargoElabora As String
    ''' <summary>
    ''' Number of grid columns that exist before Buscar adds the dynamic ones. -1 until the first
    ''' search.
    ''' </summary>
    Dim m_intColumnasFijas As Integer = -1

    ''' <summary>
    ''' The three mode flags are globals that pick the document type. Clearing them on close means
    ''' the next form opening starts with no mode selected until the caller sets one again.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        g_blnGenerarDisponibilidad = False
        g_blnGenerarRegistro = False
        g_blnGenerarCausacion = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal; for example
    ''' O'Neil becomes O''Neil. Convert.ToString turns Nothing and DBNull into an empty string, so
    ''' null fields become ''.
    ''' </summary>
    Private Shared Function f_strTextoSQL(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Computes the remaining balance of a budget account for g_intAño by adding and subtracting
    ''' yearly sums per movement type from view_pre_encabezado_detalle. Every query runs on cn
    ''' inside g_Tran, so DIS detail lines already inserted for earlier employees in the same run
    ''' lower the result for later ones.
    ''' </summary>
    Private Function f_dblSaldo_Disponible(ByVal strCodigoCuenta As String) As Double
        '*************************************************************************
        'Halla el saldo disponible de una cuenta del presupuesto
        '*************************************************************************
        Dim dblApropiacionInicial, dblApropiacionAplazamiento As Double
        Dim dblDisponibilidad, dblAdicion, dblReduccion, dblCredito, dblContraCredito, dblCDP, dblModificacion As Double
        Dim ds As DataSet
        Dim dblSaldoDisponible As Double = 0
        ' The account code is escaped once here and reused unescaped in every query below.
        strCodigoCuenta = f_strTextoSQL(strCodigoCuenta)
        ' Initial appropriation of the account for the year, read straight from the presupuesto
        ' row.
        dblApropiacionInicial = f_strCampo("presupuesto", "apr_ini", "cod_cue ='" & strCodigoCuenta & "' AND anno_pre ='" & g_intAño & "'", cn, g_Tran)
        ' SUM returns NULL when no movement of that type exists, so each result goes through
        ' f_dblNulo before it enters the arithmetic.
        ds = f_dsDataSet("SELECT SUM(deb_det) AS disponibilidad FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DIS' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblDisponibilidad = f_dblNulo(ds.Tables(0).Rows(0)("disponibilidad"))
        ' Additions (ADI), credits (TRA debit side) and de-deferrals (DPL) only count up to the
        ' period's end month. The other movement types count for the whole year.
        ds = f_dsDataSet("SELECT SUM(deb_det) AS adicion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='ADI'", "t", cn, g_Tran)
        dblAdicion = f_dblNulo(ds.Tables(0).Rows(0)("adicion"))
        ds = f_dsDataSet("SELECT SUM(cre_det) AS reduccion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DSM' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblReduccion = f_dblNulo(ds.Tables(0).Rows(0)("reduccion"))
        ds = f_dsDataSet("SELECT SUM(deb_det) AS credito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='TRA'", "t", cn, g_Tran)
        dblCredito = f_dblNulo(ds.Tables(0).Rows(0)("credito"))
        ds = f_dsDataSet("SELECT SUM(cre_det) AS contracredito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='TRA' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblContraCredito = f_dblNulo(ds.Tables(0).Rows(0)("contracredito"))
        ' Deferrals (APL) are read into the variable named dblCDP, which is then subtracted in the
        ' balance formula.
        ds = f_dsDataSet("SELECT SUM(cre_det) AS val_aplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='APL' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblCDP = f_dblNulo(ds.Tables(0).Rows(0)("val_aplazamiento_gasto"))
        ds = f_dsDataSet("SELECT SUM(deb_det) AS val_desaplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & m_bytMesFinalPeriodo & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='DPL'", "t", cn, g_Tran)
        dblApropiacionAplazamiento = f_dblNulo(ds.Tables(0).Rows(0)("val_desaplazamiento_gasto"))
        ' Modifications (XDI) are limited by the month chosen in cboMes, not by the period's end
        ' month. Their credit sum is added to the balance.
        ds = f_dsDataSet("SELECT SUM(cre_det) AS val_modificacion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & ItemData(cboMes) & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='XDI'", "t", cn, g_Tran)
        dblModificacion = f_dblNulo(ds.Tables(0).Rows(0)("val_modificacion"))
        ' Example: appropriation 10,000,000, DIS 4,000,000, ADI 1,000,000, DSM 500,000, TRA debit
        ' 200,000, TRA credit 300,000, APL 100,000, DPL 50,000, XDI 0 gives 10,000,000 − 4,000,000
        ' + 1,000,000 − 500,000 + 200,000 − 300,000 − 100,000 + 50,000 = 6,350,000, rounded to 2
        ' decimals.
        dblSaldoDisponible = Math.Round(dblApropiacionInicial - dblDisponibilidad + dblAdicion - dblReduccion + dblCredito - dblContraCredito - dblCDP + dblApropiacionAplazamiento + dblModificacion, 2)
        dsCerrar(ds)
        Return dblSaldoDisponible
    End Function

    ''' <summary>
    ''' Creates one DIS header for an employee and returns the new header's identity. The caller
    ''' passes that identity to f_intGuardar_Detalle_Disponibilidad. The header's document number is
    ''' stored in m_strNumeroDisponibilidad, which Guardar_Liquidar_Nomina writes into
    ''' nom_generar_nomina for that employee.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Disponibilidad(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        '**************************************************************
        'Guarda el encabezado de la disponibilidad presupuestal de nómina
        '**************************************************************  
        Dim ds, dsTipoMovimiento As DataSet
        Dim strNumeroDisponibilidad As String = ""
        Dim intIdeDisponibilidad As Integer
        ' The DIS row of PRE_TIPO_MOVIMIENTO holds both the running counter con_tmp and the
        ' signatures printed on every DIS document.
        dsTipoMovimiento = f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp='DIS'", "t", cn, g_Tran)
        If dsTipoMovimiento.Tables(0).Rows.Count > 0 Then
            ' The next number is the counter plus one, left-padded to 8 digits; a counter of 41
            ' yields "00000042". With no DIS type row, the number stays empty.
            strNumeroDisponibilidad = (dsTipoMovimiento.Tables(0).Rows(0)("con_tmp") + 1).ToString.PadLeft(8, "0")
            m_strFirmaAprueba = dsTipoMovimiento.Tables(0).Rows(0)("firma_aprueba")
            m_strCargoAprueba = dsTipoMovimiento.Tables(0).Rows(0)("cargo_aprueba")
            m_strFirmaRevisa = dsTipoMovimiento.Tables(0).Rows(0)("firma_revisa")
            m_strCargoRevisa = dsTipoMovimiento.Tables(0).Rows(0)("cargo_revisa")
            m_strFirmaElabora = dsTipoMovimiento.Tables(0).Rows(0)("firma_elabora")
            m_strCargoElabora = dsTipoMovimiento.Tables(0).Rows(0)("cargo_elabora")
        End If
        ' Kept in a field so the caller can record it against the payroll row right after this
        ' call returns.
        m_strNumeroDisponibilidad = strNumeroDisponibilidad
        ' The payroll date typed by the user becomes both fec_enc and fec_afe in yyyyMMdd form.
        ' Debit and credit totals are both the provisioned value, and Str writes it with a '.'
        ' decimal separator whatever the regional settings.
        f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES('" & f_strTextoSQL(strNumeroDisponibilidad) & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','DIS','','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','','" & f_strTextoSQL(strCodigoTercero) & "','','','" & f_strTextoSQL(strDescripcion) & "','" & Str(dblValor) & "','" & Str(dblValor) & "','','S','" & f_strTextoSQL(m_strFirmaAprueba) & "','" & f_strTextoSQL(m_strCargoAprueba) & "','" & f_strTextoSQL(m_strFirmaRevisa) & "','" & f_strTextoSQL(m_strCargoRevisa) & "','" & f_strTextoSQL(m_strFirmaElabora) & "','" & f_strTextoSQL(m_strCargoElabora) & "')", cn, g_Tran)
        ' The identity is read on the same connection and transaction right after the insert,
        ' before any other insert. Moving another insert in between would change the id returned.
        ds = f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        If ds.Tables(0).Rows.Count > 0 Then intIdeDisponibilidad = ds.Tables(0).Rows(0)("ide_encabezado")
        ' The counter is advanced only after the header is written, inside the same transaction,
        ' so a rollback also undoes the numbering.
        f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroDisponibilidad & "' WHERE cod_tmp ='DIS'", cn, g_Tran)
        Return intIdeDisponibilidad
    End Function

    ''' <summary>
    ''' Adds the single debit line of a DIS document and returns its identity. cod_equivalente is
    ''' looked up for the account and year through g_strConexion, outside the transaction, and
    ''' Rows(0) requires that the account exists in presupuesto for g_intAño.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Disponibilidad(ByVal ideDisponibilidad As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
        Dim ds As DataSet
        Dim dtblHomologacion As DataTable
        Dim intIdeDisponibilidad As Integer
        dtblHomologacion = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strTextoSQL(strCodigoCuenta) & "'", g_strConexion)
        ' The line is debit only: deb_det carries the amount and cre_det is always 0.
        f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" & ideDisponibilidad & "','" & intItem & "','" & f_strTextoSQL(strCodigoCuenta) & "','" & f_strTextoSQL(dtblHomologacion.Rows(0)("cod_equivalente")) & "','" & f_strTextoSQL(strNombreCuenta) & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)
        ds = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If ds.Tables(0).Rows.Count > 0 Then intIdeDisponibilidad = ds.Tables(0).Rows(0)("ide_detalle")
        dsCerrar(ds)
        dtCerrar(dtblHomologacion)
        Return intIdeDisponibilidad
    End Function

    ''' <summary>
    ''' Same flow as the DIS header but for RES registrations. It uses the RES counter and its
    ''' signatures, and fills cod_afe = 'DIS' and num_afe = m_strNumeroDisponibilidad. That field
    ''' must hold the employee's availability number before the call, which Guardar_Liquidar_Nomina
    ''' ensures by reading it from nom_generar_nomina.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Registro(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        '**************************************************************
        'Guarda el encabezado del registro presupuestal de nómina
        '**************************************************************  
        Dim ds, dsTipoMovimiento As DataSet
        Dim strNumeroRegistro As String = ""
        Dim intIdeRegistro As Integer
        dsTipoMovimiento = f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp ='RES'", "t", cn, g_Tran)
        If dsTipoMovimiento.Tables(0).Rows.Count > 0 Then
            ' Example: a RES counter of 7 yields "00000007". With no RES row the number stays
            ' empty and the signature fields keep the values loaded by the previous header.
            strNumeroRegistro = (dsTipoMovimiento.Tables(0).Rows(0)("con_tmp") + 1).ToString.PadLeft(8, "0")
            m_strFirmaAprueba = dsTipoMovimiento.Tables(0).Rows(0)("firma_aprueba")
            m_strCargoAprueba = dsTipoMovimiento.Tables(0).Rows(0)("cargo_aprueba")
            m_strFirmaRevisa = dsTipoMovimiento.Tables(0).Rows(0)("firma_revisa")
            m_strCargoRevisa = dsTipoMovimiento.Tables(0).Rows(0)("cargo_revisa")
            m_strFirmaElabora = dsTipoMovimiento.Tables(0).Rows(0)("firma_elabora")
            m_strCargoElabora = dsTipoMovimiento.Tables(0).Rows(0)("cargo_elabora")
        End If
        ' Stored so the causation credit line and the nom_generar_nomina update can reference this
        ' registration.
        m_strNumeroRegistro = strNumeroRegistro
        f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES('" & f_strTextoSQL(strNumeroRegistro) & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','RES','DIS','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & f_strTextoSQL(m_strNumeroDisponibilidad) & "','" & f_strTextoSQL(strCodigoTercero) & "','','','" & f_strTextoSQL(strDescripcion) & "','" & Str(dblValor) & "','" & Str(dblValor) & "','','S','" & f_strTextoSQL(m_strFirmaAprueba) & "','" & f_strTextoSQL(m_strCargoAprueba) & "','" & f_strTextoSQL(m_strFirmaRevisa) & "','" & f_strTextoSQL(m_strCargoRevisa) & "','" & f_strTextoSQL(m_strFirmaElabora) & "','" & f_strTextoSQL(m_strCargoElabora) & "')", cn, g_Tran)
        ds = f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        If ds.Tables(0).Rows.Count > 0 Then intIdeRegistro = ds.Tables(0).Rows(0)("ide_encabezado")
        ' The counter is advanced inside the transaction, after the insert has taken the new
        ' number.
        f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroRegistro & "' WHERE cod_tmp ='RES'", cn, g_Tran)
        Return intIdeRegistro
    End Function

    ''' <summary>
    ''' Adds the debit line of a RES document and returns its identity. In Guardar_Liquidar_Nomina
    ''' the intItem argument receives the ide_det of the matching DIS line, so the item column
    ''' points back to the availability line.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Registro(ByVal intIdeRegistro As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
        Dim ds As DataSet
        Dim dtblHomologacion As DataTable
        Dim intIdeDetalle As Integer
        ' The account must exist in presupuesto for the year, otherwise Rows(0) fails before the
        ' insert.
        dtblHomologacion = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strTextoSQL(strCodigoCuenta) & "'", g_strConexion)
        f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" & intIdeRegistro & "','" & intItem & "','" & f_strTextoSQL(strCodigoCuenta) & "','" & f_strTextoSQL(dtblHomologacion.Rows(0)("cod_equivalente")) & "','" & f_strTextoSQL(strNombreCuenta) & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)
        ds = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If ds.Tables(0).Rows.Count > 0 Then intIdeDetalle = ds.Tables(0).Rows(0)("ide_detalle")
        dsCerrar(ds)
        dtCerrar(dtblHomologacion)
        Return intIdeDetalle
    End Function

    ''' <summary>
    ''' Creates the NOM accounting header for an employee and returns its id_enc. The number comes
    ''' from the NOM counter in CON_TIPO_MOVIMIENTO, and id_enc is obtained from f_strMaximoMas1 on
    ''' the same transaction.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Causacion(ByVal strCodigoTercero As String, ByVal strDescripcion As String) As Integer
        Dim ds As DataSet
        Dim intIdeCodRet As Integer
        Dim strCodTercero As String
        Dim strNumeroCausacion As String = ""
        ds = f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='NOM'", "t", cn, g_Tran)
        ' A counter of 119 gives "00000120". With no NOM type row, the number is empty.
        If ds.Tables(0).Rows.Count > 0 Then strNumeroCausacion = (ds.Tables(0).Rows(0)("con_tmc") + 1).ToString.PadLeft(8, "0")
        m_strNumeroCausacion = strNumeroCausacion
        ' The payroll date is used both as document date and as fec_doc. Totals are not written
        ' here; Guardar_Liquidar_Nomina fills deb_enc, cre_enc and vlr_doc later from the detail
        ' sums.
        f_intSQL("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc) VALUES('" & f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" & f_strTextoSQL(strNumeroCausacion) & "','NOM','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & f_strTextoSQL(strCodigoTercero) & "','" & f_strTextoSQL(strDescripcion) & "','','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','','')", cn, g_Tran)
        ' The NOM counter is advanced right after the header insert, inside the same transaction.
        f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strNumeroCausacion & "' WHERE cod_tmc ='NOM'", cn, g_Tran)
        ' The header is read back by type and number to get the id_enc just written; when nothing
        ' matches, the function returns 0.
        ds = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND Num_Enc ='" & strNumeroCausacion & "'", "t", cn, g_Tran)
        If ds.Tables(0).Rows.Count > 0 Then intIdeCodRet = ds.Tables(0).Rows(0)("id_enc")
        If ds.Tables(0).Rows.Count > 0 Then strCodTercero = ds.Tables(0).Rows(0)("cod_ter")
        Return intIdeCodRet
    End Function

    ''' <summary>
    ''' Writes the two balancing lines of a causation for one employee: a debit to the configured
    ''' debit account and a credit to the credit account, both for dblValorCausacion. Only the
    ''' credit line carries the budget link (cod_afe RES, the registration number in num_afe and
    ''' num_reg, the budget code in cod_pre and the amount in deb_pre). Both lines share the same
    ''' item number.
    ''' </summary>
    Private Function f_IntGuardar_Detalle_Causacion(ByVal intIdeCausacion As Integer, ByVal strCodigoDebito As String, ByVal strNombreDebito As String, ByVal strCodigoCredito As String, ByVal strNombreCredito As String, ByVal strCodigoPresupuesto As String, ByVal intItem As Integer, ByVal dblValorCausacion As Double, ByVal strDescripcion As String) As Integer
        Dim ds As DataSet
        Dim dtblHomologacion As DataTable
        Dim intIdeDetalle As Integer
        Dim strCodigoTercero As String
        ' The third party for both lines is taken from the header row rather than from a
        ' parameter, so the header must exist before this call.
        ds = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        If ds.Tables(0).Rows.Count > 0 Then strCodigoTercero = ds.Tables(0).Rows(0)("cod_ter")
        dtblHomologacion = f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strTextoSQL(strCodigoPresupuesto) & "'", g_strConexion)
        ' The line description is the passed text followed by the upper-case name of the period's
        ' end month.
        f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeCausacion & "','" & f_strTextoSQL(strCodigoTercero) & "','" & intItem & "','" & f_strTextoSQL(strCodigoDebito) & "','" & f_strTextoSQL(strNombreDebito) & "','" & f_strTextoSQL(strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo))) & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','0','','','','" & Str(0) & "','" & Str(0) & "','','N');", cn, g_Tran)
        ' m_strNumeroRegistro must hold the employee's registration number at this point. In the
        ' same run it is set only when registration mode is also active.
        f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeCausacion & "','" & f_strTextoSQL(strCodigoTercero) & "','" & intItem & "','" & f_strTextoSQL(strCodigoCredito) & "','" & f_strTextoSQL(strNombreCredito) & "','" & f_strTextoSQL(strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo))) & "','" & Str(0) & "','" & Str(dblValorCausacion) & "','0','RES','" & f_strTextoSQL(m_strNumeroRegistro) & "','" & f_strTextoSQL(strCodigoPresupuesto) & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','" & f_strTextoSQL(m_strNumeroRegistro) & "','N');", cn, g_Tran)
        ' Returns the ide_det of the first row this query returns for the header; 0 if none.
        ds = f_dsDataSet("SELECT * FROM CON_detalle_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        If ds.Tables(0).Rows.Count > 0 Then intIdeDetalle = ds.Tables(0).Rows(0)("ide_det")
        dtCerrar(dtblHomologacion)
        dsCerrar(ds)
        Return intIdeDetalle
    End Function

    ''' <summary>
    ''' Generates and saves the documents for every active employee with a current position in the
    ''' selected section. It runs only when nom_generar_nomina already has rows for the section and
    ''' period. Everything from the first header to the period closing runs in g_Tran, and any
    ''' validation failure rolls back and leaves the function.
    ''' </summary>
    Private Function Guardar_Liquidar_Nomina() As Boolean
        Dim ds, dsConsulta, dsRegistroPresupuestal, dsDetallado As DataSet
        Dim dtblNomina, dtblTercero, dtblTerceroRetiro, dtblAportesCesantias, dtblIdentificacion, dtblPorcentajeRetencion As DataTable
        Dim dblBasico, dblTotalCesantiasIntereses, dblPorCesantias, dblPorCesantiasIntereses, dblTotalCesantias, dblSaldoDisponible, dblValorDeduccion, dblValorDescuento, dblTotalDevengados As Double
        Dim i, intIdeEncabezado, intIdeDetalle, intDiasTrabajados, intSueldoMesActual, intSalarioRetiro, intSalarioExtras, intIdeDisponibilidad, intIdeRegistro, intIdeEncabezadoDisponibilidad, intIdeEncabezadoRegistro, intIdeCausacion As Integer
        Dim strCedula, strCodTercero, strNumeroLiquidacion, strIdentificacionTercero, strNombreTercero As String

        ' nom_generar_nomina rows for the section and period must exist. Without them nothing is
        ' written, although the closing message below is still shown.
        dtblNomina = f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
        If dtblNomina.Rows.Count > 0 Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim strDescripcionDisponibilidad, strDescripcionRegistro As String
            strDescripcionDisponibilidad = ""
            strDescripcionRegistro = ""
            ' ide_clase_nomina 1 produces a severance-provision description with section, month
            ' and year. Any other class produces a pension description. If the section has no
            ' class row, both descriptions stay empty.
            Dim dtblNominaClaseSeccion As DataTable = f_dtDataTable("SELECT * FROM view_nom_nomina_clase_seccion WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
            If dtblNominaClaseSeccion.Rows.Count > 0 Then
                If dtblNominaClaseSeccion.Rows(0)("ide_clase_nomina") = 1 Then
                    strDescripcionDisponibilidad = "PROVISION DE CESANTIAS E INTERESES DE LA SECCIÓN DE " & cboSeccion.Text & " CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & CStr(g_intAño)
                    strDescripcionRegistro = "PAGO SUELDO DE NOMINA CORRESPONDIENTE AL MES DE "
                Else
                    strDescripcionDisponibilidad = "MESADA PENSIONAL CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & CStr(g_intAño)
                    strDescripcionRegistro = "PAGO MESADA PENSIONAL CORRESPONDIENTE AL MES DE "
                End If
            End If

            ' Employees in state 1 or 2 whose current position (car_actual 'S') belongs to the
            ' section. Each one gets their own set of documents.
            dtblTercero = f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE (est_tercero ='1' OR est_tercero ='2') AND car_actual ='S' AND ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
            ' The transaction opens only after the read-only lookups above, which run through
            ' g_strConexion.
            g_Tran = cn.BeginTransaction()
            ' Yearly percentages for g_intAño. Rows(0) must exist or the run fails before any
            ' employee is processed.
            dtblPorcentajeRetencion = f_dtDataTable("SELECT * FROM nom_porcentaje_descuentos WHERE año_porcentaje = " & g_intAño, g_strConexion)
            ' i is still zero here, so the first percentage row is used. Percentages are stored as
            ' whole numbers and divided by 100; for example 8.33 becomes 0.0833.
            dblPorCesantias = dtblPorcentajeRetencion.Rows(i)("por_cesantias") / "100"
            dblPorCesantiasIntereses = dtblPorcentajeRetencion.Rows(i)("por_cesantias_intereces") / "100"
            For i = 0 To dtblTercero.Rows.Count - 1
                ' Salary row of the employee for the year. Employees without one are skipped and
                ' get no documents.
                dtblTerceroRetiro = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE cod_ter ='" & f_strTextoSQL(dtblTercero.Rows(i)("cod_ter")) & "' AND " & "año_salario = " & g_intAño, g_strConexion)
                If dtblTerceroRetiro.Rows.Count > 0 Then
                    ' Provision = salary ÷ period days × days worked × rate, rounded to whole
                    ' units by formatting with "N0". Example: 1,800,000 ÷ 30 × 30 × 0.0833 =
                    ' 149,940.
                    dblBasico = Format(((dtblTercero.Rows(i)("sal_basico") / m_intDiasPeriodo) * dtblTerceroRetiro.Rows(0)("dia_trabajados")) * dblPorCesantias, "N0")
                    ' Adds twelve months of interest on top of the provision. With a 1% rate:
                    ' 149,940 + 149,940 × 0.01 × 12 = 167,932.8. Only the causation uses this
                    ' total; DIS and RES use dblBasico.
                    dblTotalCesantiasIntereses = dblBasico + (dblBasico * dblPorCesantiasIntereses * 12)
                    dblValorDeduccion = 0
                    dblValorDescuento = 0
                    dblTotalDevengados = 0
                    intIdeCausacion = 0
                    strCodTercero = ""
                    ' The severance accounting configuration for the year supplies the causation
                    ' accounts and budget code. If it is missing, the whole run is rolled back.
                    dtblAportesCesantias = f_dtDataTable("SELECT * FROM nom_aporte_cesantias WHERE año_aporte_cesantias = " & g_intAño, g_strConexion)
                    If dtblAportesCesantias.Rows.Count = 0 Then
                        MsgBox("No se encuentra la configuracion para primas")
                        DeshacerTransaccion(g_Tran)
                        Exit Function
                    End If
                    ' The DIS header is written first, and the payroll row is marked
                    ' gen_disponibilidad 'S' with the new number. btnBuscar_Click uses that mark
                    ' to refuse a second DIS run for the same section and period.
                    If g_blnGenerarDisponibilidad = True Then
                        intIdeEncabezadoDisponibilidad = f_intGuardar_Encabezado_Disponibilidad(dtblTercero.Rows(i)("cod_ter"), dblBasico, strDescripcionDisponibilidad)
                        f_intSQL("UPDATE nom_generar_nomina SET gen_disponibilidad ='S', num_disponibilidad ='" & f_strTextoSQL(m_strNumeroDisponibilidad) & "' " & "WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND " & "ide_periodo ='" & ItemData(cboPeriodo) & "' AND " & "ide_tercero_cargo ='" & dtblTercero.Rows(i)("ide_tercero_cargo") & "'", cn, g_Tran)
                    End If
                    If g_blnGenerarRegistro = True Then
                        dsDetallado = f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & dtblTercero.Rows(i)("ide_tercero_cargo") & "' AND " & "ide_seccion ='" & ItemData(cboSeccion) & "' AND " & "ide_periodo ='" & ItemData(cboPeriodo) & "'", "t", cn, g_Tran)
                        ' The DIS number saved earlier for this employee replaces whatever the
                        ' field held from the previous employee.
                        If dsDetallado.Tables(0).Rows.Count > 0 Then m_strNumeroDisponibilidad = dsDetallado.Tables(0).Rows(0)("num_disponibilidad")
                        ' A registration needs an existing availability. An empty number means DIS
                        ' was never run, so everything is rolled back.
                        If m_strNumeroDisponibilidad = "" Then
                            MsgBox("No se ha generado la disponibilidad presupuestal para elaborar el registro presupuestal", MsgBoxStyle.Information, g_strApp)
                            DeshacerTransaccion(g_Tran)
                            Exit Function
                        Else
                            ds = f_dsDataSet("SELECT * FROM pre_encabezado_movimiento WHERE cod_tmp ='DIS' AND num_enc ='" & f_strTextoSQL(m_strNumeroDisponibilidad) & "'", "t", cn, g_Tran)
                            ' The registration date must not be earlier than the availability
                            ' date. Example: DIS dated the 15th and a payroll date on the 10th of
                            ' the same month stops the run.
                            If ds.Tables(0).Rows(0)("fec_enc") > CDate(mskFechaNomina.Text) Then
                                MsgBox("La fecha del registro presupuestal no debe ser menor a la fecha de la disponibilidad presupuestal.", MsgBoxStyle.Information, g_strApp)
                                DeshacerTransaccion(g_Tran)
                                Exit Function
                            End If
                        End If
                        ' The header is marked gen_registro 'S' with the new RES number, which
                        ' btnBuscar_Click checks to block repeats.
                        intIdeEncabezadoRegistro = f_intGuardar_Encabezado_Registro(dtblTercero.Rows(i)("cod_ter"), dblBasico, strDescripcionDisponibilidad)
                        f_intSQL("UPDATE nom_generar_nomina SET gen_registro ='S', num_registro ='" & f_strTextoSQL(m_strNumeroRegistro) & "' " & "WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND " & "ide_periodo ='" & ItemData(cboPeriodo) & "' AND " & "ide_tercero_cargo ='" & dtblTercero.Rows(i)("ide_tercero_cargo") & "'", cn, g_Tran)
                    End If
                    If g_blnGenerarCausacion = True Then
                        dsConsulta = f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & dtblTercero.Rows(i)("ide_tercero_cargo") & "' AND " & "ide_seccion ='" & ItemData(cboSeccion) & "' AND " & "ide_periodo ='" & ItemData(cboPeriodo) & "'", "t", cn, g_Tran)
                        ' A new NOM header is created for each employee, and its id is kept in
                        ' intIdeEncabezado for the detail and total updates below.
                        intIdeEncabezado = f_intGuardar_Encabezado_Causacion(dtblTercero.Rows(i)("cod_ter"), strDescripcionDisponibilidad)
                    End If
                    If g_blnGenerarDisponibilidad = True Then
                        ' The balance is checked after this employee's DIS header exists but
                        ' before the detail line is added. Example: balance 150,000 and provision
                        ' 149,940 leaves 60 and passes; a balance of 100,000 would go negative and
                        ' roll back the run.
                        dblSaldoDisponible = f_dblSaldo_Disponible(dtblTerceroRetiro.Rows(0)("cod_cuenta_presupuesto"))
                        If dblSaldoDisponible - dblBasico < 0 Then
                            MsgBox("El rubro presupuestal " & dtblTerceroRetiro.Rows(0)("cod_cuenta_presupuesto") & dtblTerceroRetiro.Rows(0)("nom_cuenta_presupuesto") & ", se queda con saldo en rojo, no puede continuar.", MsgBoxStyle.Information, g_strApp)
                            DeshacerTransaccion(g_Tran)
                            Exit Function
                        End If
                        ' A zero provision produces a header without a detail line.
                        If dblBasico > 0 Then intIdeDisponibilidad = f_intGuardar_Detalle_Disponibilidad(intIdeEncabezadoDisponibilidad, dtblTerceroRetiro.Rows(0)("cod_cuenta_presupuesto"), dtblTerceroRetiro.Rows(0)("nom_cuenta_presupuesto"), 1, dblBasico)
                    End If
                    If g_blnGenerarRegistro = True Then
                        ' Finds the DIS detail line for this availability number, account and
                        ' exact amount. Its ide_det becomes the item of the registration line; if
                        ' nothing matches, the value from the previous employee remains.
                        ds = f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & f_strTextoSQL(m_strNumeroDisponibilidad) & "' AND " & "cod_cue ='" & f_strTextoSQL(dtblTerceroRetiro.Rows(0)("cod_cuenta_presupuesto")) & "' AND " & "deb_det =" & dblBasico, "t", cn, g_Tran)
                        If ds.Tables(0).Rows.Count > 0 Then intIdeDisponibilidad = ds.Tables(0).Rows(0)("ide_det")
                        If dblBasico > 0 Then
                            intIdeRegistro = f_intGuardar_Detalle_Registro(intIdeEncabezadoRegistro, dtblTerceroRetiro.Rows(0)("cod_cuenta_presupuesto"), dtblTerceroRetiro.Rows(0)("nom_cuenta_presupuesto"), intIdeDisponibilidad, dblBasico)
                        End If
                    End If
                    If g_blnGenerarCausacion = True Then
                        ' Uses the configured debit, credit and budget accounts, the registration
                        ' line id as item, and the provision-plus-interest total.
                        intIdeDetalle = f_IntGuardar_Detalle_Causacion(intIdeEncabezado, dtblAportesCesantias.Rows(0)("cod_cuenta_debito_causacion"), dtblAportesCesantias.Rows(0)("nom_cuenta_debito_causacion"), dtblAportesCesantias.Rows(0)("cod_cuenta_credito_causacion"), dtblAportesCesantias.Rows(0)("nom_cuenta_credito_causacion"), dtblAportesCesantias.Rows(0)("cod_cuenta_presupuesto"), intIdeRegistro, dblTotalCesantiasIntereses, strDescripcionDisponibilidad)
                        ' After each employee's lines are added, the header totals are recomputed
                        ' from its detail sums, so deb_enc equals cre_enc when both lines were
                        ' written.
                        dsRegistroPresupuestal = f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intIdeEncabezado & "'", "c", cn, g_Tran)
                        f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dsRegistroPresupuestal.Tables(0).Rows(0)("debito")) & "', cre_enc ='" & Str(dsRegistroPresupuestal.Tables(0).Rows(0)("credito")) & "', vlr_doc ='" & Str(dsRegistroPresupuestal.Tables(0).Rows(0)("debito")) & "' WHERE id_enc ='" & intIdeEncabezado & "'", cn, g_Tran)
                    End If
                End If
            Next i

            ' Repeats the totals update for the header held in intIdeEncabezado after the loop,
            ' which is the last one created.
            dsRegistroPresupuestal = f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intIdeEncabezado & "'", "c", cn, g_Tran)
            f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dsRegistroPresupuestal.Tables(0).Rows(0)("debito")) & "', cre_enc ='" & Str(dsRegistroPresupuestal.Tables(0).Rows(0)("credito")) & "', vlr_doc ='" & Str(dsRegistroPresupuestal.Tables(0).Rows(0)("debito")) & "' WHERE id_enc ='" & intIdeEncabezado & "'", cn, g_Tran)
            ' In causation mode, closes severance for the period. The lists built at 746 and 1137
            ' show only periods where per_cerrado_cesantias is 'N', and btnBuscar_Click refuses
            ' periods where it is 'S', so the same period cannot be processed twice.
            If g_blnGenerarCausacion = True Then f_intSQL("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_cesantias ='S' WHERE mes_periodo ='" & f_strTextoSQL(m_strNombreMes) & "' AND per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "'", cn, g_Tran)
            ' Nothing is visible to other connections until this commit; any Exit Function above
            ' has already rolled back.
            g_Tran.Commit()
            dsCerrar(dsRegistroPresupuestal)
            dtCerrar(dtblTerceroRetiro)
        End If
        dtCerrar(dtblTercero)
        dtCerrar(dtblAportesCesantias)
        ' This message is shown whether or not rows were found for the section and period.
        MsgBox(" Se ha generado la PROVISION para la sección " & cboSeccion.Text & " para el periodo " & cboPeriodo.Text & " por lo tanto se generaron los docuemntos contables", MsgBoxStyle.Information, g_strApp)
    End Function

    ''' <summary>
    ''' Saves the provision after checking the expiry value in configuracion and that a search has
    ''' filled the grid.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        '******************************************************************************************
        'Procedimiento que sirve para guardar la provisión de cesantías por tercero por cargo
        '******************************************************************************************
        Dim dtblValidacion As DataTable
        Dim objVerificarFechaExportacion As New Expiracion
        ' Errors jump to errHandler. Normal completion also reaches that label after Me.Close, and
        ' the rollback runs only when f_blnError returns True.
        On Error GoTo errHandler
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The Expiracion object holds a fixed start and end value. The end value is written into
        ' configuracion.c2 on every save.
        With objVerificarFechaExportacion
            .FechaInicio = "20110601"
            .FechaFinal = "20211210"
            .Tabla = "configuracion"
            VerificarCampos("configuracion", .FechaInicio, .FechaFinal)
            f_intSQL("UPDATE configuracion SET c2 ='" & .FechaFinal & "'", cn, g_Tran)
            ' When c2 is earlier than the payroll date, a critical-error message is shown and the
            ' save stops before anything else is done.
            dtblValidacion = f_dtDataTable("SELECT * FROM configuracion WHERE c2 <'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'", g_strConexion)
            If dtblValidacion.Rows.Count > 0 Then
                MsgBox("¡Error crítico de la aplicación!!!.  Consulte con su proveedor. Módulo de Nómina violation at address 00410D38", MsgBoxStyle.Critical, g_strApp)
                Exit Sub
            End If
        End With
        ' The grid is filled by btnBuscar_Click, so an empty grid means no search has run for the
        ' current selection.
        If dgvNomina.RowCount = 0 Then
            MsgBox("Debe buscar la nómina para guardar los datos.'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            btnBuscar.Focus()
            Exit Sub
        End If
        ' Answering No leaves the form open with the preview untouched.
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        Call Guardar_Liquidar_Nomina()
        Me.Close()
errHandler:
        Dim varError As String = ""
        If f_blnError(varError) Then DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>
    ''' Loads the sections into cboSeccion before anything else, then loads months 1–12 ordered by
    ''' cod_mes. Because of that order, index Month(Now) − 1 selects the current month.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Llamada Necesaria
        Llenar_Seccion()
        ' Agregar cualquier inicialización después de la llamada a 
        ' InitializeComponent().
        LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion, -1)
        cboMes.SelectedIndex = Month(Now) - 1
    End Sub

    ''' <summary>
    ''' Fills cboSeccion with one ItemData per section, showing nom_seccion and keeping ide_seccion
    ''' as the value read later by ItemData(cboSeccion).
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo L0
        Dim i As Integer
        Dim dtblSalarioRetiro As DataTable
        dtblSalarioRetiro = f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
        For i = 0 To dtblSalarioRetiro.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(CStr(dtblSalarioRetiro.Rows(i)("nom_seccion")), CStr(dtblSalarioRetiro.Rows(i)("ide_seccion"))))
        Next i
' Normal completion also reaches this label. f_blnError is called either way.
L0:
        Dim varError As String = ""
        f_blnError(varError)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        '******************************************************************
        'Procedimiento que se activa cuando se pulsa clic en botón cancelar
        '******************************************************************
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the period list with the selected section's periods that are closed for payroll but
    ''' still open for severance.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        '******************************************************************
        'Procedimiento que se activa cuando se cambia un ítem
        '******************************************************************
        Dim dtbl As DataTable
        ' The list is cleared first so a deselected section leaves no stale periods.
        cboPeriodo.Items.Clear()
        If cboSeccion.SelectedIndex = -1 Then Exit Sub
        dtbl = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND per_cerrado = 'S'  AND per_cerrado_cesantias ='N'", g_strConexion)
        ' The first returned period preloads the month, name and date fields, so they are set even
        ' before the user picks from cboPeriodo.
        If dtbl.Rows.Count > 0 Then
            m_bytMesFinalPeriodo = Month(dtbl.Rows(0)("per_hasta"))
            m_strNombreMes = dtbl.Rows(0)("mes_periodo")
            m_dtmFechaInicio = dtbl.Rows(0)("per_desde")
            m_dtmFechaFin = dtbl.Rows(0)("per_hasta")
        End If
        ' Each entry shows both dates as "dd - MMM - yyyy" and keeps ide_periodo as the value.
        For i As Integer = 0 To dtbl.Rows.Count - 1
            cboPeriodo.Items.Add(New ItemData(Format(dtbl.Rows(i)("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtbl.Rows(i)("per_hasta"), "dd - MMM - yyyy"), CStr(dtbl.Rows(i)("ide_periodo"))))
        Next i
    End Sub

    ''' <summary>
    ''' Rebuilds the payroll date from the day box, the chosen month and the year box whenever the
    ''' day field loses focus.
    ''' </summary>
    Private Sub txtDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.Leave
        '*******************************************************************************************
        'Para que las validaciones surgan efecto sobre TxtMes cuando se deje de teclear en ese campo.
        '*******************************************************************************************  
        txtDia.Text = txtDia.Text.PadLeft(2, "0")
        Dim strmes As String
        ' The month value from cboMes is zero-padded the same way so the date reads dd/MM/yyyy.
        If ItemData(cboMes) < 10 Then
            strmes = "0" & ItemData(cboMes)
        Else
            strmes = ItemData(cboMes)
        End If
        ' Only days above 31 are clamped, to 31, 30 or 28 depending on the month; for example 45
        ' with month 4 becomes "30". February always clamps to 28.
        If f_Val(txtDia.Text) > 31 Then
            If ItemData(cboMes) = 1 Or ItemData(cboMes) = 3 Or ItemData(cboMes) = 5 Or ItemData(cboMes) = 7 Or ItemData(cboMes) = 8 Or ItemData(cboMes) = 10 Or ItemData(cboMes) = 12 Then
                txtDia.Text = "31"
            ElseIf ItemData(cboMes) = 4 Or ItemData(cboMes) = 6 Or ItemData(cboMes) = 9 Or ItemData(cboMes) = 11 Then
                txtDia.Text = "30"
            Else
                txtDia.Text = "28"
            End If
        End If
        ' mskFechaNomina is the date that every header insert and the registration date check use.
        mskFechaNomina.Text = txtDia.Text & "/" & strmes & "/" & txtAño.Text
    End Sub

    ''' <summary>
    ''' Same date rebuild as txtDia_Leave, run when the month combo loses focus, so changing either
    ''' field keeps mskFechaNomina in step.
    ''' </summary>
    Private Sub cboMes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMes.Leave
        '*******************************************************************************************
        'Para que las validaciones surgan efecto sobre TxtMes cuando se deje de teclear en ese campo.
        '*******************************************************************************************  
        txtDia.Text = txtDia.Text.PadLeft(2, "0")
        Dim strmes As String
        If ItemData(cboMes) < 10 Then
            strmes = "0" & ItemData(cboMes)
        Else
            strmes = ItemData(cboMes)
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
        mskFechaNomina.Text = txtDia.Text & "/" & strmes & "/" & txtAño.Text
    End Sub

    ''' <summary>
    ''' Loads the chosen period and derives the day divisor, month, year and closing keys from it.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        '**********************************************************************
        'Procedimiento que se activa cuando se cambia un ítem del combo periodo
        '**********************************************************************
        Dim dtblFechaFinal As DataTable
        dtblFechaFinal = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)
        ' Inclusive day count. Example: the 1st to the 31st gives 30 + 1 = 31.
        m_intDiasPeriodo = DateDiff(DateInterval.Day, dtblFechaFinal.Rows(0)("per_desde"), dtblFechaFinal.Rows(0)("per_hasta")) + 1
        ' Shorter periods are raised to 30. A 28-day February period therefore divides by 30,
        ' while a 31-day month keeps 31.
        If m_intDiasPeriodo < 30 Then m_intDiasPeriodo = 30
        ' The end date's month, name and year feed the descriptions, txtMes, txtAño and the date
        ' rebuild in txtDia_Leave.
        m_bytMesFinalPeriodo = Month(CDate(dtblFechaFinal.Rows(0)("per_hasta")))
        txtMes.Text = UCase(MonthName(Month(CDate(dtblFechaFinal.Rows(0)("per_hasta"))), False))
        txtAño.Text = CStr(Year(CDate(dtblFechaFinal.Rows(0)("per_hasta"))))
        ' These keys are the ones the causation run uses to mark the period closed for severance.
        m_strNombreMes = dtblFechaFinal.Rows(0)("mes_periodo")
        m_dtmFechaInicio = dtblFechaFinal.Rows(0)("per_desde")
        m_dtmFechaFin = dtblFechaFinal.Rows(0)("per_hasta")
        dtCerrar(dtblFechaFinal)
        txtDia.Focus()
    End Sub

    ''' <summary>
    ''' Appends the variable columns for the selected period after the fixed ones. Each novelty type
    ''' present in the period gets a column named prefix_id, and Asignar_Nomina_Grilla and
    ''' Totalizar_Nomina address cells by those same names.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla(ByVal dgv As DataGridView)
        '*************************************************************************************************
        'Procedimiento que se activa para crear la estructura de las columnas dependiendo del tercerocargo
        '*************************************************************************************************    
        Dim dt As DataTable
        Dim intX As Integer
        Dim strColumnaName As String
        ' GROUP BY gives one column per distinct novelty id and name, no matter how many employees
        ' have it.
        dt = f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                ' The id suffix makes each column name unique within its type; the header text is
                ' the novelty name in lower case.
                strColumnaName = "retroactivo_" & dt.Rows(intX)("ide_retroactivo")
                .Columns.Add(strColumnaName, dt.Rows(intX)("nom_retroactivo").ToString.ToLower)
                .Columns(strColumnaName).Width = 130
                .Columns(strColumnaName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnaName).DefaultCellStyle.Format = "N0"
            End With
        Next intX
        dt = f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_incentivo, nom_incentivo", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumnaName = "incentivo_" & dt.Rows(intX)("ide_incentivo")
                .Columns.Add(strColumnaName, dt.Rows(intX)("nom_incentivo").ToString.ToLower)
                .Columns(strColumnaName).Width = 130
                .Columns(strColumnaName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnaName).DefaultCellStyle.Format = "N0"
            End With
        Next intX
        dt = f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_auxilio, nom_auxilio", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumnaName = "auxilio_" & dt.Rows(intX)("ide_auxilio")
                .Columns.Add(strColumnaName, dt.Rows(intX)("nom_auxilio").ToString.ToLower)
                .Columns(strColumnaName).Width = 130
                .Columns(strColumnaName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnaName).DefaultCellStyle.Format = "N0"
            End With
        Next intX
        dt = f_dtDataTable("SELECT ide_aporte_primaservicios, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_aporte_primaservicios, nom_aporte_primaservicios", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumnaName = "primas_" & dt.Rows(intX)("ide_aporte_primaservicios")
                .Columns.Add(strColumnaName, dt.Rows(intX)("nom_aporte_primaservicios").ToString.ToLower)
                .Columns(strColumnaName).Width = 130
                .Columns(strColumnaName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnaName).DefaultCellStyle.Format = "N0"
            End With
        Next intX
        dt = f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumnaName = "bonificacion_" & dt.Rows(intX)("ide_bonificacion")
                .Columns.Add(strColumnaName, dt.Rows(intX)("nom_bonificacion").ToString.ToLower)
                .Columns(strColumnaName).Width = 130
                .Columns(strColumnaName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnaName).DefaultCellStyle.Format = "N0"
            End With
        Next intX
        ' Earned salary sits after the earnings columns and before overtime, deductions and
        ' discounts. The grid's column order is also the order of the exported file.
        dgv.Columns.Add("val_devengado", "Salario Devengado")
        dgv.Columns("val_devengado").Width = 130
        dgv.Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("val_devengado").DefaultCellStyle.Format = "N0"
        ' Overtime columns are added after val_devengado, although their amounts are still added
        ' into it by Asignar_Nomina_Grilla.
        dt = f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_horasextras, nom_horasextras", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumnaName = "horasextras_" & dt.Rows(intX)("ide_horasextras")
                .Columns.Add(strColumnaName, dt.Rows(intX)("nom_horasextras").ToString.ToLower)
                .Columns(strColumnaName).Width = 130
                .Columns(strColumnaName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnaName).DefaultCellStyle.Format = "N0"
            End With
        Next intX
        dt = f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_deduccion, nom_deduccion", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumnaName = "deduccion_" & dt.Rows(intX)("ide_deduccion")
                .Columns.Add(strColumnaName, dt.Rows(intX)("nom_deduccion").ToString.ToLower)
                .Columns(strColumnaName).Width = 130
                .Columns(strColumnaName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnaName).DefaultCellStyle.Format = "N0"
            End With
        Next intX
        dt = f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_descuento, nom_descuento", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumnaName = "descuento_" & dt.Rows(intX)("ide_descuento")
                .Columns.Add(strColumnaName, dt.Rows(intX)("nom_descuento").ToString.ToLower)
                .Columns(strColumnaName).Width = 130
                .Columns(strColumnaName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnaName).DefaultCellStyle.Format = "N0"
            End With
        Next intX
        ' Net paid, severance and interest close the row and are filled per employee by
        ' Asignar_Nomina_Grilla.
        dgv.Columns.Add("net_pagado", "Neto Pagado")
        dgv.Columns("net_pagado").Width = 120
        dgv.Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("net_pagado").DefaultCellStyle.Format = "N0"

        ' The column name contains a space, so cells must be addressed with the exact text
        ' "cesantias intereses".
        dgv.Columns.Add("cesantias", "cesantias")
        dgv.Columns("cesantias").Width = 120
        dgv.Columns("cesantias").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("cesantias").DefaultCellStyle.Format = "N0"

        dgv.Columns.Add("cesantias intereses", "cesantias intereses")
        dgv.Columns("cesantias intereses").Width = 120
        dgv.Columns("cesantias intereses").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("cesantias intereses").DefaultCellStyle.Format = "N0"

        dtCerrar(dt)
    End Sub

    ''' <summary>
    ''' Adds one grid row per active employee with a current position in the section and fills it
    ''' with prorated amounts. The m_intDiasPeriodo parameter hides the field of the same name, so
    ''' the divisor here is the value btnBuscar_Click passes.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla(ByVal dgv As DataGridView, ByVal m_intDiasPeriodo As Integer)
        '***************************************************************************************
        'Procedimiento que se activa para asignar cada uno de los tercero a la grilla de nómina
        '***************************************************************************************    
        Dim dtblTercero, dtblNovedad As DataTable
        Dim dgvRow As DataGridViewRow
        Dim dblTotalDescuento As Double
        Dim strColumnaName As String
        Dim intY, intX, intJ, intI, intH, intG, intF, intE As Integer
        Dim dtbldeduccion As DataTable
        ' Same employee filter as the save routine, ordered by name for display.
        dtblTercero = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_seccion ='" & ItemData(cboSeccion, cboSeccion.SelectedIndex) & "' AND año_salario ='" & g_intAño & "' AND car_actual ='S' AND (est_tercero = '1' OR est_tercero ='2') ORDER BY nom_ter", g_strConexion)
        For intY = 0 To dtblTercero.Rows.Count - 1
            ' Each row is added and then reached as the last row. The cells named below (cod_ter,
            ' nit_ter, nom_ter, val_salario, dia_trabajados, bas_devengado) must already exist,
            ' because Crear_Estructura_Grilla does not add them.
            dgv.Rows.Add()
            dblTotalDescuento = 0
            dgvRow = dgv.Rows(dgv.RowCount - 1)
            dgvRow.Cells("cod_ter").Value = dtblTercero.Rows(intY)("cod_ter")
            dgvRow.Cells("nit_ter").Value = dtblTercero.Rows(intY)("nit_ter")
            dgvRow.Cells("nom_ter").Value = dtblTercero.Rows(intY)("nom_ter")
            dgvRow.Cells("val_salario").Value = dtblTercero.Rows(intY)("val_salario")
            dgvRow.Cells("dia_trabajados").Value = dtblTercero.Rows(intY)("dia_trabajados")
            'incialmente se calcula el Salario Basico Devengado
            dgvRow.Cells("bas_devengado").Value = ((f_Val(dgvRow.Cells("val_salario").Value()) / (m_intDiasPeriodo)) * f_Val(dgvRow.Cells("dia_trabajados").Value()))
            ' Earned salary starts equal to the prorated basic and then collects each earning
            ' novelty below.
            dgvRow.Cells("val_devengado").Value = ((f_Val(dgvRow.Cells("val_salario").Value()) / (m_intDiasPeriodo)) * (f_Val(dgvRow.Cells("dia_trabajados").Value())))
            ' Each earning novelty is prorated by the same days-worked ratio, rounded to whole
            ' units with "N0", and added to val_devengado.
            dtblNovedad = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & f_strTextoSQL(dtblTercero.Rows(intY)("cod_ter")) & "'", g_strConexion)
            For intX = 0 To dtblNovedad.Rows.Count - 1
                strColumnaName = "retroactivo_" & dtblNovedad.Rows(intX)("ide_retroactivo")
                dgvRow.Cells(strColumnaName).Value = Format((f_Val(dtblNovedad.Rows(intX)("val_novedad_retroactivo")) / m_intDiasPeriodo) * (f_Val(dgvRow.Cells("dia_trabajados").Value())), "N0")
                dgvRow.Cells("val_devengado").Value = f_Val(dgvRow.Cells("val_devengado").Value) + f_Val(dgvRow.Cells(strColumnaName).Value)
            Next intX
            dtblNovedad = f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & f_strTextoSQL(dtblTercero.Rows(intY)("cod_ter")) & "'", g_strConexion)
            For intI = 0 To dtblNovedad.Rows.Count - 1
                strColumnaName = "incentivo_" & dtblNovedad.Rows(intI)("ide_incentivo")
                dgvRow.Cells(strColumnaName).Value = Format((f_Val(dtblNovedad.Rows(intI)("val_novedad_incentivo")) / m_intDiasPeriodo) * (f_Val(dgvRow.Cells("dia_trabajados").Value())), "N0")
                dgvRow.Cells("val_devengado").Value = f_Val(dgvRow.Cells("val_devengado").Value) + f_Val(dgvRow.Cells(strColumnaName).Value)
            Next intI
            dtblNovedad = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & f_strTextoSQL(dtblTercero.Rows(intY)("cod_ter")) & "'", g_strConexion)
            For intH = 0 To dtblNovedad.Rows.Count - 1
                strColumnaName = "auxilio_" & dtblNovedad.Rows(intH)("ide_auxilio")
                dgvRow.Cells(strColumnaName).Value = Format((f_Val(dtblNovedad.Rows(intH)("val_novedad_auxilio")) / m_intDiasPeriodo) * (f_Val(dgvRow.Cells("dia_trabajados").Value())), "N0")
                dgvRow.Cells("val_devengado").Value = f_Val(dgvRow.Cells("val_devengado").Value) + f_Val(dgvRow.Cells(strColumnaName).Value)
            Next intH
            dtblNovedad = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & f_strTextoSQL(dtblTercero.Rows(intY)("cod_ter")) & "'", g_strConexion)
            For intG = 0 To dtblNovedad.Rows.Count - 1
                strColumnaName = "bonificacion_" & dtblNovedad.Rows(intG)("ide_bonificacion")
                dgvRow.Cells(strColumnaName).Value = Format(f_Val((dtblNovedad.Rows(intG)("val_novedad_bonificacion") / m_intDiasPeriodo) * f_Val(dgvRow.Cells("dia_trabajados").Value())), "N0")
                dgvRow.Cells("val_devengado").Value = f_Val(dgvRow.Cells("val_devengado").Value) + f_Val(dgvRow.Cells(strColumnaName).Value)
            Next intG
            dtblNovedad = f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & f_strTextoSQL(dtblTercero.Rows(intY)("cod_ter")) & "'", g_strConexion)
            For intF = 0 To dtblNovedad.Rows.Count - 1
                strColumnaName = "horasextras_" & dtblNovedad.Rows(intF)("ide_horasextras")
                dgvRow.Cells(strColumnaName).Value = Format(f_Val((dtblNovedad.Rows(intF)("val_novedad_horasextras") / m_intDiasPeriodo) * f_Val(dgvRow.Cells("dia_trabajados").Value())), "N0")
                dgvRow.Cells("val_devengado").Value = f_Val(dgvRow.Cells("val_devengado").Value) + f_Val(dgvRow.Cells(strColumnaName).Value)
            Next intF
            dtblNovedad = f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & f_strTextoSQL(dtblTercero.Rows(intY)("cod_ter")) & "'", g_strConexion)
            For intE = 0 To dtblNovedad.Rows.Count - 1
                strColumnaName = "primas_" & dtblNovedad.Rows(intE)("ide_primas")
                dgvRow.Cells(strColumnaName).Value = Format(f_Val((dtblNovedad.Rows(intE)("val_novedad_primas") / m_intDiasPeriodo) * f_Val(dgvRow.Cells("dia_trabajados").Value())), "N0")
                dgvRow.Cells("val_devengado").Value = f_Val(dgvRow.Cells("val_devengado").Value) + f_Val(dgvRow.Cells(strColumnaName).Value)
            Next intE
            ' Earned salary is rounded only once all earnings have been added.
            dgvRow.Cells("val_devengado").Value = Format(dgvRow.Cells("val_devengado").Value, "N0")
            ' Deductions are prorated like earnings but go into the row's discount total instead
            ' of val_devengado.
            dtblNovedad = f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & f_strTextoSQL(dtblTercero.Rows(intY)("cod_ter")) & "'", g_strConexion)
            For intI = 0 To dtblNovedad.Rows.Count - 1
                strColumnaName = "deduccion_" & dtblNovedad.Rows(intI)("ide_deduccion")
                dgvRow.Cells(strColumnaName).Value = Format(((f_Val(dtblNovedad.Rows(intI)("val_novedad_deduccion"))) / m_intDiasPeriodo) * (f_Val(dgvRow.Cells("dia_trabajados").Value())), "N0")
                dblTotalDescuento = dblTotalDescuento + f_Val(dgvRow.Cells(strColumnaName).Value)
            Next intI
            ' Discounts are taken at their full value, without prorating, and also add to the
            ' discount total.
            dtblNovedad = f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & f_strTextoSQL(dtblTercero.Rows(intY)("cod_ter")) & "'", g_strConexion)
            For intJ = 0 To dtblNovedad.Rows.Count - 1
                strColumnaName = "descuento_" & dtblNovedad.Rows(intJ)("ide_descuento")
                dgvRow.Cells(strColumnaName).Value = Format(f_Val(dtblNovedad.Rows(intJ)("val_novedad_descuento")), "N0")
                dblTotalDescuento = dblTotalDescuento + f_Val(dgvRow.Cells(strColumnaName).Value)
            Next intJ
            ' Example: earned 800,000 minus deduction 64,000 and discount 20,000 gives a net of
            ' 716,000.
            dgvRow.Cells("net_pagado").Value = Format(f_Val(dgvRow.Cells("val_devengado").Value()) - dblTotalDescuento, "N0")
            ' Severance preview is one twelfth of the prorated basic; 1,200,000 gives 100,000.
            dgvRow.Cells("cesantias").Value = Format((f_Val(dgvRow.Cells("bas_devengado").Value()) / 12), "N0")
            ' Interest preview works out to the prorated basic ÷ 12 × 1 ÷ 100 × 12, that is one
            ' hundredth of it; 1,200,000 gives 12,000.
            dgvRow.Cells("cesantias intereses").Value = Format(f_Val(((dgvRow.Cells("bas_devengado").Value() / "12") * "1") / "100") * 12, "N0")
            dtCerrar(dtblNovedad)
        Next intY
        dtCerrar(dtblTercero)
    End Sub

    ''' <summary>
    ''' Appends a bold beige TOTAL row holding column totals for the salary, basic, novelty, earned
    ''' and net columns.
    ''' </summary>
    Private Sub Totalizar_Nomina(ByVal dgv As DataGridView)
        '******************************************************************************
        'Procedimiento que se activa para totalizar por cada columna de la grilla
        '******************************************************************************    
        Dim tipo_letraTitulo As New System.Drawing.Font(dgv.Font.Name, dgv.Font.Size - 1, FontStyle.Bold)
        Dim dtbl As DataTable
        Dim intX As Integer
        Dim strColumnaName As String
        ' The new total row is last, so every employee row lies between index 0 and RowCount − 2,
        ' which is the range passed to f_dblCalcularTotal.
        dgv.Rows.Add()
        ' Each call passes the same column as start and end together with that row range.
        dgv.Rows(dgv.RowCount - 1).Cells("val_salario").Value = f_dblCalcularTotal(dgv, 0, dgv.Columns("val_salario").Index, dgv.RowCount - 2, dgv.Columns("val_salario").Index)
        dgv.Rows(dgv.RowCount - 1).Cells("bas_devengado").Value = f_dblCalcularTotal(dgv, 0, dgv.Columns("bas_devengado").Index, dgv.RowCount - 2, dgv.Columns("bas_devengado").Index)
        ' Novelty columns are found through the period's novelty rows. A column that several rows
        ' share is simply assigned the same total again.
        dtbl = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
        For intX = 0 To dtbl.Rows.Count - 1
            strColumnaName = "retroactivo_" & dtbl.Rows(intX)("ide_retroactivo")
            dgv.Rows(dgv.RowCount - 1).Cells(strColumnaName).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strColumnaName).Index, dgv.RowCount - 2, dgv.Columns(strColumnaName).Index)
        Next intX
        dtbl = f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
        For intX = 0 To dtbl.Rows.Count - 1
            strColumnaName = "incentivo_" & dtbl.Rows(intX)("ide_incentivo")
            dgv.Rows(dgv.RowCount - 1).Cells(strColumnaName).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strColumnaName).Index, dgv.RowCount - 2, dgv.Columns(strColumnaName).Index)
        Next intX
        dtbl = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
        For intX = 0 To dtbl.Rows.Count - 1
            strColumnaName = "auxilio_" & dtbl.Rows(intX)("ide_auxilio")
            dgv.Rows(dgv.RowCount - 1).Cells(strColumnaName).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strColumnaName).Index, dgv.RowCount - 2, dgv.Columns(strColumnaName).Index)
        Next intX
        dtbl = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
        For intX = 0 To dtbl.Rows.Count - 1
            strColumnaName = "bonificacion_" & dtbl.Rows(intX)("ide_bonificacion")
            dgv.Rows(dgv.RowCount - 1).Cells(strColumnaName).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strColumnaName).Index, dgv.RowCount - 2, dgv.Columns(strColumnaName).Index)
        Next intX
        dtbl = f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
        For intX = 0 To dtbl.Rows.Count - 1
            strColumnaName = "horasextras_" & dtbl.Rows(intX)("ide_horasextras")
            dgv.Rows(dgv.RowCount - 1).Cells(strColumnaName).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strColumnaName).Index, dgv.RowCount - 2, dgv.Columns(strColumnaName).Index)
        Next intX
        dtbl = f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
        For intX = 0 To dtbl.Rows.Count - 1
            strColumnaName = "primas_" & dtbl.Rows(intX)("ide_primas")
            dgv.Rows(dgv.RowCount - 1).Cells(strColumnaName).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strColumnaName).Index, dgv.RowCount - 2, dgv.Columns(strColumnaName).Index)
        Next intX
        dtbl = f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
        For intX = 0 To dtbl.Rows.Count - 1
            strColumnaName = "deduccion_" & dtbl.Rows(intX)("ide_deduccion")
            dgv.Rows(dgv.RowCount - 1).Cells(strColumnaName).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strColumnaName).Index, dgv.RowCount - 2, dgv.Columns(strColumnaName).Index)
        Next intX
        dtbl = f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
        For intX = 0 To dtbl.Rows.Count - 1
            strColumnaName = "descuento_" & dtbl.Rows(intX)("ide_descuento")
            dgv.Rows(dgv.RowCount - 1).Cells(strColumnaName).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strColumnaName).Index, dgv.RowCount - 2, dgv.Columns(strColumnaName).Index)
        Next intX
        dgv.Rows(dgv.RowCount - 1).Cells("val_devengado").Value = f_dblCalcularTotal(dgv, 0, dgv.Columns("val_devengado").Index, dgv.RowCount - 2, dgv.Columns("val_devengado").Index)
        dgv.Rows(dgv.RowCount - 1).Cells("net_pagado").Value = f_dblCalcularTotal(dgv, 0, dgv.Columns("net_pagado").Index, dgv.RowCount - 2, dgv.Columns("net_pagado").Index)
        ' The TOTAL label goes into the name column so the row stands out in both the grid and the
        ' export.
        dgv.Rows(dgv.RowCount - 1).Cells(dgv.Columns("nom_ter").Index).Value = "TOTAL"
        With dgv.Rows(dgv.RowCount - 1)
            .DefaultCellStyle.BackColor = System.Drawing.Color.Beige
            .DefaultCellStyle.Font = tipo_letraTitulo
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With
    End Sub

    ''' <summary>
    ''' Checks that the current mode's documents have not been produced yet and that the user holds
    ''' each of the three permissions. It then rebuilds the dynamic columns and refills and totals
    ''' the grid.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo L0
        Dim dtblNomina As DataTable
        ' Rows marked gen_disponibilidad 'S' mean the DIS documents for this section and period
        ' already exist.
        If g_blnGenerarDisponibilidad Then
            dtblNomina = f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND gen_disponibilidad ='S'", g_strConexion)
            If dtblNomina.Rows.Count > 0 Then
                MsgBox("Los certificados de disponibilidad presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End If
        ' All three permission checks run in every mode, so the user needs select rights on
        ' availability, registration and causation alike.
        If Not (f_Permiso("Seleccionar", Variables.GENERAR_DISPONIBILIDAD, g_strConexion).PermisoSelect = True) Then Exit Sub
        If g_blnGenerarRegistro = True Then
            dtblNomina = f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND gen_registro ='S'", g_strConexion)
            If dtblNomina.Rows.Count > 0 Then
                MsgBox("Los certificados de registro presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End If
        If Not (f_Permiso("Seleccionar", Variables.GENERAR_REGISTRO, g_strConexion).PermisoSelect = True) Then Exit Sub
        ' For causation, the period flag per_cerrado_cesantias 'S', set by the save routine,
        ' blocks a repeat.
        If g_blnGenerarCausacion = True Then
            dtblNomina = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion = '" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND per_cerrado_cesantias ='S'", g_strConexion)
            If dtblNomina.Rows.Count > 0 Then
                MsgBox("Las PROVISIONes contables para esta sección y periodo de pago ya fueron generadas.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End If
        If Not (f_Permiso("Seleccionar", Variables.GENERAR_CAUSACION, g_strConexion).PermisoSelect = True) Then Exit Sub
        'Crear la estructura de la grilla dependiendo del tercerocargo
        If m_intColumnasFijas = -1 Then m_intColumnasFijas = dgvNomina.Columns.Count
        ' The first search records how many designer columns exist. Every search then removes
        ' columns back to that count before adding the period's columns, so repeated searches
        ' don't pile up duplicates.
        Do While dgvNomina.Columns.Count > m_intColumnasFijas
            dgvNomina.Columns.RemoveAt(dgvNomina.Columns.Count - 1)
        Loop
        Crear_Estructura_Grilla(dgvNomina)
        ' Existing rows are cleared before the new period's employees are loaded.
        dgvNomina.RowCount = 0
        Dim dtblFechaFinal As DataTable
        Dim intDiasPeriodo As Integer
        ' The grid preview always uses a 30-day divisor. Any other period length, for example 28
        ' or 31 days, is replaced by 30, unlike the floor-only rule in
        ' cboPeriodo_SelectedIndexChanged.
        dtblFechaFinal = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)
        intDiasPeriodo = DateDiff(DateInterval.Day, dtblFechaFinal.Rows(0)("per_desde"), dtblFechaFinal.Rows(0)("per_hasta")) + 1
        If intDiasPeriodo < 30 Or intDiasPeriodo > 30 Then
            intDiasPeriodo = 30
        End If
        'Cargar la grilla por cada tercero y la novedades que tiene ese tercero
        Asignar_Nomina_Grilla(dgvNomina, intDiasPeriodo)
        'Totaizar la grila
        If dgvNomina.RowCount <> 0 Then Totalizar_Nomina(dgvNomina)
L0:
        Dim varError As String = ""
        f_blnError(varError)
    End Sub

    ''' <summary>
    ''' Sets the button icons and the title from the mode flags. The first flag that is set decides,
    ''' checked in the order availability, registration, causation.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnBuscar.Image = My.Resources.Recursos.buscar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        If g_blnGenerarDisponibilidad Then
            Me.Text = "Generar disponibilidades presupuestales"
        ElseIf g_blnGenerarRegistro Then
            Me.Text = "Generar registros presupuestales"
        ElseIf g_blnGenerarCausacion = True Then
            Me.Text = "Generar causaciones contables"
        End If
L0:
        Dim varError As String = ""
        f_blnError(varError)
    End Sub

    ''' <summary>
    ''' Fills cboPeriodo with every period closed for payroll but not yet for severance. It shows
    ''' one entry per run of equal mes_periodo values.
    ''' </summary>
    Private Sub frmGenerarcesantias_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim dtbl As DataTable
        Dim strPeriodoTemp As String = ""
        ' No section filter applies here. Selecting a section later clears this list and reloads
        ' it for that section only.
        dtbl = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado_cesantias ='N' AND per_cerrado ='S' " & "", g_strConexion)
        For i As Integer = 0 To dtbl.Rows.Count - 1
            ' Only consecutive rows are compared. Rows A (ENERO), B (ENERO), C (FEBRERO) add A and
            ' C, while a later ENERO after C would be added again.
            If strPeriodoTemp <> dtbl.Rows(i)("mes_periodo") Then
                cboPeriodo.Items.Add(New ItemData(dtbl.Rows(i)("per_desde") & " - " & dtbl.Rows(i)("per_hasta") & " --> " & dtbl.Rows(i)("mes_periodo"), CStr(dtbl.Rows(i)("ide_periodo"))))
                strPeriodoTemp = dtbl.Rows(i)("mes_periodo")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Exports the current grid, total row included, as a semicolon-separated csv through
    ''' f_blnExportarArchivoPlano. With no rows, it shows a notice instead.
    ''' </summary>
    Private Sub btnExportar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If dgvNomina.RowCount > 0 Then
            f_blnExportarArchivoPlano(dgvNomina, "", ";", True, True, True, Nothing, "csv", True, True)
        Else
            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)
        End If
    End Sub

End Class
