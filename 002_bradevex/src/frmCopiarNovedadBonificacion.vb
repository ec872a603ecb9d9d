''' <summary>
''' Copies the rows of nom_novedad_bonificacion from one closed payroll period into an open period
''' of the same section. The constructor loads the sections. Choosing a section refills the origin
''' list with closed periods and the destination list with open ones. On accept, both period choices
''' are checked and the user confirms. Guardar_Copiar_Bonificacion then refuses a destination that
''' already has rows, and otherwise inserts a copy of each origin row inside the shared g_Tran
''' transaction on cn.
''' </summary>
Public Class frmCopiarNovedadBonificacion

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Llenar_Seccion_Nomina()

    End Sub


    Private Sub Llenar_Seccion_Nomina()

        ' There is no Exit Sub before ErrHandler, so control reaches the handler after a normal
        ' pass as well as after an error, and pg.f_blnError runs every time.
        On Error GoTo ErrHandler

        Dim i As Integer
        Dim rs As DataTable
        Dim strSQL As String

        ' Only sections whose ide_clase_nomina is '1' are listed, sorted by name. Each item shows
        ' nom_seccion and carries ide_seccion as its value, which the period queries read back
        ' through pg.ItemData.
        strSQL = "SELECT * " & _
                 "FROM nom_nomina_seccion " & _
                 "WHERE ide_clase_nomina ='1' " & _
                 "ORDER BY nom_seccion"

        rs = SqlS.f_dtDataTable(strSQL, g_strConexion)

        For i = 0 To rs.Rows.Count - 1
            Me.cboSeccion.Items.Add(New ItemData(rs.Rows(i).Item("nom_seccion"), rs.Rows(i).Item("ide_seccion")))
        Next

ErrHandler:
        Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub


    Private Sub Llenar_Periodo_Origen()
        On Error GoTo ErrHandler

        Dim i As Integer
        Dim rs As DataTable
        Dim strSQL As String

        ' The list is cleared before the empty-section check, so a blank section leaves it empty
        ' instead of holding the previous section's periods. The early Return skips ErrHandler.
        Me.cboPeriodoOrigen.Items.Clear()

        If Me.cboSeccion.Text = "" Then Return

        ' Only closed periods (per_cerrado = 'S') can be a copy source. There is no ORDER BY, so
        ' the list order is whatever the database returns.
        strSQL = "SELECT * " & _
                 "FROM nom_periodo_liquidacion_pago " & _
                 "WHERE per_cerrado ='S' AND " & _
                 "ide_seccion ='" & SqlTexto(pg.ItemData(Me.cboSeccion)) & "'"

        rs = SqlS.f_dtDataTable(strSQL, g_strConexion)

        For i = 0 To rs.Rows.Count - 1
            ' The shown text is the start and end dates, each in the "dd - MMM-yyyy" pattern,
            ' joined by "  -  ". The value kept is ide_periodo.
            Me.cboPeriodoOrigen.Items.Add(New ItemData(Format(rs.Rows(i).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & _
                                                        Format(rs.Rows(i).Item("per_hasta"), "dd - MMM-yyyy"), _
                                                        rs.Rows(i).Item("ide_periodo")))
        Next

ErrHandler:
        Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub

    Private Sub Llenar_Periodo_Destino()
        On Error GoTo ErrHandler

        Dim i As Integer
        Dim rs As DataTable
        Dim strSQL As String

        Me.cboPeriodoDestino.Items.Clear()

        If Me.cboSeccion.Text = "" Then Return

        ' This mirrors Llenar_Periodo_Origen but keeps only open periods (per_cerrado = 'N'), so a
        ' copy can only target a period that is still open.
        strSQL = "SELECT * " & _
                 "FROM nom_periodo_liquidacion_pago " & _
                 "WHERE per_cerrado ='N' AND " & _
                 "ide_seccion ='" & SqlTexto(pg.ItemData(Me.cboSeccion)) & "'"

        rs = SqlS.f_dtDataTable(strSQL, g_strConexion)

        For i = 0 To rs.Rows.Count - 1
            Me.cboPeriodoDestino.Items.Add(New ItemData(Format(rs.Rows(i).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & _
                                                        Format(rs.Rows(i).Item("per_hasta"), "dd - MMM-yyyy"), _
                                                        rs.Rows(i).Item("ide_periodo")))
        Next

ErrHandler:
        Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub

    Private Sub frmCopiarNovedadBonificacion_FormClosed(ByVal sender As Object, _
                                              ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                              Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Resume Next lets the form load even if an image resource cannot be assigned. GoTo 0 then
        ' turns error handling back off.
        On Error Resume Next

        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
        Me.btnAceptar.Image = My.Resources.Recursos.guardar16

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns True only when both period combos have text. Each failing check shows an information
    ''' box (style 64), focuses the empty combo and exits with the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If Me.cboPeriodoOrigen.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", 64, g_strApp)
            Me.cboPeriodoOrigen.Focus()
            Exit Function
        End If

        If Me.cboPeriodoDestino.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", 64, g_strApp)
            Me.cboPeriodoDestino.Focus()
            Exit Function
        End If

        Return True

    End Function
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If f_blnDatosCorrectos() = False Then Exit Sub
        ' Style 36 is a Yes/No question box, and answering No stops before anything is written.
        If MsgBox("Desea guardar los cambios realizados?", 36, g_strApp) = vbNo Then Exit Sub

        ' This is set only after the prompts, so errors raised inside Guardar_Copiar_Bonificacion,
        ' which has no handler of its own, land here. When pg.f_blnError returns True,
        ' SqlS.DeshacerTransaccion is called on g_Tran.
        On Error GoTo ErrHandler

        If Guardar_Copiar_Bonificacion() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

ErrHandler:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then SqlS.DeshacerTransaccion(g_Tran)

    End Sub

    Private Function SqlTexto(ByVal valor As Object) As String

        ' Doubles each single quote so the value can sit inside a '...' SQL literal; for example,
        ' a'b becomes a''b. Convert.ToString turns DBNull and Nothing into an empty string.
        Return Replace(Convert.ToString(valor), "'", "''")

    End Function

    Private Function Guardar_Copiar_Bonificacion() As Boolean

        Dim rs As DataTable
        Dim strSQL As String
        Dim i As Integer

        ' This guards against copying twice. If the destination period already has any rows, the
        ' user is told and the function returns False before any transaction starts.
        strSQL = "SELECT * FROM nom_novedad_bonificacion " & _
                 "WHERE ide_periodo ='" & SqlTexto(pg.ItemData(Me.cboPeriodoDestino)) & "'"

        rs = SqlS.f_dtDataTable(strSQL, g_strConexion)

        If rs.Rows.Count > 0 Then
            MsgBox("Las novedades de bonificaciones ya fueron asignados a este periodo.", 64, g_strApp)
            Exit Function
        End If

        pg.dtCerrar(rs)

        strSQL = "SELECT * FROM nom_novedad_bonificacion " & _
          "WHERE ide_periodo ='" & SqlTexto(pg.ItemData(Me.cboPeriodoOrigen)) & "'"

        rs = SqlS.f_dtDataTable(strSQL, g_strConexion)

        ' Each new id comes from SqlS.f_strMaximoMas1, called on cn within g_Tran like the insert
        ' itself. If the origin period has no rows, the transaction is committed with nothing
        ' inserted and the function still returns True.
        g_Tran = cn.BeginTransaction
        For i = 0 To rs.Rows.Count - 1


            ' Each copy keeps every listed field of the origin row except the id and ide_periodo,
            ' which takes the selected destination value. The amount goes through Str instead of
            ' SqlTexto, so it gets a period as decimal separator and a leading space when not
            ' negative; for example, 1500.5 becomes " 1500.5" inside the quotes.
            strSQL = "INSERT INTO nom_novedad_bonificacion(ide_novedad_bonificacion, ide_bonificacion, ide_periodo, cod_tercero, can_bonificacion, val_novedad_bonificacion, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) " & _
                    "VALUES('" & SqlS.f_strMaximoMas1("nom_novedad_bonificacion", "ide_novedad_bonificacion", cn, g_Tran) & "','" & _
                                 SqlTexto(rs.Rows(i).Item("ide_bonificacion")) & "','" & _
                                 SqlTexto(pg.ItemData(Me.cboPeriodoDestino, Me.cboPeriodoDestino.SelectedIndex)) & "','" & _
                                 SqlTexto(rs.Rows(i).Item("cod_tercero")) & "','" & _
                                 SqlTexto(rs.Rows(i).Item("can_bonificacion")) & "','" & _
                                 Str(rs.Rows(i).Item("val_novedad_bonificacion")) & "','" & _
                                 SqlTexto(rs.Rows(i).Item("cod_cuenta_presupuesto")) & "','" & _
                                 SqlTexto(rs.Rows(i).Item("nom_cuenta_presupuesto")) & "','" & _
                                 SqlTexto(rs.Rows(i).Item("cod_cuenta_debito_causacion")) & "','" & _
                                 SqlTexto(rs.Rows(i).Item("nom_cuenta_debito_causacion")) & "','" & _
                                 SqlTexto(rs.Rows(i).Item("cod_cuenta_credito_causacion")) & "','" & _
                                 SqlTexto(rs.Rows(i).Item("nom_cuenta_credito_causacion")) & "')"

            SqlS.f_intSQL(strSQL, cn, g_Tran)

        Next

        g_Tran.Commit()
        pg.dtCerrar(rs)

        ' The form closes itself on success, and btnAceptar_Click then sets DialogResult OK from
        ' the True result.
        Me.Close()

        Return True

    End Function


    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged

        ' Refilling both lists on every section change discards any earlier period choice, so
        ' origin and destination always belong to the current section.
        Llenar_Periodo_Origen()
        Llenar_Periodo_Destino()

    End Sub


End Class
