' Registers or edits a health contribution entity in the nom_entidad_aporte_salud table through a
' dialog. Typing an identification looks up the matching tercero and fills in the name and code.
' Aceptar validates, asks for confirmation, then inserts or updates inside a transaction on the
' shared connection cn. The global g_blnEditando flag chooses between insert and update, and the
' update takes its key from the current row of frmEntidadAporteSalud's grid, so that grid must
' have a row selected.
Imports SySObjects
Imports System.Windows.Forms

Public Class frmEntidadAporteSaludRegistro

#Region "Funciones"
    ''' <summary>
    ''' Returns True only when the entity name is non-blank; on blank input Exit Function leaves the
    ''' default False and moves focus to the name box.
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
        Dim blnReturn As Boolean = True, blnAddMode As Boolean = g_blnEditando

        ' With g_blnEditando False a new row is inserted, after checking by name that the same
        ' entity is not already registered.
        If blnAddMode = False Then
            '-------------------------------------------------------------------
            If SqlS.f_blnEncontrado("nom_entidad_aporte_salud", "nom_tercero ='" & Replace(txtEntidad.Text, "'", "''") & "'", "ide_entidad", g_strConexion) Then
                MsgBox("La entidad de aporte en salud ya se encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                txtIdentificacion.Focus()
                Exit Sub
            End If

            g_Tran = cn.BeginTransaction

            ' Single quotes are doubled in every text value so the literals stay valid SQL; the
            ' new ide_entidad comes from SqlS.f_strMaximoMas1 inside the same transaction as the
            ' insert.
            SqlS.f_intSQL("INSERT INTO nom_entidad_aporte_salud (ide_entidad, cod_tercero, nit_tercero, nom_tercero) VALUES ('" & SqlS.f_strMaximoMas1("nom_entidad_aporte_salud", "ide_entidad", cn, g_Tran) & "','" & _
                Replace(txtCodigo.Text, "'", "''") & "','" & _
                Replace(txtIdentificacion.Text, "'", "''") & "','" & _
                Replace(txtEntidad.Text, "'", "''") & "')", cn, g_Tran)

            g_Tran.Commit()
            '-------------------------------------------------------------------
        Else
            If blnAddMode = True Then
                g_Tran = cn.BeginTransaction

                ' The WHERE key is read from the grid's current row, which must exist when the
                ' dialog is in edit mode.
                SqlS.f_intSQL("UPDATE nom_entidad_aporte_salud SET nom_tercero ='" & Replace(txtEntidad.Text, "'", "''") & "', " & _
                "cod_tercero ='" & Replace(txtCodigo.Text, "'", "''") & "', " & _
                "nit_tercero ='" & Replace(txtIdentificacion.Text, "'", "''") & "' " & _
                "WHERE ide_entidad ='" & frmEntidadAporteSalud.dgvEntidad.Rows(frmEntidadAporteSalud.dgvEntidad.CurrentRow.Index).Cells("ide_entidad").Value & "'", cn, g_Tran)

                g_Tran.Commit()
            End If
        End If

        Me.Close()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' Errors raised during the save jump to the handler below, which rolls back g_Tran when
        ' pg.f_blnError returns True.
        On Error GoTo Err_btnAceptar_Click
        Guardar_Entidad_Aporte_Salud()
        Exit Sub

Err_btnAceptar_Click:
        Dim strMsgError As String = ""
        If pg.f_blnError(strMsgError) Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub
#End Region

    ''' <summary>
    ''' Releases the form's resources as soon as it closes.
    ''' </summary>
    Private Sub frmEntidadAporteSaludRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Missing image resources are ignored so the form still loads.
        On Error Resume Next
        Me.btnAceptar.Image = My.Resources.Recursos.guardar16
        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarEntidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarEntidad.Click
        ' g_strEnviar is set before frmSelTercero is shown modally.
        g_strEnviar = UCase("Codigo Tercero Entidad Aporte Salud")
        frmSelTercero.ShowDialog()
        Me.btnAceptar.Focus()
    End Sub

    Private Sub txtIdentificacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged
        Dim dtDatosTercero As DataTable
        ' The query runs on every keystroke in the identification box.
        dtDatosTercero = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & Replace(Me.txtIdentificacion.Text, "'", "''") & "'", g_strConexion)

        ' Only a single exact match fills the name and code. Zero rows, for example while a NIT is
        ' still being typed, or several rows clear both boxes.
        If dtDatosTercero.Rows.Count = 1 Then
            Me.txtEntidad.Text = dtDatosTercero.Rows(0).Item("nom_ter")
            Me.txtCodigo.Text = dtDatosTercero.Rows(0).Item("cod_ter")
        Else
            Me.txtEntidad.Text = ""
            Me.txtCodigo.Text = ""
        End If

        pg.dtCerrar(dtDatosTercero)
    End Sub
End Class
