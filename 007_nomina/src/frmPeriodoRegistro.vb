''' <summary>
''' Form for registering a new payroll liquidation period for a section, or editing the dates and
''' month of an existing one. The constructor fills the month and section combos. While creating,
''' picking a section is refused if that section already has an open period. Aceptar validates the
''' fields, asks for confirmation, then Guardar_Periodo inserts or updates inside the shared
''' transaction g_Tran and closes the form. The global g_blnEditando chooses between insert and
''' update.
''' </summary>
Public Class frmPeriodoRegistro
    ''' <summary>
    ''' Checks run in order, and only the first failure is reported and focused. Without an explicit
    ''' Return the function yields the Boolean default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
        ElseIf Not IsDate(mskFechaDesde.Text) Then
            MsgBox("Debe ingresar un formato de fecha válido", MsgBoxStyle.Information, g_strApp)
            mskFechaDesde.Focus()
        ElseIf Not IsDate(mskFechaHasta.Text) Then
            MsgBox("Debe ingresar un formato de fecha válido", MsgBoxStyle.Information, g_strApp)
            mskFechaHasta.Focus()
        ElseIf CDate(mskFechaDesde.Text) > CDate(mskFechaHasta.Text) Then
            MsgBox("La fecha desde no puede ser mayor que la fecha hasta", MsgBoxStyle.Information, g_strApp)
            mskFechaDesde.Focus()
        ElseIf cboMes.Text = "" Then
            MsgBox("Debe seleccionar el mes correspondiente al periodo de liquidación", MsgBoxStyle.Information, g_strApp)
            cboMes.Focus()
        Else
            Return True
        End If
    End Function

    Private Sub Guardar_Periodo()

        ' Always True, so Case lngAdd matches g_blnEditando = True, the editing case.
        Dim lngAdd As [Boolean] = True
        ' Started before the new key is computed, because f_strMaximoMas1 reads the maximum inside
        ' the same transaction as the insert.
        g_Tran = cn.BeginTransaction()

        Select Case g_blnEditando
            Case False
                ' New periods start with per_cerrado 'N'. That is the value
                ' cboSeccion_SelectedIndexChanged looks for when blocking a second open period.
                ' Dates are stored as yyyyMMdd text.
                SqlS.f_intSQL("INSERT INTO nom_periodo_liquidacion_pago" & _
                                    " (ide_periodo," & _
                                    " per_desde," & _
                                    " per_hasta," & _
                                    " mes_periodo," & _
                                    " per_cerrado," & _
                                    " ide_seccion) VALUES ( '" & _
                                            SqlS.f_strMaximoMas1("nom_periodo_liquidacion_pago", "ide_periodo", cn, g_Tran) & "','" & _
                                            Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "','" & _
                                            Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "','" & _
                                            Replace(cboMes.Text, "'", "''") & "','" & _
                                            "N','" & _
                                            Replace(pg.ItemData(cboSeccion), "'", "''") & _
                                            "')", cn, g_Tran)


            Case lngAdd
                ' Section and closed flag are left unchanged. The key comes from the current row
                ' of frmPeriodo's grid, so that form must have a row selected.
                SqlS.f_intSQL("UPDATE nom_periodo_liquidacion_pago SET per_desde ='" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & _
                     "', per_hasta ='" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & _
                     "', mes_periodo ='" & Replace(cboMes.Text, "'", "''") & _
                     "' WHERE ide_periodo ='" & Replace(Convert.ToString(frmPeriodo.dgvPeriodo.Rows(frmPeriodo.dgvPeriodo.CurrentRow.Index).Cells("ide_periodo").Value), "'", "''") & "'", cn, g_Tran)

        End Select

        g_Tran.Commit()

        ' Closing triggers FormClosed, which disposes the form.
        Me.Close()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            ' Any answer other than No proceeds with saving.
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) <> MsgBoxResult.No Then
                ' Errors in Guardar_Periodo jump to Err1, which skips setting DialogResult.
                On Error GoTo Err1
                Guardar_Periodo()

                Me.DialogResult = System.Windows.Forms.DialogResult.OK

' Reached both after a successful save and after an error. The transaction is rolled back only
' when pg.f_blnError returns True.
Err1:
                Dim strError As String = ""
                If pg.f_blnError(strError) Then
                    SqlS.DeshacerTransaccion(g_Tran)
                End If

            End If
        End If
    End Sub

    Private Sub frmPeriodoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmPeriodoRegistro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Missing image resources are ignored so the form still loads.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The month list is restricted to codes 1 to 12 with uppercase names. Sections are ordered by
    ''' name.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Mes
        SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion, -1)

        'Secciones
        SqlS.LlenarObjeto("nom_nomina_seccion", _
                                    "nom_seccion", _
                                    "ide_seccion", _
                                    "", "nom_seccion", _
                                    cboSeccion, _
                                    g_strConexion, -1)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Setting SelectedIndex to -1 re-raises this event, and the check here ends that second
        ' call.
        If cboSeccion.SelectedIndex <> -1 Then
            ' Si se está creando un nuevo periodo se valida que no exista uno abierto relacionado a la misma sección
            If Not g_blnEditando Then
                ' Only applies while creating, since editing never changes the section.
                If SqlS.f_blnEncontrado("view_nom_seccion_periodo_pago", "per_cerrado ='N' AND ide_seccion ='" & Replace(pg.ItemData(cboSeccion), "'", "''") & "'", _
                                          "per_cerrado", g_strConexion) Then
                    MsgBox("Existe un periodo de liquidación abierto para esta sección, por lo tanto no puede crearse uno nuevo", MsgBoxStyle.Information, g_strApp)
                    cboSeccion.SelectedIndex = -1
                End If
            End If

        End If
    End Sub

End Class
