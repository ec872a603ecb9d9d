''' <summary>
''' Dialog that adds or edits one row of nom_entidad_aporte_arp, holding a code, an identification
''' number and a name. Typing an identification looks up the tercero table and fills the name and
''' code. Accept validates the name, asks for confirmation, then saves. The shared g_blnEditando
''' flag chooses between an insert with a duplicate-name check and an update of the row selected in
''' frmEntidadAporteRiegos.dgvEntidad. Writes run in the shared g_Tran transaction on cn and are
''' rolled back if an error reaches the handler.
''' </summary>
Public Class frmEntidadAporteRiegosRegistro

#Region "Funciones y Procedimientos"
    Private Function f_blnDatosCorrectos() As Boolean

        If Trim(txtEntidad.Text) = "" Then
            MsgBox("Debe ingresar una entidad de salud.", MsgBoxStyle.Information, g_strApp)
            txtEntidad.Focus()
            ' Exit Function leaves the Boolean at its default False, so the caller aborts.
            Exit Function
        End If

        Return True

    End Function

    Private Sub Guardar_Entidad_Aporte_Riegos()

        If g_blnEditando = False Then

            ' Duplicates are detected by name only. Single quotes are doubled so the text stays
            ' inside the SQL literal.
            If SqlS.f_blnEncontrado("nom_entidad_aporte_arp", "nom_tercero ='" & Replace(txtEntidad.Text, "'", "''") & "'", "ide_entidad", g_strConexion) Then
                MsgBox("La entidad de aporte a riesgos profesionales ya se encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                txtIdentificacion.Focus()
                Exit Sub
            End If

            ' The transaction starts only after the duplicate check, so a rejected name never
            ' opens one.
            g_Tran = cn.BeginTransaction()

            ' The new ide_entidad comes from SqlS.f_strMaximoMas1, evaluated on the same
            ' connection and transaction as the insert.
            SqlS.f_intSQL("INSERT INTO nom_entidad_aporte_arp " & _
                          "(ide_entidad, cod_tercero, nit_tercero, nom_tercero) " & _
                          "VALUES " & _
                          "('" & SqlS.f_strMaximoMas1("nom_entidad_aporte_arp", "ide_entidad", cn, g_Tran) & "','" & _
                          Replace(txtCodigo.Text, "'", "''") & "','" & _
                          Replace(txtIdentificacion.Text, "'", "''") & "','" & _
                          Replace(txtEntidad.Text, "'", "''") & "')", cn, g_Tran)

            g_Tran.Commit()

        Else

            g_Tran = cn.BeginTransaction()

            SqlS.f_intSQL("UPDATE nom_entidad_aporte_arp " & _
                          "SET nom_tercero ='" & Replace(txtEntidad.Text, "'", "''") & "', " & _
                              "cod_tercero ='" & Replace(txtCodigo.Text, "'", "''") & "', " & _
                              "nit_tercero ='" & Replace(txtIdentificacion.Text, "'", "''") & "' " & _
                          "WHERE ide_entidad ='" & frmEntidadAporteRiegos.dgvEntidad.Rows(frmEntidadAporteRiegos.dgvEntidad.CurrentRow.Index).Cells("ide_entidad").Value & "'", cn, g_Tran)

            g_Tran.Commit()

        End If

        ' Closing here means the FormClosed handler disposes the form before btnAceptar_Click sets
        ' DialogResult.
        Close()

    End Sub
#End Region

#Region "Eventos Botones"
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If f_blnDatosCorrectos() = False Then
            Exit Sub
        End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + _
                                                           MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Both an error and the normal path reach L0. The error check there decides whether to
        ' roll back, and DialogResult becomes OK only when saving finished without an error.
        On Error GoTo L0

        Guardar_Entidad_Aporte_Riegos()

        Me.DialogResult = Windows.Forms.DialogResult.OK

L0:

        Dim l_strError As String = ""
        If pg.f_blnError(l_strError) Then

            SqlS.DeshacerTransaccion(g_Tran)

        End If

    End Sub
#End Region

#Region "Eventos Varios"

    Private Sub frmEntidadAporteRiegosRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing image resource is ignored and leaves the button without an icon.
        On Error Resume Next

        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16

        On Error GoTo 0

    End Sub
#End Region

#Region "Sub New"
    Public Sub New()

        ' Llamada necesaria para El Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
#End Region

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

    Private Sub btnSeleccionarEntidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarEntidad.Click

        ' ShowDialog blocks until frmSelTercero closes, then focus moves to the accept button.
        g_strEnviar = UCase("Codigo Tercero Entidad Aporte Riegos")
        frmSelTercero.ShowDialog()
        btnAceptar.Focus()

    End Sub

    Private Sub txtIdentificacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged

        Dim l_dtbEntidad As DataTable

        ' Runs on every keystroke, including text set from code.
        l_dtbEntidad = SqlS.f_dtDataTable("SELECT * " & _
                                          "FROM tercero " & _
                                          "WHERE nit_ter ='" & Replace(txtIdentificacion.Text, "'", "''") & "'", g_strConexion)

        ' Only an exact single match fills the fields. Zero or several matches, such as a
        ' partially typed number, clear both the name and the code.
        If l_dtbEntidad.Rows.Count = 1 Then
            txtEntidad.Text = l_dtbEntidad.Rows(0)("nom_ter")
            txtCodigo.Text = l_dtbEntidad.Rows(0)("cod_ter")
        Else
            txtEntidad.Text = ""
            txtCodigo.Text = ""
        End If

        pg.dtCerrar(l_dtbEntidad)

    End Sub
End Class
