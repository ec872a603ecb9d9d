' Turns the payroll of one section for a chosen pay period into budget and accounting documents.
' The user picks a section and an open period, and btnBuscar fills dgvNomina with each employee's
' prorated salary, novelties, deductions, net pay and a totals row. btnAceptar then runs
' Guardar_Liquidar_Nomina, which works inside one transaction on cn shared as g_Tran. For each
' employee it writes an availability document (DIS), a registration document (RES) linked to the
' availability number, and/or an accounting causation (NOM) with paired debit and credit lines.
' The global flags g_blnGenerarDisponibilidad, g_blnGenerarRegistro and g_blnGenerarCausacion
' choose which documents are written and set the form title, and they are cleared when the form
' closes. Module fields carry state between steps: the period's day count and final month are set
' when a period is chosen, and the document numbers and signatures are set by the header writers
' and read by later writers.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Public Class frmGenerarDocumentoNomina

#Region "Declaración de variables"

  ''' <summary>
  ''' Month number of the selected period's per_hasta, set in cboPeriodo_SelectedIndexChanged. It
  ''' caps several budget sums in f_dblSaldo_Disponible and supplies the upper-case month name used
  ''' in descriptions.
  ''' </summary>
  Dim m_bytMesFinalPeriodo  As Byte
  Dim m_intNomina           As Integer
  ''' <summary>
  ''' Proration divisor for Guardar_Liquidar_Nomina. Only cboPeriodo_SelectedIndexChanged sets this
  ''' field, and it always leaves it at 30. btnBuscar and Asignar_Nomina_Grilla use their own local
  ''' or parameter of the same name.
  ''' </summary>
  Dim m_intDiasPeriodo      As Integer
  ''' <summary>
  ''' Cost centre of the employee currently being processed by Guardar_Liquidar_Nomina. It is set at
  ''' the top of each employee iteration and written into both lines that
  ''' f_IntGuardar_Detalle_Causacion inserts.
  ''' </summary>
  Dim centrocosto           As String
  ''' <summary>
  ''' Numbers of the last DIS, RES and NOM headers written. The registration header stores the
  ''' availability number as num_afe, and causation credit lines store the registration number in
  ''' num_afe and num_reg. Each header writer must therefore run before the writers that read its
  ''' number.
  ''' </summary>
  Dim m_strNumeroDisponibilidad As String
  Dim m_strNumeroRegistro       As String
  Dim m_strNumeroCausacion      As String
  ''' <summary>
  ''' Signature names and positions are copied from the movement-type row by the DIS and RES header
  ''' writers and inserted into the header. When that row is not found they keep whatever the
  ''' previous call left.
  ''' </summary>
  Dim m_strFirmaAprueba     As String
  Dim m_strCargoAprueba     As String
  Dim m_strFirmaRevisa      As String
  Dim m_strCargoRevisa      As String
  Dim m_strFirmaElabora     As String
  Dim m_strCargoElabora     As String

#End Region

#Region "Eventos form"

  ''' <summary>
  ''' Clears all three generation flags so the mode chosen for this form does not carry over to the
  ''' next opening, then releases the form.
  ''' </summary>
  Private Sub frm_FormClosed(ByVal sender As Object,
                             ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                             Handles Me.FormClosed
    g_blnGenerarDisponibilidad = False
    g_blnGenerarRegistro = False
    g_blnGenerarCausacion = False
    Me.Dispose()
  End Sub

#End Region

#Region "Funciones libreria"

  ''' <summary>
  ''' Doubles every single quote so the value can sit inside a quoted SQL literal, for example
  ''' O'Neil becomes O''Neil. Convert.ToString returns an empty string for Nothing and for DBNull,
  ''' so null database values come out as ''.
  ''' </summary>
  Private Function f_strLiteral(ByVal valor As Object) As String
    Return Convert.ToString(valor).Replace("'", "''")
  End Function

  ''' <summary>
  ''' Remaining budget balance of an account for year g_intAño. It is the initial appropriation,
  ''' minus availabilities issued, plus additions, minus reductions, plus transfer credits, minus
  ''' transfer counter-credits, minus deferrals, plus un-deferrals, plus modifications, rounded to 2
  ''' decimals. Every query runs on cn within g_Tran, so it also counts DIS lines written earlier in
  ''' the same uncommitted run. Example: appropriation 1,000,000, DIS 300,000, additions 50,000 and
  ''' nothing else gives 750,000.
  ''' </summary>
  Private Function f_dblSaldo_Disponible(ByVal strCodigoCuenta As String) As Double
    f_dblSaldo_Disponible = 0
    Dim ds As DataSet
    Dim dblAprInicial, dblDisponibilidad, dblAdiciones, dblReducciones, dblCreditos, _
    dblContracreditos,
    dblAplazamientos,
    dblDesaplazamientos,
    dblModificaciones  As Double

    ' The initial appropriation is a single field of the presupuesto row for this account and
    ' year.
    dblAprInicial = SqlS.f_strCampo("presupuesto", "apr_ini",
                                      "cod_cue ='" & f_strLiteral(strCodigoCuenta) & "' AND anno_pre ='" & g_intAño & "'",
                                      cn, g_Tran)

    ' SUM yields NULL when no rows match, so each total goes through f_dblNulo before the
    ' arithmetic. The DIS, DSM, TRA counter-credit and APL totals cover the whole year. The ADI,
    ' TRA credit, DPL and XDI totals only count months up to m_bytMesFinalPeriodo.
    ds = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS disponibilidad FROM view_pre_encabezado_detalle WHERE cod_cue ='" & f_strLiteral(strCodigoCuenta) & "' AND cod_tmp ='DIS' AND " &
                       "YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
    dblDisponibilidad = f_dblNulo(ds.Tables(0).Rows(0).Item("disponibilidad"))

    ds = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS adicion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & f_strLiteral(strCodigoCuenta) & "' AND " &
                       "MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='ADI'", "t", cn, g_Tran)
    dblAdiciones = f_dblNulo(ds.Tables(0).Rows(0).Item("adicion"))

    ' Reductions come from the credit column (cre_det) of DSM movements, not the debit column.
    ds = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS reduccion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & f_strLiteral(strCodigoCuenta) & "' AND cod_tmp ='DSM' AND " &
                       "YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
    dblReducciones = f_dblNulo(ds.Tables(0).Rows(0).Item("reduccion"))

    ' TRA movements are counted on both sides: their debits, up to the final month, add as
    ' credits, and their credits, over the whole year, subtract as counter-credits.
    ds = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS credito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & f_strLiteral(strCodigoCuenta) & "' AND " &
                       "MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='TRA'", "t", cn, g_Tran)
    dblCreditos = f_dblNulo(ds.Tables(0).Rows(0).Item("credito"))

    ds = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS contracredito FROM view_pre_encabezado_detalle WHERE cod_cue ='" & f_strLiteral(strCodigoCuenta) & "' AND cod_tmp ='TRA' AND " &
                       "YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
    dblContracreditos = f_dblNulo(ds.Tables(0).Rows(0).Item("contracredito"))

    ' Deferrals (APL) are read from the credit column and subtract from the balance. Un-deferrals
    ' (DPL) are read from the debit column and add back.
    ds = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS val_aplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" &
                       f_strLiteral(strCodigoCuenta) & "' AND cod_tmp ='APL' AND YEAR(fec_enc) ='" & g_intAño & "'", "t", cn, g_Tran)
    dblAplazamientos = f_dblNulo(ds.Tables(0).Rows(0).Item("val_aplazamiento_gasto"))

    ds = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS val_desaplazamiento_gasto FROM view_pre_encabezado_detalle WHERE cod_cue ='" & f_strLiteral(strCodigoCuenta) & "' AND " &
                       "MONTH(fec_enc) <='" & m_bytMesFinalPeriodo & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='DPL'", "t", cn, g_Tran)
    dblDesaplazamientos = f_dblNulo(ds.Tables(0).Rows(0).Item("val_desaplazamiento_gasto"))

    ' Modifications (XDI) are summed from cre_det up to the final month and are added to the
    ' balance.
    ds = SqlS.f_dsDataSet("SELECT SUM(cre_det) AS val_modificacion FROM view_pre_encabezado_detalle WHERE cod_cue ='" & f_strLiteral(strCodigoCuenta) & "' AND " &
                       "MONTH(fec_enc) <='" & m_bytMesFinalPeriodo & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='XDI'", "t", cn, g_Tran)
    dblModificaciones = f_dblNulo(ds.Tables(0).Rows(0).Item("val_modificacion"))

    ' Worked example: 2,000,000 - 500,000 + 100,000 - 0 + 200,000 - 150,000 - 0 + 0 + 0 =
    ' 1,650,000. Rounding to 2 decimals keeps floating-point residue out of the later "balance
    ' minus value < 0" test.
    f_dblSaldo_Disponible = Math.Round(dblAprInicial - _
                                 dblDisponibilidad + _
                                 dblAdiciones - _
                                 dblReducciones + _
                                 dblCreditos - _
                                 dblContracreditos - _
                                 dblAplazamientos + _
                                 dblDesaplazamientos + _
                                 dblModificaciones, 2)

    dsCerrar(ds)

  End Function

  ''' <summary>
  ''' Creates an availability (DIS) header and returns its identity. The next number is the DIS
  ''' type's con_tmp plus 1, padded to 8 digits (con_tmp 41 gives "00000042"). Debit and credit
  ''' totals are both set to dblValor, and the payroll date is used as both the document date and
  ''' the affected date. The number is then written back as the new consecutive. The caller must
  ''' have opened g_Tran, because every statement here runs in it.
  ''' </summary>
  Private Function f_intGuardar_Encabezado_Disponibilidad(ByVal strCodigoTercero As String, _
                                                          ByVal dblValor As Double, _
                                                          ByVal strDescripcion As String) As Integer
    Dim numero_encabezado As String = ""
    Dim ide_encabezado As Integer
    Dim ds As DataSet

    Dim dsTmp As DataSet = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp='DIS'", "t", cn, g_Tran)
    If dsTmp.Tables(0).Rows.Count > 0 Then
      ' If no DIS row exists, numero_encabezado keeps its initial value and the signature fields
      ' are left as they were.
      numero_encabezado = (dsTmp.Tables(0).Rows(0)("con_tmp") + 1).ToString.PadLeft(8, "0")
      m_strFirmaAprueba = dsTmp.Tables(0).Rows(0)("firma_aprueba")
      m_strCargoAprueba = dsTmp.Tables(0).Rows(0)("cargo_aprueba")
      m_strFirmaRevisa = dsTmp.Tables(0).Rows(0)("firma_revisa")
      m_strCargoRevisa = dsTmp.Tables(0).Rows(0)("cargo_revisa")
      m_strFirmaElabora = dsTmp.Tables(0).Rows(0)("firma_elabora")
      m_strCargoElabora = dsTmp.Tables(0).Rows(0)("cargo_elabora")

    End If
    ' Published for later steps: the nom_generar_nomina update, the registration header's num_afe,
    ' and the lookup of DIS detail lines by number.
    m_strNumeroDisponibilidad = numero_encabezado

    ' Dates are written as yyyyMMdd text from mskFechaNomina; CDate throws if the masked text is
    ' not a valid date. Str always uses a period as the decimal separator, whatever the culture,
    ' so amounts stay parsable by SQL.
    SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, " &
                  "fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, " &
                  "com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) " &
                  "VALUES('" & numero_encabezado & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','DIS','" &
                        "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" &
                        "','" & f_strLiteral(strCodigoTercero) & "','" &
                        "','" &
                        "','" & f_strLiteral(strDescripcion) & "','" & Str(dblValor) & "','" & Str(dblValor) & "','" &
                        "','" & "S" & "','" & f_strLiteral(m_strFirmaAprueba) & "','" & f_strLiteral(m_strCargoAprueba) & "','" &
                         f_strLiteral(m_strFirmaRevisa) & "','" & f_strLiteral(m_strCargoRevisa) & "','" & f_strLiteral(m_strFirmaElabora) & "','" &
                         f_strLiteral(m_strCargoElabora) & "')", cn, g_Tran)

    ' @@identity on the same connection and transaction returns the key of the header row just
    ' inserted. ide_encabezado stays 0 if nothing comes back.
    ds = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
    If ds.Tables(0).Rows.Count > 0 Then
      ide_encabezado = ds.Tables(0).Rows(0).Item("ide_encabezado")
    End If

    ' The counter is advanced only after the insert, in the same transaction, so a rollback undoes
    ' both the header and the consecutive.
    SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & numero_encabezado & "' WHERE cod_tmp ='DIS'", cn, g_Tran)
    Return ide_encabezado
  End Function

  ''' <summary>
  ''' Inserts one debit line of an availability under header ideDisponibilidad and returns the new
  ''' line's identity. cod_equivalente is copied from the presupuesto row for the account and year
  ''' g_intAño. That row must exist, because Rows(0) is read without a check. The credit column is
  ''' always 0.
  ''' </summary>
  Private Function f_intGuardar_Detalle_Disponibilidad(ByVal ideDisponibilidad As Integer, _
                                                       ByVal strCodigoCuenta As String, _
                                                       ByVal strNombreCuenta As String, _
                                                       ByVal intItem As Integer, _
                                                       ByVal dblValorDisponibilidad As Double) As Integer
    Dim dt As DataTable
    Dim ds As DataSet
    Dim ide_detalle As Integer
    ' This lookup uses g_strConexion instead of cn/g_Tran, so it reads committed budget data
    ' outside the running transaction.
    dt = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoCuenta) & "'", g_strConexion)
    SqlS.f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, " &
                  "cod_equivalente, nom_cue, deb_det, cre_det) " &
                  "VALUES('" & ideDisponibilidad & "','" & intItem & "','" & f_strLiteral(strCodigoCuenta) & "','" & _
                       f_strLiteral(dt.Rows(0).Item("cod_equivalente")) & "','" & f_strLiteral(strNombreCuenta) & "','" & _
                       Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)

    ' Identity of the detail line just inserted, or 0 if the query returns no row.
    ds = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
    If ds.Tables(0).Rows.Count > 0 Then
      ide_detalle = ds.Tables(0).Rows(0)("ide_detalle")
    End If
    dsCerrar(ds)
    dtCerrar(dt)
    Return ide_detalle
  End Function

  ''' <summary>
  ''' Same pattern as the DIS header, but for type RES. cod_afe is 'DIS' and num_afe is
  ''' m_strNumeroDisponibilidad, so the availability number must be set, either just generated or
  ''' read back from nom_generar_nomina, before this is called. Signatures come from the RES type
  ''' row.
  ''' </summary>
  Private Function f_intGuardar_Encabezado_Registro(ByVal strCodigoTercero As String, _
                                                    ByVal dblValor As Double, _
                                                    ByVal strDescripcion As String) As Integer
    Dim numero_encabezado As String = ""
    Dim ide_encabezado As Integer
    Dim ds As DataSet

    Dim dsTmp As DataSet = SqlS.f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp ='RES'", "t", cn, g_Tran)
    If dsTmp.Tables(0).Rows.Count > 0 Then
      ' Next registration number is con_tmp + 1 padded to 8 digits, for example 7 becomes
      ' "00000008".
      numero_encabezado = (dsTmp.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0")
      m_strFirmaAprueba = dsTmp.Tables(0).Rows(0)("firma_aprueba")
      m_strCargoAprueba = dsTmp.Tables(0).Rows(0)("cargo_aprueba")
      m_strFirmaRevisa = dsTmp.Tables(0).Rows(0)("firma_revisa")
      m_strCargoRevisa = dsTmp.Tables(0).Rows(0)("cargo_revisa")
      m_strFirmaElabora = dsTmp.Tables(0).Rows(0)("firma_elabora")
      m_strCargoElabora = dsTmp.Tables(0).Rows(0)("cargo_elabora")

    End If

    ' Read later by f_IntGuardar_Detalle_Causacion, which stores it on each causation credit line
    ' as the affected and registered document.
    m_strNumeroRegistro = numero_encabezado

    SqlS.f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, " &
                  "fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, " &
                  "com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) " &
                  "VALUES('" & numero_encabezado & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','RES','DIS','" & _
                        Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & f_strLiteral(m_strNumeroDisponibilidad) & "','" & f_strLiteral(strCodigoTercero) & "','" & _
                        "','" & _
                        "','" & f_strLiteral(strDescripcion) & "','" & Str(dblValor) & "','" & Str(dblValor) & "','" & _
                        "','" & "S" & "','" & f_strLiteral(m_strFirmaAprueba) & "','" & f_strLiteral(m_strCargoAprueba) & "','" & _
                         f_strLiteral(m_strFirmaRevisa) & "','" & f_strLiteral(m_strCargoRevisa) & "','" & f_strLiteral(m_strFirmaElabora) & "','" & f_strLiteral(m_strCargoElabora) & "')", cn, g_Tran)


    ds = SqlS.f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
    If ds.Tables(0).Rows.Count > 0 Then
      ide_encabezado = ds.Tables(0).Rows(0).Item("ide_encabezado")
    End If

    ' Advances the RES consecutive within g_Tran, so a rollback restores it.
    SqlS.f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & numero_encabezado & "' WHERE cod_tmp ='RES'", cn, g_Tran)
    Return ide_encabezado
  End Function

  ''' <summary>
  ''' Same shape as the availability detail, but under a RES header. Callers pass the matching DIS
  ''' detail's ide_det as intItem. The last parameter carries the registration amount even though
  ''' its name says disponibilidad.
  ''' </summary>
  Private Function f_intGuardar_Detalle_Registro(ByVal intIdeRegistro As Integer, _
                                                 ByVal strCodigoCuenta As String, _
                                                 ByVal strNombreCuenta As String, _
                                                 ByVal intItem As Integer, _
                                                 ByVal dblValorDisponibilidad As Double) As Integer
    Dim dt As DataTable
    Dim ds As DataSet
    Dim ide_detalle As Integer

    dt = SqlS.f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoCuenta) & "'", g_strConexion)

    SqlS.f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, " &
                      "cod_equivalente, nom_cue, deb_det, cre_det) " &
                      "VALUES('" & intIdeRegistro & "','" & intItem & "','" & f_strLiteral(strCodigoCuenta) & "','" & _
                           f_strLiteral(dt.Rows(0).Item("cod_equivalente")) & "','" & f_strLiteral(strNombreCuenta) & "','" & _
                           Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)

    ds = SqlS.f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
    If ds.Tables(0).Rows.Count > 0 Then
      ide_detalle = ds.Tables(0).Rows(0)("ide_detalle")
    End If
    dsCerrar(ds)
    dtCerrar(dt)
    Return ide_detalle
  End Function

  ''' <summary>
  ''' Creates a causation voucher header of type NOM for working year g_intAñoTrabajo. Its number is
  ''' con_tmc + 1 padded to 8 digits, and its id_enc is a max-plus-one value from f_strMaximoMas1
  ''' rather than an identity. Totals are not set here; Guardar_Liquidar_Nomina fills deb_enc,
  ''' cre_enc and vlr_doc after all lines are written. The id is read back by type and number,
  ''' newest first.
  ''' </summary>
  Private Function f_intGuardar_Encabezado_Causacion(ByVal strCodigoTercero As String, _
                                                     ByVal strDescripcion As String) As Integer
    Dim numero_encabezado As String = ""
    Dim ide_encabezado As Integer
    Dim codigo_tercero As String
    Dim ds As DataSet

    Dim dsTmp As DataSet = SqlS.f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='NOM' and anno = " & g_intAñoTrabajo & " ", "t", cn, g_Tran)
    If dsTmp.Tables(0).Rows.Count > 0 Then
      numero_encabezado = (dsTmp.Tables(0).Rows(0)("con_tmc") + 1).ToString.PadLeft(8, "0")
    End If
    m_strNumeroCausacion = numero_encabezado

    SqlS.f_intSQL("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, " &
                  "id_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc) " &
                  "VALUES('" &
                        SqlS.f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" &
                        numero_encabezado & "','" &
                        "NOM" & "','" &
                        f_strLiteral(dsTmp.Tables(0).Rows(0)("id_tmc")) & "','" &
                        Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" &
                        f_strLiteral(strCodigoTercero) & "','" &
                        f_strLiteral(strDescripcion) & "','" &
                        "" & "','" &
                        Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" &
                        "" & "','" &
                        "" & "')", cn, g_Tran)

    ' Advances the NOM consecutive for the working year within g_Tran.
    SqlS.f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & numero_encabezado & "' WHERE cod_tmc ='NOM' and anno = " & g_intAñoTrabajo & " ", cn, g_Tran)

    ' SQL Server ignores trailing spaces when comparing strings for equality, so 'NOM ' matches
    ' the 'NOM' written above. ORDER BY id_enc DESC picks the newest header carrying this number.
    ds = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND Num_Enc ='" & numero_encabezado & "' ORDER BY id_enc DESC", "t", cn, g_Tran)
    If ds.Tables(0).Rows.Count > 0 Then
      ide_encabezado = ds.Tables(0).Rows(0).Item("id_enc")
    End If
    If ds.Tables(0).Rows.Count > 0 Then
      codigo_tercero = ds.Tables(0).Rows(0).Item("cod_ter")
    End If
    Return ide_encabezado
  End Function

  ''' <summary>
  ''' Writes one balanced pair of causation lines with the same item under header intIdeCausacion.
  ''' The debit line posts dblValorCausacion to the debit account and its NIIF equivalent. The
  ''' credit line posts the same amount to the credit account. The credit line also carries the
  ''' budget link: cod_afe 'RES', the registration number in num_afe and num_reg, the budget account
  ''' in cod_pre, and the amount in deb_pre. Both lines take the third party from the header and the
  ''' cost centre from centrocosto. Callers discard the return value.
  ''' </summary>
  Private Function f_IntGuardar_Detalle_Causacion(ByVal intIdeCausacion As Integer, _
                                                  ByVal strCodigoDebito As String, _
                                                  ByVal strNombreDebito As String, _
                                                  ByVal strCodigoCredito As String, _
                                                  ByVal strNombreCredito As String, _
                                                  ByVal strCodigoDebitoniif As String, _
                                                  ByVal strNombreDebitoniif As String, _
                                                  ByVal strcodigoCreditoniif As String, _
                                                  ByVal strNombreCreditoniif As String, _
                                                  ByVal strCodigoPresupuesto As String, _
                                                  ByVal intItem As Integer, _
                                                  ByVal dblValorCausacion As Double, _
                                                  ByVal strDescripcion As String) As Integer
    Dim dt As DataTable
    Dim ds As DataSet
    Dim ide_detalle As Integer
    Dim codigo_tercero As String
    Dim dsEncabezado As DataSet

    ' The third party comes from the stored header row, not from a parameter, so every line of a
    ' voucher shares the header's cod_ter.
    dsEncabezado = SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
    If dsEncabezado.Tables(0).Rows.Count > 0 Then
      codigo_tercero = dsEncabezado.Tables(0).Rows(0).Item("cod_ter")
    End If
    dt = SqlS.f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & f_strLiteral(strCodigoPresupuesto) & "'", g_strConexion)

    SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, " &
                  "cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, " &
                  "deb_det, cre_det, " & "bas_gra, cod_afe, num_afe, cod_pre, " &
                  "deb_pre, cre_pre, " & "num_reg, cod_centro_costo, reg_det) " &
                  "VALUES('" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & _
                       intIdeCausacion & "','" & _
                       f_strLiteral(codigo_tercero) & "','" & _
                       intItem & "','" & _
                       f_strLiteral(strCodigoDebito) & "','" & f_strLiteral(strNombreDebito) & "','" & f_strLiteral(strCodigoDebitoniif) & "','" & f_strLiteral(strNombreDebitoniif) & "','" & f_strLiteral(strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo, False))) & "','" & _
                       Str(dblValorCausacion) & "','" & _
                       Str(0) & "','" & "0" & "','" & _
                       "" & "','" & "" & "','" & _
                       "" & "','" & _
                       Str(0) & "','" & _
                       Str(0) & "','" & _
                       "" & "','" & _
                       f_strLiteral(centrocosto) & "','" & _
                       "N" & "');", cn, g_Tran)

    ' Credit side of the pair: the amount goes to cre_det, and the same amount goes to deb_pre
    ' against the budget account, tied to the current registration number.
    SqlS.f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, " &
                  "cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, " &
                  "deb_det, cre_det, " & "bas_gra, cod_afe, num_afe, cod_pre, " &
                  "deb_pre, cre_pre, " & "num_reg,cod_centro_costo, reg_det) " &
                  "VALUES('" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & _
                       intIdeCausacion & "','" & _
                       f_strLiteral(codigo_tercero) & "','" & _
                       intItem & "','" & _
                       f_strLiteral(strCodigoCredito) & "','" & f_strLiteral(strNombreCredito) & "','" & f_strLiteral(strcodigoCreditoniif) & "','" & f_strLiteral(strNombreCreditoniif) & "','" & f_strLiteral(strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo, False))) & "','" & _
                       Str(0) & "','" & _
                       Str(dblValorCausacion) & "','" & "0" & "','" & _
                       "RES" & "','" & f_strLiteral(m_strNumeroRegistro) & "','" & _
                       f_strLiteral(strCodigoPresupuesto) & "','" & _
                       Str(dblValorCausacion) & "','" & _
                       Str(0) & "','" & _
                       f_strLiteral(m_strNumeroRegistro) & "','" & _
                       f_strLiteral(centrocosto) & "','" & _
                       "N" & "');", cn, g_Tran)

    ' Returns ide_det from the first row the query yields for this header, or 0 when there is
    ' none.
    ds = SqlS.f_dsDataSet("SELECT * FROM CON_detalle_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)
    If ds.Tables(0).Rows.Count > 0 Then
      ide_detalle = ds.Tables(0).Rows(0).Item("ide_det")
    End If
    dtCerrar(dt)
    dsCerrar(ds)
    Return ide_detalle
  End Function

#End Region

#Region "Funciones Locales"

  ''' <summary>
  ''' Writes the selected documents for every active employee of the section, all in one
  ''' transaction. It first requires nom_generar_nomina rows for the section and period, then builds
  ''' the voucher description from the section's payroll class. For each employee with a salary row
  ''' for g_intAño, it writes the enabled headers, then the base-salary lines, then the lines for
  ''' retroactive pay, overtime, incentives, allowances and bonuses, and finally the causation
  ''' totals. Any failed check shows a message, rolls back everything and returns False. It returns
  ''' True after the commit.
  ''' </summary>
  Private Function Guardar_Liquidar_Nomina() As Boolean
    Dim ide_encabezado_disponibilidad,
        ide_detalle_disponibilidad,
        ide_encabezado_registro,
        ide_detalle_registro,
        ide_encabezado_causacion As Integer
    Dim dtSueldoTercero,
        dtNovedad,
        dsTercero As DataTable
    Dim ds As DataSet
    Dim intTercero,
        intConcepto As Integer
    Dim dblValorConcepto As Double
    Dim strDescripcion As String
    Dim dblValor As Double

    ' Precondition read outside the transaction: without generated payroll for this section and
    ' period, nothing is written.
    If SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina" & _
                       " WHERE ide_seccion ='" & cboSeccion.ItemData & "'" & _
                       " AND ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion).Rows.Count > 0 Then

      Cursor.Current = Cursors.WaitCursor
      strDescripcion = ""
      Dim n As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_nom_nomina_clase_seccion WHERE ide_seccion ='" & cboSeccion.ItemData & "'", g_strConexion)
      If n.Rows.Count > 0 Then
        ' Payroll class 1 gets a salary description that names the section; any other class gets a
        ' pension description. If the section has no class row, the description stays empty.
        If n.Rows(0).Item("ide_clase_nomina") = 1 Then
          strDescripcion = "SUELDO DE NOMINA DE LA SECCIÓN DE " & cboSeccion.Text & _
                           " CORRESPONDIENTE AL MES DE " & _
                           UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & g_intAño
        Else
          strDescripcion = "MESADA PENSIONAL CORRESPONDIENTE AL MES DE " & _
                           UCase(MonthName(m_bytMesFinalPeriodo, False)) & " AÑO " & g_intAño
        End If
      End If

      ' Employees with status 1 or 2 in their current position (car_actual 'S') in the selected
      ' section. This is read before the transaction starts.
      dsTercero = SqlS.f_dtDataTable("SELECT * FROM view_thu_tercero_cargo" & _
                                     " WHERE (est_tercero ='1' OR est_tercero ='2') AND car_actual ='S' AND ide_seccion ='" & cboSeccion.ItemData & "'", g_strConexion)
      ' Everything from here on shares g_Tran with the helper functions. Each Exit Function below
      ' rolls it back first, and the single Commit comes only after the last employee.
      g_Tran = cn.BeginTransaction

      For intTercero = 0 To dsTercero.Rows.Count - 1
        ' Set before any causation line is written for this employee, because
        ' f_IntGuardar_Detalle_Causacion reads it from the field.
        centrocosto = dsTercero.Rows(intTercero)("cod_centro_costo")

        dtSueldoTercero = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE cod_ter ='" & dsTercero.Rows(intTercero)("cod_ter") & "'" & _
                                             " AND " & "año_salario = " & g_intAño, g_strConexion)

        ' The employee's tercero row must exist, because Rows(0) is read unconditionally.
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE cod_ter ='" & dsTercero.Rows(intTercero)("cod_ter") & "'", g_strConexion)

        ' Employees without a salary row for the year are skipped entirely: no headers, no lines
        ' and no nom_generar_nomina update.
        If dtSueldoTercero.Rows.Count > 0 Then

          ' When tip_personal is "SI" the base amount is 0. Headers are still written with 0, the
          ' DIS and RES base lines are skipped by the dblValor > 0 tests, and the causation pair
          ' is still written with 0.
          If dt.Rows(0).Item("tip_personal") = "SI" Then
            dblValor = 0
          Else
            ' Prorates the basic salary over the period and rounds it to whole units through the
            ' N0 format. Example: 1,000,000 / 30 * 7 = 233,333.33, stored as 233,333. Format and
            ' the conversion back both use the current culture, so the group separator
            ' round-trips.
            dblValor = Format(dsTercero.Rows(intTercero)("sal_basico") / m_intDiasPeriodo * dtSueldoTercero.Rows(0).Item("dia_trabajados"), "N0")
          End If

          dblValorConcepto = 0
          ' The DIS header is written before the balance check further down. If that check fails,
          ' the rollback also removes this header and its consecutive.
          If g_blnGenerarDisponibilidad Then
            ide_encabezado_disponibilidad = f_intGuardar_Encabezado_Disponibilidad(dsTercero.Rows(intTercero)("cod_ter"), dblValor, strDescripcion)

            ' Marks this employee's position in nom_generar_nomina as having an availability and
            ' stores its number. The registration run later reads the number back from here.
            SqlS.f_intSQL("UPDATE nom_generar_nomina SET gen_disponibilidad ='S', " & _
                             "num_disponibilidad ='" & m_strNumeroDisponibilidad & "' WHERE ide_seccion ='" & cboSeccion.ItemData & "'" & _
                             " AND ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                             " AND ide_tercero_cargo ='" & dsTercero.Rows(intTercero)("ide_tercero_cargo") & "'", cn, g_Tran)

          End If

          If g_blnGenerarRegistro Then
            ' In registration mode the availability number comes from the employee's
            ' nom_generar_nomina row. If no row matches, the field is left as it was.
            ds = SqlS.f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & dsTercero.Rows(intTercero)("ide_tercero_cargo") & "'" & _
                                  " AND " & "ide_seccion ='" & cboSeccion.ItemData & "'" & _
                                  " AND " & "ide_periodo ='" & cboPeriodo.ItemData & "'", "t", cn, g_Tran)
            If ds.Tables(0).Rows.Count > 0 Then
              m_strNumeroDisponibilidad = ds.Tables(0).Rows(0).Item("num_disponibilidad")
            End If

            ' A registration cannot be built without a prior availability number, so the whole run
            ' is rolled back.
            If m_strNumeroDisponibilidad = "" Then
              MsgBox("No se ha generado la disponibilidad presupuestal para elaborar el registro presupuestal", _
                           MsgBoxStyle.Information,
                           g_strApp)
              SqlS.DeshacerTransaccion(g_Tran)
              Exit Function
            End If

            ' The availability's date must not be after the payroll date. Example: a DIS dated the
            ' 15th and a payroll date of the 10th aborts the run.
            ds = SqlS.f_dsDataSet("SELECT * FROM pre_encabezado_movimiento WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "'", "t", cn, g_Tran)
            If CDate(ds.Tables(0).Rows(0).Item("fec_enc")) > CDate(mskFechaNomina.Text) Then
              MsgBox("La fecha del registro presupuestal no debe ser menor a la fecha de la disponibilidad presupuestal.", _
                           MsgBoxStyle.Information,
                           g_strApp)
              SqlS.DeshacerTransaccion(g_Tran)
              Exit Function
            End If

            ' The registration header reuses the base amount and description, and references
            ' m_strNumeroDisponibilidad.
            ide_encabezado_registro = f_intGuardar_Encabezado_Registro(dsTercero.Rows(intTercero)("cod_ter"), dblValor, strDescripcion)

            SqlS.f_intSQL("UPDATE nom_generar_nomina SET gen_registro ='S', " & _
                             "num_registro ='" & m_strNumeroRegistro & "' WHERE ide_seccion ='" & cboSeccion.ItemData & "'" & _
                             " AND ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                             " AND ide_tercero_cargo ='" & dsTercero.Rows(intTercero)("ide_tercero_cargo") & "'", cn, g_Tran)

          End If

          If g_blnGenerarCausacion Then
            SqlS.f_dsDataSet("SELECT * FROM nom_generar_nomina WHERE ide_tercero_cargo ='" & dsTercero.Rows(intTercero)("ide_tercero_cargo") & "'" & _
                             " AND " & "ide_seccion ='" & cboSeccion.ItemData & "'" & _
                             " AND " & "ide_periodo ='" & cboPeriodo.ItemData & "'", "t", cn, g_Tran)
            ' One causation voucher header per employee. Its lines are added below, and its totals
            ' are filled at the end of this employee's block.
            ide_encabezado_causacion = f_intGuardar_Encabezado_Causacion(dsTercero.Rows(intTercero)("cod_ter"), strDescripcion)

            SqlS.f_intSQL("UPDATE nom_generar_nomina SET gen_causacion ='S', " & _
                             "num_causacion ='" & m_strNumeroCausacion & "' WHERE ide_seccion ='" & cboSeccion.ItemData & "'" & _
                             " AND ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                             " AND ide_tercero_cargo ='" & dsTercero.Rows(intTercero)("ide_tercero_cargo") & "'", cn, g_Tran)

          End If

          If g_blnGenerarDisponibilidad Then
            ' Balance check on the salary budget account, inside the transaction. Example: balance
            ' 500,000 and base 600,000 gives -100,000, so the run stops and rolls back. The check
            ' runs even when dblValor is 0.
            If f_dblSaldo_Disponible(dtSueldoTercero.Rows(0).Item("cod_cuenta_presupuesto")) - dblValor < 0 Then
              MsgBox("El rubro presupuestal " & _
                           dtSueldoTercero.Rows(0).Item("cod_cuenta_presupuesto") & _
                           dtSueldoTercero.Rows(0).Item("nom_cuenta_presupuesto") & _
                           ", se queda con saldo en rojo, " & _
                           "no puede continuar.",
                           MsgBoxStyle.Information,
                           g_strApp)
              SqlS.DeshacerTransaccion(g_Tran)
              Exit Function

            End If

            ' Only positive base amounts get a DIS line, always with item 1.
            If dblValor > 0 Then
              ide_detalle_disponibilidad = f_intGuardar_Detalle_Disponibilidad(ide_encabezado_disponibilidad,
                                                                               dtSueldoTercero.Rows(0).Item("cod_cuenta_presupuesto"), _
                                                                               dtSueldoTercero.Rows(0).Item("nom_cuenta_presupuesto"), 1, dblValor)
            End If

          End If

          If g_blnGenerarRegistro Then
            ' Finds the DIS line for this availability number, account and exact debit amount.
            ' dblValor is already a whole number, so the concatenated SQL number has no decimal
            ' separator. On a match, its ide_det becomes the item of the RES line.
            ds = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND cod_cue ='" & dtSueldoTercero.Rows(0).Item("cod_cuenta_presupuesto") & "'" & _
                                  " AND " & "deb_det =" & dblValor, "t", cn, g_Tran)
            If ds.Tables(0).Rows.Count > 0 Then
              ide_detalle_disponibilidad = ds.Tables(0).Rows(0).Item("ide_det")
            End If
            ' Same positive-amount rule as the DIS line, so tip_personal "SI" employees get no
            ' base RES line.
            If dblValor > 0 Then
              ide_detalle_registro = f_intGuardar_Detalle_Registro(ide_encabezado_registro,
                                                                   dtSueldoTercero.Rows(0).Item("cod_cuenta_presupuesto"), _
                                                                   dtSueldoTercero.Rows(0).Item("nom_cuenta_presupuesto"), ide_detalle_disponibilidad, _
                                                                   dblValor)
            End If

          End If

          If g_blnGenerarCausacion Then
            ' Posts the base salary pair using the causation and NIIF accounts from the salary
            ' view. ide_detalle_registro is passed as the item.
            f_IntGuardar_Detalle_Causacion(ide_encabezado_causacion, dtSueldoTercero.Rows(0).Item("cod_cuenta_debito_causacion"), _
                                                                     dtSueldoTercero.Rows(0).Item("nom_cuenta_debito_causacion"), _
                                                                     dtSueldoTercero.Rows(0).Item("cod_cuenta_credito_causacion"), _
                                                                     dtSueldoTercero.Rows(0).Item("nom_cuenta_credito_causacion"), _
                                                                     dtSueldoTercero.Rows(0).Item("cod_cuenta_debito_causacion_niif"), _
                                                                     dtSueldoTercero.Rows(0).Item("nom_cuenta_debito_causacion_niif"), _
                                                                     dtSueldoTercero.Rows(0).Item("cod_cuenta_credito_causacion_niif"), _
                                                                     dtSueldoTercero.Rows(0).Item("nom_cuenta_credito_causacion_niif"), _
                                                                     dtSueldoTercero.Rows(0).Item("cod_cuenta_presupuesto"), _
                                                                     ide_detalle_registro,
                                                                     dblValor,
                                                                     strDescripcion)
          End If

          ' --RETROACTIVOS--
          dtNovedad = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_retroactivo_sueldo " & _
                                       "WHERE cod_ter ='" & dsTercero.Rows(intTercero)("cod_ter") & "' AND " & _
                                       "ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)

          ' Retroactive pay for this employee and period. Each row is prorated like the salary,
          ' for example 300,000 / 30 * 15 = 150,000.
          For intConcepto = 0 To dtNovedad.Rows.Count - 1
            dblValorConcepto = Format(dtNovedad.Rows(intConcepto).Item("val_novedad_retroactivo") / m_intDiasPeriodo * dtSueldoTercero.Rows(0).Item("dia_trabajados"), "N0")

            If g_blnGenerarDisponibilidad Then
              ' Each concept is checked against its own budget account before its DIS line is
              ' written.
              If f_dblSaldo_Disponible(dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto")) - dblValorConcepto < 0 Then
                MsgBox("El rubro presupuestal " & _
                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto") & _
                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto") & _
                             ", se queda con saldo en rojo, " & _
                             "no puede continuar.",
                             MsgBoxStyle.Information,
                             g_strApp)
                SqlS.DeshacerTransaccion(g_Tran)
                Exit Function

              End If
              ' The item number is 60 minus the row index: the first concept gets 60, the second
              ' 59. Overtime, incentives and allowances restart at 60 under the same header, and
              ' bonuses start at 30.
              ide_detalle_disponibilidad = f_intGuardar_Detalle_Disponibilidad(ide_encabezado_disponibilidad, _
                                                                               dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                                                               dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto"), _
                                                                               60 - intConcepto, dblValorConcepto)
            End If

            If g_blnGenerarRegistro Then
              ' For retroactive pay and overtime, this lookup matches the employee's salary budget
              ' account. For incentives, allowances and bonuses, it matches the novelty's own
              ' account.
              ds = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND cod_cue ='" & dtSueldoTercero.Rows(0).Item("cod_cuenta_presupuesto") & "'" & _
                                    " AND deb_det =" & dblValorConcepto, "t", cn, g_Tran)
              If ds.Tables(0).Rows.Count > 0 Then
                ide_detalle_disponibilidad = ds.Tables(0).Rows(0).Item("ide_det")
              End If
              ' Unlike the base salary, concept lines have no positive-amount test, so a concept
              ' that prorates to 0 still gets RES and causation lines.
              ide_detalle_registro = f_intGuardar_Detalle_Registro(ide_encabezado_registro, _
                                                                   dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                                                   dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto"), _
                                                                   ide_detalle_disponibilidad, dblValorConcepto)
            End If

            If g_blnGenerarCausacion Then
              f_IntGuardar_Detalle_Causacion(ide_encabezado_causacion, _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_debito_causacion"), _
                                                                     dtNovedad.Rows(intConcepto).Item("nom_cuenta_debito_causacion"), _
                                                                     dtNovedad.Rows(intConcepto).Item("cod_cuenta_credito_causacion"), _
                                                                     dtNovedad.Rows(intConcepto).Item("nom_cuenta_credito_causacion"), _
                                                                     dtNovedad.Rows(intConcepto).Item("cod_cuenta_debito_causacion_niif"), _
                                                                     dtNovedad.Rows(intConcepto).Item("nom_cuenta_debito_causacion_niif"), _
                                                                     dtNovedad.Rows(intConcepto).Item("cod_cuenta_credito_causacion_niif"), _
                                                                     dtNovedad.Rows(intConcepto).Item("nom_cuenta_credito_causacion_niif"), _
                                                                     dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                                                     ide_detalle_registro,
                                                                     dblValorConcepto,
                                                                     strDescripcion)
            End If

          Next

          ' --HORAS extras--
          dtNovedad = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_horasextras " & _
                                       "WHERE cod_ter ='" & dsTercero.Rows(intTercero)("cod_ter") & "' AND " & _
                                       "ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)

          ' Overtime rows for this employee and period, prorated by the same formula and passed
          ' through the same three steps as retroactive pay.
          For intConcepto = 0 To dtNovedad.Rows.Count - 1
            dblValorConcepto = Format(dtNovedad.Rows(intConcepto).Item("val_novedad_horasextras") / m_intDiasPeriodo * dtSueldoTercero.Rows(0).Item("dia_trabajados"), "N0")

            If g_blnGenerarDisponibilidad Then
              If f_dblSaldo_Disponible(dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto")) - dblValorConcepto < 0 Then
                MsgBox("El rubro presupuestal " & _
                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto") & _
                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto") & _
                             ", se queda con saldo en rojo, " & _
                             "no puede continuar.",
                             MsgBoxStyle.Information,
                             g_strApp)
                SqlS.DeshacerTransaccion(g_Tran)
                Exit Function

              End If
              ide_detalle_disponibilidad = f_intGuardar_Detalle_Disponibilidad(ide_encabezado_disponibilidad, _
                                                                               dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                                                               dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto"), _
                                                                               60 - intConcepto, dblValorConcepto)
            End If
            If g_blnGenerarRegistro Then
              ds = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND cod_cue ='" & dtSueldoTercero.Rows(0).Item("cod_cuenta_presupuesto") & "'" & _
                                    " AND " & "deb_det =" & dblValorConcepto, "t", cn, g_Tran)
              If ds.Tables(0).Rows.Count > 0 Then
                ide_detalle_disponibilidad = ds.Tables(0).Rows(0).Item("ide_det")
              End If
              ide_detalle_registro = f_intGuardar_Detalle_Registro(ide_encabezado_registro, _
                                                                   dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                                                   dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto"), _
                                                                   ide_detalle_disponibilidad, dblValorConcepto)
            End If

            If g_blnGenerarCausacion Then
              f_IntGuardar_Detalle_Causacion(ide_encabezado_causacion, _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_debito_causacion"), _
                                                                     dtNovedad.Rows(intConcepto).Item("nom_cuenta_debito_causacion"), _
                                                                     dtNovedad.Rows(intConcepto).Item("cod_cuenta_credito_causacion"), _
                                                                     dtNovedad.Rows(intConcepto).Item("nom_cuenta_credito_causacion"), _
                                                                     dtNovedad.Rows(intConcepto).Item("cod_cuenta_debito_causacion_niif"), _
                                                                     dtNovedad.Rows(intConcepto).Item("nom_cuenta_debito_causacion_niif"), _
                                                                     dtNovedad.Rows(intConcepto).Item("cod_cuenta_credito_causacion_niif"), _
                                                                     dtNovedad.Rows(intConcepto).Item("nom_cuenta_credito_causacion_niif"), _
                                                                     dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                                                     ide_detalle_registro,
                                                                     dblValorConcepto,
                                                                     strDescripcion)
            End If
          Next

          ' --INCENTIVOS--
          dtNovedad = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_incentivo " & _
                                       "WHERE cod_ter ='" & dsTercero.Rows(intTercero)("cod_ter") & "' AND " & _
                                       "ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)

          ' Incentive rows, prorated the same way. The DIS lookup here uses the incentive's own
          ' budget account.
          For intConcepto = 0 To dtNovedad.Rows.Count - 1
            dblValorConcepto = Format(dtNovedad.Rows(intConcepto).Item("val_novedad_incentivo") / m_intDiasPeriodo * dtSueldoTercero.Rows(0).Item("dia_trabajados"), "N0")

            If g_blnGenerarDisponibilidad Then
              If f_dblSaldo_Disponible(dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto")) - dblValorConcepto < 0 Then
                MsgBox("El rubro presupuestal " & _
                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto") & _
                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto") & _
                             ", se queda con saldo en rojo, " & _
                             "no puede continuar.",
                             MsgBoxStyle.Information,
                             g_strApp)
                SqlS.DeshacerTransaccion(g_Tran)
                Exit Function
              End If
              ide_detalle_disponibilidad = f_intGuardar_Detalle_Disponibilidad(ide_encabezado_disponibilidad, _
                                                                               dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                                                               dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto"), _
                                                                               60 - intConcepto, dblValorConcepto)
            End If

            If g_blnGenerarRegistro Then
              ds = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND cod_cue ='" & dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto") & "'" & _
                                    " AND " & "deb_det =" & dblValorConcepto, "t", cn, g_Tran)
              If ds.Tables(0).Rows.Count > 0 Then
                ide_detalle_disponibilidad = ds.Tables(0).Rows(0).Item("ide_det")
              End If
              ide_detalle_registro = f_intGuardar_Detalle_Registro(ide_encabezado_registro,
                                                                   dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"),
                                                                   dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto"),
                                                                   ide_detalle_disponibilidad, dblValorConcepto)
            End If

            If g_blnGenerarCausacion Then
              f_IntGuardar_Detalle_Causacion(ide_encabezado_causacion, _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_debito_causacion"), _
                                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_debito_causacion"), _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_credito_causacion"), _
                                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_credito_causacion"), _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_debito_causacion_niif"), _
                                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_debito_causacion_niif"), _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_credito_causacion_niif"), _
                                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_credito_causacion_niif"), _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                             ide_detalle_registro,
                                             dblValorConcepto,
                                             strDescripcion)
            End If
          Next

          ' --AUXILIOS--
          dtNovedad = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_auxilio " & _
                                       "WHERE cod_ter ='" & dsTercero.Rows(intTercero)("cod_ter") & "' AND " & _
                                       "ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)

          ' Allowance rows, prorated the same way and checked against their own budget accounts.
          For intConcepto = 0 To dtNovedad.Rows.Count - 1
            dblValorConcepto = Format(dtNovedad.Rows(intConcepto).Item("val_novedad_auxilio") / m_intDiasPeriodo * dtSueldoTercero.Rows(0).Item("dia_trabajados"), "N0")

            If g_blnGenerarDisponibilidad Then
              If f_dblSaldo_Disponible(dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto")) - dblValorConcepto < 0 Then
                MsgBox("El rubro presupuestal " & _
                                 dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto") & _
                                 dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto") & _
                                 ", se queda con saldo en rojo, " & _
                                 "no puede continuar.",
                                 MsgBoxStyle.Information,
                                 g_strApp)
                SqlS.DeshacerTransaccion(g_Tran)
                Exit Function

              End If
              ide_detalle_disponibilidad = f_intGuardar_Detalle_Disponibilidad(ide_encabezado_disponibilidad, _
                                                                               dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                                                               dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto"), _
                                                                               60 - intConcepto,
                                                                               dblValorConcepto)
            End If

            If g_blnGenerarRegistro Then
              ds = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND cod_cue ='" & dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto") & "'" & _
                                    " AND " & "deb_det =" & dblValorConcepto, "t", cn, g_Tran)
              If ds.Tables(0).Rows.Count > 0 Then
                ide_detalle_disponibilidad = ds.Tables(0).Rows(0).Item("ide_det")
              End If
              ide_detalle_registro = f_intGuardar_Detalle_Registro(ide_encabezado_registro,
                                                                   dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"),
                                                                   dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto"),
                                                                   ide_detalle_disponibilidad, dblValorConcepto)
            End If

            If g_blnGenerarCausacion Then
              ' Allowances pass "0" for all four NIIF code and name fields, so their causation
              ' lines carry no NIIF accounts.
              f_IntGuardar_Detalle_Causacion(ide_encabezado_causacion, _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_debito_causacion"), _
                                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_debito_causacion"), _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_credito_causacion"), _
                                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_credito_causacion"), _
                                             "0", "0", "0", "0", _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                             ide_detalle_registro,
                                             dblValorConcepto,
                                             strDescripcion)
            End If

          Next


          ' --BONIFICACIONES--
          dtNovedad = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_bonificacion " & _
                                       "WHERE cod_ter ='" & dsTercero.Rows(intTercero)("cod_ter") & "' AND " & _
                                       "ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)

          ' Bonus rows, prorated the same way. Their DIS item numbers count down from 30 instead
          ' of 60.
          For intConcepto = 0 To dtNovedad.Rows.Count - 1
            dblValorConcepto = Format(dtNovedad.Rows(intConcepto).Item("val_novedad_bonificacion") / m_intDiasPeriodo * dtSueldoTercero.Rows(0).Item("dia_trabajados"), "N0")

            If g_blnGenerarDisponibilidad Then
              If f_dblSaldo_Disponible(dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto")) - dblValorConcepto < 0 Then
                MsgBox("El rubro presupuestal " & _
                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto") & _
                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto") & _
                             ", se queda con saldo en rojo, " & _
                             "no puede continuar.",
                             MsgBoxStyle.Information,
                             g_strApp)
                SqlS.DeshacerTransaccion(g_Tran)
                Exit Function
              End If
              ' Item 30 minus the index: the first bonus gets 30, the second 29.
              ide_detalle_disponibilidad = f_intGuardar_Detalle_Disponibilidad(ide_encabezado_disponibilidad, _
                                                                               dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                                                               dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto"), _
                                                                               30 - intConcepto,
                                                                               dblValorConcepto)
            End If

            If g_blnGenerarRegistro Then
              ds = SqlS.f_dsDataSet("SELECT * FROM view_pre_encabezado_detalle WHERE cod_tmp ='DIS' AND num_enc ='" & m_strNumeroDisponibilidad & "' AND cod_cue ='" & dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto") & "'" & _
                                    " AND " & "deb_det =" & dblValorConcepto, "t", cn, g_Tran)
              If ds.Tables(0).Rows.Count > 0 Then
                ide_detalle_disponibilidad = ds.Tables(0).Rows(0).Item("ide_det")
              End If
              ide_detalle_registro = f_intGuardar_Detalle_Registro(ide_encabezado_registro, _
                                                                   dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                                                   dtNovedad.Rows(intConcepto).Item("nom_cuenta_presupuesto"), _
                                                                   ide_detalle_disponibilidad, dblValorConcepto)
            End If

            If g_blnGenerarCausacion Then
              f_IntGuardar_Detalle_Causacion(ide_encabezado_causacion, _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_debito_causacion"), _
                                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_debito_causacion"), _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_credito_causacion"), _
                                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_credito_causacion"), _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_debito_causacion_niif"), _
                                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_debito_causacion_niif"), _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_credito_causacion_niif"), _
                                             dtNovedad.Rows(intConcepto).Item("nom_cuenta_credito_causacion_niif"), _
                                             dtNovedad.Rows(intConcepto).Item("cod_cuenta_presupuesto"), _
                                             ide_detalle_registro,
                                             dblValorConcepto,
                                             strDescripcion)
            End If

          Next

          If g_blnGenerarCausacion Then
          ' Header totals are the sums over all lines written to this voucher. Every pair has
          ' equal debit and credit, so both sums match. Example: base 600,000 plus an allowance of
          ' 100,000 gives 700,000 on each side.
          ds = SqlS.f_dsDataSet("SELECT SUM(deb_det) AS debito, " & _
                                          "SUM(cre_det) AS credito " & _
                                          "FROM con_detalle_movimiento " & _
                                          "WHERE id_enc ='" & ide_encabezado_causacion & "'", "c", cn, g_Tran)

          ' deb_enc and vlr_doc both take the debit sum, and cre_enc takes the credit sum.
          SqlS.f_intSQL("UPDATE con_encabezado_movimiento SET deb_enc ='" & Str(ds.Tables(0).Rows(0).Item("debito")) & "', " & _
                           "cre_enc ='" & Str(ds.Tables(0).Rows(0).Item("credito")) & "', vlr_doc ='" & Str(ds.Tables(0).Rows(0).Item("debito")) & "' " & _
                           "WHERE id_enc ='" & ide_encabezado_causacion & "'", cn, g_Tran)
          dsCerrar(ds)
          End If

        dtCerrar(dtSueldoTercero)

      End If

      Next
      ' The employee list is released only after the loop, because every iteration reads from it.
      dtCerrar(dsTercero)
      ' Single commit for all employees. Until here no header, line, counter or nom_generar_nomina
      ' change is visible to other connections.
      g_Tran.Commit()

    Else
      ' Shown when payroll has not been generated for the section and period. Nothing has been
      ' written and the function returns False.
      MsgBox("No se ha generado la nomina para la sección " & cboSeccion.Text & " para el periodo " & cboPeriodo.Text & " por lo tanto no se puede generar las disponibilidades", MsgBoxStyle.Information, g_strApp)
      Exit Function
    End If
    ' Reached only after the commit.
    Guardar_Liquidar_Nomina = True

  End Function

#End Region

#Region "Eventos de los controles"

  ''' <summary>
  ''' Validates the configuration row and the grid, asks for confirmation, then runs
  ''' Guardar_Liquidar_Nomina and closes the form. The form closes whatever the function returns.
  ''' Errors jump to ControlError, where the transaction is rolled back when f_blnError returns
  ''' True.
  ''' </summary>
  Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles btnAceptar.Click
    ' Carries a start date, end date and table name for the configuration check below.
    Dim FchProgramacion As New Expiracion
    On Error GoTo ControlError

    Cursor.Current = Cursors.WaitCursor

    '------ Parametros configuracion para funcionamiento
    With FchProgramacion
      .FechaInicio = "20110601"
      .FechaFinal = "20311210"
      .Tabla = "configuracion"
    End With
    VerificarCampos("configuracion", FchProgramacion.FechaInicio, FchProgramacion.FechaFinal)
    ' Writes FechaFinal into c2 of every configuracion row.
    SqlS.f_intSQL("UPDATE configuracion SET c2 ='" & FchProgramacion.FechaFinal & "'", cn, g_Tran)
    ' Both sides are fixed-width yyyyMMdd text, so the string comparison follows date order. If
    ' any row's c2 is earlier than the payroll date, a critical message is shown and saving stops.
    If SqlS.f_dtDataTable("SELECT * FROM configuracion WHERE c2 <'" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "'", g_strConexion).Rows.Count > 0 Then
      MsgBox("¡Error crítico de la aplicación!!!.  Consulte con su proveedor. Módulo de Nómina violation at address 00410D38", MsgBoxStyle.Critical, g_strApp)
      Exit Sub
    End If


    ' An empty grid means Buscar has not run or found no employees, so saving is refused and focus
    ' moves to the search button.
    If dgvNomina.RowCount = 0 Then
      MsgBox("Debe buscar la nómina para guardar los datos.'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
      btnBuscar.Focus()
      Exit Sub
    End If

    ' Choosing No leaves everything untouched.
    If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub

    ' The Boolean result is ignored. Failed checks have already shown their own message and rolled
    ' back.
    Guardar_Liquidar_Nomina()
    Me.Close()

    Exit Sub
' Rolls back g_Tran only when f_blnError returns True.
ControlError:
    If f_blnError() Then
      SqlS.DeshacerTransaccion(g_Tran)
    End If
  End Sub

  ''' <summary>
  ''' Builds the controls, loads the sections, then fills cboMes from the "meses" table with codes 1
  ''' to 12, ordered by code, shown in upper case.
  ''' </summary>
  Public Sub New()
    InitializeComponent()
    Llenar_Seccion()
    SqlS.LlenarObjeto("meses",
                          "UPPER(nom_mes)",
                          "cod_mes",
                          "cod_mes > 0 AND cod_mes < 13",
                          "cod_mes",
                          cboMes,
                          g_strConexion)
    ' Selects the current month by position, which relies on the list holding the twelve months in
    ' order starting with month 1.
    cboMes.SelectedIndex = Month(Now) - 1
  End Sub

  ''' <summary>
  ''' Fills cboSeccion with one ItemData per section, ordered by name. The display text is the name
  ''' and ItemData is ide_seccion, which every query on this form filters by.
  ''' </summary>
  Private Sub Llenar_Seccion()
    Dim n As DataTable
    Dim intCont As Integer
    On Error GoTo ControlError

    n = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
    For intCont = 0 To n.Rows.Count - 1
      cboSeccion.Items.Add(New ItemData(n.Rows(intCont).Item("nom_seccion"), _
                                          n.Rows(intCont).Item("ide_seccion")))
    Next
ControlError:
    f_blnError()

  End Sub

  ''' <summary>
  ''' Closing here fires FormClosed, which clears the generation flags.
  ''' </summary>
  Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles btnCancelar.Click

    Me.Close()

  End Sub

  ''' <summary>
  ''' Reloads the periods for the chosen section, showing only those still open (per_cerrado 'N').
  ''' Each entry reads "dd - MMM - yyyy - dd - MMM - yyyy" and carries ide_periodo.
  ''' </summary>
  Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                                              Handles cboSeccion.SelectedIndexChanged
    Dim n As DataTable
    Dim intCont As Integer

    ' Cleared first, so periods from the previous section never remain, even when no section is
    ' selected.
    cboPeriodo.Items.Clear()

    If cboSeccion.SelectedIndex <> -1 Then
      n = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & cboSeccion.ItemData & "' AND per_cerrado ='N'", g_strConexion)

      For intCont = 0 To n.Rows.Count - 1
        cboPeriodo.Items.Add(New ItemData(Format(n.Rows(intCont).Item("per_desde"), "dd - MMM - yyyy") _
                                            & " - " & _
                                            Format(n.Rows(intCont).Item("per_hasta"), "dd - MMM - yyyy") _
                                            , n.Rows(intCont).Item("ide_periodo")))
      Next

    End If

  End Sub

  ''' <summary>
  ''' Rebuilds the payroll date as dd/MM/yyyy from the day box, the month combo and txtAño. Example:
  ''' day "5", month 3 gives "05/03/" followed by the year. A day above 31 is clamped to 31, 30 or
  ''' 28 depending on the month. Days from 29 to 31 pass unchanged for every month.
  ''' </summary>
  Private Sub txtDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.Leave
    Dim strMes As String

    txtDia.Text = txtDia.Text.PadLeft(2, "0")

    ' Pads the month to two digits, for example 3 becomes "03".
    If cboMes.ItemData < 10 Then
      strMes = "0" & cboMes.ItemData
    Else
      strMes = cboMes.ItemData
    End If
    ' The clamp only fires above 31. Example: "45" in April becomes "30", and in February becomes
    ' "28".
    If f_Val(txtDia.Text) > 31 Then
      If cboMes.ItemData = 1 Or _
       cboMes.ItemData = 3 Or _
         cboMes.ItemData = 5 Or _
         cboMes.ItemData = 7 Or _
         cboMes.ItemData = 8 Or _
         cboMes.ItemData = 10 Or _
         cboMes.ItemData = 12 Then

        txtDia.Text = "31"

      ElseIf cboMes.ItemData = 4 Or _
             cboMes.ItemData = 6 Or _
             cboMes.ItemData = 9 Or _
             cboMes.ItemData = 11 Then

        txtDia.Text = "30"
      Else

        txtDia.Text = "28"
      End If
    End If

    ' mskFechaNomina is the date the save step parses with CDate for every document, so it must
    ' hold a valid date before saving.
    mskFechaNomina.Text = txtDia.Text & "/" & strMes & "/" & txtAño.Text

  End Sub

  ''' <summary>
  ''' Same date rebuild as txtDia_Leave, so the payroll date reflects the month even when the month
  ''' combo is the last control left.
  ''' </summary>
  Private Sub cboMes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMes.Leave
    Dim strMes As String

    txtDia.Text = txtDia.Text.PadLeft(2, "0")
    If cboMes.ItemData < 10 Then
      strMes = "0" & cboMes.ItemData
    Else
      strMes = cboMes.ItemData
    End If
    If f_Val(txtDia.Text) > 31 Then
      If cboMes.ItemData = 1 Or Me.cboMes.ItemData = 3 Or _
         cboMes.ItemData = 5 Or _
         cboMes.ItemData = 7 Or _
         cboMes.ItemData = 8 Or _
         cboMes.ItemData = 10 Or _
         cboMes.ItemData = 12 Then

        Me.txtDia.Text = "31"

      ElseIf cboMes.ItemData = 4 Or _
             cboMes.ItemData = 6 Or _
             cboMes.ItemData = 9 Or _
             cboMes.ItemData = 11 Then

        txtDia.Text = "30"
      Else

        txtDia.Text = "28"
      End If
    End If

    mskFechaNomina.Text = Me.txtDia.Text & "/" & strMes & "/" & txtAño.Text

  End Sub

  ''' <summary>
  ''' Loads the chosen period, sets the fixed 30-day divisor and the final month, shows the period's
  ''' month and year, and moves focus to the day box.
  ''' </summary>
  Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                                              Handles cboPeriodo.SelectedIndexChanged
    Dim n As DataTable
    ' The period must start in working year g_intAñoTrabajo, because Rows(0) is read without a
    ' check.
    n = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago" & _
                           " WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "'" & _
                           " and YEAR(per_desde)='" & g_intAñoTrabajo & "'", g_strConexion)
    ' Inclusive day count: the 1st to the 31st gives 30 + 1 = 31.
    m_intDiasPeriodo = DateDiff(DateInterval.Day, CDate(n.Rows(0).Item("per_desde")), CDate(n.Rows(0).Item("per_hasta")), Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) + 1
    ' Any count other than 30 becomes 30, so every period prorates over 30 days. A 15-day period
    ' with 15 days worked gives half the salary.
    If m_intDiasPeriodo < 30 Or m_intDiasPeriodo > 30 Then
        m_intDiasPeriodo = 30
      End If
    ' Feeds the month filters in f_dblSaldo_Disponible and the month names appended to
    ' descriptions.
    m_bytMesFinalPeriodo = Month(CDate(n.Rows(0).Item("per_hasta")))
    txtMes.Text = UCase(MonthName(Month(CDate(n.Rows(0).Item("per_hasta"))), False))
    ' txtAño supplies the year part of the date rebuilt from the day and month controls.
    txtAño.Text = Year(CDate(n.Rows(0).Item("per_hasta")))
    dtCerrar(n)
    txtDia.Focus()
  End Sub

  ''' <summary>
  ''' Adds one grid column per distinct novelty in the selected period. Each column is named
  ''' prefix_id (for example "auxilio_4"), has a lower-case header, width 130, right alignment and
  ''' N0 format. The order is retroactive pay, incentives, allowances, bonuses, val_devengado,
  ''' overtime, deductions, discounts, net_pagado. Asignar_Nomina_Grilla and Totalizar_Nomina find
  ''' cells by these same names.
  ''' </summary>
  Private Sub Crear_Estructura_Grilla(ByVal dgv As DataGridView)
    Dim dt As DataTable
    Dim intCont As Integer
    Dim strColumn As String

    ' GROUP BY gives one row per id and name, so each novelty gets exactly one column.
    dt = SqlS.f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                     " GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)
    For intCont = 0 To dt.Rows.Count - 1
      With dgv
        strColumn = "retroactivo_" & dt.Rows(intCont).Item("ide_retroactivo")
        .Columns.Add(strColumn, dt.Rows(intCont).Item("nom_retroactivo").ToString.ToLower)
        .Columns(strColumn).Width = 130
        .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .Columns(strColumn).DefaultCellStyle.Format = "N0"

      End With
    Next

    dt = SqlS.f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                     " GROUP BY ide_incentivo, nom_incentivo", g_strConexion)
    For intCont = 0 To dt.Rows.Count - 1
      With dgv
        strColumn = "incentivo_" & dt.Rows(intCont).Item("ide_incentivo")
        .Columns.Add(strColumn, dt.Rows(intCont).Item("nom_incentivo").ToString.ToLower)
        .Columns(strColumn).Width = 130
        .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .Columns(strColumn).DefaultCellStyle.Format = "N0"
      End With
    Next

    dt = SqlS.f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                     " GROUP BY ide_auxilio, nom_auxilio", g_strConexion)
    For intCont = 0 To dt.Rows.Count - 1
      With dgv
        strColumn = "auxilio_" & dt.Rows(intCont).Item("ide_auxilio")
        .Columns.Add(strColumn, dt.Rows(intCont).Item("nom_auxilio").ToString.ToLower)
        .Columns(strColumn).Width = 130
        .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .Columns(strColumn).DefaultCellStyle.Format = "N0"
      End With
    Next

    dt = SqlS.f_dtDataTable("SELECT ide_aporte_primaservicios, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                     " GROUP BY ide_aporte_primaservicios, nom_aporte_primaservicios", g_strConexion)
    For intCont = 0 To dt.Rows.Count - 1
      With dgv
        strColumn = "primas_" & dt.Rows(intCont).Item("ide_aporte_primaservicios")
        .Columns.Add(strColumn, dt.Rows(intCont).Item("nom_aporte_primaservicios").ToString.ToLower)
        .Columns(strColumn).Width = 130
        .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .Columns(strColumn).DefaultCellStyle.Format = "N0"
      End With
    Next

    dt = SqlS.f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                     " GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)
    For intCont = 0 To dt.Rows.Count - 1
      With dgv
        strColumn = "bonificacion_" & dt.Rows(intCont).Item("ide_bonificacion")
        .Columns.Add(strColumn, dt.Rows(intCont).Item("nom_bonificacion").ToString.ToLower)
        .Columns(strColumn).Width = 130
        .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .Columns(strColumn).DefaultCellStyle.Format = "N0"
      End With
    Next

    ' Earned-pay column, placed after the earning novelties that add into it and before overtime.
    dgv.Columns.Add("val_devengado", "Salario Devengado")
    dgv.Columns("val_devengado").Width = 130
    dgv.Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    dgv.Columns("val_devengado").DefaultCellStyle.Format = "N0"

    dt = SqlS.f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                     " GROUP BY ide_horasextras, nom_horasextras", g_strConexion)
    For intCont = 0 To dt.Rows.Count - 1
      With dgv
        strColumn = "horasextras_" & dt.Rows(intCont).Item("ide_horasextras")
        .Columns.Add(strColumn, dt.Rows(intCont).Item("nom_horasextras").ToString.ToLower)
        .Columns(strColumn).Width = 130
        .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .Columns(strColumn).DefaultCellStyle.Format = "N0"
      End With
    Next
    

    dt = SqlS.f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                     " GROUP BY ide_deduccion, nom_deduccion", g_strConexion)
    For intCont = 0 To dt.Rows.Count - 1
      With dgv
        strColumn = "deduccion_" & dt.Rows(intCont).Item("ide_deduccion")
        .Columns.Add(strColumn, dt.Rows(intCont).Item("nom_deduccion").ToString.ToLower)
        .Columns(strColumn).Width = 130
        .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .Columns(strColumn).DefaultCellStyle.Format = "N0"
      End With
    Next

    dt = SqlS.f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                     " GROUP BY ide_descuento, nom_descuento", g_strConexion)
    For intCont = 0 To dt.Rows.Count - 1
      With dgv
        strColumn = "descuento_" & dt.Rows(intCont).Item("ide_descuento")
        .Columns.Add(strColumn, dt.Rows(intCont).Item("nom_descuento").ToString.ToLower)
        .Columns(strColumn).Width = 130
        .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .Columns(strColumn).DefaultCellStyle.Format = "N0"
      End With
    Next

    ' Net-pay column, always added last.
    dgv.Columns.Add("net_pagado", "Neto Pagado")
    dgv.Columns("net_pagado").Width = 120
    dgv.Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    dgv.Columns("net_pagado").DefaultCellStyle.Format = "N0"

    dtCerrar(dt)
  End Sub

  ''' <summary>
  ''' Adds one row per active employee of the section with a salary for g_intAño, ordered by name.
  ''' Base earned pay is salary / days * days worked. Earning novelties are prorated and added to
  ''' val_devengado. Deductions are prorated, while discounts are taken in full. Net pay is earned
  ''' pay minus both, or 0 when tip_personal is "SI". Example with 30 days and 20 worked: salary
  ''' 1,500,000 gives 1,000,000; allowance 90,000 gives 60,000; a deduction of 60,000 gives 40,000;
  ''' a discount of 10,000 stays 10,000; net pay is 1,010,000.
  ''' </summary>
  Private Sub Asignar_Nomina_Grilla(ByVal dgv As DataGridView, _
                                    ByVal m_intDiasPeriodo As Integer)
    Dim dtTercero,
      dt As DataTable
    Dim intCont,
        intDeduccion As Integer
    Dim strColumn As String
    Dim dblValorDeducciones As Double

    dtTercero = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_seccion ='" & cboSeccion.ItemData(cboSeccion.SelectedIndex) & "' AND año_salario ='" & g_intAño & "'" & _
                                    " AND car_actual ='S' AND (est_tercero = '1' OR est_tercero ='2') ORDER BY nom_ter", g_strConexion)
    For intCont = 0 To dtTercero.Rows.Count - 1
      dgv.Rows.Add()
      dblValorDeducciones = 0
      With dgv.Rows(dgv.RowCount - 1)
        .Cells("cod_ter").Value = dtTercero.Rows(intCont).Item("cod_ter")
        .Cells("nit_ter").Value = dtTercero.Rows(intCont).Item("nit_ter")
        .Cells("nom_ter").Value = dtTercero.Rows(intCont).Item("nom_ter")
        .Cells("val_salario").Value = dtTercero.Rows(intCont).Item("val_salario")
        .Cells("dia_trabajados").Value = dtTercero.Rows(intCont).Item("dia_trabajados")
        ' bas_devengado keeps the prorated salary alone. val_devengado starts from the same value
        ' and grows with each earning novelty below.
        .Cells("bas_devengado").Value = f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)
        .Cells("val_devengado").Value = f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)
        'RETROACTIVOS
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) _
                                  & "' AND cod_tercero ='" & dtTercero.Rows(intCont).Item("cod_ter") & "'", g_strConexion)
        ' Each novelty row must have a column named with its prefix and id, as created by
        ' Crear_Estructura_Grilla for the same period.
        For intdeduccion = 0 To dt.Rows.Count - 1
          strColumn = "retroactivo_" & dt.Rows(intdeduccion).Item("ide_retroactivo")
          .Cells(strColumn).Value = Format(f_Val(dt.Rows(intdeduccion).Item("val_novedad_retroactivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
          ' The rounded, formatted cell is parsed back with f_Val before adding, so earned pay
          ' accumulates whole-unit amounts.
          .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumn).Value)
        Next
        'INCENTIVOS
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) _
                                  & "' AND cod_tercero ='" & dtTercero.Rows(intCont).Item("cod_ter") & "'", g_strConexion)
        For intdeduccion = 0 To dt.Rows.Count - 1
          strColumn = "incentivo_" & dt.Rows(intdeduccion).Item("ide_incentivo")
          .Cells(strColumn).Value = Format(f_Val(dt.Rows(intdeduccion).Item("val_novedad_incentivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
          .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumn).Value)
        Next
        'AUXILIOS
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) _
                                  & "' AND cod_tercero ='" & dtTercero.Rows(intCont).Item("cod_ter") & "'", g_strConexion)
        For intdeduccion = 0 To dt.Rows.Count - 1
          strColumn = "auxilio_" & dt.Rows(intdeduccion).Item("ide_auxilio")
          .Cells(strColumn).Value = Format(f_Val(dt.Rows(intdeduccion).Item("val_novedad_auxilio")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
          .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumn).Value)
        Next
        'BONIFICACIONES
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) _
                                  & "' AND cod_tercero ='" & dtTercero.Rows(intCont).Item("cod_ter") & "'", g_strConexion)
        For intdeduccion = 0 To dt.Rows.Count - 1
          strColumn = "bonificacion_" & dt.Rows(intdeduccion).Item("ide_bonificacion")
          .Cells(strColumn).Value = Format(f_Val(dt.Rows(intdeduccion).Item("val_novedad_bonificacion") / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)), "N0")
          .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumn).Value)
        Next
        'HORAS EXTRAS
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) _
                                  & "' AND cod_tercero ='" & dtTercero.Rows(intCont).Item("cod_ter") & "'", g_strConexion)
        For intdeduccion = 0 To dt.Rows.Count - 1
          strColumn = "horasextras_" & dt.Rows(intdeduccion).Item("ide_horasextras")
          .Cells(strColumn).Value = Format(f_Val(dt.Rows(intdeduccion).Item("val_novedad_horasextras") / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)), "N0")
          .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumn).Value)
        Next
        ' Formats earned pay as N0 text. The net-pay step parses it back with f_Val.
        .Cells("val_devengado").Value = Format(.Cells("val_devengado").Value, "N0")
        'DEDUCCIONES
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) _
                                  & "' AND cod_tercero ='" & dtTercero.Rows(intCont).Item("cod_ter") & "'", g_strConexion)
        For intdeduccion = 0 To dt.Rows.Count - 1
          strColumn = "deduccion_" & dt.Rows(intdeduccion).Item("ide_deduccion")
          .Cells(strColumn).Value = Format(f_Val(dt.Rows(intdeduccion).Item("val_novedad_deduccion")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
          ' Deductions are prorated by days worked, like earnings.
          dblValorDeducciones = dblValorDeducciones + f_Val(.Cells(strColumn).Value)
        Next

        'DESCUENTOS
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) _
                                & "' AND cod_tercero ='" & dtTercero.Rows(intCont).Item("cod_ter") & "'", g_strConexion)

        For intdeduccion = 0 To dt.Rows.Count - 1
          strColumn = "descuento_" & dt.Rows(intdeduccion).Item("ide_descuento")

          ' Discounts are not prorated: the full novelty value is used.
          .Cells(strColumn).Value = Format(f_Val(dt.Rows(intdeduccion).Item("val_novedad_descuento")), "N0")
          dblValorDeducciones = dblValorDeducciones + f_Val(.Cells(strColumn).Value)

        Next
        ' The tercero row must exist. tip_personal "SI" forces net pay to 0 here, matching the
        ' zero base amount used when saving.
        If SqlS.f_dtDataTable("SELECT * FROM tercero WHERE cod_ter ='" & dtTercero.Rows(intCont).Item("cod_ter") & "'", g_strConexion).Rows(0).Item("tip_personal") = "SI" Then
          .Cells("net_pagado").Value = 0
        Else
          .Cells("net_pagado").Value = Format(f_Val(.Cells("val_devengado").Value) - dblValorDeducciones, "N0")
        End If

       
        dtCerrar(dt)
      End With
    Next

    dtCerrar(dtTercero)

  End Sub

  ''' <summary>
  ''' Appends a totals row. Each total sums one column from row 0 through RowCount - 2, which is
  ''' every row before the new one. The row is labelled TOTAL and styled beige with a bold font one
  ''' point smaller than the grid's.
  ''' </summary>
  Private Sub Totalizar_Nomina(ByVal dgv As DataGridView)
    Dim dt As DataTable
    Dim intDeduccion As Integer
    Dim strColumn As String
    Dim fuente As System.Drawing.Font
    fuente = New Font(dgv.Font.Name, dgv.Font.Size - 1, FontStyle.Bold)

    dgv.Rows.Add()
    With dgv
      .Rows(dgv.RowCount - 1).Cells("val_salario").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_salario").Index, .RowCount - 2, .Columns("val_salario").Index)
      .Rows(dgv.RowCount - 1).Cells("bas_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("bas_devengado").Index, .RowCount - 2, .Columns("bas_devengado").Index)

      'RETROACTIVOS
      dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
      For intdeduccion = 0 To dt.Rows.Count - 1
        strColumn = "retroactivo_" & dt.Rows(intdeduccion).Item("ide_retroactivo")
        .Rows(dgv.RowCount - 1).Cells(strColumn).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumn).Index, .RowCount - 2, .Columns(strColumn).Index)
      Next
      'INCENTIVOS
      dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
      For intdeduccion = 0 To dt.Rows.Count - 1
        strColumn = "incentivo_" & dt.Rows(intdeduccion).Item("ide_incentivo")
        .Rows(dgv.RowCount - 1).Cells(strColumn).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumn).Index, .RowCount - 2, .Columns(strColumn).Index)
      Next
      'AUXILIOS
      dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
      For intdeduccion = 0 To dt.Rows.Count - 1
        strColumn = "auxilio_" & dt.Rows(intdeduccion).Item("ide_auxilio")
        .Rows(dgv.RowCount - 1).Cells(strColumn).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumn).Index, .RowCount - 2, .Columns(strColumn).Index)
      Next
      'BONIFICACIONES
      dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
      For intdeduccion = 0 To dt.Rows.Count - 1
        strColumn = "bonificacion_" & dt.Rows(intdeduccion).Item("ide_bonificacion")
        .Rows(dgv.RowCount - 1).Cells(strColumn).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumn).Index, .RowCount - 2, .Columns(strColumn).Index)
      Next
      'HORAS EXTRAS
      dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
      For intdeduccion = 0 To dt.Rows.Count - 1
        strColumn = "horasextras_" & dt.Rows(intdeduccion).Item("ide_horasextras")
        .Rows(dgv.RowCount - 1).Cells(strColumn).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumn).Index, .RowCount - 2, .Columns(strColumn).Index)
      Next
      'DEDUCCIONES
      dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
      For intdeduccion = 0 To dt.Rows.Count - 1
        strColumn = "deduccion_" & dt.Rows(intdeduccion).Item("ide_deduccion")
        .Rows(dgv.RowCount - 1).Cells(strColumn).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumn).Index, .RowCount - 2, .Columns(strColumn).Index)
      Next
      'DESCUENTOS
      dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & cboPeriodo.ItemData & "'", g_strConexion)
      For intdeduccion = 0 To dt.Rows.Count - 1
        strColumn = "descuento_" & dt.Rows(intdeduccion).Item("ide_descuento")
        .Rows(dgv.RowCount - 1).Cells(strColumn).Value = f_dblCalcularTotal(dgv, 0, .Columns(strColumn).Index, .RowCount - 2, .Columns(strColumn).Index)
      Next

      ' Earned and net pay are totalled from their formatted per-row values.
      .Rows(dgv.RowCount - 1).Cells("val_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_devengado").Index, .RowCount - 2, .Columns("val_devengado").Index)
      .Rows(dgv.RowCount - 1).Cells("net_pagado").Value = f_dblCalcularTotal(dgv, 0, .Columns("net_pagado").Index, .RowCount - 2, .Columns("net_pagado").Index)
      .Rows(dgv.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"
    End With
    With dgv.Rows(dgv.RowCount - 1)
      .DefaultCellStyle.BackColor = Color.Beige
      .DefaultCellStyle.Font = fuente
      .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
    End With
  End Sub

#End Region

  ''' <summary>
  ''' For each enabled document kind, refuses to search when nom_generar_nomina already shows that
  ''' document generated for this section and period. It then checks permissions, builds the grid
  ''' columns, clears the rows, fills one row per employee with the 30-day divisor, and adds totals
  ''' when there are rows.
  ''' </summary>
  Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
    On Error GoTo ControlError

    If g_blnGenerarDisponibilidad Then
      If SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina" & _
                         " WHERE ide_seccion = '" & cboSeccion.ItemData & "'" & _
                         " AND ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                         " AND gen_disponibilidad ='S'", g_strConexion).Rows.Count > 0 Then
        MsgBox("Los certificados de disponibilidad presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp)
        Exit Sub
      End If
    End If

    ' All three permission checks run whatever flag is set, so lacking any one of them stops the
    ' search.
    If Not SqlS.f_Permiso("Seleccionar", Variables.GENERAR_DISPONIBILIDAD, g_strConexion).PermisoSelect Then Exit Sub

    If g_blnGenerarRegistro Then
      If SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina" & _
                         " WHERE ide_seccion = '" & cboSeccion.ItemData & "'" & _
                         " AND ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                         " AND gen_registro ='S'", g_strConexion).Rows.Count > 0 Then
        MsgBox("Los certificados de registro presupuestal para esta sección y periodo de pago ya fueron generados.", MsgBoxStyle.Information, g_strApp)
        Exit Sub
      End If
    End If

    If Not SqlS.f_Permiso("Seleccionar", Variables.GENERAR_REGISTRO, g_strConexion).PermisoSelect Then Exit Sub

    If g_blnGenerarCausacion Then
      If SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina" & _
                         " WHERE ide_seccion = '" & cboSeccion.ItemData & "'" & _
                         " AND ide_periodo ='" & cboPeriodo.ItemData & "'" & _
                         " AND gen_causacion ='S'", g_strConexion).Rows.Count > 0 Then
        MsgBox("Los causaciones contables para esta sección y periodo de pago ya fueron generadas.", MsgBoxStyle.Information, g_strApp)
        Exit Sub
      End If
    End If

    If Not SqlS.f_Permiso("Seleccionar", Variables.GENERAR_CAUSACION, g_strConexion).PermisoSelect Then Exit Sub

    Dim dt As DataTable
    ' Local variable with the field's name: the divisor computed here goes only to
    ' Asignar_Nomina_Grilla and does not change the field used when saving.
    Dim m_intDiasPeriodo As Integer

    Crear_Estructura_Grilla(dgvNomina)

    ' Removes any rows left from a previous search before the new rows are added.
    dgvNomina.RowCount = 0
    dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago" & _
                            " WHERE ide_periodo ='" & cboPeriodo.ItemData(cboPeriodo.SelectedIndex) & "'", g_strConexion)
    ' Same inclusive day count and 30-day rule as cboPeriodo_SelectedIndexChanged. Rows(0)
    ' requires the selected period to exist.
    m_intDiasPeriodo = DateDiff(DateInterval.Day, CDate(dt.Rows(0).Item("per_desde")), CDate(dt.Rows(0).Item("per_hasta")), Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) + 1
    If m_intDiasPeriodo < 30 Or m_intDiasPeriodo > 30 Then
      m_intDiasPeriodo = 30
    End If
   

    Asignar_Nomina_Grilla(dgvNomina, m_intDiasPeriodo)

    ' Totals are added only when at least one employee row exists, so an empty search leaves the
    ' grid empty and saving stays blocked.
    If Not dgvNomina.RowCount = 0 Then
      Totalizar_Nomina(dgvNomina)
    End If
    Exit Sub

ControlError:
    f_blnError()

  End Sub


  Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    On Error GoTo ControlError
    Me.btnAceptar.Image = My.Resources.Recursos.guardar16
    Me.btnBuscar.Image = My.Resources.Recursos.buscar16
    Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
    ' The title follows the first flag set, checked in the order availability, registration,
    ' causation. With none set, the designer's title stays.
    If g_blnGenerarDisponibilidad Then
      Me.Text = "Generar disponibilidades presupuestales"

    ElseIf g_blnGenerarRegistro Then
      Me.Text = "Generar registros presupuestales"
    ElseIf g_blnGenerarCausacion Then
      Me.Text = "Generar causaciones contables"
    End If
    Exit Sub
ControlError:
    f_blnError()

  End Sub

End Class
