''' <summary>
''' Windows form that records or edits a person's job assignment, one row of thu_tercero_cargo, and
''' mirrors the chosen job and salary onto that person's tercero row. Leaving the identification or
''' job-code boxes runs BuscarTercero or BuscarCargo, which fill the name boxes that
''' f_blnDatosCorrectos later requires. btnAceptar_Click validates, asks for confirmation and calls
''' Guardar_Tercero_Cargo, which writes every change inside one transaction on cn. Most methods
''' branch on the shared g_blnEditando flag, and the Friend fields m_IdeTerceroCargo and m_esActual
''' describe the row being edited. After a save the form either closes (editing) or clears itself
''' for the next entry.
''' </summary>
Public Class frmAsignacionLaboralRegistro

    ''' <summary>
    ''' Key of the row being edited; it is used only in the WHERE of the edit-path update, so it
    ''' must be set before saving in edit mode.
    ''' </summary>
    Friend m_IdeTerceroCargo As String
    ''' <summary>
    ''' Stored car_actual of the edited row. "N" keeps AsignacionAnteriorEsActual from blanking the
    ''' exit date and enables the extra exit-date check in f_blnDatosCorrectos; the default ""
    ''' behaves like any value other than "N".
    ''' </summary>
    Friend m_esActual As String = ""

    ''' <summary>
    ''' Returns the ide_tercero_cargo of the person's row whose car_actual is 'S', or "" when there
    ''' is none. It also sets the exit-date box as a side effect: enabled when such a row exists,
    ''' and blanked and disabled when none exists, unless m_esActual is "N". BuscarTercero calls it
    ''' only for that side effect.
    ''' </summary>
    Private Function AsignacionAnteriorEsActual(CodTercero As String) As String


        AsignacionAnteriorEsActual = ""

        ' With an empty person code the function returns "" and leaves the exit-date box as it is.
        If (CodTercero.Length <> 0) Then
            Dim StrSQL_ As String = "", strActual_ As String = ""
            StrSQL_ = "cod_ter='" & CodTercero & "' AND car_actual='S'"
            strActual_ = SqlS.f_strCampo("thu_tercero_cargo", "ide_tercero_cargo", StrSQL_, g_strConexion)

            If strActual_.Length = 0 Then

                If m_esActual <> "N" Then
                    mskFechaEgreso.Text = "__/__/____"
                    mskFechaEgreso.Enabled = False
                End If

                AsignacionAnteriorEsActual = ""

            Else
                mskFechaEgreso.Enabled = True
                AsignacionAnteriorEsActual = strActual_

            End If

        End If

    End Function

    ''' <summary>
    ''' Looks up the job name for the typed code. The name box is cleared first, so an unknown or
    ''' empty code leaves it empty, and f_blnDatosCorrectos rejects the form on that.
    ''' </summary>
    Friend Sub BuscarCargo()

        Dim dtbValor As DataTable

        Try

            txtNombreCargo.Text = ""

            If txtCodigoCargo.TextLength = 0 Then

                Exit Sub

            End If

            dtbValor = f_dtDataTable("SELECT " & _
                                     "nom_cargo " & _
                                 "FROM cargo " & _
                                 "WHERE cod_cargo= '" & Replace(txtCodigoCargo.Text, "'", "''") & "'", g_strConexion)

            If dtbValor.Rows.Count > 0 Then

                txtNombreCargo.Text = dtbValor.Rows(0).Item("nom_cargo").ToString.ToUpper

            End If

            dtbValor = Nothing

        Catch ex As Exception
            f_blnError()
        End Try

    End Sub

    ''' <summary>
    ''' Resolves the typed identification to a person. Name and code are cleared first, so a failed
    ''' lookup leaves both empty, which fails the first check in f_blnDatosCorrectos.
    ''' </summary>
    Friend Sub BuscarTercero()


        Dim dtbValor As DataTable
        Dim StrSQL As String = ""

        On Error GoTo errError

        txtNombreTercero.Text = ""
        txtCodigoTercero.Text = ""

        If txtNITTercero.TextLength = 0 Then

            Exit Sub

        End If

        ' The payroll view is tried first with cod_tipo 'T' and est_tercero 1 or 2.
        StrSQL = "SELECT * FROM view_tercero_nomina WHERE num_identificacion ='" & Replace(txtNITTercero.Text, "'", "''") & "' AND cod_tipo ='T' AND (est_tercero = '1' OR est_tercero = '2')"
        dtbValor = SqlS.f_dtDataTable(StrSQL, g_strConexion)

        ' If the view has no match, the plain tercero table is queried with only the est_tercero
        ' filter. A person missing from the view can still be found this way.
        If dtbValor.Rows.Count = 0 Then

            StrSQL = "SELECT * FROM tercero WHERE num_identificacion ='" & Replace(txtNITTercero.Text, "'", "''") & "' AND (est_tercero = '1' OR est_tercero = '2')"
            dtCerrar(dtbValor)
            dtbValor = SqlS.f_dtDataTable(StrSQL, g_strConexion)

        End If

        If dtbValor.Rows.Count = 0 Then

            Exit Sub

        End If

        txtNombreTercero.Text = dtbValor.Rows(0).Item("nom_ter")
        txtCodigoTercero.Text = dtbValor.Rows(0).Item("cod_ter")

        ' The return value is discarded. The call is made so that the exit-date box is enabled or
        ' disabled for this person.
        AsignacionAnteriorEsActual(txtCodigoTercero.Text)

        dtCerrar(dtbValor)

        Exit Sub

errError:

        f_blnError()

    End Sub

    ''' <summary>
    ''' Checks the fields in a fixed order. At the first failure it shows a message where needed,
    ''' focuses the offending control and returns False. It returns True only after every check
    ''' passes, and only then does btnAceptar_Click ask to save.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        Dim strValor_ As String

        f_blnDatosCorrectos = False

        ' The server date is fetched again on each validation, so the "not later than today"
        ' checks use the server clock, not the client's.
        g_dtmFechaServidor = f_dtmFechaServidor(g_strConexion)

        If Trim(txtNombreTercero.Text) = "" Then

            MessageBox.Show("Debe ingresar una identificación de una persona que pertenezca a nómina.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)

            txtNITTercero.Focus()

            Exit Function

        End If

        If cboCentroCosto.SelectedIndex = -1 Then

            MessageBox.Show("Debe seleccionar el centro de costo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)


            cboCentroCosto.Focus()

            Exit Function

        End If

        If cboSeccion.SelectedIndex = -1 Then

            MessageBox.Show("Debe seleccionar la sección.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)

            cboSeccion.Focus()

            Exit Function

        End If


        If txtNombreCargo.TextLength = 0 Then

            MessageBox.Show("Debe seleccionar el cargo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)

            txtCodigoCargo.Focus()

            Exit Function

        End If

        If cboJefeActual.SelectedIndex = -1 Then

            MessageBox.Show("Debe seleccionar el jefe.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)

            cboJefeActual.Focus()

            Exit Function

        End If

        If f_blnFechaCorrecta(mskFechaIngreso.Text, True) = False Then

            mskFechaIngreso.Focus()

            Exit Function

        End If

        ' The entry date must not be after today. For example, with a server date of 10/05/2024,
        ' an entry date of 11/05/2024 is rejected.
        If CDate(mskFechaIngreso.Text) > g_dtmFechaServidor Then

            MessageBox.Show("La fecha del ingreso no debe ser mayor a la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)

            mskFechaIngreso.Focus()

            Exit Function

        End If

        ' When the person already has a current assignment and the user marks this one as not
        ' current, a valid exit date no later than today is required. Otherwise an exit date is
        ' only checked if one was typed.
        If AsignacionAnteriorEsActual(txtCodigoTercero.Text) <> "" Then

            If rbtCargoActualNo.Checked = True Then

                If f_blnFechaCorrecta(mskFechaEgreso.Text, False) = False Then

                    MessageBox.Show("Ingrese la fecha de egreso de la asignación laboral.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    mskFechaEgreso.Focus()

                    Exit Function

                Else

                    If CDate(mskFechaEgreso.Text) > g_dtmFechaServidor Then

                        MessageBox.Show("La fecha del egreso no debe ser mayor a la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)

                        mskFechaEgreso.Focus()

                        Exit Function

                    End If

                End If

            End If

        Else

            ' "__/__/____" is the empty mask text and means no exit date was entered.
            If mskFechaEgreso.Text <> "__/__/____" Then

                If f_blnFechaCorrecta(mskFechaEgreso.Text, True) = False Then

                    mskFechaEgreso.Focus()

                    Exit Function

                End If

                ' The exit date must be on or after the entry date. For example, entry 01/02/2024
                ' with exit 31/01/2024 is rejected.
                If CDate(mskFechaIngreso.Text) > CDate(mskFechaEgreso.Text) Then

                    MessageBox.Show("La fecha del egreso no debe ser menor a la fecha de ingreso.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    mskFechaEgreso.Focus()

                    Exit Function

                End If

                If CDate(mskFechaEgreso.Text) > g_dtmFechaServidor Then

                    MessageBox.Show("La fecha del egreso no debe ser mayor a la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)


                    mskFechaEgreso.Focus()

                    Exit Function

                Else

                    If CDate(mskFechaIngreso.Text) > CDate(mskFechaIngreso.Text) Then

                        MessageBox.Show("La fecha de ingreso no debe ser mayo a la fecha de egreso.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)


                        mskFechaIngreso.Focus()

                        Exit Function

                    End If


                End If

            End If

        End If

        ' When editing a row whose stored car_actual is "N" and it stays not current with a blank
        ' exit date, the blank text is passed to f_blnFechaCorrecta with True as its second
        ' argument. A False result stops the save.
        If rbtCargoActualNo.Checked = True And m_esActual = "N" And mskFechaEgreso.Text = "__/__/____" Then

            If f_blnFechaCorrecta(mskFechaEgreso.Text, True) = False Then

                mskFechaEgreso.Focus()

                Exit Function

            End If

        End If

        ' Only for new rows: the entry date is compared with that of the person's latest
        ' assignment, taken as the highest ide_tercero_cargo. A date on or before it, for example
        ' 15/03/2020 against a previous 15/03/2020, needs the user's Yes to continue.
        If g_blnEditando = False Then

            Dim dtb As DataTable

            strValor_ = "SELECT thu_tercero_cargo.fec_ingreso " & _
                        "FROM thu_tercero_cargo " & _
                            "WHERE ide_tercero_cargo = " & _
                            " (SELECT max(ide_tercero_cargo) FROM thu_tercero_cargo WHERE cod_ter='" & txtCodigoTercero.Text & "')"

            dtb = f_dtDataTable(strValor_, g_strConexion)

            If dtb.Rows.Count = 0 Then
            Else

                If CDate(dtb.Rows(0).Item("fec_ingreso")) >= CDate(mskFechaIngreso.Text) Then

                    If MessageBox.Show("La fecha de ingreso actual «" & mskFechaIngreso.Text & "» es menor o igual a la fecha de ingreso de la asignación laborar anterior «" & Format(dtb.Rows(0).Item("fec_ingreso"), "dd/MM/yyyy") & "»." & vbCrLf & vbCrLf & "¿Desea continuar y guardar una fecha de ingreso menor o igual a la asignación anterior?", g_strApp, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then

                        Exit Function

                    End If

                End If

            End If

        End If

        f_blnDatosCorrectos = True


    End Function

    ''' <summary>
    ''' Writes the assignment. Any exception goes to the error handler in btnAceptar_Click, which
    ''' passes g_Tran to DeshacerTransaccion, so no explicit rollback is done here.
    ''' </summary>
    Private Sub Guardar_Tercero_Cargo()

        Dim objSQL As pg.SQLComando
        Dim strIdeTerceroCargo As String = ""
        Dim strEsActual As String = ""

        Dim strAsignacCargoAnteriorActual_ As String = ""

        objSQL = New pg.SQLComando

        If rbtCargoActualSi.Checked = True Then

            strEsActual = "S"

        Else

            strEsActual = "N"

        End If

        ' The previous current assignment is read before the transaction begins and before the new
        ' row exists. This keeps the new row, which may itself have car_actual 'S', from being
        ' taken as the previous one.
        strAsignacCargoAnteriorActual_ = AsignacionAnteriorEsActual(txtCodigoTercero.Text)

        g_Tran = cn.BeginTransaction

        If g_blnEditando = False Then

            ' The new key is the column maximum plus one, read through g_strConexion and not
            ' through the transaction.
            strIdeTerceroCargo = SqlS.f_strMaximoMas1("thu_tercero_cargo", "ide_tercero_cargo", g_strConexion)

            With objSQL

                .RemoveAll()

                .Tabla = "thu_tercero_cargo"
                .TipoComando = pg.SQLComando._TipoComando.Insert

                .Add("ide_tercero_cargo", strIdeTerceroCargo)
                .Add("cod_ter", txtCodigoTercero.Text)
                .Add("cod_cargo", txtCodigoCargo.Text)
                .Add("ide_seccion", pg.ItemData(cboSeccion))
                .Add("cod_centro_costo", pg.ItemData(cboCentroCosto))
                .Add("cod_tercero_jefe_actual", pg.ItemData(cboJefeActual))
                .Add("nom_tercero_jefe_actual", cboJefeActual.Text)
                .Add("fec_ingreso", pg.f_strFormatoFecha(mskFechaIngreso.Text, False))
                .Add("fec_egreso", "NULL", False)
                .Add("car_actual", strEsActual)
                .Add("sal_basico", Str(txtValorSalario.Text))

                SqlS.f_intSQL(.SQL, cn, g_Tran)

                ' If the person had a current assignment, that row is closed: car_actual becomes
                ' 'N' and its exit date is taken from the exit-date box on this form.
                If strAsignacCargoAnteriorActual_.Length <> 0 Then

                    With objSQL
                        .RemoveAll()

                        .Tabla = "thu_tercero_cargo"
                        .TipoComando = pg.SQLComando._TipoComando.Update
                        .Add("car_actual", "N")
                        .Add("fec_egreso", pg.f_strFormatoFecha(mskFechaEgreso.Text))
                        .WhereUpdate = "cod_ter='" & txtCodigoTercero.Text & "' AND ide_tercero_cargo='" & strAsignacCargoAnteriorActual_ & "' "

                        SqlS.f_intSQL(.SQL, cn, g_Tran)

                    End With

                End If


            End With

        Else

            ' Edit path: updates the row named by m_IdeTerceroCargo and never touches the person's
            ' other assignments.
            With objSQL
                .RemoveAll()

                .Tabla = "thu_tercero_cargo"
                .TipoComando = pg.SQLComando._TipoComando.Update

                .Add("cod_cargo", txtCodigoCargo.Text)
                .Add("ide_seccion", pg.ItemData(cboSeccion))
                .Add("cod_centro_costo", pg.ItemData(cboCentroCosto))
                .Add("cod_tercero_jefe_actual", pg.ItemData(cboJefeActual))
                .Add("nom_tercero_jefe_actual", cboJefeActual.Text)
                .Add("fec_ingreso", pg.f_strFormatoFecha(mskFechaIngreso.Text, False))
                ' An exit date is stored only when one was typed and the assignment is marked not
                ' current. In every other case fec_egreso is written as NULL.
                If mskFechaEgreso.Text <> "__/__/____" And rbtCargoActualNo.Checked = True Then
                    .Add("fec_egreso", pg.f_strFormatoFecha(mskFechaEgreso.Text, True), False)

                Else
                    .Add("fec_egreso", "NULL", False)
                End If
                ' Both branches store the radio choice. When it matches m_esActual ignoring case,
                ' the stored value keeps m_esActual's original casing.
                If m_esActual.ToUpper = strEsActual.ToUpper Then
                    .Add("car_actual", m_esActual)
                Else
                    .Add("car_actual", strEsActual)
                End If

                .Add("sal_basico", Str(txtValorSalario.Text))
                .WhereUpdate = "cod_ter='" & txtCodigoTercero.Text & "' AND ide_tercero_cargo='" & m_IdeTerceroCargo & "' "
                SqlS.f_intSQL(.SQL, cn, g_Tran)

            End With

        End If

        ' In both paths the person's tercero row receives the same job code and salary, inside the
        ' same transaction, before the commit.
        With objSQL

            .RemoveAll()

            .Tabla = "tercero"
            .TipoComando = pg.SQLComando._TipoComando.Update
            .Add("cod_cargo", txtCodigoCargo.Text)
            .Add("salario_mensual", Str(txtValorSalario.Text))
            .WhereUpdate = "cod_ter='" & txtCodigoTercero.Text & "'"
            SqlS.f_intSQL(.SQL, cn, g_Tran)

        End With

        g_Tran.Commit()

        ' After the commit, the list form is switched to search by identification and refreshed
        ' with this person.
        With frmAsignacionLaboral

            .rbtNit.Checked = True
            .txtNit.Text = txtNITTercero.Text

            .BuscarRegistro()

        End With

        If g_blnEditando = True Then

            Close()

            Exit Sub

        End If

        ' In new-record mode the form stays open and is reset for the next entry, with the salary
        ' boxes back to "0".
        txtNITTercero.Text = ""
        txtCodigoTercero.Text = ""
        txtNombreTercero.Text = ""
        txtValorSalario.Text = "0"
        txtValorHoraSalario.Text = "0"

        cboCentroCosto.SelectedIndex = -1
        cboSeccion.SelectedIndex = -1


        cboJefeActual.SelectedIndex = -1
        cboJefeActual.Text = ""

        txtCodigoCargo.Text = ""
        txtNombreCargo.Text = ""
        lblTiempo.Text = ""

        mskFechaIngreso.Text = "__/__/____"
        mskFechaEgreso.Text = "__/__/____"

        txtNITTercero.Focus()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        On Error GoTo errError

        If f_blnDatosCorrectos() = False Then

            Exit Sub

        End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then

            Exit Sub

        End If

        ' Only when editing: if the assignment is marked current but an exit date was typed, the
        ' user is offered a switch to "not current" before saving.
        If g_blnEditando = True Then

            If rbtCargoActualSi.Checked = True And mskFechaEgreso.Text <> "__/__/____" Then

                If MsgBox("Ingreso una fecha de egreso pero cargo actual es sí." & vbCrLf & vbCrLf & "¿Desea pasar cargo actual a NO?.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.Yes Then

                    rbtCargoActualNo.Checked = True

                End If

            End If

        End If


        Guardar_Tercero_Cargo()

        Exit Sub

errError:

        If f_blnError() Then

            DeshacerTransaccion(g_Tran)

        End If

    End Sub

    ''' <summary>
    ''' The form disposes itself when closed, so each use needs a new instance.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Dispose()

    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Image loading errors are ignored, so a missing resource does not stop the form from
        ' opening.
        On Error Resume Next

        btnAceptar.Image = My.Resources.guardar16
        btnCancelar.Image = My.Resources.cancelar16

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' The three combos are filled once at construction. The boss list takes only tercero rows with
    ''' cod_tipo 'T'.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion)
        LlenarObjeto("tercero", "nom_ter", "cod_ter", "cod_tipo ='T'", "nom_ter", cboJefeActual, g_strConexion)
        LlenarObjeto("centro_costo", "nom_centro_costo", "cod_centro_costo", "", "nom_centro_costo", cboCentroCosto, g_strConexion)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Close()

    End Sub

    ''' <summary>
    ''' Normalizes the salary box and derives the hourly value. An empty box becomes 0, and the
    ''' monthly value is divided by 240; for example, 1,200,000.00 gives 5,000.00. When the salary
    ''' is 0 or less, the hourly box keeps its previous text.
    ''' </summary>
    Private Sub txtValorSalario_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorSalario.Leave

        If txtValorSalario.Text = "" Then

            txtValorSalario.Text = "0"

        End If

        txtValorSalario.Text = Format(f_Val(txtValorSalario.Text), "N2")

        If f_Val(txtValorSalario.Text) > 0 Then

            txtValorHoraSalario.Text = Format(f_Val(txtValorSalario.Text) / 240, "N2")

        End If

    End Sub

    ''' <summary>
    ''' Runs the salary formatting once the form is visible, so preset values show formatted. The
    ''' Leave handler ignores its arguments, so Nothing is safe to pass here.
    ''' </summary>
    Private Sub frmAsignacionLaboralRegistro_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        txtValorSalario_Leave(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control, but only when the combo has a selection. sender is
    ''' late-bound, and any error is ignored.
    ''' </summary>
    Private Sub cbo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCentroCosto.KeyUp, cboJefeActual.KeyUp, cboSeccion.KeyUp

        On Error Resume Next

        If sender.SelectedIndex = -1 Then Exit Sub

        Select Case e.KeyCode

            Case Keys.Enter
                Me.FindForm.SelectNextControl(sender, True, False, True, True)
        End Select

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' A ButtonClick that arrives with mouse event arguments first opens the person selector with
    ''' the typed text. Both the click and Leave then run BuscarTercero.
    ''' </summary>
    Private Sub txtIdentificacion__ButtonClick(sender As Object, e As System.EventArgs) Handles txtNITTercero.ButtonClick, txtNITTercero.Leave

        If e.GetType.Name.ToUpper = "mouseeventargs".ToUpper Then

            SeleccionarTercero(txtNITTercero.Text)

        End If

        BuscarTercero()

    End Sub

    ''' <summary>
    ''' Same pattern as the identification box: a mouse-driven ButtonClick first opens the job
    ''' selector, and both events then run BuscarCargo.
    ''' </summary>
    Private Sub txtCodigoCargo__ButtonClick(sender As Object, e As System.EventArgs) Handles txtCodigoCargo.ButtonClick, txtCodigoCargo.Leave

        If e.GetType.Name.ToUpper = "mouseeventargs".ToUpper Then

            SeleccionarCargo(txtCodigoCargo.Text)

        End If

        BuscarCargo()

    End Sub

    ''' <summary>
    ''' Fills the length-of-service label only when editing. The "today" text comes from the client
    ''' clock (Now), not from the server date used in validation.
    ''' </summary>
    Friend Sub TiempoCargo()

        If g_blnEditando = True Then


            lblTiempo.Text = f_dtmDiferenciaFechas(mskFechaIngreso.Text, mskFechaEgreso.Text, ResultadoDiferenciaFecha.Todo, False, "dd/MM/yyyy", True) & _
                                ".  Hoy es «" & Format(Now, "dd/MM/yyyy") & "»"

        Else

            lblTiempo.Text = ""

        End If

    End Sub

    Private Sub mskFechaIngreso_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskFechaEgreso.Leave, mskFechaIngreso.Leave

        TiempoCargo()

    End Sub

    ''' <summary>
    ''' After CrearCargo, the typed code is looked up again so the job name appears.
    ''' </summary>
    Private Sub btnCrearCargos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrearCargos.Click

        CrearCargo(txtCodigoCargo.Text)

        BuscarCargo()

    End Sub

    ''' <summary>
    ''' Marking the assignment as current blanks and disables the exit date. Unmarking it enables
    ''' the box but does not fill in a date.
    ''' </summary>
    Private Sub rbtCargoActualSi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtCargoActualSi.CheckedChanged

        If rbtCargoActualSi.Checked = True Then

            mskFechaEgreso.Enabled = False
            mskFechaEgreso.Text = "__/__/____"

        Else

            mskFechaEgreso.Enabled = True

        End If

    End Sub
End Class
