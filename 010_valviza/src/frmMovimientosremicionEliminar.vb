' Annuls a remission, working on one remission number at a time. Leaving the number box runs a
' lookup that fills the read-only fields and sets the annulment date to today. Save checks the
' update permission, then the inputs, then asks for confirmation, and only after all three passes
' does it mark the remission with tip_remision 'E' inside a transaction. The lookup skips rows
' already marked 'E', so an annulled remission can no longer be loaded here.
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json

Public Class frmMovimientosremicionEliminar
    Private lngRow As Long
    Private m_strNumeroMovimiento As String


    Private Sub Frm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        With mdiSysFacturacion
            Me.btnGuardar.Image = .img.Images.Item("guardar")
            Me.btnCancelar.Image = .img.Images.Item("cerrar")
        End With
        On Error GoTo 0
    End Sub

    Private Sub Frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Clears the lookup results and the annulment inputs. txtNumeroFactura is left as typed, so
    ''' the user can retry or correct the number.
    ''' </summary>
    Private Sub Limpiar_Objeto()
        stbTotalRegistros.Text = ""
        mskFecha.Text = "__/__/____"
        mskFechaVencimiento.Text = "__/__/____"
        txtCliente.Text = ""
        txtElabora.Text = ""
        txtObservacion.Text = ""

        mskFechaAnula.Text = "__/__/____"
        txtDetalleAnula.Text = ""
    End Sub
    ''' <summary>
    ''' txtCliente is only filled by a successful lookup, so an empty client name means no remission
    ''' is loaded. Every early Exit Function returns the default False, and checks run in order:
    ''' client, annulment date, detail.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim blnDatosOK As Boolean = False

        If txtCliente.Text = "" Then
            MessageBox.Show("Debe ingresar una remision válida para ser eliminada.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Function
        End If

        If (Not Procedimientos.f_blnFechaCorrecta(Me.mskFechaAnula, True)) Then Exit Function
        If (txtDetalleAnula.Text = "") Then
            MessageBox.Show("Debe ingresar el detalle por el cual anula la remision.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            txtDetalleAnula.Focus()
            Exit Function
        End If


        blnDatosOK = True
        Return blnDatosOK
    End Function
    ''' <summary>
    ''' Clears the form first, so a failed or blank search never leaves a previous remission's data
    ''' on screen.
    ''' </summary>
    Private Sub BuscarFactura(ByVal strFactura As String)
        Dim strSQL As String
        Dim lngArt As Integer = 0
        Dim dtbDatos As DataTable
        Dim strMensaje As String = ""
        Dim lngNumero As Long

        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""
        stbTotalRegistros.Text = "Realizando búsqueda..."
        Application.DoEvents()

        Call Limpiar_Objeto()

        ' Blank input exits here, and the status bar still reads "Realizando búsqueda...".
        If strFactura.ToString.Trim = "" Then Exit Sub
        ' Only text that parses as a Long reaches the SQL, so input such as "12a" is reported as
        ' no match instead of being concatenated into the query.
        If Not Long.TryParse(strFactura.Trim, lngNumero) Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        End If

        ' Joins tercero twice, once for the client and once under the alias vendedor. The
        ' tip_remision<>'E' filter hides remissions already annulled by GuardarRegistro.
        strSQL = "SELECT alm_remision_encabezado.num_remision, alm_remision_encabezado.fec_remision, alm_remision_encabezado.cod_ter_cliente, alm_remision_encabezado.cod_ter_vendedor, alm_remision_encabezado.det_remision, tercero.nom_ter AS nombrecliente, vendedor.nit_ter AS nitvendedor, vendedor.nom_ter AS nombrevendedor " &
                 "FROM tercero INNER JOIN alm_remision_encabezado ON tercero.cod_ter = alm_remision_encabezado.cod_ter_cliente INNER JOIN tercero AS vendedor ON alm_remision_encabezado.cod_ter_vendedor = vendedor.cod_ter " &
                 "WHERE (alm_remision_encabezado.num_remision= " & lngNumero.ToString() & ") AND (alm_remision_encabezado.tip_remision<>'E')"
        dtbDatos = SqlS.f_dtDataTable(strSQL, g_strConexion)

        If dtbDatos.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        Else
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtbDatos.Rows.Count, 0)
            pgb.Maximum = dtbDatos.Rows.Count
            ' Only the first returned row is shown.
            With dtbDatos.Rows(0)
                txtNumeroFactura.Text = .Item("num_remision")
                txtCliente.Text = .Item("nombrecliente")
                mskFecha.Text = Format(.Item("fec_remision"), "dd/MM/yyyy")
                txtObservacion.Text = .Item("det_remision").ToString()
                txtElabora.Text = .Item("nombrevendedor")
            End With
            pgb.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Annulment is a status change: the row stays in alm_remision_encabezado with tip_remision set
    ''' to 'E'. The number is compared as a quoted string, with single quotes doubled.
    ''' </summary>
    Private Sub GuardarRegistro()

        Dim strSQL As String = ""
        Dim lngArt As Integer
        Dim lngLogFac As Integer = 0
        Dim strMensaje As String = ""
        Dim dtbDatos As DataTable

        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""
        stbTotalRegistros.Text = "Realizando búsqueda..."
        Application.DoEvents()

        ' The update runs on the shared connection cn, and the transaction is stored in the shared
        ' g_Tran, which is committed right after the single statement.
        g_Tran = cn.BeginTransaction()

        strSQL = "UPDATE alm_remision_encabezado SET tip_remision = 'E' WHERE num_remision ='" & Replace(txtNumeroFactura.Text, "'", "''") & "'"
        SqlS.f_intSQL(strSQL, cn, g_Tran)


        g_Tran.Commit()
        MessageBox.Show("Información almacenadas con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        ' Clearing empties txtCliente, so pressing Save again fails validation until a new lookup
        ' succeeds.
        Call Limpiar_Objeto()

    End Sub
    Private Sub txtNumeroFactura_Leave(sender As System.Object, e As System.EventArgs) Handles txtNumeroFactura.Leave

        Call BuscarFactura(txtNumeroFactura.Text)
        ' Set after the lookup because BuscarFactura clears mskFechaAnula to its empty mask.
        mskFechaAnula.Text = Format(Now, "dd/MM/yyyy")

    End Sub

    Private Sub btnSeleccionarFactura_Click(sender As Object, e As EventArgs)
        Dim strSQL As String = ""

        ' Same flow as the Leave handler, but the number comes from
        ' Procedimientos.SeleccionarFactura.
        Call Procedimientos.SeleccionarFactura(txtNumeroFactura.Text)
        Call BuscarFactura(txtNumeroFactura.Text)
        mskFechaAnula.Text = Format(Now, "dd/MM/yyyy")
    End Sub

    Private Sub btnGuardar_Click(sender As System.Object, e As System.EventArgs) Handles btnGuardar.Click
        ' Without update permission the whole form closes, not just this save attempt.
        If SqlS.f_Permiso("Actualizar", mdlVariable.FACTURACION, g_strConexion).PermisoUpdate = False Then
            Me.Close()
            Exit Sub
        End If
        If (Not f_blnDatosCorrectos()) Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        Call GuardarRegistro()
    End Sub
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub GroupBox3_Enter(sender As Object, e As EventArgs)

    End Sub


    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged

    End Sub
End Class
