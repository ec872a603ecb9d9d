' A lookup dialog for choosing a record by prefix search on either its description (des_enc) or
' its number (num_enc), always restricted to rows whose cod_tmc equals strCod_tmc. The caller sets
' strCod_tmc before showing the form. Search results fill the grid, and Accept or a double-click
' stores the chosen row's uppercased num_enc in g_strEnviar and closes the form. The caller reads
' g_strEnviar afterwards, and Cancel leaves it untouched.
Option Strict Off
Option Explicit On
Public Class frmCambiarCuentaComprobanteSeleccionar
    ''' <summary>
    ''' Assigned only when a row is chosen, so it keeps its previous value if the dialog is
    ''' cancelled.
    ''' </summary>
    Friend g_strEnviar As String
    ''' <summary>
    ''' Part of every search's WHERE clause, so it must be assigned before the search button is
    ''' used.
    ''' </summary>
    Friend strCod_tmc As String

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmCambiarCuentaComprobanteSeleccionar_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub frmCambiarCuentaComprobanteSeleccionar_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Resume Next lets the form finish loading even if an icon resource cannot be assigned.
        On Error Resume Next
        btnBuscar.Image = My.Resources.buscar16
        btnAceptar.Image = My.Resources.aceptar16
        btnCancelar.Image = My.Resources.prohibido16
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Returns False (the function's default) when the box for the checked option is empty, after
    ''' moving focus there; with neither option checked it returns True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If rbtOpcion_0.Checked Then
            If txtNombre.Text = "" Then
                MsgBox("Debe ingresar el nombre completo o parcial para realizar la búsqueda.", vbInformation, My.Application.Info.ProductName)
                txtNombre.Focus()
                Exit Function
            End If
        ElseIf rbtOpcion_1.Checked Then
            If txtCodigo.Text = "" Then
                MsgBox("Debe ingresar el código completo o parcial para realizar la búsqueda.", vbInformation, My.Application.Info.ProductName)
                txtCodigo.Focus()
                Exit Function
            End If
        End If
        f_blnDatosCorrectos = True
    End Function

    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        Dim strSql As String = ""
        Dim strWhere As String = ""
        ' Validation runs before the error handler is installed, so an invalid entry just exits
        ' quietly.
        If Not f_blnDatosCorrectos() Then Exit Sub
        On Error GoTo err_Renamed
        Cursor.Current = Cursors.WaitCursor
        strSql = "SELECT distinct num_enc, des_enc FROM view_con_encabezado_detalle "
        If rbtOpcion_0.Checked Then
            ' Doubling quotes plus the trailing % gives a prefix match, e.g. typing O'Br yields
            ' LIKE 'O''Br%'.
            strWhere = "WHERE des_enc LIKE '" & Replace(txtNombre.Text, "'", "''") & "%' AND cod_tmc ='" & Replace(strCod_tmc, "'", "''") & "'"
        Else
            If rbtOpcion_1.Checked Then
                strWhere = "WHERE num_enc LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' AND cod_tmc ='" & Replace(strCod_tmc, "'", "''") & "'"
            End If
        End If
        strSql = strSql + strWhere
        ' DISTINCT on number and description collapses repeated detail rows into one row per
        ' record.
        dgvDatos.DataSource = SqlS.f_dsDataSet(strSql & " ORDER BY num_enc", "t", cn, Nothing)
        dgvDatos.DataMember = "t"

        lblTotReg.Text = "Total Registros : " & FormatNumber(dgvDatos.RowCount, 0)
        ' Accept stays disabled on an empty result because it reads the current grid row.
        btnAceptar.Enabled = Not (dgvDatos.RowCount = 0)
        dgvDatos.Focus()
        Cursor.Current = Cursors.Arrow
err_Renamed:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        On Error GoTo err_Renamed
        ' If no row is current, CurrentRow is Nothing and the failure jumps to the error handler
        ' instead of closing.
        g_strEnviar = UCase(dgvDatos.Rows(dgvDatos.CurrentRow.Index).Cells.Item("num_enc").Value)
        Me.Close()
err_Renamed:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub ActivarObjetos()
        ' Each text box follows the checked state of its own option button.
        ActDes(CType(txtCodigo, TextBox), rbtOpcion_1.Checked, txtCodigo, "Vacio", "Vacio")
        ActDes(CType(txtNombre, TextBox), rbtOpcion_0.Checked, txtNombre, "Vacio", "Vacio")
    End Sub

    Private Sub rbt_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbtOpcion_0.CheckedChanged, rbtOpcion_1.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub frmCambiarCuentaComprobanteSeleccionar_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        txtNombre.Focus()
    End Sub

    Private Sub dgvDatos_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellContentClick
    End Sub

    Private Sub dgvDatos_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick
        On Error GoTo err_Renamed
        ' Same selection as Accept, so a double-click picks the row directly.
        g_strEnviar = UCase(dgvDatos.Rows(dgvDatos.CurrentRow.Index).Cells.Item("num_enc").Value)
        Me.Close()
err_Renamed:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
End Class
