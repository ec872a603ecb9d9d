''' <summary>
''' Registers or edits a payroll discount for one employee in the open pay period of a chosen
''' payroll section. The constructor fills the discount, basis and section combos. Picking a section
''' loads its open period, and typing an identification resolves the employee. Leaving the
''' identification box loads salary figures, and picking a discount caches its expense accounts in
''' the form's fields. The basis combo decides whether the flat value box or the percentage box is
''' used, and leaving either box recomputes the totals. On accept, input is validated, then either
''' an UPDATE (when g_blnEditando is set) or a duplicate-checked INSERT runs inside g_Tran, which is
''' committed before the form closes.
''' </summary>
Public Class frmNovedadDescuentoRegistro
    Dim m_strSQL As String
    ''' <summary>
    ''' The expense account codes and names of the selected discount. They are filled by
    ''' cboDescuento_SelectedIndexChanged and written only by the INSERT branch; the UPDATE leaves
    ''' the stored accounts unchanged.
    ''' </summary>
    Dim m_strCodigoCuentaEgreso As String
    Dim m_strNombreCuentaEgreso As String
    Dim m_strCodigoCuentaEgresoniif As String
    Dim m_strNombreCuentaEgresoniif As String

    ''' <summary>
    ''' Converts any value to text and doubles each single quote so it can sit inside the quoted SQL
    ''' literals built below. Example: O'Neil becomes O''Neil.
    ''' </summary>
    Private Function f_strLiteral(ByVal valor As Object) As String
        Return Replace(CStr(valor & ""), "'", "''")
    End Function

    ''' <summary>
    ''' Adds every section, ordered by name, with its id as item data, then selects the first one.
    ''' That selection fires cboSeccion_SelectedIndexChanged, which loads the open period. With no
    ''' rows, setting index 0 raises an error and control jumps to the label.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo Err_cboSeccion_Change
        Dim CC As DataTable
        Dim intPos As Integer
        CC = f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
        For intPos = 0 To CC.Rows.Count() - 1
            cboSeccion.Items.Add(New ItemData(CC.Rows(intPos).Item("nom_seccion"), CC.Rows(intPos).Item("ide_seccion")))
        Next
        cboSeccion.SelectedIndex = 0
' The label is also reached on the normal path, so f_blnError("") runs on every exit.
Err_cboSeccion_Change:
        f_blnError("")
    End Sub



    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        LlenarObjeto("nom_descuento", "distinct nom_descuento", "ide_descuento", "año_descuento ='" & g_intAño & "'", "nom_descuento", cboDescuento, g_strConexion, -1)
        ' The discount list is limited to discounts of the year in g_intAño. Sections are loaded
        ' last because selecting one moves focus and clears the identification.
        LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
        Llenar_Seccion()

    End Sub

    ''' <summary>
    ''' In edit mode, every activation reloads the salary and hourly value, so recomputed percentage
    ''' totals use current figures.
    ''' </summary>
    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If g_blnEditando Then
            txtIdentificacion_Leave(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmNovedadDescuentoRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resume Next lets the form open even if an image cannot be assigned; GoTo 0 then restores
        ' normal error raising.
        On Error Resume Next

        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first failure, which shows a message and focuses a
    ''' control. The result stays False unless every check passes.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", vbInformation, g_strApp)
            cboSeccion.Focus()
        ElseIf txtPeriodo.Text = "" Then
            MsgBox("No existe un periodo de pago para asignar la novedad.", vbInformation, g_strApp)
            cboSeccion.Focus()
        ElseIf txtPersonal.Text = "" Then
            MsgBox("Debe seleccionar el personal para asignar el auxilio.", vbInformation, g_strApp)
            txtPersonal.Focus()
        ElseIf cboDescuento.Text = "" Then
            MsgBox("Debe seleccionar el tipo de auxilio.", vbInformation, g_strApp)
            cboDescuento.Focus()
        ElseIf f_Val(txtTotalValorDescuento.Text) = "0" And f_Val(txtTotalPorcentajeDescuento.Text) = "0" Then
            MsgBox("No se puede asignar el descuento sin valor.", vbInformation, g_strApp)
            cboDescuento.Focus()
        Else
            f_blnDatosCorrectos = True
        End If
    End Function

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then
                Exit Sub
            Else
                ' The handler is armed only after confirmation. The label below is also reached
                ' after a successful save, and g_Tran goes to DeshacerTransaccion only when
                ' f_blnError reports an error.
                On Error GoTo Err_
                If Guardar_Novedad_Descuento() Then
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
Err_:
                If f_blnError("") Then
                    DeshacerTransaccion(g_Tran)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the value total when it is positive, otherwise the percentage total. For a percentage
    ''' basis, the percentage total is the computed amount, not the percent. Str writes the number
    ''' with a period as the decimal separator whatever the culture, e.g. 150000.5.
    ''' </summary>
    Private Function Guardar_Novedad_Descuento() As Boolean
        Dim dblValor As Double

        If f_Val(txtTotalValorDescuento.Text) > 0 Then
            dblValor = f_Val(txtTotalValorDescuento.Text)
        ElseIf f_Val(txtTotalPorcentajeDescuento.Text) > 0 Then
            dblValor = f_Val(txtTotalPorcentajeDescuento.Text)
        End If

        Select Case g_blnEditando
            Case True
                ' The row to update is identified by the current row of frmNovedadDescuento's
                ' grid, so that grid must have a current row. The account fields are not touched
                ' here.
                g_Tran = cn.BeginTransaction
                SqlS.f_intSQL("UPDATE nom_novedad_descuento SET ide_periodo ='" & f_strLiteral(txtPeriodo.Tag) & "', " & _
                            "ide_descuento ='" & f_strLiteral(ItemData(cboDescuento, cboDescuento.SelectedIndex)) & "', " & _
                            "cod_tercero ='" & f_strLiteral(txtCodigo.Text) & "', " & _
                            "val_novedad_descuento ='" & Str(dblValor) & "', " & _
                            "cod_depende ='" & f_strLiteral(ItemData(cboDepende, cboDepende.SelectedIndex)) & "' " & _
                            "WHERE ide_novedad_descuento ='" & f_strLiteral(frmNovedadDescuento.dgvNovedadDescuento.Rows(frmNovedadDescuento.dgvNovedadDescuento.CurrentRow.Index).Cells("ide_novedad_descuento").Value) & "'", cn, g_Tran)
            Case Else
                ' Refuses a second discount of the same type for the same employee and period. It
                ' returns False before any transaction is opened.
                If f_blnEncontrado("nom_novedad_descuento", "ide_descuento = '" & f_strLiteral(ItemData(cboDescuento, cboDescuento.SelectedIndex)) & "' AND ide_periodo ='" & f_strLiteral(txtPeriodo.Tag) & "' AND " & _
                                  "cod_tercero ='" & f_strLiteral(txtCodigo.Text) & "'", "ide_descuento, ide_periodo, cod_tercero", g_strConexion) Then
                    MsgBox("El descuento ya se asiganó a la persona seleccionada.", vbInformation, g_strApp)
                    Exit Function
                Else
                    g_Tran = cn.BeginTransaction
                    ' The new id is obtained from SqlS.f_strMaximoMas1 before the insert runs on
                    ' the same transaction.
                    SqlS.f_intSQL("INSERT INTO nom_novedad_descuento (ide_novedad_descuento, ide_descuento, ide_periodo, cod_tercero, val_novedad_descuento, cod_cuenta_egreso, nom_cuenta_egreso, cod_cuenta_egreso_niif, nom_cuenta_egreso_niif, " & _
                               "cod_depende) " & _
                               "VALUES('" & f_strLiteral(SqlS.f_strMaximoMas1("nom_novedad_descuento", "ide_novedad_descuento", g_strConexion)) & "','" & f_strLiteral(ItemData(cboDescuento, cboDescuento.SelectedIndex)) & "','" & f_strLiteral(txtPeriodo.Tag) & "','" & f_strLiteral(txtCodigo.Text) & "','" & Str(dblValor) & "','" & f_strLiteral(m_strCodigoCuentaEgreso) & "','" & f_strLiteral(m_strNombreCuentaEgreso) & "','" & f_strLiteral(m_strCodigoCuentaEgresoniif) & "','" & f_strLiteral(m_strNombreCuentaEgresoniif) & "','" & f_strLiteral(ItemData(cboDepende, cboDepende.SelectedIndex)) & "')", cn, g_Tran)
                End If
        End Select

        ' Close raises FormClosed, which disposes the form; the True result is what lets the
        ' caller set DialogResult.
        g_Tran.Commit()
        Close()

        Guardar_Novedad_Descuento = True
    End Function

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    Private Sub cboDescuento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDescuento.SelectedIndexChanged
        On Error GoTo Err_
        Dim dtDes As DataTable

        ' All four amounts are zeroed on any change, including a cleared selection. This stops a
        ' previous discount's figures from being saved with a new one.
        txtTotalValorDescuento.Text = "0" : txtTotalPorcentajeDescuento.Text = "0" : txtValorDescuento.Text = "0" : txtPorcentajeDescuento.Text = "0"

        If cboDescuento.SelectedIndex = -1 Then Exit Sub
        dtDes = f_dtDataTable("SELECT * FROM nom_descuento WHERE ide_descuento ='" & f_strLiteral(ItemData(cboDescuento, cboDescuento.SelectedIndex)) & "'", g_strConexion)

        ' With no matching row, the account fields keep the values of the previously selected
        ' discount.
        If dtDes.Rows.Count > 0 Then
            m_strCodigoCuentaEgreso = dtDes.Rows(0)!cod_cuenta_egreso
            m_strNombreCuentaEgreso = dtDes.Rows(0)!nom_cuenta_egreso
            m_strCodigoCuentaEgresoniif = dtDes.Rows(0)!cod_cuenta_egreso_niif
            m_strNombreCuentaEgresoniif = dtDes.Rows(0)!nom_cuenta_egreso_niif
        End If
        dtCerrar(dtDes)
Err_:
        f_blnError("")

    End Sub

    Private Sub txtIdentificacion_Leave(sender As Object, e As EventArgs) Handles txtIdentificacion.Leave
        On Error GoTo Err_
        Dim dtSal As DataTable

        ' Requires exactly one salary row for the employee code and year; otherwise both figures
        ' become 0. Example: a salary of 1,500,000 with 20 days worked gives 1,500,000 / 30 * 20 =
        ' 1,000,000.
        dtSal = f_dtDataTable("SELECT * FROM nom_salario_tercero WHERE cod_tercero ='" & f_strLiteral(txtCodigo.Text) & "' AND año_salario = " & g_intAño, g_strConexion)
        If dtSal.Rows.Count = 1 Then
            txtSalario.Text = Format(f_Val((dtSal.Rows(0)!val_salario / 30) * dtSal.Rows(0)!dia_trabajados), "N0")
            txtValorHora.Text = Format(f_Val(dtSal.Rows(0)!val_hora_salario), "N0")
        Else
            txtSalario.Text = "0" : txtValorHora.Text = "0"
        End If
        dtCerrar(dtSal)
        cboDescuento.Focus()
Err_:
        f_blnError("")
    End Sub


    Private Sub txtIdentificacion_TextChanged(sender As Object, e As EventArgs) Handles txtIdentificacion.TextChanged
        On Error GoTo Err_
        Dim dtPer As DataTable
        ' Runs on every keystroke. It fills name and code only when exactly one employee matches:
        ' current position, status 1 or 2, the current year and the selected section. Otherwise
        ' both are cleared, so validation fails.
        dtPer = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE num_identificacion ='" & Replace(txtIdentificacion.Text, "'", "''") & "' AND car_actual ='S' AND (est_tercero ='1' OR est_tercero ='2') AND año_salario ='" & g_intAño & "' AND ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)

        If dtPer.Rows.Count = 1 Then
            txtPersonal.Text = dtPer.Rows(0)!nom_ter
            txtCodigo.Text = dtPer.Rows(0)!cod_ter
        Else
            txtPersonal.Text = "" : txtCodigo.Text = ""
        End If
        dtCerrar(dtPer)
Err_:
        f_blnError("")
    End Sub

    Private Sub btnSeleccionarPersonal_Click(sender As Object, e As EventArgs) Handles btnSeleccionarPersonal.Click
        ' Hands the selection form a key in g_strEnviar and the section id in its Tag. After the
        ' modal dialog closes, it reloads salary figures for whatever txtCodigo now holds.
        g_strEnviar = UCase("Codigo Tercero Novedad Descuento")
        frmSelTercero.Tag = ItemData(cboSeccion)
        frmSelTercero.ShowDialog()
        txtIdentificacion_Leave(Nothing, Nothing)
        cboDescuento.Focus()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        If cboSeccion.SelectedIndex <> -1 Then
            Dim dtPeriodo As DataTable
            ' Only the first open period (per_cerrado 'N') is used. Its id goes to txtPeriodo.Tag,
            ' which the save reads. When none exists, the Tag keeps any earlier id, but the empty
            ' text fails validation.
            dtPeriodo = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND per_cerrado ='N'", g_strConexion)
            If dtPeriodo.Rows.Count > 0 Then
                txtPeriodo.Text = "Desde: " & Format(dtPeriodo.Rows(0)!per_desde, "dd-MMM-yyyy") & "  Hasta: " & Format(dtPeriodo.Rows(0)!per_hasta, "dd-MMM-yyyy") & "  ---> " & dtPeriodo.Rows(0)!mes_periodo
                txtPeriodo.Tag = dtPeriodo.Rows(0)!ide_periodo
                txtIdentificacion.Focus()
            Else
                txtPeriodo.Text = ""
            End If
        End If
        ' The identification is cleared on every change so that the employee is resolved again
        ' against the new section.
        txtIdentificacion.Text = ""
    End Sub

    Private Sub cboDepende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepende.SelectedIndexChanged
        ' Item data "1" is a flat value; any other basis uses a percentage. The total of the
        ' unused kind is zeroed, and ActDes gets True for the box that applies and False for the
        ' other.
        Select Case ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1" 'Valor
                txtTotalPorcentajeDescuento.Text = "0"
                ActDes(txtPorcentajeDescuento, False, Nothing, "Vacio", "Vacio")
                ActDes(txtValorDescuento, True, Nothing, "Vacio", "Vacio")
                txtValorDescuento.Focus()
            Case Else 'Porcentaje
                txtTotalValorDescuento.Text = "0"
                ActDes(txtPorcentajeDescuento, True, Nothing, "Vacio", "Vacio")
                ActDes(txtValorDescuento, False, Nothing, "Vacio", "Vacio")
                txtPorcentajeDescuento.Focus()
        End Select

    End Sub

    Private Sub txtPorcentajeDescuento_Leave(sender As Object, e As EventArgs) Handles txtPorcentajeDescuento.Leave
        ' Both Leave handlers share these three cases, so leaving either box recomputes the total
        ' for the current basis. Any other basis leaves the totals as they are.
        Select Case ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1" 'VALOR
                txtTotalValorDescuento.Text = Format(f_Val(txtValorDescuento.Text), "N0") : txtValorDescuento.Text = Format(f_Val(txtValorDescuento.Text), "N0")
            Case "2" 'SALARIO 
                ' The total is computed from the percentage as typed, and the box keeps its
                ' fraction, so a later recomputation uses the same percentage. Example: 10 percent
                ' of a salary of 1,500,000 gives 150,000.
                txtTotalPorcentajeDescuento.Text = Format(f_Val(txtPorcentajeDescuento.Text) / 100 * f_Val(txtSalario.Text), "N0") : txtPorcentajeDescuento.Text = Format(f_Val(txtPorcentajeDescuento.Text), "G")
            Case "3" 'VALOR HORA
                ' Example: 5 percent of an hourly value of 8,000 gives a total of 400.
                txtTotalPorcentajeDescuento.Text = Format(f_Val(txtPorcentajeDescuento.Text) / 100 * f_Val(txtValorHora.Text), "N0") : txtPorcentajeDescuento.Text = Format(f_Val(txtPorcentajeDescuento.Text), "G")
        End Select
    End Sub
    Private Sub txtValorDescuento_Leave(sender As Object, e As EventArgs) Handles txtValorDescuento.Leave
        Select Case ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1" 'VALOR
                ' A flat value is copied to its total unchanged, both shown without decimals, e.g.
                ' 25000 becomes 25,000.
                txtTotalValorDescuento.Text = Format(f_Val(txtValorDescuento.Text), "N0") : txtValorDescuento.Text = Format(f_Val(txtValorDescuento.Text), "N0")
            Case "2" 'SALARIO 
                txtTotalPorcentajeDescuento.Text = Format(f_Val(txtPorcentajeDescuento.Text) / 100 * f_Val(txtSalario.Text), "N0") : txtPorcentajeDescuento.Text = Format(f_Val(txtPorcentajeDescuento.Text), "G")
            Case "3" 'VALOR HORA
                txtTotalPorcentajeDescuento.Text = Format(f_Val(txtPorcentajeDescuento.Text) / 100 * f_Val(txtValorHora.Text), "N0") : txtPorcentajeDescuento.Text = Format(f_Val(txtPorcentajeDescuento.Text), "G")
        End Select
    End Sub
End Class
