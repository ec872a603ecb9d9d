''' <summary>
''' A lookup form for articles: it queries each article with its presentation, unit and brand names,
''' fills a grid, and hands the chosen article code and quantity back through two Friend fields. A
''' search runs when the search button is clicked, on every change to the code box and when the code
''' box loses focus. A choice is made with the select button or a double-click on the grid, and both
''' read the grid's current row. Callers read g_strEnviar and g_strEnviar1 after the form has been
''' used.
''' </summary>
Public Class frmfacturacaja

    '------------------------------------------------------------
    '
    '   Variables para enviar información de salida
    '
    '------------------------------------------------------------
    Friend g_strEnviar As String, g_strEnviar1 As String

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Resume Next lets the form finish loading even if an image key is missing from the shared
        ' image list. GoTo 0 then restores normal error handling.
        On Error Resume Next

        btnBuscar.Image = My.Forms.mdisysfacturacion.img.Images("buscardoc")
        btnSeleccionar.Image = My.Forms.mdisysfacturacion.img.Images("aceptar")
        btnCancelar.Image = My.Forms.mdisysfacturacion.img.Images("cerrar")

        ' Only the designer columns stay in the grid. Buscar writes cells by column name (cod_,
        ' nom_, can_articulo and others), so those columns must exist.
        dgvDatos.AutoGenerateColumns = False

        On Error GoTo 0
    End Sub 'frm_Load

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtCodigo.Focus()
    End Sub 'frm_Shown

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Once the form is disposed on close, this instance cannot be shown again.
        MyBase.Dispose()
    End Sub

    Private Sub Buscar()

        '------------------------------------------------------------
        '
        '   Definir variables
        '
        '------------------------------------------------------------
        Dim strSQL As String
        Dim intCantReg As Integer = 0, dt As DataTable
        Dim s As String = "", c As String = ""

        '------------------------------------------------------------
        '
        '   Limpiar los componentes
        '
        '------------------------------------------------------------
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        '------------------------------------------------------------
        '
        '   inidicar que se está realizando la búsqueda
        '
        '------------------------------------------------------------
        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' Refresh paints the "searching" message before the blocking query runs.
        Me.Refresh()

        '------------------------------------------------------------
        '
        '   Sentencia SQL
        '
        '------------------------------------------------------------
        strSQL = "SELECT alm_articulo.cod_articulo, alm_articulo.nom_articulo, " &
            "alm_articulo.can_articulo, alm_articulo.pre_articulo, alm_articulo.cod_presentacion, " &
            "presentacion.nom_presentacion, alm_articulo.cod_unidad_medida, unidad_medida.nom_unidad_medida, " &
            "alm_articulo.cod_marca, alm_marca.nom_marca, alm_articulo.iva_articulo " &
            "FROM alm_articulo " &
            "INNER JOIN presentacion ON alm_articulo.cod_presentacion = presentacion.cod_presentacion " &
            "INNER JOIN unidad_medida ON alm_articulo.cod_unidad_medida = unidad_medida.cod_unidad_medida " &
            "INNER JOIN alm_marca ON alm_articulo.cod_marca = alm_marca.cod_marca "

        If rbtCodigo.Checked = True Then
            ' Single quotes are doubled so the typed code stays inside the SQL literal. For
            ' example, A'1 becomes 'A''1'.
            strSQL &= "WHERE cod_articulo = '" & txtCodigo.Text.Replace("'", "''") & "' "
            s = "cod_articulo"
        End If
        strSQL &= c
        strSQL &= "  ORDER BY " & s

        '------------------------------------------------------------
        '
        '   Obtener datos de la BD
        '
        '------------------------------------------------------------
        dt = SqlS.f_dtDataTable(strSQL, mdlVariable.g_strConexion)
        ' With no rows the select button is disabled, so no one can select from an empty grid.
        If dt.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            btnSeleccionar.Enabled = False
        Else
            '   Total de registros
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(dt.Rows.Count, 0)
            btnSeleccionar.Enabled = True

        End If

        '------------------------------------------------------------
        '
        '   Llenar el datagrid
        '
        '------------------------------------------------------------
        pgb.Maximum = dt.Rows.Count

        ' Maximum equals the row count, and Value runs from 0 to Count-1, so it never goes past
        ' Maximum. The bar is set back to 0 afterwards.
        For intCantReg = 0 To dt.Rows.Count - 1
            dgvDatos.Rows.Add()
            With dgvDatos.Rows(dgvDatos.RowCount - 1)

                .Cells("cod_").Value = dt.Rows(intCantReg)("cod_articulo")
                .Cells("nom_").Value = dt.Rows(intCantReg)("nom_articulo")
                ' Every row starts with quantity 1; the queried can_articulo value is not copied
                ' into the grid.
                .Cells("can_articulo").Value = 1
                .Cells("pre_articulo").Value = dt.Rows(intCantReg)("pre_articulo")
                .Cells("nom_marca").Value = dt.Rows(intCantReg)("nom_marca")
                .Cells("iva_articulo").Value = dt.Rows(intCantReg)("iva_articulo")
                .Cells("nom_presentacion").Value = dt.Rows(intCantReg)("nom_presentacion")
                .Cells("nom_unidad_medida").Value = dt.Rows(intCantReg)("nom_unidad_medida")

            End With
            pgb.Value = intCantReg
        Next
        pgb.Value = 0

    End Sub

    Private Sub ActivarObjetos()
        pg.ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbtCodigo_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCodigo.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub dgvDatos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' The current index is zero-based, so 1 is added to show its position. The third of 10
        ' rows shows "Registro: 3 de 10".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    Private Sub dgvDatos_Leave(sender As Object, e As EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_DoubleClick(sender As Object, e As EventArgs) Handles dgvDatos.DoubleClick
        ' The guard keeps a double-click on an empty grid from reaching CurrentRow.
        If dgvDatos.RowCount > 0 Then
            btnSeleccionar_Click(btnSeleccionar, New System.EventArgs())
        End If
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            Buscar()
        Catch ex As Exception
            ' A search that fails part-way could leave the bar partly filled, so it is reset here.
            pgb.Value = 0
            pg.f_blnError()
        End Try

    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        Try
            ' Both grid values are turned into strings when they are stored; the default quantity
            ' 1 becomes "1". If there is no current row, the exception goes to pg.f_blnError.
            g_strEnviar = dgvDatos.Item("cod_", dgvDatos.CurrentRow.Index).Value
            g_strEnviar1 = dgvDatos.Item("can_articulo", dgvDatos.CurrentRow.Index).Value
        Catch ex As Exception
            pg.f_blnError()
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Closing raises FormClosed, which disposes the form.
        Me.Close()
    End Sub

    Private Sub txtCodigo_Leave(sender As Object, e As EventArgs) Handles txtCodigo.Leave
        ' Leaving the box runs the search again. Only the code is refreshed here; g_strEnviar1
        ' keeps its earlier value.
        Buscar()
        If dgvDatos.CurrentRow Is Nothing Then
            g_strEnviar = Nothing
            Exit Sub
        End If
        Try
            g_strEnviar = dgvDatos.Item("cod_", dgvDatos.CurrentRow.Index).Value
        Catch ex As Exception
            pg.f_blnError()
        End Try
    End Sub

    Private Sub txtCodigo_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo.TextChanged
        ' Each keystroke runs a full query. The grid's current row after the refill, if there is
        ' one, supplies the code and quantity at once. Otherwise both fields are cleared, so stale
        ' values are not returned.
        Buscar()
        If dgvDatos.CurrentRow Is Nothing Then
            g_strEnviar = Nothing
            g_strEnviar1 = Nothing
            Exit Sub
        End If
        Try
            g_strEnviar = dgvDatos.Item("cod_", dgvDatos.CurrentRow.Index).Value
            g_strEnviar1 = dgvDatos.Item("can_articulo", dgvDatos.CurrentRow.Index).Value
        Catch ex As Exception
            pg.f_blnError()
        End Try
    End Sub
End Class
