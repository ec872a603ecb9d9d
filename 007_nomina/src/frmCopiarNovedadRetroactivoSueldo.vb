''' <summary>
''' Copies the retroactive salary entries of a closed payment period into an open period of the same
''' payroll section. Building the form loads the sections. Picking a section reloads both period
''' lists: closed periods as the source and open periods as the destination. Accept checks both
''' choices and asks for confirmation. Guardar_Copiar_Auxilio then stops if the destination already
''' has entries. Otherwise it inserts a copy of every source row inside the shared g_Tran
''' transaction, and the L0 handler in btnAceptar_Click undoes that transaction on error.
''' </summary>
Public Class frmCopiarNovedadRetroactivoSueldo
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Only sections are loaded here; the period lists stay empty until a section is chosen.
        Llenar_Seccion_Nomina()

    End Sub

    Private Sub Llenar_Seccion_Nomina()
        On Error GoTo L0

        Dim Dt As DataTable
        ' ide_clase_nomina is fixed to 1, so only sections of that class are offered, sorted by
        ' name.
        Dt = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina ='" & 1 & "' ORDER BY nom_seccion", g_strConexion)
        For inti As Integer = 0 To Dt.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(Dt.Rows(inti).Item("nom_seccion"), Dt.Rows(inti).Item("ide_seccion")))
        Next

' Execution also reaches L0 after a normal run, so f_blnError is called on both paths.
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub Llenar_Periodo_Origen()
        On Error GoTo L0

        ' With no section chosen, the method exits before clearing, so the list keeps its previous
        ' items.
        If cboSeccion.Text = "" Then
            Exit Sub
        End If

        ' Clearing first stops periods of a previously chosen section from mixing with the new
        ' ones.
        cboPeriodoOrigen.Items.Clear()

        Dim Dt As DataTable
        Dt = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='S' AND ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
        For inti As Integer = 0 To Dt.Rows.Count - 1
            ' The shown text joins the start and end dates with the pattern dd - MMM-yyyy, and
            ' ide_periodo is stored with each item.
            cboPeriodoOrigen.Items.Add(New ItemData(Format(Dt.Rows(inti).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(Dt.Rows(inti).Item("per_hasta"), "dd - MMM-yyyy"), Dt.Rows(inti).Item("ide_periodo")))
        Next

L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub Llenar_Periodo_Destino()
        On Error GoTo L0

        If cboSeccion.Text = "" Then
            Exit Sub
        End If

        cboPeriodoDestino.Items.Clear()

        Dim Dt As DataTable
        ' Only periods with per_cerrado = 'N' are offered as destinations, while the source list
        ' uses 'S'.
        Dt = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='N' AND ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)
        For inti As Integer = 0 To Dt.Rows.Count - 1
            cboPeriodoDestino.Items.Add(New ItemData(Format(Dt.Rows(inti).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(Dt.Rows(inti).Item("per_hasta"), "dd - MMM-yyyy"), Dt.Rows(inti).Item("ide_periodo")))
        Next

L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub frmCopiarNovedadRetroactivoSueldo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Resume Next keeps a failing image load from stopping the form; GoTo 0 switches error
        ' trapping off again.
        On Error Resume Next
        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
        Me.btnAceptar.Image = My.Resources.Recursos.guardar16

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The function returns False by default when a combo is empty, after showing the message and
    ''' focusing that combo.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboPeriodoOrigen.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", MsgBoxStyle.Information, g_strApp)
            cboPeriodoOrigen.Focus()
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
        If f_blnDatosCorrectos() = False Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Error trapping starts only after confirmation, so any failure during the copy goes to
        ' L0.
        On Error GoTo L0

        ' Guardar_Copiar_Auxilio returns False when it refuses the copy, and DialogResult is then
        ' left unchanged.
        If Guardar_Copiar_Auxilio() = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
L0:
        Dim strError As String = ""
        ' When f_blnError returns True, DeshacerTransaccion rolls back the inserts already made
        ' under g_Tran.
        If f_blnError(strError) = True Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Function Guardar_Copiar_Auxilio() As Boolean
        'construir tabla de psar los datos
        Dim Dt As DataTable
        Dim strSQL As String

        'verificar
        Dt = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodoDestino) & "'", g_strConexion)
        ' Any existing row for the destination period blocks the whole copy, so running it twice
        ' cannot duplicate entries.
        If Dt.Rows.Count > 0 Then
            MsgBox("Las novedades de retroactivo de sueldo ya fueron asignadas a este periodo.", MsgBoxStyle.Information, g_strApp)
            Exit Function
        End If
        dtCerrar(Dt)
        Dt = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodoOrigen) & "'", g_strConexion)

        ' The transaction starts only after both reads are done, and every insert below is
        ' enlisted in it.
        g_Tran = cn.BeginTransaction

        'MOVER REGISTROS
        Dim inti As Integer
        For inti = 0 To Dt.Rows.Count - 1
            strSQL = "INSERT INTO nom_novedad_retroactivo(ide_novedad_retroactivo, ide_retroactivo, ide_periodo, cod_tercero, val_novedad_retroactivo, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) VALUES(" & _
                    "@ide_novedad_retroactivo, @ide_retroactivo, @ide_periodo, @cod_tercero, @val_novedad_retroactivo, @cod_cuenta_presupuesto, @nom_cuenta_presupuesto, @cod_cuenta_debito_causacion, @nom_cuenta_debito_causacion, @cod_cuenta_credito_causacion, @nom_cuenta_credito_causacion)"
            Using cmd As IDbCommand = cn.CreateCommand()
                cmd.Transaction = g_Tran
                cmd.CommandText = strSQL
                ' f_strMaximoMas1 is called once per row with the same connection and transaction,
                ' so each new id is computed after the previous inserts.
                AgregarParametro(cmd, "@ide_novedad_retroactivo", f_strMaximoMas1("nom_novedad_retroactivo", "ide_novedad_retroactivo", cn, g_Tran))
                AgregarParametro(cmd, "@ide_retroactivo", Dt.Rows(inti).Item("ide_retroactivo"))
                ' Only the id and the period change; every other column is copied as it is from
                ' the source row.
                AgregarParametro(cmd, "@ide_periodo", ItemData(cboPeriodoDestino, cboPeriodoDestino.SelectedIndex))
                AgregarParametro(cmd, "@cod_tercero", Dt.Rows(inti).Item("cod_tercero"))
                AgregarParametro(cmd, "@val_novedad_retroactivo", Dt.Rows(inti).Item("val_novedad_retroactivo"))
                AgregarParametro(cmd, "@cod_cuenta_presupuesto", Dt.Rows(inti).Item("cod_cuenta_presupuesto"))
                AgregarParametro(cmd, "@nom_cuenta_presupuesto", Dt.Rows(inti).Item("nom_cuenta_presupuesto"))
                AgregarParametro(cmd, "@cod_cuenta_debito_causacion", Dt.Rows(inti).Item("cod_cuenta_debito_causacion"))
                AgregarParametro(cmd, "@nom_cuenta_debito_causacion", Dt.Rows(inti).Item("nom_cuenta_debito_causacion"))
                AgregarParametro(cmd, "@cod_cuenta_credito_causacion", Dt.Rows(inti).Item("cod_cuenta_credito_causacion"))
                AgregarParametro(cmd, "@nom_cuenta_credito_causacion", Dt.Rows(inti).Item("nom_cuenta_credito_causacion"))
                cmd.ExecuteNonQuery()
            End Using
        Next

        ' Commit happens once, after all rows. If the source period has no rows, an empty
        ' transaction is committed and the function still returns True.
        g_Tran.Commit()

        dtCerrar(Dt)
        Me.Close()
        Return True
    End Function

    ''' <summary>
    ''' Parameters are built through the IDbCommand interface, so the code does not depend on a
    ''' specific data provider.
    ''' </summary>
    Private Shared Sub AgregarParametro(ByVal cmd As IDbCommand, ByVal nombre As String, ByVal valor As Object)
        Dim p As IDbDataParameter = cmd.CreateParameter()
        p.ParameterName = nombre
        p.Value = valor
        cmd.Parameters.Add(p)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Both lists are rebuilt for the new section, which clears any earlier period selections.
        Llenar_Periodo_Origen()
        Llenar_Periodo_Destino()
    End Sub
End Class
