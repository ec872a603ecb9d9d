''' <summary>
''' Lets the user add a new seller or edit an existing one, with the mode taken from the shared
''' g_blnEditando flag. The accept button validates the fields and asks for confirmation.
''' GuardarCargo then checks for duplicates and writes on the shared cn connection inside a
''' transaction held in g_Tran before closing the form. Afterwards the seller grid on frmvendedor is
''' reloaded, and when f_blnError reports an error, g_Tran is passed to DeshacerTransaccion.
''' </summary>
Public Class frmvendedorregistro
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a single-quoted SQL literal; for
    ''' example, a'b becomes a''b.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Private Sub GuardarCargo()
        Dim blnEditando As Boolean = g_blnEditando
        If blnEditando = False Then
            ' For a new record, neither the code nor the name (held in txtCargo) may exist yet.
            ' The first clash shows a message, focuses its box and leaves before any transaction
            ' is opened.
            If f_blnEncontrado("vendedor", "ide_vendedor='" & SqlTexto(txtCodigo.Text) & "' ", "ide_vendedor", g_strConexion) = True Then
                MsgBox("El código del vendedor ya se encuentra registrado.", vbInformation + vbOKOnly, My.Application.Info.ProductName)
                txtCodigo.Focus()
                Exit Sub
            End If
            If f_blnEncontrado("vendedor", "nom_vendedor='" & SqlTexto(txtCargo.Text) & "' ", "nom_vendedor", g_strConexion) = True Then
                MsgBox("El vendedor ya se encuentra registrada.", vbInformation + vbOKOnly, My.Application.Info.ProductName)
                txtCargo.Focus()
                Exit Sub
            End If
            g_Tran = cn.BeginTransaction
            ' txtnivel supplies the address column. The phone and mobile boxes are not validated,
            ' so they may be stored as empty strings.
            f_intSQL("INSERT INTO vendedor(ide_vendedor, nom_vendedor, dir_vendedor, tel_vendedor, cel_vendedor) VALUES('" & SqlTexto(txtCodigo.Text) & "','" & SqlTexto(txtCargo.Text) & "','" & SqlTexto(txtnivel.Text) & "','" & SqlTexto(txttelf.Text) & "','" & SqlTexto(txtcel.Text) & "')", cn, g_Tran)
        ElseIf blnEditando = True Then
            ' Edit mode only checks that no other code already uses this name. For example,
            ' editing code 005 as Ana passes unless a code such as 007 is also Ana. The code is
            ' the key of the UPDATE and is not rechecked.
            If f_blnEncontrado("vendedor", "nom_vendedor='" & SqlTexto(txtCargo.Text) & "' AND ide_vendedor <> '" & SqlTexto(txtCodigo.Text) & "'", "nom_vendedor", g_strConexion) = True Then
                MsgBox("El vendedor ya se encuentra registrada con otro código.", vbInformation + vbOKOnly, Me.Text)
                txtCargo.Focus()
                Exit Sub
            End If
            g_Tran = cn.BeginTransaction
            f_intSQL("UPDATE vendedor SET nom_vendedor = '" & SqlTexto(txtCargo.Text) & "', dir_vendedor = '" & SqlTexto(txtnivel.Text) & "', tel_vendedor = '" & SqlTexto(txttelf.Text) & "', cel_vendedor = '" & SqlTexto(txtcel.Text) & "' WHERE ide_vendedor = '" & SqlTexto(txtCodigo.Text) & "'", cn, g_Tran)
        End If
        ' Both branches reach here with g_Tran open. Closing the form fires FormClosed, which
        ' disposes it.
        g_Tran.Commit()
        Me.Close()
    End Sub
    Private Function f_blnDatosCorrectos() As Boolean
        ' Checks code, name and address in that order and reports and focuses only the first empty
        ' one. The phone boxes are optional.
        If txtCodigo.Text = "" Then
            MsgBox("Debe ingresar el código del vendedor.", vbInformation + vbOKOnly, My.Application.Info.ProductName)
            txtCodigo.Focus()
        ElseIf txtCargo.Text = "" Then
            MsgBox("Debe ingresar el nombre del vendedor.", vbInformation + vbOKOnly, My.Application.Info.ProductName)
            txtCargo.Focus()
        ElseIf txtnivel.Text = "" Then
            MsgBox("Debe ingresar la direccion.", vbInformation + vbOKOnly, My.Application.Info.ProductName)
            txtnivel.Focus()
        Else
            Return True
        End If
        Return False
    End Function

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then
            Exit Sub
        End If
        If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, My.Application.Info.ProductName) = vbNo Then
            Exit Sub
        End If
        ' Errors from saving or reloading jump to L0. The normal path also falls through to L0, so
        ' f_blnError decides whether DeshacerTransaccion runs.
        On Error GoTo L0
        GuardarCargo()
        ' Reloads the list form's grid sorted by name so the saved change appears there.
        With frmvendedor.dgvCargo
            .DataSource = f_dsDataSet("SELECT * FROM vendedor ORDER BY nom_vendedor", "vendedor", cn, Nothing)
            .DataMember = "vendedor"
        End With
L0:
        If f_blnError("") = True Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
    
    Private Sub frmvendedorregistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Sub frmvendedorregistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A failure while setting the button images is ignored so loading continues, and normal
        ' error handling is then restored.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.guardar16
        btnCancelar.Image = My.Resources.Recurso.cancelar16
        On Error GoTo 0

        ' The code box gets pg.EnteroRequerido on key press while the name box gets
        ' pg.TextoRequerido, and both share pg's focus handlers.
        AddHandler Me.txtCargo.GotFocus, AddressOf pg.GotFocus
        AddHandler Me.txtCargo.LostFocus, AddressOf pg.LostFocus
        AddHandler Me.txtCargo.KeyPress, AddressOf pg.TextoRequerido

        AddHandler Me.txtCodigo.GotFocus, AddressOf pg.GotFocus
        AddHandler Me.txtCodigo.LostFocus, AddressOf pg.LostFocus
        AddHandler Me.txtCodigo.KeyPress, AddressOf pg.EnteroRequerido
    End Sub
End Class
