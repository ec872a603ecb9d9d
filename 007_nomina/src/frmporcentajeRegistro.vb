''' <summary>
''' Edits one row of nom_porcentaje_descuentos. The Accept button validates the text boxes and asks
''' for confirmation, then Guardar_Periodo writes every percentage field in a transaction on the
''' shared connection cn and closes the form. The row to update is taken from the current row of
''' frmporcentaje.dgvPeriodo, so that grid needs a current row when saving. Failures go through
''' f_blnError and DeshacerTransaccion using the shared g_Tran.
''' </summary>
Public Class frmporcentajeRegistro
    ''' <summary>
    ''' Checks the employer health, year, employer pension, severance and service bonus boxes in
    ''' that order. The first empty one gets a message and the focus, and Exit Function leaves the
    ''' default False. The other boxes are not checked here.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Me.por_salud_empleador.Text = "" Then
            MsgBox("Debe ingresar un porcentaje valido", MsgBoxStyle.Information, g_strApp)
            Me.por_salud_empleador.Focus()
            Exit Function
        End If
        If Me.año_porcentaje.Text = "" Then
            MsgBox("Debe ingresar un formato de Año válido", MsgBoxStyle.Information, g_strApp)
            Me.año_porcentaje.Focus()
            Exit Function
        End If
        If Me.por_pension_empleador.Text = "" Then
            MsgBox("Debe ingresar un porcentaje valido", MsgBoxStyle.Information, g_strApp)
            Me.por_pension_empleador.Focus()
            Exit Function
        End If
        If Me.por_cesantias.Text = "" Then
            MsgBox("Debe ingresar un porcentaje valido", MsgBoxStyle.Information, g_strApp)
            Me.por_cesantias.Focus()
            Exit Function
        End If
        If Me.por_primaservicios.Text = "" Then
            MsgBox("Debe ingresar un porcentaje valido", MsgBoxStyle.Information, g_strApp)
            Me.por_primaservicios.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub Guardar_Periodo()

        g_Tran = cn.BeginTransaction()
        ' Only the True case has a statement. When g_blnEditando is False nothing is written, yet
        ' the transaction is still committed and the form closed.
        Select Case g_blnEditando
            Case True
                ' The key value comes from the grid cell ide_periodo and is matched against the
                ' column ide_porcentaje.
                SqlS.f_intSQL("UPDATE nom_porcentaje_descuentos SET " + _
                              "año_porcentaje ='" + Replace(Me.año_porcentaje.Text, "'", "''") + _
                              "', por_salud_empleado ='" + Str(Me.por_salud_empleado.Text) + _
                              "', por_salud_empleador ='" + Str(Me.por_salud_empleador.Text) + _
                              "', por_pension_empleado ='" + Str(Me.por_pension_empleado.Text) + _
                              "', por_pension_empleador ='" + Str(Me.por_pension_empleador.Text) + _
                              "', por_fondo_solidaridad ='" + Str(Me.por_fondo_solidaridad.Text) + _
                              "', por_cesantias ='" + Str(Me.por_cesantias.Text) + _
                              "', por_cesantias_intereces ='" + Str(Me.por_cesantias_intereces.Text) + _
                              "', por_primaservicios ='" + Str(Me.por_primaservicios.Text) + _
                              "' WHERE ide_porcentaje ='" & Replace(Convert.ToString(frmporcentaje.dgvPeriodo.Rows(frmporcentaje.dgvPeriodo.CurrentRow.Index).Cells("ide_periodo").Value), "'", "''") & "'", cn, g_Tran)
        End Select

        g_Tran.Commit()
        Me.Close()


    End Sub
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Me.f_blnDatosCorrectos = True Then
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + vbYesNo, g_strApp) = vbNo Then Exit Sub
        Else
            Exit Sub
        End If
        ' A successful save also falls through into the label below, so f_blnError runs on both
        ' paths, and the rollback happens only when it returns True.
        On Error GoTo ERR_cmdAceptar
        Guardar_Periodo()
        Me.DialogResult = Windows.Forms.DialogResult.OK

ERR_cmdAceptar:
        Dim mensaje As String = ""
        If f_blnError(mensaje) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Disposing on close means this instance can't be shown again once closed.
    ''' </summary>
    Private Sub frmporcentajeRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub frmporcentajeRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A failure loading the images is ignored so the form still opens. On Error GoTo 0 then
        ' restores normal error handling.
        On Error Resume Next
        Me.btnAceptar.Image = My.Resources.Recursos.guardar16
        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16

        On Error GoTo 0
    End Sub


    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub por_pension_empleador_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs)

    End Sub
End Class
