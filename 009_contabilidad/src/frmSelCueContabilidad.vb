''' <summary>
''' Lets the user look up an account for the year in g_intAño, by partial name or by code prefix,
''' and hands the chosen row back to whichever form opened this one. The caller sets Tag to its own
''' form name and may set g_strEnviar to a mode string and m_strCodigo to a starting code before the
''' form loads. Load and the search button run BuscarCuenta, which builds the SQL from the mode, the
''' radio buttons and the text boxes, fills dgvCuenta and styles its rows. Accept or a double-click
''' runs Enviar, which checks the selected row, writes its code and names into controls or grid
''' cells of the target form chosen by Tag and g_strEnviar, and then closes this form.
''' </summary>
Public Class frmSelCueContabilidad

    Private m_strCol As String
    ''' <summary>
    ''' Mode string set by the caller before Load. "homologacion enviar" switches the query to
    ''' contabilidad_niif and widens which rows Enviar accepts; the "Configurar Causacion
    ''' Presupuesto ..." values send the selection into cells of the budget-causation grid.
    ''' </summary>
    Friend g_strEnviar As String
    ''' <summary>
    ''' Starting code filter from the caller; Load copies it into txtCodigo before the first search.
    ''' </summary>
    Friend m_strCodigo As String
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub frmSelCueContabilidad_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmSelCueContabilidad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' When g_strnormaniif is "N", rbtsi cannot be chosen. BuscarCuenta itself reads only
        ' rbtno: it filters on tradicional='S' when rbtno is checked and on niif='S' otherwise.
        If g_strnormaniif = "N" Then
            rbtsi.Enabled = False
        End If

        txtCodigo.Text = m_strCodigo

        ' Columns come from the designer, so every column name indexed later (cod_cue, nom_cue,
        ' nom_cue_niif, rec_mov, niif, cod_depende) must exist in the grid, or the lookup raises
        ' an error.
        With dgvCuenta
            .AutoGenerateColumns = False
        End With

        ' The first search uses whatever option and text are preset. If neither option is checked,
        ' the query gets no WHERE clause and lists every row of the table.
        BuscarCuenta()
        ' A missing image in frmImg.img is ignored so the form still opens; that button is simply
        ' left without an icon.
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images.Item("buscar")
        btnAceptar.Image = frmImg.img.Images.Item("ok")
        btnCancelar.Image = frmImg.img.Images.Item("prohibido")
        On Error GoTo 0
        On Error GoTo ErrFormato
        Exit Sub
ErrFormato:
        Call f_blnError("")
    End Sub
    ''' <summary>
    ''' Returns False and focuses the empty box when the selected search option has no text. It
    ''' returns True otherwise, including when neither option is checked. The name box goes with
    ''' rbtOpcion_0 and the code box with rbtOpcion_1, matching the filters in BuscarCuenta.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If rbtOpcion_1.Checked = True Then
            If txtCodigo.Text = "" Then
                MsgBox("Debe ingresar el nombre completo o parcial para realizar la búsqueda.", vbInformation, My.Application.Info.ProductName)
                txtCodigo.Focus()
                Exit Function
            End If
        ElseIf rbtOpcion_0.Checked = True Then
            If txtNombre.Text = "" Then
                MsgBox("Debe ingresar el código completo o parcial para realizar la búsqueda.", vbInformation, My.Application.Info.ProductName)
                txtNombre.Focus()
                Exit Function
            End If
        End If
        f_blnDatosCorrectos = True
    End Function

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click


        On Error GoTo Err_Buscar
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Same check as f_blnDatosCorrectos, done inline. If the box for the selected option is
        ' empty, a message is shown and the handler returns without querying, so the grid keeps
        ' its previous results.
        If rbtOpcion_0.Checked = True Then
            If txtNombre.Text = "" Then
                MsgBox("Debe ingresar el nombre completo o parcial para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                txtNombre.Focus()
                Exit Sub
            End If
        Else
            'Si se activa la búsqueda por Código

            If rbtOpcion_1.Checked = True Then
                If txtCodigo.Text = "" Then
                    MsgBox("Debe ingresar el código completo parcial para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtCodigo.Focus()
                    Exit Sub
                End If
            End If
        End If
        BuscarCuenta()

Err_Buscar:
        Call f_blnError("")

    End Sub

    Private Sub BuscarCuenta()
        ' Built in two parts: a FROM clause chosen by mode, then a WHERE clause chosen by search
        ' option. ORDER BY Cod_Cue is appended at the query call.
        Dim m_strSQL As String


        ' Homologation mode always reads contabilidad_niif. Otherwise, oculto = "1" selects
        ' contabilidad1 and any other value selects contabilidad. Both rbtno branches give the
        ' same table, so rbtno only matters for the WHERE clause below.
        If g_strEnviar = "homologacion enviar" Then
            m_strSQL = "SELECT * FROM contabilidad_niif "

        Else


            If oculto = "1" Then

                If rbtno.Checked = True Then
                    m_strSQL = "SELECT * FROM contabilidad1 "
                Else
                    m_strSQL = "SELECT * FROM contabilidad1 "
                End If

            Else


                If rbtno.Checked = True Then
                    m_strSQL = "SELECT * FROM contabilidad "
                Else
                    m_strSQL = "SELECT * FROM contabilidad "
                End If

            End If

        End If

        ' The name search is a case-insensitive contains match: the text is uppercased and its
        ' quotes doubled, so caja d'x becomes LIKE '%CAJA D''X%' against UPPER(Nom_Cue). Every
        ' filter also restricts anno_con to g_intAño and cod_cue to between '1' and
        ' '999999999999'. Outside homologation mode, a checked rbtno adds tradicional='S' and an
        ' unchecked one adds niif='S'.
        If rbtOpcion_0.Checked = True Then
            If g_strEnviar = "homologacion enviar" Then
                m_strSQL += " WHERE UPPER(Nom_Cue) LIKE '%" & UCase(Replace(txtNombre.Text, "'", "''")) & "%'" & " AND anno_con ='" & g_intAño & "'" & " AND cod_cue BETWEEN '1' AND '999999999999'"
            Else
                If rbtno.Checked = True Then
                    m_strSQL += " WHERE UPPER(Nom_Cue) LIKE '%" & UCase(Replace(txtNombre.Text, "'", "''")) & "%'" & " AND anno_con ='" & g_intAño & "'" & " AND tradicional ='S'" & " AND cod_cue BETWEEN '1' AND '999999999999'"
                Else
                    m_strSQL += " WHERE UPPER(Nom_Cue) LIKE '%" & UCase(Replace(txtNombre.Text, "'", "''")) & "%'" & " AND anno_con ='" & g_intAño & "'" & " AND niif ='S'" & " AND cod_cue BETWEEN '1' AND '999999999999'"
                End If
            End If
        Else
            'Si se activa la búsqueda por Código

            If rbtOpcion_1.Checked = True Then
                ' The code search is a prefix match with no case change: typing 11 gives Cod_Cue
                ' LIKE '11%', which matches 11, 1105, 110505 and so on. WHERE needs no leading
                ' space here because every FROM string above ends with one.
                If g_strEnviar = "homologacion enviar" Then
                    m_strSQL += "WHERE Cod_Cue  LIKE  '" & Replace(txtCodigo.Text, "'", "''") & "%'" & " AND anno_con ='" & g_intAño & "'" & " AND cod_cue BETWEEN '1' AND '999999999999'"
                Else
                    If rbtno.Checked = True Then
                        m_strSQL += "WHERE Cod_Cue  LIKE  '" & Replace(txtCodigo.Text, "'", "''") & "%'" & " AND anno_con ='" & g_intAño & "'" & " AND tradicional ='S'" & " AND cod_cue BETWEEN '1' AND '999999999999'"
                    Else
                        m_strSQL += "WHERE Cod_Cue LIKE  '" & Replace(txtCodigo.Text, "'", "''") & "%'" & " AND anno_con ='" & g_intAño & "'" & " AND niif ='S'" & " AND cod_cue BETWEEN '1' AND '999999999999'"
                    End If
                End If
            End If
        End If

        Dim i As Integer
        With dgvCuenta
            ' SqlS.f_dsDataSet receives the full query, the table name "t" and the connection cn.
            ' DataMember must name that same "t" for the grid to bind to the returned table.
            .DataSource = SqlS.f_dsDataSet(m_strSQL & "  ORDER BY Cod_Cue", "t", cn, Nothing)
            .DataMember = "t"
            .Refresh()
        End With
        ' Styling pass over the bound rows. Codes shorter than five characters get bold 8.5-point
        ' text in four columns: 1105 (4 characters) qualifies, 110505 (6) does not. Rows whose
        ' rec_mov is "S" are drawn in blue, and a row can be both bold and blue.
        For i = 0 To dgvCuenta.Rows.Count - 1
            If Len(dgvCuenta.Rows(i).Cells("cod_cue").Value) < 5 Then
                dgvCuenta.Rows(i).Cells("cod_cue").Style.Font = New Font(Me.Font.FontFamily, 8.5, FontStyle.Bold)
                dgvCuenta.Rows(i).Cells("nom_cue").Style.Font = New Font(Me.Font.FontFamily, 8.5, FontStyle.Bold)
                dgvCuenta.Rows(i).Cells("nom_cue_niif").Style.Font = New Font(Me.Font.FontFamily, 8.5, FontStyle.Bold)
                dgvCuenta.Rows(i).Cells("rec_mov").Style.Font = New Font(Me.Font.FontFamily, 8.5, FontStyle.Bold)
            End If
            ' Blue marks exactly the rows that Enviar accepts outside homologation mode, since its
            ' gate requires rec_mov = "S".
            If dgvCuenta.Rows(i).Cells("rec_mov").Value = "S" Then
                dgvCuenta.Rows(i).Cells("cod_cue").Style.ForeColor = Color.Blue
                dgvCuenta.Rows(i).Cells("nom_cue").Style.ForeColor = Color.Blue
                dgvCuenta.Rows(i).Cells("nom_cue_niif").Style.ForeColor = Color.Blue
                dgvCuenta.Rows(i).Cells("rec_mov").Style.ForeColor = Color.Blue
            End If
        Next

    End Sub


    ''' <summary>
    ''' This button and a double-click on the grid both accept through Enviar, and both pass any
    ''' error from it to f_blnError.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        On Error GoTo Err_Enviar
        Enviar()
Err_Enviar:
        Call f_blnError("")

    End Sub

    Private Sub Enviar()

        ' A failing statement stops Enviar and the error goes to the caller's handler, so later
        ' assignments and Close do not run after an earlier one fails.
        On Error GoTo 0



        With dgvCuenta

            ' Gate for any selection: outside homologation mode only rows with rec_mov = "S" pass,
            ' while in homologation mode every row passes here. A rejected row gets the message
            ' below and the form stays open. CurrentRow is read without a check, so an empty grid
            ' raises an error that goes to the caller's handler.
            If .Item("rec_mov", dgvCuenta.CurrentRow.Index).Value = "S" Or g_strEnviar = "homologacion enviar" Then
                ' Tag is uppercased on both sides, so the caller's spelling of the form name is
                ' not case-sensitive. Targets are referenced through their default form instances,
                ' so the values land in those instances' controls.
                Select Case UCase(Me.Tag)
                    ' Writes the account into both the traditional and the NIIF registration
                    ' forms. Their NIIF code and name boxes are also filled only when the row's
                    ' niif is "S", and g_strNombreCuenta gets the name for the caller.
                    Case UCase("frmMovimientoContabilidadRegistro")
                        frmMovimientoContabilidadRegistro.txtCodC.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                        frmMovimientoContabilidadRegistro.txtnomcue.Text = .Item("nom_cue", .CurrentRow.Index).Value

                        If .Item("niif", .CurrentRow.Index).Value = "S" Then
                            frmMovimientoContabilidadRegistro.txtcodniif.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                            frmMovimientoContabilidadRegistro.txtnomcueniif.Text = .Item("nom_cue", .CurrentRow.Index).Value
                        End If

                        frmMovimientoContabilidadRegistroniif.txtCodC.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                        frmMovimientoContabilidadRegistroniif.txtnomcue.Text = .Item("nom_cue", .CurrentRow.Index).Value

                        If .Item("niif", .CurrentRow.Index).Value = "S" Then
                            frmMovimientoContabilidadRegistroniif.txtcodniif.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                            frmMovimientoContabilidadRegistroniif.txtnomcueniif.Text = .Item("nom_cue", .CurrentRow.Index).Value
                        End If

                        g_strNombreCuenta = .Item("Nom_Cue", .CurrentRow.Index).Value
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    ' The "1" variant fills only the NIIF boxes of both registration forms. It
                    ' leaves their traditional code boxes as they were and does not set
                    ' g_strNombreCuenta.
                    Case UCase("frmMovimientoContabilidadRegistro1")
                        frmMovimientoContabilidadRegistro.txtcodniif.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                        frmMovimientoContabilidadRegistro.txtnomcueniif.Text = .Item("nom_cue", .CurrentRow.Index).Value
                        frmMovimientoContabilidadRegistroniif.txtcodniif.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                        frmMovimientoContabilidadRegistroniif.txtnomcueniif.Text = .Item("nom_cue", .CurrentRow.Index).Value
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()

                    ' The reclassification target takes its name from nom_cue_niif rather than
                    ' nom_cue.
                    Case UCase("frmMovimientoContabilidadRegistro1reclasificacion")
                        frmreclasificacioncuentas.txtCodniif.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                        frmreclasificacioncuentas.txtnomcueniif.Text = .Item("nom_cue_niif", .CurrentRow.Index).Value
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()

                    ' Reached only when Tag matches none of the three cases above, so those three
                    ' take precedence over any g_strEnviar mode.
                    Case Else
                        ' The mode branches write into another form's grid and then close without
                        ' setting DialogResult, unlike the Tag branches.
                        If g_strEnviar = "Configurar Causacion Presupuesto Cuenta Debito" Then
                            If .Item("Rec_mov", .CurrentRow.Index).Value = "S" Then
                                Enviar_Causacion_Presupuesto_Debito()
                                Me.Close()
                            End If
                        ElseIf g_strEnviar = "Configurar Causacion Presupuesto Cuenta Credito" Then
                            If .Item("Rec_mov", .CurrentRow.Index).Value = "S" Then
                                Enviar_Causacion_Presupuesto_Credito()
                                Me.Close()
                            End If
                        ElseIf g_strEnviar = "homologacion enviar" Then
                            ' In homologation mode, any row whose rec_mov is not "M" is sent. That
                            ' includes rows with other rec_mov values that the gate would reject
                            ' outside this mode. An "M" row leaves the form open and shows no
                            ' message.
                            If .Item("rec_mov", .CurrentRow.Index).Value <> "M" Then
                                Enviar_homologacion()
                                Me.Close()
                            End If
                        ElseIf g_strEnviar = "Configurar Causacion Presupuesto Cuenta Credito revercion" Then
                            If .Item("Rec_mov", .CurrentRow.Index).Value = "S" Then
                                Enviar_Causacion_Presupuesto_Credito_revercion()
                                Me.Close()
                            End If

                        Else

                            ' Tag dispatch for the remaining target forms. A Tag that matches none
                            ' of these leaves the form open, writes nothing and shows no message.
                            Select Case UCase(Me.Tag)


                                ' Follows the registration pattern above: code and name are always
                                ' written, the NIIF boxes only when niif is "S", then
                                ' g_strNombreCuenta is set, DialogResult becomes OK and the form
                                ' closes.
                                Case UCase("frmMovimientoContabilidadFacturaRegistro")
                                    frmMovimientoContabilidadFacturaRegistro.txtCodC.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                                    frmMovimientoContabilidadFacturaRegistro.txtnomcue.Text = .Item("nom_Cue", .CurrentRow.Index).Value

                                    If .Item("niif", .CurrentRow.Index).Value = "S" Then
                                        frmMovimientoContabilidadFacturaRegistro.txtcodniif.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                                        frmMovimientoContabilidadFacturaRegistro.txtnomcueniif.Text = .Item("nom_Cue", .CurrentRow.Index).Value
                                    End If

                                    g_strNombreCuenta = .Item("Nom_Cue", .CurrentRow.Index).Value
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                                Case UCase("frmMovimientoContabilidadFacturaRegistro1")
                                    frmMovimientoContabilidadFacturaRegistro.txtcodniif.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                                    frmMovimientoContabilidadFacturaRegistro.txtnomcueniif.Text = .Item("nom_Cue", .CurrentRow.Index).Value
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                                ' This target receives the account code in its txtDes box; the
                                ' name reaches it only through g_strNombreCuenta.
                                Case UCase("frmcreeregistro")
                                    frmCreeRegistro.txtDes.Text = .Item("cod_cue", .CurrentRow.Index).Value
                                    g_strNombreCuenta = .Item("nom_cue", .CurrentRow.Index).Value
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                                ' The opening-balance targets fill txtCodC and txtcuenta and never
                                ' touch NIIF fields.
                                Case UCase("frmMovimientoContabilidadSaldoInicialRegistro")
                                    frmMovimientoContabilidadSaldoInicialRegistro.txtCodC.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                                    frmMovimientoContabilidadSaldoInicialRegistro.txtcuenta.Text = .Item("nom_Cue", .CurrentRow.Index).Value

                                    g_strNombreCuenta = .Item("Nom_Cue", .CurrentRow.Index).Value
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                                Case UCase("frmMovimientoContabilidadSaldoInicialRegistroniif")
                                    frmMovimientoContabilidadSaldoInicialRegistroniif.txtCodC.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                                    frmMovimientoContabilidadSaldoInicialRegistroniif.txtcuenta.Text = .Item("nom_Cue", .CurrentRow.Index).Value

                                    g_strNombreCuenta = .Item("Nom_Cue", .CurrentRow.Index).Value
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()


                                Case UCase("frmMovimientoContabilidadEgresoRegistro")
                                    frmMovimientoContabilidadEgresoRegistro.txtCodC.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                                    frmMovimientoContabilidadEgresoRegistro.txtnomcue.Text = .Item("nom_Cue", .CurrentRow.Index).Value

                                    If .Item("niif", .CurrentRow.Index).Value = "S" Then
                                        frmMovimientoContabilidadEgresoRegistro.txtcodniif.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                                        frmMovimientoContabilidadEgresoRegistro.txtnomcueniif.Text = .Item("nom_Cue", .CurrentRow.Index).Value
                                    End If

                                    g_strNombreCuenta = .Item("Nom_Cue", .CurrentRow.Index).Value
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                                Case UCase("frmMovimientoContabilidadEgresoRegistro1")
                                    frmMovimientoContabilidadEgresoRegistro.txtcodniif.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                                    frmMovimientoContabilidadEgresoRegistro.txtnomcueniif.Text = .Item("nom_Cue", .CurrentRow.Index).Value
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                                ' Exactly one pair of boxes is filled, depending on the row's niif
                                ' flag: the NIIF pair with nom_cue_niif when it is "S", the
                                ' traditional pair with nom_cue otherwise. g_strNombreCuenta is
                                ' not set here.
                                Case UCase("frmRetencionFuenteRegistro")
                                    If .Item("Niif", .CurrentRow.Index).Value = "S" Then
                                        frmRetencionFuenteRegistro.txtcueniif.Text = dgvCuenta.Item("cod_cue", .CurrentRow.Index).Value
                                        frmRetencionFuenteRegistro.txtnomniif.Text = dgvCuenta.Item("nom_cue_niif", .CurrentRow.Index).Value

                                    Else
                                        frmRetencionFuenteRegistro.txtCue.Text = dgvCuenta.Item("cod_cue", .CurrentRow.Index).Value
                                        frmRetencionFuenteRegistro.txtNom.Text = dgvCuenta.Item("nom_cue", .CurrentRow.Index).Value
                                    End If

                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                                ' The NIIF variant writes into frmRetencionFuenteRegistro's NIIF
                                ' boxes without checking the niif flag.
                                Case UCase("frmRetencionFuenteRegistroniif")
                                    frmRetencionFuenteRegistro.txtcueniif.Text = .Item("cod_cue", .CurrentRow.Index).Value
                                    frmRetencionFuenteRegistro.txtnomniif.Text = .Item("nom_cue_niif", .CurrentRow.Index).Value
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                                ' The journal target takes the code in txtCodigoContable;
                                ' otherwise it follows the same pattern as the other registration
                                ' cases.
                                Case UCase("frmMovimientoContabilidadDiarioRegistro")
                                    frmMovimientoContabilidadDiarioRegistro.txtCodigoContable.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                                    frmMovimientoContabilidadDiarioRegistro.txtnomcue.Text = .Item("nom_Cue", .CurrentRow.Index).Value

                                    If .Item("niif", .CurrentRow.Index).Value = "S" Then
                                        frmMovimientoContabilidadDiarioRegistro.txtcodniif.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                                        frmMovimientoContabilidadDiarioRegistro.txtnomcueniif.Text = .Item("nom_Cue", .CurrentRow.Index).Value
                                    End If

                                    g_strNombreCuenta = .Item("Nom_Cue", .CurrentRow.Index).Value
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                                Case UCase("frmMovimientoContabilidadDiarioRegistro1")
                                    frmMovimientoContabilidadDiarioRegistro.txtcodniif.Text = .Item("Cod_Cue", .CurrentRow.Index).Value
                                    frmMovimientoContabilidadDiarioRegistro.txtnomcueniif.Text = .Item("nom_Cue", .CurrentRow.Index).Value
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    Me.Close()
                            End Select
                        End If
                End Select

            Else


                ' Shown when the gate rejects the row. Nothing is written and the form stays open
                ' for another choice.
                MsgBox("La cuenta no se puede asignar en este nivel.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With

    End Sub

    ''' <summary>
    ''' Hands each search box to ActDes together with whether its own option is checked.
    ''' </summary>
    Private Sub ActivarObjetos()
        ActDes(txtNombre, rbtOpcion_0.Checked, txtNombre, "Vacio", "Vacio")
        ActDes(txtCodigo, rbtOpcion_1.Checked, txtCodigo, "Vacio", "Vacio")

    End Sub


    ''' <summary>
    ''' Runs on every check change of either option. The option being unchecked raises the event
    ''' too, so ActivarObjetos can run twice per switch.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtOpcion_0.CheckedChanged, rbtOpcion_1.CheckedChanged
        ActivarObjetos()
    End Sub
    Private Sub frmSelCueContabilidad_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Focus is set here because the form is visible at this point; calling Focus during Load,
        ' before the form is shown, has no effect.
        txtCodigo.Focus()

    End Sub

    Private Sub dgvCuenta_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCuenta.CellContentClick

    End Sub

    ''' <summary>
    ''' Double-clicking a row accepts it exactly as btnAceptar does.
    ''' </summary>
    Private Sub dgvCuenta_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCuenta.CellDoubleClick

        On Error GoTo Err_Enviar
        Enviar()
Err_Enviar:
        Call f_blnError("")

    End Sub
    ''' <summary>
    ''' Writes the chosen account into the current row of the budget-causation grid: the code into
    ''' Codigo_Debito and the NIIF name into Cuenta_Debito. That grid must have a current row, or
    ''' the error goes to Enviar's caller.
    ''' </summary>
    Private Sub Enviar_Causacion_Presupuesto_Debito()

        With frmConfigurarCausacionPresupuesto.dgvCausacionPresupuesto

            .Rows(.CurrentRow.Index).Cells("Codigo_Debito").Value = dgvCuenta.Item("cod_cue", dgvCuenta.CurrentRow.Index).Value
            .Rows(.CurrentRow.Index).Cells("Cuenta_Debito").Value = dgvCuenta.Item("nom_cue_niif", dgvCuenta.CurrentRow.Index).Value

        End With
    End Sub
    ''' <summary>
    ''' Same as the debit helper, but for the Codigo_Credito and Cuenta_Credito cells.
    ''' </summary>
    Private Sub Enviar_Causacion_Presupuesto_Credito()

        With frmConfigurarCausacionPresupuesto.dgvCausacionPresupuesto

            .Rows(.CurrentRow.Index).Cells("Codigo_Credito").Value = dgvCuenta.Item("cod_cue", dgvCuenta.CurrentRow.Index).Value
            .Rows(.CurrentRow.Index).Cells("Cuenta_Credito").Value = dgvCuenta.Item("nom_cue_niif", dgvCuenta.CurrentRow.Index).Value

        End With
    End Sub
    ''' <summary>
    ''' Same as the debit helper, but for the reversal cells Codigo_Credito_revercion and
    ''' Cuenta_Credito_revercion.
    ''' </summary>
    Private Sub Enviar_Causacion_Presupuesto_Credito_revercion()

        With frmConfigurarCausacionPresupuesto.dgvCausacionPresupuesto

            .Rows(.CurrentRow.Index).Cells("Codigo_Credito_revercion").Value = dgvCuenta.Item("cod_cue", dgvCuenta.CurrentRow.Index).Value
            .Rows(.CurrentRow.Index).Cells("Cuenta_Credito_revercion").Value = dgvCuenta.Item("nom_cue_niif", dgvCuenta.CurrentRow.Index).Value

        End With
    End Sub

    ''' <summary>
    ''' Copies the code, name and cod_depende of the chosen account into the current row of
    ''' frmhomologacionniif's grid. The name comes from nom_cue, since in this mode the rows are
    ''' read from contabilidad_niif. dgvCuenta must also carry a cod_depende column for this lookup
    ''' to work.
    ''' </summary>
    Private Sub Enviar_homologacion()

        With frmhomologacionniif.dgvEstadoChip

            .Rows(.CurrentRow.Index).Cells("cod_cue_niif").Value = dgvCuenta.Item("cod_cue", dgvCuenta.CurrentRow.Index).Value
            .Rows(.CurrentRow.Index).Cells("nom_cue_niif").Value = dgvCuenta.Item("nom_cue", dgvCuenta.CurrentRow.Index).Value
            .Rows(.CurrentRow.Index).Cells("cod_depende").Value = dgvCuenta.Item("cod_depende", dgvCuenta.CurrentRow.Index).Value


        End With
    End Sub


End Class
