' Generates, for each employee of a payroll section and period, the budget availability, budget
' commitment and accounting accrual documents for the service bonus, and previews the period's
' payroll in a grid. Three global flags set before the form opens decide which of the three
' documents a run produces. They set the title, drive the duplicate and permission checks in
' btnBuscar_Click and the branches of Guardar_Liquidar_Nomina, and are cleared when the form
' closes. Choosing a section or period loads the period's dates into module fields, which the
' month filters, descriptions and proration read later, so a period must be chosen before
' searching or saving. Saving writes headers and details inside one transaction on cn, passing the
' availability number into the commitment and the commitment number into the accrual.
Option Explicit On
Public Class frmGenerarprimaservicios
    ''' <summary>
    ''' Month (1–12) of the chosen period's per_hasta, set by both combo handlers; read by the month
    ''' filters in f_dblSaldo_Disponible and by every description built with MonthName.
    ''' </summary>
    Dim m_bytMesFinalPeriodo As Byte
    Dim m_intNomina As Integer
    ''' <summary>
    ''' Inclusive day count of the chosen period, raised to at least 30 in
    ''' cboPeriodo_SelectedIndexChanged; it is the divisor Guardar_Liquidar_Nomina uses to prorate
    ''' the basic salary, and it stays 0 until a period is picked.
    ''' </summary>
    Dim m_intDiasPeriodo As Integer
    ''' <summary>
    ''' Together with m_dtmFechaInicio, identifies the period row that accrual mode marks as closed
    ''' for the bonus.
    ''' </summary>
    Dim m_strNombreMes As String
    Dim m_dtmFechaInicio As Date
    Dim m_dtmFechaFin As Date
    ''' <summary>
    ''' Document numbers carried between steps: the availability number becomes num_afe of the
    ''' commitment header, and the commitment number is written into the credit line of the accrual
    ''' detail.
    ''' </summary>
    Dim m_strNumeroDisponibilidad As String
    Dim m_strNumeroRegistro As String
    Dim m_strNumeroCausacion As String
    ''' <summary>
    ''' Signatures and positions are copied from the movement type row by each budget header
    ''' function just before its insert, so they hold whatever the last type row read contained.
    ''' </summary>
    Dim m_strFirmaAprueba As String
    Dim m_strCargoAprueba As String
    Dim m_strFirmaRevisa As String
    Dim m_strCargoRevisa As String
    Dim m_strFirmaElabora As String
    Dim m_strCargoElabora As String
#Region "Procedimientos locales"
    ''' <summary>
    ''' Clearing the three mode flags means whoever opens the form next must set the wanted mode
    ''' again; frm_Load, btnBuscar_Click and Guardar_Liquidar_Nomina all branch on them.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        g_blnGenerarDisponibilidad = False
        g_blnGenerarRegistro = False
        g_blnGenerarCausacion = False
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal; for example a'b
    ''' becomes a''b. Convert.ToString turns Nothing and DBNull into an empty string, so null values
    ''' end up as ''. The concatenated queries below rely on this for values taken from data or
    ''' controls.
    ''' </summary>
    Private Function f_strSql(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function
#Region "Disponibilidad presupuestal"
    ''' <summary>
    ''' Returns the available balance of a budget account for year g_intAño: the initial
    ''' appropriation plus or minus the year's movement sums by type code, rounded to 2 decimals.
    ''' Example: appropriation 1,000,000, availabilities 300,000, additions 50,000, reductions
    ''' 20,000, credits 10,000, counter-credits 5,000, XDI modifications 15,000 and no deferrals
    ''' give 750,000. The sums run on cn inside g_Tran, so movements already inserted in the current
    ''' run are included.
    ''' </summary>
    Private Function f_dblSaldo_Disponible(ByVal strCodigoCuenta As String) As Double
        Dim dblApropiacion As Double = 0.0
        Dim dblAdiciones As Double
        Dim dblReducciones As Double
        Dim dblCreditos As Double
        Dim dblDisponibilidades As Double
        Dim dblRegistros As Double
        Dim dblContraCreditos As Double
        Dim dblAplazamientos As Double
        Dim dblDesAplazamiento As Double
        Dim dblModDisponibilidad As Double
        Dim ds As DataSet

        ' The account code is escaped once here and reused in every query of the function.
        strCodigoCuenta = f_strSql(strCodigoCuenta)
        ' apr_ini is read as text through f_strCampo and converted implicitly to Double.
        dblApropiacion = SqlS.f_strCampo("presupuesto", "apr_ini", "cod_cue ='" & strCodigoCuenta & "' AND anno_pre ='" & g_intAño & "'", cn, g_Tran)
        ds = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS disponibilidad FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DIS' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        ' SUM returns NULL when no movement matches; each sum passes through f_dblNulo before it
        ' enters the formula.
        dblDisponibilidades = f_dblNulo(ds.Tables(0).Rows(0).Item("disponibilidad"))

        ' Additions (ADI), credit debits (TRA) and reversed deferrals (DPL) count only up to the
        ' period's final month, while availabilities, reductions, counter-credits and deferrals
        ' count the whole year.
        ds = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS adicion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='ADI'", "t", cn, g_Tran)
        dblAdiciones = f_dblNulo(ds.Tables(0).Rows(0).Item("adicion"))

        ds = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS reduccion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DSM' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblReducciones = f_dblNulo(ds.Tables(0).Rows(0).Item("reduccion"))

        ds = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS credito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='TRA'", "t", cn, g_Tran)
        dblCreditos = f_dblNulo(ds.Tables(0).Rows(0).Item("credito"))

        ' The TRA type feeds both credits (its debit column, limited by month) and counter-credits
        ' (its credit column, whole year).
        ds = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS contracredito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='TRA' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblContraCreditos = f_dblNulo(ds.Tables(0).Rows(0).Item("contracredito"))

        ds = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS val_aplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='APL' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
        dblAplazamientos = f_dblNulo(ds.Tables(0).Rows(0).Item("val_aplazamiento_gasto"))

        ds = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS val_desaplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & m_bytMesFinalPeriodo & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='DPL'", "t", cn, g_Tran)
        dblDesAplazamiento = f_dblNulo(ds.Tables(0).Rows(0).Item("val_desaplazamiento_gasto"))

        ' XDI modifications are filtered by the month chosen in cboMes, not by
        ' m_bytMesFinalPeriodo, so the two selections should agree to give a consistent cut-off.
        ds = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS val_modificacion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & ItemData(cboMes) & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='XDI'", "t", cn, g_Tran)
        dblModDisponibilidad = f_dblNulo(ds.Tables(0).Rows(0).Item("val_modificacion"))
        ' Availabilities, reductions, counter-credits and deferrals subtract; additions, credits,
        ' reversed deferrals and XDI modifications add.
        f_dblSaldo_Disponible = System.Math.Round(dblApropiacion - dblDisponibilidades + dblAdiciones - dblReducciones + dblCreditos - dblContraCreditos - dblAplazamientos + dblDesAplazamiento + dblModDisponibilidad, 2)
        dsCerrar(ds)
    End Function
    ''' <summary>
    ''' Creates one budget availability header (type DIS) and returns its identity id, which the
    ''' caller passes to f_intGuardar_Detalle_Disponibilidad. It also advances the DIS consecutive
    ''' and stores the new number in m_strNumeroDisponibilidad for the steps that follow.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Disponibilidad(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        Dim ds, dsTipo As DataSet
        Dim strNumeroDisponibilidad As String = ""
        Dim intIdeDisponibilidad As Integer

        'Capturando0 el consecutivo de la disponibilidad presupuestal
        dsTipo = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp='DIS'", "t", cn, g_Tran)
        If dsTipo.Tables(0).Rows.Count > 0 Then
            ' The next document number is the stored consecutive plus one, padded with zeros to 8
            ' characters: con_tmp 41 gives "00000042". If no DIS type row exists, the number stays
            ' empty and the signature fields keep their earlier values.
            strNumeroDisponibilidad = (dsTipo.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0")
            m_strFirmaAprueba = dsTipo.Tables(0).Rows(0).Item("firma_aprueba")
            m_strCargoAprueba = dsTipo.Tables(0).Rows(0).Item("cargo_aprueba")
            m_strFirmaRevisa = dsTipo.Tables(0).Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dsTipo.Tables(0).Rows(0).Item("cargo_revisa")
            m_strFirmaElabora = dsTipo.Tables(0).Rows(0).Item("firma_elabora")
            m_strCargoElabora = dsTipo.Tables(0).Rows(0).Item("cargo_elabora")
        End If
        m_strNumeroDisponibilidad = strNumeroDisponibilidad

        ' fec_enc and fec_afe both take the payroll date typed in mskFechaNomina, formatted
        ' yyyyMMdd, and the debit and credit totals both equal the amount. Str writes a period as
        ' the decimal separator whatever the culture.
        SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES('" & f_strSql(strNumeroDisponibilidad) & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','DIS','','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','','" & f_strSql(strCodigoTercero) & "','','','" & f_strSql(strDescripcion) & "','" & Str(dblValor) & "','" & Str(dblValor) & "','','S','" & f_strSql(m_strFirmaAprueba) & "','" & f_strSql(m_strCargoAprueba) & "','" & f_strSql(m_strFirmaRevisa) & "','" & f_strSql(m_strCargoRevisa) & "','" & f_strSql(m_strFirmaElabora) & "','" & f_strSql(m_strCargoElabora) & "')", cn, g_Tran)
        ' @@identity is read on the same connection and transaction right after the insert, so it
        ' returns the id produced by this header insert or by a trigger it fires.
        ds = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        If ds.Tables(0).Rows.Count > 0 Then intIdeDisponibilidad = ds.Tables(0).Rows(0).Item("ide_encabezado")
        ' The new number is written back after the insert, so the consecutive and the header are
        ' rolled back together if g_Tran is undone.
        SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroDisponibilidad & "' WHERE cod_tmp ='DIS'", cn, g_Tran)
        Return intIdeDisponibilidad
    End Function
    ''' <summary>
    ''' Inserts the single debit line of an availability under header ideDisponibilidad and returns
    ''' its identity id. The account must exist in presupuesto for g_intAño, because the equivalence
    ''' lookup reads Rows(0) without checking the count, and a missing account raises an error.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Disponibilidad(ByVal ideDisponibilidad As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
        Dim dsId As DataSet
        Dim dtEquivalente As DataTable
        Dim intIdeDetalle As Integer
        ' This lookup uses g_strConexion, a separate connection outside g_Tran, so it sees only
        ' committed budget rows.
        dtEquivalente = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strSql(strCodigoCuenta) & "'", g_strConexion)
        ' The amount goes to deb_det and the credit column is fixed at 0.
        SqlS.f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" & CStr(ideDisponibilidad) & "','" & CStr(intItem) & "','" & f_strSql(strCodigoCuenta) & "','" & f_strSql(dtEquivalente.Rows(0).Item("cod_equivalente")) & "','" & f_strSql(strNombreCuenta) & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)
        dsId = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If dsId.Tables(0).Rows.Count > 0 Then intIdeDetalle = dsId.Tables(0).Rows(0).Item("ide_detalle")
        dsCerrar(dsId)
        dtCerrar(dtEquivalente)
        Return intIdeDetalle
    End Function
#End Region
#Region "Registro presupuestal"
    ''' <summary>
    ''' Follows the same steps as the availability header, but for type RES, with cod_afe 'DIS' and
    ''' num_afe set to m_strNumeroDisponibilidad, so the commitment points at the availability it
    ''' uses. m_strNumeroDisponibilidad must be loaded first; Guardar_Liquidar_Nomina reads it from
    ''' nom_generar_nomina before calling.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Registro(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
        Dim ds, dsTipo As DataSet
        Dim strNumeroRegistro As String = ""
        Dim intIdeRegistro As Integer

        'Capturando0 el consecutivo del registro presupuestal
        dsTipo = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp ='RES'", "t", cn, g_Tran)
        If dsTipo.Tables(0).Rows.Count > 0 Then
            ' For example, con_tmp 7 produces "00000008", which is stored back after the insert.
            strNumeroRegistro = (dsTipo.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0")
            m_strFirmaAprueba = dsTipo.Tables(0).Rows(0).Item("firma_aprueba")
            m_strCargoAprueba = dsTipo.Tables(0).Rows(0).Item("cargo_aprueba")
            m_strFirmaRevisa = dsTipo.Tables(0).Rows(0).Item("firma_revisa")
            m_strCargoRevisa = dsTipo.Tables(0).Rows(0).Item("cargo_revisa")
            m_strFirmaElabora = dsTipo.Tables(0).Rows(0).Item("firma_elabora")
            m_strCargoElabora = dsTipo.Tables(0).Rows(0).Item("cargo_elabora")
        End If
        m_strNumeroRegistro = strNumeroRegistro

        SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES('" & f_strSql(strNumeroRegistro) & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','RES','DIS','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & f_strSql(m_strNumeroDisponibilidad) & "','" & f_strSql(strCodigoTercero) & "','','','" & f_strSql(strDescripcion) & "','" & Str(dblValor) & "','" & Str(dblValor) & "','','S','" & f_strSql(m_strFirmaAprueba) & "','" & f_strSql(m_strCargoAprueba) & "','" & f_strSql(m_strFirmaRevisa) & "','" & f_strSql(m_strCargoRevisa) & "','" & f_strSql(m_strFirmaElabora) & "','" & f_strSql(m_strCargoElabora) & "')", cn, g_Tran)
        ds = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        If ds.Tables(0).Rows.Count > 0 Then intIdeRegistro = ds.Tables(0).Rows(0).Item("ide_encabezado")
        SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroRegistro & "' WHERE cod_tmp ='RES'", cn, g_Tran)
        Return intIdeRegistro
    End Function
    ''' <summary>
    ''' Inserts the commitment detail line for header intIdeRegistro. The item column takes whatever
    ''' number the caller passes; Guardar_Liquidar_Nomina passes the ide_det of the matching
    ''' availability line, which links the two lines.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Registro(ByVal intIdeRegistro As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
        Dim dsId As DataSet
        Dim dtEquivalente As DataTable
        Dim intIdeDetalle As Integer
        dtEquivalente = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strSql(strCodigoCuenta) & "'", g_strConexion)
        SqlS.f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" & CStr(intIdeRegistro) & "','" & CStr(intItem) & "','" & f_strSql(strCodigoCuenta) & "','" & f_strSql(dtEquivalente.Rows(0).Item("cod_equivalente")) & "','" & f_strSql(strNombreCuenta) & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)
        dsId = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If dsId.Tables(0).Rows.Count > 0 Then intIdeDetalle = dsId.Tables(0).Rows(0).Item("ide_detalle")
        dsCerrar(dsId)
        dtCerrar(dtEquivalente)
        Return intIdeDetalle
    End Function
#End Region
#Region "Causacion contable"
    ''' <summary>
    ''' Creates the accrual header (type NOM in CON_TIPO_MOVIMIENTO) and returns its id_enc. Unlike
    ''' the budget headers, the id comes from SqlS.f_strMaximoMas1 inside the insert, so the row is
    ''' read back by type and number to learn it. The new number is kept in m_strNumeroCausacion.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Causacion(ByVal strCodigoTercero As String, ByVal strDescripcion As String) As Integer
        Dim ds, dsTipo As DataSet
        Dim strCodigoT As String
        Dim strNumeroCausacion As String = ""
        Dim intIdeCausacion As Integer

        'Capturando0 el consecutivo de la causación contable
        dsTipo = SqlS.f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='NOM'", "t", cn, g_Tran)
        If dsTipo.Tables(0).Rows.Count > 0 Then
            strNumeroCausacion = (dsTipo.Tables(0).Rows(0).Item("con_tmc") + 1).ToString.PadLeft(8, "0")
        End If
        m_strNumeroCausacion = strNumeroCausacion

        ' fec_enc and fec_doc both take the payroll date; the debit and credit totals are filled
        ' only after all details exist, at the end of Guardar_Liquidar_Nomina.
        SqlS.f_intSQL("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc) VALUES('" & SqlS.f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" & f_strSql(strNumeroCausacion) & "','NOM','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & f_strSql(strCodigoTercero) & "','" & f_strSql(strDescripcion) & "','','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','','')", cn, g_Tran)

        SqlS.f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strNumeroCausacion & "' WHERE cod_tmc ='NOM'", cn, g_Tran)

        ' The literal 'NOM ' has a trailing space, but SQL Server ignores trailing blanks in =
        ' comparisons, so it matches 'NOM'. If no row matches, the function returns 0.
        ds = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND Num_Enc ='" & strNumeroCausacion & "'", "t", cn, g_Tran)
        If ds.Tables(0).Rows.Count > 0 Then intIdeCausacion = ds.Tables(0).Rows(0).Item("id_enc")
        If ds.Tables(0).Rows.Count > 0 Then strCodigoT = ds.Tables(0).Rows(0).Item("cod_ter")
        Return intIdeCausacion
    End Function
    ''' <summary>
    ''' Writes a balanced pair of accrual lines under intIdeCausacion for dblValorCausacion: a debit
    ''' on strCodigoDebito and a credit on strCodigoCredito. Both lines share item intItem, the
    ''' header's third party, and a description made of strDescripcion plus the upper-cased final
    ''' month name. Each ide_det is fetched just before its own insert, so the second fetch already
    ''' sees the first row.
    ''' </summary>
    Private Function f_IntGuardar_Detalle_Causacion(ByVal intIdeCausacion As Integer, ByVal strCodigoDebito As String, ByVal strNombreDebito As String, ByVal strCodigoCredito As String, ByVal strNombreCredito As String, ByVal strCodigoPresupuesto As String, ByVal intItem As Integer, ByVal dblValorCausacion As Double, ByVal strDescripcion As String) As Integer
        Dim dsEnc, ds As DataSet
        Dim intIdeDetalle As Integer
        Dim strCodigoTercero As String
        Dim dtPresupuesto As DataTable

        dsEnc = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        ' The third party is copied from the header so the lines match it; strCodigoTercero stays
        ' Nothing when the header is not found.
        If dsEnc.Tables(0).Rows.Count > 0 Then strCodigoTercero = dsEnc.Tables(0).Rows(0).Item("cod_ter")

        dtPresupuesto = SqlS.f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strSql(strCodigoPresupuesto) & "'", g_strConexion)
        SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & CStr(intIdeCausacion) & "','" & f_strSql(strCodigoTercero) & "','" & CStr(intItem) & "','" & f_strSql(strCodigoDebito) & "','" & f_strSql(strNombreDebito) & "','" & f_strSql(strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo))) & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','0','','','','" & Str(0) & "','" & Str(0) & "','','N');", cn, g_Tran)

        ' Only the credit line carries the budget link: cod_afe 'RES', num_afe and num_reg set to
        ' m_strNumeroRegistro, cod_pre set to the budget account, and deb_pre set to the amount.
        ' m_strNumeroRegistro must therefore be loaded before this call.
        SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & CStr(intIdeCausacion) & "','" & f_strSql(strCodigoTercero) & "','" & CStr(intItem) & "','" & f_strSql(strCodigoCredito) & "','" & f_strSql(strNombreCredito) & "','" & f_strSql(strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo))) & "','" & Str(0) & "','" & Str(dblValorCausacion) & "','0','RES','" & f_strSql(m_strNumeroRegistro) & "','" & f_strSql(strCodigoPresupuesto) & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','" & f_strSql(m_strNumeroRegistro) & "','N');", cn, g_Tran)

        ds = SqlS.f_dsDataSet("SELECT * FROM CON_detalle_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
        If ds.Tables(0).Rows.Count > 0 Then intIdeDetalle = ds.Tables(0).Rows(0).Item("ide_det")
        dtCerrar(dtPresupuesto)
        dsCerrar(ds)
        Return intIdeDetalle
    End Function
#End Region
    ''' <summary>
    ''' Saves the run for the chosen section and period. For each active employee with a salary row
    ''' for g_intAño, it computes the amount and then, depending on the mode flags, creates headers,
    ''' checks the budget balance and writes details, all inside one transaction on cn. A failed
    ''' check shows a message and jumps to Saltar, which skips the final message. The return value
    ''' is never assigned, so the function returns False, and btnAceptar_Click ignores it.
    ''' </summary>
    Private Function Guardar_Liquidar_Nomina() As Boolean
        Dim strNumeroC, strNumeroD, strNumeroR As String
        Dim intIdeD, intIdeC, intIdeR, intIdeDetalleD, intIdeDetalleR, intIdeDetalleC As Integer
        Dim dblPresupuestoDisponible, dblSalarioBasico, dblNetoPagado, dblDesprendible, dblValorPrima As Double
        Dim dsDatos, dsDisponibilidad, dsRegistro, dsDoc As DataSet
        Dim dtVariablesPago, dtEmpleados, dtConfig, dtPrima As DataTable
        Dim intNumeroRegistros, intitem, intPosicion, intIdePla As Integer

        ' Documents are generated only when nom_generar_nomina already has rows for this section
        ' and period; otherwise control goes straight to the closing and final message.
        dtVariablesPago = SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
        If dtVariablesPago.Rows.Count > 0 Then
            'Guardar los documentos contables
            Cursor.Current = Cursors.WaitCursor
            'Generar disponibilidad presupuestal
            Dim strDescD As String = ""
            Dim strDesCausacion As String = ""

            Dim dtSeccion As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_nom_nomina_clase_seccion WHERE ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
            ' Class 1 sections get the bonus provision wording and any other class gets the
            ' pension wording. strDescD is the description passed to all three document types, and
            ' it stays empty when the section is missing from the view.
            If dtSeccion.Rows.Count > 0 Then
                If dtSeccion.Rows(0).Item("ide_clase_nomina") = 1 Then

                    strDescD = "PROVISION DE PRIMA DE SERVICIOS DE LA SECCIÓN DE " & cboSeccion.Text & " CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo)) & " AÑO " & g_intAño
                    strDesCausacion = "PAGO SUELDO DE NOMINA CORRESPONDIENTE AL MES DE "
                Else
                    ' Utilizamos la variable m_bytMesFinalPeriodo  para salvar el error que genera cuando se
                    'Utiliza la variable MONTH(cboMes) MONTH(cboPeriodo)
                    strDescD = "MESADA PENSIONAL CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo)) & " AÑO " & g_intAño
                    strDesCausacion = "PAGO MESADA PENSIONAL CORRESPONDIENTE AL MES DE "

                End If
            End If
            'obteniendo empleados activos
            dtEmpleados = SqlS.f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE (est_tercero ='1' OR est_tercero ='2') AND car_actual ='S' AND ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)

            ' The transaction starts after the read-only lookups above, which use g_strConexion;
            ' every write below passes g_Tran.
            g_Tran = cn.BeginTransaction
            For intI As Integer = 0 To dtEmpleados.Rows.Count - 1
                dtConfig = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE cod_ter ='" & f_strSql(dtEmpleados.Rows(intI).Item("cod_ter")) & "' AND " & "año_salario = " & g_intAño, g_strConexion)
                ' Employees without a salary row for the year are skipped without a message.
                If dtConfig.Rows.Count > 0 Then
                    '*************Disponibilidad Presupuestal************
                    dblSalarioBasico = Format(((dtEmpleados.Rows(intI).Item("sal_basico") / m_intDiasPeriodo) * dtConfig.Rows(0).Item("dia_trabajados")) / "24", "N0")
                    dblNetoPagado = 0.0
                    dblPresupuestoDisponible = 0.0
                    dblDesprendible = 0.0
                    intPosicion = 0
                    Dim strCampo As String = ""


                    ' The year's bonus configuration supplies the accrual accounts; if it is
                    ' missing, a message is shown and the run jumps to Saltar.
                    dtPrima = SqlS.f_dtDataTable("SELECT * FROM nom_aporte_primaservicios WHERE año_aporte_primaservicios = " & g_intAño, g_strConexion)
                    If dtPrima.Rows.Count = 0 Then
                        MsgBox("No se encuentra la configuracion para primas")
                        GoTo Saltar
                    End If
                    ' The header amount covers this employee only, so each employee gets separate
                    ' documents.
                    If g_blnGenerarDisponibilidad = True Then
                        intIdeD = f_intGuardar_Encabezado_Disponibilidad(dtEmpleados.Rows(intI).Item("cod_ter"), dblSalarioBasico, strDescD)
                        ' Marking gen_disponibilidad 'S' together with the number is what
                        ' btnBuscar_Click checks to refuse a second run, and what commitment mode
                        ' reads back below.
                        SqlS.f_intSQL("UPDATE nom_generar_nomina SET gen_disponibilidad ='S', num_disponibilidad ='" & f_strSql(m_strNumeroDisponibilidad) & "' " & "WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND " & "ide_periodo ='" & ItemData(cboPeriodo) & "' AND " & "ide_tercero_cargo ='" & f_strSql(dtEmpleados.Rows(intI).Item("ide_tercero_cargo")) & "'", cn, g_Tran)

                    End If
                    If g_blnGenerarRegistro = True Then
                        'validando la existencia de la disponibilidad
                        dsDatos = SqlS.f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & f_strSql(dtEmpleados.Rows(intI).Item("ide_tercero_cargo")) & "' AND " & _
                                                   "ide_seccion ='" & ItemData(cboSeccion) & "' AND " & "ide_periodo ='" & ItemData(cboPeriodo) & "'", "t", cn, g_Tran)
                        ' Loads the availability number saved by an earlier availability run for
                        ' this employee; if no row is found, the number from the previous employee
                        ' stays in place.
                        If dsDatos.Tables(0).Rows.Count > 0 Then m_strNumeroDisponibilidad = dsDatos.Tables(0).Rows(0).Item("num_disponibilidad")
                        If m_strNumeroDisponibilidad = "" Then
                            MsgBox("No se ha generado la disponibilidad presupuestal para elaborar el registro presupuestal", MsgBoxStyle.Information, g_strApp)
                            SqlS.DeshacerTransaccion(g_Tran)
                            GoTo Saltar
                        End If
                        dsDatos = SqlS.f_dsDataSet("SELECT * FROM pre_encabezado_movimiento WHERE cod_tmp ='DIS' AND num_enc ='" & f_strSql(m_strNumeroDisponibilidad) & "'", "t", cn, g_Tran)
                        ' The commitment date in mskFechaNomina may not be earlier than the
                        ' availability date; Rows(0) assumes the availability header exists.
                        If CDate(dsDatos.Tables(0).Rows(0).Item("fec_enc")) > CDate(mskFechaNomina.Text) Then
                            MsgBox("La fecha del registro presupuestal no debe ser menor a la fecha de la disponibilidad presupuestal.", MsgBoxStyle.Information, g_strApp)
                            SqlS.DeshacerTransaccion(g_Tran)
                            GoTo Saltar
                        End If
                        intIdeR = f_intGuardar_Encabezado_Registro(dtEmpleados.Rows(intI).Item("cod_ter"), dblSalarioBasico, strDescD)
                        SqlS.f_intSQL("UPDATE nom_generar_nomina SET gen_registro ='S', num_registro ='" & f_strSql(m_strNumeroRegistro) & "' " & _
                                       "WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND " & "ide_periodo ='" & ItemData(cboPeriodo) & "' AND " & "ide_tercero_cargo ='" & f_strSql(dtEmpleados.Rows(intI).Item("ide_tercero_cargo")) & "'", cn, g_Tran)
                    End If
                    If g_blnGenerarCausacion Then
                        dsDatos = SqlS.f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & f_strSql(dtEmpleados.Rows(intI).Item("ide_tercero_cargo")) & "' AND " & "ide_seccion ='" & ItemData(cboSeccion) & "' AND " & "ide_periodo ='" & ItemData(cboPeriodo) & "'", "t", cn, g_Tran)
                        SqlS.DeshacerTransaccion(g_Tran)
                        ' Accrual headers also use strDescD, with one header per employee.
                        intIdeC = f_intGuardar_Encabezado_Causacion(dtEmpleados.Rows(intI).Item("cod_ter"), strDescD)

                        ' Closing the period for the bonus removes it from the period lists, which
                        ' require per_cerrado_primaservicios 'N', and makes btnBuscar_Click refuse
                        ' accrual mode for it. The row is matched by month name and start date,
                        ' not by ide_periodo.
                        SqlS.f_intSQL("UPDATE nom_periodo_liquidacion_pago SET per_cerrado_primaservicios ='S' " & "WHERE mes_periodo ='" & f_strSql(m_strNombreMes) & "' AND per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & "'", cn, g_Tran)
                    End If

                    '***********************PROGAMANDO RUBROS PRESUPUESTAL GASTOS*************************
                    If g_blnGenerarDisponibilidad Then
                        ' The balance is taken before this employee's detail is inserted, but it
                        ' includes details of earlier employees in the same transaction.
                        dblPresupuestoDisponible = f_dblSaldo_Disponible(dtConfig.Rows(0).Item("cod_cuenta_presupuesto"))
                        ' For example, 80,000 available against an amount of 100,000 gives
                        ' -20,000: the transaction is rolled back and the whole run stops, not
                        ' only this employee.
                        If dblPresupuestoDisponible - dblSalarioBasico < 0.0 Then
                            MsgBox("El rubro presupuestal " & dtConfig.Rows(0).Item("cod_cuenta_presupuesto") & dtConfig.Rows(0).Item("nom_cuenta_presupuesto") & ", se queda con saldo en rojo, " & "no puede continuar.", MsgBoxStyle.Information, g_strApp)
                            SqlS.DeshacerTransaccion(g_Tran)
                            GoTo Saltar
                        End If
                        ' A zero amount leaves the header without a detail line; the detail item
                        ' is always 1.
                        If dblSalarioBasico > 0.0 Then intIdeDetalleD = f_intGuardar_Detalle_Disponibilidad(intIdeD, dtConfig.Rows(0).Item("cod_cuenta_presupuesto"), dtConfig.Rows(0).Item("nom_cuenta_presupuesto"), 1, dblSalarioBasico)

                    End If
                    '*********************REGISTRO PRESUPUESTAL GASTOS**************
                    If g_blnGenerarRegistro = True Then
                        ' Finds the availability line by number, account and a debit exactly equal
                        ' to the amount, which is a whole number after the N0 rounding; when
                        ' nothing matches, intIdeDetalleD keeps its previous value.
                        dsRegistro = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND " & "num_enc ='" & f_strSql(m_strNumeroDisponibilidad) & "' AND " & "cod_cue ='" & f_strSql(dtConfig.Rows(0).Item("cod_cuenta_presupuesto")) & "' AND " & "deb_det =" & dblSalarioBasico, "t", cn, g_Tran)
                        If dsRegistro.Tables(0).Rows.Count > 0 Then intIdeDetalleD = dsRegistro.Tables(0).Rows(0).Item("ide_det")
                        If dblSalarioBasico > 0.0 Then intIdeDetalleR = f_intGuardar_Detalle_Registro(intIdeR, dtConfig.Rows(0).Item("cod_cuenta_presupuesto"), dtConfig.Rows(0).Item("nom_cuenta_presupuesto"), intIdeDetalleD, dblSalarioBasico)
                    End If
                    If g_blnGenerarCausacion Then
                        ' The debit and credit accounts come from the year's bonus configuration,
                        ' not from the employee's salary row. The item passed is the commitment
                        ' line's ide_det from this iteration, or the previous value when no
                        ' commitment line was made.
                        intIdeDetalleC = f_IntGuardar_Detalle_Causacion(intIdeC, dtPrima.Rows(0).Item("cod_cuenta_debito_causacion"), dtPrima.Rows(0).Item("nom_cuenta_debito_causacion"), dtPrima.Rows(0).Item("cod_cuenta_credito_causacion"), dtPrima.Rows(0).Item("nom_cuenta_credito_causacion"), dtPrima.Rows(0).Item("cod_cuenta_presupuesto"), intIdeDetalleR, dblSalarioBasico, strDescD)
                    End If
                End If
            Next
            ' Sums the detail lines of intIdeC, which is the accrual header of the last processed
            ' employee, and writes the totals into that header; vlr_doc takes the debit total.
            dsDoc = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM con_detalle_movimiento WHERE id_enc ='" & intIdeC & "'", "c", cn, g_Tran)
            SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(dsDoc.Tables(0).Rows(0).Item("debito")) & "', cre_enc ='" & Str(dsDoc.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(dsDoc.Tables(0).Rows(0).Item("debito")) & "' WHERE id_enc ='" & intIdeC & "'", cn, g_Tran)
            dsCerrar(dsDoc)
            dtCerrar(dtConfig)
        End If
        dtCerrar(dtEmpleados)
        dtCerrar(dtPrima)
        ' This message appears after a normal finish, and also when nom_generar_nomina had no rows
        ' for the selection.
        MsgBox(" Se ha generado la PROVISION para la sección " & cboSeccion.Text & " para el periodo " & cboPeriodo.Text & " por lo tanto se generaron los docuemntos contables", MsgBoxStyle.Information, g_strApp)
Saltar:
    End Function
#End Region
#Region "Botones de operación"
    '*****************************************************************************
    'Leyenda: Boton q permite guardar datos y liquidar pagos
    '*****************************************************************************
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim dsDatos As DataTable

        ' With On Error, any runtime error jumps to ErrorHandler; the label is also reached on the
        ' normal path after saving, because nothing exits before it.
        On Error GoTo ErrorHandler
        Cursor.Current = Cursors.WaitCursor

        ' Checks a date window on the configuracion table: VerificarCampos is called, c2 is set to
        ' the final date, and any configuracion row whose c2 is earlier than the payroll date
        ' stops the save with a critical message.
        Dim ef As New Expiracion
        With ef
            .FechaInicio = "20110601"
            .FechaFinal = "20211210"
            .Tabla = "configuracion"
            VerificarCampos("configuracion", .FechaInicio, .FechaFinal)
                SqlS.f_intSQL("UPDATE configuracion SET c2 ='" & .FechaFinal & "'", cn, g_Tran)

                dsDatos = SqlS.f_dtDataTable("SELECT * FROM configuracion WHERE c2 <'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'", g_strConexion)
                If dsDatos.Rows.Count > 0 Then MsgBox("¡Error crítico de la aplicación!!!.  Consulte con su proveedor. Módulo de Nómina") : Exit Sub
        End With

        ' Saving requires a previous search; with an empty grid, focus moves to btnBuscar instead.
        If Me.dgvNomina.RowCount = 0 Then
            MsgBox("Debe buscar la nómina para guardar los datos.'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            btnBuscar.Focus()
        Else
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Application.Info.ProductName) = MsgBoxResult.No Then
                Exit Sub
            Else
                ' Me.Close raises frm_FormClosed, which clears the mode flags and disposes the
                ' form.
                Call Guardar_Liquidar_Nomina()
                Me.Close()
            End If
        End If

ErrorHandler:
        Dim S As String = ""
        ' The rollback happens only when f_blnError returns True, with the message in S; dsDatos
        ' is closed on every path that reaches this point.
        If f_blnError(S) Then SqlS.DeshacerTransaccion(g_Tran)

        dtCerrar(dsDatos)
    End Sub
#End Region
#Region "Formulario"

    ''' <summary>
    ''' Fills sections and months before the form is shown; periods are filled later by the Shown
    ''' handler.
    ''' </summary>
    Public Sub New()


        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Llenar_Seccion()
        ' Months with cod_mes 1 to 12 are ordered by code, so list index = month − 1.
        SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion, -1)
        ' Selects the current month: in May, Month(Now) is 5, so the index is 4.
        cboMes.SelectedIndex = Microsoft.VisualBasic.DateAndTime.Month(Now) - 1
    End Sub

    ''' <summary>
    ''' Each section entry pairs nom_seccion as text with ide_seccion as value, and the SQL filters
    ''' read that value through ItemData(cboSeccion). Errors go to f_blnError, whose label is also
    ''' reached on the normal path.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo ErrorHandler
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
        For I As Integer = 0 To dt.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dt.Rows(I).Item("nom_seccion"), dt.Rows(I).Item("ide_seccion")))
        Next
ErrorHandler:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Clearing first keeps the periods of a previously chosen section from staying in the
        ' list.
        cboPeriodo.Items.Clear()
        If cboSeccion.SelectedIndex <> -1 Then
            ' Only periods already closed for payroll but still open for the bonus are offered.
            Dim dtPeriodos As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND per_cerrado = 'S'  AND per_cerrado_primaservicios ='N'", g_strConexion)
            If dtPeriodos.Rows.Count > 0 Then
                ' The first period returned preloads the period fields, so descriptions and month
                ' filters have values before a period is picked; picking a period overwrites them.
                m_bytMesFinalPeriodo = Microsoft.VisualBasic.DateAndTime.Month(CDate(dtPeriodos.Rows(0).Item("per_hasta")))
                m_strNombreMes = dtPeriodos.Rows(0).Item("mes_periodo")
                m_dtmFechaInicio = CDate(dtPeriodos.Rows(0).Item("per_desde"))
                m_dtmFechaFin = CDate(dtPeriodos.Rows(0).Item("per_hasta"))
            End If

            For L As Integer = 0 To dtPeriodos.Rows.Count - 1
                ' The text shows both dates as dd - MMM - yyyy, and the value is ide_periodo.
                cboPeriodo.Items.Add(New ItemData(Format(dtPeriodos.Rows(L).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtPeriodos.Rows(L).Item("per_hasta"), "dd - MMM - yyyy"), dtPeriodos.Rows(L).Item("ide_periodo")))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Builds mskFechaNomina as dd/MM/yyyy from the day box, the chosen month and txtAño. Days
    ''' above 31 are cut to the month's last day, with February taken as 28: day 35 in month 4
    ''' becomes 30, and day 5 in month 3 gives 05/03/ followed by the year.
    ''' </summary>
    Private Sub txtDia_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDia.Leave
        Dim strMes As String
        ' Pads the day to two digits: "5" becomes "05".
        txtDia.Text = txtDia.Text.PadLeft(2, "0")
        ' Pads the month the same way: code 3 becomes "03" and 11 stays "11".
        If CDbl(ItemData(cboMes)) < 10 Then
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
    ''' Repeats the date assembly of txtDia_Leave, so the date is refreshed whichever of the two
    ''' controls the user leaves last.
    ''' </summary>
    Private Sub cboMes_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMes.Leave
        Dim strMes As String
        txtDia.Text = txtDia.Text.PadLeft(2, "0")
        If CDbl(ItemData(cboMes)) < 10 Then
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
    ''' Loads the chosen period and derives the proration divisor, the month and year shown, and the
    ''' fields used when saving. Rows(0) assumes the period exists.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        Dim dtPeriodos As DataTable

        dtPeriodos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)
        ' Inclusive day count: the 1st to the 15th gives 14 + 1 = 15, which the next line raises
        ' to 30, while the 1st to the 31st gives 31 and stays 31.
        m_intDiasPeriodo = DateDiff(DateInterval.Day, CDate(dtPeriodos.Rows(0).Item("per_desde")), CDate(dtPeriodos.Rows(0).Item("per_hasta"))) + 1
        If m_intDiasPeriodo < 30 Then m_intDiasPeriodo = 30
        m_bytMesFinalPeriodo = Month(CDate(dtPeriodos.Rows(0).Item("per_hasta")))
        txtMes.Text = UCase(MonthName(Month(CDate(dtPeriodos.Rows(0).Item("per_hasta"))), False))
        txtAño.Text = Year(CDate(dtPeriodos.Rows(0).Item("per_hasta")))

        m_bytMesFinalPeriodo = Month(CDate(dtPeriodos.Rows(0).Item("per_hasta")))
        m_strNombreMes = dtPeriodos.Rows(0).Item("mes_periodo")
        m_dtmFechaInicio = CDate(dtPeriodos.Rows(0).Item("per_desde"))
        m_dtmFechaFin = CDate(dtPeriodos.Rows(0).Item("per_hasta"))

        dtCerrar(dtPeriodos)
        dtCerrar(dtPeriodos)
        txtDia.Focus()
    End Sub
    ''' <summary>
    ''' Adds one grid column for each novelty that has entries in the period, grouped by id and
    ''' name, plus fixed columns for earned total, net and bonus. Columns are named prefix_id, and
    ''' Asignar_Nomina_Grilla and Totalizar_Nomina address cells by the same names, so a prefix
    ''' change must be made in all three.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla(ByVal dgv As DataGridView)
        Dim dt As DataTable
        Dim L As Integer
        Dim strNombreColumna As String

        'Encabezozados para los retroactivos
        dt = SqlS.f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)
        For L = 0 To dt.Rows.Count - 1
            With dgv
                strNombreColumna = "retroactivo_" & dt.Rows(L).Item("ide_retroactivo")
                ' The header text is the lower-cased novelty name; amount columns are
                ' right-aligned with N0 format.
                .Columns.Add(strNombreColumna, dt.Rows(L).Item("nom_retroactivo").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0"
            End With
        Next
        'Encabezozados para los incentivos
        dt = SqlS.f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_incentivo, nom_incentivo", g_strConexion)
        For L = 0 To dt.Rows.Count - 1
            With dgv
                strNombreColumna = "incentivo_" & dt.Rows(L).Item("ide_incentivo")
                .Columns.Add(strNombreColumna, dt.Rows(L).Item("nom_incentivo").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0"
            End With
        Next
        'Encabezados para los auxilios
        dt = SqlS.f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_auxilio, nom_auxilio", g_strConexion)
        For L = 0 To dt.Rows.Count - 1
            With dgv
                strNombreColumna = "auxilio_" & dt.Rows(L).Item("ide_auxilio")
                .Columns.Add(strNombreColumna, dt.Rows(L).Item("nom_auxilio").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0"
            End With
        Next
        'primas a pagar
        dt = SqlS.f_dtDataTable("SELECT ide_aporte_primaservicios, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_aporte_primaservicios, nom_aporte_primaservicios", g_strConexion)
        For L = 0 To dt.Rows.Count - 1
            With dgv
                strNombreColumna = "primas_" & dt.Rows(L).Item("ide_aporte_primaservicios")
                .Columns.Add(strNombreColumna, dt.Rows(L).Item("nom_aporte_primaservicios").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0"
            End With
        Next
        'Encabezados para las bonificaciones
        dt = SqlS.f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)
        For L = 0 To dt.Rows.Count - 1
            With dgv
                strNombreColumna = "bonificacion_" & dt.Rows(L).Item("ide_bonificacion")
                .Columns.Add(strNombreColumna, dt.Rows(L).Item("nom_bonificacion").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0"
            End With
        Next
        'Encabezado para el devengado
        dgv.Columns.Add("val_devengado", "Salario Devengado")
        dgv.Columns("val_devengado").Width = 130
        dgv.Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("val_devengado").DefaultCellStyle.Format = "N0"
        'Encabezozados para las horas extras
        dt = SqlS.f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_horasextras, nom_horasextras", g_strConexion)
        For L = 0 To dt.Rows.Count - 1
            With dgv
                strNombreColumna = "horasextras_" & dt.Rows(L).Item("ide_horasextras")
                .Columns.Add(strNombreColumna, dt.Rows(L).Item("nom_horasextras").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0"
            End With
        Next
        'Encabezado para el devengado
        dgv.Columns.Add("val_devengado", "Salario Devengado")
        dgv.Columns("val_devengado").Width = 130
        dgv.Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("val_devengado").DefaultCellStyle.Format = "N0"

        'Encabezados para las deducciones
        dt = SqlS.f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_deduccion, nom_deduccion", g_strConexion)
        For L = 0 To dt.Rows.Count - 1
            With dgv
                strNombreColumna = "deduccion_" & dt.Rows(L).Item("ide_deduccion")
                .Columns.Add(strNombreColumna, dt.Rows(L).Item("nom_deduccion").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0"
            End With
        Next


        'Encabezados para los descuentos
        dt = SqlS.f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_descuento, nom_descuento", g_strConexion)
        For L = 0 To dt.Rows.Count - 1
            With dgv
                strNombreColumna = "descuento_" & dt.Rows(L).Item("ide_descuento")
                .Columns.Add(strNombreColumna, dt.Rows(L).Item("nom_descuento").ToString.ToLower)
                .Columns(strNombreColumna).Width = 130
                .Columns(strNombreColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombreColumna).DefaultCellStyle.Format = "N0"
            End With
        Next
        'Encabezado para el neto a pagar de devengado
        dgv.Columns.Add("net_pagado", "Neto Pagado")
        dgv.Columns("net_pagado").Width = 120
        dgv.Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("net_pagado").DefaultCellStyle.Format = "N0"
        ' Holds each employee's bonus, computed in Asignar_Nomina_Grilla as the earned base
        ' divided by 24.
        dgv.Columns.Add("primaservicios", "primaservicios")
        dgv.Columns("primaservicios").Width = 120
        dgv.Columns("primaservicios").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("primaservicios").DefaultCellStyle.Format = "N0"


        'Ciere de tablas
        dtCerrar(dt)
    End Sub


    ''' <summary>
    ''' Fills one row for each active employee with a salary for g_intAño. The parameter
    ''' m_intDiasPeriodo hides the field of the same name, so the divisor here is the value passed
    ''' by btnBuscar_Click, which is 30. Earnings are added to val_devengado, while deductions and
    ''' discounts add to a running sum that is subtracted for net_pagado.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla(ByVal dgv As DataGridView, ByVal m_intDiasPeriodo As Integer)
        Dim dblNetoPagado, dblSalarioBasico As Double
        Dim drFila As DataGridViewRow
        Dim dtVariablesPago, dtConfig, dtEmpleados As DataTable
        Dim L, J, M, N, O, P, Q, R As Integer
        Dim strNombreColumna As String

        'Buscando0 variables de pago para cada empleado de la sección
        dtEmpleados = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_seccion ='" & ItemData(cboSeccion, cboSeccion.SelectedIndex) & "' AND año_salario ='" & g_intAño & "' AND car_actual ='S' AND (est_tercero = '1' OR est_tercero ='2') ORDER BY nom_ter", g_strConexion)
        For I As Integer = 0 To dtEmpleados.Rows.Count - 1
            dgv.Rows.Add()
            dblNetoPagado = 0.0
            drFila = dgv.Rows(dgv.RowCount - 1)
            drFila.Cells("cod_ter").Value = dtEmpleados.Rows(I).Item("cod_ter")
            drFila.Cells("nit_ter").Value = dtEmpleados.Rows(I).Item("nit_ter")
            drFila.Cells("nom_ter").Value = dtEmpleados.Rows(I).Item("nom_ter")
            drFila.Cells("val_salario").Value = dtEmpleados.Rows(I).Item("val_salario")
            drFila.Cells("dia_trabajados").Value = dtEmpleados.Rows(I).Item("dia_trabajados")
            ' Earned base = salary / days × worked days: a salary of 1,200,000 with 30 days and 15
            ' worked gives 600,000. bas_devengado keeps this base, and val_devengado starts from
            ' it and grows.
            drFila.Cells("bas_devengado").Value = (f_Val(drFila.Cells("val_salario").Value) / m_intDiasPeriodo) * f_Val(drFila.Cells("dia_trabajados").Value)
            drFila.Cells("val_devengado").Value = (f_Val(drFila.Cells("val_salario").Value) / m_intDiasPeriodo) * f_Val(drFila.Cells("dia_trabajados").Value)


            'Buscando0 variables de pago para los retroactivos
            dtVariablesPago = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & f_strSql(dtEmpleados.Rows(I).Item("cod_ter")) & "'", g_strConexion)
            For M = 0 To dtVariablesPago.Rows.Count - 1
                strNombreColumna = "retroactivo_" & dtVariablesPago.Rows(M).Item("ide_retroactivo")
                ' Each novelty is prorated like the salary and rounded with N0: a 300,000
                ' retroactive payment with 15 of 30 days gives 150,000, which is added to
                ' val_devengado.
                drFila.Cells(strNombreColumna).Value = Format((f_Val(dtVariablesPago.Rows(M).Item("val_novedad_retroactivo")) / m_intDiasPeriodo) * f_Val(drFila.Cells("dia_trabajados").Value), "N0")
                drFila.Cells("val_devengado").Value = f_Val(drFila.Cells("val_devengado").Value) + f_Val(drFila.Cells(strNombreColumna).Value)
            Next
            'Buscando0 variables de pago para los incentivos
            dtVariablesPago = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & f_strSql(dtEmpleados.Rows(I).Item("cod_ter")) & "'", g_strConexion)
            For N = 0 To dtVariablesPago.Rows.Count - 1
                strNombreColumna = "incentivo_" & dtVariablesPago.Rows(N).Item("ide_incentivo")
                drFila.Cells(strNombreColumna).Value = Format((f_Val(dtVariablesPago.Rows(N).Item("val_novedad_incentivo")) / m_intDiasPeriodo) * f_Val(drFila.Cells("dia_trabajados").Value), "N0")
                drFila.Cells("val_devengado").Value = f_Val(drFila.Cells("val_devengado").Value) + f_Val(drFila.Cells(strNombreColumna).Value)
            Next

            'Buscando0 variables de pago para los auxilios
            dtVariablesPago = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & f_strSql(dtEmpleados.Rows(I).Item("cod_ter")) & "'", g_strConexion)
            For O = 0 To dtVariablesPago.Rows.Count - 1
                strNombreColumna = "auxilio_" & dtVariablesPago.Rows(O).Item("ide_auxilio")
                drFila.Cells(strNombreColumna).Value = Format((f_Val(dtVariablesPago.Rows(O).Item("val_novedad_auxilio")) / m_intDiasPeriodo) * f_Val(drFila.Cells("dia_trabajados").Value), "N0")
                drFila.Cells("val_devengado").Value = f_Val(drFila.Cells("val_devengado").Value) + f_Val(drFila.Cells(strNombreColumna).Value)
            Next

            'Buscando0 variables de pago para las bonificaciones
            dtVariablesPago = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & f_strSql(dtEmpleados.Rows(I).Item("cod_ter")) & "'", g_strConexion)
            For T As Integer = 0 To dtVariablesPago.Rows.Count - 1
                strNombreColumna = "bonificacion_" & dtVariablesPago.Rows(T).Item("ide_bonificacion")
                drFila.Cells(strNombreColumna).Value = Format(f_Val((dtVariablesPago.Rows(T).Item("val_novedad_bonificacion") / m_intDiasPeriodo) * f_Val(drFila.Cells("dia_trabajados").Value)), "N0")
                drFila.Cells("val_devengado").Value = f_Val(drFila.Cells("val_devengado").Value) + f_Val(drFila.Cells(strNombreColumna).Value)
            Next

            'Buscando0 variables de pago para las horas extras
            dtVariablesPago = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & f_strSql(dtEmpleados.Rows(I).Item("cod_ter")) & "'", g_strConexion)
            For P = 0 To dtVariablesPago.Rows.Count - 1
                strNombreColumna = "horasextras_" & dtVariablesPago.Rows(P).Item("ide_horasextras")
                drFila.Cells(strNombreColumna).Value = Format(f_Val((dtVariablesPago.Rows(P).Item("val_novedad_horasextras") / m_intDiasPeriodo) * f_Val(drFila.Cells("dia_trabajados").Value)), "N0")
                drFila.Cells("val_devengado").Value = f_Val(drFila.Cells("val_devengado").Value) + f_Val(drFila.Cells(strNombreColumna).Value)
            Next

            'Buscando0 variables de pago para las primas
            dtVariablesPago = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & f_strSql(dtEmpleados.Rows(I).Item("cod_ter")) & "'", g_strConexion)
            For Q = 0 To dtVariablesPago.Rows.Count - 1
                strNombreColumna = "primas_" & dtVariablesPago.Rows(Q).Item("ide_primas")
                drFila.Cells(strNombreColumna).Value = Format(f_Val((dtVariablesPago.Rows(Q).Item("val_novedad_primas") / m_intDiasPeriodo) * f_Val(drFila.Cells("dia_trabajados").Value)), "N0")
                drFila.Cells("val_devengado").Value = f_Val(drFila.Cells("val_devengado").Value) + f_Val(drFila.Cells(strNombreColumna).Value)
            Next

            ' The total is formatted once, after all earnings are added, so its rounding happens
            ' here.
            drFila.Cells("val_devengado").Value = Format(drFila.Cells("val_devengado").Value, "N0")
            'Buscando0 variables de pago para las deducciones
            dtVariablesPago = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & f_strSql(dtEmpleados.Rows(I).Item("cod_ter")) & "'", g_strConexion)
            For R = 0 To dtVariablesPago.Rows.Count - 1
                strNombreColumna = "deduccion_" & dtVariablesPago.Rows(R).Item("ide_deduccion")
                drFila.Cells(strNombreColumna).Value = Format((f_Val(dtVariablesPago.Rows(R).Item("val_novedad_deduccion")) / m_intDiasPeriodo) * f_Val(drFila.Cells("dia_trabajados").Value), "N0")
                ' Deductions are prorated too, and their sum reduces the net.
                dblNetoPagado = dblNetoPagado + f_Val(drFila.Cells(strNombreColumna).Value)
            Next
            'Buscando0 variables de pago para los descuentos
            dtVariablesPago = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & f_strSql(dtEmpleados.Rows(I).Item("cod_ter")) & "'", g_strConexion)
            For S As Integer = 0 To dtVariablesPago.Rows.Count - 1
                strNombreColumna = "descuento_" & dtVariablesPago.Rows(S).Item("ide_descuento")
                ' Discounts are taken in full, not prorated: 10,000 reduces the net by 10,000
                ' whatever the days worked.
                drFila.Cells(strNombreColumna).Value = Format(f_Val(dtVariablesPago.Rows(S).Item("val_novedad_descuento")), "N0")
                dblNetoPagado = dblNetoPagado + f_Val(drFila.Cells(strNombreColumna).Value)
            Next
            ' Example: an earned total of 750,000, a prorated deduction of 30,000 and a discount
            ' of 10,000 give a net of 710,000.
            drFila.Cells("net_pagado").Value = Format(f_Val(drFila.Cells("val_devengado").Value) - dblNetoPagado, "N0")
            ' Bonus column = earned base / 24, so a base of 600,000 gives 25,000.
            drFila.Cells("primaservicios").Value = Format(f_Val(drFila.Cells("bas_devengado").Value) / "24", "N0")
            dtCerrar(dtVariablesPago)
            drFila = Nothing
        Next
        dtCerrar(dtEmpleados)
    End Sub
    ''' <summary>
    ''' Appends a totals row and fills it by summing rows 0 to RowCount − 2, that is, every row
    ''' above the new one, through f_dblCalcularTotal. It must run after Asignar_Nomina_Grilla and
    ''' only when rows exist, which btnBuscar_Click ensures.
    ''' </summary>
    Private Sub Totalizar_Nomina(ByVal dgv As DataGridView)
        Dim dt As DataTable
        Dim fuente As Font = New Font(dgv.Font.Name, dgv.Font.Size - 1, FontStyle.Bold)
        Dim drFila As DataGridViewRow

        dgv.Rows.Add()
        With dgv
            .Rows(dgv.RowCount - 1).Cells("val_salario").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_salario").Index, .RowCount - 2, .Columns("val_salario").Index)
            .Rows(dgv.RowCount - 1).Cells("bas_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("bas_devengado").Index, .RowCount - 2, .Columns("bas_devengado").Index)
            'Totalizando0 las columnas de variables variables

            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For I As Integer = 0 To dt.Rows.Count - 1
                Dim strNombreColumna = "retroactivo_" & dt.Rows(I).Item("ide_retroactivo")
                .Rows(dgv.RowCount - 1).Cells(strNombreColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strNombreColumna).Index, .RowCount - 2, .Columns(strNombreColumna).Index)
            Next
            ' Incentives are loaded through a parameterized SqlDataAdapter on g_strConexion
            ' instead of SqlS, giving the same kind of table.
            Dim daIncentivo As New SqlClient.SqlDataAdapter("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo = @ide_periodo", g_strConexion)
            daIncentivo.SelectCommand.Parameters.AddWithValue("@ide_periodo", ItemData(cboPeriodo))
            dt = New DataTable
            daIncentivo.Fill(dt)
            For I As Integer = 0 To dt.Rows.Count - 1
                Dim strNombreColumna = "incentivo_" & dt.Rows(I).Item("ide_incentivo")
                .Rows(dgv.RowCount - 1).Cells(strNombreColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strNombreColumna).Index, .RowCount - 2, .Columns(strNombreColumna).Index)
            Next
            'Totalizando0 variables de auxilios
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For I As Integer = 0 To dt.Rows.Count - 1
                Dim strNombreColumna = "auxilio_" & dt.Rows(I).Item("ide_auxilio")
                .Rows(dgv.RowCount - 1).Cells(strNombreColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strNombreColumna).Index, .RowCount - 2, .Columns(strNombreColumna).Index)
            Next
            'Totalizando0 variables de bonificaciones
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For I As Integer = 0 To dt.Rows.Count - 1
                Dim strNombreColumna = "bonificacion_" & dt.Rows(I).Item("ide_bonificacion")
                .Rows(dgv.RowCount - 1).Cells(strNombreColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strNombreColumna).Index, .RowCount - 2, .Columns(strNombreColumna).Index)
            Next
            'Totalizando0 variables de horas extras
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For I As Integer = 0 To dt.Rows.Count - 1
                Dim strNombreColumna = "horasextras_" & dt.Rows(I).Item("ide_horasextras")
                .Rows(dgv.RowCount - 1).Cells(strNombreColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strNombreColumna).Index, .RowCount - 2, .Columns(strNombreColumna).Index)
            Next
            'Totalizando0 variables de primas
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For I As Integer = 0 To dt.Rows.Count - 1
                Dim strNombreColumna = "primas_" & dt.Rows(I).Item("ide_primas")
                .Rows(dgv.RowCount - 1).Cells(strNombreColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strNombreColumna).Index, .RowCount - 2, .Columns(strNombreColumna).Index)
            Next
            'Totalizando0 variables de deducciones
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For I As Integer = 0 To dt.Rows.Count - 1
                Dim strNombreColumna = "deduccion_" & dt.Rows(I).Item("ide_deduccion")
                .Rows(dgv.RowCount - 1).Cells(strNombreColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strNombreColumna).Index, .RowCount - 2, .Columns(strNombreColumna).Index)
            Next
            'Totalizando0 variables de descuentos
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            For I As Integer = 0 To dt.Rows.Count - 1
                Dim strNombreColumna = "descuento_" & dt.Rows(I).Item("ide_descuento")
                .Rows(dgv.RowCount - 1).Cells(strNombreColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strNombreColumna).Index, .RowCount - 2, .Columns(strNombreColumna).Index)
            Next

            .Rows(dgv.RowCount - 1).Cells("val_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_devengado").Index, .RowCount - 2, .Columns("val_devengado").Index)
            .Rows(dgv.RowCount - 1).Cells("net_pagado").Value = f_dblCalcularTotal(dgv, 0, .Columns("net_pagado").Index, .RowCount - 2, .Columns("net_pagado").Index)

            ' The TOTAL label in the name column marks the row; the styling below gives it a beige
            ' background and a bold font one point smaller.
            .Rows(dgv.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"

        End With

        drFila = dgv.Rows(dgv.RowCount - 1)
        drFila.DefaultCellStyle.BackColor = Color.Beige
        drFila.DefaultCellStyle.Font = fuente
        drFila.DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        drFila = Nothing

    End Sub

    ''' <summary>
    ''' For each mode, blocks a repeat run (availability or commitment already flagged in
    ''' nom_generar_nomina, or the period already closed for the bonus) and a missing permission,
    ''' then rebuilds and fills the grid.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim dt, dtPeriodo As DataTable
        Dim intDias As Integer
        On Error GoTo ErrorHandler


        If g_blnGenerarDisponibilidad Then
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND gen_disponibilidad ='S'", g_strConexion)
            If dt.Rows.Count > 0 Then
                MsgBox("Los certificados de disponibilidad presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp) : Exit Sub
            End If
            If f_Permiso("Seleccionar", Variables.GENERAR_DISPONIBILIDAD, g_strConexion).PermisoSelect = False Then
                Exit Sub
            End If
        End If

        If g_blnGenerarRegistro = True Then
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND gen_registro ='S'", g_strConexion)
            If dt.Rows.Count > 0 Then
                MsgBox("Los certificados de registro presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp) : Exit Sub
            End If
            If f_Permiso("Seleccionar", Variables.GENERAR_REGISTRO, g_strConexion).PermisoSelect = False Then
                Exit Sub
            End If
        End If


        If g_blnGenerarCausacion Then
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion = '" & ItemData(cboSeccion) & "' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND per_cerrado_primaservicios ='S'", g_strConexion)
            If dt.Rows.Count > 0 Then
                MsgBox("Las PROVISIONes contables para esta sección y periodo de pago ya fueron generadas.", MsgBoxStyle.Information, g_strApp) : Exit Sub
            End If
            If f_Permiso("Seleccionar", Variables.GENERAR_CAUSACION, g_strConexion).PermisoSelect = False Then Exit Sub
        End If

        Call Crear_Estructura_Grilla(dgvNomina)

        ' Existing rows are cleared before refilling; the columns were appended by the call above.
        dgvNomina.RowCount = 0
        dtPeriodo = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)
        intDias = DateDiff(DateInterval.Day, CDate(dtPeriodo.Rows(0).Item("per_desde")), CDate(dtPeriodo.Rows(0).Item("per_hasta"))) + 1
        ' The divisor is forced to exactly 30 whatever the period length, so 31 days and 15 days
        ' both become 30.
        If intDias < 30 Or intDias > 30 Then intDias = 30
        Call Asignar_Nomina_Grilla(dgvNomina, intDias)

        If dgvNomina.RowCount <> 0 Then
            'Ejecuta el procedimiento que agrega filas para realizar los totales.
            Call Totalizar_Nomina(dgvNomina)
        End If


' Reached both on the normal path and after errors; f_blnError decides whether to exit.
ErrorHandler:
        Dim S As String = ""
        If f_blnError(S) Then Exit Sub
    End Sub

    ''' <summary>
    ''' Sets the button icons and picks the title from the first mode flag that is set, checked in
    ''' the order availability, commitment, accrual.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnBuscar.Image = My.Resources.Recursos.buscar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        If g_blnGenerarDisponibilidad = True Then
            Me.Text = "Generar disponibilidades presupuestales"
        ElseIf g_blnGenerarRegistro = True Then
            Me.Text = "Generar registros presupuestales"
        ElseIf g_blnGenerarCausacion = True Then
            Me.Text = "Generar causaciones contables"
        End If
ErrorHandler:
        Dim S As String = ""
        If f_blnError(S) Then Exit Sub
    End Sub

    ''' <summary>
    ''' Fills cboPeriodo with periods closed for payroll and open for the bonus, for all sections.
    ''' Consecutive rows with the same mes_periodo add one entry: ENERO, ENERO, FEBRERO give two
    ''' entries, but a month repeated after a different one is added again. Choosing a section later
    ''' clears and refills this list.
    ''' </summary>
    Private Sub frmGenerarprimaservicios_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim dtPeriodos As DataTable
        Dim L As Integer
        Dim strPeriodo As String = ""

        dtPeriodos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado_primaservicios ='N' AND per_cerrado ='S' ", g_strConexion)
        For L = 0 To dtPeriodos.Rows.Count - 1
            If strPeriodo <> dtPeriodos.Rows(L).Item("mes_periodo") Then
                ' The text is the two dates, an arrow and the month name; the value is
                ' ide_periodo.
                cboPeriodo.Items.Add(New ItemData(dtPeriodos.Rows(L).Item("per_desde") & " - " & dtPeriodos.Rows(L).Item("per_hasta") & " --> " & dtPeriodos.Rows(L).Item("mes_periodo"), dtPeriodos.Rows(L).Item("ide_periodo")))
                strPeriodo = dtPeriodos.Rows(L).Item("mes_periodo")
            End If
        Next
    End Sub
#End Region

    Private Sub cboPeriodo_TextChanged(sender As System.Object, e As System.EventArgs) Handles cboPeriodo.TextChanged

    End Sub

    ''' <summary>
    ''' Exports the grid, totals row included, to a semicolon-separated csv file through
    ''' mdlExportarArchivo; an empty grid only shows a message.
    ''' </summary>
    Private Sub btnExportar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        Cursor.Current = Cursors.WaitCursor
        If dgvNomina.RowCount > 0 Then
            mdlExportarArchivo.f_blnExportarArchivoPlano(dgvNomina, "", ";"c, True, True, True, Nothing, "csv", True, True)
        Else
            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)
        End If
    End Sub
End Class
