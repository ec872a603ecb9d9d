''' <summary>
''' A picker form that lists the dependencia rows of a chosen subregion and copies the picked row
''' into another open form. The constructor fills the cbogrupo combo, Button1 loads the grid for the
''' selected entry, and accepting (the Aceptar button or a double-click) sends the current row
''' onward according to m_strEnviar. The caller must set m_strEnviar before showing the form. If it
''' matches no case, nothing is copied, but the form still closes whenever the grid has rows.
''' </summary>
Public Class frmmunicipioseleccionar

    ''' <summary>
    ''' Set by the calling form to one of the exact Case strings below, which decides which form and
    ''' which text boxes receive the selected row's values.
    ''' </summary>
    Friend m_strEnviar As String = ""
    Private m_intRow As Integer

    Private Sub frmmunicipioseleccionar_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form disposes itself on close, so a closed instance cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub frmmunicipioseleccionar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Missing image keys are ignored here, and GoTo 0 restores normal error raising for the
        ' grid setup that follows.
        On Error Resume Next
        Me.btnAceptar.Image = frmImg.img.Images("ok")
        Me.btnCancelar.Image = frmImg.img.Images("prohibido")
        On Error GoTo 0
        With Me.dgvCentroCosto
            ' Only designer-defined columns appear, so every column name read by the copy methods
            ' must exist in the grid's designer layout.
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub LlenarCentroCosto()
        Dim strError As String
        With dgvCentroCosto
            ' Filters by the selected combo item's itemdata, doubling single quotes so a value
            ' such as O'X is sent as O''X; Button1 checks the combo text before this runs.
            .DataSource = f_dsDataSet("SELECT * FROM dependencia WHERE cod_reg='" & Replace(CStr(cbogrupo.Items(cbogrupo.SelectedIndex).itemdata), "'", "''") & "' " & _
             "ORDER BY nom_dependencia", "dependencia", cn, Nothing)
            ' Must match the table name "dependencia" given to f_dsDataSet, or the grid binds to
            ' nothing.
            .DataMember = "dependencia"
            .Refresh()
        End With
        strError = ""
        f_blnError(strError)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' With an empty grid there is no current row to copy, so the form stays open instead.
        If dgvCentroCosto.RowCount > 0 Then
            Select Case m_strEnviar
                Case "comprobante_diario" : OrdenIngreso()
                Case "Orden de Egreso" : OrdenEgreso()
                Case "comprobante egreso" : Egreso()
                Case "comprobante egreso1" : Egreso1()
                Case "comprobante factura" : factura()
                Case "Imprimir Orden Ingreso" : EnviarOrdenIngresoImprimir()
                Case "Imprimir Orden Egreso" : EnviarOrdenEgresoImprimir()
            End Select
            Me.Close()
        End If
    End Sub

    Private Sub OrdenIngreso()
        With frmgraficasRegistro
            .txtDepartamento.Text = dgvCentroCosto.Item("nom_indicador", dgvCentroCosto.CurrentRow.Index).Value
            ' The stored magnitudes value is 1-based while combo indexes start at 0, so a value of
            ' 3 selects index 2.
            .cbomagnitudes.SelectedIndex = dgvCentroCosto.Item("magnitudes", dgvCentroCosto.CurrentRow.Index).Value - 1
            ' Joins the definition, a fixed label and the description with no separator between
            ' them.
            .txtdetalle.Text = dgvCentroCosto.Item("def_indicador", dgvCentroCosto.CurrentRow.Index).Value & "DESCIPCION DEL CALCULO" & dgvCentroCosto.Item("des_indicador", dgvCentroCosto.CurrentRow.Index).Value
        End With
    End Sub
    Private Sub OrdenEgreso()
        With frmMovimientoContabilidadRegistro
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
        With frmgraficasRegistro
            ' The same cod_dependencia value goes into both txtmunicipio and txtcodigo, and
            ' txtmeta_enero below always receives the fixed text "10".
            .txtmunicipio.Text = dgvCentroCosto.Item("cod_dependencia", dgvCentroCosto.CurrentRow.Index).Value
            .txtcodigo.Text = dgvCentroCosto.Item("cod_dependencia", dgvCentroCosto.CurrentRow.Index).Value
            .txtDepartamento.Text = dgvCentroCosto.Item("nom_dependencia", dgvCentroCosto.CurrentRow.Index).Value
            .txtdetalle.Text = dgvCentroCosto.Item("nom_dependencia", dgvCentroCosto.CurrentRow.Index).Value
            .txtmeta_enero.Text = "10"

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

    ''' <summary>
    ''' Repeats the accept path of btnAceptar_Click, so any new m_strEnviar case must be added in
    ''' both places.
    ''' </summary>
    Private Sub dgvCentroCosto_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellDoubleClick
        If dgvCentroCosto.RowCount > 0 Then
            Select Case m_strEnviar
                Case "comprobante_diario" : OrdenIngreso()
                Case "Orden de Egreso" : OrdenEgreso()
                Case "comprobante egreso" : Egreso()
                Case "comprobante egreso1" : Egreso1()
                Case "comprobante factura" : factura()
                Case "Imprimir Orden Ingreso" : EnviarOrdenIngresoImprimir()
                Case "Imprimir Orden Egreso" : EnviarOrdenEgresoImprimir()
            End Select
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Without a sector the grid is not loaded and the user is told to pick one.
        If cbogrupo.Text = "" Then
            MsgBox("Debe seleccinar un sector.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Exit Sub
        End If
        Call LlenarCentroCosto()
    End Sub

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LlenarObjeto("subregion", "cod_reg + ' -> ' + nom_reg", "cod_reg", "", "nom_reg", Me.cbogrupo, g_strConexion, -1)
    End Sub
End Class
