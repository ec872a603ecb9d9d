''' <summary>
''' Form for adding or editing a pension contribution entity, whose name, code and identification
''' come from the tercero table. Typing an identification, or picking a tercero through
''' frmSelTercero, fills the name and code fields. Accept validates the name, asks for confirmation,
''' then either updates the row selected in frmEntidadAportePension's grid when g_blnEditando is
''' True, or inserts a new row. Each write runs in the shared transaction g_Tran on connection cn,
''' and on success the form closes with DialogResult OK.
''' </summary>
Public Class frmEntidadAportePensionRegistro

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal, for example
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function f_strTextoSQL(ByVal texto As String) As String
        Return Replace(texto, "'", "''")
    End Function

    ''' <summary>
    ''' Exit Function leaves the Boolean at its default of False, so a blank or whitespace-only name
    ''' fails the check.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If Trim(txtEntidad.Text) = "" Then
            MsgBox("Debe ingresar una entidad de pensión.", MsgBoxStyle.Information, g_strApp)
            txtEntidad.Focus()
            Exit Function
        End If

        Return True

    End Function

    Private Sub Guardar_Entidad_Aporte_Pension()

        Dim aceptar As Boolean = True

        If g_blnEditando = aceptar Then
            g_Tran = cn.BeginTransaction()

            ' The target row's key comes from the current row of the list form's grid, so that
            ' grid must still have a current row when saving.
            SqlS.f_intSQL("UPDATE nom_entidad_aporte_pension SET nom_tercero ='" & f_strTextoSQL(txtEntidad.Text) & "', cod_tercero ='" & f_strTextoSQL(txtCodigo.Text) & "', nit_tercero ='" & f_strTextoSQL(txtIdentificacion.Text) & "' WHERE ide_entidad ='" & frmEntidadAportePension.dgvEntidad.Rows(frmEntidadAportePension.dgvEntidad.CurrentRow.Index).Cells("ide_entidad").Value & "'", cn, g_Tran)
            g_Tran.Commit()
        Else
            ' A duplicate is checked by exact name only, before the transaction opens, and stops
            ' the save without closing the form.
            If SqlS.f_blnEncontrado("nom_entidad_aporte_pension", "nom_tercero ='" & f_strTextoSQL(txtEntidad.Text) & "'", "ide_entidad", g_strConexion) Then
                MsgBox("La entidad de aporte en pensión ya se encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                txtIdentificacion.Focus()
                Exit Sub
            End If

            g_Tran = cn.BeginTransaction()

            ' The new key is the column maximum plus one, read inside the same transaction as the
            ' insert.
            SqlS.f_intSQL("INSERT INTO nom_entidad_aporte_pension (ide_entidad, cod_tercero, nit_tercero, nom_tercero) VALUES ('" & SqlS.f_strMaximoMas1("nom_entidad_aporte_pension", "ide_entidad", cn, g_Tran) & "','" _
            & f_strTextoSQL(txtCodigo.Text) & "','" _
            & f_strTextoSQL(txtIdentificacion.Text) & "','" _
            & f_strTextoSQL(txtEntidad.Text) & "')", cn, g_Tran)
            g_Tran.Commit()
        End If
        'Si todo es correcto retorna un valor
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        If f_blnDatosCorrectos() = False Then
            Exit Sub
        Else

            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

            On Error GoTo ErrD
            Guardar_Entidad_Aporte_Pension()

' ErrD is also reached after a normal return, so the rollback depends only on pg.f_blnError.
ErrD:       If pg.f_blnError Then
                SqlS.DeshacerTransaccion(g_Tran)
            End If
        End If

    End Sub

    Private Sub frmEntidadAportePensionRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failure to load the button images is ignored so the form still opens.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarEntidad_Click(sender As Object, e As EventArgs) Handles btnSeleccionarEntidad.Click
        ' g_strEnviar is set before the modal selector opens, so the selector can read it.
        g_strEnviar = UCase("Codigo Tercero Entidad Aporte Pension")
        frmSelTercero.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub txtIdentificacion_TextChanged(sender As Object, e As EventArgs) Handles txtIdentificacion.TextChanged

        ' Runs on every keystroke, so the name and code are filled only when exactly one tercero
        ' matches and are cleared for zero or several matches.
        Dim dtTercero As DataTable = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & f_strTextoSQL(txtIdentificacion.Text) & "'", g_strConexion)
        If dtTercero.Rows.Count = 1 Then
            txtEntidad.Text = dtTercero.Rows(0)("nom_ter")
            txtCodigo.Text = dtTercero.Rows(0)("cod_ter")
        Else
            txtEntidad.Text = ""
            txtCodigo.Text = ""
        End If

        pg.dtCerrar(dtTercero)

    End Sub
End Class
