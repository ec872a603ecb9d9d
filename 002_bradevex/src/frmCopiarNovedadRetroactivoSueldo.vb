' A dialog that copies the retroactive-pay entries of one closed payroll period into an open
' period of the same section. Picking a section in cboSeccion reloads both period lists, closed
' periods as the source and open periods as the target. Accepting checks both periods, asks for
' confirmation and then writes every source row again under the target period inside one
' transaction on cn. If the save raises an error, the accept handler rolls back the shared g_Tran.
Imports SySObjects.Formularios
Imports SySObjects.SqlTools

Public Class frmCopiarNovedadRetroactivoSueldo

    Public Sub New()

        InitializeComponent()
        ' The section list is filled here, after InitializeComponent, because the combo box has to
        ' exist before items can be added to it.
        Call Llenar_Seccion_Nomina()
    End Sub

    Private Sub Llenar_Seccion_Nomina()

        On Error GoTo Err
        Dim dtSeccion As DataTable

        ' Only sections whose ide_clase_nomina equals 1 are offered, sorted by name. Each item
        ' shows nom_seccion and carries ide_seccion as its data.
        dtSeccion = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion " &
                                       "WHERE ide_clase_nomina ='" & 1 &
                                       "' ORDER BY nom_seccion", g_strConexion)

        For intx = 0 To dtSeccion.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtSeccion.Rows(intx).Item("nom_seccion"), dtSeccion.Rows(intx).Item("ide_seccion")))
        Next

' Control reaches this handler block after the loop as well as on an error.
Err:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub Llenar_Periodo_Origen()

        On Error GoTo Err
        ' With no section chosen, the method returns before Clear, so the list keeps whatever
        ' items it had before.
        If cboSeccion.Text = "" Then
            Exit Sub
        End If

        cboPeriodoOrigen.Items.Clear()

        Dim dtPeriodo As DataTable

        ' Periods with per_cerrado = 'S' are the closed ones, which are used as the copy source.
        dtPeriodo = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago " &
                                       "WHERE per_cerrado ='S' AND " &
                                       "ide_seccion ='" & f_strTexto(pg.ItemData(cboSeccion)) & "'", g_strConexion)

        For intx = 0 To dtPeriodo.Rows.Count - 1
            ' The label shows both period bounds in the "dd - MMM-yyyy" format, and the item data
            ' is ide_periodo.
            cboPeriodoOrigen.Items.Add(New ItemData(Format(dtPeriodo.Rows(intx).Item("per_desde"), "dd - MMM-yyyy") & "  -  " &
                                             Format(dtPeriodo.Rows(intx).Item("per_hasta"), "dd - MMM-yyyy"), dtPeriodo.Rows(intx).Item("ide_periodo")))
        Next

Err:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub Llenar_Periodo_Destino()

        On Error GoTo Err
        If cboSeccion.Text = "" Then
            Exit Sub
        End If

        cboPeriodoDestino.Items.Clear()

        Dim dtPeriodo As DataTable

        ' Periods with per_cerrado = 'N' are the open ones, which are the only periods allowed as
        ' a copy target.
        dtPeriodo = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago " &
                                       "WHERE per_cerrado ='N' AND " &
                                       "ide_seccion ='" & f_strTexto(pg.ItemData(cboSeccion)) & "'", g_strConexion)

        For intx = 0 To dtPeriodo.Rows.Count - 1
            cboPeriodoDestino.Items.Add(New ItemData(Format(dtPeriodo.Rows(intx).Item("per_desde"), "dd - MMM-yyyy") & "  -  " &
                                             Format(dtPeriodo.Rows(intx).Item("per_hasta"), "dd - MMM-yyyy"), dtPeriodo.Rows(intx).Item("ide_periodo")))
        Next

Err:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub frmCopiarNovedadRetroactivoSueldo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If assigning either button image fails, the error is ignored and the form still loads.
        On Error Resume Next
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0
    End Sub

    Private Function f_blnDatosCorrectos() As Boolean

        If cboPeriodoOrigen.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", MsgBoxStyle.Information, g_strApp)
            cboPeriodoOrigen.Focus()
            ' Leaving with Exit Function returns the default False, so the caller stops before
            ' saving.
            Exit Function
        End If

        If cboPeriodoDestino.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", MsgBoxStyle.Information, g_strApp)
            cboPeriodoDestino.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then
            Exit Sub
        End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        On Error GoTo Err

        If Guardar_Copiar_Auxilio() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

Err:
        Dim strError As String = ""

        ' When pg.f_blnError reports an error, the transaction started in Guardar_Copiar_Auxilio
        ' is rolled back, so none of the inserted rows are kept.
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Function Guardar_Copiar_Auxilio() As Boolean

        Dim dtDatos As DataTable

        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo " &
                                     "WHERE ide_periodo ='" & f_strTexto(pg.ItemData(cboPeriodoDestino)) & "'", g_strConexion)

        ' If the target period already has any retroactive entries, nothing is copied and the
        ' function returns False, which stops a second copy into the same period.
        If dtDatos.Rows.Count > 0 Then
            MsgBox("Las novedades de auxilios o subsidios ya fueron asignados a este periodo.", MsgBoxStyle.Information, g_strApp)
            Exit Function
        End If

        pg.dtCerrar(dtDatos)

        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo " &
                                     "WHERE ide_periodo ='" & f_strTexto(pg.ItemData(cboPeriodoOrigen)) & "'", g_strConexion)

        ' The transaction starts only after both reads, so every insert below either commits
        ' together or is undone by the caller's rollback.
        g_Tran = cn.BeginTransaction

        For intx = 0 To dtDatos.Rows.Count - 1
            ' The new id is computed inside the transaction on each pass, so each insert can see
            ' the rows added before it. Str formats the amount with a period as the decimal mark
            ' and a leading space for positive values, so 1500.5 becomes " 1500.5".
            SqlS.f_intSQL("INSERT INTO nom_novedad_retroactivo(ide_novedad_retroactivo, ide_retroactivo, " &
                          "ide_periodo, cod_tercero, val_novedad_retroactivo, cod_cuenta_presupuesto, " &
                          "nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, " &
                          "cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) VALUES('" &
                          SqlS.f_strMaximoMas1("nom_novedad_retroactivo", "ide_novedad_retroactivo", cn, g_Tran) & "','" &
                          f_strTexto(dtDatos.Rows(intx).Item("ide_retroactivo")) & "','" &
                          f_strTexto(pg.ItemData(cboPeriodoDestino, cboPeriodoDestino.SelectedIndex)) & "','" &
                          f_strTexto(dtDatos.Rows(intx).Item("cod_tercero")) & "','" &
                          Str(dtDatos.Rows(intx).Item("val_novedad_retroactivo")) & "','" &
                          f_strTexto(dtDatos.Rows(intx).Item("cod_cuenta_presupuesto")) & "','" &
                          f_strTexto(dtDatos.Rows(intx).Item("nom_cuenta_presupuesto")) & "','" &
                          f_strTexto(dtDatos.Rows(intx).Item("cod_cuenta_debito_causacion")) & "','" &
                          f_strTexto(dtDatos.Rows(intx).Item("nom_cuenta_debito_causacion")) & "','" &
                          f_strTexto(dtDatos.Rows(intx).Item("cod_cuenta_credito_causacion")) & "','" &
                          f_strTexto(dtDatos.Rows(intx).Item("nom_cuenta_credito_causacion")) & "')", cn, g_Tran)
        Next

        g_Tran.Commit()

        pg.dtCerrar(dtDatos)
        ' The form closes itself after the commit, and the function then returns True so the
        ' caller can set DialogResult.
        Me.Close()
        Return True
    End Function

    Private Function f_strTexto(ByVal valor As Object) As String
        ' Concatenating with "" turns Nothing or DBNull into empty text. Doubling single quotes
        ' keeps the value inside its SQL literal, so O'Brien becomes O''Brien.
        Dim strValor As String = valor & ""
        Return strValor.Replace("'", "''")
    End Function

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Both period lists depend on the chosen section, so they are rebuilt together whenever
        ' the section changes.
        Call Llenar_Periodo_Origen()
        Call Llenar_Periodo_Destino()
    End Sub
End Class
