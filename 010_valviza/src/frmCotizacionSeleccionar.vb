''' <summary>
''' Lets the user find a quotation by the start of its number or of the client's name, list the
''' matches in a grid and pick one. Checking an option button enables only its matching text box.
''' The search button checks that this box is not empty, then Buscar runs a grouped query and fills
''' the grid row by row. Selecting, or double-clicking a row, stores the quotation number in
''' g_strEnviar and closes the form so the opener can read it. Cancelling closes without setting
''' that field.
''' </summary>
Public Class frmCotizacionSeleccionar
  '
  Friend g_strEnviar As String
  '
  '=======================================================================================
  '   AL CARGAR EL FORMULARIO
  '=======================================================================================
  '
  Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    '
    On Error Resume Next

    ' Resume Next lets the form still load if an image key is missing from the shared list.
    btnBuscar.Image = mdisysfacturacion.img.Images("buscardoc")
    btnSeleccionar.Image = mdisysfacturacion.img.Images("aceptar")
    btnCancelar.Image = mdisysfacturacion.img.Images("cerrar")

    dgvDatos.AutoGenerateColumns = False

    On Error GoTo 0
    '
  End Sub
  '
  Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    ' Focus is set in Shown, not Load, because a control cannot take focus before the form is
    ' visible.
    txtNumeroCotizacion.Focus()
  End Sub
  '
  '=======================================================================================
  '   AL CERRAR EL FORMULARIO
  '=======================================================================================
  '
  Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    ' The g_strEnviar field is plain managed data, so the opener can still read it after this
    ' disposal.
    MyBase.Dispose()
  End Sub
  '
  '=======================================================================================
  '   BUSQUEDAS
  '=======================================================================================
  '
  Private Sub Buscar()
    Dim strSQL As String, dtDatos As DataTable
    Dim intPos As Integer = 0
    ' This is the default sort, used when neither the number option nor the name option adds its
    ' own.
    Dim strOrderBy As String = "alm_cotizacion_encabezado.num_cotizacion"
    '
    dgvDatos.RowCount = 0
    ' The count and position texts are cleared so results from an earlier search are not shown
    ' while the new one runs.
    stbTotalRegistros.Text = ""
    stbRegistroXdeY.Text = ""
    '
    stbTotalRegistros.Text = "Realizando búsqueda..."
    ' DoEvents repaints the status text before the query blocks the UI thread.
    Application.DoEvents()
    '
    strSQL = "SELECT alm_cotizacion_encabezado.num_cotizacion, " & _
                   "alm_cotizacion_encabezado.fec_cotizacion, " & _
                   "tercero.nom_ter, " & _
                   "CASE alm_cotizacion_encabezado.for_pago " & _
                        "WHEN 'C' THEN 'Contado' " & _
                        "ELSE 'Crédito' " & _
                   "END AS pago, " & _
                   "COUNT(alm_cotizacion_detalle.cod_articulo) AS articulos, " & _
                   "SUM(alm_cotizacion_detalle.can_articulo) AS total " & _
              "FROM alm_cotizacion_encabezado " & _
              "INNER JOIN alm_cotizacion_detalle " & _
                 "ON alm_cotizacion_encabezado.num_cotizacion = alm_cotizacion_detalle.num_cotizacion " & _
              "INNER JOIN tercero " & _
                 "ON alm_cotizacion_encabezado.cod_ter_cliente = tercero.cod_ter " & _
          "GROUP BY alm_cotizacion_encabezado.num_cotizacion, " & _
              "alm_cotizacion_encabezado.fec_cotizacion, " & _
              "tercero.nom_ter, " & _
              "alm_cotizacion_encabezado.for_pago "

    ' The filter goes in HAVING because it follows GROUP BY. Doubling apostrophes keeps one typed
    ' in the text as a literal. The trailing % makes a prefix match: "12" matches 120 and 1234.
    ' With the third option checked, no filter is added and every quotation is listed.
    If rbtCodigo.Checked = True Then
      strSQL += "HAVING alm_cotizacion_encabezado.num_cotizacion LIKE '" & Replace(txtNumeroCotizacion.Text, "'", "''") & "%' "
      strOrderBy = "alm_cotizacion_encabezado.num_cotizacion"
    ElseIf rbtNombre.Checked = True Then
      strSQL += "HAVING nom_ter LIKE '" & Replace(txtCliente.Text, "'", "''") & "%' "
      strOrderBy = "nom_ter"
    End If
    strSQL += "  " & _
              "ORDER BY " & strOrderBy
    ' The inner joins mean a quotation with no detail rows, or with no matching client, never
    ' appears. articulos counts detail lines and total sums their quantities.
    dtDatos = SqlS.f_dtDataTable(strSQL, g_strConexion)
    '
    If dtDatos.Rows.Count = 0 Then
      stbTotalRegistros.Text = "No se encontraron coincidencias"
      ' Selecting stays disabled on an empty result, so there is no current row to read.
      btnSeleccionar.Enabled = False
    Else
      stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtDatos.Rows.Count, 0)
      btnSeleccionar.Enabled = True
    End If
    '
    pgb.Maximum = dtDatos.Rows.Count
    '
    For intPos = 0 To dtDatos.Rows.Count - 1
      ' Each new row is appended last, so the With block fills it through RowCount - 1.
      dgvDatos.Rows.Add()

      With dgvDatos.Rows(dgvDatos.RowCount - 1)
        .Cells("num_cotizacion").Value = dtDatos.Rows(intPos).Item("num_cotizacion")
        ' The date is stored as dd/MM/yyyy text, so the grid sorts it as a string and not by date.
        .Cells("fec_cotizacion").Value = Format(dtDatos.Rows(intPos).Item("fec_cotizacion"), "dd/MM/yyyy")
        .Cells("nom_ter").Value = dtDatos.Rows(intPos).Item("nom_ter")
        .Cells("pago").Value = dtDatos.Rows(intPos).Item("pago")
        .Cells("articulos").Value = dtDatos.Rows(intPos).Item("articulos")
        .Cells("total").Value = dtDatos.Rows(intPos).Item("total")
      End With
      '
      pgb.Value = intPos
    Next
    '
    pgb.Value = 0
  End Sub
  '
  '=======================================================================================
  '   ACTIVAR OBJETOS
  '=======================================================================================
  '
  Private Sub ActivarObjetos()
    ' Each text box is enabled only while its own option button is checked.
    pg.ActDes(txtCliente, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
    pg.ActDes(txtNumeroCotizacion, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
    pg.ActDes(txtX, rbtX.Checked, Nothing, "Vacio", "Vacio")
  End Sub
  '
  '=======================================================================================
  '   EVENTOS CLICK DEL GRUPO DE OPCIONES
  '=======================================================================================
  '
  Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtCodigo.CheckedChanged, rbtNombre.CheckedChanged, rbtX.CheckedChanged
    '
    ActivarObjetos()
    '
  End Sub
  '
  '=======================================================================================
  '   EVENTOS DEL DEL GRID
  '=======================================================================================
  '
  Private Sub dgvDatos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
    ' CurrentRow.Index is zero-based, so the third of 10 rows shows "Registro: 3 de 10".
    stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
  End Sub
  '
  Private Sub dgvDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDatos.Leave
    stbRegistroXdeY.Text = ""
  End Sub
  '
  Private Sub dgvDatos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDatos.DoubleClick
    ' The guard keeps a double-click on an empty grid from reaching the selection code with no
    ' current row.
    If dgvDatos.RowCount > 0 Then
      btnSeleccionar_Click(btnSeleccionar, New System.EventArgs)
    End If
  End Sub
  '
  '=======================================================================================
  '   EVENTOS CLICK DE LOS BOTONES
  '=======================================================================================
  '
  Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
    ' Only the text box of the checked option is validated, and an empty value stops before any
    ' query runs.
    Try
      If rbtNombre.Checked = True Then
        '
        If txtCliente.Text = "" Then
          MsgBox("Debe ingresar el nombre para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
          txtCliente.Focus()
          Exit Sub
        End If
        '
      ElseIf rbtCodigo.Checked = True Then
        '
        If txtNumeroCotizacion.Text = "" Then
          MsgBox("Debe ingresar el número de la cotización para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
          txtNumeroCotizacion.Focus()
          Exit Sub
        End If
        '
      ElseIf rbtX.Checked = True Then
        '
        If txtX.Text = "" Then
          MsgBox("Debe ingresar x para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
          txtX.Focus()
          Exit Sub
        End If
        '
      End If
      '
      Buscar()
      '
    Catch ex As Exception
      ' The progress bar is reset because a failure inside Buscar can leave it partly filled.
      pgb.Value = 0
      '
      pg.f_blnError("")
    End Try
  End Sub
  '
  Private Sub btnSeleccionar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
    Try
      ' The number is copied before Close so the opener finds it in g_strEnviar afterwards.
      g_strEnviar = CStr(dgvDatos.Item("num_cotizacion", dgvDatos.CurrentRow.Index).Value)
      Close()
    Catch ex As Exception
      pg.f_blnError("")
    End Try
  End Sub
  '
  Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
    ' Cancel leaves g_strEnviar unassigned.
    Close()
  End Sub
  '
End Class
