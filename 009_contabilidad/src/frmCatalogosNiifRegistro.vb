''' <summary>
''' Ventana de registro de un catálogo: campos apilados con su título y los botones Guardar/Cancelar. Guardar
''' valida con f_blnDatosCorrectos y escribe con Guardar dentro de una transacción sobre cn; g_blnEditando
''' decide entre crear y modificar.
''' </summary>
Public Class frmRegistroBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fields flow in one top-down column. With WrapContents off and AutoScroll on, a tall form
    ''' scrolls instead of starting a second column.
    ''' </summary>
    Protected pnlCampos As New FlowLayoutPanel
    ''' <summary>
    ''' WithEvents is required for the Handles clauses on the two button handlers.
    ''' </summary>
    Friend WithEvents btnGuardar As New Button, btnCancelar As New Button

    Public Sub New()
        pnlCampos.Dock = DockStyle.Fill
        pnlCampos.FlowDirection = FlowDirection.TopDown
        pnlCampos.AutoScroll = True
        pnlCampos.WrapContents = False
        btnGuardar.Text = "Guardar" : btnCancelar.Text = "Cancelar"
        ' RightToLeft flow places the first control added, btnCancelar, at the right edge, with
        ' btnGuardar to its left.
        Dim pnlBotones As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
        pnlBotones.Controls.AddRange(New Control() {btnCancelar, btnGuardar})
        ' Docked controls are laid out from the end of the collection backwards. Adding the Fill
        ' panel first lets the bottom button bar take its strip before pnlCampos fills the rest.
        Controls.Add(pnlCampos)
        Controls.Add(pnlBotones)
        ClientSize = New Size(460, 320)
        StartPosition = FormStartPosition.CenterScreen
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        ' Pressing Escape clicks btnCancelar.
        CancelButton = btnCancelar
    End Sub

    ''' <summary>
    ''' Each field is a title label followed by its control. The default width of 400 fits the
    ''' 460-pixel client width.
    ''' </summary>
    Protected Sub Campo(ByVal Titulo As String, ByVal ctl As Control, Optional ByVal Ancho As Integer = 400)
        pnlCampos.Controls.Add(New Label With {.Text = Titulo, .AutoSize = True})
        ctl.Width = Ancho
        pnlCampos.Controls.Add(ctl)
    End Sub

    ''' <summary>
    ''' Returns True when the query returns at least one row.
    ''' </summary>
    Protected Function f_blnExiste(ByVal SQL As String, ByVal ParamArray Valores() As Object) As Boolean
        Return f_dtConsulta(SQL, Valores).Rows.Count > 0
    End Function

    ''' <summary>
    ''' Boxes are checked in the order given, and text made only of spaces counts as empty. The
    ''' first empty box shows "Digite " plus its Tag, gets focus, and stops the check.
    ''' </summary>
    Protected Function f_blnRequerido(ByVal ParamArray Cajas() As TextBox) As Boolean
        For Each t As TextBox In Cajas
            If t.Text.Trim.Length = 0 Then
                MsgBox("Digite " & t.Tag & ".", MsgBoxStyle.Information, g_strApp)
                t.Focus()
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' By default every entry is accepted. Subclasses override this to add checks.
    ''' </summary>
    Protected Overridable Function f_blnDatosCorrectos() As Boolean
        Return True
    End Function

    Protected Overridable Sub Guardar()
    End Sub

    ''' <summary>
    ''' This is called only after a successful commit. Subclasses override it to reload the list
    ''' that opened them.
    ''' </summary>
    Protected Overridable Sub Refrescar()
    End Sub

    Private Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        ' Validation happens before any transaction is opened. If Guardar throws, the transaction
        ' is rolled back, the message is shown, and the form stays open without calling Refrescar.
        If Not f_blnDatosCorrectos() Then Exit Sub
        Try
            g_Tran = cn.BeginTransaction()
            Guardar()
            g_Tran.Commit()
        Catch ex As Exception
            SqlS.DeshacerTransaccion(g_Tran)
            MsgBox(ex.Message, MsgBoxStyle.Critical, g_strApp)
            Exit Sub
        End Try
        Refrescar()
        ' Setting OK tells a caller using ShowDialog that the save succeeded.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Every close, whether saved or cancelled, resets g_blnEditando. The next registration
        ' form therefore starts in new-record mode unless its opener sets the flag again.
        g_blnEditando = False
        Me.Dispose()
    End Sub
End Class

''' <summary>Tipo NIIF (con_tipo_niif), abierto desde frmMarca.</summary>
Public Class frmMarcaRegistro
    Inherits frmRegistroBase
    Friend txtCodigo As New TextBox With {.Tag = "el código"}, txtMarca As New TextBox With {.Tag = "el nombre"}
    Public Sub New()
        Text = "Tipo NIIF"
        Campo("Código", txtCodigo, 100)
        Campo("Nombre", txtMarca)
    End Sub
    Protected Overrides Function f_blnDatosCorrectos() As Boolean
        If Not f_blnRequerido(txtCodigo, txtMarca) Then Return False
        ' The uniqueness check applies only when creating. When editing, the code is the WHERE key
        ' of the UPDATE.
        If Not g_blnEditando AndAlso f_blnExiste("SELECT cod_tipo FROM con_tipo_niif WHERE cod_tipo = @p0", txtCodigo.Text.Trim) Then
            MsgBox("El código ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
            txtCodigo.Focus()
            Return False
        End If
        Return True
    End Function
    Protected Overrides Sub Guardar()
        If g_blnEditando Then
            ' The parameters are in the order name, then code, matching @p0 and @p1.
            EjecutarSQL("UPDATE con_tipo_niif SET nom_tipo = @p0 WHERE cod_tipo = @p1", txtMarca.Text.Trim, txtCodigo.Text.Trim)
        Else
            EjecutarSQL("INSERT INTO con_tipo_niif (cod_tipo, nom_tipo) VALUES (@p0, @p1)", txtCodigo.Text.Trim, txtMarca.Text.Trim)
        End If
    End Sub
    Protected Overrides Sub Refrescar()
        frmMarca.LlenarMarca()
    End Sub
End Class

''' <summary>Concepto NIIF (con_concepto_niif) de un tipo, abierto desde frmSubgrupo.</summary>
Public Class frmSubgrupoRegistro
    Inherits frmRegistroBase
    ''' <summary>
    ''' This is the cod_tipo the concept belongs to. It is set from outside and used in the
    ''' duplicate check and in both statements.
    ''' </summary>
    Friend m_strCodigoGrupo As String
    Friend tipo As String
    Friend txtGrupo As New TextBox With {.ReadOnly = True}
    Friend txtCodigo As New TextBox With {.Tag = "el código"}, txtSubgrupo As New TextBox With {.Tag = "el nombre"}
    Friend txtorden As New TextBox With {.Tag = "el orden"}
    Friend rbtsi As New RadioButton With {.Text = "Fórmula: Sí"}, rbtno As New RadioButton With {.Text = "Fórmula: No", .Checked = True}
    Friend RBTSUMASI As New RadioButton With {.Text = "Suma: Sí"}, RBTSUMANO As New RadioButton With {.Text = "Suma: No", .Checked = True}
    Public Sub New()
        Text = "Concepto NIIF"
        Campo("Tipo", txtGrupo)
        Campo("Código", txtCodigo, 100)
        Campo("Nombre", txtSubgrupo)
        Campo("Orden", txtorden, 60)
        Dim pnlFormula As New FlowLayoutPanel With {.AutoSize = True}, pnlSuma As New FlowLayoutPanel With {.AutoSize = True}
        pnlFormula.Controls.AddRange(New Control() {rbtsi, rbtno})
        pnlSuma.Controls.AddRange(New Control() {RBTSUMASI, RBTSUMANO})
        Campo("", pnlFormula)
        Campo("", pnlSuma)
    End Sub
    Protected Overrides Function f_blnDatosCorrectos() As Boolean
        If Not f_blnRequerido(txtCodigo, txtSubgrupo, txtorden) Then Return False
        ' Codes are unique only within a type, so the same cod_concepto may exist under a
        ' different cod_tipo.
        If Not g_blnEditando AndAlso f_blnExiste("SELECT cod_concepto FROM con_concepto_niif WHERE cod_concepto = @p0 AND cod_tipo = @p1", txtCodigo.Text.Trim, m_strCodigoGrupo) Then
            MsgBox("El código ya se encuentra registrado para este tipo.", MsgBoxStyle.Information, g_strApp)
            txtCodigo.Focus()
            Return False
        End If
        Return True
    End Function
    Protected Overrides Sub Guardar()
        ' Each radio pair becomes "S" or "N". Because the No buttons start checked, an untouched
        ' form stores "N" for both.
        Dim strFormula As String = IIf(rbtsi.Checked, "S", "N"), strSuma As String = IIf(RBTSUMASI.Checked, "S", "N")
        If g_blnEditando Then
            ' orden is stored as the number pg.f_Val gives for the typed text. The row is
            ' identified by both the concept code and the type.
            EjecutarSQL("UPDATE con_concepto_niif SET nom_concepto = @p0, orden = @p1, formula = @p2, suma = @p3 WHERE cod_concepto = @p4 AND cod_tipo = @p5",
                        txtSubgrupo.Text.Trim, pg.f_Val(txtorden.Text), strFormula, strSuma, txtCodigo.Text.Trim, m_strCodigoGrupo)
        Else
            EjecutarSQL("INSERT INTO con_concepto_niif (cod_concepto, nom_concepto, cod_tipo, orden, formula, suma) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                        txtCodigo.Text.Trim, txtSubgrupo.Text.Trim, m_strCodigoGrupo, pg.f_Val(txtorden.Text), strFormula, strSuma)
        End If
    End Sub
End Class

''' <summary>Política NIIF (con_politicas_niif) de una sección, abierta desde frmpoliticasniif.</summary>
Public Class frmpoliticasRegistro
    Inherits frmRegistroBase
    ''' <summary>
    ''' Written as cod_seccion only on insert. Editing never changes it.
    ''' </summary>
    Friend m_strCodigoGrupo As String
    Friend tipo As String
    Friend txtGrupo As New TextBox With {.ReadOnly = True}
    Friend txtCodigo As New TextBox With {.Tag = "el código"}, txtsubgrupo As New TextBox With {.Tag = "la política"}
    Friend txtObjetivo As New TextBox, txtalcance As New TextBox, txtresponsabilidad As New TextBox, txtnormas As New TextBox
    Friend txtdefinicion As New TextBox, txtreconocimiento As New TextBox, txtmedicion As New TextBox, txtotro As New TextBox
    Public Sub New()
        Text = "Política NIIF"
        ClientSize = New Size(460, 560)
        Campo("Sección", txtGrupo)
        Campo("Código", txtCodigo, 100)
        Campo("Política", txtsubgrupo)
        Campo("Objetivo", txtObjetivo)
        Campo("Alcance", txtalcance)
        Campo("Responsabilidad", txtresponsabilidad)
        Campo("Normas", txtnormas)
        Campo("Definición", txtdefinicion)
        Campo("Reconocimiento", txtreconocimiento)
        Campo("Medición", txtmedicion)
        Campo("Otro", txtotro)
    End Sub
    Protected Overrides Function f_blnDatosCorrectos() As Boolean
        If Not f_blnRequerido(txtCodigo, txtsubgrupo) Then Return False
        ' Unlike concepts, policy codes are checked across all sections, not only the current one.
        If Not g_blnEditando AndAlso f_blnExiste("SELECT cod_politica FROM con_politicas_niif WHERE cod_politica = @p0", txtCodigo.Text.Trim) Then
            MsgBox("El código ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
            txtCodigo.Focus()
            Return False
        End If
        Return True
    End Function
    Protected Overrides Sub Guardar()
        ' The UPDATE uses only @p0…@p9, so an edited policy keeps the section and year it was
        ' inserted with. The INSERT also writes m_strCodigoGrupo and g_intAño as @p10 and @p11.
        Dim v() As Object = {txtsubgrupo.Text.Trim, txtObjetivo.Text, txtalcance.Text, txtresponsabilidad.Text, txtnormas.Text, txtdefinicion.Text,
                             txtreconocimiento.Text, txtmedicion.Text, txtotro.Text, txtCodigo.Text.Trim, m_strCodigoGrupo, g_intAño}
        If g_blnEditando Then
            EjecutarSQL("UPDATE con_politicas_niif SET politica = @p0, objetivo = @p1, alcance = @p2, responsabilidad = @p3, normas = @p4, " &
                        "definicion = @p5, reconocimiento = @p6, medicion = @p7, otro = @p8 WHERE cod_politica = @p9", v)
        Else
            EjecutarSQL("INSERT INTO con_politicas_niif (politica, objetivo, alcance, responsabilidad, normas, definicion, reconocimiento, medicion, " &
                        "otro, cod_politica, cod_seccion, anno) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11)", v)
        End If
    End Sub
End Class
