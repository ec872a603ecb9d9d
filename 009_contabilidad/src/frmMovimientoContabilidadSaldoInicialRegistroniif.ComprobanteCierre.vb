' Form for entering an accounting voucher that, when its Tag is "CCA", fills itself with a
' year-end closing voucher that zeroes the result accounts. On first show it sets default focus
' and dates, checks that the year can be closed, and then builds the voucher in a fixed order:
' header, then income, expense and cost lines, then the transfer to equity. Each line is added the
' same way a user would add it: set txtCodC, run txtCodC_Leave, fill txtDeb or txtCre, then run
' btnAsignar_Click. Closing the form resets global flags and values shared with other forms.
Partial Public Class frmMovimientoContabilidadSaldoInicialRegistroniif
    Inherits System.Windows.Forms.Form

    Public WithEvents lblT As System.Windows.Forms.Label
    Public WithEvents txttercero As System.Windows.Forms.Label
    Public WithEvents txtcuenta As System.Windows.Forms.Label

    Private Sub ComponerFecha()
        ' With no month selected, txtFecha is left as it is. Otherwise the day is capped by
        ' pg.f_intUltimoDia for the chosen year and month. For example, if that returns 28 and
        ' txtDia holds 31, txtDia becomes 28 before the date is built.
        If cboMes.Text <> vbNullString Then
            Dim intMes As Integer = pg.ItemData(cboMes)
            Dim intDia As Integer = pg.f_intUltimoDia(txtAño.Text, intMes)
            If intDia < txtDia.Text Then
                txtDia.Text = intDia
            End If
            txtFecha.Text = Format$(New Date(CInt(txtAño.Text), intMes, CInt(txtDia.Text)), "dd/MM/yyyy")
        End If
    End Sub

    Private Sub frmMovimientoContabilidadSaldoInicialRegistroniif_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' These globals are shared with other forms, so they are cleared here so the next form
        ' does not inherit this form's editing state, third party or payroll sheet number.
        g_blnEditando = False
        g_blnGuardarEncabezado = False
        g_strCodigoTercero = ""
        g_strNombreTercero = ""
        g_lngNumeroPlanillaDescuentosNomina = 0
        g_blnFormularioCargado = False
        Me.Dispose()
        On Error Resume Next
    End Sub

    Private Sub frmMovimientoContabilidadSaldoInicialRegistroniif_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Text = g_strText
        On Error Resume Next
        If g_blnEditando Then
            txtDes.Focus()
        Else
            txtNro.Focus()
        End If
        ' The closing voucher is generated only on a new, empty CCA voucher, so reopening a
        ' voucher for editing never rebuilds it.
        If Me.Tag = "CCA" And dgv.RowCount = 0 And Not g_blnEditando Then
            ComprobanteDeCierre()
        End If
        If g_blnEditando = False Then
            txtAño.Text = g_intAñoActual
            txtDia.Text = Now.Day
        End If
        ' This runs after the closing voucher is built. When a month is selected, it rebuilds
        ' txtFecha from the year, month and day fields, replacing the date CrearComprobanteCierre
        ' wrote.
        ComponerFecha()
    End Sub

    Private Sub ComprobanteDeCierre()
        On Error GoTo errError
        ' There are three gates, each of which closes the form: the year must have a chart of
        ' accounts, must not already be marked closed (Cer_Con = 'S'), and special-treatment
        ' accounts must exist.
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM CONTABILIDAD WHERE Anno_Con ='" & g_intAñoActual & "'", g_strConexion)
        If dt.Rows.Count = 0 Then
            MsgBox("El año " & g_intAñoActual & " no se puede procesar, porque el plan contable para éste año no existe.", MsgBoxStyle.Information, g_strApp)
            Me.Close()
            Exit Sub
        End If
        dt = SqlS.f_dtDataTable("SELECT * FROM CONTABILIDAD WHERE Anno_Con ='" & g_intAñoActual & "' AND Cer_Con ='S'", g_strConexion)
        If dt.Rows.Count > 0 Then
            MsgBox("El año " & g_intAñoActual & " ya posee Comprobante de Cierre. No se puede generar otra vez.", MsgBoxStyle.Information, g_strApp)
            Me.Close()
            Exit Sub
        Else
            dt = SqlS.f_dtDataTable("SELECT * FROM CON_CUENTA_TRATAMIENTO_ESPECIAL", g_strConexion)
            If dt.Rows.Count = 0 Then
                MsgBox("El año " & g_intAñoActual & " no se puede procesar, porque no existen cuentas de tratamiento especial.", MsgBoxStyle.Information, g_strApp)
                Me.Close()
                Exit Sub
            End If
            ' The order matters. The header must exist before lines are assigned, and
            ' TrasladarValores posts the totals that offset the per-account lines added by the
            ' three Cerrar methods.
            CrearComprobanteCierre()
            CerrarIngresos()
            CerrarGastos()
            CerrarCostos()
            TrasladarValores()
        End If

' Execution also falls through to this label after a successful run, so pg.f_blnError is called on
' both paths.
errError:
        Dim strMensaje As String = ""
        pg.f_blnError(strMensaje)
    End Sub

    Private Sub CrearComprobanteCierre()
        Dim dtTipo As DataTable = SqlS.f_dtDataTable("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE Cod_Tmc ='CCA'", g_strConexion)
        Dim dtDatos As DataTable = SqlS.f_dtDataTable("SELECT * FROM CONFIGURACION", g_strConexion)
        ' The next voucher number is the type's counter plus one, zero-padded to eight characters;
        ' for example, a counter of 41 gives "00000042".
        txtNro.Text = pg.f_Val(dtTipo.Rows(0)("Con_Tmc") + 1).ToString.PadLeft(8, "0")
        txtFecha.Text = Format$(Now, "dd/MM/yyyy")
        txtDes.Text = "COMPROBANTE CANCELACION CUENTAS DE RESULTADO"
        txtNit.Text = dtDatos.Rows(0)("Nit_Entidad")
        ' Calling the Leave handler runs the same third-party lookup that happens when a user tabs
        ' out of the NIT field.
        txtNit_Leave(txtNit, New System.EventArgs)
        pg.dtCerrar(dtTipo)
        pg.dtCerrar(dtDatos)
        Dim strMensaje As String = ""
        ' If an error was recorded, the open transaction g_Tran is rolled back.
        If pg.f_blnError(strMensaje) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub CerrarIngresos()
        Dim dblSaldo As Double
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND cod_cue LIKE '4%' GROUP BY cod_cue ORDER BY cod_cue ", g_strConexion)
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Income accounts (code starting with 4) carry credit balances, so credit minus debit
            ' is posted as a debit to bring each one to zero. For example, credit 1500.50 and
            ' debit 300.25 give a debit of 1200.25. The result is rounded to two decimals, and
            ' accounts that net to zero are skipped.
            dblSaldo = Math.Round(dt.Rows(i)("credito") - dt.Rows(i)("debito"), 2)
            If dblSaldo <> 0 Then
                txtCodC.Text = dt.Rows(i)("cod_cue")
                txtCodC_Leave(txtCodC, New System.EventArgs)
                txtDeb.Text = dblSaldo
                btnAsignar_Click(btnAsignar, New System.EventArgs)
            End If
        Next
    End Sub

    Private Sub CerrarGastos()
        Dim dblSaldo As Double
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND cod_cue LIKE '5%' GROUP BY cod_cue ORDER BY cod_cue ", g_strConexion)
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Expense accounts (code starting with 5) carry debit balances, so debit minus credit
            ' is posted as a credit. A negative result is posted as a negative credit.
            dblSaldo = Math.Round(dt.Rows(i)("debito") - dt.Rows(i)("credito"), 2)
            If dblSaldo <> 0 Then
                txtCodC.Text = dt.Rows(i)("cod_cue")
                txtCodC_Leave(txtCodC, New System.EventArgs)
                txtCre.Text = dblSaldo
                btnAsignar_Click(btnAsignar, New System.EventArgs)
            End If
        Next
    End Sub

    Private Sub CerrarCostos()
        Dim dblSaldo As Double
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND cod_cue LIKE '6%' GROUP BY cod_cue ORDER BY cod_cue ", g_strConexion)
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Cost accounts (code starting with 6) are handled exactly like expenses: the
            ' debit-minus-credit balance is posted as a credit.
            dblSaldo = Math.Round(dt.Rows(i)("debito") - dt.Rows(i)("credito"), 2)
            If dblSaldo <> 0 Then
                txtCodC.Text = dt.Rows(i)("cod_cue")
                txtCodC_Leave(txtCodC, New System.EventArgs)
                txtCre.Text = dblSaldo
                btnAsignar_Click(btnAsignar, New System.EventArgs)
            End If
        Next
    End Sub

    Private Sub TrasladarValores()
        Dim dblingresos As Double = 0, dblSaldo As Double, dblgastos As Double = 0, dblcostos As Double = 0
        Dim dtValores As DataTable
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM CON_CUENTA_TRATAMIENTO_ESPECIAL", g_strConexion)
        ' SUM yields NULL when the year has no rows for the class, so each total passes through
        ' pg.f_dblNulo before the subtraction. Only the first row of
        ' CON_CUENTA_TRATAMIENTO_ESPECIAL is used.
        dtValores = SqlS.f_dtDataTable("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & g_intAñoActual & "'AND cod_cue LIKE '4%'", g_strConexion)
        dblSaldo = pg.f_dblNulo(dtValores.Rows(0)("credito")) - pg.f_dblNulo(dtValores.Rows(0)("debito"))
        ' A total of zero or less leaves its component at 0 and posts nothing. Unlike the
        ' per-account lines, these totals are not rounded.
        If dblSaldo > 0 Then
            dblingresos = dblSaldo
            txtCodC.Text = dt.Rows(0)("utilidad_gastos")
            txtCodC_Leave(txtCodC, New System.EventArgs)
            txtCre.Text = dblSaldo
            btnAsignar_Click(btnAsignar, New System.EventArgs)
        End If
        dblSaldo = 0
        dtValores = SqlS.f_dtDataTable("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & g_intAñoActual & "'AND cod_cue LIKE '5%'", g_strConexion)
        dblSaldo = pg.f_dblNulo(dtValores.Rows(0)("debito")) - pg.f_dblNulo(dtValores.Rows(0)("credito"))
        If dblSaldo > 0 Then
            dblgastos = dblSaldo
            txtCodC.Text = dt.Rows(0)("utilidad_gastos")
            txtCodC_Leave(txtCodC, New System.EventArgs)
            txtDeb.Text = dblSaldo
            btnAsignar_Click(btnAsignar, New System.EventArgs)
        End If
        dblSaldo = 0
        dtValores = SqlS.f_dtDataTable("SELECT SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & g_intAñoActual & "'AND cod_cue LIKE '6%'", g_strConexion)
        If dtValores.Rows.Count > 0 Then
            dblSaldo = pg.f_dblNulo(dtValores.Rows(0)("debito")) - pg.f_dblNulo(dtValores.Rows(0)("credito"))
        End If
        If dblSaldo > 0 Then
            dblcostos = dblSaldo
            txtCodC.Text = dt.Rows(0)("utilidad_gastos")
            txtCodC_Leave(txtCodC, New System.EventArgs)
            txtDeb.Text = dblSaldo
            btnAsignar_Click(btnAsignar, New System.EventArgs)
        End If
        ' The net result is income minus expenses and costs. For example, 10000 - (6000 + 1500) =
        ' 2500. In that case utilidad_gastos receives a 10000 credit and debits of 6000, 1500 and
        ' 2500, so it nets to zero, while utilidad_patrimonio keeps the 2500 credit.
        Dim dblPatrimonio As Double = (dblingresos - (dblgastos + dblcostos))
        If dt.Rows.Count > 0 Then
            If dblPatrimonio >= 0 Then
                txtCodC.Text = dt.Rows(0)("utilidad_patrimonio")
                txtCodC_Leave(txtCodC, New System.EventArgs)
                txtCre.Text = dblPatrimonio
                btnAsignar_Click(btnAsignar, New System.EventArgs)

                txtCodC.Text = dt.Rows(0)("utilidad_gastos")
                txtCodC_Leave(txtCodC, New System.EventArgs)
                txtDeb.Text = dblPatrimonio
                btnAsignar_Click(btnAsignar, New System.EventArgs)
            Else
                ' For a loss, the absolute value is debited to perdida_patrimonio and credited to
                ' perdida_gastos. For example, income 4000 against expenses 5000 gives 1000 on
                ' each side.
                txtCodC.Text = dt.Rows(0)("perdida_patrimonio")
                txtCodC_Leave(txtCodC, New System.EventArgs)
                txtDeb.Text = dblPatrimonio * -1
                btnAsignar_Click(btnAsignar, New System.EventArgs)

                txtCodC.Text = dt.Rows(0)("perdida_gastos")
                txtCodC_Leave(txtCodC, New System.EventArgs)
                txtCre.Text = dblPatrimonio * -1
                btnAsignar_Click(btnAsignar, New System.EventArgs)
            End If
        End If
    End Sub
End Class
