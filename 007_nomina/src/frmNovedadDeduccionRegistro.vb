''' <summary>
''' Registers or edits a deduction for one person in the open pay period of a payroll section. When
''' the form is built it fills the deduction list for year g_intAño and the section list; selecting
''' a section loads its open period into txtPeriodo, whose Tag keeps the period id. Typing or
''' picking an identification finds the person and adds up the period's earnings into txtTotal.
''' Choosing a deduction then stores its expense accounts in the m_str fields and works out the
''' deduction total from its value or percentage. Saving checks for a duplicate, then inserts, or
''' updates when g_blnEditando is set, inside the shared transaction g_Tran, commits and closes.
''' </summary>
Public Class frmNovedadDeduccionRegistro
    Private m_strSQL As String
    Private m_strCodigoCuentaEgreso As String
    Private m_strNombreCuentaEgreso As String
    Private m_strCodigoCuentaEgresoniif As String
    Private m_strNombreCuentaEgresoniif As String
    '
    Public Sub New()
        '
        ' Llamada necesaria para el diseñador.
        '
        InitializeComponent()
        '
        ' Agregar cualquier inicialización después de la llamada a InitializeComponent().
        '
        Call LlenarObjeto("nom_deduccion", "distinct nom_deduccion", "ide_deduccion", "año_deduccion ='" & g_intAño & "'", "nom_deduccion", cboDeduccion, g_strConexion, -1)
        ' Sections are loaded after the deductions; setting the first section as selected raises
        ' cboSeccion_SelectedIndexChanged, which loads that section's open period.
        Call Llenar_Seccion()
    End Sub

    Private Function f_strTextoSQL(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    Private Sub Llenar_Seccion()
        Dim dtsSeccion As DataTable
        Dim introw As Integer
        '
        On Error GoTo error1
        '
        dtsSeccion = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)
        '
        For introw = 0 To dtsSeccion.Rows.Count - 1
            ' Each item keeps the section name as text and ide_seccion as its id, which
            ' ItemData(cboSeccion) reads back for the person and period queries.
            cboSeccion.Items.Add(New ItemData(dtsSeccion.Rows(introw)("nom_seccion"), dtsSeccion.Rows(introw)("ide_seccion")))
        Next
        '
        cboSeccion.SelectedIndex = 0
        '
error1:
        If f_blnError("") Then

        End If
    End Sub

    ''' <summary>
    ''' When an existing entry is being edited, the earnings fields are rebuilt for the person
    ''' whenever the form is activated, so percentage deductions have a total to work from.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If g_blnEditando Then
            Call txtIdentificacion_Leave(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmNovedadDeduccionRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing button image does not stop the form from opening.
        On Error Resume Next
        With Me
            .btnCancelar.Image = My.Resources.Recursos.cancelar16
            .btnAceptar.Image = My.Resources.Recursos.guardar16
        End With
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Checks run in order and only the first failing one shows its message and moves focus; the
    ''' function returns True only when none fails, otherwise the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        With Me
            If .cboSeccion.Text = "" Then
                MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
                .cboSeccion.Focus()
            ElseIf .txtPeriodo.Text = "" Then
                MsgBox("No existe un periodo de pago para asignar la novedad.", MsgBoxStyle.Information, g_strApp)
                .cboSeccion.Focus()
            ElseIf .txtPersonal.Text = "" Then
                MsgBox("Debe seleccionar el personal para asignar la deducción.", MsgBoxStyle.Information, g_strApp)
                .txtPersonal.Focus()
            ElseIf .cboDeduccion.Text = "" Then
                MsgBox("Debe seleccionar el tipo de deducción.", MsgBoxStyle.Information, g_strApp)
                .cboDeduccion.Focus()
            ElseIf f_Val(.txtTotalValorDeduccion.Text) = "0" And f_Val(.txtTotalPorcentajeDeduccion.Text) = "0" Then
                ' Reached only when both the fixed total and the percentage total read as zero,
                ' which also happens when the deduction's cod_depende matched none of the handled
                ' cases.
                MsgBox("No se puede asignar la deducción sin valor.", MsgBoxStyle.Information, g_strApp)
                .cboDeduccion.Focus()
            Else
                Return True
            End If
        End With
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            ' Any answer other than No continues with the save.
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) <> MsgBoxResult.No Then
                ' An error raised while saving jumps to error1, where the transaction in g_Tran is
                ' rolled back.
                On Error GoTo error1
                If Guardar_Novedad_Deduccion() Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
error1:
                If f_blnError("") Then
                    DeshacerTransaccion(g_Tran)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only after a commit; a duplicate ends it early with False before any
    ''' transaction is opened.
    ''' </summary>
    Private Function Guardar_Novedad_Deduccion() As Boolean
        Dim dblValorTotal As Double
        Dim blnIniciando As Boolean = True
        '
        If f_Val(txtTotalValorDeduccion.Text) > 0 Then
            ' The fixed value wins over the percentage total when both are positive, and if
            ' neither is positive dblValorTotal stays 0.
            dblValorTotal = f_Val(txtTotalValorDeduccion.Text)
        ElseIf f_Val(txtTotalPorcentajeDeduccion.Text) > 0 Then
            dblValorTotal = f_Val(txtTotalPorcentajeDeduccion.Text)
        End If
        ' The editing flag is matched against blnIniciando, which is True, so the first case is
        ' the update of an existing row and Case Else is the insert.
        Select Case g_blnEditando
            Case blnIniciando
               ' The duplicate check for an edit leaves out the row being edited, whose id comes
               ' from the current row of the grid on frmNovedadDeduccion.
               If f_blnEncontrado("nom_novedad_deduccion", "ide_deduccion = '" & f_strTextoSQL(ItemData(cboDeduccion, cboDeduccion.SelectedIndex)) & "' AND ide_periodo ='" & f_strTextoSQL(txtPeriodo.Tag) & "' AND " _
                               & "cod_tercero ='" & f_strTextoSQL(txtCodigo.Text) & "' AND ide_novedad_deduccion <> '" & f_strTextoSQL(frmNovedadDeduccion.dgvNovedadDeduccion.Rows(frmNovedadDeduccion.dgvNovedadDeduccion.CurrentRow.Index).Cells("ide_novedad_deduccion").Value) & "'", "ide_deduccion, ide_periodo, cod_tercero", g_strConexion) Then
                  MsgBox("La deducción ya se asiganó a la persona seleccionada.", MsgBoxStyle.Information, g_strApp)
                  Exit Function
               End If
               ' The transaction starts only after the duplicate check, so returning early leaves
               ' nothing to roll back.
               g_Tran = cn.BeginTransaction
               'Modificar
               f_intSQL("UPDATE nom_novedad_deduccion SET ide_periodo ='" & f_strTextoSQL(txtPeriodo.Tag) _
                      & "', ide_deduccion ='" & f_strTextoSQL(ItemData(cboDeduccion, cboDeduccion.SelectedIndex)) & "', " _
                      & "cod_tercero ='" & f_strTextoSQL(txtCodigo.Text) & "', val_novedad_deduccion ='" & Str(dblValorTotal) _
                      & "', cod_cuenta_egreso ='" & f_strTextoSQL(m_strCodigoCuentaEgreso) & "', nom_cuenta_egreso ='" & f_strTextoSQL(m_strNombreCuentaEgreso) _
                      & "', cod_cuenta_egreso_niif ='" & f_strTextoSQL(m_strCodigoCuentaEgresoniif) & "', nom_cuenta_egreso_niif ='" & f_strTextoSQL(m_strNombreCuentaEgresoniif) _
                      & "' WHERE ide_novedad_deduccion ='" & f_strTextoSQL(frmNovedadDeduccion.dgvNovedadDeduccion.Rows(frmNovedadDeduccion.dgvNovedadDeduccion.CurrentRow.Index).Cells("ide_novedad_deduccion").Value) _
                      & "'", cn, g_Tran)
            ' A new entry is refused when the same deduction, period and person already exist.
            Case Else
                '
                'Guardar
                If f_blnEncontrado("nom_novedad_deduccion", "ide_deduccion = '" & f_strTextoSQL(ItemData(cboDeduccion, cboDeduccion.SelectedIndex)) & "' AND ide_periodo ='" & f_strTextoSQL(txtPeriodo.Tag) & "' AND " _
                               & "cod_tercero ='" & f_strTextoSQL(txtCodigo.Text) & "'", "ide_deduccion, ide_periodo, cod_tercero", g_strConexion) Then
                  MsgBox("La deducción ya se asiganó a la persona seleccionada.", MsgBoxStyle.Information, g_strApp)
                  Exit Function
               End If
               g_Tran = cn.BeginTransaction
               ' The new id comes from f_strMaximoMas1 on ide_novedad_deduccion; Str writes the
               ' amount with a period as the decimal separator whatever the current culture.
               f_intSQL("INSERT INTO nom_novedad_deduccion (ide_novedad_deduccion, ide_deduccion, ide_periodo, cod_tercero, val_novedad_deduccion, cod_cuenta_egreso,cod_cuenta_egreso_niif, nom_cuenta_egreso_niif, nom_cuenta_egreso) " _
                      & "VALUES('" & f_strTextoSQL(f_strMaximoMas1("nom_novedad_deduccion", "ide_novedad_deduccion", g_strConexion)) & "','" _
                      & f_strTextoSQL(ItemData(cboDeduccion, cboDeduccion.SelectedIndex)) & "','" & f_strTextoSQL(txtPeriodo.Tag) & "','" & f_strTextoSQL(txtCodigo.Text) & "','" _
                      & Str(dblValorTotal) & "','" & f_strTextoSQL(m_strCodigoCuentaEgreso) & "','" & f_strTextoSQL(m_strCodigoCuentaEgresoniif) & "','" & Replace(m_strNombreCuentaEgresoniif, "'", "''") & "','" & Replace(m_strNombreCuentaEgreso, "'", "''") & "')", cn, g_Tran)
        End Select
        ' A single commit serves both the update and the insert path.
        g_Tran.Commit()
        Me.Close()
        Return True
    End Function


    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Also called directly with Nothing arguments after a person is picked, to recompute the total
    ''' against the new earnings.
    ''' </summary>
    Private Sub cboDeduccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDeduccion.SelectedIndexChanged
        Dim dtsDeduccion As DataTable

        On Error GoTo error1
        ' All four amounts are reset first so that nothing from the previous deduction survives;
        ' with no selection they stay at 0.
        txtTotalValorDeduccion.Text = "0"
        txtTotalPorcentajeDeduccion.Text = "0"
        txtValorDeduccion.Text = "0"
        txtPorcentajeDeduccion.Text = "0"

        If cboDeduccion.SelectedIndex = -1 Then
            Exit Sub
        End If

        dtsDeduccion = f_dtDataTable("SELECT * FROM nom_deduccion WHERE ide_deduccion ='" & f_strTextoSQL(ItemData(cboDeduccion, cboDeduccion.SelectedIndex)) & "'", g_strConexion)

        If dtsDeduccion.Rows.Count > 0 Then
            ' The expense account codes and names are kept for the INSERT and the UPDATE.
            m_strCodigoCuentaEgreso = dtsDeduccion.Rows(0)("cod_cuenta_egreso")
            m_strNombreCuentaEgreso = dtsDeduccion.Rows(0)("nom_cuenta_egreso")
            m_strCodigoCuentaEgresoniif = dtsDeduccion.Rows(0)("cod_cuenta_egreso_niif")
            m_strNombreCuentaEgresoniif = dtsDeduccion.Rows(0)("nom_cuenta_egreso_niif")
            ' The unit value is shown without decimals and the percentage with two.
            txtValorDeduccion.Text = Format(dtsDeduccion.Rows(0)("val_deduccion"), "N0")
            txtPorcentajeDeduccion.Text = Format(dtsDeduccion.Rows(0)("por_deduccion"), "N2")
            ' Code 1 uses the fixed value. Code 2 takes the percentage of txtTotal: 10.00 of
            ' 1,500,000 gives 150,000. Code 3 takes it of the hourly value: 5.00 of 10,000 gives
            ' 500.
            If dtsDeduccion.Rows(0)("cod_depende") = "1" Then
                txtTotalValorDeduccion.Text = Format(dtsDeduccion.Rows(0)("val_deduccion"), "N0")
            ElseIf dtsDeduccion.Rows(0)("cod_depende") = "2" Then
                txtTotalPorcentajeDeduccion.Text = Format(((f_Val(txtPorcentajeDeduccion.Text)) / 100) * (f_Val(txtTotal.Text)), "N0")
            ElseIf dtsDeduccion.Rows(0)("cod_depende") = "3" Then
                txtTotalPorcentajeDeduccion.Text = Format(((f_Val(txtPorcentajeDeduccion.Text)) / 100) * (f_Val(txtValorHora.Text)), "N0")
            End If
        End If
        '
        Call dtCerrar(dtsDeduccion)
        Exit Sub
error1:
        If f_blnError("") Then

        End If
    End Sub

    ''' <summary>
    ''' Builds the earnings base for the person in txtCodigo and the period in txtPeriodo.Tag:
    ''' salary plus bonuses plus overtime plus retroactive pay goes into txtTotal; for example
    ''' 1,000,000 + 100,000 + 50,000 + 0 gives 1,150,000.
    ''' </summary>
    Private Sub txtIdentificacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.Leave
        Dim dtsSalario, dtsDatos As DataTable
        Dim dblValor As Double
        Dim dblValorSubTotal As Double = 0
        Dim dblValorTotalHorasExtras As Double = 0
        '
        On Error GoTo error1
        dblValor = 0
        '
        'salario
        dtsSalario = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE cod_ter ='" & f_strTextoSQL(txtCodigo.Text) & "' AND car_actual ='S' AND año_salario = " & g_intAño, g_strConexion)
        ' The salary and hourly value are filled only when exactly one current salary row exists
        ' for the year; otherwise both show 0.
        If dtsSalario.Rows.Count = 1 Then
            txtSalario.Text = Format(f_Val(dtsSalario.Rows(0)("val_salario")), "N0")
            txtValorHora.Text = Format(f_Val(dtsSalario.Rows(0)("val_hora_salario")), "N0")
        Else
            txtSalario.Text = "0"
            txtValorHora.Text = "0"
        End If
        '
        'Sumar valor bonificación del periodo
        dtsDatos = f_dtDataTable("SELECT SUM(val_novedad_bonificacion) AS bonificacion FROM nom_novedad_bonificacion WHERE cod_tercero ='" & f_strTextoSQL(txtCodigo.Text) & "' AND ide_periodo ='" & f_strTextoSQL(txtPeriodo.Tag) & "'", g_strConexion)
        ' A SUM with no matching rows still returns one row holding NULL, which is what reaches
        ' f_dblNulo here and in the sums below.
        If dtsDatos.Rows.Count > 0 Then
            dblValor = 0
            dblValor = f_dblNulo(dtsDatos.Rows(0)("bonificacion"))
            txtBonificacion.Text = Format(dblValor, "N0")
            dblValorSubTotal = Format(f_Val(txtSalario.Text) + dblValor, "N0")
        End If
        '
        'Sumar valor del auxilio de transporte
        dtsDatos = f_dtDataTable("SELECT SUM(val_novedad_auxilio) AS auxilio FROM nom_novedad_auxilio WHERE cod_tercero ='" & f_strTextoSQL(txtCodigo.Text) & "' AND ide_periodo ='" & f_strTextoSQL(txtPeriodo.Tag) & "'", g_strConexion)
        If dtsDatos.Rows.Count > 0 Then
            dblValor = 0
            dblValor = f_dblNulo(dtsDatos.Rows(0)("auxilio"))
        End If
        '
        dtsDatos = f_dtDataTable("SELECT SUM(val_novedad_horasextras) AS horasextras FROM nom_novedad_horasextras WHERE cod_tercero ='" & f_strTextoSQL(txtCodigo.Text) & "' AND ide_periodo ='" & f_strTextoSQL(txtPeriodo.Tag) & "'", g_strConexion)
        If dtsDatos.Rows.Count > 0 Then
            dblValor = 0
            dblValor = f_dblNulo(dtsDatos.Rows(0)("horasextras"))
            ' The overtime sum is added to the salary-plus-bonus subtotal from the bonus step.
            dblValorTotalHorasExtras = Format(f_Val(dblValorSubTotal) + dblValor, "N0")
        End If
        '
        dtsDatos = f_dtDataTable("SELECT SUM(val_novedad_retroactivo) AS retroactivo FROM nom_novedad_retroactivo WHERE cod_tercero ='" & f_strTextoSQL(txtCodigo.Text) & "' AND ide_periodo ='" & f_strTextoSQL(txtPeriodo.Tag) & "'", g_strConexion)
        If dtsDatos.Rows.Count > 0 Then
            dblValor = 0
            dblValor = dblValor + f_dblNulo(dtsDatos.Rows(0)("retroactivo"))
            ' Retroactive pay is added last, giving the total that percentage deductions of code 2
            ' are applied to.
            txtTotal.Text = Format(f_Val(dblValorTotalHorasExtras) + dblValor, "N0")
        End If
        '
        Call dtCerrar(dtsDatos)
        Call dtCerrar(dtsSalario)
        '
        cboDeduccion.Focus()
        Exit Sub
error1:
        If f_blnError("") Then

        End If
    End Sub

    ''' <summary>
    ''' Runs on each keystroke; the person is filled only when exactly one active (status 1 or 2)
    ''' person with a current post and salary for the year matches in the selected section, so a
    ''' partial identification leaves both fields empty.
    ''' </summary>
    Private Sub txtIdentificacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged
        Dim dtsTercero As DataTable
        On Error GoTo error1
        '
        'Ordinarios
        dtsTercero = f_dtDataTable("SELECT * FROM view_nom_tercero_salario " _
                              & "WHERE num_identificacion ='" & Replace(txtIdentificacion.Text, "'", "''") _
                              & "' AND (est_tercero ='1' OR est_tercero ='2') AND car_actual ='S' AND año_salario ='" & g_intAño _
                              & "' AND ide_seccion ='" & f_strTextoSQL(ItemData(cboSeccion)) & "'", g_strConexion)
        If dtsTercero.Rows.Count = 1 Then
            txtPersonal.Text = dtsTercero.Rows(0)("nom_ter")
            txtCodigo.Text = dtsTercero.Rows(0)("cod_ter")
        Else
            txtPersonal.Text = ""
            txtCodigo.Text = ""
        End If
        Call dtCerrar(dtsTercero)

        Exit Sub
error1:
        If f_blnError("") Then
        End If
    End Sub

    Private Sub btnSeleccionarPersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarPersonal.Click
        ' g_strEnviar and the Tag of frmSelTercero pass the request key and the selected section
        ' to the selection dialog.
        g_strEnviar = UCase("Codigo Tercero Novedad Deduccion")
        frmSelTercero.Tag = ItemData(cboSeccion)
        frmSelTercero.ShowDialog()
        ' Earnings are rebuilt before the deduction is recalculated, because the percentage totals
        ' read txtTotal and txtValorHora.
        Call txtIdentificacion_Leave(Nothing, Nothing)
        Call cboDeduccion_SelectedIndexChanged(Nothing, Nothing)
        cboDeduccion.Focus()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dtsPeriodo As DataTable
        If cboSeccion.SelectedIndex <> -1 Then
            ' Only periods not yet closed are read, and the first returned row is the one used.
            dtsPeriodo = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & f_strTextoSQL(ItemData(cboSeccion)) & "' AND per_cerrado ='N'", g_strConexion)
            If dtsPeriodo.Rows.Count > 0 Then
                txtPeriodo.Text = "Desde: " & Format(dtsPeriodo.Rows(0)("per_desde"), "dd-MMM-yyyy") & "  Hasta: " & Format(dtsPeriodo.Rows(0)("per_hasta"), "dd-MMM-yyyy") & "  ---> " & dtsPeriodo.Rows(0)("mes_periodo")
                txtPeriodo.Tag = dtsPeriodo.Rows(0)("ide_periodo")
                txtIdentificacion.Focus()
            Else
                txtPeriodo.Text = ""
            End If
        End If
        ' Clearing the identification raises its TextChanged handler, which empties the person, so
        ' no one chosen under another section is kept.
        txtIdentificacion.Text = ""
    End Sub
End Class
