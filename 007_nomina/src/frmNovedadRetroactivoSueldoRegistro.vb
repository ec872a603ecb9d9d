' Registers or edits one retroactive salary payment ("retroactivo") for one employee in the open
' pay period of a payroll section. The constructor fills the type and section combos, and choosing
' a section loads its open period. The employee comes from the typed identification or from a
' selection dialog, and leaving that box loads the employee's salary for the current year.
' Choosing a type loads its accounts and computes the amount from a fixed value, the salary or the
' hourly rate. Accepting validates, rejects a duplicate type/period/employee, then runs an UPDATE
' when g_blnEditando is set or an INSERT otherwise, inside the transaction kept in g_Tran.
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmNovedadRetroactivoSueldoRegistro
    'Permite registrar el auxilio asignado a cada persona, y el auxilio es retroactivo.


    Private m_strCodigoCuentaPresupuesto As String
    Private m_strNombreCuentaPresupuesto As String
    Private m_strCodigoCuentaDebitoCausacion As String
    Private m_strNombreCuentaDebitoCausacion As String
    Private m_strCodigoCuentaCreditoCausacion As String
    Private m_strNombreCuentaCreditoCausacion As String
    Private m_strCodigoCuentaDebitoCausacionniif As String
    Private m_strNombreCuentaDebitoCausacionniif As String
    Private m_strCodigoCuentaCreditoCausacionniif As String
    Private m_strNombreCuentaCreditoCausacionniif As String


    Public Sub New()

        'Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Only the distinct type names for the current payroll year g_intAño are offered, and this
        ' runs before Llenar_Seccion so that both combos are filled before the form is shown.
        SqlS.LlenarObjeto("nom_retroactivo_sueldo", "distinct nom_retroactivo",
                          "ide_retroactivo", "año_retroactivo ='" & g_intAño & "'", "nom_retroactivo",
                          cboRetroactivo, g_strConexion, -1)
        Llenar_Seccion()
    End Sub

    Private Sub Llenar_Seccion()
        'Se usa para llenar la sección de la nómina.
        On Error GoTo Err

        Dim intIndex As Integer
        Dim dtData As DataTable

        ' Sections with ide_clase_nomina '2' are left out, so a section of that class can never be
        ' chosen here.
        dtData = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion " &
                                    "WHERE ide_clase_nomina <> '2' " &
                                    "ORDER BY nom_seccion", g_strConexion)

        For intIndex = 0 To dtData.Rows.Count - 1
            Me.cboSeccion.Items.Add(New ItemData(dtData.Rows(intIndex)("nom_seccion"), dtData.Rows(intIndex)("ide_seccion")))
        Next
        ' Selecting the first section raises cboSeccion_SelectedIndexChanged, which loads that
        ' section's open pay period. With no rows, assigning index 0 raises an error that jumps to
        ' Err.
        Me.cboSeccion.SelectedIndex = 0

Err:
        f_blnError("")
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' When editing, the salary and hourly rate are reloaded from txtCodigo each time the form
        ' becomes active. Because g_blnEditando is set, txtIdentificacion_Leave leaves the stored
        ' totals as they are.
        If g_blnEditando Then
            txtIdentificacion_Leave(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmNovedadRetroactivoSueldoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Dispose()

    End Sub

    Private Sub frm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Resume Next keeps a missing button image from stopping the load, and GoTo 0 ends that
        ' handling before anything else runs.
        On Error Resume Next
        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
        Me.btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. Otherwise it shows the first failing message,
    ''' moves focus and leaves the default False. A missing period sends focus to the section combo,
    ''' since the period comes from the section.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        'Verifica la informacion ingresada sea correcta.
        If Me.cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            Me.cboSeccion.Focus()
        ElseIf Me.txtPeriodo.Text = "" Then
            MsgBox("No existe un periodo de pago para asignar la novedad.", MsgBoxStyle.Information, g_strApp)
            Me.cboSeccion.Focus()
        ElseIf Me.txtPersonal.Text = "" Then
            MsgBox("Debe seleccionar el personal para asignar el auxilio.", MsgBoxStyle.Information, g_strApp)
            Me.txtPersonal.Focus()
        ElseIf Me.cboRetroactivo.Text = "" Then
            MsgBox("Debe seleccionar el tipo de auxilio.", MsgBoxStyle.Information, g_strApp)
            Me.cboRetroactivo.Focus()
        ElseIf pg.f_Val(Me.txtTotalValorRetroactivo.Text) = "0" And pg.f_Val(Me.txtTotalPorcentajeRetroactivo.Text) = "0" Then
            MsgBox("No se puede asignar el auxilio sin valor.", MsgBoxStyle.Information, g_strApp)
            Me.cboRetroactivo.Focus()
        Else
            f_blnDatosCorrectos = True
        End If

    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        'Acepta el registro de la novedad de auxilio.

        If f_blnDatosCorrectos() AndAlso MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) <> MsgBoxResult.No Then
            On Error GoTo Err

            Dim blnAceptar As Boolean

            ' Guardar_Novedad_Retroactivo_Sueldo has no error handler of its own, so a failing
            ' command or commit comes back here under this handler. A duplicate returns False
            ' without starting a transaction.
            blnAceptar = Guardar_Novedad_Retroactivo_Sueldo()

            If blnAceptar Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If

Err:
            ' When f_blnError returns True, the transaction held in g_Tran is handed to
            ' DeshacerTransaccion so a partial save is not kept.
            If f_blnError("") Then
                SqlS.DeshacerTransaccion(g_Tran)
            End If
        End If

    End Sub

    Private Function Guardar_Novedad_Retroactivo_Sueldo() As Boolean
        'Guarda los datos de la novedad por retroactivo de sueldo.

        Dim strSql As String
        Dim dblValorRetroactivoPersona As Double
        Dim blnGuardado As Boolean = True
        Dim cmd As IDbCommand


        'El retroactivo se puede calcular por valor o por porcentaje.
        If pg.f_Val(Me.txtTotalValorRetroactivo.Text) > 0 Then
            dblValorRetroactivoPersona = pg.f_Val(Me.txtTotalValorRetroactivo.Text)
        ElseIf pg.f_Val(Me.txtTotalPorcentajeRetroactivo.Text) > 0 Then
            dblValorRetroactivoPersona = pg.f_Val(Me.txtTotalPorcentajeRetroactivo.Text)
        End If

        ' blnGuardado is True at this point, so the first Case matches when editing and Case Else
        ' handles a new record.
        Select Case g_blnEditando
            Case blnGuardado
                ' The duplicate check for an edit leaves out the row being edited, whose id is
                ' read from the current row of the grid on frmNovedaRetroactivoSueldo. That grid
                ' must therefore have a current row while this form is open for editing.
                If SqlS.f_blnEncontrado("nom_novedad_retroactivo",
                                                     "ide_retroactivo = '" & f_strTextoSql(pg.ItemData(cboRetroactivo, Me.cboRetroactivo.SelectedIndex)) & "' AND ide_periodo ='" & f_strTextoSql(Me.txtPeriodo.Tag) & "' AND " &
                                                     "cod_tercero ='" & f_strTextoSql(Me.txtCodigo.Text) & "' AND ide_novedad_retroactivo <> '" & f_strTextoSql(frmNovedaRetroactivoSueldo.dgvNovedadSueldoRetroactivo.Rows(frmNovedaRetroactivoSueldo.dgvNovedadSueldoRetroactivo.CurrentRow.Index).Cells("ide_novedad_retroactivo").Value) & "'", "ide_retroactivo, ide_periodo, cod_tercero", g_strConexion) Then
                    MsgBox("El retroactivo de sueldo ya se asiganó a la persona seleccionada.", MsgBoxStyle.Information, g_strApp)
                    Exit Function
                End If

                ' The transaction is started only after the duplicate check, so rejecting a
                ' duplicate leaves nothing to roll back.
                g_Tran = cn.BeginTransaction

                strSql = "UPDATE nom_novedad_retroactivo SET ide_periodo = @ide_periodo, " &
                    "ide_retroactivo = @ide_retroactivo, " &
                    "cod_tercero = @cod_tercero, " &
                    "val_novedad_retroactivo = @val_novedad_retroactivo " &
                    "WHERE ide_novedad_retroactivo = @ide_novedad_retroactivo"

                cmd = cn.CreateCommand()
                cmd.Transaction = g_Tran
                cmd.CommandText = strSql
                AgregarParametro(cmd, "@ide_periodo", Me.txtPeriodo.Tag)
                AgregarParametro(cmd, "@ide_retroactivo", pg.ItemData(cboRetroactivo, Me.cboRetroactivo.SelectedIndex))
                AgregarParametro(cmd, "@cod_tercero", Me.txtCodigo.Text)
                ' Str always writes the Double with a period as its decimal separator, whatever
                ' the culture. The amount stored is the computed money total, even when it came
                ' from a percentage.
                AgregarParametro(cmd, "@val_novedad_retroactivo", Str(dblValorRetroactivoPersona))
                AgregarParametro(cmd, "@ide_novedad_retroactivo", frmNovedaRetroactivoSueldo.dgvNovedadSueldoRetroactivo.Rows(frmNovedaRetroactivoSueldo.dgvNovedadSueldoRetroactivo.CurrentRow.Index).Cells("ide_novedad_retroactivo").Value)
                cmd.ExecuteNonQuery()
                cmd.Dispose()

            Case Else
                ' For a new record, any existing row with the same type, period and employee
                ' blocks the insert.
                If SqlS.f_blnEncontrado("nom_novedad_retroactivo",
                                                     "ide_retroactivo = '" & f_strTextoSql(pg.ItemData(cboRetroactivo, Me.cboRetroactivo.SelectedIndex)) & "' AND ide_periodo ='" & f_strTextoSql(Me.txtPeriodo.Tag) & "' AND " &
                                                     "cod_tercero ='" & f_strTextoSql(Me.txtCodigo.Text) & "'", "ide_retroactivo, ide_periodo, cod_tercero", g_strConexion) Then
                    MsgBox("El retroactivo de sueldo ya se asiganó a la persona seleccionada.", MsgBoxStyle.Information, g_strApp)
                    Exit Function
                End If

                g_Tran = cn.BeginTransaction

                strSql = "INSERT INTO nom_novedad_retroactivo(ide_novedad_retroactivo, ide_retroactivo, ide_periodo, cod_tercero, " &
                "val_novedad_retroactivo, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, " &
                "cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_debito_causacion_niif, nom_cuenta_debito_causacion_niif, " &
                "cod_cuenta_credito_causacion_niif, nom_cuenta_credito_causacion_niif) " &
                "VALUES(@ide_novedad_retroactivo, @ide_retroactivo, @ide_periodo, @cod_tercero, " &
                "@val_novedad_retroactivo, @cod_cuenta_presupuesto, @nom_cuenta_presupuesto, " &
                    "@cod_cuenta_debito_causacion, @nom_cuenta_debito_causacion, @cod_cuenta_credito_causacion, " &
                    "@nom_cuenta_credito_causacion, @cod_cuenta_debito_causacion_niif, @nom_cuenta_debito_causacion_niif, " &
                    "@cod_cuenta_credito_causacion_niif, @nom_cuenta_credito_causacion_niif)"

                cmd = cn.CreateCommand()
                cmd.Transaction = g_Tran
                cmd.CommandText = strSql
                ' The new id is the value returned by f_strMaximoMas1 for the table's id column,
                ' computed when the parameters are built.
                AgregarParametro(cmd, "@ide_novedad_retroactivo", SqlS.f_strMaximoMas1("nom_novedad_retroactivo", "ide_novedad_retroactivo", g_strConexion))
                AgregarParametro(cmd, "@ide_retroactivo", pg.ItemData(cboRetroactivo, Me.cboRetroactivo.SelectedIndex))
                AgregarParametro(cmd, "@ide_periodo", Me.txtPeriodo.Tag)
                AgregarParametro(cmd, "@cod_tercero", Me.txtCodigo.Text)
                AgregarParametro(cmd, "@val_novedad_retroactivo", Str(dblValorRetroactivoPersona))
                AgregarParametro(cmd, "@cod_cuenta_presupuesto", m_strCodigoCuentaPresupuesto)
                AgregarParametro(cmd, "@nom_cuenta_presupuesto", m_strNombreCuentaPresupuesto)
                AgregarParametro(cmd, "@cod_cuenta_debito_causacion", m_strCodigoCuentaDebitoCausacion)
                AgregarParametro(cmd, "@nom_cuenta_debito_causacion", m_strNombreCuentaDebitoCausacion)
                AgregarParametro(cmd, "@cod_cuenta_credito_causacion", m_strCodigoCuentaCreditoCausacion)
                AgregarParametro(cmd, "@nom_cuenta_credito_causacion", m_strNombreCuentaCreditoCausacion)
                AgregarParametro(cmd, "@cod_cuenta_debito_causacion_niif", m_strCodigoCuentaDebitoCausacionniif)
                AgregarParametro(cmd, "@nom_cuenta_debito_causacion_niif", m_strNombreCuentaDebitoCausacionniif)
                AgregarParametro(cmd, "@cod_cuenta_credito_causacion_niif", m_strCodigoCuentaCreditoCausacionniif)
                AgregarParametro(cmd, "@nom_cuenta_credito_causacion_niif", m_strNombreCuentaCreditoCausacionniif)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
        End Select


        ' Both branches reach this commit only after their command has run. The form then closes
        ' before True is returned to btnAceptar_Click.
        g_Tran.Commit()

        Me.Close()
        Guardar_Novedad_Retroactivo_Sueldo = True

Err:
    End Function

    ''' <summary>
    ''' Every parameter is sent as text: Convert.ToString turns Nothing or DBNull into an empty
    ''' string and numbers into their string form. Names use the @ prefix that the SQL text above
    ''' expects.
    ''' </summary>
    Private Sub AgregarParametro(ByVal cmd As IDbCommand, ByVal strNombre As String, ByVal valor As Object)
        Dim par As IDbDataParameter = cmd.CreateParameter()
        par.ParameterName = strNombre
        par.Value = Convert.ToString(valor)
        cmd.Parameters.Add(par)
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, for example
    ''' O'Neil becomes O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Function f_strTextoSql(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

    Private Sub ActDesObjetos()
        'Activa o desactiva los objetos dependiendo del tipo de auxilio seleccionado.

        pg.ActDes(Me.txtValorRetroactivo, pg.f_Val(Me.txtPorcentajeRetroactivo.Text) = 0, Nothing, "Vacio", "Vacio")

    End Sub

    Private Sub cboRetroactivo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRetroactivo.SelectedIndexChanged
        'Llena los datos del auxilio y realiza los cálculos para cargar los campos.

        On Error GoTo Err

        Dim dtDatos As DataTable

        ' All four amount fields are cleared first so a total from a previously selected type
        ' never remains. Otherwise the save, which prefers the value total, could pick up a stale
        ' amount.
        Me.txtTotalValorRetroactivo.Text = "0"
        Me.txtTotalPorcentajeRetroactivo.Text = "0"
        Me.txtValorRetroactivo.Text = "0"
        Me.txtPorcentajeRetroactivo.Text = "0"
        Call ActDesObjetos()

        If Me.cboRetroactivo.SelectedIndex = -1 Then Exit Sub

        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_retroactivo_sueldo WHERE ide_retroactivo ='" & f_strTextoSql(pg.ItemData(cboRetroactivo, Me.cboRetroactivo.SelectedIndex)) & "'", g_strConexion)

        If dtDatos.Rows.Count > 0 Then

            m_strCodigoCuentaPresupuesto = dtDatos.Rows(0).Item("cod_cuenta_presupuesto")
            m_strNombreCuentaPresupuesto = dtDatos.Rows(0).Item("nom_cuenta_presupuesto")
            m_strCodigoCuentaDebitoCausacion = dtDatos.Rows(0).Item("cod_cuenta_debito_causacion")
            m_strNombreCuentaDebitoCausacion = dtDatos.Rows(0).Item("nom_cuenta_debito_causacion")
            m_strCodigoCuentaCreditoCausacion = dtDatos.Rows(0).Item("cod_cuenta_credito_causacion")
            m_strNombreCuentaCreditoCausacion = dtDatos.Rows(0).Item("nom_cuenta_credito_causacion")
            m_strCodigoCuentaDebitoCausacionniif = dtDatos.Rows(0).Item("cod_cuenta_debito_causacion_niif")
            m_strNombreCuentaDebitoCausacionniif = dtDatos.Rows(0).Item("nom_cuenta_debito_causacion_niif")
            m_strCodigoCuentaCreditoCausacionniif = dtDatos.Rows(0).Item("cod_cuenta_credito_causacion_niif")
            m_strNombreCuentaCreditoCausacionniif = dtDatos.Rows(0).Item("nom_cuenta_credito_causacion_niif")

            ' A type applies only up to its sal_hasta salary. For example, a salary of 3,000,000
            ' against a limit of 2,500,000 is refused, and the selection is cleared, which runs
            ' this handler again and zeroes the totals.
            If pg.f_Val(Me.txtSalario.Text) > dtDatos.Rows(0).Item("sal_hasta") Then
                MsgBox("El retroactivo de sueldo no puede ser asignado a la persona seleccionada, porque el retroactivo no aplica para este salario.", MsgBoxStyle.Information, g_strApp)
                Me.cboRetroactivo.SelectedIndex = -1
                Me.cboRetroactivo.Focus()
            Else
                Me.txtValorRetroactivo.Text = Format(dtDatos.Rows(0).Item("val_retroactivo"), "N0")
                Me.txtPorcentajeRetroactivo.Text = Format(dtDatos.Rows(0).Item("por_retroactivo"), "N2")

                ' Totals are computed when the type is selected, from the salary already
                ' loaded, and again when a different salary is loaded for a newly chosen employee.
                If dtDatos.Rows(0).Item("cod_depende") = "1" Then
                    Me.txtTotalValorRetroactivo.Text = Format(dtDatos.Rows(0).Item("val_retroactivo"), "N0")
                ElseIf dtDatos.Rows(0).Item("cod_depende") = "2" Then 'Cuando el retroactivo depende del salario del empleado.
                    Me.txtTotalPorcentajeRetroactivo.Text = Format(CDbl(pg.f_Val(Me.txtPorcentajeRetroactivo.Text) / 100 * pg.f_Val(Me.txtSalario.Text)), "N0")
                ElseIf dtDatos.Rows(0).Item("cod_depende") = "3" Then 'Cuando el retroactivo depende del valor de la hora del empleado.
                    Me.txtTotalPorcentajeRetroactivo.Text = Format(CDbl(pg.f_Val(Me.txtPorcentajeRetroactivo.Text) / 100 * pg.f_Val(Me.txtValorHora.Text)), "N0")
                End If
            End If

        End If

        Call ActDesObjetos()
        pg.dtCerrar(dtDatos)
        ' Exit Sub keeps a successful run from reaching the error handler.
        Exit Sub

Err:
        f_blnError("")

    End Sub

    Private Sub txtIdentificacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.Leave
        'Permite determinar el salario de la persona seleccionada.

        On Error GoTo Err

        Dim dtDatos As DataTable
        ' The salary and hourly rate are kept together as one "salary|hour" string so a change in
        ' either one can be detected after the reload.
        Dim strSalarioAnterior As String = Me.txtSalario.Text & "|" & Me.txtValorHora.Text

        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_salario_tercero WHERE cod_tercero ='" & f_strTextoSql(Me.txtCodigo.Text) & "' AND año_salario = " & g_intAño, g_strConexion)

        ' Only a single salary row for this employee and year is used. None or several set both
        ' amounts to "0", which makes salary-based types compute 0.
        If dtDatos.Rows.Count = 1 Then
            Me.txtSalario.Text = Format(pg.f_Val(dtDatos.Rows(0).Item("val_salario")), "N0")
            Me.txtValorHora.Text = Format(pg.f_Val(dtDatos.Rows(0).Item("val_hora_salario")), "N0")
        Else
            Me.txtSalario.Text = "0"
            Me.txtValorHora.Text = "0"
        End If

        pg.dtCerrar(dtDatos)

        ' Totals are recomputed only for a new record that already has a type selected, and only
        ' when the pair changed. For example, "2,000,000|10,000" becoming "2,500,000|12,500"
        ' reruns the type calculation.
        If Not g_blnEditando AndAlso Me.cboRetroactivo.SelectedIndex <> -1 AndAlso Me.txtSalario.Text & "|" & Me.txtValorHora.Text <> strSalarioAnterior Then
            cboRetroactivo_SelectedIndexChanged(Nothing, Nothing)
        End If

        Me.cboRetroactivo.Focus()
        Exit Sub

Err:
        f_blnError("")

    End Sub

    Private Sub txtIdentificacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged
        'Proceso de búsqueda cuando se cambia el texto en la cajita de la identificación.

        On Error GoTo Err

        Dim dtDatos As DataTable

        ' Runs on every change of the text. A match must be a single person with a current
        ' position ("car_actual" S), state 1 or 2, in the selected section.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE num_identificacion ='" & Replace(Me.txtIdentificacion.Text, "'", "''") & "' AND car_actual ='S' AND (est_tercero ='1' OR est_tercero ='2') AND ide_seccion ='" & f_strTextoSql(pg.ItemData(cboSeccion)) & "'", g_strConexion)

        ' Anything other than exactly one match clears the name and code. The empty name then
        ' fails validation, and the empty code makes the salary lookup find nothing.
        If dtDatos.Rows.Count = 1 Then
            Me.txtPersonal.Text = dtDatos.Rows(0).Item("nom_ter")
            Me.txtCodigo.Text = dtDatos.Rows(0).Item("cod_ter")
        Else
            Me.txtPersonal.Text = ""
            Me.txtCodigo.Text = ""
        End If

        pg.dtCerrar(dtDatos)
        Exit Sub

Err:
        f_blnError("")

    End Sub

    Private Sub btnSeleccionarPersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarPersonal.Click
        'Invoca la ventana de búsqueda de personal.

        g_strEnviar = UCase("Codigo Tercero Novedad Retroactivo Sueldo")
        frmSelTercero.Tag = pg.ItemData(cboSeccion)
        frmSelTercero.ShowDialog()

        ' After the modal dialog closes, the salary is reloaded for whatever employee code is then
        ' in txtCodigo.
        txtIdentificacion_Leave(Nothing, Nothing)
        Me.cboRetroactivo.Focus()

    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        'Llena los datos del periodo de pago.

        Dim dtDatos As DataTable

        If Me.cboSeccion.SelectedIndex <> -1 Then
            ' Only periods with per_cerrado 'N' are considered, and the first row returned becomes
            ' the period. Its ide_periodo is kept in txtPeriodo.Tag and written by the save.
            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & f_strTextoSql(pg.ItemData(cboSeccion)) & "' AND per_cerrado ='N'", g_strConexion)
            If dtDatos.Rows.Count > 0 Then
                Me.txtPeriodo.Text = "Desde: " & Format(dtDatos.Rows(0).Item("per_desde"), "dd-MMM-yyyy") & "  Hasta: " & Format(dtDatos.Rows(0).Item("per_hasta"), "dd-MMM-yyyy") & "  ---> " & dtDatos.Rows(0).Item("mes_periodo")
                Me.txtPeriodo.Tag = dtDatos.Rows(0).Item("ide_periodo")
                Me.txtIdentificacion.Focus()
            Else
                ' With no open period the text is emptied, so validation refuses to save for this
                ' section.
                Me.txtPeriodo.Text = ""
            End If
        End If
        ' Clearing the identification raises TextChanged when it had text, so the person lookup
        ' reruns and the person is cleared when the section changes.
        Me.txtIdentificacion.Text = ""

    End Sub

    Private Sub txtValorRetroactivo_Leave(sender As Object, e As EventArgs) Handles txtValorRetroactivo.Leave

        ' The total is computed from the raw text before the box is reformatted. Typing 150000
        ' sets the total to 150,000.00 and then shows the box itself with two decimals and group
        ' separators.
        Me.txtTotalValorRetroactivo.Text = Format(f_dblCalcularTotal(), "N2")
        Me.txtValorRetroactivo.Text = Format(pg.f_Val(Me.txtValorRetroactivo.Text), "N2")


    End Sub

    Private Function f_dblCalcularTotal() As Double

        ' The fixed-value total is the typed value itself, with nothing added or scaled.
        f_dblCalcularTotal = pg.f_Val(Me.txtValorRetroactivo.Text)

    End Function

End Class
