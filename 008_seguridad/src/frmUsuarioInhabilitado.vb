''' <summary>
''' Shows the users whose usuario_activo flag is 'N' as nodes in a tree view and lets the operator
''' reactivate the checked ones. LlenarUsuario fills the tree from SEG_USUARIO and keys each node by
''' ide_usuario, and btnCambiarEstado_Click builds its UPDATE from that key. After committing, it
''' refreshes frmUsuario's list and closes once no disabled users remain.
''' </summary>
Public Class frmUsuarioInhabilitado
    Dim m_blnMostrado As Boolean

    Dim m_IndexSelect As Integer = 3
    Dim m_IndexInsert As Integer = 4
    Dim m_IndexUpdate As Integer = 5
    Dim m_IndexDelete As Integer = 6


    Private Sub frmUsuarioInhabilitado_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub
    Private Sub frmUsuarioInhabilitado_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Image resources are loaded under Resume Next, so a missing icon never stops the form
        ' from loading.
        On Error Resume Next
        btnRefrescar.Image = My.Resources.refrescar
        btnCancelar.Image = My.Resources.cancelar
        btnCambiarEstado.Image = My.Resources.usuariodesactivarhabilitar
        On Error GoTo 0
        On Error GoTo L0
        LlenarUsuario()
' Normal completion and any raised error both reach this label, so pg.f_blnError runs on every
' exit past it.
L0: Dim strEvento As String = ""
        If pg.f_blnError(strEvento) = True Then
            Exit Sub
        End If
    End Sub
    Public Sub LlenarUsuario()

        Dim dt As Data.DataTable
        Dim dr As Data.DataRow
        Dim nodPGM As TreeNode
        Dim i As Integer
        tvwUsuario.Nodes.Clear()
        stbProgramas.Text = "Inhabilitados: "

        On Error GoTo L0

        dt = SqlS.f_dtDataTable("SELECT * FROM SEG_USUARIO WHERE usuario_activo='N' ORDER BY Nom_Usuario", g_strConexion)
        ' With no rows the tree stays cleared and the status text shows no count.
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' The node key is ide_usuario, which btnCambiarEstado_Click later puts into its WHERE
            ' clause.
            nodPGM = tvwUsuario.Nodes.Add(dr("ide_usuario"), dr("nom_usuario").ToString.ToUpper)
            ' The uppercased name is compared, so SYS in any case gets its own icons and dark red
            ' text.
            If dr("nom_usuario").ToString.ToUpper = "SYS" Then
                nodPGM.ImageKey = "sys"
                nodPGM.SelectedImageKey = "syschec"
                nodPGM.ForeColor = Color.DarkRed
            Else
                nodPGM.ImageKey = "usuario"
                nodPGM.SelectedImageKey = "usuariochec"
            End If
            tvwUsuario.Focus()
            dr = Nothing
        Next
        stbProgramas.Text = "Inhabilitados: " & tvwUsuario.Nodes.Count
L0: Dim strEvento As String = ""
        If pg.f_blnError(strEvento) = True Then
            Exit Sub
        End If
    End Sub
    Private Sub btnRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefrescar.Click
        LlenarUsuario()
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    Private Sub btnCambiarEstado_Click(sender As Object, e As EventArgs) Handles btnCambiarEstado.Click
        Dim i As Integer = 0

        i = 0
        g_Tran = cn.BeginTransaction()
        ' The loop runs backwards because checked nodes are removed inside it, and a forward loop
        ' would skip the node after each removal.
        For intContador1 As Integer = tvwUsuario.Nodes.Count - 1 To 0 Step -1
            If CBool(tvwUsuario.Nodes(intContador1).Checked) = True Then
                SqlS.f_intSQL("UPDATE seg_usuario SET usuario_activo='S' WHERE ide_usuario =" & tvwUsuario.Nodes(intContador1).Name, cn, g_Tran)
                tvwUsuario.Nodes(intContador1).Remove()
                i = i + 1

                stbProgramas.Text = "Inhabilitados: " & tvwUsuario.Nodes.Count

            End If
        Next intContador1
        ' All updates share g_Tran and are committed together, even when no node was checked.
        g_Tran.Commit()

        frmUsuario.LlenarUsuario()

        If tvwUsuario.Nodes.Count = 0 Then
            Me.Close()
        End If

        ' i counts the reactivated users, so zero means nothing was checked.
        If i = 0 Then
            MessageBox.Show("Seleccione un usuario.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
End Class
