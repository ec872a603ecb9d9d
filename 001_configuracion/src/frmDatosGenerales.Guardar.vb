' Saves the entity's general configuration from this form. btnAceptar_Click checks the main
' resolution date, asks for confirmation and calls GuardarMiEntidad. GuardarMiEntidad opens g_Tran
' on cn, rewrites the configuracion columns from the controls, stores both header logos in the
' same transaction, commits and closes the form. Any error raised while saving lands in
' btnAceptar_Click, which can roll g_Tran back. Double-clicking a picture box loads a logo from
' disk, and the logo reaches the database only when the user saves.
Imports System.IO

Imports SySObjects
Partial Public Class frmDatosGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so user text stays inside its SQL string literal, so it's becomes
    ''' it''s. Every free-text value in the UPDATE passes through here.
    ''' </summary>
    Private Function Esc(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Private Sub GuardarMiEntidad()

        ' The transaction opens before any write, so the UPDATE and both image saves commit or
        ' roll back together. g_Tran is shared with btnAceptar_Click, which rolls it back on
        ' error.
        g_Tran = cn.BeginTransaction

        ' The UPDATE has no WHERE clause, so every row of configuracion receives these values.
        ' Check boxes and rbtsi are stored as S or N. The three resolution dates go through CDate
        ' and are written as yyyyMMdd text. Only mskFecha is checked beforehand, so an unparsable
        ' date in the other two raises an error while the statement is built, before anything is
        ' sent.
        SqlS.f_intSQL("UPDATE configuracion SET nit_entidad ='" & Esc(txtNIT.Text) & "', nom_entidad ='" & Esc(txtNombre.Text) & "', tel_entidad ='" & _
                         Esc(txtTelefono.Text) & "', dir_entidad ='" & Esc(txtDireccion.Text) & "', nom_gerente ='" & Esc(txtGerente.Text) & "',nit_gerente ='" & Esc(txtNitGerente.Text) & "',car_gerente ='" & _
                         Esc(txtCargo.Text) & "',eslogan_entidad ='" & Esc(txtEslogan.Text) & "',resolucion_facturacion ='" & Esc(txtResolucionFacturacion.Text) & "',resolucion_valviza ='" & Esc(txtresolucionvalviza.Text) & "',resolucion_facturaciond ='" & Esc(txtresoluciondocs.Text) & "',prefijo ='" & Esc(txtprefijo.Text) & "',prefijop ='" & Esc(txtprefijopos.Text) & "',prefijod ='" & Esc(txtprefijodocs.Text) & "',fecha_resolucion ='" & Format(CDate(mskFecha.Text), "yyyyMMdd") & "',fecha_resolucionp ='" & Format(CDate(mskfechapos.Text), "yyyyMMdd") & "',fecha_resoluciond ='" & Format(CDate(mskfechadocs.Text), "yyyyMMdd") & "',clave_resolucion ='" & Esc(txtclave.Text) & "',clave_resolucionp ='" & Esc(txtclavepos.Text) & "',clave_resoluciond ='" & Esc(txtclavedocs.Text) & "',numeracion ='" & Esc(txtnumeracion.Text) & "',numeracionp ='" & Esc(txtnumeracionpos.Text) & "',numeraciond ='" & Esc(txtnumeraciondocs.Text) & "',cliente='" & IIf(chkcliente.CheckState = CheckState.Checked, "S", "N") & "',dian ='" & IIf(chkdian.CheckState = CheckState.Checked, "S", "N") & "',msg_ticket ='" & Esc(txtObservacion.Text) & "'," & _
                         "codigo_municipio ='" & Esc(txtcodigomunicipio.Text) & "'," & _
                         "codigo_departamento ='" & Esc(txtcodigodepartamento.Text) & "'," & _
                         "Nom_municipio ='" & Esc(txtnombremunicipio.Text) & "'," & _
                         "Nom_departamento ='" & Esc(txtnombredepar.Text) & "'," & _
                         "urldian1 ='" & Esc(txturldian1.Text) & "'," & _
                         "urldian2 ='" & Esc(txturldian2.Text) & "'," & _
                         "ide_software ='" & Esc(txtidsoftware.Text) & "'," & _
                         "clave_software ='" & Esc(txtclavesoftware.Text) & "'," & _
                         "ide_softwarepos ='" & Esc(txtidsoftwarepos.Text) & "'," & _
                         "clave_softwarepos ='" & Esc(txtclavesoftwarepos.Text) & "'," & _
                         "clave_softwareni ='" & Esc(txtclavesoftwarenomina.Text) & "'," & _
                         "ide_setpruebas ='" & Esc(txtsetpruebas.Text) & "'," & _
                         "ide_setpruebaspos ='" & Esc(txtsetpruebaspos.Text) & "'," & _
                         "ide_setpruebasni ='" & Esc(txtsetpruebasnomina.Text) & "'," & _
                         "clve_cer ='" & Esc(txtclavecertificado.Text) & "'," & _
                         "correo ='" & Esc(txtcorreo.Text) & "'," & _
                         "fax_entidad ='" & Esc(txttipodian.Text) & "'," & _
                         "consecutivo_enviodian ='" & Esc(txtFax.Text) & "'," & _
                         "token ='" & Esc(txttoken.Text) & "'," & _
                         "costo ='" & IIf(rbtsi.Checked, "S", "N") & "', " & _
                         "des_inventario='" & IIf(chkDescargarInventario.CheckState = CheckState.Checked, "S", "N") & "'", cn, g_Tran)

        ' A box with no image leaves the stored logo column as it was rather than clearing it.
        If picEncabezadoIzquierdo.Image IsNot Nothing Then
            SqlS.GuardarImagen(pg.Image2Bytes(picEncabezadoIzquierdo.Image), "configuracion", "logo_encabezado_izquierdo", cn, g_Tran)
        End If

        If picEncabezadoDerecho.Image IsNot Nothing Then
            SqlS.GuardarImagen(pg.Image2Bytes(picEncabezadoDerecho.Image), "configuracion", "logo_encabezado_derecho", cn, g_Tran)
        End If

        ' Commit runs only if every write above succeeded. An error jumps to L0 in
        ' btnAceptar_Click first and leaves the transaction open for rollback.
        g_Tran.Commit()

        ' Closing raises FormClosed, which disposes the form.
        Close()

    End Sub

    ''' <summary>
    ''' Disposing on close means this instance cannot be shown again afterwards.
    ''' </summary>
    Private Sub frmDatosGenerales_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub frmDatosGenerales_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Missing button icons are ignored so the form still loads. On Error GoTo 0 then restores
        ' normal error raising for the handler wiring below.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.guardar16
        btnCancelar.Image = My.Resources.Recurso.cancelar16
        On Error GoTo 0
        ' All these text boxes share the same focus handlers. txtNombre alone is wired to
        ' TextoRequerido, and txtGerente hooks KeyDown instead of KeyPress.
        AddHandler txtTelefono.GotFocus, AddressOf pg.GotFocus
        AddHandler txtTelefono.LostFocus, AddressOf pg.LostFocus
        AddHandler txtTelefono.KeyPress, AddressOf pg.TextoNoRequerido

        AddHandler txtDireccion.GotFocus, AddressOf pg.GotFocus
        AddHandler txtDireccion.LostFocus, AddressOf pg.LostFocus
        AddHandler txtDireccion.KeyPress, AddressOf pg.TextoNoRequerido

        AddHandler txtNIT.GotFocus, AddressOf pg.GotFocus
        AddHandler txtNIT.LostFocus, AddressOf pg.LostFocus
        AddHandler txtNIT.KeyPress, AddressOf pg.TextoNoRequerido

        AddHandler txtNombre.GotFocus, AddressOf pg.GotFocus
        AddHandler txtNombre.LostFocus, AddressOf pg.LostFocus
        AddHandler txtNombre.KeyPress, AddressOf pg.TextoRequerido

        AddHandler txtGerente.GotFocus, AddressOf pg.GotFocus
        AddHandler txtGerente.LostFocus, AddressOf pg.LostFocus
        AddHandler txtGerente.KeyDown, AddressOf pg.TextoNoRequerido

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click

        ' An invalid date stops the save before the confirmation prompt and returns focus to the
        ' field for correction.
        If Not IsDate(Me.mskFecha.Text) Then
            MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'", vbInformation, g_strApp)
            Me.mskFecha.Focus()
            Exit Sub
        End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = vbNo Then Exit Sub

        ' Errors raised anywhere inside GuardarMiEntidad, including the date conversions, the
        ' UPDATE and the image saves, jump to L0.
        On Error GoTo L0

        GuardarMiEntidad()
' L0 is also reached by falling through after a successful save. DeshacerTransaccion therefore
' runs only when f_blnError returns True.
L0:
        Dim rt As String = ""
        If pg.f_blnError(rt) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub

    ''' <summary>
    ''' Handles double-click on the left header picture.
    ''' </summary>
    Private Sub picEncabezadoIzquierdo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEncabezadoIzquierdo.DoubleClick
        ' Only .jpg, .gif and .bmp files are offered. The chosen file is read whole into a buffer
        ' of its length and shown in the box, without being written to the database yet.
        ofdDataBase.Filter = "Imagenes|*.jpg;*.gif;*.bmp"
        If ofdDataBase.ShowDialog(Me) = DialogResult.OK Then

            Dim fs As New FileStream(ofdDataBase.FileName, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(fs)
            Dim abImagen() As Byte = New Byte(fs.Length - 1) {}

            br.Read(abImagen, 0, fs.Length)
            picEncabezadoIzquierdo.Image = pg.Bytes2Image(abImagen)

            br.Close()
            fs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Repeats the left-logo loading steps for the right-hand header picture.
    ''' </summary>
    Private Sub picEncabezadoDerecho_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEncabezadoDerecho.DoubleClick
        ofdDataBase.Filter = "Imagenes|*.jpg;*.gif;*.bmp"
        If ofdDataBase.ShowDialog(Me) = DialogResult.OK Then

            Dim fs As New FileStream(ofdDataBase.FileName, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(fs)
            Dim abImagen() As Byte = New Byte(fs.Length - 1) {}

            br.Read(abImagen, 0, fs.Length)
            picEncabezadoDerecho.Image = pg.Bytes2Image(abImagen)

            br.Close()
            fs.Close()
        End If
    End Sub

    Private Sub picEncabezadoIzquierdo_Click(sender As Object, e As EventArgs) Handles picEncabezadoIzquierdo.Click

    End Sub

    Private Sub picEncabezadoDerecho_Click(sender As Object, e As EventArgs) Handles picEncabezadoDerecho.Click

    End Sub

    Private Sub txtResolucionFacturacion_TextChanged(sender As Object, e As EventArgs) Handles txtResolucionFacturacion.TextChanged

    End Sub

    Private Sub General_Click(sender As Object, e As EventArgs) Handles General.Click

    End Sub

    Private Sub txtGerente_TextChanged(sender As Object, e As EventArgs) Handles txtGerente.TextChanged

    End Sub

    Private Sub txtObservacion_TextChanged(sender As Object, e As EventArgs) Handles txtObservacion.TextChanged

    End Sub

    ''' <summary>
    ''' Swallows apostrophes (Chr 39) and double quotes (Chr 34) so neither can be typed into the
    ''' ticket message stored in msg_ticket.
    ''' </summary>
    Private Sub txtObservacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservacion.KeyPress
        If e.KeyChar = Chr(39) Or e.KeyChar = Chr(34) Then
            e.Handled = True
        End If
    End Sub

End Class
