''' <summary>
''' Lets the user enter or edit one year's set of payroll contribution percentages and saves it to
''' nom_porcentaje_descuentos. The accept button runs f_blnDatosCorrectos, asks for confirmation,
''' then calls Guardar_Periodo inside a transaction on the shared connection cn. The global flag
''' g_blnEditando decides whether that call updates the row selected in frmporcentaje's grid or
''' inserts a new one. The transaction g_Tran is shared state: Guardar_Periodo opens and commits it,
''' and the click handler undoes it when pg.f_blnError reports an error.
''' </summary>
Public Class frmporcentajeRegistro
    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first empty one, showing a message and
    ''' focusing that field. Only emptiness is tested, so any non-blank text passes. When a field is
    ''' empty no Return runs, so the function yields the Boolean default, False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If por_salud_empleador.Text = "" Then
            MsgBox("Debe ingresar un porcentaje valido", MsgBoxStyle.Information, g_strApp)
            por_salud_empleador.Focus()
        ElseIf año_porcentaje.Text = "" Then
            MsgBox("Debe ingresar un formato de Año válido", MsgBoxStyle.Information, g_strApp)
            año_porcentaje.Focus()
        ElseIf por_pension_empleador.Text = "" Then
            MsgBox("Debe ingresar un porcentaje valido", MsgBoxStyle.Information, g_strApp)
            por_pension_empleador.Focus()
        ElseIf por_cesantias.Text = "" Then
            MsgBox("Debe ingresar un porcentaje valido", MsgBoxStyle.Information, g_strApp)
            por_cesantias.Focus()
        ElseIf por_primaservicios.Text = "" Then
            MsgBox("Debe ingresar un porcentaje valido", MsgBoxStyle.Information, g_strApp)
            por_primaservicios.Focus()
        ElseIf por_salud_empleado.Text = "" Then
            MsgBox("Debe ingresar un porcentaje valido", MsgBoxStyle.Information, g_strApp)
            por_salud_empleado.Focus()
        ElseIf por_pension_empleado.Text = "" Then
            MsgBox("Debe ingresar un porcentaje valido", MsgBoxStyle.Information, g_strApp)
            por_pension_empleado.Focus()
        ElseIf por_fondo_solidaridad.Text = "" Then
            MsgBox("Debe ingresar un porcentaje valido", MsgBoxStyle.Information, g_strApp)
            por_fondo_solidaridad.Focus()
        ElseIf por_cesantias_intereces.Text = "" Then
            MsgBox("Debe ingresar un porcentaje valido", MsgBoxStyle.Information, g_strApp)
            por_cesantias_intereces.Focus()
        Else
            Return True
        End If

    End Function
    Private Sub Guardar_Periodo()
        ' The transaction starts before the branch so the update, or the key lookup plus insert,
        ' runs as one unit and is committed together before the form closes.
        g_Tran = cn.BeginTransaction
        Select Case g_blnEditando
            Case True

                ' In edit mode the row to change is found by the ide_periodo cell of the current
                ' row in frmporcentaje's grid, so that form must still be open with a row
                ' selected.
                SqlS.f_intSQL("UPDATE nom_porcentaje_descuentos SET " & _
                            "año_porcentaje ='" & Replace(año_porcentaje.Text, "'", "''") & "', " & _
                            "por_salud_empleado ='" & Str(por_salud_empleado.Text) & "', " & _
                            "por_salud_empleador ='" & Str(por_salud_empleador.Text) & "', " & _
                            "por_pension_empleado ='" & Str(por_pension_empleado.Text) & "', " & _
                            "por_pension_empleador ='" & Str(por_pension_empleador.Text) & "', " & _
                            "por_fondo_solidaridad ='" & Str(por_fondo_solidaridad.Text) & "', " & _
                            "por_cesantias ='" & Str(por_cesantias.Text) & "', " & _
                            "por_cesantias_intereces ='" & Str(por_cesantias_intereces.Text) & "', " & _
                            "por_primaservicios ='" & Str(por_primaservicios.Text) & "' " & _
                            "WHERE ide_porcentaje ='" & frmporcentaje.dgvPeriodo.Rows(frmporcentaje.dgvPeriodo.CurrentRow.Index).Cells("ide_periodo").Value & "'", cn, g_Tran)

            Case False
                Dim cmdInsertar As New SqlClient.SqlCommand("INSERT INTO nom_porcentaje_descuentos (ide_porcentaje, año_porcentaje, por_salud_empleado, por_salud_empleador, por_pension_empleado, por_pension_empleador, por_fondo_solidaridad, por_cesantias, por_cesantias_intereces, por_primaservicios) " &
                            "VALUES (@ide, @año, @salud_empleado, @salud_empleador, @pension_empleado, @pension_empleador, @fondo_solidaridad, @cesantias, @cesantias_intereces, @primaservicios)", cn, g_Tran)
                With cmdInsertar.Parameters
                    ' The new key comes from f_strMaximoMas1 on the same connection and
                    ' transaction, so it is read inside the unit that the insert then commits.
                    .AddWithValue("@ide", SqlS.f_strMaximoMas1("nom_porcentaje_descuentos", "ide_porcentaje", cn, g_Tran))
                    .AddWithValue("@año", año_porcentaje.Text)
                    ' Each percentage is passed through f_Val before being bound, while the year
                    ' above is stored exactly as typed.
                    .AddWithValue("@salud_empleado", f_Val(por_salud_empleado.Text))
                    .AddWithValue("@salud_empleador", f_Val(por_salud_empleador.Text))
                    .AddWithValue("@pension_empleado", f_Val(por_pension_empleado.Text))
                    .AddWithValue("@pension_empleador", f_Val(por_pension_empleador.Text))
                    .AddWithValue("@fondo_solidaridad", f_Val(por_fondo_solidaridad.Text))
                    .AddWithValue("@cesantias", f_Val(por_cesantias.Text))
                    .AddWithValue("@cesantias_intereces", f_Val(por_cesantias_intereces.Text))
                    .AddWithValue("@primaservicios", f_Val(por_primaservicios.Text))
                End With
                cmdInsertar.ExecuteNonQuery()
        End Select

        g_Tran.Commit()

        ' Closing here raises FormClosed, which disposes the form.
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Not f_blnDatosCorrectos() Then Exit Sub

        If (MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No) Then Exit Sub

        ' An error in the save jumps to L0, and a successful save also falls through to L0. The
        ' check below therefore runs in both cases, and the transaction is undone only when
        ' pg.f_blnError returns True.
        On Error GoTo L0

        Guardar_Periodo()
        DialogResult = Windows.Forms.DialogResult.OK
L0:
        Dim l_Error As String = ""
        If pg.f_blnError(l_Error) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If


    End Sub

    Private Sub frmporcentajeRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()

    End Sub

    Private Sub frmporcentajeRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Failing image resources are ignored so the form still loads, and On Error GoTo 0 then
        ' restores normal error handling.
        On Error Resume Next
        '/////////// BOTONES ////////////////
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        '//////////////////////////////////
        On Error GoTo 0
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub por_pension_empleador_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs)

    End Sub
End Class
