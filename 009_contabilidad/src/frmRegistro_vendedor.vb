' Registers a new vendedor row or edits an existing one. f_blnDatosCorrectos checks the fields in
' a fixed order and then, depending on the shared flag g_blnEditando, looks for duplicates.
' btnGuardar_Click runs that check, asks for confirmation, and writes an INSERT or UPDATE inside a
' transaction held in the shared g_Tran on connection cn. After the commit it refreshes frmCree
' through btnBuscar_Click, then either closes (editing) or clears the boxes for another entry.
' g_blnEditando must be set before the user saves.
Imports System.Data.SqlClient
Public Class frmRegistro_vendedor
    Dim strCodigoContableInteres As String
    Public Sub New()
        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub
    ''' <summary>
    ''' Disposing on close means this instance cannot be shown again once it is closed.
    ''' </summary>
    Private Sub frmRegistro_vendedor_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. Each failing branch shows a message, focuses its
    ''' box and leaves the result at its default False. Doubling single quotes keeps typed
    ''' apostrophes from ending the SQL string literal early.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtCod.TextLength = 0 Then
            MsgBox("Digite Numero de Identificacion para el Vendedor.", MsgBoxStyle.Information, g_strApp)
            txtCod.Focus()
        Else
            If txtNom.TextLength = 0 Then
                MsgBox("Digite el nombre para el vendedor.", MsgBoxStyle.Information, g_strApp)
                txtNom.Focus()
            Else
                If txtCon.TextLength = 0 Then
                    MsgBox("Digite La Direccion del Vendedor.", MsgBoxStyle.Information, g_strApp)
                    txtCon.Focus()
                Else
                    ' txtCon is already known to be non-empty here; this rejects text for which
                    ' pg.f_Val returns a number below zero.
                    If pg.f_Val(txtCon.Text) < 0 Then
                        MsgBox("El consecutivo no puede ser negativo.", MsgBoxStyle.Information, g_strApp)
                        txtCon.Focus()
                    Else
                        ' A new record must not match an existing code or name. When editing, the
                        ' code is the key being updated, so only the name is checked against other
                        ' codes. For example, giving code A1 a name held by B2 fails, while
                        ' keeping A1's own name passes.
                        Select Case g_blnEditando
                            Case False
                                If SqlS.f_blnEncontrado("vendedor", "ide_vendedor='" & Replace(txtCod.Text, "'", "''") & "'", "ide_vendedor", cn, Nothing) Then
                                    MsgBox("El Vendedor ya se encuentra registrada en la base de datos.", MsgBoxStyle.Information, g_strApp)
                                    txtCod.Focus()
                                    Exit Function
                                End If
                                If SqlS.f_blnEncontrado("Vendedor", "nom_vendedor='" & Replace(txtNom.Text, "'", "''") & "'", "nom_vendedor", cn, Nothing) Then
                                    MsgBox("EL nombre de el vendedor ya se encuentra registrada en la base de datos.", MsgBoxStyle.Information, g_strApp)
                                    txtNom.Focus()
                                    Exit Function
                                End If
                            Case True
                                If SqlS.f_blnEncontrado("vendedor", "nom_vendedor='" & Replace(txtNom.Text, "'", "''") & "' AND ide_vendedor<>'" & Replace(txtCod.Text, "'", "''") & "'", "nom_vendedor", cn, Nothing) Then
                                    MsgBox("EL nombre de el vendedor ya se encuentra registrada en la base de datos con otro código.", MsgBoxStyle.Information, g_strApp)
                                    txtNom.Focus()
                                    Exit Function
                                End If
                        End Select
                        f_blnDatosCorrectos = True
                    End If
                End If
            End If
        End If
    End Function

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        ' Validation runs before upper-casing, so the duplicate lookups use the text as typed,
        ' while the saved values are uppercase.
        If f_blnDatosCorrectos() = False Then Exit Sub
        txtCod.Text = txtCod.Text.ToUpper()
        txtNom.Text = txtNom.Text.ToUpper()

        If MsgBox("¿Desea guardar los cambios realizados?.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        Try
            pgb.Value = 0
            pgb.Maximum = 100
            pgb.Visible = True

            ' The transaction is opened before the write so that the Catch block can roll it back
            ' if anything fails.
            g_Tran = cn.BeginTransaction()
            pgb.Value = 40
            Select Case g_blnEditando
                Case False
                    ' The insert fills all five columns; the update below leaves ide_vendedor and
                    ' ema_vendedor unchanged.
                    SqlS.f_intSQL("INSERT INTO vendedor (ide_vendedor, nom_vendedor, dir_vendedor, tel_vendedor, ema_vendedor) " _
                                           & "VALUES('" & Replace(txtCod.Text, "'", "''") & "','" & Replace(txtNom.Text, "'", "''") & "','" & Replace(txtCon.Text, "'", "''") & "','" & Replace(txtDes.Text, "'", "''") & "','" & Replace(txtDes.Text, "'", "''") & "');", cn, g_Tran)
                Case True
                    SqlS.f_intSQL("UPDATE VENDEDOR SET nom_vendedor='" & Replace(txtNom.Text, "'", "''") & "',dir_vendedor='" & Replace(txtCon.Text, "'", "''") & "',tel_vendedor='" & Replace(txtDes.Text, "'", "''") & "' " _
                                          & "WHERE ide_vendedor='" & Replace(txtCod.Text, "'", "''") & "';", cn, g_Tran)
            End Select
            pgb.Value = 100

            g_Tran.Commit()
            pgb.Visible = False
            ' Runs only after the commit, so frmCree reloads data that already includes this
            ' change.
            frmCree.btnBuscar_Click(Nothing, Nothing)


            MsgBox("Información almacenada con éxito.", MsgBoxStyle.Information, g_strApp)
            ' Editing finishes the form; a new entry keeps it open with empty boxes for the next
            ' vendedor.
            If g_blnEditando = True Then
                Me.Close()
            Else
                txtCod.Text = String.Empty
                txtCon.Text = String.Empty
                txtDes.Text = String.Empty
                txtNom.Text = String.Empty
                txtCod.Focus()
            End If
        Catch ex As Exception
            ' The progress display is hidden and the transaction rolled back only when
            ' pg.f_blnError returns True.
            If pg.f_blnError("") Then
                pgb.Visible = False
                SqlS.DeshacerTransaccion(g_Tran)
            End If
        End Try

    End Sub

    Private Sub frmRegistro_vendedor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error while assigning the button images is skipped so that the form still loads.
        On Error Resume Next
        btnGuardar.Image = frmImg.img.Images("guardar")
        btnCancelar.Image = frmImg.img.Images("cerrar")
    End Sub
    
    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
