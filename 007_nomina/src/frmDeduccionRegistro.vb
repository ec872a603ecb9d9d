' A dialog that creates or edits one payroll deduction for the year in g_intAño. Aceptar first
' validates the input with f_blnDatosCorrectos and asks for confirmation. Guardar_Deduccion then
' runs either an UPDATE or an INSERT inside a transaction on the shared connection cn, chosen by
' the global g_blnEditando. Typing an accounting code looks up the account names in the
' contabilidad table. The dependency combo decides whether a fixed value or a percentage can be
' entered, and in edit mode the target row is the current row of frmDeduccion.dgvDeduccion.
Option Strict Off
Option Explicit On
Public Class frmDeduccionRegistro
    ''' <summary>
    ''' Returns True only when every check passes. On the first failure it shows a message, focuses
    ''' the offending control and exits, so the result keeps its default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        ' Verifica que los datos requeridos esten correctos

        If Trim(txtNombreDeduccion.Text) = "" Then
            MsgBox("Debe ingresar el nombre de la deducción.", MsgBoxStyle.Information, g_strApp)
            txtNombreDeduccion.Focus()
            Exit Function
        End If

        If cboDepende.Text = "" Then
            MsgBox("Debe seleccionar como se hace la deducción.", MsgBoxStyle.Information, g_strApp)
            cboDepende.Focus()
            Exit Function
        End If

        If cboClaseDeduccion.Text = "" Then
            MsgBox("Debe seleccionar la clase de deducción.", MsgBoxStyle.Information, g_strApp)
            cboClaseDeduccion.Focus()
            Exit Function
        End If

        ' Together with the next check, exactly one of value and percentage must be nonzero. For
        ' example, value 50000 with percentage 0 passes, 0 with 0 fails here, and 50000 with 2.5
        ' fails at the next check.
        If f_Val(txtValorDeduccion.Text) = 0 And f_Val(txtPorcentajeDeduccion.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la deducción.", MsgBoxStyle.Information, g_strApp)
            txtValorDeduccion.Focus()
            Exit Function
        End If

        If f_Val(txtValorDeduccion.Text) > 0 And f_Val(txtPorcentajeDeduccion.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la deducción.", MsgBoxStyle.Information, g_strApp)
            txtValorDeduccion.Focus()
            Exit Function
        End If

        ' The test reads the account name, not the code. That name is filled only by the lookup in
        ' txtCodigoContable_TextChanged, so a code with no matching postable account is rejected,
        ' and focus goes to the code box.
        If txtCuentaContable.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la deducción.", MsgBoxStyle.Information, g_strApp)
            txtCodigoContable.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True
    End Function
    Private Sub Guardar_Deduccion()
        ' Almacena los datos en la base de datos
        Dim strSql As String

        ' The edit flag chooses between updating the selected grid row and inserting a new one.
        Select Case g_blnEditando
            Case True
                Select Case g_blnEditando
                    Case True
                        ' The transaction is kept in the global g_Tran so that the error handler
                        ' in btnAceptar_Click can roll it back.
                        g_Tran = cn.BeginTransaction

                        ' Single quotes in text fields are doubled before concatenation, and
                        ' numbers from f_Val go in as quoted literals. The WHERE id is read from
                        ' the grid's current row, so that row must still be selected.
                        strSql = "UPDATE nom_deduccion SET nom_deduccion ='" & Replace(txtNombreDeduccion.Text, "'", "''") & "', val_deduccion ='" & f_Val(txtValorDeduccion.Text) & "', por_deduccion ='" & f_Val(txtPorcentajeDeduccion.Text) & "', " & "cod_cuenta_egreso ='" & Replace(txtCodigoContable.Text, "'", "''") & "', nom_cuenta_egreso ='" & Replace(txtCuentaContable.Text, "'", "''") & "', cod_cuenta_egreso_niif ='" & Replace(txtCodigoContableniif.Text, "'", "''") & "', nom_cuenta_egreso_niif ='" & Replace(txtCuentaContableniif.Text, "'", "''") & "', cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "', cla_deduccion ='" & Replace(cboClaseDeduccion.Text, "'", "''") & "' WHERE ide_deduccion ='" & frmDeduccion.dgvDeduccion.Rows(frmDeduccion.dgvDeduccion.CurrentRow.Index).Cells("ide_deduccion").Value & "'"

                        f_intSQL(strSql, cn, g_Tran)
                        g_Tran.Commit()

                End Select

            Case False
                ' Validamos que la deducción no encuentre creada para la empresa
                If f_blnEncontrado("nom_deduccion", "nom_deduccion ='" & Replace(txtNombreDeduccion.Text, "'", "''") & "' AND año_deduccion ='" & g_intAño & "'", "ide_deduccion", g_strConexion) Then
                    MsgBox("La deducción ya encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                    txtNombreDeduccion.Focus()
                    Exit Sub
                End If

                g_Tran = cn.BeginTransaction

                ' The new id comes from f_strMaximoMas1, called inside the same transaction and
                ' before the insert runs.
                strSql = "INSERT INTO nom_deduccion (ide_deduccion, nom_deduccion, año_deduccion, val_deduccion, por_deduccion, cod_cuenta_egreso, nom_cuenta_egreso, cod_cuenta_egreso_niif, nom_cuenta_egreso_niif, cod_depende, cla_deduccion) VALUES ('" & f_strMaximoMas1("nom_deduccion", "ide_deduccion", cn, g_Tran) & "','" & Replace(txtNombreDeduccion.Text, "'", "''") & "','" & g_intAño & "','" & f_Val(txtValorDeduccion.Text) & "','" & f_Val(txtPorcentajeDeduccion.Text) & "','" & Replace(txtCodigoContable.Text, "'", "''") & "','" & Replace(txtCuentaContable.Text, "'", "''") & "','" & Replace(txtCodigoContableniif.Text, "'", "''") & "','" & Replace(txtCuentaContableniif.Text, "'", "''") & "','" & ItemData(cboDepende, cboDepende.SelectedIndex) & "','" & Replace(cboClaseDeduccion.Text, "'", "''") & "')"

                f_intSQL(strSql, cn, g_Tran)
                g_Tran.Commit()

        End Select

        ' This is reached only after a commit. A duplicate name exits earlier and leaves the form
        ' open, and a raised error jumps to the caller's handler, which also skips this.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Boton guardar

        If f_blnDatosCorrectos() = True Then
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

            ' The handler is installed only after confirmation, so any error raised in
            ' Guardar_Deduccion lands at error1.
            On Error GoTo error1
            Guardar_Deduccion()

' The label is also reached by falling through after a successful save. The rollback runs only
' when f_blnError returns True.
error1:
            If f_blnError("") Then
                DeshacerTransaccion(g_Tran)
            End If
        End If

    End Sub
    ''' <summary>
    ''' The form is disposed whenever it closes, whether by Aceptar, Cancelar or the window's close
    ''' box.
    ''' </summary>
    Private Sub frmDeduccionRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Libera memoria al descargar el formulario
        Me.Dispose()
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Carga los recursos al formulario        
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' When g_strNormaniif is "N", the NIIF code box and its selector button are disabled. The
    ''' dependency combo is then filled from nom_auxilio_deduccion_depende, ordered by nom_depende.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.        
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        If g_strNormaniif = "N" Then
            Call ActDes(txtCodigoContableniif, False, Nothing, "Vacio", "Vacio")
            btnSeleccionarCuentaniif.Enabled = False
        End If

        LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)

    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Boton cancelar
        Me.Close()
    End Sub
    Private Sub btnSeleccionarCuenta_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuenta.Click
        ' Boton para seleccionar la cuenta contable

        g_strEnviar = UCase("Codigo Cuenta Contable Deduccion")
        frmSelCueContabilidad.m_strCodigo = txtCodigoContable.Text
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()

    End Sub
    Private Sub txtValorDeduccion_Leave(sender As Object, e As EventArgs) Handles txtValorDeduccion.Leave
        ' Formatea el valor de la dedución

        txtValorDeduccion.Text = Format(f_Val(txtValorDeduccion.Text), "N0")

    End Sub
    Private Sub txtPorcentajeDeduccion_Leave(sender As Object, e As EventArgs) Handles txtPorcentajeDeduccion.Leave
        ' Formatea el porcentaje de la deducción

        txtPorcentajeDeduccion.Text = Format(f_Val(txtPorcentajeDeduccion.Text), "N4")

    End Sub
    Private Sub txtCodigoContable_Leave1(sender As Object, e As EventArgs) Handles txtCodigoContable.Leave
        ' Leaving the code box sends focus straight to Aceptar.
        btnAceptar.Focus()

    End Sub
    Private Sub txtCodigoContable_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoContable.TextChanged
        ' Si se edita el codigo contable buscamos el nombre de la cuenta

        On Error GoTo error1

        ' A cleared code exits without looking anything up, so the previous names stay in the
        ' boxes.
        If txtCodigoContable.Text = "" Then Exit Sub

        ' Only an account of the current year that is marked traditional and postable (rec_mov =
        ' 'S') can match.
        Dim dtDatos As DataTable = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & Replace(txtCodigoContable.Text, "'", "''") & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

        ' Exactly one row fills the name and NIIF fields, while zero or several rows clear them.
        ' Setting txtCodigoContableniif also fires that box's own TextChanged lookup.
        If dtDatos.Rows.Count = 1 Then
            txtCuentaContable.Text = dtDatos.Rows(0)("nom_cue")
            txtCodigoContableniif.Text = dtDatos.Rows(0)("cod_cue_niif")
            txtCuentaContableniif.Text = dtDatos.Rows(0)("nom_cue_niif")
        Else
            txtCuentaContable.Text = ""
            txtCodigoContableniif.Text = ""
            txtCuentaContableniif.Text = ""
        End If

        dtCerrar(dtDatos)
        Exit Sub

' Errors are only reported through f_blnError, and the name boxes keep whatever they held before.
error1:

        If f_blnError("") Then
        End If

    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so nothing here wires it to an event.
    ''' </summary>
    Private Sub txtCodigoContable_Leave(sender As Object, e As EventArgs)
        btnAceptar.Focus()

    End Sub
    Private Sub cboDepende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepende.SelectedIndexChanged
        ' Manejamos el comportamiento que se le asigna a la deducción dependiendo del valor a aplicar

        Select Case ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1"
                Call ActDes(txtPorcentajeDeduccion, False, Nothing, "Vacio", "Vacio")
                Call ActDes(txtValorDeduccion, True, Nothing, "Vacio", "Vacio")
                txtValorDeduccion.Focus()
            Case Else
                Call ActDes(txtPorcentajeDeduccion, True, Nothing, "Vacio", "Vacio")
                Call ActDes(txtValorDeduccion, False, Nothing, "Vacio", "Vacio")
                txtPorcentajeDeduccion.Focus()
        End Select

    End Sub
    Private Sub txtCodigoContableniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoContableniif.TextChanged
        ' Si se edita el codigo contable niif buscamos el nombre de la cuenta

        On Error GoTo error1

        If txtCodigoContableniif.Text = "" Then Exit Sub

        ' The typed code is matched against cod_cue for the current year with rec_mov = 'S', and
        ' only nom_cue_niif is read from the row.
        Dim dtDatos As DataTable = f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & Replace(txtCodigoContableniif.Text, "'", "''") & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtDatos.Rows.Count = 1 Then
            txtCuentaContableniif.Text = dtDatos.Rows(0)("nom_cue_niif")
        Else
            txtCuentaContableniif.Text = ""
        End If

        dtCerrar(dtDatos)
        Exit Sub

error1:
        If f_blnError("") Then
        End If

    End Sub
    Private Sub btnSeleccionarCuentaniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuentaniif.Click
        ' Boton para seleccionar la cuenta contable

        g_strEnviar = UCase("Codigo Cuenta Contable Deduccion niif")
        ' The selector's rbtsi option is forced on and rbtno is disabled before the dialog is
        ' shown.
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoContableniif.Text
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()

    End Sub
End Class
