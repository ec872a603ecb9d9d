''' <summary>
''' Lets the user pick a program, then a strategy, and sends data from it to another form. The
''' constructor fills cbogrupo from table bsc. Button1 loads that program's strategies into
''' dgvCentroCosto, and entering a strategy row loads its tactics into dgvSubgrupo. Accept or a
''' double-click copies the current row, plus the ticked tactics for "comprobante factura", into the
''' form that m_strEnviar names, then closes. The caller must set m_strEnviar before the user
''' accepts; an unmatched value copies nothing, but the form still closes.
''' </summary>
Public Class frmprogramaseleccionar
    ' Variable para enviar por parametro el nombre del formulario que lo llamo

    Friend m_strEnviar As String = ""

    Private m_intRow As Integer
    ''' <summary>
    ''' Holds the cod_estrategias of the last row whose tactics were loaded; it stays empty when
    ''' that strategy has no tactics.
    ''' </summary>
    Private tipo As String

    Private Sub frmprogramaseleccionar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    Private Sub frmprogramaseleccionar_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' A missing image key in frmImg must not stop the form from loading, so errors are ignored
        ' for these two lines only and normal handling resumes right after.
        On Error Resume Next
        Me.btnAceptar.Image = frmImg.img.Images("ok")
        Me.btnCancelar.Image = frmImg.img.Images("prohibido")
        On Error GoTo 0

        With dgvCentroCosto
            ' Only the designer columns are shown, and the code reads them by name, e.g.
            ' cod_estrategias and nom_estrategias.
            .AutoGenerateColumns = False
        End With

    End Sub

    Private Function TextoSql(ByVal valor As Object) As String
        ' Doubles single quotes so a value keeps its SQL literal balanced, e.g. O'Neil becomes
        ' O''Neil; Nothing becomes an empty string.
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    Private Sub LlenarCentroCosto()
        Dim strError As String = ""
        With dgvCentroCosto

            ' Needs a selected item in cbogrupo, whose itemdata supplies cod_sector; Button1_Click
            ' checks the combo text before calling this.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM estrategias WHERE cod_dependencia ='" & TextoSql(g_strCodigoDependencia) & "' and cod_sector='" & TextoSql(cbogrupo.Items(cbogrupo.SelectedIndex).itemdata) & "' " &
                                           "ORDER BY nom_estrategias", "estrategias", cn, Nothing)
            .DataMember = "estrategias"
            .Refresh()
            .Refresh()

        End With

        pg.f_blnError(strError)

    End Sub

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        ' CurrentRow is used by every target routine, so an empty grid exits without closing the
        ' form.
        If dgvCentroCosto.RowCount <= 0 Then Exit Sub


        Select Case m_strEnviar
            Case "comprobante_diario"
                OrdenIngreso()

            Case "Orden de Egreso"
                OrdenEgreso()

            Case "comprobante egreso"
                Egreso()

            Case "comprobante egreso1"
                Egreso1()

            Case "comprobante factura"
                factura()

            Case "Imprimir Orden Ingreso"
                EnviarOrdenIngresoImprimir()

            Case "Imprimir Orden Egreso"
                EnviarOrdenEgresoImprimir()


        End Select

        Me.Close()

    End Sub


    Private Sub OrdenIngreso()

        With frmgraficasRegistro

            .txtDepartamento.Text = dgvCentroCosto.Item("nom_indicador", dgvCentroCosto.CurrentRow.Index).Value
            ' magnitudes is one-based while the combo index is zero-based, so a stored 3 selects
            ' index 2.
            .cbomagnitudes.SelectedIndex = dgvCentroCosto.Item("magnitudes", dgvCentroCosto.CurrentRow.Index).Value - 1
            ' The definition and the description are joined around a fixed label with no
            ' separating spaces.
            .txtdetalle.Text = dgvCentroCosto.Item("def_indicador", dgvCentroCosto.CurrentRow.Index).Value & "DESCIPCION DEL CALCULO" &
                               dgvCentroCosto.Item("des_indicador", dgvCentroCosto.CurrentRow.Index).Value



        End With
    End Sub

    Private Sub OrdenEgreso()

        With frmgraficasRegistro

            .txtobjetivo.Text = dgvCentroCosto.Item("nom_estrategias", dgvCentroCosto.CurrentRow.Index).Value

        End With

    End Sub


    Private Sub Egreso()

        With frmMovimientoContabilidadEgresoRegistro

            .txtcodcosto.Text = dgvCentroCosto.Item("cod_centro_costo", dgvCentroCosto.CurrentRow.Index).Value
            .txtnomcosto.Text = dgvCentroCosto.Item("nom_centro_costo", dgvCentroCosto.CurrentRow.Index).Value

        End With

    End Sub
    Private Sub Egreso1()

        With frmMovimientoContabilidadRegistroniif

            .txtcodcosto.Text = dgvCentroCosto.Item("cod_centro_costo", dgvCentroCosto.CurrentRow.Index).Value
            .txtnomcosto.Text = dgvCentroCosto.Item("nom_centro_costo", dgvCentroCosto.CurrentRow.Index).Value

        End With

    End Sub
    Private Sub factura()

        Dim g As Integer

        With frmgraficasRegistro
            .txtcodestrategia.Text = dgvCentroCosto.Item("cod_estrategias", dgvCentroCosto.CurrentRow.Index).Value
            .txtnomestrategia.Text = dgvCentroCosto.Item("nom_estrategias", dgvCentroCosto.CurrentRow.Index).Value


            ' The target grid is rebuilt from scratch with only the tactics whose asignar box is
            ' ticked; five tactics with two ticked give two rows.
            .dgvSubgrupo.Rows.Clear()
            For g = 0 To dgvSubgrupo.Rows.Count - 1
                If dgvSubgrupo.Item("asignar", g).Value = True Then

                    ' Rows.Add returns the index of the new row, which the inner With then fills.
                    Dim intFila As Integer = .dgvSubgrupo.Rows.Add()
                    With .dgvSubgrupo.Rows(intFila)
                        .Cells("cod_tactica").Value = dgvSubgrupo.Rows(g).Cells("cod_tactica").Value
                        .Cells("nom_tactica").Value = dgvSubgrupo.Rows(g).Cells("nom_tactica").Value
                        .Cells("cod_estrategias1").Value = dgvSubgrupo.Rows(g).Cells("cod_estrategias1").Value

                    End With
                End If
            Next

        End With
    End Sub

    Private Sub EnviarOrdenIngresoImprimir()

        With frmMovimientoContabilidadRegistro



        End With
    End Sub

    Private Sub EnviarOrdenEgresoImprimir()


    End Sub

    Private Sub dgvCentroCosto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCentroCosto.CellClick

    End Sub
    ''' <summary>
    ''' Called from RowEnter with the entered row; it lists the tactics of that row's strategy
    ''' within the current dependency.
    ''' </summary>
    Public Sub LlenarSubgrupo(ByVal RowIndex As Integer)

        Dim intCounter As Integer
        Dim dtt As DataTable

        dgvSubgrupo.Rows.Clear()

        ' The grid is cleared before this check, so it stays empty when the row index is not a project row.
        If RowIndex < 0 OrElse RowIndex >= dgvCentroCosto.RowCount Then Exit Sub

        tipo = ""

        ' This query runs on the g_strConexion connection string, while the strategy list uses cn.
        dtt = SqlS.f_dtDataTable("SELECT * FROM tacticas WHERE cod_dependencia ='" & TextoSql(g_strCodigoDependencia) & "' and cod_estrategias = " & "'" & TextoSql(dgvCentroCosto.Item("cod_estrategias", RowIndex).Value) & "'", g_strConexion)
        If dtt.Rows.Count > 0 Then

            For intCounter = 0 To dtt.Rows.Count - 1
                ' Assigned on each pass with the same value, so it is only set when at least one
                ' tactic exists.
                tipo = dgvCentroCosto.Item("cod_estrategias", RowIndex).Value
                dgvSubgrupo.Rows.Add()

                ' The row just added is always the last one, so its cells are filled through
                ' RowCount - 1.
                With dgvSubgrupo.Rows(dgvSubgrupo.RowCount - 1)

                    .Cells("cod_tactica").Value = dtt.Rows(intCounter).Item("cod_tactica")

                    .Cells("nom_tactica").Value = dtt.Rows(intCounter).Item("nom_tactica")

                    .Cells("cod_estrategias1").Value = dtt.Rows(intCounter).Item("cod_estrategias")

                End With

            Next
        End If

    End Sub

    Private Sub dgvCentroCosto_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCentroCosto.CellDoubleClick

        If dgvCentroCosto.RowCount <= 0 Then Exit Sub

        ' Same dispatch as btnAceptar_Click; a new caller value must be added to both lists.
        Select Case m_strEnviar

            Case "comprobante_diario"
                OrdenIngreso()

            Case "Orden de Egreso"
                OrdenEgreso()

            Case "comprobante egreso"
                Egreso()

            Case "comprobante egreso1"
                Egreso1()

            Case "comprobante factura"
                factura()

            Case "Imprimir Orden Ingreso"
                EnviarOrdenIngresoImprimir()

            Case "Imprimir Orden Egreso"
                EnviarOrdenEgresoImprimir()

        End Select

        Me.Close()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' An empty combo text means no program was chosen, so the strategy query is not run.
        If cbogrupo.Text = "" Then
            MsgBox("Debe seleccinar un programa.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Exit Sub
        End If
        LlenarCentroCosto()


    End Sub

    Public Sub New()
        InitializeComponent()
        ' Runs in the constructor, so g_strCodigoDependencia must already be set when the form is
        ' created. It loads the bsc reports of type 'N', shown as "code -> name" and sorted by
        ' name.
        SqlS.LlenarObjeto("bsc", "cod_informe + ' -> ' + nom_informe", "cod_informe", "cod_dependencia='" & TextoSql(g_strCodigoDependencia) & "' and tipo='N' ", "nom_informe", Me.cbogrupo, g_strConexion, -1)

    End Sub

    Private Sub dgvCentroCosto_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCentroCosto.CellContentClick

    End Sub

    Private Sub dgvCentroCosto_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCentroCosto.RowEnter
        ' Each row entered rebuilds dgvSubgrupo, so ticks made on one strategy's tactics are lost
        ' when the user moves to another row before accepting.
        If dgvCentroCosto.Rows(e.RowIndex).Cells("cod_estrategias").Value IsNot Nothing And dgvCentroCosto.RowCount > 0 Then LlenarSubgrupo(e.RowIndex)

    End Sub


End Class
