''' <summary>
''' Copies incentive novelties (nom_novedad_incentivo rows) from a closed pay period to an open one
''' within one payroll section. The constructor fills the section list, and each section change
''' refills the origin list with that section's closed periods and the destination list with its
''' open ones. Accept checks that both periods are chosen and asks for confirmation, then
''' Guardar_Copiar_Incentivo refuses if the destination already has rows; otherwise it inserts one
''' copy of each origin row under a new id and the destination period, inside the shared transaction
''' g_Tran. If that copy raises an error, the error goes to btnAceptar_Click's handler, which passes
''' g_Tran to SqlS.DeshacerTransaccion.
''' </summary>
Public Class frmCopiarNovedadIncentivo
    Public Sub New()
        InitializeComponent()
        Llenar_Seccion_Nomina()
    End Sub

    Private Sub Llenar_Seccion_Nomina()
        On Error GoTo L0

        ' Only sections with ide_clase_nomina 1 are listed, sorted by name; each item shows
        ' nom_seccion and carries ide_seccion, which the period queries read back through the
        ' combo.
        Dim dtsSeccion_Nomina As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina ='" & 1 & "' ORDER BY nom_seccion", g_strConexion)
        For intPos As Integer = 0 To dtsSeccion_Nomina.Rows.Count - 1
            CType(cboSeccion, ComboBox).Items.Add(New ItemData(dtsSeccion_Nomina.Rows(intPos).Item("nom_seccion"), dtsSeccion_Nomina.Rows(intPos).Item("ide_seccion")))
        Next

L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub Llenar_Periodo_Origen()
        On Error GoTo L0

        ' Clearing first makes a section change replace the periods rather than append to them,
        ' and leaves the list empty when no section text is set.
        CType(cboPeriodoOrigen, ComboBox).Items.Clear()

        If CType(cboSeccion, ComboBox).Text = "" Then Exit Sub

        ' Origin periods are the section's closed ones (per_cerrado 'S'); each item shows
        ' "per_desde  -  per_hasta" in day - month-year form and carries ide_periodo.
        Dim dtsPeriodo_Pago As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='" & "S" & "' AND ide_seccion ='" & f_strTextoSQL(pg.ItemData(cboSeccion)) & "'", g_strConexion)
        For intPos As Integer = 0 To dtsPeriodo_Pago.Rows.Count - 1
            CType(cboPeriodoOrigen, ComboBox).Items.Add(New ItemData(Format(dtsPeriodo_Pago.Rows(intPos).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtsPeriodo_Pago.Rows(intPos).Item("per_hasta"), "dd - MMM-yyyy"), dtsPeriodo_Pago.Rows(intPos).Item("ide_periodo")))
        Next

L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub Llenar_Periodo_Destino()
        On Error GoTo L0

        CType(cboPeriodoDestino, ComboBox).Items.Clear()

        If CType(cboSeccion, ComboBox).Text = "" Then Exit Sub

        ' Destination periods are the open ones (per_cerrado 'N'), so a single row can never
        ' appear as both origin and destination.
        Dim dtsPeriodo_Pago As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='" & "N" & "' AND ide_seccion ='" & f_strTextoSQL(pg.ItemData(cboSeccion)) & "'", g_strConexion)
        For intPos As Integer = 0 To dtsPeriodo_Pago.Rows.Count - 1
            CType(cboPeriodoDestino, ComboBox).Items.Add(New ItemData(Format(dtsPeriodo_Pago.Rows(intPos).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtsPeriodo_Pago.Rows(intPos).Item("per_hasta"), "dd - MMM-yyyy"), dtsPeriodo_Pago.Rows(intPos).Item("ide_periodo")))
        Next

L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub frmCopiarNovedadIncentivo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed as soon as it closes, so it cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Resume Next lets the form load even when an image resource cannot be set.
        On Error Resume Next
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Falls through to the default False after warning and focusing the first empty period combo;
    ''' both warnings share one text.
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

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Return
        End If

        On Error GoTo L0

        ' DialogResult becomes OK only when the copy returns True; by then the copy has already
        ' closed the form.
        If Guardar_Copiar_Incentivo() Then Me.DialogResult = System.Windows.Forms.DialogResult.OK

L0:
        Dim strError As String = ""
        ' Errors raised inside Guardar_Copiar_Incentivo also end up here, because it has no
        ' handler of its own.
        If f_blnError(strError) Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    Private Function Guardar_Copiar_Incentivo() As Boolean
        'Verificar la existencia en el periodo destino
        Dim dtsNovedad_Incentivo As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & f_strTextoSQL(pg.ItemData(cboPeriodoDestino)) & "'", g_strConexion)
        ' A destination period that already has any incentive row is refused as a whole. The
        ' function then returns False, so the form stays open.
        If dtsNovedad_Incentivo.Rows.Count > 0 Then
            MsgBox("Las novedades de incentivos ya fueron asignados a este periodo.", MsgBoxStyle.Information, g_strApp)
            Exit Function
        End If

        dtCerrar(dtsNovedad_Incentivo)

        'Copiar del periodo origen al destino

        dtsNovedad_Incentivo = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & f_strTextoSQL(pg.ItemData(cboPeriodoOrigen)) & "'", g_strConexion)
        ' The transaction starts only after both reads on g_strConexion, so it holds just the
        ' inserts.
        g_Tran = cn.BeginTransaction

        For intPos As Integer = 0 To dtsNovedad_Incentivo.Rows.Count - 1

            ' Each id comes from f_strMaximoMas1 called with cn and g_Tran, so it is computed
            ' within the same transaction as the earlier inserts. Only the id and the period
            ' change; every other column is copied. val_novedad_incentivo goes through Str$, which
            ' always writes a period as the decimal separator, while the other values are
            ' quote-escaped.
            SqlS.f_intSQL("INSERT INTO nom_novedad_incentivo(ide_novedad_incentivo, ide_incentivo, " &
                                                            "ide_periodo, cod_tercero, can_incentivo, val_novedad_incentivo, " &
                                                            "cod_cuenta_presupuesto, nom_cuenta_presupuesto, " &
                                                            "cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, " &
                                                            "cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) " &
                          "VALUES('" & SqlS.f_strMaximoMas1("nom_novedad_incentivo", "ide_novedad_incentivo", cn, g_Tran) & "','" & f_strTextoSQL(dtsNovedad_Incentivo.Rows(intPos).Item("ide_incentivo")) & "','" & f_strTextoSQL(pg.ItemData(cboPeriodoDestino, CType(cboPeriodoDestino, ComboBox).SelectedIndex)) & "','" &
                                f_strTextoSQL(dtsNovedad_Incentivo.Rows(intPos).Item("cod_tercero")) & "','" & f_strTextoSQL(dtsNovedad_Incentivo.Rows(intPos).Item("can_incentivo")) & "','" & Str$(dtsNovedad_Incentivo.Rows(intPos).Item("val_novedad_incentivo")) & "','" &
                                f_strTextoSQL(dtsNovedad_Incentivo.Rows(intPos).Item("cod_cuenta_presupuesto")) & "','" & f_strTextoSQL(dtsNovedad_Incentivo.Rows(intPos).Item("nom_cuenta_presupuesto")) & "','" &
                                f_strTextoSQL(dtsNovedad_Incentivo.Rows(intPos).Item("cod_cuenta_debito_causacion")) & "','" & f_strTextoSQL(dtsNovedad_Incentivo.Rows(intPos).Item("nom_cuenta_debito_causacion")) & "','" &
                                f_strTextoSQL(dtsNovedad_Incentivo.Rows(intPos).Item("cod_cuenta_credito_causacion")) & "','" & f_strTextoSQL(dtsNovedad_Incentivo.Rows(intPos).Item("nom_cuenta_credito_causacion")) & "')", cn, g_Tran)

        Next

        ' Commit runs only after every row is inserted; an error in the loop jumps past it to the
        ' caller's handler.
        g_Tran.Commit()

        dtCerrar(dtsNovedad_Incentivo)

        Me.Close()

        Return True
    End Function

    Private Function f_strTextoSQL(ByVal valor As Object) As String
        ' Concatenating with "" turns Nothing into an empty string, and doubling quotes keeps the
        ' value inside its SQL literal, e.g. a'b becomes a''b.
        Dim strValor As String = "" & valor
        Return strValor.Replace("'", "''")
    End Function

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Both lists are refilled together, so the periods always belong to the currently selected
        ' section.
        Llenar_Periodo_Origen()
        Llenar_Periodo_Destino()
    End Sub
End Class
