Public Class frmCentroCostoSeleccionar

    Friend m_strEnviar As String

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images.Item("buscar")
        btnSeleccionar.Image = frmImg.img.Images.Item("ok")
        btnCancelar.Image = frmImg.img.Images.Item("cerrar")

        dgvDatos.AutoGenerateColumns = False
        On Error GoTo 0
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtCodigo.Focus()
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form disposes itself on close; the chosen code has already been written into the
        ' form named by m_strEnviar.
        Me.Dispose()
    End Sub

    Private Sub Buscar()
        Dim strCampoOrden As String = ""
        Dim strSQL As String
        Dim i As Integer = 0
        Dim rsCentroCosto As DataTable

        ' Clears the previous results so a new search doesn't append to them.
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' Lets the "searching" label repaint before the query blocks the UI thread.
        Application.DoEvents()

        strSQL = "SELECT * FROM centro_costo "

        If rbtCodigo.Checked Then
            ' Single quotes are doubled so the typed text stays inside the SQL string literal, and
            ' the trailing % turns it into a prefix match.
            strSQL = strSQL & "WHERE cod_centro_costo LIKE '" & txtCodigo.Text.Replace("'", "''") & "%' "
            strCampoOrden = "cod_centro_costo"

        ElseIf rbtNombre.Checked Then
            strSQL = strSQL & "WHERE nom_centro_costo LIKE '" & txtNombre.Text.Replace("'", "''") & "%' "
            strCampoOrden = "nom_centro_costo"

        ElseIf rbtX.Checked Then
            strSQL = strSQL & "WHERE x LIKE '" & txtX.Text.Replace("'", "''") & "%' "
            strCampoOrden = "x"

        End If

        strSQL = strSQL & "  ORDER BY " & strCampoOrden

        rsCentroCosto = f_dtDataTable(strSQL, g_strConexion)

        ' An empty result keeps Seleccionar disabled, because its handler reads CurrentRow.
        If Not rsCentroCosto.Rows.Count > 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            btnSeleccionar.Enabled = False
            Exit Sub
        End If

        stbTotalRegistros.Text = "Total registros: " & FormatNumber(rsCentroCosto.Rows.Count, 0)
        btnSeleccionar.Enabled = True


        pgb.Maximum = rsCentroCosto.Rows.Count

        For i = 0 To rsCentroCosto.Rows.Count - 1 Step 1
            dgvDatos.Rows.Add()
            With dgvDatos.Rows.Item(dgvDatos.RowCount - 1)
                .Cells("cod_").Value = rsCentroCosto.Rows(i)("cod_centro_costo")
                .Cells("nom_").Value = rsCentroCosto.Rows(i)("nom_centro_costo")
            End With
            ' Runs 0 to Count-1, so the bar never quite reaches Maximum; with 5 rows it shows 0 to
            ' 4, then drops back to 0.
            pgb.Value = i
        Next

        pgb.Value = 0
    End Sub

    Private Sub ActivarObjetos()


        ActDes(txtNombre, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtX, rbtX.Checked, Nothing, "Vacio", "Vacio")


    End Sub

    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtNombre.CheckedChanged, rbtCodigo.CheckedChanged, rbtX.CheckedChanged
        ' Runs for both the button losing the check and the one gaining it.
        ActivarObjetos()
    End Sub

    Private Sub dgvDatos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' Index is zero-based, so the first row reads "Registro: 1 de N".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    Private Sub dgvDatos_Leave(sender As Object, e As EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick
        If Not dgvDatos.RowCount > 0 Then Exit Sub
        ' A row index of -1 is the column header, so header double-clicks are ignored.
        If e.RowIndex = -1 Then Exit Sub

        btnSeleccionar_Click(btnSeleccionar, New System.EventArgs)

    End Sub


    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try

            ' Without these checks an empty box would build LIKE '%' and list every non-null row.
            If rbtNombre.Checked Then
                If txtNombre.Text = "" Then
                    MsgBox("Debe ingresar el nombre para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtNombre.Focus()
                    Exit Sub
                End If
            ElseIf rbtCodigo.Checked Then
                If txtCodigo.Text = "" Then
                    MsgBox("Debe ingresar el código para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtCodigo.Focus()
                    Exit Sub
                End If
            ElseIf rbtX.Checked Then
                If txtX.Text = "" Then
                    MsgBox("Debe ingresar " & rbtX.Text & " para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtX.Focus()
                    Exit Sub
                End If
            End If


            Buscar()

        Catch ex As Exception
            ' Resets the bar if the search fails partway through.
            pgb.Value = 0
            Call f_blnError()
        End Try

    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        Try
            'Cargamos las variables necesarias
            Dim strCodigo As String = CStr(dgvDatos("cod_", dgvDatos.CurrentRow.Index).Value)
            ' Each caller looks the cost centre's name up itself from its identification box.
            Select Case m_strEnviar
                Case "Orden de Egreso" : frmOrdenEgreso.txtIdentificacionTercero.Text = strCodigo
                Case "Orden de Ingreso" : frmOrdenIngreso.txtIdentificacionTercero.Text = strCodigo
                Case "Orden de Produccion" : frmOrdenfabricacion.txtIdentificacionTercero.Text = strCodigo
                Case "Orden de Egreso Actualizar" : frmOrdenEgresoActualizar.txtIdentificacionTercero.Text = strCodigo
                Case "Imprimir Orden Ingreso" : frmOrdenIngresoImprimir.txtIdentificacionTercero.Text = strCodigo
                Case "Imprimir Orden Egreso" : frmOrdenEgresoImprimir.txtIdentificacionTercero.Text = strCodigo
                Case "Imprimir Orden Ingreso Contrato Suministro" : frmOrdenIngresoContratoImprimir.txtIdentificacionTercero.Text = strCodigo
            End Select
            Close()

        Catch ex As Exception
            Call f_blnError()
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
