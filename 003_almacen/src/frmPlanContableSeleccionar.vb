''' <summary>
''' Shows accounts from the contabilidad table for the year g_intAñoProcesar and lets the user pick
''' one, then writes the chosen account into a text box on another form. BuscarPlanContable builds
''' the query from the radio buttons, the search boxes and g_strNaturalezaCuenta, binds the result
''' to the grid and styles each row. The calling form must set g_strEnviar, g_strNaturalezaCuenta
''' and m_strCodigo before the form loads, because Load runs the first search from them at once.
''' Selecting a row, by button or by double-click, runs EnviarPlanContable and then closes the form.
''' </summary>
Public Class frmPlanContableSeleccionar

    ''' <summary>
    ''' Key that EnviarPlanContable matches against its Case labels to pick the target form and text
    ''' box. An empty or unknown key matches no Case, so selecting a row writes nothing but the form
    ''' still closes.
    ''' </summary>
    Friend g_strEnviar As String = ""
    ''' <summary>
    ''' The nature the accounts listed have: "D", "C", or from the calling form a filter fragment that
    ''' lists both ("C' Or nat_cue='D"), so it goes into the query as given.
    ''' </summary>
    Friend g_strNaturalezaCuenta As String = ""
    ''' <summary>
    ''' Starting code prefix, copied into txtCodigo during Load before the first search, so the grid
    ''' opens already filtered by it.
    ''' </summary>
    Friend m_strCodigo As String
    Dim m_intRow As Integer

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Execution reaches L0 whether or not an error is raised, so f_blnError is called on both
        ' paths with an empty string.
        On Error GoTo L0
        BuscarPlanContable()
L0:
        Dim strerror As String = ""
        f_blnError(strerror)
    End Sub
    ''' <summary>
    ''' Builds one SELECT from two independent choices: rbtCodigo or rbtCuenta decides whether the
    ''' text is matched against codes or names, and rbtno decides between the traditional columns
    ''' and the niif columns. Every filter is a prefix match combined with the processing year and
    ''' the account nature.
    ''' </summary>
    Private Sub BuscarPlanContable()
        Cursor.Current = Cursors.WaitCursor
        ' If neither rbtCodigo nor rbtCuenta is checked, no WHERE clause is added, and the query
        ' returns every row of every year and nature.
        Dim strsql As String = "SELECT * FROM contabilidad "
        If rbtCodigo.Checked Then
            If rbtno.Checked = True Then
                ' Traditional code search: the typed text becomes a prefix, and only rows marked
                ' tradicional = 'S' are kept. For example, "11" becomes cod_cue LIKE '11%', and
                ' "d'a" becomes 'd''a%' after the quotes are doubled. g_strNaturalezaCuenta is
                ' inserted without doubling, so the compound fragment described on that field fits
                ' inside the quotes.
                strsql = strsql + "WHERE cod_cue LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' And  anno_con = " & g_intAñoProcesar & " And tradicional = 'S' And (nat_cue= '" & g_strNaturalezaCuenta & "')"
            Else
                ' The niif code search drops the tradicional filter. Instead it keeps only rows
                ' whose cod_cue_niif compares above '0' as text, which excludes empty niif codes.
                strsql = strsql + "WHERE cod_cue_niif LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' And  anno_con = " & g_intAñoProcesar & " And cod_cue_niif > '0' and (nat_cue= '" & g_strNaturalezaCuenta & "')"

            End If
        ElseIf rbtCuenta.Checked = True Then
            If rbtno.Checked = True Then
                ' The name searches mirror the code searches, using nom_cue or nom_cue_niif with
                ' the text from txtCuenta.
                strsql = strsql + "WHERE nom_cue LIKE '" & Replace(txtCuenta.Text, "'", "''") & "%' And  anno_con = " & g_intAñoProcesar & " and tradicional = 'S' And (nat_cue= '" & g_strNaturalezaCuenta & "')"
            Else
                strsql = strsql + "WHERE nom_cue_niif LIKE '" & Replace(txtCuenta.Text, "'", "''") & "%' And  anno_con = " & g_intAñoProcesar & " and cod_cue_niif > '0' and (nat_cue= '" & g_strNaturalezaCuenta & "')"
            End If
        End If

        ' The grid binds to the table named "contabilidad" inside the returned DataSet, so
        ' DataMember must match the table name passed to f_dsDataSet.
        dgvPlanContable.DataSource = f_dsDataSet(strsql, "contabilidad", cn, Nothing)
        dgvPlanContable.DataMember = "contabilidad"

        ' The select button is enabled only when the search returns rows, so an empty result
        ' cannot be sent through the button. Double-click is handled separately.
        If dgvPlanContable.RowCount > 0 Then
            btnSeleccionar.Enabled = True
        Else
            btnSeleccionar.Enabled = False
        End If

        ' Column visibility depends only on rbtsi and uses positional indexes, so reordering the
        ' designer columns changes which ones are hidden. Row styling below uses column names and
        ' is not affected by order.
        For i = 0 To dgvPlanContable.Rows.Count - 1
            If rbtsi.Checked = True Then
                dgvPlanContable.Columns(1).Visible = False
                dgvPlanContable.Columns(3).Visible = False
                dgvPlanContable.Columns(8).Visible = False
            Else
                dgvPlanContable.Columns(1).Visible = True
                dgvPlanContable.Columns(3).Visible = True
            End If

            ' Codes shorter than five characters are shown in bold. For example, "1105" (4
            ' characters) is bold, and "110505" keeps the normal font.
            If Len(dgvPlanContable.Rows.Item(i).Cells("cod_cue").Value) < 5 Then
                dgvPlanContable.Rows.Item(i).Cells("cod_cue").Style.Font = New Font(Font.FontFamily, 8.5, FontStyle.Bold)
                dgvPlanContable.Rows.Item(i).Cells("nom_cue").Style.Font = New Font(Font.FontFamily, 8.5, FontStyle.Bold)
                dgvPlanContable.Rows.Item(i).Cells("nom_cue_niif").Style.Font = New Font(Font.FontFamily, 8.5, FontStyle.Bold)
                dgvPlanContable.Rows.Item(i).Cells("rec_mov").Style.Font = New Font(Font.FontFamily, 8.5, FontStyle.Bold)
            End If

            ' Rows whose rec_mov is "S" have four cells colored blue. Each row can be both bold
            ' and blue, since the two checks are independent.
            If dgvPlanContable.Rows.Item(i).Cells("rec_mov").Value = "S" Then
                dgvPlanContable.Rows.Item(i).Cells("cod_cue").Style.ForeColor = Color.Blue
                dgvPlanContable.Rows.Item(i).Cells("nom_cue").Style.ForeColor = Color.Blue
                dgvPlanContable.Rows.Item(i).Cells("nom_cue_niif").Style.ForeColor = Color.Blue
                dgvPlanContable.Rows.Item(i).Cells("rec_mov").Style.ForeColor = Color.Blue
            End If
        Next

    End Sub

    Private Sub frmPlanContableSeleccionar_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the first search only after the options, the image and the column setup are in place,
    ''' so the grid opens already filtered by m_strCodigo.
    ''' </summary>
    Private Sub frmPlanContableSeleccionar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' When g_strNormaniif is "N", rbtsi starts unchecked, which keeps columns 1 and 3 visible
        ' in BuscarPlanContable.
        If g_strNormaniif = "N" Then
            rbtsi.Checked = False
        End If

        ' A failure to load the search image is ignored so the form still opens. GoTo 0 turns off
        ' Resume Next before the rest of Load runs.
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images("buscar")
        On Error GoTo 0

        With dgvPlanContable
            ' Turning off automatic columns means only the columns defined in the designer appear,
            ' and the positional indexes used in BuscarPlanContable count only those columns.
            .AutoGenerateColumns = False
        End With

        txtCodigo.Text = m_strCodigo
        BuscarPlanContable()
    End Sub

    ''' <summary>
    ''' Passes each radio's checked state to ActDes for its matching text box, so the code box
    ''' follows rbtCodigo and the name box follows rbtCuenta.
    ''' </summary>
    Private Sub ActivarObjetos()
        ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtCuenta, rbtCuenta.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbtCodigo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCodigo.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub rbtCuenta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCuenta.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub btnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
        ' If EnviarPlanContable raises an error, control jumps to L0 and Me.Close is skipped, so
        ' the form stays open.
        On Error GoTo L0
        EnviarPlanContable()
        Me.Close()
L0:
        Dim strerror As String = ""
        f_blnError(strerror)
    End Sub

    ''' <summary>
    ''' Reads the grid's current row, not a clicked cell, and copies its values into controls of the
    ''' form named by g_strEnviar. Case labels compare as exact strings, so a key differing only in
    ''' case or spacing matches nothing.
    ''' </summary>
    Private Sub EnviarPlanContable()


        Select Case g_strEnviar
            Case "Cuenta Credito Orden Egreso"
                With frmOrdenEgreso
                    ' The plain variants copy only the traditional code, cod_cue.
                    .txtCodigoCredito.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Cuenta Credito Orden Produccion"
                With frmOrdenfabricacion
                    .txtCodigoCredito.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Cuenta Credito Orden Egreso1"
                With frmDatosGenerales
                    .txtCodigoCredito1.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo debito enlace ingreso"
                With frmArticuloTipoIngresoContabilidad
                    .txtCodigoDebito.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                    With dgvPlanContable
                        ' In the ingreso cases, when the row is marked tradicional = 'S', the niif
                        ' code and name from the same row are also copied into the paired niif
                        ' boxes. These cases do not check g_strNormaniif.
                        If .Item("tradicional", .CurrentRow.Index).Value = "S" Then
                            frmArticuloTipoIngresoContabilidad.txtCodigoDebitoniif.Text = .Item("cod_cue_niif", .CurrentRow.Index).Value
                            frmArticuloTipoIngresoContabilidad.txtCuentaDebitoniif.Text = .Item("nom_cue_niif", .CurrentRow.Index).Value
                        End If
                    End With
                End With
            Case "Codigo debito enlace ingreso1"
                With frmDatosGenerales
                    .txtCodigoDebito.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            ' The "niif" variants copy cod_cue_niif in place of cod_cue. This one also copies
            ' nom_cue_niif into the name box.
            Case "Codigo debito enlace ingreso niif"
                With frmArticulovnrContabilidad
                    .txtCodigoDebito.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                    .txtCuentaDebito.Text = dgvPlanContable.Item("nom_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo credito enlace ingreso"
                With frmArticuloTipoIngresoContabilidad
                    .txtCodigoCredito.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value

                    With dgvPlanContable
                        If .Item("tradicional", .CurrentRow.Index).Value = "S" Then
                            frmArticuloTipoIngresoContabilidad.txtCodigoCreditoniif.Text = .Item("cod_cue_niif", .CurrentRow.Index).Value
                            frmArticuloTipoIngresoContabilidad.txtCuentaCreditoniif.Text = .Item("nom_cue_niif", .CurrentRow.Index).Value
                        End If
                    End With

                End With
            Case "Codigo credito enlace ingreso1"
                With frmDatosGenerales
                    .txtCodigoCredito.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo credito enlace ingreso niif"
                With frmArticuloTipoIngresoContabilidad
                    ' Copies only the niif code. The name box on the target form is left
                    ' unchanged.
                    .txtCodigoCreditoniif.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo debito enlace egreso"
                With frmArticuloTipoEgresoContabilidad
                    .txtCodigoDebito.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                    ' The egreso cases copy the niif code only when g_strNormaniif is "S" and the
                    ' row is tradicional = 'S'. They never copy the niif name.
                    If g_strNormaniif = "S" Then
                        If dgvPlanContable.Item("tradicional", dgvPlanContable.CurrentRow.Index).Value = "S" Then
                            .txtCodigoDebitoniif.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                        End If
                    End If

                End With
            Case "Codigo debito enlace egreso1"
                With frmDatosGenerales
                    .txtCodigoDebito1.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo credito enlace egreso"
                With frmArticuloTipoEgresoContabilidad
                    .txtCodigoCredito.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                    If g_strNormaniif = "S" Then
                        If dgvPlanContable.Item("tradicional", dgvPlanContable.CurrentRow.Index).Value = "S" Then
                            .txtCodigoCreditoniif.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                        End If
                    End If
                End With
            Case "Codigo credito enlace egreso1"
                With frmDatosGenerales
                    ' The keys ending in "1" all write to frmDatosGenerales. Some reuse a box that
                    ' another "1" key also writes, for example txtCodigoCredito1 is shared with
                    ' "Cuenta Credito Orden Egreso1".
                    .txtCodigoCredito1.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo ingreso enlace iva"
                With frmArticuloTipoIngresoContabilidad
                    .txtCodigoIVA.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                    With dgvPlanContable
                        If .Item("tradicional", .CurrentRow.Index).Value = "S" Then
                            frmArticuloTipoIngresoContabilidad.txtCodigoIVAniif.Text = .Item("cod_cue_niif", .CurrentRow.Index).Value
                            frmArticuloTipoIngresoContabilidad.txtCuentaIVAniif.Text = .Item("nom_cue_niif", .CurrentRow.Index).Value
                        End If
                    End With
                End With
            Case "Codigo ingreso enlace iva1"
                With frmDatosGenerales
                    .txtCodigoIVA.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo ingreso enlace ica"
                With frmArticuloTipoIngresoContabilidad
                    .txtCodigoICA.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                    With dgvPlanContable
                        If .Item("tradicional", .CurrentRow.Index).Value = "S" Then
                        End If
                    End With
                End With
            Case "Codigo ingreso enlace ica1"
                With frmDatosGenerales
                    .txtCodigoICA.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo ingreso enlace iva niif"
                With frmArticuloTipoIngresoContabilidad
                    .txtCodigoIVAniif.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo egreso enlace iva"
                With frmArticuloTipoEgresoContabilidad
                    .txtCodigoIVA.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                    If g_strNormaniif = "S" Then
                        If dgvPlanContable.Item("tradicional", dgvPlanContable.CurrentRow.Index).Value = "S" Then
                            .txtCodigoIVAniif.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                        End If
                    End If
                End With
            Case "Codigo egreso enlace iva1"
                With frmDatosGenerales
                    .txtCodigoIVA1.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo egreso enlace ica"
                With frmArticuloTipoEgresoContabilidad
                    .txtCodigoICA.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                    If g_strNormaniif = "S" Then
                        If dgvPlanContable.Item("tradicional", dgvPlanContable.CurrentRow.Index).Value = "S" Then
                        End If
                    End If
                End With
            Case "Codigo egreso enlace ica1"
                With frmDatosGenerales
                    .txtCodigoICA1.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo egreso enlace costo"
                With frmArticuloTipoEgresoContabilidad
                    .txtcodigocosto.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                    If g_strNormaniif = "S" Then
                        If dgvPlanContable.Item("tradicional", dgvPlanContable.CurrentRow.Index).Value = "S" Then
                            .txtcodigocostoniif.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                        End If
                    End If
                End With
            Case "Codigo egreso enlace costo1"
                With frmDatosGenerales
                    .txtcodigocosto.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo egreso enlace descuento"
                With frmArticuloTipoEgresoContabilidad
                    .txtcodigodescuentos.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                    If g_strNormaniif = "S" Then
                        If dgvPlanContable.Item("tradicional", dgvPlanContable.CurrentRow.Index).Value = "S" Then
                            .txtcodigodescuentosniif.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                        End If
                    End If
                End With
            Case "Codigo egreso enlace descuento1"
                With frmDatosGenerales
                    .txtcodigodescuentos.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value

                End With
            ' The egreso niif keys write only the niif code box of
            ' frmArticuloTipoEgresoContabilidad and ignore tradicional and g_strNormaniif.
            Case "Codigo debito enlace egreso niif"
                With frmArticuloTipoEgresoContabilidad
                    .txtCodigoDebitoniif.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo credito enlace egreso niif"
                With frmArticuloTipoEgresoContabilidad
                    .txtCodigoCreditoniif.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo egreso enlace iva niif"
                With frmArticuloTipoEgresoContabilidad
                    .txtCodigoIVAniif.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo egreso enlace costo niif"
                With frmArticuloTipoEgresoContabilidad
                    .txtcodigocostoniif.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo egreso enlace descuento niif"
                With frmArticuloTipoEgresoContabilidad
                    .txtcodigodescuentosniif.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                End With
            ' Writes the niif code into the same box as "Codigo debito enlace ingreso niif", but
            ' leaves txtCuentaDebito unchanged.
            Case "Codigo debito enlace ingreso vnr"
                With frmArticulovnrContabilidad
                    .txtCodigoDebito.Text = dgvPlanContable.Item("cod_cue_niif", dgvPlanContable.CurrentRow.Index).Value
                End With
        End Select
    End Sub
    Private Sub dgvPlanContable_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPlanContable.CellContentClick

    End Sub

    ''' <summary>
    ''' Behaves like the select button, but it fires even when btnSeleccionar is disabled. It sends
    ''' CurrentRow rather than e.RowIndex. If there is no current row, the error path skips Close.
    ''' </summary>
    Private Sub dgvPlanContable_CellDoubleClick(ByVal sender As Object, _
                                                ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPlanContable.CellDoubleClick
        On Error GoTo L0
        EnviarPlanContable()
        Me.Close()
L0:
        Dim strerror As String = ""
        f_blnError(strerror)
    End Sub
End Class
