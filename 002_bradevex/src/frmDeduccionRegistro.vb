' Collects, validates and saves a payroll deduction for the year in g_intAño, inserting a new row
' or updating the row selected in frmDeduccion's grid depending on g_blnEditando. The accept
' button validates the fields, asks for confirmation, then saves inside a transaction on cn and
' rolls back through DeshacerTransaccion when f_blnError reports a failure. The constructor fills
' cboDepende, whose selection decides which of the value and percentage boxes is enabled. Typing
' an account code looks its name up in contabilidad, and saving requires that name to be filled.
Option Explicit On

Public Class frmDeduccionRegistro

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure, showing a message and
    ''' focusing the field. Only when every check passes does it return True; a failed branch
    ''' reaches the end without a Return, so the result is False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If Trim(txtNombreDeduccion.Text) = "" Then
            MsgBox("Debe ingresar el nombre de la deducción.", MsgBoxStyle.Information, g_strApp)
            txtNombreDeduccion.Focus()
        ElseIf cboDepende.Text = "" Then
            MsgBox("Debe seleccionar como se hace la deducción.", MsgBoxStyle.Information, g_strApp)
            cboDepende.Focus()
        ElseIf cboClaseDeduccion.Text = "" Then
            MsgBox("Debe seleccionar la clase de deducción.", MsgBoxStyle.Information, g_strApp)
            cboClaseDeduccion.Focus()
        ElseIf f_Val(Me.txtValorDeduccion.Text) = 0 And f_Val(Me.txtPorcentajeDeduccion.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la deducción.", MsgBoxStyle.Information, g_strApp)
            txtValorDeduccion.Focus()
        ElseIf f_Val(Me.txtValorDeduccion.Text) > 0 And f_Val(Me.txtPorcentajeDeduccion.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la deducción.", MsgBoxStyle.Information, g_strApp)
            txtValorDeduccion.Focus()
        ElseIf Me.txtCuentaContable.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la deducción.", MsgBoxStyle.Information, g_strApp)
            txtCodigoContable.Focus()
        Else
            Return True
        End If

    End Function

    Private Sub Guardar_Deduccion()

        Select Case g_blnEditando
            Case False
                ' The duplicate check by name within the current year runs only for new records;
                ' edits skip it.
                If f_blnEncontrado("nom_deduccion", "nom_deduccion ='" & Replace(txtNombreDeduccion.Text, "'", "''") & "' AND año_deduccion ='" & g_intAño & "'", "ide_deduccion", g_strConexion) Then
                    MsgBox("La deducción ya encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                    txtNombreDeduccion.Focus()
                    Exit Sub
                End If

                ' The transaction starts after the duplicate check, so the early Exit Sub never
                ' leaves a transaction open.
                g_Tran = cn.BeginTransaction

                ' The new id is computed by f_strMaximoMas1 inside the same transaction as the
                ' insert. Every value is quoted as text, names have single quotes doubled, and
                ' cod_depende is the key behind the selected cboDepende item.
                f_intSQL("INSERT INTO nom_deduccion (ide_deduccion, nom_deduccion, año_deduccion, val_deduccion, " & _
                         "por_deduccion, cod_cuenta_egreso, nom_cuenta_egreso, cod_depende, " & _
                         "cla_deduccion) VALUES ('" & _
                         f_strMaximoMas1("nom_deduccion", "ide_deduccion", cn, g_Tran) & "','" & _
                         Replace(txtNombreDeduccion.Text, "'", "''") & "','" & _
                         g_intAño & "','" & _
                         f_Val(Me.txtValorDeduccion.Text) & "','" & _
                         f_Val(Me.txtPorcentajeDeduccion.Text) & "','" & _
                         Replace(Me.txtCodigoContable.Text, "'", "''") & "','" & _
                         Replace(Me.txtCuentaContable.Text, "'", "''") & "','" & _
                         ItemData(Me.cboDepende, Me.cboDepende.SelectedIndex) & "','" & _
                         cboClaseDeduccion.Text & "')", _
                         cn, g_Tran)

                g_Tran.Commit()

            Case True
                g_Tran = cn.BeginTransaction

                ' The row to update is taken from the current row of frmDeduccion's grid, so that
                ' form must be open with a row selected. The year is not changed.
                f_intSQL("UPDATE nom_deduccion SET nom_deduccion ='" & Replace(Me.txtNombreDeduccion.Text, "'", "''") & "', " & _
                         "val_deduccion ='" & f_Val(Me.txtValorDeduccion.Text) & "', " & _
                         "por_deduccion ='" & f_Val(Me.txtPorcentajeDeduccion.Text) & "', " & _
                         "cod_cuenta_egreso ='" & Replace(Me.txtCodigoContable.Text, "'", "''") & "', " & _
                         "nom_cuenta_egreso ='" & Replace(Me.txtCuentaContable.Text, "'", "''") & "', " & _
                         "cod_depende ='" & ItemData(Me.cboDepende, Me.cboDepende.SelectedIndex) & "', " & _
                         "cla_deduccion ='" & cboClaseDeduccion.Text & "' " & _
                         "WHERE ide_deduccion ='" & frmDeduccion.dgvDeduccion.Rows(frmDeduccion.dgvDeduccion.CurrentRow.Index).Cells("ide_deduccion").Value & "'", _
                         cn, g_Tran)

                g_Tran.Commit()
        End Select

        Me.Close()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' Both a normal return and a raised error arrive at L0. The rollback runs only when
        ' f_blnError returns True.
        On Error GoTo L0
        Call Guardar_Deduccion()
L0:
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>
    ''' Disposing on close means the instance cannot be shown again after it closes.
    ''' </summary>
    Private Sub frmDeduccionRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failure to load either button image is ignored and leaves that button without an
        ' image.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' The combo shows nom_depende and keeps cod_depende as each item's key, which later feeds
        ' ItemData when saving and toggling fields.
        LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", Me.cboDepende, g_strConexion, -1)

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarCuenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click
        ' The shared g_strEnviar value is set before the account picker opens modally. Focus then
        ' moves to the accept button.
        g_strEnviar = UCase("Codigo Cuenta Contable Deduccion")
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub txtValorDeduccion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorDeduccion.Leave
        ' The value is redisplayed rounded to a whole number with group separators. For example,
        ' 1234.6 becomes 1,235 under a culture using commas.
        Me.txtValorDeduccion.Text = Format(f_Val(Me.txtValorDeduccion.Text), "N0")
    End Sub

    Private Sub txtPorcentajeDeduccion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeDeduccion.Leave
        ' The percentage is redisplayed with four decimals. For example, 2.5 becomes 2.5000.
        Me.txtPorcentajeDeduccion.Text = Format(f_Val(Me.txtPorcentajeDeduccion.Text), "N4")
    End Sub

    Private Sub txtCodigoContable_Leave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoContable.Leave
        btnAceptar.Focus()
    End Sub

    Private Sub txtCodigoContable_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoContable.TextChanged
        Dim tblBuscar As DataTable
        On Error GoTo L0
        ' Clearing the code exits early and leaves any previously found account name in place.
        If Me.txtCodigoContable.Text = "" Then Exit Sub

        tblBuscar = f_dtDataTable("SELECT ide_contabilidad, " & _
        "cod_cue, nom_cue, rec_mov " & _
        "FROM contabilidad WHERE cod_cue = '" & Replace(Me.txtCodigoContable.Text, "'", "''") & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        ' The name is filled only when exactly one postable account (rec_mov = 'S') of the year
        ' matches. Zero or several matches clear it.
        If tblBuscar.Rows.Count = 1 Then
            Me.txtCuentaContable.Text = tblBuscar.Rows(0).Item("nom_cue")
        Else
            Me.txtCuentaContable.Text = ""
        End If

        dtCerrar(tblBuscar)

        Exit Sub
L0:
        f_blnError("")
    End Sub

    Private Sub txtCodigoContable_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        btnAceptar.Focus()
    End Sub

    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        ' Code "1" passes False for the percentage box and True for the value box, then focuses
        ' the value. Any other code, including no selection, does the reverse.
        Select Case ItemData(Me.cboDepende, Me.cboDepende.SelectedIndex)
            Case "1"
                ActDes(Me.txtPorcentajeDeduccion, False, Nothing, "Vacio", "Vacio")
                ActDes(Me.txtValorDeduccion, True, Nothing, "Vacio", "Vacio")
                Me.txtValorDeduccion.Focus()
            Case Else
                ActDes(Me.txtPorcentajeDeduccion, True, Nothing, "Vacio", "Vacio")
                ActDes(Me.txtValorDeduccion, False, Nothing, "Vacio", "Vacio")
                Me.txtPorcentajeDeduccion.Focus()
        End Select
    End Sub

End Class
