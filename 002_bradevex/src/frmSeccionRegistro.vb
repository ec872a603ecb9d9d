' Creates or renames a payroll section, depending on the shared g_blnEditando flag. The
' constructor fills the payroll-class combo box. The accept button checks both fields, asks for
' confirmation and saves inside one transaction on the shared connection, and an error rolls that
' transaction back. In edit mode the section to rename comes from the current row of the grid on
' frmSeccion, so that form must have a row selected.
Imports SySObjects.SySTextBox

Public Class frmSeccionRegistro

#Region "Funciones/Sub"

    Private Function f_blnDatosCorrectos() As Boolean
        'Si todo esta bien devuelve True y si algo esta mal devuelve False

        If Me.cboClaseNomina.Text = "" Then
            MsgBox("Debe seleccionar la clase de nómina.", MsgBoxStyle.Information, g_strApp)
            Me.cboClaseNomina.Focus()
            ' Exit Function returns the default False, after the message has been shown and the
            ' missing field has been focused.
            Exit Function
        End If

        If Me.txtNombreSeccion.Text = "" Then
            MsgBox("Debe ingresar el nombre de la seccion de nómina.", MsgBoxStyle.Information, g_strApp)
            Me.txtNombreSeccion.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub Guardar_Seccion()

        Dim l_Blnok As Boolean = True
        g_Tran = cn.BeginTransaction

        If Not g_blnEditando Then

            ' The new id is the table's maximum plus one, read inside the same transaction. Single
            ' quotes in the name are doubled, so O'Neil is sent as the literal 'O''Neil'.
            SqlS.f_intSQL("INSERT INTO nom_nomina_seccion (ide_seccion, nom_seccion, ide_clase_nomina) VALUES ( '" & _
                          SqlS.f_strMaximoMas1("nom_nomina_seccion", "ide_seccion", cn, g_Tran) & "','" & _
                          Replace(Me.txtNombreSeccion.Text, "'", "''") & "','" & _
                          pg.ItemData(Me.cboClaseNomina) & "')", cn, g_Tran)

        ElseIf g_blnEditando = l_Blnok Then

            ' Only the name changes here, so an existing section keeps its payroll class.
            SqlS.f_intSQL("UPDATE nom_nomina_seccion SET nom_seccion ='" & Replace(Me.txtNombreSeccion.Text, "'", "''") & "' " & _
                          "WHERE ide_seccion ='" & frmSeccion.dgvSeccion.Rows(frmSeccion.dgvSeccion.CurrentRow.Index).Cells("ide_seccion").Value & "'", cn, g_Tran)
        End If

        g_Tran.Commit()
        Me.Close()
    End Sub
#End Region

#Region "Botogramas"

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        On Error GoTo Salir_

        Call Guardar_Seccion()
        Me.DialogResult = Windows.Forms.DialogResult.OK

' Execution also reaches this label after a successful save, so the rollback runs only when
' pg.f_blnError reports an error.
Salir_:
        Dim l_strError As String = ""

        If pg.f_blnError(l_strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub
#End Region

#Region "Eventos"

    Private Sub frmSeccionRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmSeccionRegistro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        SqlS.LlenarObjeto("nom_clase_nomina", "nom_clase_nomina", "ide_clase_nomina", "", "", cboClaseNomina, g_strConexion, -1)

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

#End Region

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
