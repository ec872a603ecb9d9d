''' <summary>
''' A dialog that registers or edits a pension contribution entity. Accept checks that a name is
''' present and asks for confirmation. When g_blnEditando is False, it inserts a new row unless that
''' name already exists. Otherwise it updates the row selected in frmEntidadAportePension's grid.
''' Typing an identification number looks up the matching tercero and fills in the name and code. A
''' successful save returns DialogResult OK; when pg.f_blnError reports an error, g_Tran is undone.
''' </summary>
Public Class frmEntidadAportePensionRegistro

    ''' <summary>
    ''' Returns True only when txtEntidad holds non-blank text; otherwise it warns, focuses the
    ''' field and leaves the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If Trim(txtEntidad.Text) = "" Then
            MsgBox("Debe ingresar una entidad de pensión.", MsgBoxStyle.Information, g_strApp)
            txtEntidad.Focus()
        Else
            f_blnDatosCorrectos = True
        End If

    End Function

    Private Sub Guardar_Entidad_Aporte_Pension()

        Dim blnEditando As Boolean = g_blnEditando
        ' blnNuevo never changes, so the ElseIf below runs exactly when editing, and the two
        ' branches together cover every case.
        Dim blnNuevo As Boolean = True

        If Not blnEditando Then

            ' The duplicate check matches by name only and runs before any transaction is opened,
            ' so this early exit has nothing to roll back.
            If SqlS.f_blnEncontrado("nom_entidad_aporte_pension", "nom_tercero ='" & Replace(txtEntidad.Text, "'", "''") & "'", "ide_entidad", g_strConexion) Then
                MsgBox("La entidad de aporte en pensión ya se encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                txtIdentificacion.Focus()
                Exit Sub
            End If

            g_Tran = cn.BeginTransaction()
            ' The new ide_entidad comes from f_strMaximoMas1, evaluated on the same connection and
            ' transaction as the INSERT.
            SqlS.f_intSQL("INSERT INTO nom_entidad_aporte_pension (ide_entidad, cod_tercero, nit_tercero, nom_tercero) " & _
            "VALUES (" & _
            "'" & SqlS.f_strMaximoMas1("nom_entidad_aporte_pension", "ide_entidad", cn, g_Tran) & "'," & _
             "'" & Replace(txtCodigo.Text, "'", "''") & "'," & _
             "'" & Replace(txtIdentificacion.Text, "'", "''") & "'," & _
             "'" & Replace(txtEntidad.Text, "'", "''") & "')", cn, g_Tran)
            g_Tran.Commit()

        ElseIf (blnEditando = blnNuevo) Then

            g_Tran = cn.BeginTransaction()
            ' The key is read from the current row of frmEntidadAportePension's grid, so that grid
            ' must have a current row when editing.
            SqlS.f_intSQL("UPDATE nom_entidad_aporte_pension SET " & _
                                                  "nom_tercero ='" & Replace(txtEntidad.Text, "'", "''") & "', " & _
                                                  "cod_tercero ='" & Replace(txtCodigo.Text, "'", "''") & "', " & _
                                                  "nit_tercero ='" & Replace(txtIdentificacion.Text, "'", "''") & "' " & _
                                                  "WHERE ide_entidad ='" & frmEntidadAportePension.dgvEntidad.Rows(frmEntidadAportePension.dgvEntidad.CurrentRow.Index).Cells("ide_entidad").Value & "'", cn, g_Tran)
            g_Tran.Commit()

        End If

        ' Reached only after a save with no early exit, so the caller sees OK only when a row was
        ' written.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' After a successful save, execution falls through to the label, so f_blnError is checked
        ' on every run and rollback happens only when it reports an error.
        On Error GoTo Err_cmdAceptar_Click
        '----------------------------------------------------------------------------------------

        Guardar_Entidad_Aporte_Pension()

        '----------------------------------------------------------------------------------------
Err_cmdAceptar_Click:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub

    Private Sub frmEntidadAportePensionRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A missing image resource is ignored and the buttons keep their default look.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0

    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarEntidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarEntidad.Click

        ' g_strEnviar is set before the modal selection dialog opens.
        g_strEnviar = UCase("Codigo Tercero Entidad Aporte Pension")
        frmSelTercero.ShowDialog()
        btnAceptar.Focus()

    End Sub

    Private Sub txtIdentificacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged

        ' Runs on every text change; exactly one match fills both fields, while zero or several
        ' matches clear them.
        Dim dtTercero As DataTable = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & Replace(txtIdentificacion.Text, "'", "''") & "'", g_strConexion)

        If dtTercero.Rows.Count = 1 Then
            txtEntidad.Text = dtTercero.Rows(0).Item("nom_ter")
            txtCodigo.Text = dtTercero.Rows(0).Item("cod_ter")
        Else
            txtEntidad.Text = ""
            txtCodigo.Text = ""
        End If

        pg.dtCerrar(dtTercero)

    End Sub
End Class
