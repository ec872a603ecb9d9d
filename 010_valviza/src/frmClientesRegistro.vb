' Lets the user enter a new client ("tercero") or edit an existing one, selecting a department and
' then a city. The constructor loads the departments, and choosing a department loads its cities.
' The save button runs f_blnDatosCorrectos, asks for confirmation, then calls GuardarRegistro.
' GuardarRegistro opens a transaction on the shared cn and keeps it in the global g_Tran so the
' save button's Catch can pass it to DeshacerTransaccion. The global g_blnEditando chooses INSERT
' (False) or UPDATE (True), both in validation and when saving.
Imports SySObjects.SqlS
Imports System.Data.SqlClient

Public Class frmClientesRegistro
    ''' <summary>
    ''' Receives the generated code only on the insert path; editing leaves it unchanged.
    ''' </summary>
    Friend strCodigoTercero As String

    Private Sub frm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' A missing image key leaves the button without an image instead of stopping the load.
        On Error Resume Next
        With mdisysfacturacion
            btnGuardar.Image = .img.Images("guardar")
            btnCancelar.Image = .img.Images("cerrar")
        End With
        On Error GoTo 0
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        On Error Resume Next
        ' Errors are ignored, so the form is still built if the department list cannot be loaded.
        LlenarObjeto("departamento", "nom_dep", "cod_dep", "", "nom_dep", cboDepartamento, g_strConexion, -1)
        On Error GoTo 0
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Function f_strTextoSQL(ByVal strValor As String) As String
        ' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. O'Neil
        ' becomes O''Neil.
        Return Replace(strValor, "'", "''")
    End Function

    Private Function f_blnDatosCorrectos() As Boolean
        Dim blnCorrecto As Boolean = True
        ' Only the Return True below sets success, and every GoTo salir jumps past it, so the
        ' first failed check returns False with focus on that control.
        f_blnDatosCorrectos = False

        If txtIdentificacion.Text = "" Then
            MessageBox.Show("Debe ingresar el número del documento.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtIdentificacion.Focus()
            GoTo salir
        End If

        If txtCliente.Text = "" Then
            MessageBox.Show("Debe ingresar el nombre.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtCliente.Focus()
            GoTo salir
        End If

        If cboDepartamento.Text = "" Then
            MessageBox.Show("Debe seleccionar el departamento.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            cboDepartamento.Focus()
            GoTo salir
        End If

        If cboCiudad.Text = "" Then
            MessageBox.Show("Debe seleccionar la ciudad.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            cboCiudad.Focus()
            GoTo salir
        End If


        ' Case blnCorrecto acts as Case True, because blnCorrecto is never changed from True.
        Select Case g_blnEditando
            Case False
                If f_blnEncontrado("tercero", "nit_ter='" & f_strTextoSQL(txtIdentificacion.Text) & "'", "nit_ter", cn, g_Tran) Then
                    MessageBox.Show("El número del documento que intenta ingresar ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    txtIdentificacion.Focus()
                    GoTo salir
                End If
            Case blnCorrecto
                ' When editing, the record's own code from txtIde is excluded, so keeping its
                ' document number does not count as a duplicate.
                If f_blnEncontrado("tercero", "nit_ter='" & f_strTextoSQL(txtIdentificacion.Text) & "' AND cod_ter<> '" & f_strTextoSQL(txtIde.Text) & "'", "nit_ter", g_strConexion) Then
                    MessageBox.Show("El número del documento que intenta ingresar ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    txtIdentificacion.Focus()
                    GoTo salir
                End If
        End Select

        Return True
salir:
    End Function

    '---------------------------------------------
    ' PROCEDIMIENTO: GuardarRegistro
    ' FECHA: 09/04/2009 - 22/08/2009 - 18/10/2011 -29/07/2021
    '---------------------------------------------

    Private Sub GuardarRegistro()

        Dim blnCorrecto As Boolean = True
        Dim strSQL As String = ""

        ' The transaction goes into the global g_Tran so btnGuardar_Click can roll it back if a
        ' statement below throws.
        g_Tran = cn.BeginTransaction

        Select Case g_blnEditando
            Case False
                ' The new code comes from f_strMaximoMas1 on Cod_Ter, then pg.f_strCompletarCeros
                ' with width 5.
                strCodigoTercero = pg.f_strCompletarCeros(SqlS.f_strMaximoMas1("tercero", "Cod_Ter", g_strConexion), 5)
                ' cod_tipo and cla_ter are fixed to 'C', and ide_mun is the item data of the
                ' selected city.
                strSQL = "INSERT INTO tercero (cod_ter, nit_ter, nom_ter, rep_legal, dir_ter, tel_ter, email, ide_mun, cod_tipo, cla_ter, fax_tercero) " _
                         & " VALUES('" & strCodigoTercero & "','" & f_strTextoSQL(txtIdentificacion.Text) _
                         & "','" & f_strTextoSQL(txtCliente.Text) & "','" & f_strTextoSQL(txtRepresentanteLegal.Text) & "','" & f_strTextoSQL(txtDireccion.Text) & "','" _
                         & f_strTextoSQL(txtTelefonos.Text) & "','" & f_strTextoSQL(txtCorreo.Text) & "','" & ItemData(cboCiudad, cboCiudad.SelectedIndex) & "','C','C','" & f_strTextoSQL(txtFax.Text) & "')"
                SqlS.f_intSQL(strSQL, cn, g_Tran)

            Case blnCorrecto

                ' The row is found by cod_ter from txtIde, and cod_tipo and cla_ter are left as
                ' stored.
                strSQL = "UPDATE tercero SET nom_ter ='" & f_strTextoSQL(txtCliente.Text) & "', nit_ter = '" & f_strTextoSQL(txtIdentificacion.Text) & "', ide_mun ='" & ItemData(cboCiudad, cboCiudad.SelectedIndex) _
                        & "', fax_tercero ='" & f_strTextoSQL(txtFax.Text) & "', email ='" & f_strTextoSQL(txtCorreo.Text) & "', dir_ter ='" & f_strTextoSQL(txtDireccion.Text) _
                        & "', tel_ter ='" & f_strTextoSQL(txtTelefonos.Text) & "', Rep_Legal ='" & f_strTextoSQL(txtRepresentanteLegal.Text) & "' WHERE cod_ter = '" & f_strTextoSQL(txtIde.Text) & "'"
                SqlS.f_intSQL(strSQL, cn, g_Tran)

        End Select

        ' Reached only if the statement did not throw; otherwise the exception skips the commit
        ' and goes to the caller's Catch.
        g_Tran.Commit()

        txtIde.Text = ""
        txtIdentificacion.Text = ""
        txtCliente.Text = ""
        txtRepresentanteLegal.Text = ""
        txtTelefonos.Text = ""
        txtFax.Text = ""
        txtDireccion.Text = ""
        txtCorreo.Text = ""
        ' Resetting the department can raise SelectedIndexChanged and refill the cities, so the
        ' city items are cleared after it.
        cboDepartamento.SelectedIndex = -1
        cboCiudad.Items.Clear()

        MessageBox.Show("Información almacenadas con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        With frmClientes
            ' Runs frmClientes' search handler so its list shows the saved data.
            .btnBuscar_Click(.btnBuscar, New System.EventArgs)
        End With

        ' In edit mode the form closes; in new mode it stays open for the next entry.
        If g_blnEditando = True Then Close()
        txtIdentificacion.Focus()
    End Sub

    Private Sub btnGuardar_Click(sender As System.Object, e As System.EventArgs) Handles btnGuardar.Click

        Try
            ' Nothing reaches the database unless validation passes and the user answers Yes.
            If Not f_blnDatosCorrectos() Then Exit Sub
            If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Application.Info.ProductName) _
            = MsgBoxResult.No Then Exit Sub
            GuardarRegistro()
        Catch ex As Exception
            f_blnError("")
            ' An exception from validation or saving is reported, and g_Tran is handed to
            ' DeshacerTransaccion so an uncommitted change is undone.
            DeshacerTransaccion(g_Tran)
        End Try
    End Sub

    Private Sub cboDepartamento_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboDepartamento.SelectedIndexChanged
        On Error Resume Next

        ' Loads the municipalities whose cod_dep is the selected department's item data; errors,
        ' such as when no department is selected, are ignored.
        LlenarObjeto("municipio", "nom_mun", "ide_mun", "cod_dep='" & ItemData(cboDepartamento, cboDepartamento.SelectedIndex) & "'", "nom_mun", cboCiudad, g_strConexion, -1)
        On Error GoTo 0
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        ' Closing raises FormClosed, which disposes the form.
        Close()
    End Sub

End Class
