' A form that lists the rows of the configuracion table in the grid dgvsalario and lets the user
' create, edit, clear or print them. Before each action it calls SqlS.f_Permiso with
' Variables.CARGO and passes the result to SqlS.f_ActBarraGeneral, then reads the matching Permiso
' flag; a denial disposes or closes the form. Activated adds toolbar buttons to ts and Deactivate
' removes them, so the buttons are present only while this form is active. Editing and creating go
' through the modal frmfacturaregistro, with the shared g_blnEditando flag telling the two apart,
' and the grid is reloaded afterwards.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Public Class frmfactura

    Private m_strSQL As String
    ''' <summary>
    ''' Index of the grid row last entered, set in RowEnter; delete and modify use it to choose the
    ''' row they act on.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Becomes True once Shown has run, so Activated re-checks the select permission only on
    ''' activations after the first display.
    ''' </summary>
    Private m_blnMostrado As Boolean

    ''' <summary>
    ''' One variable is reused for every created button; each click is wired with AddHandler on that
    ''' button's own object, so reassigning the variable leaves earlier buttons wired.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' True appends separators and buttons to ts, each wired to the handler of the matching menu
    ''' item; False disposes items by name. With Resume Next, a name that is not found makes Items
    ''' return Nothing, and the failing Dispose call is skipped so the remaining removals still run.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts

            If Visible = True Then
                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recurso.modificar24
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recurso.modificar24

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = My.Resources.Recurso.refrescar24
                AddHandler tsb.Click, AddressOf Me.tsmRefrescar_Click
                .Items.Add(tsb)
                tsmRefrescar.Image = My.Resources.Recurso.refrescar24

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recurso.imprimir24
                AddHandler tsb.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recurso.imprimir24

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recurso.cerrar24
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)

            Else
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbRefrescar").Dispose()
                .Items("tsbSep5").Dispose()
                .Items("tsbCerrar").Dispose()
            End If
            ' Runs in both branches, so the exit item always gets its icon.
            tsmSalir.Image = My.Resources.Recurso.salir24
        End With
    End Sub

    ''' <summary>
    ''' Public entry point that reloads the grid, but only while the current role still has select
    ''' permission.
    ''' </summary>
    Public Sub Refrescar()

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), ts, tsmRegistro, dgvsalario).PermisoSelect = True Then
            LLenarsalario()

            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pairs with Activated: the buttons that Activated adds are removed here, so repeated
    ''' activations do not stack duplicate buttons.
    ''' </summary>
    Private Sub frmfactura_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frmfactura_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With dgvsalario
            ' With generation off, only the columns defined in the designer are shown, bound by
            ' their property names.
            .AutoGenerateColumns = False
        End With

        LLenarsalario()

    End Sub

    ''' <summary>
    ''' Binds the grid to table "nom_entidad" of the returned dataset, which holds all configuracion
    ''' rows ordered by cod_entidad. L0 is reached both after a failure and after normal completion,
    ''' so f_blnError runs every time.
    ''' </summary>
    Private Sub LLenarsalario()
        On Error GoTo L0
        With dgvsalario
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM configuracion ORDER BY cod_entidad", "nom_entidad", cn, Nothing)
            .DataMember = "nom_entidad"
            .Refresh()
        End With
L0:
        Dim msg As String = ""
        f_blnError(msg)
    End Sub
    Private Sub frmfactura_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()

        If m_blnMostrado = True Then

            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
                Me.Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Keeps the row index current for the delete and modify handlers.
    ''' </summary>
    Private Sub dgvsalario_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvsalario.RowEnter
        m_intRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' Runs once on first display: it disposes the form if select is denied, then marks the form as
    ''' shown and maximizes it.
    ''' </summary>
    Private Sub frmfactura_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
            Me.Dispose()
        End If
        m_blnMostrado = True
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmfacturaFormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Requires insert permission. It clears g_blnEditando before opening the registration dialog,
    ''' the opposite of what Modificar sets.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.CARGO, g_strConexion, dgvsalario), ts, tsmRegistro, dgvsalario).PermisoInsert = False Then
            Me.Dispose()
            Exit Sub
        End If

        g_blnEditando = False

        frmfacturaregistro.ShowDialog()

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
            Me.Dispose()
        End If

    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        Dim strResultado As String
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Eliminar", Variables.CARGO, g_strConexion, dgvsalario), ts, tsmRegistro, dgvsalario).PermisoDelete = False Then
            Me.Dispose()
            Exit Sub
        End If

        ' With no rows there is nothing to delete, and m_intRow would not point at a valid row.
        If dgvsalario.RowCount = 0 Then Exit Sub

        ' DefaultButton2 makes "No" the default answer, so pressing Enter keeps the record.
        If MsgBox("Desea eliminar el registro seleccionado.", _
MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, My.Application.Info.ProductName) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The transaction is kept in the shared g_Tran so the L0 handler can pass it to
        ' SqlS.DeshacerTransaccion if a later step fails.
        g_Tran = cn.BeginTransaction

        ' The listed record is the company's digital-invoice flag in configuracion: deleting it clears it.
        strResultado = SqlS.f_intSQL("UPDATE configuracion SET digital = 'N' WHERE cod_entidad <> '0'", cn, g_Tran)
        g_Tran.Commit()

        ' The row is removed from the grid first, and then the grid is rebuilt from the database
        ' so it matches the committed update.
        dgvsalario.Rows.RemoveAt(m_intRow)

        LLenarsalario()

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
            Me.Dispose()
        End If
L0:
        Dim msg As String = ""
        ' The rollback runs only when f_blnError reports an error; on the normal path the label is
        ' reached after the commit.
        If f_blnError(msg) Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
            Exit Sub
        End If


        ' Error trapping starts only after the permission check, so a denial exits without
        ' reaching L0.
        On Error GoTo L0

        With frmReporteNet

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            .Text = "Configuracion factura digital"

            With .g_Reporte
                ' The report file is resolved relative to the application directory, under its
                ' Reportes folder.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\factura_digital.rpt",
                    CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

                ' The values are wrapped in single quotes so the formula evaluates them as
                ' upper-cased string literals.
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"

                ' Reads every configuracion row through g_strConexion rather than the open
                ' connection cn.
                .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM  configuracion ", g_strConexion))

            End With
            System.Windows.Forms.Cursor.Current = Cursors.Arrow

            .ShowDialog()

        End With


L0:
        Dim msg As String = ""
        f_blnError(msg)


    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Actualizar", Variables.CARGO, g_strConexion, dgvsalario), ts, tsmRegistro, dgvsalario).PermisoUpdate = False Then
            Me.Dispose()
            Exit Sub
        End If

        If dgvsalario.RowCount = 0 Then Exit Sub
        Dim dtConfiguracion As DataTable
        ' Looks up configuracion rows whose digital column equals the text of the selected row's
        ' nit_gerente cell; single quotes are doubled so the value stays inside the SQL literal.
        dtConfiguracion = SqlS.f_dtDataTable("SELECT * FROM configuracion WHERE digital ='" & Replace(dgvsalario.Rows(m_intRow).Cells("nit_gerente").Value.ToString, "'", "''") & "'", g_strConexion)

        With frmfacturaregistro
            ' If no row matches, the dialog opens without pre-filled values but still in editing
            ' mode.
            If dtConfiguracion.Rows.Count > 0 Then

                ' Only "S" selects rbtsi; any other value selects rbtno.
                If dtConfiguracion.Rows(0).Item("digital") = "S" Then
                    .rbtsi.Checked = True
                Else
                    .rbtno.Checked = True
                End If

                .txtCargo.Text = dtConfiguracion.Rows(0).Item("base_calculo").ToString
                .txtnivel.Text = dtConfiguracion.Rows(0).Item("puntos").ToString


            End If

            g_blnEditando = True
            .ShowDialog()

        End With

        LLenarsalario()

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' This method has no Handles clause; it is reached only through the Cerrar button that
    ''' VisibleMenu creates.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSalir.Click
        ' Closes mdisysconfiguracion rather than just this form.
        mdisysconfiguracion.Close()
    End Sub

    ''' <summary>
    ''' Reloads the grid and then closes the form, instead of disposing it, if select permission is
    ''' no longer granted.
    ''' </summary>
    Private Sub tsmRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        LLenarsalario()

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
            Me.Close()
        End If

    End Sub


    Private Sub dgvsalario_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvsalario.CellContentClick

    End Sub
End Class
