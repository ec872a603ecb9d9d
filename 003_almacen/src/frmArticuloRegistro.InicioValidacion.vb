' Builds the item or service entry form and checks its fields before they are used. The
' constructor first calls InitializeComponent so that the controls exist. It then fills the lookup
' combo boxes and the receipt and issue type grids from the database through g_strConexion, and
' adds one fixed row to dgvvna. f_blnDatosCorrectos checks the fields in a fixed order and stops
' at the first one that fails. It shows a message, focuses the field where one is named, and
' returns the default False; it returns True only when every check passes.
Partial Public Class frmArticuloRegistro
    Inherits System.Windows.Forms.Form

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Dim data As DataTable
        Dim i As Integer
        ' Each combo is loaded from its table with a display column and a code column.
        SqlS.LlenarObjeto( _
                    "unidad_medida", "nom_unidad_medida", "cod_unidad_medida", "", "", cboUnidadMedida, g_strConexion, -1)
        SqlS.LlenarObjeto( _
                            "presentacion", "nom_presentacion", "cod_presentacion", "", "", cboPresentacion, g_strConexion, -1)

        ' The display text joins code and name in SQL, so a group with code 05 and name Tools
        ' shows as "05 -> Tools"; only this call passes a fifth argument.
        SqlS.LlenarObjeto( _
                         "alm_grupo", "cod_grupo + ' -> ' + nom_grupo", "cod_grupo", "", "nom_grupo", cboGrupo, g_strConexion, -1)
        SqlS.LlenarObjeto( _
                        "alm_linea", "nom_linea", "cod_linea", "", "", cboLinea, g_strConexion, -1)
        SqlS.LlenarObjeto( _
                        "alm_modelo", "nom_modelo", "cod_modelo", "", "", cboModelo, g_strConexion, -1)
        SqlS.LlenarObjeto( _
                       "alm_referencia", "nom_referencia", "cod_referencia", "", "", cboReferencia, g_strConexion, -1)
        SqlS.LlenarObjeto( _
                       "alm_marca", "nom_marca", "cod_marca", "", "", cboMarca, g_strConexion, -1)

        ' The rows come back sorted by name, so the grid lists the types alphabetically; an empty
        ' table leaves the grid with no rows.
        data = SqlS.f_dtDataTable("SELECT * FROM alm_orden_ingreso_tipo ORDER BY nom_tipo_ingreso", g_strConexion)
        For i = 0 To data.Rows.Count - 1
            dgvIngreso.Rows.Add()
            ' Rows.Add appends at the end, so RowCount - 1 points at the row just added.
            With dgvIngreso.Rows(dgvIngreso.RowCount - 1)
                ' Every receipt type starts checked.
                .Cells.Item("aplica_ingreso").Value = True
                .Cells.Item("cod_tipo_ingreso").Value = data.Rows(i).Item("cod_tipo_ingreso")
                .Cells.Item("nom_tipo_ingreso").Value = data.Rows(i).Item("nom_tipo_ingreso")
            End With
        Next

        ' The issue types fill dgvEgreso the same way, also starting checked.
        data = SqlS.f_dtDataTable("SELECT * FROM alm_orden_egreso_tipo ORDER BY nom_tipo_egreso", g_strConexion)
        For i = 0 To data.Rows.Count - 1
            dgvEgreso.Rows.Add()
            With dgvEgreso.Rows(dgvEgreso.RowCount - 1)
                .Cells.Item("aplica_egreso").Value = True
                .Cells.Item("cod_tipo_egreso").Value = data.Rows(i).Item("cod_tipo_egreso")
                .Cells.Item("nom_tipo_egreso").Value = data.Rows(i).Item("nom_tipo_egreso")
            End With
        Next

        With dgvvna
            ' The row is written at index 0, which is the added row only if the grid had no rows
            ' before.
            dgvvna.Rows.Add()
            .Rows(0).Cells("aplica1").Value = True
            .Rows(0).Cells("codigo1").Value = "01"
            .Rows(0).Cells("vnr").Value = "VNR"
        End With

    End Sub

    Private Function f_blnDatosCorrectos() As Boolean
        If txtCodigoArticuloServicio.Text = "" Then
            MsgBox("Debe ingresar el código del artículo o servicio.", MsgBoxStyle.Information, g_strApp)
            txtCodigoArticuloServicio.Focus() : Exit Function
        ElseIf txtArticuloServicio.Text = "" Then
            MsgBox("Debe ingresar el nombre del artículo o servicio.", MsgBoxStyle.Information, g_strApp)
            txtArticuloServicio.Focus() : Exit Function
        ElseIf cboGrupo.SelectedIndex = -1 Then
            MsgBox("Debe seleccionar el grupo.", MsgBoxStyle.Information, g_strApp)
            cboGrupo.Focus() : Exit Function
        ElseIf cboSubgrupo.SelectedIndex = -1 Then
            MsgBox("Debe seleccionar el subgrupo.", MsgBoxStyle.Information, g_strApp)
            cboSubgrupo.Focus() : Exit Function
        ElseIf cboUnidadMedida.SelectedIndex = -1 Then
            MsgBox("Debe seleccionar la unidad de medida.", MsgBoxStyle.Information, g_strApp)
            cboUnidadMedida.Focus() : Exit Function
        ElseIf cboPresentacion.SelectedIndex = -1 Then
            MsgBox("Debe seleccionar la presentación.", MsgBoxStyle.Information, g_strApp)
            cboPresentacion.Focus() : Exit Function
        ElseIf cboLinea.Text = "" Then
            MsgBox("Debe seleccionar la linea al que pertenece el artículo o servicio.", MsgBoxStyle.Information, g_strApp)
            cboLinea.Focus() : Exit Function
        ElseIf cboMarca.Text = "" Then
            MsgBox("Debe seleccionar la marca al que pertenece el artículo o servicio.", MsgBoxStyle.Information, g_strApp)
            cboMarca.Focus() : Exit Function
        ElseIf cboModelo.Text = "" Then
            MsgBox("Debe seleccionar el modelo al que pertenece el artículo o servicio.", MsgBoxStyle.Information, g_strApp)
            cboModelo.Focus() : Exit Function
        ElseIf cboReferencia.Text = "" Then
            MsgBox("Debe seleccionar la referencia  a la que pertenece el artículo o servicio.", MsgBoxStyle.Information, g_strApp)
            cboReferencia.Focus() : Exit Function
        ElseIf Not IsDate(mskFechaven.Text) Then
            MsgBox("Debe ingresar un fecha vencimiento valida")
            Exit Function
        ElseIf Not IsDate(mskfechaingreso.Text) Then
            MsgBox("Debe ingresar un fecha de ingreso valida")
            Exit Function
        End If
        Return True
    End Function


End Class
