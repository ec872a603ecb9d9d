' Lists a section's active staff for a closed payroll period in a grid, with prorated salary,
' novelty columns, deductions, net pay and a vacation figure, and on save writes the vacation
' provision as budget and accounting documents. Three global flags choose the steps: DIS
' disponibilidad headers and lines, RES registro headers that cite the DIS number, and NOM
' causation entries with one debit and credit pair per person. cboSeccion and cboPeriodo supply
' ide_seccion and ide_periodo to most queries, and picking a period fills the month, day count and
' date fields that the save and the balance queries read. Document numbers come from counters in
' PRE_TIPO_MOVIMIENTO and CON_TIPO_MOVIMIENTO, and the save writes through g_Tran on cn.
' btnBuscar_Click has to fill the grid first, because btnAceptar_Click will not save from an empty
' grid.
Imports SySObjects
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmGenerarvacacionesNomina

    ''' <summary>
    ''' Month 1–12 of the period end. It is the cutoff in the balance queries and the month named in
    ''' descriptions.
    ''' </summary>
    Private m_bytMesFinalPeriodo As Byte
    Private m_intNomina As Integer
    ''' <summary>
    ''' Set in cboPeriodo_SelectedIndexChanged and read by Guardar_Liquidar_Nomina as the divisor of
    ''' the saved accrual; Asignar_Nomina_Grilla uses its own parameter instead. It stays 0 until a
    ''' period is picked, so a period has to be chosen before saving.
    ''' </summary>
    Private m_intDiasPeriodo As Integer
    ''' <summary>
    ''' mes_periodo of the chosen period. Together with m_dtmFechaInicio it selects the
    ''' nom_periodo_liquidacion_pago rows that causation mode marks as closed for vacations, so
    ''' every row sharing that month text and start date is closed together, whatever its section.
    ''' </summary>
    Private m_strNombreMes As String
    ''' <summary>
    ''' per_desde of the chosen period, written as yyyyMMdd in that closing update.
    ''' </summary>
    Private m_dtmFechaInicio As Date
    Private m_dtmFechaFin As Date

    ''' <summary>
    ''' The last document numbers generated are kept here because later steps refer back to them.
    ''' The registro header cites the disponibilidad number, and the causation credit line cites the
    ''' registro number.
    ''' </summary>
    Private m_strNumeroDisponibilidad As String
    Private m_strNumeroRegistro As String
    ''' <summary>
    ''' Set by f_intGuardar_Encabezado_Causacion to the NOM number it assigned; it is empty when
    ''' CON_TIPO_MOVIMIENTO has no NOM row.
    ''' </summary>
    Private m_strNumeroCausacion As String

    ''' <summary>
    ''' The signature fields are overwritten from the PRE_TIPO_MOVIMIENTO row each time a
    ''' disponibilidad or registro header is built, and then copied into that header.
    ''' </summary>
    Private m_strFirmaAprueba As String
    Private m_strCargoAprueba As String
    Private m_strFirmaRevisa As String
    Private m_strCargoRevisa As String
    Private m_strFirmaElabora As String
    Private m_strCargoElabora As String

    ''' <summary>
    ''' Clears the three global mode flags, so the next form opened starts with no step selected.
    ''' </summary>
    Private Sub frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        g_blnGenerarDisponibilidad = False
        g_blnGenerarRegistro = False
        g_blnGenerarCausacion = False

        Dispose()

    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a SQL string literal: a'b becomes a''b.
    ''' Nothing becomes an empty string.
    ''' </summary>
    Private Function f_strComillas(ByVal objValor As Object) As String
        Return Convert.ToString(objValor).Replace("'", "''")
    End Function


    ''' <summary>
    ''' Returns the budget account's available balance for g_intAño. Each movement type is summed
    ''' separately from view_pre_encabezado_detalle through cn and g_Tran, so lines already inserted
    ''' earlier in the current transaction are counted. Guardar_Liquidar_Nomina calls it after the
    ''' person's DIS header and before that person's DIS detail line, which is why the caller
    ''' subtracts the new amount itself. The result is rounded to two decimals.
    ''' </summary>
    Private Function f_dblSaldo_Disponible(ByVal strCodigoCuenta As String) As Double

        Dim dblDisponibleAnterior As Double = 0
        Dim dblAdicionAnterior As Double
        Dim dblReduccionAnterior As Double
        Dim dblCreditoAnterior As Double
        Dim dblContracreditoAnterior As Double
        Dim dblContractualAnterior As Double
        Dim dblDisponibleActual As Double
        Dim dblAdicionActual As Double
        Dim dblReduccionActual As Double
        Dim dblCreditoActual As Double
        Dim dblContracreditoActual As Double
        Dim dblContractualActual As Double
        Dim dblAdicion As Double
        Dim dblReduccion As Double
        Dim dblCredito As Double
        Dim dblContracredito As Double
        Dim dblContractual As Double

        Dim dblAplazado As Double
        Dim dblDesaplazado As Double
        Dim dblModificacion As Double

        Dim dblDSM As Double
        Dim dblBloqueo As Double
        Dim dblNivelacion As Double

        Dim dsAuxiliar As DataSet
        Dim strCampos() As String

        ' The account code is quoted once here, and every query below embeds the quoted form
        ' directly.
        strCodigoCuenta = f_strComillas(strCodigoCuenta)

        '01 AGREGAR VALOR PRESUPUESTADO
        dblDisponibleAnterior = SqlS.f_strCampo("presupuesto", "apr_ini", "cod_cue ='" & strCodigoCuenta & "' AND anno_pre ='" & g_intAño & "'", cn, g_Tran)

        ' DIS debits for the whole year go into dblAdicionAnterior, which the formula subtracts as
        ' amounts already taken by earlier disponibilidades.
        strCampos = {"SELECT SUM(deb_det) AS disponibilidad FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DIS' AND YEAR(fec_enc) ='" & g_intAño & "'"}
        dsAuxiliar = SqlS.f_dsDataSet(strCampos(0), "t", cn, g_Tran)
        ' A SUM over no matching rows is NULL; each total goes through pg.f_dblNulo before the
        ' arithmetic below.
        dblAdicionAnterior = pg.f_dblNulo(dsAuxiliar.Tables(0).Rows(0)("disponibilidad"))

        ' ADI, TRA, DPL and XDI only count movements up to the cutoff month of g_intAño. DIS, DSM,
        ' TRA credits and APL count the whole year.
        strCampos = {"SELECT SUM(deb_det) AS adicion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='ADI'"}
        dsAuxiliar = SqlS.f_dsDataSet(strCampos(0), "t", cn, g_Tran)
        ' The ADI total is held in dblReduccionAnterior, which the formula adds. Additions dated
        ' after the cutoff month are left out: with a cutoff of 3, an ADI in month 5 is not
        ' counted.
        dblReduccionAnterior = pg.f_dblNulo(dsAuxiliar.Tables(0).Rows(0)("adicion"))

        strCampos = {"SELECT SUM(cre_det) AS reduccion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DSM' AND YEAR(fec_enc) ='" & g_intAño & "'"}
        dsAuxiliar = SqlS.f_dsDataSet(strCampos(0), "t", cn, g_Tran)
        ' DSM credits for the whole year land in dblContracreditoAnterior and are subtracted.
        dblContracreditoAnterior = pg.f_dblNulo(dsAuxiliar.Tables(0).Rows(0)("reduccion"))

        strCampos = {"SELECT SUM(deb_det) AS credito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='TRA'"}
        dsAuxiliar = SqlS.f_dsDataSet(strCampos(0), "t", cn, g_Tran)
        ' TRA debits up to the cutoff month are added. With the next query, a transfer dated after
        ' the cutoff lowers the balance when it takes money out of this account but does not raise
        ' it when it brings money in: with a cutoff of 3, a TRA credit in month 6 counts and a TRA
        ' debit in month 6 does not.
        dblCreditoAnterior = pg.f_dblNulo(dsAuxiliar.Tables(0).Rows(0)("credito"))

        strCampos = {"SELECT SUM(cre_det) AS contracredito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='TRA' AND YEAR(fec_enc) ='" & g_intAño & "'"}
        dsAuxiliar = SqlS.f_dsDataSet(strCampos(0), "t", cn, g_Tran)
        ' TRA credits for the whole year go into dblContractualAnterior and are subtracted.
        dblContractualAnterior = pg.f_dblNulo(dsAuxiliar.Tables(0).Rows(0)("contracredito"))

        '07 APLAZAR PRESUPUESTO DE GASTOS
        strCampos = {"SELECT SUM(cre_det) AS val_aplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='APL' AND YEAR(fec_enc) ='" & g_intAño & "'"}
        dsAuxiliar = SqlS.f_dsDataSet(strCampos(0), "t", cn, g_Tran)
        ' APL credits for the whole year are subtracted as postponed budget.
        dblAplazado = pg.f_dblNulo(dsAuxiliar.Tables(0).Rows(0)("val_aplazamiento_gasto"))

        '08 DESAPLAZAR PRESUPUESTO DE GASTOS
        strCampos = {"SELECT SUM(deb_det) AS val_desaplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & m_bytMesFinalPeriodo & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='DPL'"}
        dsAuxiliar = SqlS.f_dsDataSet(strCampos(0), "t", cn, g_Tran)
        ' DPL debits up to the cutoff month are added back. Here the month is compared with a
        ' quoted value, which SQL Server converts to a number before comparing.
        dblDesaplazado = pg.f_dblNulo(dsAuxiliar.Tables(0).Rows(0)("val_desaplazamiento_gasto"))

        '09 MODIFICACIONES A DISPONIBILIDAD INICIAL
        strCampos = {"SELECT SUM(cre_det) AS val_modificacion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & cboMes.ItemData & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='XDI'"}
        dsAuxiliar = SqlS.f_dsDataSet(strCampos(0), "t", cn, g_Tran)
        ' XDI credits are added, with the cutoff taken from the month chosen in cboMes rather than
        ' from m_bytMesFinalPeriodo, so this one term follows the payroll date's month.
        dblModificacion = pg.f_dblNulo(dsAuxiliar.Tables(0).Rows(0)("val_modificacion"))

        ' Available balance is the initial appropriation, minus DIS debits, plus ADI debits, minus
        ' DSM credits, plus TRA debits, minus TRA credits, minus APL credits, plus DPL debits,
        ' plus XDI credits, rounded to 2 decimals. For example, 10,000,000 - 2,000,000 + 500,000 -
        ' 0 + 300,000 - 100,000 - 0 + 0 + 0 = 8,700,000.
        f_dblSaldo_Disponible = Math.Round((dblDisponibleAnterior - dblAdicionAnterior + dblReduccionAnterior - dblContracreditoAnterior + dblCreditoAnterior _
                                            - dblContractualAnterior - dblAplazado + dblDesaplazado _
                                            + dblModificacion), 2)

        pg.dsCerrar(dsAuxiliar)

    End Function


    Private Function f_intGuardar_Encabezado_Disponibilidad(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer

        Dim dsAuxiliar As DataSet
        Dim strNumeroDisponibilidad As String = ""

        ' The type row is read inside g_Tran, so a second call in the same run sees the counter
        ' already advanced by the first, e.g. 00000042 and then 00000043.
        dsAuxiliar = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp='DIS'", "t", cn, g_Tran)
        If dsAuxiliar.Tables(0).Rows.Count > 0 Then
            ' The next document number is the type's counter plus one, padded to 8 digits: 41
            ' becomes "00000042". The counter is written back only after the header insert, and
            ' both use g_Tran, so a rollback also undoes the counter.
            strNumeroDisponibilidad = (dsAuxiliar.Tables(0).Rows(0)("con_tmp") + 1).ToString.PadLeft(8, "0")
            m_strFirmaAprueba = dsAuxiliar.Tables(0).Rows(0)("firma_aprueba")
            m_strCargoAprueba = dsAuxiliar.Tables(0).Rows(0)("cargo_aprueba")
            m_strFirmaRevisa = dsAuxiliar.Tables(0).Rows(0)("firma_revisa")
            m_strCargoRevisa = dsAuxiliar.Tables(0).Rows(0)("cargo_revisa")
            m_strFirmaElabora = dsAuxiliar.Tables(0).Rows(0)("firma_elabora")
            m_strCargoElabora = dsAuxiliar.Tables(0).Rows(0)("cargo_elabora")
        End If
        ' When PRE_TIPO_MOVIMIENTO has no DIS row, the number is empty, that empty value is
        ' inserted and written back as the counter, and the signature fields keep the values from
        ' the previous header built on this form.
        m_strNumeroDisponibilidad = strNumeroDisponibilidad

        ' Both fec_enc and fec_afe take the payroll date from mskFechaNomina as yyyyMMdd, and
        ' CDate throws if the text is not a valid date. cod_afe and num_afe stay empty because a
        ' disponibilidad cites no earlier document. Str writes the amount with a period as decimal
        ' separator whatever the regional settings, with a leading space for non-negative values.
        SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento" & _
                        "(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora)" & _
                        " VALUES('" & _
                        strNumeroDisponibilidad & "','" & _
                        Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
                        "DIS','" & _
                        "" & "','" & _
                        Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
                        "" & "','" & _
                        f_strComillas(strCodigoTercero) & "','" & _
                        "" & "','" & _
                        "" & "','" & _
                        Replace(strDescripcion, "'", "''") & "','" & _
                        Str(dblValor) & "','" & _
                        Str(dblValor) & "','" & _
                        "" & "','" & _
                        "S','" & _
                        Replace(m_strFirmaAprueba, "'", "''") & "','" & _
                        Replace(m_strCargoAprueba, "'", "''") & "','" & _
                        Replace(m_strFirmaRevisa, "'", "''") & "','" & _
                        Replace(m_strCargoRevisa, "'", "''") & "','" & _
                        Replace(m_strFirmaElabora, "'", "''") & "','" & _
                        Replace(m_strCargoElabora, "'", "''") & "')" _
                        , cn, g_Tran)

        ' @@identity returns the last identity value produced on the connection, so it is read
        ' straight after the insert and before the counter update or any other insert.
        dsAuxiliar = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)

        ' When the identity query returns no row, the function returns 0, the Integer default.
        If dsAuxiliar.Tables(0).Rows.Count > 0 Then
            ' The identity value is narrowed to Integer by late binding.
            f_intGuardar_Encabezado_Disponibilidad = dsAuxiliar.Tables(0).Rows(0)("ide_encabezado")
        End If

        ' Stores the padded number back as the new counter, so the next DIS header gets the
        ' following number.
        SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroDisponibilidad & "' WHERE cod_tmp ='DIS'", cn, g_Tran)

    End Function


    ''' <summary>
    ''' Writes the single debit line of a DIS header, with credit 0, copying cod_equivalente of the
    ''' account for g_intAño from presupuesto, and returns the new line's identity.
    ''' Guardar_Liquidar_Nomina passes item 1 and the same amount it put on the header, so header
    ''' and line agree.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Disponibilidad(ByVal ideDisponibilidad As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer

        Dim dsAuxiliar As DataSet
        Dim dtEquivalente As DataTable

        ' This lookup runs on g_strConexion, outside g_Tran. The account must exist in presupuesto
        ' for g_intAño, because Rows(0) throws on an empty table.
        dtEquivalente = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strComillas(strCodigoCuenta) & "'", g_strConexion)

        ' Every value, numbers included, is sent inside quotes and left to the server to convert.
        ' The account code and the equivalence code are quoted here because they arrive unquoted.
        SqlS.f_intSQL("INSERT INTO pre_detalle_movimiento" & _
                        "(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det)" & _
                        " VALUES('" & _
                        ideDisponibilidad & "','" & _
                        intItem & "','" & _
                        f_strComillas(strCodigoCuenta) & "','" & _
                        f_strComillas(dtEquivalente.Rows(0)("cod_equivalente")) & "','" & _
                        Replace(strNombreCuenta, "'", "''") & "','" & _
                        Str(dblValorDisponibilidad) & "','" & _
                        Str(0) & "')" _
                        , cn, g_Tran)

        ' The identity is read right after this insert so it belongs to this line. The registro
        ' step later finds the line again by number, account and amount instead of using this
        ' value.
        dsAuxiliar = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)

        If dsAuxiliar.Tables(0).Rows.Count > 0 Then
            f_intGuardar_Detalle_Disponibilidad = dsAuxiliar.Tables(0).Rows(0)("ide_detalle")
        End If

        pg.dsCerrar(dsAuxiliar)
        pg.dtCerrar(dtEquivalente)

    End Function


    ''' <summary>
    ''' Writes one RES header that cites the current disponibilidad, with cod_afe DIS and num_afe
    ''' taken from m_strNumeroDisponibilidad. It returns the header identity, or 0 when none is read
    ''' back, sets m_strNumeroRegistro for the nom_generar_nomina stamp and the causation credit
    ''' line, and advances the RES counter in g_Tran.
    ''' </summary>
    Private Function f_intGuardar_Encabezado_Registro(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer

        Dim dsAuxiliar As DataSet
        Dim strNumeroRegistro As String = ""

        ' The RES type row is read in g_Tran, so consecutive headers of one run get consecutive
        ' numbers once each counter update has run.
        dsAuxiliar = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp ='RES'", "t", cn, g_Tran)

        If dsAuxiliar.Tables(0).Rows.Count > 0 Then
            ' Uses the same numbering as disponibilidad, with the RES counter: 41 becomes
            ' "00000042".
            strNumeroRegistro = (dsAuxiliar.Tables(0).Rows(0)("con_tmp") + 1).ToString.PadLeft(8, "0")
            m_strFirmaAprueba = dsAuxiliar.Tables(0).Rows(0)("firma_aprueba")
            m_strCargoAprueba = dsAuxiliar.Tables(0).Rows(0)("cargo_aprueba")
            m_strFirmaRevisa = dsAuxiliar.Tables(0).Rows(0)("firma_revisa")
            m_strCargoRevisa = dsAuxiliar.Tables(0).Rows(0)("cargo_revisa")
            m_strFirmaElabora = dsAuxiliar.Tables(0).Rows(0)("firma_elabora")
            m_strCargoElabora = dsAuxiliar.Tables(0).Rows(0)("cargo_elabora")
        End If
        ' Left empty when there is no RES type row; the causation credit line then cites an empty
        ' registro number.
        m_strNumeroRegistro = strNumeroRegistro

        ' num_afe points this registro at the last disponibilidad number. That number comes either
        ' from this run or from nom_generar_nomina, so a disponibilidad has to exist first.
        SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento" & _
                "(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora)" & _
                " VALUES('" & _
                strNumeroRegistro & "','" & _
                Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
                "RES" & "','" & _
                "DIS" & "','" & _
                Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
                f_strComillas(m_strNumeroDisponibilidad) & "','" & _
                f_strComillas(strCodigoTercero) & "','" & _
                "" & "','" & _
                "" & "','" & _
                Replace(strDescripcion, "'", "''") & "','" & _
                Str(dblValor) & "','" & _
                Str(dblValor) & "','" & _
                "" & "','" & _
                "S','" & _
                Replace(m_strFirmaAprueba, "'", "''") & "','" & _
                Replace(m_strCargoAprueba, "'", "''") & "','" & _
                Replace(m_strFirmaRevisa, "'", "''") & "','" & _
                Replace(m_strCargoRevisa, "'", "''") & "','" & _
                Replace(m_strFirmaElabora, "'", "''") & "','" & _
                Replace(m_strCargoElabora, "'", "''") & "')" _
                , cn, g_Tran)

        ' The identity is read before the counter update, for the same reason as in the DIS
        ' header.
        dsAuxiliar = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)

        If dsAuxiliar.Tables(0).Rows.Count > 0 Then
            f_intGuardar_Encabezado_Registro = dsAuxiliar.Tables(0).Rows(0)("ide_encabezado")
        End If

        ' Stores the padded number back as the new RES counter.
        SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroRegistro & "' WHERE cod_tmp ='RES'", cn, g_Tran)

    End Function


    ''' <summary>
    ''' intItem receives the id of the matching disponibilidad detail line, which ties each registro
    ''' line to the line it draws on.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Registro(ByVal intIdeRegistro As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer

        Dim dsAuxiliar As DataSet
        Dim dtEquivalente As DataTable


        ' Same rule: the budget account must exist in presupuesto for g_intAño, or Rows(0) throws.
        dtEquivalente = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strComillas(strCodigoCuenta) & "'", g_strConexion)

        ' Writes the registro's debit line: id_enc is the RES header, item carries the
        ' disponibilidad detail id, deb_det the full amount and cre_det 0. cod_equivalente is
        ' copied from presupuesto as for the DIS line.
        SqlS.f_intSQL("INSERT INTO pre_detalle_movimiento" & _
                        "(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det)" & _
                        " VALUES('" & _
                        intIdeRegistro & "','" & _
                        intItem & "','" & _
                        f_strComillas(strCodigoCuenta) & "','" & _
                        f_strComillas(dtEquivalente.Rows(0)("cod_equivalente")) & "','" & _
                        Replace(strNombreCuenta, "'", "''") & "','" & _
                        Str(dblValorDisponibilidad) & "','" & _
                        Str(0) & "')" _
                        , cn, g_Tran)

        ' Identity of this line; Guardar_Liquidar_Nomina passes it on as the item of the causation
        ' lines.
        dsAuxiliar = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)

        If dsAuxiliar.Tables(0).Rows.Count > 0 Then
            f_intGuardar_Detalle_Registro = dsAuxiliar.Tables(0).Rows(0)("ide_detalle")
        End If

        pg.dsCerrar(dsAuxiliar)
        pg.dtCerrar(dtEquivalente)

    End Function


    Private Function f_intGuardar_Encabezado_Causacion(ByVal strCodigoTercero As String, ByVal strDescripcion As String) As Integer

        Dim dsAuxiliar As DataSet
        Dim dsCodigoTercero As DataSet
        Dim strNumeroCausacion As String = ""
        Dim strCodigoTercero2 As String

        ' The NOM type row is read through g_Tran, so counter updates made earlier in the run are
        ' visible and each header gets the next number.
        dsAuxiliar = SqlS.f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='NOM'", "t", cn, g_Tran)
        If dsAuxiliar.Tables(0).Rows.Count > 0 Then
            ' Uses the same numbering with the NOM counter of CON_TIPO_MOVIMIENTO. If no NOM row
            ' exists, the number stays empty.
            strNumeroCausacion = (dsAuxiliar.Tables(0).Rows(0)("con_tmc") + 1).ToString.PadLeft(8, "0")
        End If

        m_strNumeroCausacion = strNumeroCausacion

        ' id_enc comes from SqlS.f_strMaximoMas1 on cn and g_Tran, so headers inserted earlier in
        ' this transaction count toward the maximum. fec_enc and fec_doc both get the payroll
        ' date, and num_doc, cod_ret and obs_enc are empty.
        SqlS.f_intSQL("INSERT INTO con_encabezado_movimiento" & _
        " (id_enc, num_enc, cod_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc)" & _
        " VALUES('" & _
        SqlS.f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" & _
        strNumeroCausacion & "','" & _
        "NOM" & "','" & _
        Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
        f_strComillas(strCodigoTercero) & "','" & _
        Replace(strDescripcion, "'", "''") & "','" & _
        "" & "','" & _
        Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & _
        "" & "','" & _
        "" & "')" _
        , cn, g_Tran)


        ' Stores the padded number back as the new NOM counter.
        SqlS.f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strNumeroCausacion & "' WHERE cod_tmc ='NOM'", cn, g_Tran)

        ' Reads the header back by type and number to get its id_enc, which the detail lines need.
        dsCodigoTercero = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO" & _
                                                " WHERE Cod_Tmc = 'NOM '" & _
                                                " AND Num_Enc ='" & strNumeroCausacion & "'", "t", cn, g_Tran)

        ' The filter compares with 'NOM ' including a trailing space; SQL Server ignores trailing
        ' blanks when comparing strings with =, so NOM headers still match.
        If dsCodigoTercero.Tables(0).Rows.Count > 0 Then
            f_intGuardar_Encabezado_Causacion = dsCodigoTercero.Tables(0).Rows(0)("id_enc")
        End If

        If dsCodigoTercero.Tables(0).Rows.Count > 0 Then
            strCodigoTercero2 = dsCodigoTercero.Tables(0).Rows(0)("cod_ter")
        End If

    End Function


    ''' <summary>
    ''' Writes one debit and one credit line for the same amount, so each causation entry is
    ''' balanced. The month name of the period end, in capitals, is appended to both line
    ''' descriptions.
    ''' </summary>
    Private Function f_IntGuardar_Detalle_Causacion(ByVal intIdeCausacion As Integer, ByVal strCodigoDebito As String, ByVal strNombreDebito As String, ByVal strCodigoCredito As String, ByVal strNombreCredito As String, ByVal strCodigoPresupuesto As String, ByVal intItem As Integer, ByVal dblValorCausacion As Double, ByVal strDescripcion As String) As Integer

        Dim dsCodigoTercero As DataSet
        Dim dtDetalleFinal As DataSet
        Dim strCodigoTercero As String
        Dim dtPresupuesto As DataTable

        ' cod_ter is taken from the causation header rather than from an argument, so both lines
        ' carry the tercero of the header they belong to.
        dsCodigoTercero = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO" & _
                                                " WHERE Cod_Tmc = 'NOM '" & _
                                                " AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)

        ' If the header is not found, strCodigoTercero stays Nothing and f_strComillas turns it
        ' into an empty string, so the lines are written with an empty tercero.
        If dsCodigoTercero.Tables(0).Rows.Count > 0 Then
            strCodigoTercero = dsCodigoTercero.Tables(0).Rows(0)("cod_ter")
        End If
        ' Every code is quoted once here and then used unquoted in both inserts below.
        strCodigoTercero = f_strComillas(strCodigoTercero)
        strCodigoDebito = f_strComillas(strCodigoDebito)
        strCodigoCredito = f_strComillas(strCodigoCredito)
        ' The quoted budget code goes only into the credit line's cod_pre. Beyond the amount, the
        ' credit line ties the entry to the budget: cod_afe RES, num_afe and num_reg the current
        ' registro number, and deb_pre the amount, while the debit line leaves those fields empty
        ' or zero. Both lines share intItem and a description ending in the period-end month name.
        strCodigoPresupuesto = f_strComillas(strCodigoPresupuesto)

        dtPresupuesto = SqlS.f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & strCodigoPresupuesto & "'", g_strConexion)
        ' Detalle Debito 
        SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & _
                SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & _
                intIdeCausacion & "','" & _
                strCodigoTercero & "','" & _
                intItem & "','" & _
                strCodigoDebito & "','" & _
                Replace(strNombreDebito, "'", "''") & "','" & _
                Replace(strDescripcion, "'", "''") & UCase(MonthName(m_bytMesFinalPeriodo)) & "','" & _
                Str(dblValorCausacion) & "','" & _
                Str(0) & "','" & _
                "0" & "','" & _
                "" & "','" & _
                "" & "','" & _
                "" & "','" & _
                Str(0) & "','" & _
                Str(0) & "','" & _
                "" & "','" & _
                "N');" _
                , cn, g_Tran)

        ' Detalle Crédito 
        SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & _
                SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & _
                intIdeCausacion & "','" & _
                strCodigoTercero & "','" & _
                intItem & "','" & _
                strCodigoCredito & "','" & _
                Replace(strNombreCredito, "'", "''") & "','" & _
                Replace(strDescripcion, "'", "''") & UCase(MonthName(m_bytMesFinalPeriodo)) & "','" & _
                Str(0) & "','" & _
                Str(dblValorCausacion) & "','" & _
                "0" & "','" & _
                "RES" & "','" & _
                f_strComillas(m_strNumeroRegistro) & "','" & _
                strCodigoPresupuesto & "','" & _
                Str(dblValorCausacion) & "','" & _
                Str(0) & "','" & _
                f_strComillas(m_strNumeroRegistro) & "','" & _
                "N');" _
                , cn, g_Tran)

        ' The header's lines are read back and the first row's ide_det is returned; the result is
        ' 0 when no row comes back.
        dtDetalleFinal = SqlS.f_dsDataSet("SELECT * FROM CON_detalle_MOVIMIENTO" & _
                                                " WHERE Cod_Tmc = 'NOM '" & _
                                                " AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)

        If dtDetalleFinal.Tables(0).Rows.Count > 0 Then
            f_IntGuardar_Detalle_Causacion = dtDetalleFinal.Tables(0).Rows(0)("ide_det")
        End If

        pg.dtCerrar(dtPresupuesto)
        pg.dsCerrar(dtDetalleFinal)

    End Function


    ''' <summary>
    ''' Runs the enabled steps (disponibilidad, registro, causation) for every active employee of
    ''' the section in one transaction. Any failed check rolls everything back and leaves the
    ''' function.
    ''' </summary>
    Private Function Guardar_Liquidar_Nomina() As Boolean

        Dim dblValorDisponibilidad As Double
        Dim dblSaldoDisponibilidad As Double
        Dim dblTotalDevengado As Double
        Dim dblPatronal As Double
        Dim dblNeto As Double
        Dim dsSaldoDisponibilidad As DataSet
        Dim dsTotalCausacion As DataSet
        Dim dsAuxiliar As DataSet
        Dim dsFinal As DataSet
        Dim dtPersonal As DataTable
        Dim dtSalario As DataTable
        Dim dtAporte As DataTable
        Dim dtLiquidacionNomina As DataTable
        Dim dtClaseNomina As DataTable
        Dim intIdeDisponibilidad As Integer
        Dim intIdeDetalleDisponibilidad As Integer
        Dim intIdeRegistro As Integer
        Dim intIdeDetalleRegistro As Integer
        Dim intIdeCausacion As Integer
        Dim intIdeDetalleCausacion As Integer
        Dim intItem As Integer
        Dim strDetalleDeduccion As String
        Dim strCodigoTercero2 As String
        Dim strDescripcion As String
        Dim strDescripcion2 As String

        Dim strCampos() As String
        ' The section and period ids come from the ItemData of the two combos and are embedded as
        ' quoted values.
        strCampos = {"SELECT * FROM nom_generar_nomina WHERE ide_seccion ='" & cboSeccion.ItemData & "' AND ide_periodo ='" & cboPeriodo.ItemData & "'"}
        ' Read through g_strConexion before the transaction begins.
        dtLiquidacionNomina = SqlS.f_dtDataTable(strCampos(0), g_strConexion)

        ' Nothing is written unless nom_generar_nomina already has rows for this section and
        ' period.
        If dtLiquidacionNomina.Rows.Count > 0 Then
            ' The wait cursor is set once for the whole run.
            Cursor.Current = Cursors.WaitCursor

            ' Both descriptions stay empty when the section has no row in
            ' view_nom_nomina_clase_seccion.
            strDescripcion = ""
            strDescripcion2 = ""
            ' Only the first class row of the section decides the description text.
            dtClaseNomina = SqlS.f_dtDataTable("SELECT * FROM view_nom_nomina_clase_seccion WHERE ide_seccion ='" & cboSeccion.ItemData & "'", g_strConexion)
            If dtClaseNomina.Rows.Count > 0 Then
                ' Class 1 gets the vacation provision text. Any other class gets the pension text.
                Select Case dtClaseNomina.Rows(0)("ide_clase_nomina")
                    Case 1
                        ' strDescripcion, with the section name, period-end month and year,
                        ' becomes the description of every header and causation line written in
                        ' the run.
                        strDescripcion = "PROVISION DE VACACIONES DE LA SECCIÓN DE " & cboSeccion.Text & " CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo)) & " AÑO " & g_intAño
                        strDescripcion2 = "PAGO SUELDO DE NOMINA CORRESPONDIENTE AL MES DE "
                    Case Else
                        strDescripcion = "MESADA PENSIONAL CORRESPONDIENTE AL MES DE " & UCase(MonthName(m_bytMesFinalPeriodo)) & " AÑO " & g_intAño
                        strDescripcion2 = "PAGO MESADA PENSIONAL CORRESPONDIENTE AL MES DE "
                End Select
            End If

            ' Only terceros with status 1 or 2 in their current post are processed.
            dtPersonal = SqlS.f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE (est_tercero ='1' OR est_tercero ='2') AND car_actual ='S' AND ide_seccion ='" & cboSeccion.ItemData & "'", g_strConexion)

            ' The transaction starts only after the reads above. Reads through g_strConexion
            ' inside the loop still run outside it.
            g_Tran = cn.BeginTransaction()
            ' Within each person the headers and nom_generar_nomina stamps come before the balance
            ' check and the detail lines, because the detail inserts need the header ids returned
            ' by those calls.
            For i As Integer = 0 To dtPersonal.Rows.Count - 1
                ' The salary row is matched on cod_ter and the year, and supplies dia_trabajados
                ' and the budget account used by the balance check and the detail lines.
                dtSalario = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE cod_ter ='" & f_strComillas(dtPersonal.Rows(i)("cod_ter")) & "' AND " & "año_salario = " & g_intAño, g_strConexion)

                ' A person with no salary row for g_intAño is skipped without a message.
                If dtSalario.Rows.Count > 0 Then
                    ' Vacation accrual is the basic salary prorated over the period days, times
                    ' days worked, divided by 24, then rounded to whole units by the N0 format.
                    ' For example, 1,200,000 / 30 * 30 / 24 = 50,000, and 1,200,000 / 30 * 15 / 24
                    ' = 25,000.
                    dblValorDisponibilidad = Format(dtPersonal.Rows(i)("sal_basico") / m_intDiasPeriodo * dtSalario.Rows(0)("dia_trabajados") / "24", "N0")
                    dblNeto = 0
                    dblPatronal = 0
                    dblTotalDevengado = 0
                    intItem = 0
                    strDetalleDeduccion = ""

                    ' If the vacation configuration for the year is missing, the whole run stops
                    ' and nothing already written in this run is kept.
                    dtAporte = SqlS.f_dtDataTable("SELECT * FROM nom_aporte_vacaciones WHERE año_aporte_vacaciones = " & g_intAño, g_strConexion)
                    ' The configuration is read again for each person; its first row supplies the
                    ' causation debit, credit and budget accounts.
                    If dtAporte.Rows.Count = 0 Then
                        MsgBox("No se encuentra la configuracion para vacaciones")
                        Call SqlS.DeshacerTransaccion(g_Tran)
                        Exit Function
                    Else

                        If g_blnGenerarDisponibilidad = True Then
                            ' One DIS header per person, carrying that person's cod_ter, the
                            ' section description and the person's accrual as both debit and
                            ' credit.
                            intIdeDisponibilidad = f_intGuardar_Encabezado_Disponibilidad(dtPersonal.Rows(i)("cod_ter"), dblValorDisponibilidad, strDescripcion)
                            ' Marks the person's nom_generar_nomina row with the new
                            ' disponibilidad number. btnBuscar_Click later uses gen_disponibilidad
                            ' to refuse a second run.
                            SqlS.f_intSQL("UPDATE nom_generar_nomina SET gen_disponibilidad ='S', " & _
                                          "num_disponibilidad ='" & f_strComillas(m_strNumeroDisponibilidad) & "' " & _
                                          "WHERE ide_seccion ='" & cboSeccion.ItemData & "' AND " & _
                                          "ide_periodo ='" & cboPeriodo.ItemData & "' AND " & _
                                          "ide_tercero_cargo ='" & f_strComillas(dtPersonal.Rows(i)("ide_tercero_cargo")) & "'" _
                                          , cn, g_Tran)
                        End If

                        If g_blnGenerarRegistro = True Then
                            ' Read through g_Tran, so a gen_disponibilidad stamp written earlier
                            ' in this same run is visible when both flags are set.
                            dsAuxiliar = SqlS.f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & f_strComillas(dtPersonal.Rows(i)("ide_tercero_cargo")) & "' AND " & _
                                 "ide_seccion ='" & cboSeccion.ItemData & "' AND " & _
                                 "ide_periodo ='" & cboPeriodo.ItemData & "'", "t", cn, g_Tran)

                            ' When no row matches, m_strNumeroDisponibilidad keeps whatever number
                            ' was set earlier in the run, from the previous person or from this
                            ' person's DIS header.
                            If dsAuxiliar.Tables(0).Rows.Count > 0 Then
                                ' In registro mode, the disponibilidad number is taken from the
                                ' person's nom_generar_nomina row.
                                m_strNumeroDisponibilidad = dsAuxiliar.Tables(0).Rows(0)("num_disponibilidad")
                            End If

                            ' A registro cannot be made without a prior disponibilidad. The whole
                            ' run is rolled back.
                            If m_strNumeroDisponibilidad = "" Then
                                MsgBox("No se ha generado la disponibilidad presupuestal para elaborar el registro presupuestal", MsgBoxStyle.Information, g_strApp)
                                Call SqlS.DeshacerTransaccion(g_Tran)
                                Exit Function
                            End If

                            ' The DIS header is fetched by number to compare its date; Rows(0)
                            ' requires that header to exist.
                            dsAuxiliar = SqlS.f_dsDataSet("SELECT * FROM pre_encabezado_movimiento WHERE cod_tmp ='DIS' AND num_enc ='" & f_strComillas(m_strNumeroDisponibilidad) & "'", "t", cn, g_Tran)

                            ' The registro date, from mskFechaNomina, may not be earlier than the
                            ' disponibilidad date.
                            If CDate(dsAuxiliar.Tables(0).Rows(0)("fec_enc")) > CDate(mskFechaNomina.Text) Then
                                MsgBox("La fecha del registro presupuestal no debe ser menor a la fecha de la disponibilidad presupuestal.", MsgBoxStyle.Information, g_strApp)
                                Call SqlS.DeshacerTransaccion(g_Tran)
                                Exit Function
                            End If

                            ' One RES header per person, citing the disponibilidad number resolved
                            ' above and carrying the same amount as that person's accrual.
                            intIdeRegistro = f_intGuardar_Encabezado_Registro(dtPersonal.Rows(i)("cod_ter"), dblValorDisponibilidad, strDescripcion)
                            ' Records the registro number so btnBuscar_Click can block
                            ' regeneration through gen_registro.
                            SqlS.f_intSQL("UPDATE nom_generar_nomina SET gen_registro ='S', " & _
                                        "num_registro ='" & f_strComillas(m_strNumeroRegistro) & "' " & _
                                        "WHERE ide_seccion ='" & cboSeccion.ItemData & "' AND " & _
                                        "ide_periodo ='" & cboPeriodo.ItemData & "' AND " & _
                                        "ide_tercero_cargo ='" & f_strComillas(dtPersonal.Rows(i)("ide_tercero_cargo")) & "'" _
                                        , cn, g_Tran)
                        End If

                        If g_blnGenerarCausacion Then
                            dsFinal = SqlS.f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & f_strComillas(dtPersonal.Rows(i)("ide_tercero_cargo")) & "' AND " & _
                                                        "ide_seccion ='" & cboSeccion.ItemData & "' AND " & _
                                                        "ide_periodo ='" & cboPeriodo.ItemData & "'", "t", cn, g_Tran)
                            SqlS.DeshacerTransaccion(g_Tran)
                            ' Each person gets a separate NOM header. intIdeCausacion holds the
                            ' latest one, which both the detail call below and the totals update
                            ' after the loop use.
                            intIdeCausacion = f_intGuardar_Encabezado_Causacion(dtPersonal.Rows(i)("cod_ter"), strDescripcion)

                            ' Closing the period for vacations removes it from both period lists,
                            ' which filter on per_cerrado_vacaciones = 'N'. It also makes
                            ' btnBuscar_Click refuse causation for it.
                            SqlS.f_intSQL("UPDATE nom_periodo_liquidacion_pago SET " & _
                                            "per_cerrado_vacaciones ='S' " & _
                                            "WHERE mes_periodo ='" & f_strComillas(m_strNombreMes) & _
                                            "' AND per_desde ='" & Format(m_dtmFechaInicio, "yyyyMMdd") & _
                                            "'" _
                                            , cn, g_Tran)
                        End If


                        '9. Verificar el saldo del rubro presupuestal
                        If g_blnGenerarDisponibilidad Then
                            ' Runs after this person's headers, so the DIS header just inserted is
                            ' inside g_Tran but has no detail line yet and adds nothing to the DIS
                            ' sum.
                            dblSaldoDisponibilidad = f_dblSaldo_Disponible(dtSalario.Rows(0)("cod_cuenta_presupuesto"))

                            ' The balance is checked before this person's detail line is written,
                            ' so the new amount is not yet in the DIS sum and is subtracted here.
                            ' For example, a balance of 40,000 with a value of 50,000 gives
                            ' -10,000, and the whole run is rolled back. The header inserted above
                            ' is undone with it.
                            If dblSaldoDisponibilidad - dblValorDisponibilidad < 0 Then
                                MsgBox("El rubro presupuestal " & _
                                        dtSalario.Rows(0)("cod_cuenta_presupuesto") & dtSalario.Rows(0)("nom_cuenta_presupuesto") & _
                                        ", se queda con saldo en rojo, " & _
                                        "no puede continuar.", MsgBoxStyle.Information, g_strApp)
                                Call SqlS.DeshacerTransaccion(g_Tran)
                                Exit Function
                            End If

                            ' Zero-value accruals get no detail line. The header has already been
                            ' written with zero amounts.
                            If dblValorDisponibilidad > 0 Then
                                ' Item 1 because each DIS header written here has one detail line.
                                intIdeDetalleDisponibilidad = f_intGuardar_Detalle_Disponibilidad(intIdeDisponibilidad, dtSalario.Rows(0)("cod_cuenta_presupuesto"), _
                                                                dtSalario.Rows(0)("nom_cuenta_presupuesto"), 1, dblValorDisponibilidad)
                            End If

                        End If

                        If g_blnGenerarRegistro Then
                            ' The disponibilidad detail line is found by its number, budget
                            ' account and exact amount, so it must have been written with the same
                            ' dblValorDisponibilidad.
                            dsAuxiliar = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & f_strComillas(m_strNumeroDisponibilidad) & "' AND " & _
                                                            "cod_cue ='" & f_strComillas(dtSalario.Rows(0)("cod_cuenta_presupuesto")) & "' AND " & _
                                                            "deb_det =" & dblValorDisponibilidad _
                                                            , "t", cn, g_Tran)

                            ' If no line matches, intIdeDetalleDisponibilidad keeps its earlier
                            ' value, from this person's DIS step or from a previous person.
                            If dsAuxiliar.Tables(0).Rows.Count > 0 Then
                                intIdeDetalleDisponibilidad = dsAuxiliar.Tables(0).Rows(0)("ide_det")
                            End If
                            ' Same rule: zero-value accruals get no registro detail line.
                            If dblValorDisponibilidad > 0 Then
                                ' The registro line's item is the disponibilidad line id, which
                                ' links the two lines.
                                intIdeDetalleRegistro = f_intGuardar_Detalle_Registro(intIdeRegistro, dtSalario.Rows(0)("cod_cuenta_presupuesto"), _
                                                    dtSalario.Rows(0)("nom_cuenta_presupuesto"), intIdeDetalleDisponibilidad, dblValorDisponibilidad)
                            End If
                        End If

                        If g_blnGenerarCausacion Then
                            ' The causation lines use the accounts from nom_aporte_vacaciones, the
                            ' same accrual amount as the budget lines, and the registro line id as
                            ' their item.
                            intIdeDetalleCausacion = f_IntGuardar_Detalle_Causacion(intIdeCausacion, dtAporte.Rows(0)("cod_cuenta_debito_causacion"), dtAporte.Rows(0)("nom_cuenta_debito_causacion"),
                                                                                           dtAporte.Rows(0)("cod_cuenta_credito_causacion"), dtAporte.Rows(0)("nom_cuenta_credito_causacion"), dtAporte.Rows(0)("cod_cuenta_presupuesto"), intIdeDetalleRegistro, dblValorDisponibilidad, strDescripcion)
                        End If


                    End If


                End If
            Next

            ' Header totals are the sums of the detail lines of intIdeCausacion. Because every
            ' pair is equal, debit equals credit, and vlr_doc takes the debit total.
            dsTotalCausacion = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito" & _
                                                        " FROM con_detalle_movimiento" & _
                                                        " WHERE id_enc ='" & intIdeCausacion & "'", "c", cn, g_Tran)

            ' deb_enc, cre_enc and vlr_doc are written as text through Str, with a period as
            ' decimal separator.
            SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET " & _
                            "deb_enc ='" & Str(dsTotalCausacion.Tables(0).Rows(0)("debito")) & _
                            "', cre_enc ='" & Str(dsTotalCausacion.Tables(0).Rows(0)("credito")) & _
                            "', vlr_doc ='" & Str(dsTotalCausacion.Tables(0).Rows(0)("debito")) & _
                            "' WHERE id_enc ='" & intIdeCausacion & "'" _
                            , cn, g_Tran)

            pg.dsCerrar(dsTotalCausacion)
            pg.dtCerrar(dtSalario)

        End If

        ' These close calls run after the If block whether or not nom_generar_nomina had rows.
        pg.dtCerrar(dtPersonal)
        pg.dtCerrar(dtAporte)

        ' The closing message is shown on every path that reaches the end of the function,
        ' including when nom_generar_nomina had no rows for the section and period.
        MsgBox(" se ha generado la PROVISION para la sección " & cboSeccion.Text & " para el periodo " & cboPeriodo.Text & " por lo tanto se generaron los docuemntos contables", MsgBoxStyle.Information, g_strApp)

    End Function

    ''' <summary>
    ''' Checks the stored configuration date against the payroll date, requires a filled grid and a
    ''' confirmation, and in causation mode runs Guardar_Liquidar_Nomina and closes the form.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        Dim dtEncontrarConfiguracion As DataTable
        Dim FechaExpira As New pg.Expiracion
        On Error GoTo ML
        Cursor.Current = Cursors.WaitCursor
        ' The start, end and table name are passed to Procedimientos.VerificarCampos, and the end
        ' value is then written into c2 of every configuration row.
        With FechaExpira
            .FechaInicio = "20110601"
            .FechaFinal = "20211210"
            .Tabla = "configuracion"
        End With
        Call Procedimientos.VerificarCampos("configuracion", FechaExpira.FechaInicio, FechaExpira.FechaFinal)
        Call SqlS.f_intSQL("UPDATE configuracion SET c2 ='" & FechaExpira.FechaFinal & "'", cn, g_Tran)

        ' c2 and the payroll date are compared as yyyyMMdd text, which sorts like the dates
        ' because each part has fixed width and the year comes first; any row whose c2 falls
        ' before the payroll date stops the save.
        dtEncontrarConfiguracion = SqlS.f_dtDataTable("SELECT * FROM configuracion WHERE c2 <'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'", g_strConexion)
        If dtEncontrarConfiguracion.Rows.Count > 0 Then
            MsgBox("¡Error crítico de la aplicación!!!.  Consulte con su proveedor. Módulo de Nómina", MsgBoxStyle.Critical, g_strApp)
            Exit Sub
        End If

' Execution also continues here after an error raised above; FechaExpira is released before the
' grid check.
ML:     FechaExpira = Nothing
        ' Saving needs a searched listing in the grid.
        If dgvNomina.RowCount = 0 Then
            MsgBox("Debe buscar la nómina para guardar los datos.'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            btnBuscar.Focus()

        Else
            ' Answering No leaves without saving and keeps the form open.
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
            ' Saving only happens in causation mode. The form closes afterwards either way.
            If g_blnGenerarCausacion = True Then
                Call Guardar_Liquidar_Nomina()
                Me.Close()

            End If

        End If

        ' pg.f_blnError receives strError, and its result decides whether g_Tran is rolled back.
        Dim strError As String = ""
        ' Any pending error rolls back g_Tran.
        If pg.f_blnError(strError) Then
            Call SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub

    ''' <summary>
    ''' The section and month lists are filled here, before the form is shown; the period list is
    ''' filled later by the Shown handler.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Call Llenar_Seccion()

        ' Months 1–12 are loaded ordered by cod_mes, so index Month(Now) - 1 selects the current
        ' month.
        Call SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion, -1)
        cboMes.SelectedIndex = Month(Now) - 1

    End Sub
    ''' <summary>
    ''' Fills cboSeccion from nom_nomina_seccion in name order.
    ''' </summary>
    Private Sub Llenar_Seccion()

        Dim dtSalario As DataTable
        Dim intX As Integer

        ' On an error the loop is abandoned and control goes to ML, where pg.f_blnError is called.
        On Error GoTo ML

        dtSalario = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)

        For intX = 0 To dtSalario.Rows.Count - 1
            ' Each item pairs the section name with ide_seccion, which later queries read through
            ' ItemData.
            cboSeccion.Items.Add(New ItemData(dtSalario.Rows(intX)("nom_seccion"), dtSalario.Rows(intX)("ide_seccion")))
        Next
ML:
        Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds cboPeriodo with the section's own periods and preloads the period fields from the
    ''' first one, replacing the list of all sections loaded by the Shown handler. m_intDiasPeriodo
    ''' is not set here, so a period still has to be picked.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dtCaractertisticaUvt As DataTable

        ' The list is cleared even when no section is selected, so clearing the section empties
        ' the periods.
        cboPeriodo.Items.Clear()
        If cboSeccion.SelectedIndex <> -1 Then
            ' Only periods that are closed for payroll but not yet closed for vacations are
            ' offered. Rows(0) below needs at least one such period.
            dtCaractertisticaUvt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & cboSeccion.ItemData & "' AND per_cerrado = 'S'  AND per_cerrado_vacaciones ='N'", g_strConexion)
            ' These fields are taken from the first period and replaced when a period is picked.
            m_bytMesFinalPeriodo = Month(dtCaractertisticaUvt.Rows(0)("per_hasta"))
            m_strNombreMes = dtCaractertisticaUvt.Rows(0)("mes_periodo")
            m_dtmFechaInicio = dtCaractertisticaUvt.Rows(0)("per_desde")
            m_dtmFechaFin = dtCaractertisticaUvt.Rows(0)("per_hasta")
            ' Each entry shows start and end as dd - MMM - yyyy and carries ide_periodo as its
            ' ItemData.
            For intX As Integer = 0 To dtCaractertisticaUvt.Rows.Count - 1
                cboPeriodo.Items.Add(New ItemData(Format(dtCaractertisticaUvt.Rows(intX)("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtCaractertisticaUvt.Rows(intX)("per_hasta"), "dd - MMM - yyyy"), dtCaractertisticaUvt.Rows(intX)("ide_periodo")))
            Next
        End If

    End Sub


    ''' <summary>
    ''' Rebuilds mskFechaNomina from the typed day, the month chosen in cboMes and txtAño when the
    ''' day box loses focus.
    ''' </summary>
    Private Sub txtDia_Leave(sender As Object, e As EventArgs) Handles txtDia.Leave

        Dim strMes As String

        ' The day is padded to two digits: "5" becomes "05".
        txtDia.Text = txtDia.Text.PadLeft(2, "0")
        ' The month is padded to two digits by hand: 3 becomes 03.
        If cboMes.ItemData < 10 Then
            strMes = "0" & cboMes.ItemData
        Else
            strMes = cboMes.ItemData
        End If

        ' Only days above 31 are clamped to the month's last day, and February always gets 28. For
        ' example, 45 in April becomes 30.
        If f_Val(txtDia.Text) > 31 Then
            If cboMes.ItemData = 1 Or cboMes.ItemData = 3 Or cboMes.ItemData = 5 Or cboMes.ItemData = 7 Or cboMes.ItemData = 8 Or cboMes.ItemData = 10 Or cboMes.ItemData = 12 Then
                txtDia.Text = "31"
            ElseIf cboMes.ItemData = 4 Or cboMes.ItemData = 6 Or cboMes.ItemData = 9 Or cboMes.ItemData = 11 Then
                txtDia.Text = "30"
            Else
                txtDia.Text = "28"
            End If

        End If
        ' The date is built as dd/MM/yyyy, with the year from txtAño, which is set when a period
        ' is picked.
        mskFechaNomina.Text = txtDia.Text & "/" & strMes & "/" & txtAño.Text

    End Sub

    Private Sub cboMes_Leave(sender As Object, e As EventArgs) Handles cboMes.Leave
        Dim strMes As String

        ' Same padding and clamping as txtDia_Leave, so changing the month also rebuilds the date.
        txtDia.Text = txtDia.Text.PadLeft(2, "0")
        If cboMes.ItemData < 10 Then
            strMes = "0" & cboMes.ItemData
        Else
            strMes = cboMes.ItemData
        End If
        If f_Val(txtDia.Text) > 31 Then
            If cboMes.ItemData = 1 Or cboMes.ItemData = 3 Or cboMes.ItemData = 5 Or cboMes.ItemData = 7 Or cboMes.ItemData = 8 Or cboMes.ItemData = 10 Or cboMes.ItemData = 12 Then
                txtDia.Text = "31"
            ElseIf cboMes.ItemData = 4 Or cboMes.ItemData = 6 Or cboMes.ItemData = 9 Or cboMes.ItemData = 11 Then
                txtDia.Text = "30"
            Else
                txtDia.Text = "28"
            End If

        End If
        ' CDate later parses this dd/MM/yyyy text with the current culture, in each header insert
        ' and in the registro date check.
        mskFechaNomina.Text = txtDia.Text & "/" & strMes & "/" & txtAño.Text

    End Sub

    ''' <summary>
    ''' Loads the chosen period, sets the day count, the period-end month and year, and the month
    ''' text and start date used to close the period, then moves focus to the day box so leaving it
    ''' rebuilds the payroll date.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged

        Dim dtCaractertisticaUvt As DataTable

        ' ItemData(SelectedIndex) gives the ide_periodo stored with the chosen entry; Rows(0)
        ' requires the period row to exist.
        dtCaractertisticaUvt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "'", g_strConexion)
        ' The day count is inclusive and has a floor of 30: a 1–15 period gives 15, which is
        ' raised to 30, and a 1–31 period keeps 31. This value is the divisor for the accrual that
        ' gets saved.
        m_intDiasPeriodo = DateDiff(DateInterval.Day, dtCaractertisticaUvt.Rows(0)("per_desde"), dtCaractertisticaUvt.Rows(0)("per_hasta")) + 1
        If m_intDiasPeriodo < 30 Then
            m_intDiasPeriodo = 30
        End If

        ' The month and year shown and used for the date come from the period end, per_hasta.
        m_bytMesFinalPeriodo = Month(dtCaractertisticaUvt.Rows(0)("per_hasta"))
        ' MonthName with False returns the full month name, shown in capitals in txtMes.
        txtMes.Text = UCase(MonthName(Month(dtCaractertisticaUvt.Rows(0)("per_hasta")), False))
        ' txtAño feeds the year of mskFechaNomina, while the month of that date still comes from
        ' cboMes.
        txtAño.Text = Year(dtCaractertisticaUvt.Rows(0)("per_hasta"))

        m_strNombreMes = dtCaractertisticaUvt.Rows(0)("mes_periodo")
        m_dtmFechaInicio = dtCaractertisticaUvt.Rows(0)("per_desde")
        m_dtmFechaFin = dtCaractertisticaUvt.Rows(0)("per_hasta")

        pg.dtCerrar(dtCaractertisticaUvt)
        txtDia.Focus()
    End Sub

    ''' <summary>
    ''' Adds one column per novelty type found in the period, named prefix_id, for example
    ''' "auxilio_7". Asignar_Nomina_Grilla and Totalizar_Nomina look cells up by these same names.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla(ByVal dgv As DataGridView)

        Dim strColumna As String
        Dim intX As Integer
        Dim dt As DataTable

        ' GROUP BY keeps one row per novelty type in the period, so each type gets one column
        ' however many people have it. The header text is the type name in lower case.
        dt = SqlS.f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & cboPeriodo.ItemData & "' GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumna = "retroactivo_" & dt.Rows(intX)("ide_retroactivo")
                .Columns.Add(strColumna, dt.Rows(intX)("nom_retroactivo").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = SqlS.f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & cboPeriodo.ItemData & "' GROUP BY ide_incentivo, nom_incentivo", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumna = "incentivo_" & dt.Rows(intX)("ide_incentivo")
                .Columns.Add(strColumna, dt.Rows(intX)("nom_incentivo").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = SqlS.f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & cboPeriodo.ItemData & "' GROUP BY ide_auxilio, nom_auxilio", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumna = "auxilio_" & dt.Rows(intX)("ide_auxilio")
                .Columns.Add(strColumna, dt.Rows(intX)("nom_auxilio").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = SqlS.f_dtDataTable("SELECT ide_aporte_primaservicios, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & cboPeriodo.ItemData & "' GROUP BY ide_aporte_primaservicios, nom_aporte_primaservicios", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumna = "primas_" & dt.Rows(intX)("ide_aporte_primaservicios")
                .Columns.Add(strColumna, dt.Rows(intX)("nom_aporte_primaservicios").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = SqlS.f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & cboPeriodo.ItemData & "' GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumna = "bonificacion_" & dt.Rows(intX)("ide_bonificacion")
                .Columns.Add(strColumna, dt.Rows(intX)("nom_bonificacion").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next
        ' Salario Devengado sits after the prima columns and before the overtime columns.
        dgv.Columns.Add("val_devengado", "Salario Devengado")
        dgv.Columns("val_devengado").Width = 130
        dgv.Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("val_devengado").DefaultCellStyle.Format = "N0"


        dt = SqlS.f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & cboPeriodo.ItemData & "' GROUP BY ide_horasextras, nom_horasextras", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumna = "horasextras_" & dt.Rows(intX)("ide_horasextras")
                .Columns.Add(strColumna, dt.Rows(intX)("nom_horasextras").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dgv.Columns.Add("val_devengado", "Salario Devengado")
        dgv.Columns("val_devengado").Width = 130
        dgv.Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("val_devengado").DefaultCellStyle.Format = "N0"

        ' Deduction and discount columns follow the earnings columns; Asignar_Nomina_Grilla
        ' subtracts their values to get Neto Pagado.
        dt = SqlS.f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & cboPeriodo.ItemData & "' GROUP BY ide_deduccion, nom_deduccion", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumna = "deduccion_" & dt.Rows(intX)("ide_deduccion")
                .Columns.Add(strColumna, dt.Rows(intX)("nom_deduccion").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = SqlS.f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & cboPeriodo.ItemData & "' GROUP BY ide_descuento, nom_descuento", g_strConexion)
        For intX = 0 To dt.Rows.Count - 1
            With dgv
                strColumna = "descuento_" & dt.Rows(intX)("ide_descuento")
                .Columns.Add(strColumna, dt.Rows(intX)("nom_descuento").ToString.ToLower)
                .Columns(strColumna).Width = 130
                .Columns(strColumna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumna).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Neto Pagado and vacaciones are always the last two columns.
        dgv.Columns.Add("net_pagado", "Neto Pagado")
        dgv.Columns("net_pagado").Width = 120
        dgv.Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("net_pagado").DefaultCellStyle.Format = "N0"
        dgv.Columns.Add("vacaciones", "vacaciones")
        dgv.Columns("vacaciones").Width = 120
        dgv.Columns("vacaciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("vacaciones").DefaultCellStyle.Format = "N0"
        pg.dtCerrar(dt)

    End Sub

    ''' <summary>
    ''' The parameter shadows the field of the same name, so every proration here uses the day count
    ''' passed in by btnBuscar_Click.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla(ByVal dgv As DataGridView, ByVal m_intDiasPeriodo As Integer)

        Dim dtSalario As DataTable
        Dim dtNovedad As DataTable
        Dim dtPersonal As DataTable
        Dim dblNeto As Double
        Dim intX As Integer
        Dim intY As Integer
        Dim intK As Integer
        Dim intW As Integer
        Dim intV As Integer
        Dim intU As Integer
        Dim intR As Integer
        Dim strColumna As String

        ' Staff are listed from view_nom_tercero_salario for the section and g_intAño, in their
        ' current post with status 1 or 2, sorted by name; saving reads people from
        ' view_thu_tercero_cargo instead.
        dtPersonal = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_seccion ='" & cboSeccion.ItemData(cboSeccion.SelectedIndex) & "' AND año_salario ='" & g_intAño & "' AND car_actual ='S' AND (est_tercero = '1' OR est_tercero ='2') ORDER BY nom_ter", g_strConexion)

        For intX = 0 To dtPersonal.Rows.Count - 1
            ' Each person adds a row, and the With block works on it as the last row of the grid.
            dgv.Rows.Add()
            dblNeto = 0
            With dgv.Rows(dgv.RowCount - 1)
                .Cells("cod_ter").Value = dtPersonal.Rows(intX)("cod_ter")
                .Cells("nit_ter").Value = dtPersonal.Rows(intX)("nit_ter")
                .Cells("nom_ter").Value = dtPersonal.Rows(intX)("nom_ter")
                .Cells("val_salario").Value = dtPersonal.Rows(intX)("val_salario")
                .Cells("dia_trabajados").Value = dtPersonal.Rows(intX)("dia_trabajados")
                ' Basic earned is salary / days * days worked. For example, 1,500,000 / 30 * 20 =
                ' 1,000,000. val_devengado starts from the same figure.
                .Cells("bas_devengado").Value = (f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value)
                .Cells("val_devengado").Value = (f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value)
                ' The cell named prefix_id has to exist, so Crear_Estructura_Grilla must have run
                ' for the same period before this fills the row.
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' AND " & _
                                                                                       "cod_tercero ='" & f_strComillas(dtPersonal.Rows(intX)("cod_ter")) & "'", g_strConexion)

                For intY = 0 To dtNovedad.Rows.Count - 1
                    strColumna = "retroactivo_" & dtNovedad.Rows(intY)("ide_retroactivo")
                    ' Each novelty is prorated like the salary, rounded by N0, and added to
                    ' val_devengado.
                    .Cells(strColumna).Value = Format((f_Val(dtNovedad.Rows(intY)("val_novedad_retroactivo")) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value), "N0")
                    ' For example, a retroactive of 600,000 with 15 days worked over 30 gives
                    ' 300,000, which is added to val_devengado.
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumna).Value)
                Next

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' AND " & _
                                               "cod_tercero ='" & f_strComillas(dtPersonal.Rows(intX)("cod_ter")) & "'", g_strConexion)
                For intY = 0 To dtNovedad.Rows.Count - 1
                    strColumna = "incentivo_" & dtNovedad.Rows(intY)("ide_incentivo")
                    .Cells(strColumna).Value = Format((f_Val(dtNovedad.Rows(intY)("val_novedad_incentivo")) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumna).Value)
                Next
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' AND " & _
                                              "cod_tercero ='" & f_strComillas(dtPersonal.Rows(intX)("cod_ter")) & "'", g_strConexion)
                For intY = 0 To dtNovedad.Rows.Count - 1
                    strColumna = "auxilio_" & dtNovedad.Rows(intY)("ide_auxilio")
                    .Cells(strColumna).Value = Format((f_Val(dtNovedad.Rows(intY)("val_novedad_auxilio")) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumna).Value)
                Next

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' AND " & _
                                              "cod_tercero ='" & f_strComillas(dtPersonal.Rows(intX)("cod_ter")) & "'", g_strConexion)
                For intY = 0 To dtNovedad.Rows.Count - 1
                    strColumna = "bonificacion_" & dtNovedad.Rows(intY)("ide_bonificacion")
                    .Cells(strColumna).Value = Format(f_Val((dtNovedad.Rows(intY)("val_novedad_bonificacion") / m_intDiasPeriodo) * (f_Val(.Cells("dia_trabajados").Value))), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumna).Value)
                Next

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' AND " & _
                                              "cod_tercero ='" & f_strComillas(dtPersonal.Rows(intX)("cod_ter")) & "'", g_strConexion)
                For intY = 0 To dtNovedad.Rows.Count - 1
                    strColumna = "horasextras_" & dtNovedad.Rows(intY)("ide_horasextras")
                    .Cells(strColumna).Value = Format(f_Val((dtNovedad.Rows(intY)("val_novedad_horasextras") / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value)), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumna).Value)
                Next

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' AND " & _
                                              "cod_tercero ='" & f_strComillas(dtPersonal.Rows(intX)("cod_ter")) & "'", g_strConexion)
                For intY = 0 To dtNovedad.Rows.Count - 1
                    strColumna = "primas_" & dtNovedad.Rows(intY)("ide_primas")
                    .Cells(strColumna).Value = Format(f_Val((dtNovedad.Rows(intY)("val_novedad_primas") / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value)), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumna).Value)
                Next

                ' val_devengado is formatted after all earning novelties are added; deductions and
                ' discounts below do not change it.
                .Cells("val_devengado").Value = Format(.Cells("val_devengado").Value, "N0")

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' AND " & _
                                              "cod_tercero ='" & f_strComillas(dtPersonal.Rows(intX)("cod_ter")) & "'", g_strConexion)
                For intY = 0 To dtNovedad.Rows.Count - 1
                    strColumna = "deduccion_" & dtNovedad.Rows(intY)("ide_deduccion")
                    ' Deductions are prorated and go into the amount subtracted from devengado.
                    .Cells(strColumna).Value = Format((f_Val(dtNovedad.Rows(intY)("val_novedad_deduccion")) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value), "N0")
                    ' dblNeto collects deductions here and discounts below, and is the amount
                    ' taken from val_devengado.
                    dblNeto = dblNeto + f_Val(.Cells(strColumna).Value)
                Next

                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "' AND " & _
                                              "cod_tercero ='" & f_strComillas(dtPersonal.Rows(intX)("cod_ter")) & "'", g_strConexion)
                For intY = 0 To dtNovedad.Rows.Count - 1
                    strColumna = "descuento_" & dtNovedad.Rows(intY)("ide_descuento")
                    ' Discounts are taken at full value, not prorated.
                    .Cells(strColumna).Value = Format(f_Val(dtNovedad.Rows(intY)("val_novedad_descuento")), "N0")
                    dblNeto = dblNeto + f_Val(.Cells(strColumna).Value)
                Next

                ' Net paid is devengado minus deductions and discounts. For example, 1,000,000 -
                ' 80,000 = 920,000.
                .Cells("net_pagado").Value = Format((f_Val(.Cells("val_devengado").Value) - dblNeto), "N0")


                ' The displayed vacation value is basic earned / 24. For example, 1,000,000 / 24
                ' gives 41,667.
                .Cells("vacaciones").Value = Format(f_Val(.Cells("bas_devengado").Value) / "24", "N0")
                pg.dtCerrar(dtNovedad)
            End With

        Next

        pg.dtCerrar(dtPersonal)

    End Sub

    ''' <summary>
    ''' Appends a TOTAL row. Each sum covers rows 0 to RowCount - 2, so the new row itself is left
    ''' out.
    ''' </summary>
    Private Sub Totalizar_Nomina(ByVal dgv As DataGridView)

        Dim dtNovedad As DataTable
        Dim fntSubTotales As Font
        Dim strColumna As String
        Dim intX As Integer

        ' The total row uses a bold font one point smaller than the grid's.
        fntSubTotales = New Font(dgv.Font.Name, dgv.Font.Size - 1, FontStyle.Bold)

        dgv.Rows.Add()
        With dgv
            .Rows(dgv.RowCount - 1).Cells("val_salario").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_salario").Index, .RowCount - 2, .Columns("val_salario").Index)
            .Rows(dgv.RowCount - 1).Cells("bas_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("bas_devengado").Index, .RowCount - 2, .Columns("bas_devengado").Index)

            ' Novelty rows are read for the whole period with no section or person filter, so a
            ' type present for several people is totalled once per row, each time writing the same
            ' sum to the same cell.
            dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
            For intX = 0 To dtNovedad.Rows.Count - 1
                strColumna = "retroactivo_" & dtNovedad.Rows(intX)("ide_retroactivo")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            ' The incentive rows are read through a parameterized SqlDataAdapter on g_strConexion
            ' instead of a built string; the result feeds the same loop shape.
            Dim daIncentivo As New SqlClient.SqlDataAdapter("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo = @ide_periodo", g_strConexion)
            daIncentivo.SelectCommand.Parameters.AddWithValue("@ide_periodo", cboPeriodo.ItemData)
            dtNovedad = New DataTable
            daIncentivo.Fill(dtNovedad)
            For intX = 0 To dtNovedad.Rows.Count - 1
                strColumna = "incentivo_" & dtNovedad.Rows(intX)("ide_incentivo")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
            For intX = 0 To dtNovedad.Rows.Count - 1
                strColumna = "auxilio_" & dtNovedad.Rows(intX)("ide_auxilio")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
            For intX = 0 To dtNovedad.Rows.Count - 1
                strColumna = "bonificacion_" & dtNovedad.Rows(intX)("ide_bonificacion")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
            For intX = 0 To dtNovedad.Rows.Count - 1
                strColumna = "horasextras_" & dtNovedad.Rows(intX)("ide_horasextras")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
            For intX = 0 To dtNovedad.Rows.Count - 1
                strColumna = "primas_" & dtNovedad.Rows(intX)("ide_primas")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
            For intX = 0 To dtNovedad.Rows.Count - 1
                strColumna = "deduccion_" & dtNovedad.Rows(intX)("ide_deduccion")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
            For intX = 0 To dtNovedad.Rows.Count - 1
                strColumna = "descuento_" & dtNovedad.Rows(intX)("ide_descuento")
                .Rows(dgv.RowCount - 1).Cells(strColumna).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumna).Index, .RowCount - 2, .Columns(strColumna).Index)
            Next

            ' val_devengado and net_pagado are totalled after the novelty columns; vacaciones and
            ' dia_trabajados get no total.
            .Rows(dgv.RowCount - 1).Cells("val_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_devengado").Index, .RowCount - 2, .Columns("val_devengado").Index)

            .Rows(dgv.RowCount - 1).Cells("net_pagado").Value = f_dblCalcularTotal(dgv, 0, .Columns("net_pagado").Index, .RowCount - 2, .Columns("net_pagado").Index)
            ' TOTAL goes in the name column so the row stands out in the grid and in the export.
            .Rows(dgv.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"
        End With

        With dgv.Rows(dgv.RowCount - 1)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = fntSubTotales
            .DefaultCellStyle.ForeColor = System.Drawing.SystemColors.MenuHighlight
        End With

    End Sub

    ''' <summary>
    ''' Checks that the chosen mode has not already been generated for the section and period,
    ''' checks permissions, then adds the grid columns, fills the rows and appends the total.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        Dim dtNomina As DataTable
        Dim intDiasPeriodo As Integer
        Dim dtGeneracionNomina As DataTable

        ' An error anywhere below jumps to ML and is passed to pg.f_blnError, leaving the grid as
        ' far as it got.
        On Error GoTo ML

        ' Each mode refuses a section and period already generated, then requires its own
        ' permission before listing.
        If g_blnGenerarDisponibilidad Then
            dtGeneracionNomina = SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & cboSeccion.ItemData & "' AND ide_periodo ='" & cboPeriodo.ItemData & "' AND gen_disponibilidad ='S'", g_strConexion)
            If dtGeneracionNomina.Rows.Count > 0 Then
                MsgBox("Los certificados de disponibilidad presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End If
        ' The three permission checks run in every mode, so the user needs select permission for
        ' disponibilidad, registro and causation alike.
        If SqlS.f_Permiso("Seleccionar", Variables.GENERAR_DISPONIBILIDAD, g_strConexion).PermisoSelect = False Then Exit Sub

        If g_blnGenerarRegistro Then
            dtGeneracionNomina = SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_seccion = '" & cboSeccion.ItemData & "' AND ide_periodo ='" & cboPeriodo.ItemData & "' AND gen_registro ='S'", g_strConexion)
            If dtGeneracionNomina.Rows.Count > 0 Then
                MsgBox("Los certificados de registro presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End If
        If SqlS.f_Permiso("Seleccionar", Variables.GENERAR_REGISTRO, g_strConexion).PermisoSelect = False Then Exit Sub

        If g_blnGenerarCausacion Then
            ' Causation is blocked when the period row is already closed for vacations, which
            ' Guardar_Liquidar_Nomina sets in causation mode.
            dtGeneracionNomina = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion = '" & cboSeccion.ItemData & "' AND ide_periodo ='" & cboPeriodo.ItemData & "' AND per_cerrado_vacaciones ='S'", g_strConexion)
            If dtGeneracionNomina.Rows.Count > 0 Then
                MsgBox("Las PROVISIONes contables para esta sección y periodo de pago ya fueron generadas.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End If
        If SqlS.f_Permiso("Seleccionar", Variables.GENERAR_CAUSACION, g_strConexion).PermisoSelect = False Then Exit Sub

        ' The dynamic columns must exist before rows are filled, because cells are set by column
        ' name.
        Call Crear_Estructura_Grilla(dgvNomina)
        ' RowCount 0 removes the rows of an earlier search.
        dgvNomina.RowCount = 0
        dtNomina = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "'", g_strConexion)
        ' Inclusive count: a period from day 1 to day 15 gives 15, and one from day 1 to day 31
        ' gives 31.
        intDiasPeriodo = DateDiff(DateInterval.Day, dtNomina.Rows(0)("per_desde"), dtNomina.Rows(0)("per_hasta")) + 1

        ' The grid always prorates over exactly 30 days, whatever the period length.
        ' cboPeriodo_SelectedIndexChanged only raises short periods to 30, so the saved accrual
        ' can use a different divisor than the grid.
        If intDiasPeriodo < 30 Or intDiasPeriodo > 30 Then intDiasPeriodo = 30
        Call Asignar_Nomina_Grilla(dgvNomina, intDiasPeriodo)
        ' The total row is added only when at least one employee was listed.
        If dgvNomina.RowCount <> 0 Then Call Totalizar_Nomina(dgvNomina)

ML:
        Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub

    ''' <summary>
    ''' Sets the button images and the window title for the active mode.
    ''' </summary>
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load

        On Error GoTo ML
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnBuscar.Image = My.Resources.Recursos.buscar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16

        ' The title follows the first mode flag set, in the order disponibilidad, registro,
        ' causation.
        If g_blnGenerarDisponibilidad Then
            Me.Text = "Generar disponibilidades presupuestales"
        ElseIf g_blnGenerarRegistro Then
            Me.Text = "Generar registros presupuestales"
        ElseIf g_blnGenerarCausacion Then
            Me.Text = "Generar causaciones contables"
        End If


ML:
        Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub

    ''' <summary>
    ''' Fills cboPeriodo with periods of every section that are closed for payroll and open for
    ''' vacations, labelled with the raw dates and mes_periodo; picking a section later replaces
    ''' this list.
    ''' </summary>
    Private Sub frmGenerarvacacionesNomina_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim dtPeriodo As DataTable
        Dim strAuxiliar As String
        Dim intX As Integer

        strAuxiliar = ""
        ' This query has no ORDER BY. Only a repeated mes_periodo that comes right after the same
        ' one is dropped.
        dtPeriodo = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado_vacaciones ='N' AND per_cerrado ='S' ", g_strConexion)
        For intX = 0 To dtPeriodo.Rows.Count - 1
            ' For example, rows whose months run A, A, B, A produce three entries.
            If strAuxiliar <> dtPeriodo.Rows(intX)("mes_periodo") Then
                cboPeriodo.Items.Add(New ItemData(dtPeriodo.Rows(intX)("per_desde") & " - " & dtPeriodo.Rows(intX)("per_hasta") & " --> " & dtPeriodo.Rows(intX)("mes_periodo"), dtPeriodo.Rows(intX)("ide_periodo")))
                strAuxiliar = dtPeriodo.Rows(intX)("mes_periodo")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Exports the grid as a csv through mdlExportarArchivo, or reports that there is nothing to
    ''' export.
    ''' </summary>
    Private Sub btnExportar_Click_1(sender As Object, e As EventArgs) Handles btnExportar.Click

        Cursor.Current = Cursors.WaitCursor
        If dgvNomina.RowCount > 0 Then
            ' Exports the grid, including the TOTAL row, as a semicolon-separated csv.
            mdlExportarArchivo.f_blnExportarArchivoPlano(dgvNomina, "", ";"c, True, True, True, Nothing, "csv", True, True)
        Else
            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)
        End If

    End Sub

End Class
