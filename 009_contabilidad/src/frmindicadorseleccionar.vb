''' <summary>
''' A selection dialog for indicators: the constructor fills the sector combo with the sectors of
''' the current dependency, Button1 loads the matching indicador rows into the grid, and accepting
''' or double-clicking a row copies fields of the current row into another open form before closing.
''' The caller must set m_strEnviar before showing the dialog, because that string alone picks which
''' target form receives the values. A value that matches no case only closes the dialog.
''' </summary>
Public Class frmindicadorseleccionar

    ''' <summary>
    ''' Routing key written by the calling form; with the empty default no Case branch runs.
    ''' </summary>
    Friend m_strEnviar As String = ""
    Dim m_intRow As Integer

    Public Sub New()

        InitializeComponent()

        ' Single quotes in the dependency code are doubled so the code can sit inside the SQL
        ' string literal.
        Call SqlS.LlenarObjeto("sector", "cod_sector + ' -> ' + nom_sector", "cod_sector", "cod_dependencia='" & Replace(g_strCodigoDependencia, "'", "''") & "' ", "nom_sector", cbogrupo, g_strConexion, -1)

    End Sub

    Private Sub frmindicadorseleccionar_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmindicadorseleccionar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images.Item("ok")
        btnCancelar.Image = frmImg.img.Images.Item("prohibido")
        On Error GoTo 0

        With dgvCentroCosto
            ' Only the columns defined at design time are shown, and the copy routines read cells
            ' by those column names, so a renamed column breaks them.
            .AutoGenerateColumns = False
        End With

    End Sub

    Private Sub LlenarCentroCosto()

        With dgvCentroCosto

            ' The sector filter comes from the itemdata of the selected combo item, so a combo
            ' item has to be selected before this runs.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM indicador WHERE cod_dependencia ='" & Replace(g_strCodigoDependencia, "'", "''") & "' and cod_subsector='" & Replace(CStr(cbogrupo.Items(cbogrupo.SelectedIndex).itemdata), "'", "''") & "' " & _
                                            "ORDER BY nom_indicador", "indicador", cn, Nothing)

            ' The member name must match the "indicador" table name passed to the query above.
            .DataMember = "indicador"
            .Refresh()
        End With

        Dim error_consulta As String = ""
        Call pg.f_blnError(error_consulta)

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' Every copy routine reads CurrentRow, so an empty grid skips the copy and the close.
        If dgvCentroCosto.RowCount > 0 Then

            Select Case m_strEnviar

                Case "comprobante_diario"

                    Call OrdenIngreso()
                Case "Orden de Egreso"
                    Call OrdenEgreso()
                Case "comprobante egreso"
                    Call Egreso()
                Case "comprobante egreso1"
                    Call Egreso1()
                Case "comprobante factura"
                    Call factura()
                Case "Imprimir Orden Ingreso"
                    Call EnviarOrdenIngresoImprimir()
                Case "Imprimir Orden Egreso"
                    Call EnviarOrdenEgresoImprimir()

            End Select

            ' Runs whether or not a case matched.
            Me.Close()

        End If

    End Sub

    Private Sub OrdenIngreso()
        With frmgraficasRegistro
            .txtDepartamento.Text = dgvCentroCosto.Item("nom_indicador", dgvCentroCosto.CurrentRow.Index).Value
            ' The stored magnitude is one-based and the combo index is zero-based, so a value of 3
            ' selects index 2.
            .cbomagnitudes.SelectedIndex = (dgvCentroCosto.Item("magnitudes", dgvCentroCosto.CurrentRow.Index).Value) - 1
            ' Concatenates the definition, a fixed label and the description with no separator
            ' between them.
            .txtdetalle.Text = dgvCentroCosto.Item("def_indicador", dgvCentroCosto.CurrentRow.Index).Value & "DESCIPCION DEL CALCULO" & dgvCentroCosto.Item("des_indicador", dgvCentroCosto.CurrentRow.Index).Value
        End With
    End Sub
    Private Sub OrdenEgreso()
        With frmMovimientoContabilidadRegistro
            ' This routine and the next three copy the same two columns, cost centre code and
            ' name, and differ only in which form receives them.
            .txtcodcosto.Text = dgvCentroCosto.Item("cod_centro_costo", dgvCentroCosto.CurrentRow.Index).Value
            .txtnomcosto.Text = dgvCentroCosto.Item("nom_centro_costo", dgvCentroCosto.CurrentRow.Index).Value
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
        With frmMovimientoContabilidadFacturaRegistro
            .txtcodcosto.Text = dgvCentroCosto.Item("cod_centro_costo", dgvCentroCosto.CurrentRow.Index).Value
            .txtnomcosto.Text = dgvCentroCosto.Item("nom_centro_costo", dgvCentroCosto.CurrentRow.Index).Value
        End With
    End Sub

    Private Sub EnviarOrdenIngresoImprimir()
        With frmMovimientoContabilidadRegistro

        End With
    End Sub
    Private Sub EnviarOrdenEgresoImprimir()

    End Sub

    Private Sub dgvCentroCosto_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellClick

    End Sub

    Private Sub dgvCentroCosto_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellContentClick

    End Sub


    Private Sub dgvCentroCosto_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellDoubleClick

        ' Repeats the btnAceptar_Click dispatch, so a new m_strEnviar value has to be added in
        ' both places.
        If dgvCentroCosto.RowCount > 0 Then

            Select Case m_strEnviar
                Case "comprobante_diario"
                    Call OrdenIngreso()
                Case "Orden de Egreso"
                    Call OrdenEgreso()
                Case "comprobante egreso"
                    Call Egreso()
                Case "comprobante egreso1"
                    Call Egreso1()
                Case "comprobante factura"
                    Call factura()
                Case "Imprimir Orden Ingreso"
                    Call EnviarOrdenIngresoImprimir()
                Case "Imprimir Orden Egreso"
                    Call EnviarOrdenEgresoImprimir()

            End Select

            Me.Close()

        End If

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        ' An empty sector text shows a message and leaves the grid unchanged.
        If cbogrupo.Text = "" Then

            MsgBox("Debe seleccinar un sector.", MsgBoxStyle.Information, My.Application.Info.ProductName)

            Exit Sub
        Else
            LlenarCentroCosto()
        End If

    End Sub
End Class
