' Builds and saves the budget documents for an employer and parafiscal contribution payment. The
' form loads month and operator lists; its Accept button validates the input, asks for
' confirmation and saves everything inside one transaction held in g_Tran on cn. Availability
' (DIS) and registration (RES) documents are written by paired header and detail helpers. Each
' header helper reads the next consecutive number and signature data from pre_tipo_movimiento,
' inserts the row, reads back its identity with @@identity and then advances the consecutive. The
' RES header points back to the DIS number kept in m_strNumeroDisponibilidad, so the DIS header
' must be written first.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects.SqlTools
Imports SySObjects

Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

    Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Each month combo lists cod_mes 1 to 12 by upper-cased name, sorted by cod_mes; that
        ' order is what lets the index set below match the calendar month.
        LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMesDisponibilidad, Variables.g_strConexion, -1)
        LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMesCausacion, Variables.g_strConexion, -1)
        LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMesEgreso, Variables.g_strConexion, -1)
        ' No filter is passed, so every planilla operator is listed, sorted by name.
        LlenarObjeto("nom_operador_planilla", "nom_operador", "ide_operador", "", "nom_operador", cboOperadorPlanilla, Variables.g_strConexion, -1)

        ' Month(Now) is 1 to 12 and combo indexes are 0 to 11, so in July Month gives 7 and index
        ' 6 selects the seventh month.
        cboMesDisponibilidad.SelectedIndex = Month(Now) - 1
        cboMesCausacion.SelectedIndex = Month(Now) - 1
        cboMesEgreso.SelectedIndex = Month(Now) - 1
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form disposes itself once closed, so a caller cannot reuse this instance after
        ' closing.
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Image loading errors are ignored so a missing resource does not stop the form from
        ' opening; On Error GoTo 0 then restores normal error raising.
        On Error Resume Next
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnGenerar.Image = My.Resources.Recursos.aceptar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns True only when both a payment period and an operator are chosen. Each failing check
    ''' shows a message, moves focus and leaves with Exit Function, so the function returns the
    ''' Boolean default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If CStr(cboPeriodo.Text) = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", vbInformation, g_strApp)
            cboPeriodo.Focus()
            Exit Function
        End If

        If CStr(cboOperadorPlanilla.Text) = "" Then
            MsgBox("Debe seleccionar el operador de la planilla a quien se le hace el pago.", vbInformation, g_strApp)
            ' The operator combo is on the second tab, so that tab is selected first and the focus
            ' lands on a visible control.
            tbc.SelectedIndex = 1
            cboOperadorPlanilla.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' Nothing is written unless validation passes and the user answers Yes.
        If f_blnDatosCorrectos() = False Then
            Return
        End If

        If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then
            Exit Sub
        End If

        ' Errors raised while saving jump to errGuardar, where f_blnError decides whether the open
        ' transaction g_Tran is undone through DeshacerTransaccion.
        On Error GoTo errGuardar
        If Guardar_Generar_Documentos() = True Then
            ' DialogResult OK tells the calling form that the documents were stored.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        Me.Close()
errGuardar:
        Dim strMensaje As String = ""
        If f_blnError(strMensaje) = True Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' The balance left is the initial appropriation apr_ini of the account for g_intAño with the
    ''' year's budget movements, queried on cn inside g_Tran.
    ''' </summary>
    Private Function f_dblSaldo_Disponible(ByVal strCodigoCuenta As String) As Double
        Dim dblSaldo As Double = 0
        Dim rsSaldo As DataSet
        '*************OPTIENE SALDO INICIAL
        dblSaldo = f_strCampo("presupuesto", "apr_ini",
                              "cod_cue ='" & Replace(strCodigoCuenta, "'", "''") & "' AND anno_pre ='" & g_intAño & "'",
                              cn, g_Tran)
        ' Availabilities, reductions, counter-credits and deferrals of the year are taken off;
        ' additions, credits, un-deferrals and changes up to the period's last month are added.
        Using cmd As New SqlClient.SqlCommand("SELECT SUM(CASE WHEN cod_tmp IN ('ADI', 'TRA', 'DPL') AND MONTH(fec_enc) <= @mes THEN deb_det ELSE 0 END + CASE WHEN cod_tmp = 'XDI' AND MONTH(fec_enc) <= @mes THEN cre_det ELSE 0 END " &
                                              "- CASE WHEN cod_tmp = 'DIS' THEN deb_det WHEN cod_tmp IN ('DSM', 'TRA', 'APL') THEN cre_det ELSE 0 END) FROM view_pre_encabezado_detalle WHERE cod_cue = @cuenta AND YEAR(fec_enc) = @anno", cn, g_Tran)
            ' The month limit applies only to ADI, TRA and DPL debits and XDI credits; DIS debits
            ' and DSM, TRA and APL credits count for the whole year. A TRA row therefore adds its
            ' debit and subtracts its credit.
            cmd.Parameters.AddWithValue("@mes", m_bytMesFinalPeriodo)
            cmd.Parameters.AddWithValue("@cuenta", strCodigoCuenta)
            cmd.Parameters.AddWithValue("@anno", g_intAño)
            ' Example: apr_ini 1000, @mes 2, an ADI debit of 200 dated March and a DIS debit of
            ' 300 give a sum of -300, because the March addition is excluded, so the balance is
            ' 700.00. SUM yields NULL when no movement matches, which is why the scalar goes
            ' through f_dblNulo.
            dblSaldo = Math.Round(dblSaldo + pg.f_dblNulo(cmd.ExecuteScalar()), 2)
        End Using
        dsCerrar(rsSaldo)
        Return dblSaldo
    End Function

    ''' <summary>
    ''' Returns True only when every checked grid row's amount fits within its account's remaining
    ''' balance. It stops at the first shortfall after showing a message naming the account, and
    ''' then returns False.
    ''' </summary>
    Private Function f_blnVerificar_Saldo_Disponible() As Boolean
        Dim dblResultadoVerificacion As Double = 0
        ' The loop ends at Count - 2, so the grid's last row is never checked.
        For intFila As Int32 = 0 To dgvPresupuesto.Rows.Count - 2
            With dgvPresupuesto.Rows(intFila)
                dblResultadoVerificacion = f_dblSaldo_Disponible(.Cells("cod_presupuesto").Value)
                ' A balance of 500 against a value of 600 gives -100 and blocks the payment; an
                ' exact match gives 0 and passes.
                If dblResultadoVerificacion - f_Val(.Cells("val_presupuesto").Value) < 0 Then
                    MsgBox("No existe saldo disponible para realizar la liquidación del pago de aportes patronales y parafiscales en el rubro " & .Cells("cod_presupuesto").Value & " - " & .Cells("cod_equivalente").Value & " - " & .Cells("nom_presupuesto").Value & ", por lo tanto no se puede continuar.", vbInformation, g_strApp)
                    Exit Function
                End If
            End With
        Next
        Return True
    End Function

    Private Function Guardar_Generar_Documentos() As Boolean

        Cursor.Current = Cursors.WaitCursor

        ' Every insert and update made by the helpers passes this same g_Tran, so the documents
        ' are committed together or not at all.
        g_Tran = cn.BeginTransaction

        Guardar_Documentos_Patronales_Parafiscales()


        ' Commit is reached only if the save raised no error; otherwise the error goes to
        ' btnAceptar_Click's handler with the transaction still open.
        g_Tran.Commit()

        Return True
    End Function

    Private Function f_intGuardar_Encabezado_Disponibilidad(ByVal strCodigoTercero As String,
                                                           ByVal dblValor As Double,
                                                           ByVal strDescripcion As String) As Integer

        Dim intIdeEncabezado As Integer
        Dim strNumeroEncabezado As String = ""
        '************CONSECUTIVO PRESUPUESTAL
        Dim rsConsecutivo As DataSet
        ' The DIS row of pre_tipo_movimiento holds both the last consecutive used and the
        ' signatures printed on the document.
        rsConsecutivo = f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp='DIS'", "t", cn, g_Tran)
        If rsConsecutivo.Tables(0).Rows.Count > 0 Then
            ' con_tmp 41 becomes "00000042": the number is incremented and left-padded with zeros
            ' to eight characters.
            strNumeroEncabezado = CStr(rsConsecutivo.Tables(0).Rows(0)("con_tmp") + 1).PadLeft(8, "0")
            ' The signature members are shared with the RES helper and overwritten on each call.
            ' If no DIS row exists, the number stays empty and the members keep their previous
            ' values.
            m_strFirmaAprueba = rsConsecutivo.Tables(0).Rows(0)("firma_aprueba")
            m_strCargoAprueba = rsConsecutivo.Tables(0).Rows(0)("cargo_aprueba")
            m_strFirmaRevisa = rsConsecutivo.Tables(0).Rows(0)("firma_revisa")
            m_strCargoRevisa = rsConsecutivo.Tables(0).Rows(0)("cargo_revisa")
            m_strFirmaElabora = rsConsecutivo.Tables(0).Rows(0)("firma_elabora")
            m_strCargoElabora = rsConsecutivo.Tables(0).Rows(0)("cargo_elabora")
        End If
        ' Kept so the RES header written afterwards can reference this availability as its
        ' affected document.
        m_strNumeroDisponibilidad = strNumeroEncabezado
        ' Dates go in as yyyyMMdd text, and Str always uses a period as the decimal separator, so
        ' amounts do not depend on the regional settings. Both the debit and the credit carry the
        ' full value.
        f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES('" &
                 strNumeroEncabezado & "','" &
                 Format(CDate(txtFechaDisponibilidad.Text), "yyyyMMdd") & "','" &
                 "DIS" & "','','" &
                 Format(CDate(txtFechaDisponibilidad.Text), "yyyyMMdd") & "','','" &
                 Replace(strCodigoTercero, "'", "''") & "','','','" &
                 Replace(strDescripcion, "'", "''") & "','" &
                 Str(dblValor) & "','" &
                 Str(dblValor) & "','','" &
                 "S" & "','" &
                 Replace(m_strFirmaAprueba, "'", "''") & "','" &
                 Replace(m_strCargoAprueba, "'", "''") & "','" &
                 Replace(m_strFirmaRevisa, "'", "''") & "','" &
                 Replace(m_strCargoRevisa, "'", "''") & "','" &
                 Replace(m_strFirmaElabora, "'", "''") & "','" &
                 Replace(m_strCargoElabora, "'", "''") & "')", cn, g_Tran)


        Dim rsEncabezado As DataSet
        ' @@identity is read on the same connection and transaction immediately after the insert,
        ' so it returns the new header's key; if no row comes back, the function returns 0.
        rsEncabezado = f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        If rsEncabezado.Tables(0).Rows.Count > 0 Then
            intIdeEncabezado = rsEncabezado.Tables(0).Rows(0)("ide_encabezado")
        End If
        '******ACTUALIZA CONSECUTIVO PRESUPUESTAL
        f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroEncabezado & "' WHERE cod_tmp ='DIS'", cn, g_Tran)

        Return intIdeEncabezado
    End Function

    Private Function f_intGuardar_Detalle_Disponibilidad(ByVal ideDisponibilidad As Integer,
                                                      ByVal strCodigoCuenta As String,
                                                      ByVal strNombreCuenta As String,
                                                      ByVal intItem As Integer,
                                                      ByVal dblValorDisponibilidad As Double) As Integer

        Dim intIdeDetalle As Integer
        Dim rsEquivalente As DataTable
        ' This lookup runs through g_strConexion rather than cn and g_Tran, so it does not see
        ' uncommitted changes. If the account has no presupuesto row for g_intAño, Rows(0) below
        ' fails and the error reaches the caller's handler.
        rsEquivalente = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" &
                                      g_intAño & "' AND cod_cue ='" &
                                      Replace(strCodigoCuenta, "'", "''") & "'", g_strConexion)

        ' The item number and the debit come from the caller; the credit is always zero.
        f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" &
                 ideDisponibilidad & "','" &
                 intItem & "','" &
                 Replace(strCodigoCuenta, "'", "''") & "','" &
                 Replace(rsEquivalente.Rows(0)("cod_equivalente").ToString(), "'", "''") & "','" &
                 Replace(strNombreCuenta, "'", "''") & "','" &
                 Str(dblValorDisponibilidad) & "','" &
                 Str(0) & "')", cn, g_Tran)

        Dim rsDetalle As DataSet
        rsDetalle = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If rsDetalle.Tables(0).Rows.Count > 0 Then
            ' Returns the new detail key, or 0 when the identity query returns no row.
            intIdeDetalle = rsDetalle.Tables(0).Rows(0)("ide_detalle")
        End If
        dsCerrar(rsDetalle)
        dtCerrar(rsEquivalente)

        Return intIdeDetalle
    End Function

    Private Function f_intGuardar_Encabezado_Registro(ByVal strCodigoTercero As String,
                                                    ByVal dblValor As Double,
                                                    ByVal strDescripcion As String) As Integer

        Dim intIdeEncabezado As Integer
        Dim strNumeroEncabezado As String = ""
        '************CONSECUTIVO PRESUPUESTAL
        Dim rsConsecutivo As DataSet
        ' Same steps as the DIS header, but for the RES consecutive, which is advanced
        ' independently of the DIS one.
        rsConsecutivo = f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp ='RES'", "t", cn, g_Tran)
        If rsConsecutivo.Tables(0).Rows.Count > 0 Then
            strNumeroEncabezado = CStr(rsConsecutivo.Tables(0).Rows(0)("con_tmp") + 1).PadLeft(8, "0")
            m_strFirmaAprueba = rsConsecutivo.Tables(0).Rows(0)("firma_aprueba")
            m_strCargoAprueba = rsConsecutivo.Tables(0).Rows(0)("cargo_aprueba")
            m_strFirmaRevisa = rsConsecutivo.Tables(0).Rows(0)("firma_revisa")
            m_strCargoRevisa = rsConsecutivo.Tables(0).Rows(0)("cargo_revisa")
            m_strFirmaElabora = rsConsecutivo.Tables(0).Rows(0)("firma_elabora")
            m_strCargoElabora = rsConsecutivo.Tables(0).Rows(0)("cargo_elabora")
        End If
        m_strNumeroRegistro = strNumeroEncabezado
        ' cod_afe DIS and num_afe m_strNumeroDisponibilidad link this registration to the
        ' availability saved just before; fec_afe reuses the availability date.
        f_intSQL("INSERT INTO pre_encabezado_movimiento(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) VALUES('" &
                 strNumeroEncabezado & "','" &
                 Format(CDate(txtFechaDisponibilidad.Text), "yyyyMMdd") & "','" &
                 "RES" & "','" &
                 "DIS" & "','" &
                 Format(CDate(txtFechaDisponibilidad.Text), "yyyyMMdd") & "','" &
                 m_strNumeroDisponibilidad & "','" &
                 Replace(strCodigoTercero, "'", "''") & "','','','" &
                 Replace(strDescripcion, "'", "''") & "','" &
                 Str(dblValor) & "','" &
                 Str(dblValor) & "','','" &
                 "S" & "','" &
                 Replace(m_strFirmaAprueba, "'", "''") & "','" &
                 Replace(m_strCargoAprueba, "'", "''") & "','" &
                 Replace(m_strFirmaRevisa, "'", "''") & "','" &
                 Replace(m_strCargoRevisa, "'", "''") & "','" &
                 Replace(m_strFirmaElabora, "'", "''") & "','" &
                 Replace(m_strCargoElabora, "'", "''") & "')", cn, g_Tran)

        Dim rsEncabezado As DataSet
        rsEncabezado = f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        If rsEncabezado.Tables(0).Rows.Count > 0 Then
            intIdeEncabezado = rsEncabezado.Tables(0).Rows(0)("ide_encabezado")
        End If
        '******ACTUALIZA CONSECUTIVO PRESUPUESTAL
        f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroEncabezado & "' WHERE cod_tmp ='RES'", cn, g_Tran)

        Return intIdeEncabezado
    End Function

    Private Function f_intGuardar_Detalle_Registro(ByVal intIdeRegistro As Integer,
                                                      ByVal strCodigoCuenta As String,
                                                      ByVal strNombreCuenta As String,
                                                      ByVal intItem As Integer,
                                                      ByVal dblValorDisponibilidad As Double) As Integer

        Dim intIdeDetalle As Integer
        Dim rsEquivalente As DataTable
        ' As in the availability detail, the equivalent code is read outside the transaction, and
        ' a missing presupuesto row makes Rows(0) fail.
        rsEquivalente = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" &
                                      g_intAño & "' AND cod_cue ='" &
                                      Replace(strCodigoCuenta, "'", "''") & "'", g_strConexion)

        ' The amount parameter is still named for availability but is stored as the registration's
        ' debit against intIdeRegistro, with the credit set to zero.
        f_intSQL("INSERT INTO pre_detalle_movimiento(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) VALUES('" &
                 intIdeRegistro & "','" &
                 intItem & "','" &
                 Replace(strCodigoCuenta, "'", "''") & "','" &
                 Replace(rsEquivalente.Rows(0)("cod_equivalente").ToString(), "'", "''") & "','" &
                 Replace(strNombreCuenta, "'", "''") & "','" &
                 Str(dblValorDisponibilidad) & "','" &
                 Str(0) & "')", cn, g_Tran)

        Dim rsDetalle As DataSet
        rsDetalle = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        If rsDetalle.Tables(0).Rows.Count > 0 Then
            intIdeDetalle = rsDetalle.Tables(0).Rows(0)("ide_detalle")
        End If
        dsCerrar(rsDetalle)
        dtCerrar(rsEquivalente)

        Return intIdeDetalle
    End Function

End Class
