''' <summary>
''' Article picker dialog: the brand combo is loaded when the form is built, and Buscar queries
''' articles with their presentation, unit and brand, then copies the rows into the grid. The search
''' is filtered by code prefix, by name substring or not at all, depending on the checked radio
''' button, and optionally by brand. Selecting a row, by button or double click, stores its article
''' code in g_strEnviar and closes the form.
''' </summary>
Public Class frmArticuloSeleccionar

  ''' <summary>
  ''' Holds the cod_articulo of the chosen row. It is set only in btnSeleccionar_Click, so Cancel or
  ''' the close box leave it unchanged.
  ''' </summary>
  Friend g_strEnviar As String

  Public Sub New()

    ' Llamada necesaria para el diseñador.
    InitializeComponent()

    ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    '-- Llenar combos
    Me.LlenarCombos()

  End Sub

  Private Sub LlenarCombos()

    LlenarObjeto("alm_marca", "nom_marca", "cod_marca", "", "nom_marca", Me.cboMarca, g_strConexion, -1)
    ' The blank first item lets the user clear the brand filter, since Buscar treats empty combo
    ' text as no filter.
    Me.cboMarca.Items.Insert(0, "")

  End Sub

  Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' Errors are skipped so that a missing image key does not stop the form from loading.
    On Error Resume Next
    Me.btnBuscar.Image = mdisysfacturacion.img.Images("buscardoc")
    Me.btnSeleccionar.Image = mdisysfacturacion.img.Images("aceptar")
    Me.btnCancelar.Image = mdisysfacturacion.img.Images("cerrar")
    ' Only the designer columns are used, because Buscar fills cells by the names cod_, nom_ and
    ' so on.
    Me.dgvDatos.AutoGenerateColumns = False
    On Error GoTo 0
  End Sub

  Private Sub frm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
    Me.txtCodigo.Focus()
  End Sub

  Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
    MyBase.Dispose()
  End Sub

  Private Sub Buscar()

    ' The connection is closed first if it is open, so Open is never called on an already open
    ' connection.
    If cn.State = ConnectionState.Open Then
      cn.Close()
    End If
    cn.Open()

    Dim strSQL As String
    Dim intX As Integer = 0
    Dim dt As DataTable
    Dim strNombre As String = ""
    Dim strFiltroMarca As String = ""

    Me.dgvDatos.RowCount = 0
    Me.stbTotalRegistros.Text = ""
    Me.stbRegistroXdeY.Text = ""
    Me.stbTotalRegistros.Text = "Realizando búsqueda..."
    ' Lets the status text paint before the query blocks the UI.
    Application.DoEvents()

    ' Either no selection or the blank first item means no brand condition is added.
    If Me.cboMarca.SelectedIndex = -1 Or Me.cboMarca.Text = "" Then
      strFiltroMarca = ""
    Else
      ' Single quotes are doubled so the brand code is a valid SQL string literal.
      strFiltroMarca = "AND (alm_articulo.cod_marca = '" & Replace(pg.ItemData(Me.cboMarca, Me.cboMarca.SelectedIndex), "'", "''") & "')"
    End If

    strSQL = "SELECT alm_articulo.cod_articulo, alm_articulo.nom_articulo, alm_articulo.can_articulo, alm_articulo.pre_articulo, alm_articulo.cod_presentacion, presentacion.nom_presentacion, alm_articulo.cod_unidad_medida, unidad_medida.nom_unidad_medida, alm_articulo.cod_marca, alm_marca.nom_marca, alm_articulo.iva_articulo FROM alm_articulo INNER JOIN presentacion ON alm_articulo.cod_presentacion = presentacion.cod_presentacion INNER JOIN unidad_medida ON alm_articulo.cod_unidad_medida = unidad_medida.cod_unidad_medida INNER JOIN alm_marca ON alm_articulo.cod_marca = alm_marca.cod_marca "
    ' Code search is a prefix match, so "A1" matches A10 or A1B. Name search matches anywhere in
    ' the name. With rbtX checked, all rows are returned, ordered by name.
    If Me.rbtCodigo.Checked Then
      strSQL += "WHERE cod_articulo LIKE '" & Replace(Me.txtCodigo.Text, "'", "''") & "%' "
      strNombre = "cod_articulo"
    ElseIf Me.rbtNombre.Checked Then
      strSQL += "WHERE nom_articulo LIKE '%" & Replace(Me.txtNombre.Text, "'", "''") & "%' "
      strNombre = "nom_articulo"
    Else
      strSQL += "WHERE 1 = 1 "
      strNombre = "nom_articulo"
    End If
    strSQL += strFiltroMarca
    strSQL += "  ORDER BY " & strNombre


    dt = f_dtDataTable(strSQL, g_strConexion)
    ' With zero rows, Seleccionar is disabled, so no empty selection can be made.
    If dt.Rows.Count = 0 Then
      Me.stbTotalRegistros.Text = "No se encontraron coincidencias"
      Me.btnSeleccionar.Enabled = False
    Else
      Me.stbTotalRegistros.Text = "Total registros: " & FormatNumber(dt.Rows.Count, 0)
      Me.btnSeleccionar.Enabled = True
    End If
    ' The bar runs from 0 to the row count minus one during the loop and is reset to 0 afterwards.
    Me.pgb.Maximum = dt.Rows.Count

    For intX = 0 To dt.Rows.Count - 1

      Me.dgvDatos.Rows.Add()
      With Me.dgvDatos.Rows(Me.dgvDatos.RowCount - 1)
        .Cells("cod_").Value = dt.Rows(intX)("cod_articulo")
        .Cells("nom_").Value = dt.Rows(intX)("nom_articulo")
        .Cells("can_articulo").Value = dt.Rows(intX)("can_articulo")
        .Cells("pre_articulo").Value = dt.Rows(intX)("pre_articulo")
        .Cells("nom_marca").Value = dt.Rows(intX)("nom_marca")
        .Cells("iva_articulo").Value = dt.Rows(intX)("iva_articulo")
        .Cells("nom_presentacion").Value = dt.Rows(intX)("nom_presentacion")
        .Cells("nom_unidad_medida").Value = dt.Rows(intX)("nom_unidad_medida")
      End With
      Me.pgb.Value = intX

    Next
    Me.pgb.Value = 0

  End Sub

  Private Sub ActivarObjetos()
    pg.ActDes(Me.txtNombre, Me.rbtNombre.Checked, Nothing, "Vacio", "Vacio")
    pg.ActDes(Me.txtCodigo, Me.rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
    pg.ActDes(Me.txtX, Me.rbtX.Checked, Nothing, "Vacio", "Vacio")
  End Sub

  Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtNombre.CheckedChanged, rbtCodigo.CheckedChanged, rbtX.CheckedChanged
    ActivarObjetos()
  End Sub

  Private Sub dgvDatos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
    ' The row index is shown one-based, so index 4 of 20 rows reads "Registro: 5 de 20".
    Me.stbRegistroXdeY.Text = "Registro: " & FormatNumber(Me.dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(Me.dgvDatos.RowCount, 0)
  End Sub

  Private Sub dgvDatos_Leave(sender As Object, e As EventArgs) Handles dgvDatos.Leave
    Me.stbRegistroXdeY.Text = ""
  End Sub

  Private Sub dgvDatos_DoubleClick(sender As Object, e As EventArgs) Handles dgvDatos.DoubleClick
    If Me.dgvDatos.RowCount > 0 Then
      btnSeleccionar_Click(Me.btnSeleccionar, New System.EventArgs())
    End If
  End Sub

#Region "Botones"

  Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
    Try
      Buscar()
    Catch ex As Exception
      ' Clears the progress bar left mid-way by a failed search.
      Me.pgb.Value = 0
      pg.f_blnError("")
    End Try
  End Sub

  Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
    Try
      ' If there is no current row, the exception is reported by f_blnError and the form stays
      ' open.
      g_strEnviar = Me.dgvDatos("cod_", Me.dgvDatos.CurrentRow.Index).Value
      Close()
    Catch ex As Exception
      pg.f_blnError("")
    End Try
  End Sub

  Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
    Close()
  End Sub

  Private Sub btnRefrescarMarcas_Click(sender As Object, e As EventArgs) Handles btnRefrescarMarcas.Click
    ' Reloads the brands the same way LlenarCombos does, including the blank first item.
    LlenarObjeto("alm_marca", "nom_marca", "cod_marca", "", "nom_marca", Me.cboMarca, g_strConexion, -1)
    Me.cboMarca.Items.Insert(0, "")
  End Sub

#End Region

End Class
