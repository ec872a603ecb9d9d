''' <summary>
''' Copies the bonus novelty rows (nom_novedad_primas) of a closed payroll period into an open
''' period of the same payroll section. The constructor fills the section list, and choosing a
''' section refills the source list with closed periods and the destination list with open ones.
''' Accepting checks that both periods are chosen and asks for confirmation. If the destination
''' already has rows it stops; otherwise it inserts one copy per source row, with a new id and the
''' destination period, inside one transaction on the shared `cn` and `g_Tran`, commits, and closes
''' the form.
''' </summary>
Public Class frmCopiarNovedadprimas
    Sub New()
        InitializeComponent()
        ' Sections load once, at construction; the period lists stay empty until a section is
        ' selected.
        Llenar_Seccion_Nomina()
    End Sub

    Private Sub Llenar_Seccion_Nomina()
        On Error GoTo L0

        Dim dtDetalle As DataTable
        Dim i As Integer

        ' Only sections of payroll class 1 are offered, sorted by name; each item shows
        ' `nom_seccion` and carries `ide_seccion`, which `pg.ItemData` later reads back.
        dtDetalle = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina ='" & 1 & "' ORDER BY nom_seccion", g_strConexion)

        For i = 0 To dtDetalle.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtDetalle.Rows(i)("nom_seccion"), dtDetalle.Rows(i)("ide_seccion")))
        Next
L0:
        f_blnError("")
    End Sub

    Private Sub Llenar_Periodo_Origen()
        On Error GoTo L0

        Dim dtDetalle As DataTable
        Dim i As Integer

        ' Without a section there is no key to filter by, so the list is left as it is.
        If cboSeccion.Text = "" Then Exit Sub

        ' Cleared before refilling, so switching sections does not mix in periods of the previous
        ' section.
        cboPeriodoOrigen.Items.Clear()
        ' Only closed periods (`per_cerrado = 'S'`) can serve as the copy source.
        dtDetalle = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='S' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)

        For i = 0 To dtDetalle.Rows.Count - 1
            ' Each item displays the period's date range and carries `ide_periodo` as its value.
            cboPeriodoOrigen.Items.Add(New ItemData(Format(dtDetalle.Rows(i)("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtDetalle.Rows(i)("per_hasta"), "dd - MMM-yyyy"), dtDetalle.Rows(i)("ide_periodo")))
        Next
L0:
        f_blnError("")
    End Sub

    Private Sub Llenar_Periodo_Destino()
        On Error GoTo L0

        Dim dtDetalle As DataTable
        Dim i As Integer

        If cboSeccion.Text = "" Then Exit Sub

        cboPeriodoDestino.Items.Clear()
        ' Only open periods (`per_cerrado = 'N'`) can receive the copied rows.
        dtDetalle = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='N' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)

        For i = 0 To dtDetalle.Rows.Count - 1
            cboPeriodoDestino.Items.Add(New ItemData(Format(dtDetalle.Rows(i)("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtDetalle.Rows(i)("per_hasta"), "dd - MMM-yyyy"), dtDetalle.Rows(i)("ide_periodo")))
        Next
L0:
        f_blnError("")
    End Sub

    Private Sub frmCopiarNovedadprimas_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0
    End Sub

    Private Function f_blnDatosCorrectos() As Boolean

        ' `Exit Function` without a value returns the Boolean default, `False`, so the caller
        ' stops.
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

        If Not f_blnDatosCorrectos() Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        On Error GoTo L0
        If Guardar_Copiar_Bonificacion() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
L0:
        ' `g_Tran` is opened in `Guardar_Copiar_Bonificacion`; it is undone here when `f_blnError`
        ' reports an error.
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Function f_strTextoSQL(ByVal valor As Object) As String
        ' Doubles single quotes so text fits inside a quoted SQL literal, e.g. O'Neil becomes
        ' O''Neil.
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    Private Function Guardar_Copiar_Bonificacion() As Boolean

        Dim dtDetalle As DataTable
        Dim i As Integer

        ' Duplicate guard: any existing row for the destination period blocks the whole copy.
        dtDetalle = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & pg.ItemData(cboPeriodoDestino) & "'", g_strConexion)

        If dtDetalle.Rows.Count > 0 Then
            MsgBox("Las novedades de bonificaciones ya fueron asignados a este periodo.", MsgBoxStyle.Information, g_strApp)
            ' Returns `False`, so the caller leaves `DialogResult` unset.
            Exit Function
        End If
        dtCerrar(dtDetalle)

        dtDetalle = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & pg.ItemData(cboPeriodoOrigen) & "'", g_strConexion)

        ' The transaction starts only after the checks, so the early exit above leaves none open.
        g_Tran = cn.BeginTransaction
        For i = 0 To dtDetalle.Rows.Count - 1

            ' The new id is requested on the same connection and transaction as the inserts. `Str`
            ' always writes the amount with a period as the decimal separator, whatever the
            ' culture.
            f_intSQL("INSERT INTO nom_novedad_primas(ide_novedad_primas, ide_primas, ide_periodo, cod_tercero, can_primas, val_novedad_primas, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion)" & _
                     " VALUES('" & f_strMaximoMas1("nom_novedad_primas", "ide_novedad_primas", cn, g_Tran) & "','" & dtDetalle.Rows(i)("ide_primas") & "','" & pg.ItemData(cboPeriodoDestino, cboPeriodoDestino.SelectedIndex) & "','" & f_strTextoSQL(dtDetalle.Rows(i)("cod_tercero")) & _
                     "','" & dtDetalle.Rows(i)("can_primas") & "','" & Str(dtDetalle.Rows(i)("val_novedad_primas")) & "','" & f_strTextoSQL(dtDetalle.Rows(i)("cod_cuenta_presupuesto")) & "','" & f_strTextoSQL(dtDetalle.Rows(i)("nom_cuenta_presupuesto")) & _
                     "','" & f_strTextoSQL(dtDetalle.Rows(i)("cod_cuenta_debito_causacion")) & "','" & f_strTextoSQL(dtDetalle.Rows(i)("nom_cuenta_debito_causacion")) & "','" & f_strTextoSQL(dtDetalle.Rows(i)("cod_cuenta_credito_causacion")) & "','" & f_strTextoSQL(dtDetalle.Rows(i)("nom_cuenta_credito_causacion")) & "')", cn, g_Tran)
        Next

        g_Tran.Commit()
        dtCerrar(dtDetalle)
        ' The form is closed before `True` is returned; the caller then sets `DialogResult` to OK.
        Me.Close()

        Return True
    End Function

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Both lists depend only on the selected section, so they refresh together.
        Llenar_Periodo_Origen()
        Llenar_Periodo_Destino()
    End Sub
End Class
