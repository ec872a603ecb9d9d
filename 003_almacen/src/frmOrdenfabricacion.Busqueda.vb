' Looks up and shows a stock issue order (header and detail lines), and resolves the cost center,
' third party, article and credit account that the user types. Picking an issue type runs
' Interno_Externo, which stores the internal/external flag and the affects-accounting flag in form
' fields. The identification and article text handlers then use those flags to choose which lookup
' to run and which query to use. Lookups write their results to both text boxes and the m_ fields,
' which hold the codes used for storage and accounting. Shown and Activated check the user's
' select permission on ORDEN_EGRESO and close the form if it is denied.
Partial Public Class frmOrdenfabricacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order number goes through Val, so "12abc" searches 12 and an empty box searches 0. On a
    ''' match, the form and grid are cleared before the header is copied in and True is returned. On
    ''' a miss, a message is shown, False is returned and the form is left as it was. Detail lines
    ''' are not loaded here.
    ''' </summary>
    Private Function f_blnEncabezadoEncontrado(ByVal numero As String) As Boolean
        Dim dt As DataTable = New DataTable

        dt = f_dtDataTable("SELECT * FROM view_alm_orden_egreso_encabezado WHERE num_egreso = " & Val(numero), g_strConexion)

        If dt.Rows.Count <> 0 Then
            LimpiarObjetos()
            dgvDetalle.RowCount = 0

            m_strNumeroMovimiento = dt.Rows(0)("num_movimiento")
            txtNumeroEgreso.Text = dt.Rows(0)("num_egreso")
            mskFechaEgreso.Text = Format(CDate(dt.Rows(0)("Fec_Egreso")), "dd/MM/yyyy")

            ' The type is selected before the identification is filled. If the selection changes
            ' the combo index, its handler clears the identification and name boxes, which would
            ' otherwise wipe the values set below.
            f_intEncontrarCombo(cboTipoEgreso, dt.Rows(0)("nom_tipo_egreso"))

            ' For internal ("I") orders the identification box shows the cost center code. For
            ' other orders it shows nit_ter, while m_strCodigoTercero still keeps
            ' cod_ter_centro_costo.
            If dt.Rows(0)("interno_externo") = "I" Then
                m_strCodigoTercero = dt.Rows(0)("cod_ter_centro_costo")
                txtIdentificacionTercero.Text = dt.Rows(0)("cod_ter_centro_costo")
            Else
                m_strCodigoTercero = dt.Rows(0)("cod_ter_centro_costo")
                txtIdentificacionTercero.Text = dt.Rows(0)("nit_ter")
                m_strCodigoTerceroContabilidad = dt.Rows(0)("cod_ter_centro_costo")
            End If
            ' The name is assigned after the identification because the identification TextChanged
            ' handler clears txtTercero and may run its own lookup.
            txtTercero.Text = dt.Rows(0)("nom_ter")
            txtObservacion.Text = dt.Rows(0)("det_egreso")

            f_blnEncabezadoEncontrado = True
        Else
            f_blnEncabezadoEncontrado = False
            MsgBox("La orden de engreso no se encuentra registrada.", MsgBoxStyle.Information, g_strApp)
        End If
        dtCerrar(dt)
    End Function


    ''' <summary>
    ''' Rebuilds the grid from the detail view for the number currently in txtNumeroEgreso, so call
    ''' it after the header has been loaded. The grid is emptied even when no lines are found.
    ''' </summary>
    Private Sub Detalle()
        Dim dt As DataTable

        dt = f_dtDataTable("SELECT * FROM view_alm_orden_egreso_detalle WHERE num_egreso = " & Val(txtNumeroEgreso.Text), g_strConexion)

        dgvDetalle.RowCount = 0

        If dt.Rows.Count <> 0 Then
            Dim i As Integer

            For i = 0 To dt.Rows.Count - 1
                ' The row just added is always the last one, so RowCount - 1 addresses it in every
                ' assignment that follows.
                dgvDetalle.Rows.Add()
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("cod_articulo").Value = dt.Rows(i)("cod_articulo")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("nom_articulo").Value = dt.Rows(i)("nom_articulo")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("can_articulo").Value = dt.Rows(i)("can_articulo")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("val_articulo").Value = dt.Rows(i)("val_articulo")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("codigo_debito").Value = dt.Rows(i)("codigo_debito")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("cuenta_debito").Value = dt.Rows(i)("cuenta_debito")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("codigo_credito").Value = dt.Rows(i)("codigo_credito")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("cuenta_credito").Value = dt.Rows(i)("cuenta_credito")

                ' NIIF account cells are filled only when g_strNormaniif is "S". Otherwise those
                ' columns stay empty.
                If g_strNormaniif = "S" Then
                    dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("codigo_debito_niif").Value = dt.Rows(i)("codigo_debito_niif")
                    dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("cuenta_debito_niif").Value = dt.Rows(i)("cuenta_debito_niif")
                    dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("codigo_credito_niif").Value = dt.Rows(i)("codigo_credito_niif")
                    dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("cuenta_credito_niif").Value = dt.Rows(i)("cuenta_credito_niif")
                End If

                With dgvDetalle
                    ' Line total = quantity × unit value, for example 3 × 1500 = 4500.
                    .Rows(.RowCount - 1).Cells("total").Value = f_Val(.Rows(.RowCount - 1).Cells("can_articulo").Value) * f_Val(.Rows(.RowCount - 1).Cells("val_articulo").Value)
                End With

                ' The overall total is recalculated after each line, so the last call covers all
                ' lines.
                CalcularTotal()
            Next
        End If

        dtCerrar(dt)
    End Sub

    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click

    End Sub


    ''' <summary>
    ''' Each time the form regains focus, the toolbar and menu are shown again. After the first
    ''' Shown, the select permission is checked again and the form closes if it has been withdrawn.
    ''' Before Shown, that check is left to the Shown handler.
    ''' </summary>
    Private Sub frmOrdenfabricacion_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado = True Then
            If f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion)).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmOrdenfabricacion_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Hides the shared toolbar that Activated made visible.
    ''' </summary>
    Private Sub frmOrdenfabricacion_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Defaults the date to today in the same dd/MM/yyyy format the header load uses. It also opens
    ''' the first tab, disables the fourth tab (index 3) and stops the grid from generating columns,
    ''' since Detalle writes to named cells.
    ''' </summary>
    Private Sub frmOrdenfabricacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mskFechaEgreso.Text = Format(Now, "dd/MM/yyyy")
        tabEgreso.SelectedIndex = 0
        tabEgreso.TabPages(3).Enabled = False

        With dgvDetalle
            .AutoGenerateColumns = False
        End With
    End Sub

    ''' <summary>
    ''' m_blnMostrado is set last, so Activated only runs its permission check after this first
    ''' check.
    ''' </summary>
    Private Sub frmOrdenfabricacion_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion)).PermisoSelect = False Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' Any type change clears the identification and name, because they were resolved under the
    ''' previous type. The flags are refreshed only when a type is selected.
    ''' </summary>
    Private Sub cboTipoEgreso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoEgreso.SelectedIndexChanged
        If Not cboTipoEgreso.Text = "" Then
            Interno_Externo()
        End If
        txtIdentificacionTercero.Text = ""
        txtTercero.Text = ""
    End Sub

    ''' <summary>
    ''' Reads the type row using the combo's ItemData. It stores the "I"/"E" flag and the
    ''' afecta_contabilidad flag and relabels the group for a cost center or a supplier. With no
    ''' row, both flags become empty. Then the identification handler runs no lookup, and
    ''' BuscarArticulo takes the accounting branch because the flag is not "N".
    ''' </summary>
    Private Sub Interno_Externo()
        On Error GoTo herror

        Dim dt As DataTable

        dt = f_dtDataTable("SELECT *  FROM alm_orden_egreso_tipo WHERE cod_tipo_egreso = " & pg.ItemData(cboTipoEgreso), g_strConexion)

        If dt.Rows.Count <> 0 Then
            m_strInternoExterno = dt.Rows(0)("interno_externo")
            m_strTipoEgresoAfectaContabilidad = dt.Rows(0)("afecta_contabilidad")
            If m_strInternoExterno = "I" Then
                lblIdentificacion.Text = "Código:"
                lblNombre.Text = "Centro de Costo:"
                grpTercero.Text = " Centro de Costo "
            Else
                grpTercero.Text = " Proveedor "
                lblIdentificacion.Text = "Identificación:"
                lblNombre.Text = "Proveedor:"
            End If
        Else
            m_strInternoExterno = ""
            m_strTipoEgresoAfectaContabilidad = ""
        End If
        dtCerrar(dt)
herror:

        Dim errorlocal As String = ""
        f_blnError(errorlocal)
    End Sub

    ''' <summary>
    ''' The name is cleared first, so it stays empty unless a lookup fills it. No lookup runs
    ''' without a type, and a flag other than "I" or "E" runs none.
    ''' </summary>
    Private Sub txtIdentificacionTercero_TextChanged(sender As Object, e As EventArgs) Handles txtIdentificacionTercero.TextChanged

        txtTercero.Text = ""

        If cboTipoEgreso.Text = "" Then
            Exit Sub
        End If

        If m_strInternoExterno = "I" And Not txtIdentificacionTercero.Text = "" Then
            BuscarCentroCosto()
            Exit Sub
        End If

        If m_strInternoExterno = "E" And Not txtIdentificacionTercero.Text = "" Then
            BuscarTercero()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Single quotes are doubled so the typed code stays inside the SQL literal. On a match, the
    ''' accounting third party becomes g_strCodigoEntidad. On a miss, only the name and code are
    ''' cleared and m_strCodigoTerceroContabilidad keeps its previous value.
    ''' </summary>
    Public Sub BuscarCentroCosto()
        On Error GoTo herror

        Cursor.Current = Cursors.WaitCursor

        Dim dt As DataTable

        ' CONSULTANDO LA INFORMACIÓN


        dt = f_dtDataTable("SELECT * FROM centro_costo WHERE cod_centro_costo='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'", g_strConexion)
        If dt.Rows.Count <> 0 Then
            txtTercero.Text = dt.Rows(0)("nom_centro_costo")
            m_strCodigoTercero = dt.Rows(0)("cod_centro_costo")
            m_strCodigoTerceroContabilidad = g_strCodigoEntidad
        Else
            txtTercero.Text = ""
            m_strCodigoTercero = ""
        End If

        dtCerrar(dt)

        Exit Sub
herror:

        Dim errorlocal As String = ""
        f_blnError(errorlocal)
    End Sub

    Public Sub BuscarTercero()
        On Error GoTo herror

        Dim dt As DataTable

        ' CONSULTANDO LA INFORMACIÓN
        dt = f_dtDataTable("SELECT * FROM view_tercero WHERE nit_ter ='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'", g_strConexion)
        If dt.Rows.Count > 0 Then
            ' Asterisks are stripped from the stored third-party name before it is displayed.
            txtTercero.Text = Replace(dt.Rows(0)("nom_ter"), "*", "")
            m_strCodigoTercero = dt.Rows(0)("cod_ter")
            m_strCodigoTerceroContabilidad = g_strCodigoEntidad
        Else
            txtTercero.Text = ""
            m_strCodigoTercero = ""
        End If

        dtCerrar(dt)

herror:

        Dim errorlocal As String = ""
        f_blnError(errorlocal)
    End Sub

    ''' <summary>
    ''' When the type's flag is "N", the plain article view is used: name, stock and average value
    ''' are filled, and only the debit fields are cleared. Otherwise the view joined to the issue
    ''' type also supplies the debit, credit and NIIF accounts and then runs avisoexistencias. A
    ''' miss in either branch resets value and quantity to 0 and clears the accounts.
    ''' </summary>
    Private Sub BuscarArticulo()
        On Error GoTo herror

        Dim dt As DataTable

        If m_strTipoEgresoAfectaContabilidad = "N" Then

            dt = f_dtDataTable("SELECT * FROM view_alm_articulo WHERE cod_articulo ='" & Replace(txtCodigoArticulo.Text, "'", "''") & "'", g_strConexion)

            If dt.Rows.Count > 0 Then
                txtArticulo.Text = f_strNulo(dt.Rows(0)("nom_articulo"))
                txtExistencias.Text = f_strNulo(dt.Rows(0)("existencias"))
                txtValor.Text = f_strNulo(dt.Rows(0)("val_promedio"))
                txtCodigoDebito.Text = ""
                txtCuentaDebito.Text = ""
            Else
                txtArticulo.Text = ""
                txtValor.Text = 0
                txtcan_articulo.Text = 0
                txtCodigoDebito.Text = ""
                txtCuentaDebito.Text = ""
                txtCodigoCredito.Text = ""
                txtCuentaCredito.Text = ""
                txtCodigoDebitoniif.Text = ""
                txtCuentaDebitoniif.Text = ""
                txtCodigoCreditoniif.Text = ""
                txtCuentaCreditoniif.Text = ""
            End If

        Else

            ' This reads the selected combo item's ItemData, so it needs a selection. The article
            ' TextChanged handler only calls here when the combo text is not empty.
            dt = f_dtDataTable("SELECT * FROM view_alm_articulo_orden_egreso_tipo_contabilidad WHERE cod_articulo ='" & Replace(txtCodigoArticulo.Text, "'", "''") & "' and cod_tipo_egreso='" & Replace(CStr(cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).ItemData), "'", "''") & "'", g_strConexion)

            If dt.Rows.Count > 0 Then
                txtArticulo.Text = f_strNulo(dt.Rows(0)("nom_articulo"))
                txtExistencias.Text = f_strNulo(dt.Rows(0)("existencias"))
                txtValor.Text = f_strNulo(dt.Rows(0)("val_promedio"))
                txtCodigoDebito.Text = f_strNulo(dt.Rows(0)("debito_codigo"))
                txtCuentaDebito.Text = f_strNulo(dt.Rows(0)("debito_cuenta"))
                txtCodigoCredito.Text = f_strNulo(dt.Rows(0)("credito_codigo"))
                txtCuentaCredito.Text = f_strNulo(dt.Rows(0)("credito_cuenta"))

                txtCodigoDebitoniif.Text = f_strNulo(dt.Rows(0)("debito_codigo_niif"))
                txtCuentaDebitoniif.Text = f_strNulo(dt.Rows(0)("debito_cuenta_niif"))
                txtCodigoCreditoniif.Text = f_strNulo(dt.Rows(0)("credito_codigo_niif"))
                txtCuentaCreditoniif.Text = f_strNulo(dt.Rows(0)("credito_cuenta_niif"))

                avisoexistencias()

            Else
                txtArticulo.Text = ""
                txtValor.Text = 0
                txtcan_articulo.Text = 0
                txtCodigoDebito.Text = ""
                txtCuentaDebito.Text = ""
                txtCuentaCredito.Text = ""
                txtCodigoCredito.Text = ""

                txtCodigoDebitoniif.Text = ""
                txtCuentaDebitoniif.Text = ""
                txtCuentaCreditoniif.Text = ""
                txtCodigoCreditoniif.Text = ""
            End If
        End If
        dtCerrar(dt)
        Exit Sub
herror:

        Dim errorlocal As String = ""
        f_blnError(errorlocal)
    End Sub

    Private Sub txtCodigoArticulo_SizeChanged(sender As Object, e As EventArgs) Handles txtCodigoArticulo.SizeChanged

    End Sub

    ''' <summary>
    ''' The article name is cleared on every keystroke. A lookup runs only once both the code and
    ''' the issue type are present.
    ''' </summary>
    Private Sub txtCodigoArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoArticulo.TextChanged

        txtArticulo.Text = ""

        If Not txtCodigoArticulo.Text = "" And Not cboTipoEgreso.Text = "" Then
            BuscarArticulo()
        End If

    End Sub

    ''' <summary>
    ''' The account name is cleared first, so an unknown or rejected code leaves it empty.
    ''' </summary>
    Private Sub txtCodigoCredito_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCredito.TextChanged
        txtCuentaCredito.Text = ""
        If txtCodigoCredito.Text <> "" Then
            BuscarCuentaCredito()
        End If
    End Sub
    ''' <summary>
    ''' The account year comes from the server date. If the code has more than one row that year,
    ''' the query is repeated for rows with aux_ter = 'S'. For example, two rows lead to the second
    ''' query, and if it returns none the name is cleared. A first row with Rec_Mov "N" and Aux_Ter
    ''' "N" leaves the name empty and returns focus to the code box.
    ''' </summary>
    Private Sub BuscarCuentaCredito()
        On Error GoTo herror

        Dim dt As DataTable

        dt = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & Replace(txtCodigoCredito.Text, "'", "''") & "' AND anno_con = " & Year(f_dtmFechaServidor(g_strConexion)) & "", g_strConexion)
        If dt.Rows.Count > 1 Then
            'buscar por auxiliar de tercero
            dtCerrar(dt)
            dt = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & Replace(txtCodigoCredito.Text, "'", "''") & "' AND anno_con = " & Year(f_dtmFechaServidor(g_strConexion)) & " AND aux_ter='S'", g_strConexion)
        End If
        If dt.Rows.Count <> 0 Then

            If dt.Rows(0)("Rec_Mov") = "N" And dt.Rows(0)("Aux_Ter") = "N" Then
                txtCodigoCredito.Focus()
            Else
                txtCuentaCredito.Text = dt.Rows(0)("nom_cue")
            End If

        Else

            txtCuentaCredito.Text = ""

        End If

        dtCerrar(dt)

herror:

        Dim errorlocal As String = ""
        f_blnError(errorlocal)
    End Sub

    ''' <summary>
    ''' Rows are added to the grid only after f_blnDatosCorrectosArticulo accepts the article
    ''' fields.
    ''' </summary>
    Private Sub btnAsignar_Click(sender As Object, e As EventArgs) Handles btnAsignar.Click
        If Not f_blnDatosCorrectosArticulo() Then
            Exit Sub
        End If

        ArticuloLlenarGrilla()

    End Sub

End Class
