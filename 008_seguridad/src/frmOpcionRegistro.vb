''' <summary>
''' New or edited row of seg_opcion; g_blnEditando (set by frmOpcion) tells which. The program
''' list is filled when the form is made, because frmOpcion picks the program before showing it.
''' </summary>
Public Class frmOpcionRegistro

    Public Sub New()
        InitializeComponent()
        ' Fills cboPrograma with the seg_programa rows, showing nom_programa, keyed by
        ' ide_programa and ordered by name. btnAceptar_Click later reads the chosen program's key
        ' back through cboPrograma.ItemData.
        SqlS.LlenarObjeto("seg_programa", "nom_programa", "ide_programa", "", "nom_programa", cboPrograma, g_strConexion, -1)
    End Sub

    Private Sub frmOpcionRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmOpcionRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If a resource image cannot be assigned, the button is simply left without a picture and
        ' the form still loads.
        On Error Resume Next
        btnAceptar.Image = My.Resources.guardar
        btnCancelar.Image = My.Resources.cancelar
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first failure, which shows a message and focuses the
    ''' offending control. The function returns True only when every check passes.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboPrograma.SelectedIndex = -1 Then
            MsgBox("Debe seleccionar el programa.", 64 + 0, g_strApp)
            cboPrograma.Focus()
        ElseIf Not IsNumeric(txtIdeOpcion.Text) Then
            MsgBox("Debe ingresar el código numérico de la opción.", 64 + 0, g_strApp)
            txtIdeOpcion.Focus()
        ElseIf txtOpcion.Text.Trim = "" Then
            MsgBox("Debe ingresar el nombre de la opción.", 64 + 0, g_strApp)
            txtOpcion.Focus()
        ElseIf Not g_blnEditando AndAlso SqlS.f_blnEncontrado("seg_opcion", "ide_opcion =" & CLng(txtIdeOpcion.Text), "ide_opcion", g_strConexion) Then
            MsgBox("El código de la opción ya se encuentra registrado.", 64 + 0, g_strApp)
            txtIdeOpcion.Focus()
        Else
            Return True
        End If
        Return False
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        On Error GoTo fallo
        If Not f_blnDatosCorrectos() Then Exit Sub
        ' The write runs in a transaction on the shared connection cn. Any error jumps to fallo,
        ' where the transaction is rolled back only if pg.f_blnError returns True.
        g_Tran = cn.BeginTransaction
        ' g_blnEditando selects either an UPDATE keyed by ide_opcion or an INSERT. Both statements
        ' bind the same three parameters below.
        Dim cmd As New SqlCommand(If(g_blnEditando,
            "UPDATE seg_opcion SET ide_programa = @ide_programa, nom_opcion = @nom_opcion WHERE ide_opcion = @ide_opcion",
            "INSERT INTO seg_opcion(ide_opcion, ide_programa, nom_opcion) VALUES(@ide_opcion, @ide_programa, @nom_opcion)"), cn, g_Tran)
        cmd.Parameters.AddWithValue("@ide_opcion", CLng(txtIdeOpcion.Text))
        cmd.Parameters.AddWithValue("@ide_programa", CLng(cboPrograma.ItemData))
        cmd.Parameters.AddWithValue("@nom_opcion", txtOpcion.Text.Trim)
        cmd.ExecuteNonQuery()
        g_Tran.Commit()
        ' The owning list is refilled only after the commit succeeds.
        frmOpcion.LlenarPrograma()
        If g_blnEditando Then
            Me.Close()
        Else
            ' In new mode the form stays open for the next entry. Only the code and name are
            ' cleared, so the selected program carries over to the next option.
            txtIdeOpcion.Text = "" : txtOpcion.Text = ""
            txtIdeOpcion.Focus()
        End If
        Exit Sub
fallo:
        If pg.f_blnError() Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
