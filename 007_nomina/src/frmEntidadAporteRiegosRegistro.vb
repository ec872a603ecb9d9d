''' <summary>
''' Adds or edits a row in nom_entidad_aporte_arp holding a third party's name, code and
''' identification. Changing the identification looks it up in the tercero table and fills the name
''' and code. Accept checks that a name is present and asks for confirmation. It then updates the
''' row selected in frmEntidadAporteRiegos's grid when g_blnEditando is true, or inserts a new row
''' after rejecting a duplicate name. Writes run in the shared g_Tran transaction on cn, which the
''' error path in btnAceptar_Click rolls back.
''' </summary>
Public Class frmEntidadAporteRiegosRegistro

    Private Function f_blnDatosCorrectos() As Boolean
        If Trim(txtEntidad.Text) = "" Then
            MsgBox("Debe ingresar una entidad de salud.", vbInformation, g_strApp)
            txtEntidad.Focus()
            Exit Function
        End If
        Return True
    End Function

    Private Sub Guardar_Entidad_Aporte_Riegos()
        Select Case g_blnEditando
            Case True
                g_Tran = cn.BeginTransaction
                f_intSQL("UPDATE nom_entidad_aporte_arp SET nom_tercero ='" & Replace(txtEntidad.Text, "'", "''") & "', cod_tercero ='" & Replace(txtCodigo.Text, "'", "''") & "', nit_tercero ='" & Replace(txtIdentificacion.Text, "'", "''") & "' WHERE ide_entidad ='" & frmEntidadAporteRiegos.dgvEntidad.Rows(frmEntidadAporteRiegos.dgvEntidad.CurrentRow.Index).Cells("ide_entidad").Value & "'", cn, g_Tran)
                g_Tran.Commit()
            Case False
                If f_blnEncontrado("nom_entidad_aporte_arp", "nom_tercero ='" & Replace(txtEntidad.Text, "'", "''") & "'", "ide_entidad", g_strConexion) Then
                    MsgBox("La entidad de aporte a riesgos profesionales ya se encuentra registrada.", vbInformation, g_strApp)
                    txtIdentificacion.Focus()
                    Exit Sub
                End If
                g_Tran = cn.BeginTransaction
                f_intSQL("INSERT INTO nom_entidad_aporte_arp (ide_entidad, cod_tercero, nit_tercero, nom_tercero) VALUES ('" & f_strMaximoMas1("nom_entidad_aporte_arp", "ide_entidad", cn, g_Tran) & "','" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(txtIdentificacion.Text, "'", "''") & "','" & Replace(txtEntidad.Text, "'", "''") & "')", cn, g_Tran)
                g_Tran.Commit()
        End Select
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then
                Exit Sub
            End If
            On Error GoTo L0
            Call Guardar_Entidad_Aporte_Riegos()
            Me.DialogResult = Windows.Forms.DialogResult.OK
L0:
            Dim Desc_Error As String = ""
            If pg.f_blnError(Desc_Error) Then DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub frmEntidadAporteRiegosRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarEntidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarEntidad.Click
        g_strEnviar = UCase("Codigo Tercero Entidad Aporte Riegos")
        frmSelTercero.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub txtIdentificacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged
        Dim Dta As DataTable = f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & Replace(txtIdentificacion.Text, "'", "''") & "'", g_strConexion)
        If Dta.Rows.Count = 1 Then
            txtEntidad.Text = Dta.Rows(0).Item("nom_ter")
            txtCodigo.Text = Dta.Rows(0).Item("cod_ter")
        Else
            txtEntidad.Text = ""
            txtCodigo.Text = ""
        End If
        Call dtCerrar(Dta)
    End Sub
End Class
