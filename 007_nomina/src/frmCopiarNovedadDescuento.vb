''' <summary>
''' Copies the discount novelties (nom_novedad_descuento rows) of a closed payment period into an
''' open period of the same payroll section. The constructor loads the sections. Choosing a section
''' reloads the origin list with closed periods and the destination list with open ones. Accept
''' checks that both periods are chosen and asks for confirmation. Guardar_Copiar_Descuento then
''' refuses if the destination already has rows; otherwise it inserts the copies inside the
''' transaction held in g_Tran and closes the form.
''' </summary>
Public Class frmCopiarNovedadDescuento
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Llenar_Seccion_Nomina()

    End Sub
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil; concatenating with "" turns Nothing into an empty string.
    ''' </summary>
    Private Function f_strTextoSQL(ByVal valor As Object) As String
        Return Replace(CStr(valor & ""), "'", "''")
    End Function
    Private Sub Llenar_Seccion_Nomina()
        On Error GoTo ErrHandler

        Dim intIndex As Integer
        Dim dt As DataTable

        ' Sections are listed by name, and each item carries ide_seccion as its hidden value for
        ' the period queries.
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)

        For intIndex = 0 To dt.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dt.Rows(intIndex).Item("nom_seccion"), dt.Rows(intIndex).Item("ide_seccion")))
        Next

ErrHandler:
        pg.f_blnError("")
    End Sub
    Private Sub Llenar_Periodo_Origen()
        On Error GoTo ErrHandler

        cboPeriodoOrigen.Items.Clear()
        ' With no section chosen the list stays empty, so the periods can't be picked before a
        ' section.
        If cboSeccion.Text = "" Then Exit Sub

        Dim intIndex As Integer
        Dim dt As DataTable

        ' Only closed periods (per_cerrado 'S') of the chosen section can be a source.
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='S' AND ide_seccion ='" + f_strTextoSQL(pg.ItemData(cboSeccion)) + "'", g_strConexion)

        For intIndex = 0 To dt.Rows.Count - 1
            ' Shows "desde  -  hasta" as text and keeps ide_periodo behind it for the copy
            ' queries.
            cboPeriodoOrigen.Items.Add(New ItemData(Format(dt.Rows(intIndex).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dt.Rows(intIndex).Item("per_hasta"), "dd - MMM-yyyy"), dt.Rows(intIndex).Item("ide_periodo")))
        Next

ErrHandler:
        pg.f_blnError("")
    End Sub
    Private Sub Llenar_Periodo_Destino()
        On Error GoTo ErrHandler

        cboPeriodoDestino.Items.Clear()
        If cboSeccion.Text = "" Then Exit Sub

        Dim intIndex As Integer
        Dim dt As DataTable

        ' Only open periods (per_cerrado 'N') can receive the copy.
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='N' AND ide_seccion ='" + f_strTextoSQL(pg.ItemData(cboSeccion)) + "'", g_strConexion)

        For intIndex = 0 To dt.Rows.Count - 1
            cboPeriodoDestino.Items.Add(New ItemData(Format(dt.Rows(intIndex).Item("per_desde"), "dd - MMM - yyyy") & "  -  " & Format(dt.Rows(intIndex).Item("per_hasta"), "dd - MMM - yyyy"), dt.Rows(intIndex).Item("ide_periodo")))
        Next

ErrHandler:
        pg.f_blnError("")
    End Sub
    Private Sub frmCopiarNovedadDescuento_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form's resources, since Close on save or cancel ends here.
        Dispose()
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' The result stays False unless both checks pass; focus moves to the first empty period list.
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

        f_blnDatosCorrectos = True

    End Function
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            ' Answering No leaves without touching the database.
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

            On Error GoTo ErrHandler

            ' DialogResult is set to OK only when the copy ran; a refused copy leaves it
            ' unchanged.
            If Guardar_Copiar_Descuento() Then
                DialogResult = DialogResult.OK
            End If

ErrHandler:
            ' When the error check returns True, the transaction in g_Tran is passed to
            ' SqlS.DeshacerTransaccion so no partial copy stays.
            If pg.f_blnError("") Then
                SqlS.DeshacerTransaccion(g_Tran)
            End If
        End If
    End Sub
    Private Function Guardar_Copiar_Descuento() As Boolean
        Dim dt As DataTable
        ' Any existing row in the destination blocks the copy, so a period is filled once and
        ' never gets duplicates.
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" + f_strTextoSQL(pg.ItemData(cboPeriodoDestino)) + "'", g_strConexion)

        If dt.Rows.Count > 0 Then
            MsgBox("Las novedades en descuentos ya fueron asignados a este periodo.", MsgBoxStyle.Information, g_strApp)
            Exit Function
        End If
        pg.dtCerrar(dt)

        dt = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" + f_strTextoSQL(pg.ItemData(cboPeriodoOrigen)) + "'", g_strConexion)

        ' The transaction starts only after both reads, so every insert commits or fails together.
        g_Tran = cn.BeginTransaction
        For indiceI As Integer = 0 To dt.Rows.Count - 1
            ' Each copy gets a new key from f_strMaximoMas1 read within the same transaction. It
            ' keeps the source's other columns but takes the destination period. The amount goes
            ' through Str, which writes a point decimal, e.g. 12.5 gives " 12.5".
            SqlS.f_intSQL("INSERT INTO nom_novedad_descuento(ide_novedad_descuento, ide_descuento, ide_periodo, cod_tercero, val_novedad_descuento, cod_cuenta_egreso, nom_cuenta_egreso, cod_depende) " &
                                    "VALUES('" & SqlS.f_strMaximoMas1("nom_novedad_descuento", "ide_novedad_descuento", cn, g_Tran) & "','" &
                                            f_strTextoSQL(dt.Rows(indiceI).Item("ide_descuento")) & "','" &
                                                    f_strTextoSQL(pg.ItemData(cboPeriodoDestino, cboPeriodoDestino.SelectedIndex)) & "','" &
                                                                f_strTextoSQL(dt.Rows(indiceI).Item("cod_tercero")) & "','" &
                                                                            Str(dt.Rows(indiceI).Item("val_novedad_descuento")) & "','" &
                                                                                    f_strTextoSQL(dt.Rows(indiceI).Item("cod_cuenta_egreso")) & "','" &
                                                                                            f_strTextoSQL(dt.Rows(indiceI).Item("nom_cuenta_egreso")) & "','" &
                                                                                                    f_strTextoSQL(dt.Rows(indiceI).Item("cod_depende")) & "')", cn, g_Tran)
        Next

        ' Committed before Close, so closing the form runs after the rows are saved.
        g_Tran.Commit()
        pg.dtCerrar(dt)
        Close()
        Guardar_Copiar_Descuento = True

    End Function
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub
    ''' <summary>
    ''' A new section refreshes both period lists together, so origin and destination always belong
    ''' to the same section.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        Llenar_Periodo_Origen()
        Llenar_Periodo_Destino()
    End Sub
  End Class
