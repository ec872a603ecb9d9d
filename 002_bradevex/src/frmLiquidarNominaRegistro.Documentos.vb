' Writes the payroll's budget and accounting records, all through the shared connection cn and
' transaction g_Tran: a budget availability detail, a budget register header and detail, an
' accrual header with paired detail lines, and a disbursement header with debit and credit lines.
' Each header reads a running counter from its movement-type row, adds one, pads it to eight
' digits, inserts the header and writes the counter back. Later steps read numbers that earlier
' steps leave in fields: m_strNumeroRegistro from the register header feeds the accrual detail,
' and m_strNumeroCausacion from the accrual header feeds the disbursement lines. So register,
' accrual and disbursement records are created in that order. Dates come from mskFechaNomina, and
' descriptions end with the upper-case name of month m_bytMesFinalPeriodo.
Partial Public Class frmLiquidarNominaRegistro
  Inherits System.Windows.Forms.Form

  'Datos Resolución

#Region "Disponibilidad"

  ''' <summary>
  ''' Guarda el detalle de la disponibilidad
  ''' </summary>
  ''' <param name="ideDisponibilidad">Identificador de la disponibilidad</param>
  ''' <param name="strCodigoCuenta">Código de la cuenta débito</param>
  ''' <param name="strNombreCuenta">Nombre de la cuenta débito</param>
  ''' <param name="intItem">Item</param>
  ''' <param name="dblValorDisponibilidad">Valor de la Disponibilidad</param>
  ''' <returns>Identificador del detalle</returns>
  Private Function f_intGuardar_Detalle_Disponibilidad(ByVal ideDisponibilidad As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
    Dim ds As DataSet
    Dim dt As DataTable
    Dim ideDetalle As Integer

    ' The equivalent code is read on g_strConexion, not on cn inside g_Tran. Rows(0) is read below
    ' without a check, so an account missing from the budget of year g_intAño throws before
    ' anything is inserted.
    dt = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & strCodigoCuenta & "'", g_strConexion)

    ' The whole value goes to the debit column and the credit is 0. Str always writes a period as
    ' the decimal separator and puts a leading space before positive numbers, so 1500.5 is sent as
    ' " 1500.5".
    f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) " & _
             "VALUES('" & ideDisponibilidad & "','" & intItem & "','" & strCodigoCuenta & "','" & dt.Rows(0).Item("cod_equivalente") & "','" & _
                          strNombreCuenta & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)

    ' If the identity query returns no row, ideDetalle keeps its default and the function returns
    ' 0.
    ds = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)

    If ds.Tables(0).Rows.Count > 0 Then
      ideDetalle = ds.Tables(0).Rows(0).Item("ide_detalle")
    End If

    dsCerrar(ds)
    dtCerrar(dt)

    Return ideDetalle
  End Function
#End Region

#Region "Registro"

  ''' <summary>
  ''' Guarda la información del encabezado del registro
  ''' </summary>
  ''' <param name="strCodigoTercero">Código del tercero</param>
  ''' <param name="dblValor">Valor del registro</param>
  ''' <param name="strDescripcion">Descripción</param>
  ''' <returns>Identificador del registro</returns>
  Private Function f_intGuardar_Encabezado_Registro(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer
    Dim ds As DataSet
    Dim ideRegistro As Integer

    Dim strContador As String = ""
    Dim dsTipo_Mov_Presupuesto As DataSet
    ' The 'RES' movement-type row supplies both the counter and the six signature and position
    ' values for the document.
    dsTipo_Mov_Presupuesto = f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp ='RES'", "t", cn, g_Tran)
    If dsTipo_Mov_Presupuesto.Tables(0).Rows.Count > 0 Then
      ' The stored counter plus one, padded to eight digits, so 41 becomes "00000042". With no
      ' 'RES' row the number stays empty, and the signature fields keep whatever an earlier call
      ' left in them.
      strContador = (dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("con_tmp") + 1).ToString.PadLeft(8, "0")

      m_strFirmaAprueba = dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("firma_aprueba")
      m_strCargoAprueba = dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("cargo_aprueba")
      m_strFirmaRevisa = dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("firma_revisa")
      m_strCargoRevisa = dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("cargo_revisa")
      m_strFirmaElabora = dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("firma_elabora")
      m_strCargoElabora = dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("cargo_elabora")
    End If

    ' Kept in a field because the accrual detail's credit line writes this number into num_afe and
    ' num_reg.
    m_strNumeroRegistro = strContador
    ' Links the register to the availability through cod_afe 'DIS' and num_afe
    ' m_strNumeroDisponibilidad. Both the debit and credit totals get dblValor. Single quotes in
    ' the third-party code, description and signature texts are doubled so they stay inside the
    ' SQL literals.
    f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, " & _
             "firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) " & _
             "VALUES('" & strContador & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','RES','DIS','" & _
                          Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & m_strNumeroDisponibilidad & "','" & _
                          Replace(strCodigoTercero, "'", "''") & "','','','" & Replace(strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo)), "'", "''") & "','" & _
                          Str(dblValor) & "','" & Str(dblValor) & "','','S','" & Replace(m_strFirmaAprueba, "'", "''") & "','" & _
                          Replace(m_strCargoAprueba, "'", "''") & "','" & Replace(m_strFirmaRevisa, "'", "''") & "','" & Replace(m_strCargoRevisa, "'", "''") & "','" & Replace(m_strFirmaElabora, "'", "''") & "','" & _
                          Replace(m_strCargoElabora, "'", "''") & "')", cn, g_Tran)

    ' Read inside the same transaction as the insert, right after it. If no row comes back, the
    ' function returns 0.
    ds = f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
    If ds.Tables(0).Rows.Count > 0 Then
      ideRegistro = ds.Tables(0).Rows(0).Item("ide_encabezado")
    End If

    ' The counter is written back only after the header insert. Both steps are in g_Tran, so they
    ' are committed or undone together.
    f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strContador & "' WHERE cod_tmp ='RES'", cn, g_Tran)

    Return ideRegistro
  End Function

  ''' <summary>
  ''' Guarda la información del detalle del registro presupuestal
  ''' </summary>
  ''' <param name="intIdeRegistro">Identificador del registro</param>
  ''' <param name="strCodigoCuenta">Código de la cuenta presupuestal que se afectará</param>
  ''' <param name="strNombreCuenta">Nombre de la cuenta presupuestal</param>
  ''' <param name="intItem">Item</param>
  ''' <param name="dblValorDisponibilidad">Valor del registro presupuestal</param>
  ''' <returns>Identificador del detalle</returns>
  Private Function f_intGuardar_Detalle_Registro(ByVal intIdeRegistro As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer
    Dim ds As DataSet
    Dim dt As DataTable
    Dim ideDetalle As Integer

    dt = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & strCodigoCuenta & "'", g_strConexion)

    ' Works the same way as the availability detail, but under the register's header. The budget
    ' account must exist for g_intAño, or Rows(0) throws.
    f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) " & _
             "VALUES('" & intIdeRegistro & "','" & intItem & "','" & strCodigoCuenta & "','" & dt.Rows(0).Item("cod_equivalente") & "','" & _
                          strNombreCuenta & "','" & Str(dblValorDisponibilidad) & "','" & Str(0) & "')", cn, g_Tran)

    ds = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)

    If ds.Tables(0).Rows.Count > 0 Then
      ideDetalle = ds.Tables(0).Rows(0).Item("ide_detalle")
    End If

    dsCerrar(ds)
    dtCerrar(dt)

    Return ideDetalle
  End Function
#End Region

#Region "Causación"
  Private Function f_intGuardar_Encabezado_Causacion(ByVal strCodigoTercero As String, ByVal strDescripcion As String) As Integer
    Dim ds As DataSet
    Dim ideCausacion As Integer

    Dim strContador As String = ""
    Dim dsTipo_Mov_Presupuesto As DataSet
    ' Accrual numbering and signatures come from the 'COM' row of the accounting movement types,
    ' not from the budget table.
    dsTipo_Mov_Presupuesto = f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='COM'", "t", cn, g_Tran)
    If dsTipo_Mov_Presupuesto.Tables(0).Rows.Count > 0 Then
      ' Built like the register number: counter plus one, padded to eight digits, and left empty
      ' when there is no 'COM' row.
      strContador = (dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("con_tmc") + 1).ToString.PadLeft(8, "0")

      m_strFirmaAprueba = dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("firma_aprueba")
      m_strCargoAprueba = dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("cargo_aprueba")
      m_strFirmaRevisa = dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("firma_revisa")
      m_strCargoRevisa = dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("cargo_revisa")
      m_strFirmaElabora = dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("firma_elabora")
      m_strCargoElabora = dsTipo_Mov_Presupuesto.Tables(0).Rows(0).Item("cargo_elabora")
    End If

    ' Kept so that both disbursement detail lines can write it into num_afe as the accrual they
    ' settle.
    m_strNumeroCausacion = strContador
    f_intSQL("INSERT INTO con_encabezado_movimiento (num_enc, cod_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc, firma_aprueba, cargo_aprueba, " & _
             "firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) " & _
             "VALUES('" & strContador & "','COM','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & strCodigoTercero & "','" & _
                          strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo)) & "','','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & _
                          "','','','" & m_strFirmaAprueba & "','" & m_strCargoAprueba & "','" & m_strFirmaRevisa & "','" & m_strCargoRevisa & _
                          "','" & m_strFirmaElabora & "','" & m_strCargoElabora & "')", cn, g_Tran)

    ' Unlike the register header, the counter here is updated before the identity is read.
    f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strContador & "' WHERE cod_tmc ='COM'", cn, g_Tran)

    ds = f_dsDataSet("SELECT @@identity AS ide_causacion", "t", cn, g_Tran)

    If ds.Tables(0).Rows.Count > 0 Then ideCausacion = ds.Tables(0).Rows(0).Item("ide_causacion")

    Return ideCausacion
  End Function

  Private Function f_IntGuardar_Detalle_Causacion(ByVal intIdeCausacion As Integer, ByVal strCodigoDebito As String, _
                                                  ByVal strNombreDebito As String, ByVal strCodigoCredito As String, _
                                                  ByVal strNombreCredito As String, ByVal strCodigoPresupuesto As String, _
                                                  ByVal intItem As Integer, ByVal dblValorCausacion As Double, _
                                                  ByVal strDescripcion As String) As Integer
    Dim ds As DataSet
    Dim dt As DataTable
    Dim ideDetalle As Integer

    ' Rows(0) of this lookup feeds only the credit line below. A budget code with no row for
    ' g_intAño therefore throws after the debit line has already been inserted in g_Tran.
    dt = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & strCodigoPresupuesto & "'", g_strConexion)

    ' Debit line: the debit account gets the full value, and every budget column is empty or zero.
    f_intSQL("INSERT INTO con_detalle_movimiento (id_enc, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, " & _
             "cod_equivalente, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & intIdeCausacion & "','" & intItem & "','" & strCodigoDebito & "','" & _
                          strNombreDebito & "','" & strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo)) & "','" & Str(dblValorCausacion) & "','" & Str(0) & _
                          "','0','','','','','" & Str(0) & "','" & Str(0) & "','','N');", cn, g_Tran)

    ' Credit line, with the same item number as the debit. Besides the accounting credit, it
    ' carries the budget link: cod_afe 'RES', the register number in num_afe and num_reg, the
    ' budget code and its equivalent, and the value as deb_pre. For 500000, the debit line has
    ' deb_det 500000, and the credit line has cre_det 500000 and deb_pre 500000.
    f_intSQL("INSERT INTO con_detalle_movimiento (id_enc, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, cod_equivalente, deb_pre, cre_pre, num_reg, reg_det) " & _
             "VALUES('" & intIdeCausacion & "','" & intItem & "','" & strCodigoCredito & "','" & strNombreCredito & "','" & strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo)) & "','" & Str(0) & "','" & Str(dblValorCausacion) & "','" & _
                          "0" & "','" & "RES" & "','" & m_strNumeroRegistro & "','" & strCodigoPresupuesto & "','" & dt.Rows(0).Item("cod_equivalente") & "','" & Str(dblValorCausacion) & "','" & Str(0) & "','" & m_strNumeroRegistro & "','" & "N" & "');", cn, g_Tran)

    ' Read after both inserts, so the identity reported follows the credit line.
    ds = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)

    If ds.Tables(0).Rows.Count > 0 Then
      ideDetalle = ds.Tables(0).Rows(0).Item("ide_detalle")
    End If

    dtCerrar(dt)
    dsCerrar(ds)

    Return ideDetalle
  End Function
#End Region

#Region "Nómina"
  Private Function f_intGuardar_Encabezado_Egreso(ByVal strCodigoTercero As String, ByVal strNumeroCheque As String, ByVal strDescripcion As String) As Integer
    Dim ds, dsTipo_Mov_Contable As DataSet
    Dim ideEgreso As Integer

    Dim strContador As String = ""
    dsTipo_Mov_Contable = f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='EGR'", "t", cn, g_Tran)
    If dsTipo_Mov_Contable.Tables(0).Rows.Count > 0 Then
      ' Uses the 'EGR' counter. Unlike the register and accrual headers, this one copies no
      ' signature values.
      strContador = (dsTipo_Mov_Contable.Tables(0).Rows(0).Item("con_tmc") + 1).ToString.PadLeft(8, "0")
    End If

    ' Here id_enc is given explicitly, from f_strMaximoMas1 on this table and column, rather than
    ' left to the database.
    f_intSQL("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, cod_ter, des_enc, num_doc, fec_doc, cod_ret, obs_enc) " & _
             "VALUES('" & f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" & strContador & "','EGR','" & _
                          Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & strCodigoTercero & "','" & _
                          strDescripcion & "','" & strNumeroCheque & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & _
                          "','','')", cn, g_Tran)

    f_intSQL("UPDATE con_tipo_movimiento SET con_tmc =" & _
               "'" & strContador & "' " & _
             "WHERE cod_tmc ='EGR'", cn, g_Tran)

    ' The new header is found again by its type and its just-built number, not by an identity
    ' query. If nothing matches, the function returns 0.
    ds = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'EGR ' AND Num_Enc ='" & strContador & "'", "t", cn, g_Tran)

    If ds.Tables(0).Rows.Count > 0 Then
      ideEgreso = ds.Tables(0).Rows(0).Item("id_enc")
    End If

    Return ideEgreso
  End Function

  Private Sub Guardar_Detalle_Debito_Egreso(ByVal intIdeEgreso As Integer, ByVal strCodigoDebito As String, ByVal strNombreDebito As String, ByVal strCodigoPresupuesto As String, ByVal intItem As Integer, ByVal dblValorEgreso As Double, ByVal strDescripcion As String)
    Dim ds As DataSet
    Dim dt As DataTable
    Dim strCodigoTercero As String

    ' The header is read back so the detail line carries the same third party as the header. If
    ' the header isn't found, the code is left unset and goes into the SQL as an empty text.
    ds = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'EGR ' AND id_Enc ='" & intIdeEgreso & "'", "t", cn, g_Tran)

    If ds.Tables(0).Rows.Count > 0 Then
      strCodigoTercero = ds.Tables(0).Rows(0).Item("cod_ter")
    End If

    dt = f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & strCodigoPresupuesto & "'", g_strConexion)

    ' Debit line: the value goes to deb_det and deb_pre with the budget code, and cod_afe 'NOM'
    ' with m_strNumeroCausacion ties it to the accrual. The id comes from f_strMaximoMas1, within
    ' the same transaction.
    f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) " & _
             "VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeEgreso & "','" & strCodigoTercero & "','" & intItem & _
                          "','" & strCodigoDebito & "','" & strNombreDebito & "','" & strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo)) & _
                          "','" & Str(dblValorEgreso) & "','" & Str(0) & "','0','" & "NOM" & "','" & m_strNumeroCausacion & "','" & strCodigoPresupuesto & _
                          "','" & Str(dblValorEgreso) & "','" & Str(0) & "','" & "" & "','" & "N" & "');", cn, g_Tran)

    dtCerrar(dt)
  End Sub

  Private Sub Guardar_Detalle_Credito_Egreso(ByVal intIdeEgreso As Integer, ByVal strCodigoCredito As String, ByVal strNombreCredito As String, ByVal intItem As Integer, ByVal dblValorEgreso As Double, ByVal strDescripcion As String)
    Dim strCodigoTercero As String
    Dim ds As DataSet
    ' Same header lookup as the debit line, for the third-party code.
    ds = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'EGR ' AND id_Enc ='" & intIdeEgreso & "'", "t", cn, g_Tran)

    If ds.Tables(0).Rows.Count > 0 Then
      strCodigoTercero = ds.Tables(0).Rows(0).Item("cod_ter")
    End If

    ' Credit line: the value goes to cre_det only, with an empty budget code and zero budget
    ' amounts, and the same 'NOM' link to the accrual.
    f_intSQL("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) " & _
             "VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & intIdeEgreso & "','" & strCodigoTercero & "','" & intItem & _
                              "','" & strCodigoCredito & "','" & strNombreCredito & "','" & strDescripcion & UCase(MonthName(m_bytMesFinalPeriodo)) & "','" & Str(0) & "','" & Str(dblValorEgreso) & _
                              "','0','" & "NOM" & "','" & m_strNumeroCausacion & "','" & "" & "','" & Str(0) & "','" & Str(0) & "','" & "" & "','" & "N" & "');", cn, g_Tran)
  End Sub
#End Region

#Region "Métodos Generales"
  ''' <summary>
  ''' Comprueba que se hayan ingresado los datos correctos
  ''' </summary>
  Private Function f_blnDatosCorrectos() As Boolean
    ' Checks run in order: section, then period, then date. The first one that fails shows its
    ' message and focuses its control. Only the final Else returns True; any other path ends
    ' without Return, so the function gives False and btnGenerar_Click stops.
    If cboSeccion.Text = "" Then
      MsgBox("debe seleccionar la sección.", MsgBoxStyle.Information, My.Application.Info.ProductName)
      cboSeccion.Focus()

    ElseIf cboPeriodo.Text = "" Then
      MsgBox("debe seleccionar el periodo.", MsgBoxStyle.Information, My.Application.Info.ProductName)
      cboPeriodo.Focus()

    ElseIf Not IsDate(mskFechaNomina.Text) Then
      MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
      mskFechaNomina.Focus()
    Else
      Return True
    End If
  End Function
#End Region

  Private Sub frm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    ' Disposes the form as soon as it closes, so an instance can't be shown again after closing.
    Me.Dispose()
  End Sub

  Public Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Resume Next covers only the button images, so a missing resource leaves a button blank
    ' instead of stopping the load.
    On Error Resume Next
    Me.btnAceptar.Image = My.Resources.Recursos.guardar16
    Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
    Me.btnGenerar.Image = My.Resources.Recursos.aceptar16
    Me.btnExportar.Image = My.Resources.Recursos.exportar16

    ' Normal error handling is back on here, so an unknown column name below raises an error.
    On Error GoTo 0

    With dgvNomina
      ' These id columns are hidden but still filled for each employee by Asignar_Nomina_Grilla.
      .Columns("cod_ter").Visible = False
      .Columns("ide_patronal_salud_nomina").Visible = False
      .Columns("ide_patronal_pension_nomina").Visible = False
      ' Stops the grid from adding columns of its own if a data source is set, since cells are
      ' looked up by fixed column names.
      .AutoGenerateColumns = False
    End With
  End Sub
End Class
