' Fills the month and planilla-operator lists, checks that a period and an operator are chosen,
' and on acceptance saves the patronal and parafiscal documents inside one transaction kept in
' g_Tran. A budget check computes each grid row's available balance from the account's apr_ini and
' the year's movements, and stops at the first row whose value exceeds it. Availability headers
' take the next number from the 'DIS' movement type, copy its signature fields, insert the header
' and write the counter back. Detail lines attach to that header's identity, and these helpers
' pass cn and g_Tran so their statements join the open transaction.
Imports FirebirdSql.Data.FirebirdClient
Imports System.Math

Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

    Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl

    ''' <summary>
    ''' Método constructor del formulario de generación de documentos
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Call SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMesDisponibilidad, g_strConexion, -1)
        Call SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMesCausacion, g_strConexion, -1)
        Call SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMesEgreso, g_strConexion, -1)

        Call SqlS.LlenarObjeto("nom_operador_planilla", "nom_operador", "ide_operador", "", "nom_operador", cboOperadorPlanilla, g_strConexion, -1)

        ' The lists hold cod_mes 1 to 12 in order, so index Month(Now) - 1 selects the current
        ' month; in March that is index 2.
        cboMesDisponibilidad.SelectedIndex = Month(Now) - 1
        cboMesCausacion.SelectedIndex = Month(Now) - 1
        cboMesEgreso.SelectedIndex = Month(Now) - 1

    End Sub

    ''' <summary>
    ''' Evento que libera el formulario de la memória
    ''' </summary>
    Private Sub frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form's resources as soon as it closes.
        Dispose()
    End Sub

    Private Sub frm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The button images are cosmetic, so a failure loading any of them is ignored and the form
        ' still opens.
        On Error Resume Next
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnGenerar.Image = My.Resources.Recursos.aceptar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Verifica que los datos necesarios se encuentren diligenciados
    ''' </summary>
    ''' <returns>blnDatosCorrectos</returns>
    Private Function f_blnDatosCorrectos() As Boolean
        ' The period is checked before the operator, so only the first missing field is reported.
        If cboPeriodo.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", MsgBoxStyle.Information, g_strApp)
            cboPeriodo.Focus() : Return False
        ElseIf cboOperadorPlanilla.Text = "" Then
            MsgBox("Debe seleccionar el operador de la planilla a quien se le hace el pago.", MsgBoxStyle.Information, g_strApp)
            ' The operator combo is on the second tab, which is selected before focusing it so the
            ' user can see it.
            tbc.SelectedIndex = 1 : cboOperadorPlanilla.Focus() : Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Guarda los registros que se seleccionaron.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            ' Any answer other than No goes on to save.
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) <> MsgBoxResult.No Then
                On Error GoTo pg_err

                ' DialogResult becomes OK only when the save returns True; the form closes either
                ' way.
                If Guardar_Generar_Documentos() Then Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

' This label is also reached after a normal close, so DeshacerTransaccion on g_Tran runs only when
' f_blnError reports an error.
pg_err:
                Dim strMsg As String = ""
                If f_blnError(strMsg) Then Call DeshacerTransaccion(g_Tran)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The available amount is the apr_ini value of the account for year g_intAño with the year's
    ''' budget movements. Single quotes in the code are doubled so the SQL literal stays valid.
    ''' </summary>
    Private Function f_dblSaldo_Disponible(ByVal strCodigoCuenta As String) As Double

        Dim dblValor As Double = 0
        Dim rstDatos As DataSet

        Dim strCampo As String = "apr_ini"
        Dim strTabla As String = "presupuesto"
        ' The year is compared as a quoted literal, as in the other queries on presupuesto.
        Dim strCriterio As String = "cod_cue ='" & Replace(strCodigoCuenta, "'", "''") & "' AND anno_pre ='" & g_intAño & "'"
        dblValor = f_strCampo(strTabla, strCampo, strCriterio, cn, g_Tran)
        ' Availabilities, reductions, counter-credits and deferrals of the year are taken off;
        ' additions, credits, un-deferrals and changes up to the period's last month are added.
        Using cmd As New SqlClient.SqlCommand("SELECT SUM(CASE WHEN cod_tmp IN ('ADI', 'TRA', 'DPL') AND MONTH(fec_enc) <= @mes THEN deb_det ELSE 0 END + CASE WHEN cod_tmp = 'XDI' AND MONTH(fec_enc) <= @mes THEN cre_det ELSE 0 END " &
                                              "- CASE WHEN cod_tmp = 'DIS' THEN deb_det WHEN cod_tmp IN ('DSM', 'TRA', 'APL') THEN cre_det ELSE 0 END) FROM view_pre_encabezado_detalle WHERE cod_cue = @cuenta AND YEAR(fec_enc) = @anno", cn, g_Tran)
            ' Only additions and credits are limited to months up to m_bytMesFinalPeriodo;
            ' deductions count for the whole year. For example, apr_ini 5,000,000, an ADI of
            ' 500,000 in month 2 with month limit 3, and a DIS of 1,200,000 give 4,300,000.
            cmd.Parameters.AddWithValue("@mes", m_bytMesFinalPeriodo)
            cmd.Parameters.AddWithValue("@cuenta", strCodigoCuenta)
            cmd.Parameters.AddWithValue("@anno", g_intAño)
            ' SUM yields NULL when the account has no movements that year; the scalar goes through
            ' pg.f_dblNulo before being added, and the total is rounded to cents.
            dblValor = Math.Round(dblValor + pg.f_dblNulo(cmd.ExecuteScalar()), 2)
        End Using

        Call dsCerrar(rstDatos)

        Return dblValor
    End Function

    ''' <summary>
    ''' Metodo que valida que haya saldo presupuestal disponible
    ''' </summary>
    Private Function f_blnVerificar_Saldo_Disponible() As Boolean

        ' The loop stops one short of Rows.Count, so the grid's last row is not checked.
        For intRow = 0 To dgvPresupuesto.Rows.Count - 2
            With dgvPresupuesto.Rows(intRow)
                Dim dblPresupuesto As Double = f_dblSaldo_Disponible(.Cells("cod_presupuesto").Value)
                Dim dblValor As Double = f_Val(.Cells("val_presupuesto").Value)
                ' A negative result blocks the process. For example, a balance of 1,000,000 against
                ' a row value of 1,200,000 leaves -200,000.
                Dim dblSaldo As Double = dblPresupuesto - dblValor

                If dblSaldo < 0 Then
                    MsgBox("No existe saldo disponible para realizar la liquidación del pago de aportes patronales y parafiscales en el rubro " & .Cells("cod_presupuesto").Value & " - " & .Cells("cod_equivalente").Value & " - " & .Cells("nom_presupuesto").Value & ", por lo tanto no se puede continuar.", MsgBoxStyle.Information, g_strApp)
                    ' Leaving here returns the Boolean default False, so the first short row ends
                    ' the check.
                    Exit Function
                End If
            End With
        Next

        ' Reached only when every checked row has a balance of zero or more.
        Return True
    End Function

    Private Function Guardar_Generar_Documentos() As Boolean
        ' The transaction is stored in g_Tran, which the save helpers pass to every statement. An
        ' error before Commit goes back to the caller's handler, which rolls it back.
        Cursor.Current = Cursors.WaitCursor

        'Inicia transacción
        g_Tran = cn.BeginTransaction

        Call Guardar_Documentos_Patronales_Parafiscales()

        g_Tran.Commit()

        Return True
    End Function

    ''' <summary>
    ''' Inserta un nuevo encabezado de movimiento para la disponibilidad
    ''' </summary>
    ''' <param name="strCodigoTercero">Código del tercero</param>
    ''' <param name="dblValor">Valor total de la Disponibilidad</param>
    ''' <param name="strDescripcion">Descripcion del movimiento</param>
    ''' <returns>ideDisponibilidad</returns>
    Private Function f_intGuardar_Encabezado_Disponibilidad(ByVal strCodigoTercero As String, ByVal dblValor As Double, ByVal strDescripcion As String) As Integer

        Dim strNumeroDisponibilidad As String = ""
        Dim ideDisponibilidad As Integer
        Dim rstDatos As DataSet

        'Obtiene el número de la disponibilidad
        Dim dtsTemporal As DataSet = f_dsDataSet("SELECT * FROM PRE_TIPO_MOVIMIENTO WHERE cod_tmp='DIS'", "t", cn, g_Tran)
        If dtsTemporal.Tables(0).Rows.Count > 0 Then
            ' The new number is the stored counter plus one, zero-padded to eight digits; a
            ' con_tmp of 41 gives "00000042". If no 'DIS' row exists, the number stays empty and
            ' the signature fields keep their previous values.
            strNumeroDisponibilidad = (dtsTemporal.Tables(0).Rows(0)("con_tmp") + 1).ToString.PadLeft(8, "0"c)

            m_strFirmaAprueba = dtsTemporal.Tables(0).Rows(0)("firma_aprueba")
            m_strCargoAprueba = dtsTemporal.Tables(0).Rows(0)("cargo_aprueba")

            m_strFirmaRevisa = dtsTemporal.Tables(0).Rows(0)("firma_revisa")
            m_strCargoRevisa = dtsTemporal.Tables(0).Rows(0)("cargo_revisa")

            m_strFirmaElabora = dtsTemporal.Tables(0).Rows(0)("firma_elabora")
            m_strCargoElabora = dtsTemporal.Tables(0).Rows(0)("cargo_elabora")

        End If
        ' Kept in a form field so the number is still available after this function returns.
        m_strNumeroDisponibilidad = strNumeroDisponibilidad

        'Crea el nuevo encabezado de disponibilidad
        f_intSQL("INSERT INTO pre_encabezado_movimiento" &
                 "(num_enc, fec_enc, cod_tmp, cod_afe, fec_afe, num_afe, cod_ter, num_doc, tip_pre, des_enc, deb_enc, cre_enc, obs_enc, com_reg, firma_aprueba, cargo_aprueba, firma_revisa, cargo_revisa, firma_elabora, cargo_elabora) " &
                 "VALUES('" & strNumeroDisponibilidad & "','" & Format(CDate(txtFechaDisponibilidad.Text), "yyyyMMdd") & "','DIS','" & "','" & Format(CDate(txtFechaDisponibilidad.Text), "yyyyMMdd") & "','" &
                 "','" & Replace(strCodigoTercero, "'", "''") & "','" &
                 "','" &
                 "','" & Replace(strDescripcion, "'", "''") & "','" &
                 Str(dblValor) & "','" &
                 Str(dblValor) & "','" &
                 "','S','" & Replace(m_strFirmaAprueba, "'", "''") & "','" & Replace(m_strCargoAprueba, "'", "''") & "','" & Replace(m_strFirmaRevisa, "'", "''") & "','" & Replace(m_strCargoRevisa, "'", "''") & "','" & Replace(m_strFirmaElabora, "'", "''") & "','" & Replace(m_strCargoElabora, "'", "''") & "')", cn, g_Tran)

        'Obtiene el identificador
        rstDatos = f_dsDataSet("SELECT @@identity AS ide_encabezado", "t", cn, g_Tran)
        ' The header id is read through the same connection and transaction right after the
        ' insert; if no row comes back, the function returns 0.
        If rstDatos.Tables(0).Rows.Count > 0 Then ideDisponibilidad = rstDatos.Tables(0).Rows(0).Item("ide_encabezado")

        'Actualiza temporal
        f_intSQL("UPDATE pre_tipo_movimiento SET con_tmp ='" & strNumeroDisponibilidad & "' WHERE cod_tmp ='DIS'", cn, g_Tran)

        Return ideDisponibilidad

    End Function

    ''' <summary>
    ''' Adds one detail line to a header, putting the value in deb_det and 0 in cre_det, and returns
    ''' the new detail identity. The caller supplies the item number.
    ''' </summary>
    Private Function f_intGuardar_Detalle_Disponibilidad(ByVal ideDisponibilidad As Integer, ByVal strCodigoCuenta As String, ByVal strNombreCuenta As String, ByVal intItem As Integer, ByVal dblValorDisponibilidad As Double) As Integer

        Dim dtbTemporal As DataTable
        Dim rstDatos As DataSet
        Dim ideDetalle As Integer

        'Obtiene código equivalente
        dtbTemporal = f_dtDataTable("SELECT cod_equivalente FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & Replace(strCodigoCuenta, "'", "''") & "'", g_strConexion)


        'Crea el nuevo detalle de disponibilidad
        f_intSQL("INSERT INTO pre_detalle_movimiento" &
                         "(id_enc, item, cod_cue, cod_equivalente, nom_cue, deb_det, cre_det) " &
                         "VALUES('" & ideDisponibilidad & "','" & intItem & "','" & Replace(strCodigoCuenta, "'", "''") & "','" & Replace(dtbTemporal.Rows(0)("cod_equivalente").ToString, "'", "''") & "','" & Replace(strNombreCuenta, "'", "''") & "','" &
                         Str(dblValorDisponibilidad) & "','" &
                         Str(0) & "')", cn, g_Tran)

        'Obtiene el identificador del detalle
        rstDatos = f_dsDataSet("SELECT @@identity AS ide_detalle", "t", cn, g_Tran)
        ' As with the header, the id comes from @@identity right after the insert, and stays 0 if
        ' nothing is returned.
        If rstDatos.Tables(0).Rows.Count > 0 Then ideDetalle = rstDatos.Tables(0).Rows(0).Item("ide_detalle")

        Call dsCerrar(rstDatos)
        Call dtCerrar(dtbTemporal)

        Return ideDetalle

    End Function


End Class
