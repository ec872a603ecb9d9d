''' <summary>
''' Lets the user look up records in view_tercero_nomina by name, code or identification and pick
''' one from a grid. Three radio buttons pick the search mode, and each change re-runs
''' ActivarObjetos so the matching text box follows its button. btnBuscar checks that the chosen
''' field is not empty before Buscar_Tercero builds the query and binds the result. The Accept
''' button or a double-click on a grid row acts according to the global g_strEnviar.
''' </summary>
Public Class frmSelTercero

    ''' <summary>
    ''' Setting SelectedIndex to 0 on an empty ComboBox throws, so the item count is checked first.
    ''' </summary>
    Private Sub cboIndexCero(ByVal cbo As ComboBox)
        If cbo.Items.Count > 0 Then
            cbo.SelectedIndex = 0
        End If
    End Sub

    Private Sub frmSelTercero_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    Private Sub ActivarObjetos()

        ' Each text box gets its own radio button's Checked value, so only the box for the
        ' selected mode is passed true.
        pg.ActDes(txtNombre, rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtCodigo, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtNit, rbtBuscar_2.Checked, Nothing, "Vacio", "Vacio")

    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being unchecked and for the one being checked, so
    ''' ActivarObjetos runs twice per switch.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBuscar_0.CheckedChanged, rbtBuscar_1.CheckedChanged, rbtBuscar_2.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub Buscar_Tercero()

        ' Doubling single quotes keeps text like O'Brien inside the literal as O''Brien, and the %
        ' on both sides matches "ana" anywhere in the field.
        Dim strSql As String = "SELECT * FROM view_tercero_nomina "

        If rbtBuscar_0.Checked = True Then
            strSql = strSql & " WHERE nom_ter LIKE '%" & Replace(txtNombre.Text, "'", "''") & "%' AND cod_tipo ='1'"
        ElseIf rbtBuscar_1.Checked = True Then
            strSql = strSql & "WHERE cod_ter LIKE '%" & Replace(txtCodigo.Text, "'", "''") & "%' AND cod_tipo ='1'"
        ElseIf rbtBuscar_2.Checked = True Then
            strSql = strSql & "WHERE nit_ter LIKE '%" & Replace(txtNit.Text, "'", "''") & "%' AND cod_tipo ='1'"
        End If

        With dgvTercero
            ' ORDER BY is appended after the WHERE clause, and DataMember must name the same
            ' table, "t", that the DataSet was filled under.
            .DataSource = SqlS.f_dsDataSet(strSql & " ORDER BY cod_ter", "t", cn, Nothing)
            .DataMember = "t"
            .Refresh()
        End With

    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Any runtime error during validation or the query jumps to L1.
        On Error GoTo L1

        If rbtBuscar_0.Checked Then
            If txtNombre.Text = "" Then
                MsgBox("Debe ingresar el nombre completo o parcial para realizar la búsqueda.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtNombre.Focus()
                Exit Sub
            End If
        ElseIf rbtBuscar_1.Checked Then
            If txtCodigo.Text = "" Then
                MsgBox("Debe ingresar el código completo parcial para realizar la búsqueda.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtCodigo.Focus()
                Exit Sub
            End If
        ElseIf rbtBuscar_2.Checked Then
            If txtNit.Text = "" Then
                MsgBox("Debe ingresar la Identificación completa parcial para realizar la búsqueda.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtNit.Focus()
                Exit Sub
            End If
        End If

        Buscar_Tercero()
        ' Without this exit, a successful search would fall through into the error handler.
        Exit Sub
L1:
        f_blnError("")
    End Sub

    Private Sub Enviar_Codigo_Tercero_Asignacion_Laboral()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        On Error Resume Next
        ' Both sides are upper-cased, so any casing of the text matches, and any other value does
        ' nothing.
        Select Case UCase(g_strEnviar)
            Case UCase("Codigo Tercero Asignacion Laboral") : Call Enviar_Codigo_Tercero_Asignacion_Laboral()
        End Select
        On Error GoTo 0
    End Sub

    Private Sub frmSelTercero_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.buscar16
        btnAceptar.Image = My.Resources.aceptar16
        btnCancelar.Image = My.Resources.prohibido16
        On Error GoTo 0
        With dgvTercero
            ' Only the designer-defined columns appear, even though the query selects every
            ' column.
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub dgvTercero_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTercero.CellDoubleClick
        With dgvTercero
            If .RowCount > 0 Then
                ' Row index -1 is the header row, so double-clicking a column header does not
                ' accept.
                If e.RowIndex <> -1 Then
                    btnAceptar_Click(btnAceptar, New EventArgs())
                End If
            End If
        End With
    End Sub
End Class
