' Dialog that registers a new health-contribution entity or edits an existing one, taken from the
' tercero table by its identification number. Typing the identification looks up the tercero and
' fills the name and code. Accept validates, asks for confirmation, then inserts or updates inside
' a transaction on the shared connection cn. The global g_blnEditando chooses between insert and
' update. An update targets the row currently selected in frmEntidadAporteSalud.dgvEntidad, so
' that form must be open with a current row.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FirebirdSql.Data.FirebirdClient

Public Class frmEntidadAporteSaludRegistro

    ''' <summary>
    ''' Set only after a commit succeeds, and read by Accept to decide whether to return
    ''' DialogResult.OK.
    ''' </summary>
    Private m_blnGuardado As Boolean

    ''' <summary>
    ''' Exit Function leaves the default False, so a blank or whitespace-only name fails validation.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Trim(txtEntidad.Text) = "" Then
            MsgBox("Debe ingresar una entidad de salud.", MsgBoxStyle.Information, g_strApp)
            txtEntidad.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub Guardar_Entidad_Aporte_Salud()

        Dim blnExistePrima As Boolean = True

        ' Matching g_blnEditando against a local that is True sends edit mode to the UPDATE and
        ' everything else to the INSERT.
        Select Case g_blnEditando
            Case blnExistePrima
                g_Tran = cn.BeginTransaction
                ' Single quotes are doubled before being concatenated into the SQL string
                ' literals.
                f_intSQL("UPDATE nom_entidad_aporte_salud SET nom_tercero ='" & Replace(txtEntidad.Text, "'", "''") & "', cod_tercero ='" & Replace(txtCodigo.Text, "'", "''") & "', nit_tercero ='" & Replace(txtIdentificacion.Text, "'", "''") & "' WHERE ide_entidad ='" & frmEntidadAporteSalud.dgvEntidad.Rows(frmEntidadAporteSalud.dgvEntidad.CurrentRow.Index).Cells("ide_entidad").Value & "'", cn, g_Tran)
                g_Tran.Commit()
            Case Else
                ' Only new records are checked for a duplicate name, and the check runs before the
                ' transaction opens.
                If f_blnEncontrado("nom_entidad_aporte_salud", "nom_tercero ='" & Replace(txtEntidad.Text, "'", "''") & "'", "ide_entidad", g_strConexion) Then
                    MsgBox("La entidad de aporte en salud ya se encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                    txtIdentificacion.Focus()
                    Exit Sub
                End If
                g_Tran = cn.BeginTransaction
                ' The new ide_entidad comes from f_strMaximoMas1 inside the same transaction as
                ' the INSERT.
                f_intSQL("INSERT INTO nom_entidad_aporte_salud (ide_entidad, cod_tercero, nit_tercero, nom_tercero) VALUES ('" & f_strMaximoMas1("nom_entidad_aporte_salud", "ide_entidad", cn, g_Tran) & "','" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(txtIdentificacion.Text, "'", "''") & "','" & Replace(txtEntidad.Text, "'", "''") & "')", cn, g_Tran)
                g_Tran.Commit()
        End Select

        m_blnGuardado = True
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' Any runtime error from here jumps to DeshacerCambios, which rolls back g_Tran when
        ' f_blnError returns True.
        On Error GoTo DeshacerCambios
        Guardar_Entidad_Aporte_Salud()
        If m_blnGuardado Then Me.DialogResult = Windows.Forms.DialogResult.OK

        Exit Sub

DeshacerCambios:
        Dim strError As String = ""
        If f_blnError(strError) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub frmEntidadAporteSaludRegistro_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' A missing button image is ignored and the form still loads.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarEntidad_Click(sender As Object, e As System.EventArgs) Handles btnSeleccionarEntidad.Click
        ' Sets the global g_strEnviar before frmSelTercero opens modally.
        g_strEnviar = UCase("Codigo Tercero Entidad Aporte Salud")
        frmSelTercero.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub txtIdentificacion_TextChanged(sender As Object, e As System.EventArgs) Handles txtIdentificacion.TextChanged
        ' Runs on every keystroke. Only exactly one matching NIT fills the name and code. Zero or
        ' several matches clear both fields, so saving is then refused.
        Dim dtDatosEntidad As DataTable = f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & Replace(txtIdentificacion.Text, "'", "''") & "'", g_strConexion)
        If dtDatosEntidad.Rows.Count = 1 Then
            txtEntidad.Text = dtDatosEntidad.Rows(0).Item("nom_ter")
            txtCodigo.Text = dtDatosEntidad.Rows(0).Item("cod_ter")
        Else
            txtEntidad.Text = ""
            txtCodigo.Text = ""
        End If

        ' Releases the lookup table through dtCerrar.
        dtCerrar(New DataTable() {dtDatosEntidad})
    End Sub
End Class
