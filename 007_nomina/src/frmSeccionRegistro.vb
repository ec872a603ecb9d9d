' Form to add or rename a payroll section. Accepting validates the class and name, asks for
' confirmation, then runs an INSERT or UPDATE inside one transaction on the shared connection, and
' rolls back if an error is reported.
Imports FirebirdSql.Data.FirebirdClient

Public Class frmSeccionRegistro

    ''' <summary>
    ''' Returns False implicitly when a field is empty, after focusing that field.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboClaseNomina.Text = "" Then
            MsgBox("Debe seleccionar la clase de nómina.", MsgBoxStyle.Information, g_strApp)
            cboClaseNomina.Focus()
        ElseIf txtNombreSeccion.Text = "" Then
            MsgBox("Debe ingresar el nombre de la seccion de nómina.", MsgBoxStyle.Information, g_strApp)
            txtNombreSeccion.Focus()
        Else
            Return True
        End If
    End Function

    Private Sub Guardar_Seccion()
        g_Tran = cn.BeginTransaction
        If g_blnEditando = False Then
            ' The new id comes from SqlS.f_strMaximoMas1 within the same transaction; single
            ' quotes in the name are doubled.
            SqlS.f_intSQL("INSERT INTO nom_nomina_seccion (ide_seccion, nom_seccion, ide_clase_nomina) VALUES ( '" & SqlS.f_strMaximoMas1("nom_nomina_seccion", "ide_seccion", cn, g_Tran) & "','" & txtNombreSeccion.Text.Replace("'", "''") & "','" & pg.ItemData(cboClaseNomina) & "')", cn, g_Tran)
        ElseIf g_blnEditando = True Then
            ' Only the name changes on edit; the key is read from frmSeccion's grid, which must
            ' have a current row.
            SqlS.f_intSQL("UPDATE nom_nomina_seccion SET nom_seccion ='" & txtNombreSeccion.Text.Replace("'", "''") & "' WHERE ide_seccion ='" & frmSeccion.dgvSeccion.Rows(frmSeccion.dgvSeccion.CurrentRow.Index).Cells("ide_seccion").Value & "'", cn, g_Tran)
        End If
        g_Tran.Commit()
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() AndAlso MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) <> MsgBoxResult.No Then
            ' Success also falls through to L0, so rollback happens only when pg.f_blnError
            ' reports an error.
            On Error GoTo L0
            Guardar_Seccion()
            DialogResult = Windows.Forms.DialogResult.OK
L0:
            If pg.f_blnError("") Then
                SqlS.DeshacerTransaccion(g_Tran)
            End If
        End If

    End Sub

    Private Sub frmSeccionRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the form once closed, so each use needs a new instance.
        Me.Dispose()
    End Sub

    Private Sub frmSeccionRegistro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Missing icons are ignored; the buttons still work.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The class combo is filled at construction, before Load runs.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        SqlS.LlenarObjeto("nom_clase_nomina", "nom_clase_nomina", "ide_clase_nomina", "", "", cboClaseNomina, g_strConexion, -1)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
