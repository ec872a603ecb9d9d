' Records a support allowance (auxilio) for one person in the open pay period of a section, or
' edits one that already exists. The constructor fills the allowance list for year g_intAño and
' the section list. Choosing a section loads its open period. Typing an identification finds the
' person in that section, and leaving the field loads their salary and hourly value. Choosing an
' allowance copies its accounting accounts into the fields and works out the total. Aceptar
' validates and asks for confirmation, then inserts or updates inside the shared transaction
' g_Tran, depending on g_blnEditando.
Imports SySObjects.SqlFunctions
Imports SySObjects.Procedimientos
Imports SySObjects.SySString

Public Class frmNovedadAuxilioRegistro

    '--------------------------------------------------
    '15 Feb 2012
    '--------------------------------------------------

    Private m_strSQL As String  'Sentencia SQL.

    'Variables usadas para registrar los datos e historial del documento en contabilidad.
    Private m_strCodigoCuentaPresupuesto As String
    Private m_strNombreCuentaPresupuesto As String
    Private m_strCodigoCuentaDebitoCausacion As String
    Private m_strNombreCuentaDebitoCausacion As String
    Private m_strCodigoCuentaCreditoCausacion As String
    Private m_strNombreCuentaCreditoCausacion As String

    Public Sub New()
        ' This call is required by Windows Form Designer.
        InitializeComponent()
        ' Fills the allowance list before the section list. Llenar_Seccion sets the section index,
        ' which fires cboSeccion_SelectedIndexChanged, and that loads the period.
        LlenarObjeto("nom_auxilio", "distinct nom_auxilio", "ide_auxilio", "año_auxilio ='" & g_intAño & "'", "nom_auxilio", Me.cboAuxilio, g_strConexion, -1)
        Llenar_Seccion()
    End Sub

    Private Sub Llenar_Seccion()
        On Error GoTo HayError
        ' Sections of the pensioner payroll class are left out, and the rest are sorted by name.
        ' Each item pairs the shown name with ide_seccion through ItemData.
        Dim objDatos As DataTable = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & enuClaseNomina.Pensionado & "' ORDER BY nom_seccion", g_strConexion)
        For i As Integer = 0 To objDatos.Rows.Count - 1
            Me.cboSeccion.Items.Add(New ItemData(objDatos.Rows(i)("nom_seccion"), objDatos.Rows(i)("ide_seccion")))
        Next
        ' Selecting the first section fires cboSeccion_SelectedIndexChanged, which loads its open
        ' period. With no rows, setting index 0 raises an error that goes to HayError.
        Me.cboSeccion.SelectedIndex = 0

HayError:
        f_blnError("")
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' In edit mode, salary and hourly value are reloaded each time the form is activated. The
        ' Leave handler is reused with Nothing arguments.
        If g_blnEditando = True Then
            txtIdentificacion_Leave(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmNovedadAuxilioRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the form, including the Close at the end of Guardar_Novedad_Auxilio, disposes
        ' it.
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Resume Next lets the form load even if an image resource cannot be assigned.
        On Error Resume Next
        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
        Me.btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order. The first one that fails shows its message, moves focus and
    ''' exits, returning the default False. A missing period moves focus to the section, because the
    ''' period comes from the section.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Me.cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar sección.", MsgBoxStyle.Information, g_strApp)
            Me.cboSeccion.Focus()
            Exit Function
        ElseIf Me.txtPeriodo.Text = "" Then
            MsgBox("No existe un periodo de pago para asignar la novedad.", MsgBoxStyle.Information, g_strApp)
            Me.cboSeccion.Focus()
            Exit Function
        ElseIf Me.txtPersonal.Text = "" Then
            MsgBox("Debe seleccionar el personal para asignar el auxilio.", MsgBoxStyle.Information, g_strApp)
            Me.txtPersonal.Focus()
            Exit Function
        ElseIf Me.cboAuxilio.Text = "" Then
            MsgBox("Debe seleccionar el tipo de auxilio.", MsgBoxStyle.Information, g_strApp)
            Me.cboAuxilio.Focus()
            Exit Function
        ElseIf f_Val(Me.txtTotalValorAuxilio.Text) = "0" And f_Val(Me.txtTotalPorcentajeAuxilio.Text) = "0" Then
            MsgBox("No se puede asignar el auxilio sin valor.", MsgBoxStyle.Information, g_strApp)
            Me.cboAuxilio.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Order is validate, confirm, save. DialogResult becomes OK only when
        ' Guardar_Novedad_Auxilio returns True.
        If f_blnDatosCorrectos() = False Then
            Exit Sub
        End If

        'Verificar si desea guardar los datos.
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If
        On Error GoTo HayError
        If Guardar_Novedad_Auxilio() = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

HayError:
        If f_blnError("") = True Then
            ' On an error the open g_Tran is rolled back.
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Function Guardar_Novedad_Auxilio() As Boolean
        Dim dblValorAuxilio As Double
        Dim m_blnEditando As Boolean = True

        ' The fixed total wins when it is positive; otherwise the percentage total is used.
        ' Example: fixed total 0 and percentage total 150,000 gives 150000.
        If f_Val(Me.txtTotalValorAuxilio.Text) > 0 Then
            dblValorAuxilio = f_Val(Me.txtTotalValorAuxilio.Text)
        ElseIf f_Val(Me.txtTotalPorcentajeAuxilio.Text) > 0 Then
            dblValorAuxilio = f_Val(Me.txtTotalPorcentajeAuxilio.Text)
        End If

        Select Case g_blnEditando
            Case False
                ' A new record is refused if the same allowance, period (txtPeriodo.Tag) and
                ' person code already exist. Exit Function returns False, so the dialog stays
                ' open.
                If f_blnEncontrado("nom_novedad_auxilio", "ide_auxilio = '" & ItemData(Me.cboAuxilio, Me.cboAuxilio.SelectedIndex) & "' AND " & "ide_periodo ='" & Me.txtPeriodo.Tag & "' AND " & "cod_tercero ='" & Replace(Me.txtCodigo.Text, "'", "''") & "'", "ide_auxilio, ide_periodo, cod_tercero", g_strConexion) = True Then
                    MsgBox("El auxilio ya se asiganó a la persona seleccionada.", MsgBoxStyle.Information, g_strApp)
                    Exit Function
                Else
                    ' The transaction is opened only after the duplicate check passes, so a
                    ' refused save leaves no transaction pending.
                    g_Tran = cn.BeginTransaction()
                    ' The new id comes from f_strMaximoMas1 on the same table and column. Str
                    ' writes the amount with a period as decimal separator whatever the culture,
                    ' and with a leading space for positive numbers.
                    f_intSQL("INSERT INTO nom_novedad_auxilio(" _
                                    & "ide_novedad_auxilio" _
                                    & ", ide_auxilio" _
                                    & ", ide_periodo" _
                                    & ", cod_tercero" _
                                    & ", val_novedad_auxilio" _
                                    & ", cod_cuenta_presupuesto" _
                                    & ", nom_cuenta_presupuesto" _
                                    & ", cod_cuenta_debito_causacion" _
                                    & ", nom_cuenta_debito_causacion" _
                                    & ", cod_cuenta_credito_causacion" _
                                    & ", nom_cuenta_credito_causacion" _
                                    & ") VALUES('" _
                                    & f_strMaximoMas1("nom_novedad_auxilio", "ide_novedad_auxilio", g_strConexion) & "','" _
                                    & ItemData(Me.cboAuxilio, Me.cboAuxilio.SelectedIndex) & "','" _
                                    & Me.txtPeriodo.Tag & "','" _
                                    & Replace(Me.txtCodigo.Text, "'", "''") & "','" _
                                    & Str(dblValorAuxilio) & "','" _
                                    & Replace(m_strCodigoCuentaPresupuesto, "'", "''") & "','" _
                                    & Replace(m_strNombreCuentaPresupuesto, "'", "''") & "','" _
                                    & Replace(m_strCodigoCuentaDebitoCausacion, "'", "''") & "','" _
                                    & Replace(m_strNombreCuentaDebitoCausacion, "'", "''") & "','" _
                                    & Replace(m_strCodigoCuentaCreditoCausacion, "'", "''") & "','" _
                                    & Replace(m_strNombreCuentaCreditoCausacion, "'", "''") & "')", cn, g_Tran)
                End If
            Case True
                ' In edit mode the record being edited is left out of the duplicate check, so
                ' saving it unchanged does not flag itself. Its id is read from the current row of
                ' the frmNovedadAuxilio grid.
                If f_blnEncontrado("nom_novedad_auxilio", "ide_auxilio = '" & ItemData(Me.cboAuxilio, Me.cboAuxilio.SelectedIndex) & "' AND " & "ide_periodo ='" & Me.txtPeriodo.Tag & "' AND " & "cod_tercero ='" & Replace(Me.txtCodigo.Text, "'", "''") & "' AND " & "ide_novedad_auxilio <> '" & frmNovedadAuxilio.dgvNovedadAuxilio.Rows(frmNovedadAuxilio.dgvNovedadAuxilio.CurrentRow.Index).Cells("ide_novedad_auxilio").Value & "'", "ide_auxilio, ide_periodo, cod_tercero", g_strConexion) = True Then
                    MsgBox("El auxilio ya se asiganó a la persona seleccionada.", MsgBoxStyle.Information, g_strApp)
                    Exit Function
                End If
                g_Tran = cn.BeginTransaction()
                ' Rewrites every field of the record, matched by that same grid id.
                f_intSQL("UPDATE nom_novedad_auxilio SET ide_periodo ='" & Me.txtPeriodo.Tag & "', " _
                                & "ide_auxilio ='" & ItemData(Me.cboAuxilio, Me.cboAuxilio.SelectedIndex) & "', " _
                                & "cod_tercero ='" & Replace(Me.txtCodigo.Text, "'", "''") & "', " _
                                & "val_novedad_auxilio ='" & Str(dblValorAuxilio) & "', " _
                                & "cod_cuenta_presupuesto ='" & Replace(m_strCodigoCuentaPresupuesto, "'", "''") & "', " _
                                & "nom_cuenta_presupuesto ='" & Replace(m_strNombreCuentaPresupuesto, "'", "''") & "', " _
                                & "cod_cuenta_debito_causacion ='" & Replace(m_strCodigoCuentaDebitoCausacion, "'", "''") & "', " _
                                & "nom_cuenta_debito_causacion ='" & Replace(m_strNombreCuentaDebitoCausacion, "'", "''") & "', " _
                                & "cod_cuenta_credito_causacion ='" & Replace(m_strCodigoCuentaCreditoCausacion, "'", "''") & "', " _
                                & "nom_cuenta_credito_causacion ='" & Replace(m_strNombreCuentaCreditoCausacion, "'", "''") & "' " _
                                & "WHERE ide_novedad_auxilio ='" & frmNovedadAuxilio.dgvNovedadAuxilio.Rows(frmNovedadAuxilio.dgvNovedadAuxilio.CurrentRow.Index).Cells("ide_novedad_auxilio").Value & "'", cn, g_Tran)
        End Select

        'Confirmar la transacción.
        g_Tran.Commit()
        ' Commit comes before Close, and Close leads to FormClosed and Dispose.
        Me.Close()
        Return True
    End Function

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        'Cerrar el formulario.
        Me.Close()
    End Sub

    Private Sub cboAuxilio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAuxilio.SelectedIndexChanged
        On Error GoTo HayError

        ' The four amount boxes are reset first so totals from an earlier allowance never carry
        ' over. When SelectedIndex is set to -1 below, this handler runs again and only does this
        ' reset.
        Me.txtTotalValorAuxilio.Text = "0"
        Me.txtTotalPorcentajeAuxilio.Text = "0"
        Me.txtValorAuxilio.Text = "0"
        Me.txtPorcentajeAuxilio.Text = "0"

        'Actualizar el valor del auxilio.
        If Me.cboAuxilio.SelectedIndex <> -1 Then
            Dim objDatos As DataTable = f_dtDataTable("SELECT * FROM nom_auxilio WHERE ide_auxilio ='" & ItemData(Me.cboAuxilio, Me.cboAuxilio.SelectedIndex) & "'", g_strConexion)
            If objDatos.Rows.Count > 0 Then
                m_strCodigoCuentaPresupuesto = objDatos.Rows(0)("cod_cuenta_presupuesto")
                m_strNombreCuentaPresupuesto = objDatos.Rows(0)("nom_cuenta_presupuesto")
                m_strCodigoCuentaDebitoCausacion = objDatos.Rows(0)("cod_cuenta_debito_causacion")
                m_strNombreCuentaDebitoCausacion = objDatos.Rows(0)("nom_cuenta_debito_causacion")
                m_strCodigoCuentaCreditoCausacion = objDatos.Rows(0)("cod_cuenta_credito_causacion")
                m_strNombreCuentaCreditoCausacion = objDatos.Rows(0)("nom_cuenta_credito_causacion")

                ' An allowance applies only up to the salary in sal_hasta. Example: salary
                ' 2,000,000 with sal_hasta 1,800,000 shows the message and clears the selection.
                If f_Val(Me.txtSalario.Text) > objDatos.Rows(0)("sal_hasta") Then
                    MsgBox("El auxilio no puede ser asignado a la persona seleccionada, porque el auxilio no aplica para este salario.", MsgBoxStyle.Information, g_strApp)
                    Me.cboAuxilio.SelectedIndex = -1
                    Me.cboAuxilio.Focus()
                Else
                    Me.txtValorAuxilio.Text = Format(objDatos.Rows(0)("val_auxilio"), "N0")
                    Me.txtPorcentajeAuxilio.Text = Format(objDatos.Rows(0)("por_auxilio"), "N2")

                    ' cod_depende picks the calculation. "1" copies the fixed val_auxilio into the
                    ' fixed total. "2" and "3" take por_auxilio percent of the salary or the
                    ' hourly value into the percentage total. Example for "2": 10 percent of
                    ' 1,500,000 gives 150,000.
                    If objDatos.Rows(0)("cod_depende") = "1" Then    'Valor

                        Me.txtTotalValorAuxilio.Text = Format(objDatos.Rows(0)("val_auxilio"), "N0")

                    ElseIf objDatos.Rows(0)("cod_depende") = "2" Then   'Salario.

                        Me.txtTotalPorcentajeAuxilio.Text = Format((f_Val(Me.txtPorcentajeAuxilio.Text) / 100) * f_Val(Me.txtSalario.Text), "N0")

                    ElseIf objDatos.Rows(0)("cod_depende") = "3" Then   'Valor hora.

                        Me.txtTotalPorcentajeAuxilio.Text = Format((f_Val(Me.txtPorcentajeAuxilio.Text) / 100) * f_Val(Me.txtValorHora.Text), "N0")

                    End If
                End If
            End If
            ' dtCerrar is called on every path that got a table, found or not.
            dtCerrar(objDatos)
        End If

        Exit Sub

HayError:
        f_blnError("")
    End Sub

    Private Sub txtIdentificacion_Leave(sender As Object, e As System.EventArgs) Handles txtIdentificacion.Leave
        'Cargar datos del personal.
        On Error GoTo HayError
        ' Loads the salary of the person in txtCodigo for year g_intAño. Only exactly one row is
        ' used; no row or several rows set both values to 0. The allowance totals already shown
        ' are not recomputed here.
        Dim objDatos As DataTable = f_dtDataTable("SELECT * FROM nom_salario_tercero WHERE cod_tercero ='" & Replace(Me.txtCodigo.Text, "'", "''") & "' AND año_salario = " & g_intAño, g_strConexion)
        If objDatos.Rows.Count = 1 Then
            Me.txtSalario.Text = Format(f_Val(objDatos.Rows(0)("val_salario")), "N0")
            Me.txtValorHora.Text = Format(f_Val(objDatos.Rows(0)("val_hora_salario")), "N0")
        Else
            Me.txtSalario.Text = "0"
            Me.txtValorHora.Text = "0"
        End If
        dtCerrar(objDatos)

        ' Moves focus to the allowance list, so choosing an allowance comes after the salary is
        ' known.
        Me.cboAuxilio.Focus()
        Exit Sub

HayError:
        f_blnError("")
    End Sub

    Private Sub txtIdentificacion_TextChanged(sender As Object, e As System.EventArgs) Handles txtIdentificacion.TextChanged
        On Error GoTo HayError
        ' Runs on every change of the text. It matches the identification only against people with
        ' car_actual 'S', est_tercero 1 or 2, and the selected section.
        Dim objDatos As DataTable = f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE num_identificacion ='" & Replace(Me.txtIdentificacion.Text, "'", "''") & "' AND car_actual ='S' AND (est_tercero ='1' OR est_tercero ='2') AND ide_seccion ='" & ItemData(Me.cboSeccion) & "'", g_strConexion)
        ' Exactly one match fills name and code. Otherwise both are cleared, so
        ' f_blnDatosCorrectos refuses to save without a person.
        If objDatos.Rows.Count = 1 Then
            Me.txtPersonal.Text = objDatos.Rows(0)("nom_ter")
            Me.txtCodigo.Text = objDatos.Rows(0)("cod_ter")
        Else
            Me.txtPersonal.Text = ""
            Me.txtCodigo.Text = ""
        End If
        dtCerrar(objDatos)
        Exit Sub

HayError:
        f_blnError("")
    End Sub

    'Procedimiento para seleccionar el personal.
    Private Sub btnSeleccionarPersonal_Click(sender As Object, e As System.EventArgs) Handles btnSeleccionarPersonal.Click
        ' g_strEnviar and frmSelTercero.Tag pass a marker string and the section id to the
        ' selection dialog. After the dialog closes, salary and hourly value are reloaded.
        g_strEnviar = UCase("Codigo Tercero Novedad Auxilio")
        frmSelTercero.Tag = ItemData(Me.cboSeccion)
        frmSelTercero.ShowDialog()
        txtIdentificacion_Leave(Nothing, Nothing)
        Me.cboAuxilio.Focus()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        'Seleccionar el periodo de pago de la sección.
        If Me.cboSeccion.SelectedIndex <> -1 Then
            ' Only periods with per_cerrado 'N' are read, and only the first row is used. Its
            ' ide_periodo goes into txtPeriodo.Tag, which the save and the duplicate check use.
            Dim objDatos As DataTable = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(Me.cboSeccion) & "' AND per_cerrado ='N'", g_strConexion)
            If objDatos.Rows.Count > 0 Then
                Me.txtPeriodo.Text = "Desde: " & Format(objDatos.Rows(0)("per_desde"), "dd-MMM-yyyy") & "  Hasta: " & Format(objDatos.Rows(0)("per_hasta"), "dd-MMM-yyyy") & "  ---> " & objDatos.Rows(0)("mes_periodo")
                Me.txtPeriodo.Tag = objDatos.Rows(0)("ide_periodo")
                Me.txtIdentificacion.Focus()
            Else
                ' With no open period, only the text is cleared and Tag keeps its earlier value.
                ' The empty text still stops the save in f_blnDatosCorrectos.
                Me.txtPeriodo.Text = ""
            End If
        End If

        ' Changing the section clears the identification. When the text actually changes, its
        ' TextChanged lookup runs again for the new section, so the person must be chosen again.
        Me.txtIdentificacion.Text = ""
    End Sub
End Class
