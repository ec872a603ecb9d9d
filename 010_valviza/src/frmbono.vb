' Lists client bonus records, lets the user search them, print one, mark one as paid ("descargar")
' or delete one. Search criteria chosen with radio buttons feed BuscarRegistro, which fills the
' unbound grid column by column. The grid row last entered is kept in m_intRow, and the print,
' mark-paid and delete actions all act on that row. Toolbar buttons are added to ts when the form
' is activated and cleared when it is deactivated. Each action first re-checks permissions through
' f_ActBarraGeneral; the writes run inside the transaction held in g_Tran on cn.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SySObjects
Imports SyS
Imports System.Data
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Imports System.Web.HttpServerUtility

Public Class frmbono
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index of the grid row last entered; Imprimir, tsmModificar_Click and tsmEliminar_Click read
    ''' it as the selected record.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Set once the form has been shown, so Activated re-checks permissions only after Shown has
    ''' done the first check.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Reused while each toolbar button is built, then left pointing at the Buscar button so
    ''' frm_Resize can read its checked state.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    Private WithEvents tsbImprimir As ToolStripButton

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Eventos del Formulario "

    ''' <summary>
    ''' Rebuilds the toolbar buttons on every activation; frm_Deactivate clears them, so the buttons
    ''' exist only while this form is active.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ts.Visible = True 'Hacer visible la barra
        VisibleMenu() 'Mostrar los controles del menu
        ''Configurar permisos
        If m_blnMostrado Then
            ' Skipped on the activation that comes before Shown, because frm_Shown makes the same
            ' check itself.
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoSelect Then
                Me.Close()
            End If
        End If

    End Sub

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate

        VisibleMenu(False)

    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ''Configurar permisos
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoSelect Then Me.Close()
        On Error Resume Next
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
        ' Toggles the search panel and lays out the grid once the window has been maximized.
        tsmBuscar_Click(Nothing, Nothing)

    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Errors are ignored only while the image is loaded; On Error GoTo 0 restores normal error
        ' handling.
        On Error Resume Next
        btnBuscar.Image = mdisysfacturacion.img.Images("buscardoc")
        On Error GoTo 0
        With dgvDatos
            ' Columns come from the designer, and BuscarRegistro fills the cells by column name.
            .AutoGenerateColumns = False
        End With

    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ts.Visible = False 'Hacer invisible la barra
        ' Releases the form's resources as soon as it closes.
        Me.Dispose()

    End Sub

    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        On Error Resume Next
        With grp
            .Top = 0
            ' Centers the search panel horizontally; for a client width of 1000 and a panel width
            ' of 400, Left = 500 - 200 = 300.
            .Left = ((Me.ClientRectangle.Width / 2) - (.Width / 2))
            .Visible = False
        End With

        ' The checked state of the Buscar toolbar button, not grp.Visible, decides the layout,
        ' because grp was just hidden above. tsb must point at the Buscar button when this runs,
        ' which VisibleMenu and tsmBuscar_Click make sure of.
        If tsb.Checked = False Then
            With dgvDatos
                ' With the panel hidden, the grid takes the whole client area above the status
                ' strip sst.
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height - sst.Height)
            End With
        Else
            grp.Visible = True
            With dgvDatos
                ' The grid starts 4 pixels below the panel; with a client height of 600, a panel
                ' height of 100 and an sst height of 22, Top = 104 and Height = 600 - 100 - 22 - 4
                ' = 474.
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - sst.Height - 4)
            End With
        End If

    End Sub

    Private Sub dgvDatos_CellEnter(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEnter

        With dgvDatos
            ' Shows a 1-based position, for example "Registro: 3 de 10" when the third of ten rows
            ' is entered.
            stbRegistroXdeY.Text = "Registro: " & FormatNumber(.CurrentRow.Index + 1, 0) & " de " & FormatNumber(.RowCount, 0)
        End With

    End Sub

    Private Sub dgvDatos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.RowEnter

        m_intRow = e.RowIndex

    End Sub

    Private Sub dgvDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDatos.Leave

        stbRegistroXdeY.Text = ""

    End Sub

    ''' <summary>
    ''' Called with True on activation to add the toolbar buttons, and with False on deactivation to
    ''' remove every item from ts.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

        On Error Resume Next
        With ts
            If Visible Then
                ''Traerse los botones del menu
                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                ' The download button runs the same handler as the tsmModificar menu item.
                tsb = New ToolStripButton()
                tsb.Name = "tsbModificar"
                tsb.Text = "Descargar bono"
                tsb.Image = mdisysfacturacion.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = mdisysfacturacion.img.Images("modificar")

                tsb = New ToolStripButton()
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = mdisysfacturacion.img.Images("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = mdisysfacturacion.img.Images("eliminar")

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton()
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = mdisysfacturacion.img.Images("buscar")
                ' A rebuilt Buscar button starts in the same checked state as the search panel's
                ' current visibility.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = mdisysfacturacion.img.Images("buscar")

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                tsbImprimir = New ToolStripButton()
                tsbImprimir.Name = "tsbImprimir"
                tsbImprimir.Text = "Imprimir"
                tsbImprimir.Image = mdisysfacturacion.img.Images("imprimir")
                AddHandler tsbImprimir.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsbImprimir)
                tsmImprimir.Image = mdisysfacturacion.img.Images("imprimir")

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton()
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = mdisysfacturacion.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' tsb last held the Cerrar button, so it is pointed back at Buscar, which
                ' frm_Resize and tsmBuscar_Click read.
                tsb = .Items("tsbBuscar")
            Else
                .Items.Clear()
            End If
            ' Runs on both branches, so the Salir menu item always gets its image.
            tsmSalir.Image = mdisysfacturacion.img.Images("salir")
        End With

    End Sub

    ''' <summary>
    ''' Enables only the text box whose radio button is checked; ActDes receives each box together
    ''' with its radio's checked state.
    ''' </summary>
    Private Sub ActivarObjetos()

        Call ActDes(txtNit, rbtNumDoc.Checked, Nothing, "Vacio", "Vacio")
        Call ActDes(txtNombre, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
        Call ActDes(txtRepresentante, rbtRepresentante.Checked, Nothing, "Vacio", "Vacio")

    End Sub

    Private Sub Imprimir()
        ''Configurar permisos
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoSelect Then Me.Close() : Return
        Dim strTercero As String
        Dim strIDTercero As String
        On Error GoTo Err_imprimir
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Bonos"
            With .g_Reporte
                ' The report file is read from the Reportes folder beside the executable.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\bono.rpt", OpenReportMethod.OpenReportByDefault)
                ' Formula field values are wrapped in single quotes so the report reads them as
                ' string literals.
                .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase("Bonos Clientes") & "'"
                ' The report data is the single alm_bonos row whose cod_bono matches the selected
                ' grid row.
                strTercero = "SELECT * FROM alm_bonos WHERE cod_bono='" & TextoSQL(dgvDatos.Rows(m_intRow).Cells("cod_bono").Value) & "'"
                .SetDataSource(f_dtDataTable(strTercero, g_strConexion))
                Dim fPvp As String = f_Val(dgvDatos.Rows(m_intRow).Cells("valor").Value)
                Dim pMoneda As String = " " & monedapais
                Dim pMoneda1 As String = monedapais1 & ""
                Dim pDecimales As Integer = 0
                ' Turns the bonus amount into words using the two currency names and zero
                ' decimals; the upper-cased text fills the "letras" formula.
                Dim pastato As String = UCase(f_strNumeroPalabra(fPvp, pMoneda, pMoneda1, pDecimales))
                .DataDefinition.FormulaFields("letras").Text = "'" & UCase(pastato) & "'"
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
' A normal print also falls through to this label, so f_blnError is called after the dialog closes
' as well as on an error.
Err_imprimir:
        Dim blnError As Boolean = f_blnError()

    End Sub

    Private Sub BuscarRegistro()

        Dim strSQL As String
        Dim pLin As Integer = 0
        Dim dt As DataTable
        Dim strOrderBy As String = ""
        With dgvDatos
            ' Setting RowCount to 0 empties the unbound grid before the new results are added.
            .RowCount = 0
            stbTotalRegistros.Text = ""
            stbRegistroXdeY.Text = ""
        End With
        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' Lets the "Realizando búsqueda..." text repaint before the query blocks the UI thread.
        Application.DoEvents()
        strSQL = "SELECT * FROM alm_bonos "
        If rbtNumDoc.Checked Then
            ' Prefix match with quotes doubled; typing "Ab" gives LIKE 'Ab%' and results ordered
            ' by nit_ter.
            strSQL &= "WHERE nit_ter LIKE '" & Replace(txtNit.Text, "'", "''") & "%' "
            strOrderBy = "nit_ter"
        ElseIf rbtNombre.Checked Then
            strSQL &= "WHERE nom_ter LIKE '" & Replace(txtNombre.Text, "'", "''") & "%' "
            strOrderBy = "nom_ter"
        ElseIf rbtRepresentante.Checked Then
            strSQL &= "WHERE rep_legal LIKE '" & Replace(txtRepresentante.Text, "'", "''") & "%' "
            strOrderBy = "rep_legal"
        End If
        ' This condition is appended after the WHERE clause that the checked radio button added.
        strSQL &= " AND cod_bono <>'0' "
        strSQL &= "  ORDER BY " & strOrderBy
        m_strSQL = strSQL
        dt = f_dtDataTable(strSQL, g_strConexion)
        If dt.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
        Else
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(dt.Rows.Count(), 0)
            ' The progress bar steps through the row indexes 0 to Count - 1 and is reset to 0
            ' after the loop.
            pgb.Maximum = dt.Rows.Count
            For pLin = 0 To dt.Rows.Count - 1
                dgvDatos.Rows.Add()
                With dgvDatos.Rows(dgvDatos.RowCount - 1)
                    .Cells("cod_bono").Value = dt.Rows(pLin).Item("cod_bono")
                    .Cells("nit_ter").Value = dt.Rows(pLin).Item("nit_ter")
                    .Cells("nom_ter").Value = dt.Rows(pLin).Item("nom_ter")
                    ' Nullable text columns go through f_strNulo before they reach the grid.
                    .Cells("rep_legal").Value = f_strNulo(dt.Rows(pLin).Item("rep_legal"))
                    .Cells("tel_ter").Value = f_strNulo(dt.Rows(pLin).Item("tel_ter"))
                    .Cells("fax_tercero").Value = f_strNulo(dt.Rows(pLin).Item("fax_tercero"))
                    .Cells("dir_ter").Value = f_strNulo(dt.Rows(pLin).Item("dir_ter"))
                    .Cells("email").Value = f_strNulo(dt.Rows(pLin).Item("email"))
                    .Cells("valor_puntos").Value = dt.Rows(pLin).Item("valor_puntos")
                    .Cells("valor").Value = dt.Rows(pLin).Item("valor")
                    .Cells("fec_vencimiento").Value = dt.Rows(pLin).Item("fec_vencimiento")
                    ' The grid's "estado" column holds est_bono; the mark-paid and delete handlers
                    ' treat the value "P" as paid.
                    .Cells("estado").Value = dt.Rows(pLin).Item("est_bono")
                    .Cells("cod_ter").Value = dt.Rows(pLin).Item("cod_ter")
                End With
                pgb.Value = pLin
            Next pLin
            pgb.Value = 0
            If dgvDatos.Rows.Count > 0 Then dgvDatos.Focus()

            ''Cargar permisos
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoSelect Then Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Search errors are caught and reported through f_blnError, and permissions are re-checked
    ''' whether or not the search succeeded.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        Try
            Call BuscarRegistro()
        Catch ex As Exception
            Dim blnError As Boolean = f_blnError()
        End Try
        ''Cargar permisos
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoSelect Then Me.Close()

    End Sub

    ''' <summary>
    ''' One handler serves all three radio buttons, so the enabled text box follows the selected
    ''' criterion.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNumDoc.CheckedChanged, rbtNombre.CheckedChanged, rbtRepresentante.CheckedChanged

        Call ActivarObjetos()

    End Sub

#End Region

#Region " Eventos de los botones del Menu "

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click

        Me.Close()

    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click

        ''Configurar permisos
        If Not f_ActBarraGeneral(f_Permiso("eliminar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoDelete Then Exit Sub


        If MessageBox.Show("Desea descargar el bono seleccionado?", _
                              g_strApp, _
                              MessageBoxButtons.YesNo, _
                              MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Try

            ' The transaction is kept in g_Tran so DeshacerTransaccion can roll it back on the
            ' paid check or on an error.
            g_Tran = cn.BeginTransaction()

            With dgvDatos
                ' The status is set to 'P' inside the transaction, before the paid check that
                ' follows.
                f_intSQL("UPDATE alm_bonos SET est_bono = 'P'" & _
                         "WHERE cod_bono = '" & TextoSQL(.Rows(m_intRow).Cells("cod_bono").Value) & "'", _
                         cn, g_Tran)
                ' The grid value comes from the last search; if it is already "P", the transaction
                ' is rolled back, which undoes the UPDATE above.
                If .Rows(m_intRow).Cells("estado").Value = "P" Then
                    MessageBox.Show("El bono no puede ser descragado por que ya fue pagado.", _
                                          g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DeshacerTransaccion(g_Tran)
                    Exit Sub
                End If
            End With

            g_Tran.Commit()

        Catch ex As Exception
            Dim blnError As Boolean = f_blnError()
            If blnError Then DeshacerTransaccion(g_Tran)
            Exit Sub
        End Try

        MessageBox.Show("Información almacenadas con éxito.", g_strApp, _
                        MessageBoxButtons.OK, MessageBoxIcon.Information, _
                        MessageBoxDefaultButton.Button1)
        ' Re-runs the search so the grid shows the new status.
        btnBuscar_Click(btnBuscar, New System.EventArgs)

    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click


        ''Configurar permisos
        If Not f_ActBarraGeneral(f_Permiso("eliminar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoDelete Then Exit Sub

        Dim strSQL As String
        Dim ds As DataSet
        Dim pasareg As Double
        Try
            If MessageBox.Show("Desea eliminar el registro seleccionado?", _
                                  g_strApp, _
                                  MessageBoxButtons.YesNo, _
                                  MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            g_Tran = cn.BeginTransaction()

            'Eliminar el Registro con sus dependencias
            With dgvDatos
                ' The DELETE runs inside the transaction; if the bonus is already paid, the
                ' rollback below undoes it.
                strSQL = "DELETE FROM alm_bonos WHERE cod_bono ='" & TextoSQL(.Rows(m_intRow).Cells("cod_bono").Value) & "' "
                f_intSQL(strSQL, cn, g_Tran)
                If .Rows(m_intRow).Cells("estado").Value = "P" Then
                    MessageBox.Show("El bono no puede ser eliminado por que fue pagado.", _
                                          g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DeshacerTransaccion(g_Tran)
                    Exit Sub
                End If
            End With

            ' Reads the client's current cod_dependencia, which holds the point balance updated
            ' below; if no tercero row matches, Rows(0) throws and the catch path rolls back.
            ds = f_dsDataSet("SELECT cod_dependencia, tip_personal FROM tercero WHERE cod_ter='" & TextoSQL(dgvDatos.Rows(m_intRow).Cells("cod_ter").Value) & "'", "tercero", cn, g_Tran)
            ' Returns the bonus's points to the client; a balance of 50 plus valor_puntos 20 gives
            ' 70.
            pasareg = ds.Tables(0).Rows(0).Item("cod_dependencia") + dgvDatos.Rows(m_intRow).Cells("valor_puntos").Value

            strSQL = "UPDATE tercero SET cod_dependencia ='" & f_Val(pasareg) & "'" & _
                     "WHERE cod_ter = '" & TextoSQL(dgvDatos.Rows(m_intRow).Cells("cod_ter").Value) & "'"
            f_intSQL(strSQL, cn, g_Tran)

            ' The row is removed from the grid directly, so no new search is needed after a
            ' delete.
            dgvDatos.Rows.RemoveAt(m_intRow)
            g_Tran.Commit()
        Catch ex As Exception
            Dim blnError As Boolean = f_blnError()
            If blnError Then DeshacerTransaccion(g_Tran)
        End Try

        ''Configurar permisos
        If Not f_ActBarraGeneral(f_Permiso("seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoSelect Then

        End If

    End Sub

#End Region

    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click

        ' Shows or hides the search panel, keeps the Buscar button's checked state in step, then
        ' lays the grid out again.
        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs)
        ' Puts the cursor in the document-number box, the first search field.
        txtNit.Focus()

    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click

        Call Imprimir()

    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click

        ' Closes the mdisysfacturacion form rather than this form.
        mdisysfacturacion.Close() 'Cerrar el formulario

    End Sub

    Private Sub dgvDatos_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellContentClick

    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a SQL string literal; O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Shared Function TextoSQL(ByVal valor As Object) As String

        Return Replace(Convert.ToString(valor), "'", "''")

    End Function
End Class
