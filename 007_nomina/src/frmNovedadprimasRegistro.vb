
''' <summary>
''' Registers or edits a service-bonus entry in nom_novedad_primas for one employee in the open pay
''' period of a payroll section. Choosing a section loads its open period, typing an identification
''' finds the employee, leaving that box loads salary and hourly rate, and choosing a bonus type
''' loads its accounts, rate and computed total. On accept, the data is validated, a duplicate check
''' runs on type, period and employee code, and the row is inserted or updated inside g_Tran on cn.
''' g_blnEditando selects the mode, and in edit mode the row key comes from frmNovedadprimas'
''' current grid row.
''' </summary>
Public Class frmNovedadprimasRegistro

#Region "Declaraciones"

    Private m_strSQL As String

    ''' <summary>
    ''' Accounts of the selected bonus type, set only in cboBonificacion_SelectedIndexChanged and
    ''' stored with the entry. Appending "" when binding turns an unset (Nothing) field into an
    ''' empty string.
    ''' </summary>
    Private m_strCodigoCuentaPresupuesto As String
    Private m_strNombreCuentaPresupuesto As String
    Private m_strCodigoCuentaDebitoCausacion As String
    Private m_strNombreCuentaDebitoCausacion As String
    Private m_strCodigoCuentaCreditoCausacion As String
    Private m_strNombreCuentaCreditoCausacion As String

#End Region

#Region "Eventos"

    Public Sub New()
        InitializeComponent()

        ' Lists the bonus types of the working year g_intAño with no initial selection (-1), so
        ' the user must pick one before totals are computed.
        SqlS.LlenarObjeto("nom_aporte_primaservicios", "distinct nom_aporte_primaservicios", "ide_aporte_primaservicios", "año_aporte_primaservicios ='" & g_intAño & "'", "nom_aporte_primaservicios", cboBonificacion, g_strConexion, -1)

        ' Selecting the first section here fires cboSeccion_SelectedIndexChanged, which loads that
        ' section's open period before the form is shown.
        Llenar_Seccion()
    End Sub

    Private Sub Llenar_Seccion()
        On Error GoTo error_err

        Dim dt As DataTable

        ' Sections of payroll class 2 are left out of the list.
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & 2 & "' ORDER BY nom_seccion", g_strConexion)
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dt.Rows(i)("nom_seccion"), dt.Rows(i)("ide_seccion")))
        Next
        ' Raises an error when no section row exists, which jumps to the handler below.
        cboSeccion.SelectedIndex = 0

' There is no Exit Sub before this label, so it is also reached on success; f_blnError reports
' only when an error is pending.
error_err:
        Dim strerror As String = ""
        f_blnError(strerror)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' In edit mode, each activation reloads the employee's salary and hourly rate from
        ' txtCodigo.
        If g_blnEditando Then
            txtIdentificacion_Leave(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmNovedadprimasRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Failing to load the button images must not stop the form from opening.
        On Error Resume Next

        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16

        On Error GoTo 0
    End Sub

    Private Function f_blnDatosCorrectos() As Boolean
        ' Each failed check shows a message, moves focus and exits, leaving the default False as
        ' the result.
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strapp)
            cboSeccion.Focus()
            Exit Function
        End If

        If txtPeriodo.Text = "" Then
            MsgBox("No existe un periodo de pago para asignar la novedad.", MsgBoxStyle.Information, g_strapp)
            cboSeccion.Focus()
            Exit Function
        End If

        If txtPersonal.Text = "" Then
            MsgBox("Debe seleccionar el personal para asignar la prima.", MsgBoxStyle.Information, g_strapp)
            txtPersonal.Focus()
            Exit Function
        End If

        If cboBonificacion.Text = "" Then
            MsgBox("Debe seleccionar el tipo de prima de servicios.", MsgBoxStyle.Information, g_strapp)
            cboBonificacion.Focus()
            Exit Function
        End If

        ' Rejects only when both totals are zero; for example, a value total of 0 with a
        ' percentage total of 150,000 passes.
        If f_Val(txtTotalValorBonificacion.Text) = "0" And f_Val(txtTotalPorcentajeBonificacion.Text) = "0" Then
            MsgBox("No se puede asignar la prima sin valor.", MsgBoxStyle.Information, g_strapp)
            cboBonificacion.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub

        ' Answering No leaves the form open with nothing written.
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strapp) = MsgBoxResult.No Then Exit Sub

        On Error GoTo Err_Renamed

        If Guardar_Novedad_Bonificacion() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

' Also reached after a normal save. A pending error means a statement failed after
' BeginTransaction, so the open g_Tran is rolled back.
Err_Renamed:
        Dim strerror As String = ""
        If f_blnError(strerror) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

#End Region

#Region "Metodos Usuario"

    Private Function Guardar_Novedad_Bonificacion() As Boolean
        Dim dblValor As Double

        ' The value total wins when it is positive; otherwise the percentage total is stored. For
        ' example, totals 0 and 150,000 store 150,000, and two zeros (blocked by validation) would
        ' store 0.
        If f_Val(txtTotalValorBonificacion.Text) > 0 Then
            dblValor = f_Val(txtTotalValorBonificacion.Text)
        ElseIf f_Val(txtTotalPorcentajeBonificacion.Text) > 0 Then
            dblValor = f_Val(txtTotalPorcentajeBonificacion.Text)
        End If

        ' The duplicate check, the insert and the update share one command on cn. The key is type,
        ' period and employee code.
        Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM nom_novedad_primas WHERE ide_primas = @primas AND ide_periodo = @periodo AND cod_tercero = @tercero", cn)
        cmd.Parameters.AddWithValue("@primas", pg.ItemData(cboBonificacion, cboBonificacion.SelectedIndex))
        cmd.Parameters.AddWithValue("@periodo", txtPeriodo.Tag)
        cmd.Parameters.AddWithValue("@tercero", txtCodigo.Text)
        cmd.Parameters.AddWithValue("@cantidad", f_Val(txtCantidad.Text))
        cmd.Parameters.AddWithValue("@valor", dblValor)
        cmd.Parameters.AddWithValue("@cod_cuenta_presupuesto", m_strCodigoCuentaPresupuesto & "")
        cmd.Parameters.AddWithValue("@nom_cuenta_presupuesto", m_strNombreCuentaPresupuesto & "")
        cmd.Parameters.AddWithValue("@cod_cuenta_debito_causacion", m_strCodigoCuentaDebitoCausacion & "")
        cmd.Parameters.AddWithValue("@nom_cuenta_debito_causacion", m_strNombreCuentaDebitoCausacion & "")
        cmd.Parameters.AddWithValue("@cod_cuenta_credito_causacion", m_strCodigoCuentaCreditoCausacion & "")
        cmd.Parameters.AddWithValue("@nom_cuenta_credito_causacion", m_strNombreCuentaCreditoCausacion & "")

        Select Case g_blnEditando
            Case False
                ' In insert mode the duplicate check runs before any transaction exists, so exiting
                ' here leaves nothing to roll back.
                If CInt(cmd.ExecuteScalar()) > 0 Then
                    MsgBox("La prima ya se asiganó a la persona seleccionada.", MsgBoxStyle.Information, g_strapp)
                    Exit Function
                End If

                g_Tran = cn.BeginTransaction
                cmd.Transaction = g_Tran

                cmd.CommandText = "INSERT INTO nom_novedad_primas(ide_novedad_primas, ide_primas, " & _
                                           "ide_periodo, cod_tercero, can_primas, val_novedad_primas, cod_cuenta_presupuesto, " & _
                                           "nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, " & _
                                           "cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) " & _
                                  "VALUES(@novedad, @primas, @periodo, @tercero, @cantidad, @valor, @cod_cuenta_presupuesto, " & _
                                         "@nom_cuenta_presupuesto, @cod_cuenta_debito_causacion, @nom_cuenta_debito_causacion, " & _
                                         "@cod_cuenta_credito_causacion, @nom_cuenta_credito_causacion)"
                ' The new key is taken from SqlS.f_strMaximoMas1 on the table's key column and
                ' bound just before the insert.
                cmd.Parameters.AddWithValue("@novedad", SqlS.f_strMaximoMas1("nom_novedad_primas", "ide_novedad_primas", g_strConexion))
                cmd.ExecuteNonQuery()
            Case True
                ' In edit mode the transaction starts before the duplicate check, so an exit on a
                ' duplicate must roll it back.
                g_Tran = cn.BeginTransaction
                cmd.Transaction = g_Tran
                cmd.Parameters.AddWithValue("@novedad", frmNovedadprimas.dgvNovedadBonificacion.Rows(frmNovedadprimas.dgvNovedadBonificacion.CurrentRow.Index).Cells("ide_novedad_primas").Value)
                ' Excludes the row being edited, so saving it unchanged does not count itself as a
                ' duplicate.
                cmd.CommandText &= " AND ide_novedad_primas <> @novedad"

                If CInt(cmd.ExecuteScalar()) > 0 Then
                    MsgBox("La prima ya se asignó a la persona seleccionada.", MsgBoxStyle.Information, g_strapp)
                    g_Tran.Rollback()
                    Exit Function
                End If

                ' The same @novedad bound for the check now selects the row to update.
                cmd.CommandText = "UPDATE nom_novedad_primas SET ide_periodo = @periodo, ide_primas = @primas, cod_tercero = @tercero, " & _
                                  "can_primas = @cantidad, val_novedad_primas = @valor, cod_cuenta_presupuesto = @cod_cuenta_presupuesto, " & _
                                  "nom_cuenta_presupuesto = @nom_cuenta_presupuesto, cod_cuenta_debito_causacion = @cod_cuenta_debito_causacion, " & _
                                  "nom_cuenta_debito_causacion = @nom_cuenta_debito_causacion, cod_cuenta_credito_causacion = @cod_cuenta_credito_causacion, " & _
                                  "nom_cuenta_credito_causacion = @nom_cuenta_credito_causacion WHERE ide_novedad_primas = @novedad"
                cmd.ExecuteNonQuery()
        End Select

        ' Closing the form before returning True also fires FormClosed, which disposes it.
        g_Tran.Commit()
        Me.Close()
        Return True
    End Function

#End Region

#Region "Funciones"

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub ActDesObjetos()
        ' The unit-value box can be edited only when the type has no percentage. "Vacio" keeps its
        ' current text.
        pg.ActDes(txtValorBonificacion, f_Val(txtPorcentajeBonficacion.Text) = 0, Nothing, "Vacio", "Vacio")
    End Sub

#End Region

#Region "Validación"

    Private Sub cboBonificacion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBonificacion.SelectedIndexChanged
        On Error GoTo Err_Renamed

        Dim dtsBonificacion As DataTable

        ' Reset everything first, so a type with no row in nom_aporte_primaservicios shows zeros
        ' rather than the previous type's figures.
        txtTotalValorBonificacion.Text = "0"
        txtTotalPorcentajeBonificacion.Text = "0"
        txtValorBonificacion.Text = "0"
        txtPorcentajeBonficacion.Text = "0"

        ' With the percentage just reset to 0, this enables the value box until the new type is
        ' loaded.
        ActDesObjetos()

        If cboBonificacion.SelectedIndex <> -1 Then
            dtsBonificacion = SqlS.f_dtDataTable("SELECT * FROM nom_aporte_primaservicios WHERE ide_aporte_primaservicios ='" & pg.ItemData(cboBonificacion, cboBonificacion.SelectedIndex) & "'", g_strConexion)

            If dtsBonificacion.Rows.Count > 0 Then
                m_strCodigoCuentaPresupuesto = dtsBonificacion.Rows(0)("cod_cuenta_presupuesto")
                m_strNombreCuentaPresupuesto = dtsBonificacion.Rows(0)("nom_cuenta_presupuesto")
                m_strCodigoCuentaDebitoCausacion = dtsBonificacion.Rows(0)("cod_cuenta_debito_causacion")
                m_strNombreCuentaDebitoCausacion = dtsBonificacion.Rows(0)("nom_cuenta_debito_causacion")
                m_strCodigoCuentaCreditoCausacion = dtsBonificacion.Rows(0)("cod_cuenta_credito_causacion")
                m_strNombreCuentaCreditoCausacion = dtsBonificacion.Rows(0)("nom_cuenta_credito_causacion")

                txtValorBonificacion.Text = Format(dtsBonificacion.Rows(0)("val_aporte_primaservicios"), "N0")
                txtPorcentajeBonficacion.Text = Format(dtsBonificacion.Rows(0)("por_aporte_primaservicios"), "N2")

                ' cod_depende chooses the formula. 1 gives value × quantity. 2 gives
                ' percentage/100 × salary × quantity, so 10% of 2,000,000 for quantity 1 is
                ' 200,000. 3 gives percentage/100 × hourly rate × quantity, so 10% of 20,000 for 5
                ' hours is 10,000.
                If dtsBonificacion.Rows(0)("cod_depende") = "1" Then
                    txtTotalValorBonificacion.Text = Format(dtsBonificacion.Rows(0)("val_aporte_primaservicios") * f_Val(txtCantidad.Text), "N0")
                ElseIf dtsBonificacion.Rows(0)("cod_depende") = "2" Then
                    txtTotalPorcentajeBonificacion.Text = Format((f_Val(txtPorcentajeBonficacion.Text) / 100) * f_Val(txtSalario.Text) * f_Val(txtCantidad.Text), "N0")
                ElseIf dtsBonificacion.Rows(0)("cod_depende") = "3" Then
                    txtTotalPorcentajeBonificacion.Text = Format(((f_Val(txtPorcentajeBonficacion.Text) / 100) * f_Val(txtValorHora.Text)) * f_Val(txtCantidad.Text), "N0")
                End If
            End If

            dtCerrar(dtsBonificacion)
        End If

        ' Runs again so the value box matches the loaded type's percentage.
        ActDesObjetos()

        Exit Sub
Err_Renamed:
        Dim strerror As String = ""
        f_blnError(strerror)
    End Sub

    Private Sub txtIdentificacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.Leave
        On Error GoTo Err_Renamed

        Dim dtsTercero As DataTable

        ' Uses the employee code that txtIdentificacion_TextChanged stored, not the identification
        ' text, for the working year.
        dtsTercero = SqlS.f_dtDataTable("SELECT * FROM nom_salario_tercero WHERE cod_tercero ='" & Replace(txtCodigo.Text, "'", "''") & "' AND año_salario = " & g_intAño, g_strConexion)

        ' Anything other than exactly one salary row gives zeros. Totals are not recomputed here;
        ' they follow the next bonus-type change.
        If dtsTercero.Rows.Count = 1 Then
            txtSalario.Text = Format(f_Val(dtsTercero.Rows(0)("val_salario")), "N0")
            txtValorHora.Text = Format(f_Val(dtsTercero.Rows(0)("val_hora_salario")), "N0")
        Else
            txtSalario.Text = "0"
            txtValorHora.Text = "0"
        End If
        dtCerrar(dtsTercero)

        cboBonificacion.Focus()

        Exit Sub
Err_Renamed:
        Dim strerror As String = ""
        f_blnError(strerror)
    End Sub

    Private Sub txtIdentificacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged
        On Error GoTo Err_Renamed

        Dim dtsNom As DataTable
        ' Runs on every keystroke and matches only an employee in the selected section, in their
        ' current position, with est_tercero 1 or 2.
        dtsNom = SqlS.f_dtDataTable("SELECT * FROM view_thu_tercero_cargo " & _
                                    "WHERE num_identificacion ='" & Replace(txtIdentificacion.Text, "'", "''") & "' AND " & _
                                    "car_actual ='S' AND (est_tercero ='1' OR est_tercero ='2') AND " & _
                                    "ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)

        ' No match or several matches clear the name and code, and validation then blocks the save
        ' until an employee is found.
        If dtsNom.Rows.Count = 1 Then
            txtPersonal.Text = dtsNom.Rows(0)("nom_ter")
            txtCodigo.Text = dtsNom.Rows(0)("cod_ter")
        Else
            txtPersonal.Text = ""
            txtCodigo.Text = ""
        End If

        dtCerrar(dtsNom)

        Exit Sub
Err_Renamed:
        Dim strerror As String = ""
        f_blnError(strerror)
    End Sub

    Private Sub btnSeleccionarPersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarPersonal.Click
        ' g_strEnviar and the Tag (the selected section) are what frmSelTercero receives before it
        ' opens modally.
        g_strEnviar = UCase("Codigo Tercero Novedad primas")

        frmSelTercero.Tag = pg.ItemData(cboSeccion)
        frmSelTercero.ShowDialog()

        ' Reloads salary and hourly rate for whatever employee code the dialog left in txtCodigo.
        txtIdentificacion_Leave(Nothing, Nothing)

        cboBonificacion.Focus()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dtsNomina As DataTable

        If cboSeccion.SelectedIndex <> -1 Then
            ' Takes the first open period (per_cerrado 'N') of the section.
            dtsNomina = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & pg.ItemData(cboSeccion) & "' AND per_cerrado ='N'", g_strConexion)

            If dtsNomina.Rows.Count > 0 Then
                txtPeriodo.Text = "Desde: " & Format(dtsNomina.Rows(0)("per_desde"), "dd-MMM-yyyy") & _
                                  "  Hasta: " & Format(dtsNomina.Rows(0)("per_hasta"), "dd-MMM-yyyy") & _
                                  "  ---> " & dtsNomina.Rows(0)("mes_periodo")
                ' The Tag holds the period key bound as @periodo on save. Validation checks only
                ' the text, so an emptied text blocks a save even though the Tag keeps its old
                ' key.
                txtPeriodo.Tag = dtsNomina.Rows(0)("ide_periodo")
                Me.txtIdentificacion.Focus()
            Else
                txtPeriodo.Text = ""
            End If
        End If
        ' Clearing the identification fires TextChanged, which also clears the employee for the
        ' new section.
        txtIdentificacion.Text = ""
    End Sub

    ''' <summary>
    ''' Handles both the unit value and the quantity, so changing either recomputes the value total,
    ''' for example 50,000 × 3 = 150,000.
    ''' </summary>
    Private Sub txtValorBonificacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorBonificacion.Leave, txtCantidad.Leave
        txtTotalValorBonificacion.Text = Format(f_dblCalcularTotal(), "N2")
        txtValorBonificacion.Text = Format(f_Val(txtValorBonificacion.Text), "N2")
    End Sub

    ''' <summary>
    ''' Blank or non-numeric entries count as 0 through f_Val, so the total is 0 until both boxes
    ''' hold numbers.
    ''' </summary>
    Private Function f_dblCalcularTotal() As Double
        Dim dblValor As Double = 0
        dblValor = f_Val(txtValorBonificacion.Text) * f_Val(txtCantidad.Text)

        Return dblValor
    End Function

#End Region

End Class
