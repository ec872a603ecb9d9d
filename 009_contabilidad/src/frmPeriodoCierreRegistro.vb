''' <summary>
''' Form that registers a new accounting closing period or edits the dates of one already listed. On
''' load it fills in the machine name and IP address. Saving validates both dates, asks for
''' confirmation, then inserts or updates inside a transaction, with g_blnEditando choosing the
''' path. Editing takes the period id from the current row of frmPeriodoCierre's grid. On commit it
''' returns DialogResult OK and closes.
''' </summary>
Public Class frmPeriodoCierreRegistro
    Private strCodigoContableInteres As String

    Private Sub frmPeriodoCierreRegistro_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the two dates in order and stops at the first invalid one, showing a message and
    ''' focusing it. Failure paths fall through and return the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Not IsDate(mskFechaInicial.Text) Then
            MsgBox("Ingrese un formato de fecha valido (dd/mm/aaaa).", MsgBoxStyle.Information, g_strApp)
            mskFechaInicial.Focus()
        ElseIf Not IsDate(mskFechaFinal.Text) Then
            MsgBox("Ingrese un formato de fecha valido (dd/mm/aaaa).", MsgBoxStyle.Information, g_strApp)
            mskFechaFinal.Focus()
        Else
            Return True
        End If
    End Function

    Private Sub Guardar_Periodo_Cierre()
        ' blnDato is always True, so the Case blnDato branch below is the editing branch.
        Dim blnDato = True
        ' The transaction opens before the duplicate check, so every later exit must either roll
        ' it back or commit it.
        g_Tran = cn.BeginTransaction()

        Select Case g_blnEditando
            Case False
                ' The start date is compared as yyyyMMdd text, the same format it is stored in.
                ' The new id comes from f_strMaximoMas1.
                If Not f_blnEncontrado("con_periodo_cierre", "fecha_inicial ='" & Format(CDate(mskFechaInicial.Text), "yyyyMMdd") & "'", "fecha_inicial", g_strConexion) Then
                    'operación para CREAR
                    f_intSQL("INSERT INTO con_periodo_cierre(ide_periodo, fecha_inicial, fecha_final, fecha_cierre, ide_usuario, " _
                           & "nombre_computador, ip_computador) " _
                           & "VALUES(" & _
                           "'" & f_strMaximoMas1("con_periodo_cierre", "ide_periodo", g_strConexion) & "'," & _
                           "'" & Format(CDate(mskFechaInicial.Text), "yyyyMMdd") & "'," & _
                           "'" & Format(CDate(mskFechaFinal.Text), "yyyyMMdd") & "'," & _
                           "'" & Format(Now(), "yyyyMMdd") & "'," & _
                           "'" & g_lngIdeUsuario & "'," & _
                           "'" & Replace(txtNombreComputador.Text, "'", "''") & "'," & _
                           "'" & Replace(txtIpComputador.Text, "'", "''") & "')", _
                           cn, g_Tran)
                Else
                    'La fecha ya existe
                    MsgBox("La fecha inicial ya se encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                    mskFechaInicial.Focus()
                    ' Rolls back before exiting so no transaction is left open on the connection.
                    g_Tran.Rollback()
                    Exit Sub
                End If

            Case blnDato 'True - On
                'Operación para MODIFICAR
                With frmPeriodoCierre.dgvPeriodoCierre
                    ' Only the two dates change; the closing date, user and machine fields keep
                    ' their original values. A current grid row must exist.
                    f_intSQL("UPDATE con_periodo_cierre" & _
                             " SET fecha_inicial ='" & Format(CDate(mskFechaInicial.Text), "yyyyMMdd") & "'," & _
                             "fecha_final ='" & Format(CDate(mskFechaFinal.Text), "yyyyMMdd") & "'" & _
                             " WHERE ide_periodo ='" & .Item("ide_periodo", .CurrentRow.Index).Value & "'", cn, g_Tran)

                End With
        End Select

        g_Tran.Commit()
        ' OK tells the calling form the save succeeded.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        On Error GoTo Err_Renamed

        If Not f_blnDatosCorrectos() Then
            Exit Sub
        End If

        'Pregunta al operador si esta completamente seguro realizar los cambios
        If MsgBox("¿Desea guardar los cambios realizados?.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        Guardar_Periodo_Cierre()

' Reached both after an error and after a normal save; the transaction is undone only when
' f_blnError reports an error.
Err_Renamed:
        Dim strDescripcionError As String = ""
        If f_blnError(strDescripcionError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub frmPeriodoCierreRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strNombre As String = Net.Dns.GetHostName()
        Dim datosHost As Net.IPHostEntry = Net.Dns.GetHostByName(strNombre)
        ' Uses the first address the host lookup returns.
        Dim datosIP As Net.IPAddress = datosHost.AddressList(0)

        txtIpComputador.Text = datosIP.ToString()

        ' From here on, errors are ignored, so a missing icon or machine name does not stop the
        ' form from opening.
        On Error Resume Next
        btnGuardar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        txtNombreComputador.Text = My.Computer.Name
    End Sub
End Class
