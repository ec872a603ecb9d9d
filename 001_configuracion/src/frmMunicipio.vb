' Maintains municipalities grouped by department. A master grid of departments, loaded when the
' form loads, drives a detail grid of municipalities filtered by the selected department's code.
' Toolbar buttons and menu items share the handlers for new, modify, delete, refresh, print and
' close. Each action first asks f_Permiso and f_ActBarraGeneral for the matching permission and
' closes or disposes the form when it is refused. Creating and editing are handed to the modal
' frmMunicipioRegistro, with g_blnEditando choosing its mode, while deletion runs in a transaction
' on cn.
Option Explicit On
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmMunicipio

    ''' <summary>
    ''' Row index of the department last entered; its Cod_Dep cell filters the municipality grid and
    ''' feeds the new, modify and print actions.
    ''' </summary>
    Public m_intRowDepartamento As Int32
    ''' <summary>
    ''' Row index of the municipality last entered; it picks the record that modify and delete act
    ''' on.
    ''' </summary>
    Public m_intRowMunicipio As Int32
    ''' <summary>
    ''' Set only after Shown has granted select permission, so Activated skips its own permission
    ''' check until Shown has run once.
    ''' </summary>
    Dim m_blnMostrado As Boolean

    ''' <summary>
    ''' Hides ts and disposes the buttons VisibleMenu added, so that the next activation rebuilds a
    ''' fresh set instead of adding a second copy.
    ''' </summary>
    Private Sub frmMunicipio_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frmMunicipio_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)

        ' Activated fires before Shown on the first display; this flag leaves that first check to
        ' Shown.
        If m_blnMostrado Then
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.MUNICIPIO, g_strConexion, dgvDepartamento, dgvMunicipio), ts, tsmRegistro, dgvMunicipio).PermisoSelect Then Me.Close()
        End If

    End Sub

    Private Sub frmMunicipio_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' On refusal the form closes. Otherwise it is maximized and the flag lets later
        ' activations recheck permission.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.MUNICIPIO, g_strConexion, dgvDepartamento.DataMember, dgvMunicipio), ts, tsmRegistro, dgvMunicipio).PermisoSelect Then
            Me.Close()
        Else
            Me.WindowState = FormWindowState.Maximized
            m_blnMostrado = True
        End If
    End Sub

    ''' <summary>
    ''' With Visible True, builds the toolbar buttons, wires each to its menu item's click handler
    ''' and copies the icons onto the menu items. With False, disposes the buttons by name. On Error
    ''' Resume Next lets the remaining steps run if one of them fails.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then

                ' The same tsb field is reused for every button. Only the AddHandler call ties
                ' each new instance to its handler, so toolbar and menu run the same code.
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recurso.nuevo24
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recurso.nuevo24

                ' Separators get names only so that the False branch can find and dispose them.
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recurso.modificar24
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recurso.modificar24

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recurso.eliminar24
                AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recurso.eliminar24

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = My.Resources.Recurso.refrescar24
                AddHandler tsb.Click, AddressOf Me.tsmRefrescar_Click
                .Items.Add(tsb)
                tsmRefrescar.Image = My.Resources.Recurso.refrescar24

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recurso.imprimir24
                AddHandler tsb.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recurso.imprimir24

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recurso.cerrar24
                ' tsmCerrar_Click has no Handles clause, so this button is its only way to run.
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)

            Else
                ' Items is indexed by the Name given to each item when it was built above.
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
            ' Runs in both branches, so the exit menu item keeps its icon whatever the toolbar
            ' state.
            tsmSalir.Image = My.Resources.Recurso.salir24
        End With
    End Sub


    ''' <summary>
    ''' Stores the entered row and reloads municipalities only when that row's cod_dep cell holds a
    ''' value; a row whose cell is Nothing leaves the detail grid unchanged. It then rechecks select
    ''' permission and disposes the form if it is refused.
    ''' </summary>
    Private Sub dgvDepartamento_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvDepartamento.RowEnter

        m_intRowDepartamento = e.RowIndex
        If dgvDepartamento.Rows(m_intRowDepartamento).Cells("cod_dep").Value Is Nothing Then
        Else
            LlenarGrillaMunicipio()
        End If

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.MUNICIPIO, g_strConexion, dgvDepartamento.DataMember, dgvMunicipio), ts, tsmRegistro, dgvMunicipio).PermisoSelect Then
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Doubles any single quote in the department code so that it stays inside the SQL literal; for
    ''' example, a code A'1 is sent as 'A''1'. The grid binds to the "MUNICIPIO" table of the
    ''' returned data set through DataMember.
    ''' </summary>
    Public Sub LlenarGrillaMunicipio()
        With dgvMunicipio
            .DataSource = f_dsDataSet("SELECT * FROM  MUNICIPIO WHERE Cod_Dep ='" & Replace(Convert.ToString(dgvDepartamento.Rows(m_intRowDepartamento).Cells("Cod_Dep").Value), "'", "''") & "'", "MUNICIPIO", cn, Nothing)
            .DataMember = "MUNICIPIO"
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Turning off AutoGenerateColumns keeps only the designer columns, so names such as ide_mun
    ''' and cod_dep must exist there. ide_mun is hidden yet still readable by modify and delete.
    ''' </summary>
    Private Sub frmMunicipio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        dgvDepartamento.AutoGenerateColumns = False
        dgvMunicipio.AutoGenerateColumns = False
        dgvMunicipio.Columns("ide_mun").Visible = False

        ' Binding departments here lets RowEnter fill the municipality grid as rows are entered.
        With dgvDepartamento
            .DataSource = f_dsDataSet("SELECT * FROM DEPARTAMENTO ", "DEPARTAMENTO", cn, Nothing)
            .DataMember = "DEPARTAMENTO"
        End With
    End Sub

    Private Sub dgvMunicipio_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvMunicipio.RowEnter
        m_intRowMunicipio = e.RowIndex
    End Sub

    ''' <summary>
    ''' Needs insert permission. It reads the selected department again from the database and
    ''' presets the dialog's department code and name. The dialog opens with g_blnEditando False,
    ''' marking a new record.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        If Not f_ActBarraGeneral(f_Permiso("Insertar", Variables.MUNICIPIO, g_strConexion, dgvDepartamento.DataMember, dgvMunicipio), ts, tsmRegistro, dgvMunicipio).PermisoInsert Then
            Me.Dispose()
            Exit Sub
        End If

        Dim dtDepartamento As DataTable
        ' The same quote doubling as in LlenarGrillaMunicipio protects the Cod_Dep literal.
        dtDepartamento = f_dtDataTable("SELECT * FROM DEPARTAMENTO WHERE Cod_Dep ='" & Replace(Convert.ToString(dgvDepartamento.Rows(m_intRowDepartamento).Cells("Cod_Dep").Value), "'", "''") & "'", g_strConexion)
        With frmMunicipioRegistro
            If dtDepartamento.Rows.Count > 0 Then
                .g_strCodigoDepartamento = dtDepartamento.Rows(0).Item("Cod_Dep").ToString
                .txtDepartamento.Text = dtDepartamento.Rows(0).Item("Nom_Dep").ToString
            End If

            g_blnEditando = False
            ' The table is released before the modal dialog opens, since its values have already
            ' been copied into the dialog.
            dtCerrar(dtDepartamento)
            .ShowDialog()
        End With

        ' After the dialog returns, permission is asked again so that toolbar state reflects any
        ' change.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.MUNICIPIO, g_strConexion, dgvDepartamento, dgvMunicipio), ts, tsmRegistro, dgvMunicipio).PermisoSelect Then
            Me.Dispose()
        End If

    End Sub


    ''' <summary>
    ''' Needs update permission. It loads the municipality by its hidden ide_mun and its department
    ''' by cod_dep, fills the dialog and opens it with g_blnEditando True for edit mode.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        If Not f_ActBarraGeneral(f_Permiso("Actualizar", Variables.MUNICIPIO, g_strConexion, dgvDepartamento, dgvMunicipio), ts, tsmRegistro, dgvMunicipio).PermisoUpdate Then
            Me.Dispose()
            Exit Sub
        End If
        ' Stops before the Rows lookups below when the grid is empty.
        If dgvMunicipio.RowCount < 1 Then Exit Sub
        Dim dtMunicipio As DataTable = f_dtDataTable("SELECT * FROM municipio WHERE ide_mun ='" & Replace(Convert.ToString(dgvMunicipio.Rows(m_intRowMunicipio).Cells("ide_mun").Value), "'", "''") & "'", g_strConexion)
        Dim dtDepartamento As DataTable = f_dtDataTable("SELECT * FROM departamento WHERE cod_dep ='" & Replace(Convert.ToString(dgvDepartamento.Rows(m_intRowDepartamento).Cells("cod_dep").Value), "'", "''") & "'", g_strConexion)

        With frmMunicipioRegistro
            If dtDepartamento.Rows.Count > 0 Then .txtDepartamento.Text = dtDepartamento.Rows(0).Item("nom_dep").ToString
            If dtMunicipio.Rows.Count > 0 Then
                ' The dialog's code textbox is passed to ActDes with False before the stored
                ' values are copied in.
                ActDes(.txtCodigo, False, Nothing, "Vacio", "Vacio")
                .g_strCodigoDepartamento = dtMunicipio.Rows(0).Item("cod_dep").ToString
                .txtCodigo.Text = dtMunicipio.Rows(0).Item("cod_mun").ToString
                .txtMunicipio.Text = dtMunicipio.Rows(0).Item("nom_mun").ToString
            End If

            g_blnEditando = True
            dtCerrar(dtMunicipio)
            .ShowDialog()
        End With

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.MUNICIPIO, g_strConexion, dgvDepartamento, dgvMunicipio), ts, tsmRegistro, dgvMunicipio).PermisoSelect Then
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' On Error GoTo Termina sends any failure to the cleanup label. The confirmation defaults to
    ''' No through DefaultButton2, and the delete targets the row's Ide_Mun value, inserted without
    ''' quotes.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo Termina
        If Not f_ActBarraGeneral(f_Permiso("Eliminar", Variables.MUNICIPIO, g_strConexion, dgvDepartamento, dgvMunicipio), ts, tsmRegistro, dgvMunicipio).PermisoDelete OrElse dgvMunicipio.RowCount < 1 Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        g_Tran = cn.BeginTransaction()
        f_intSQL("DELETE FROM MUNICIPIO WHERE Ide_Mun =" & dgvMunicipio.Rows(m_intRowMunicipio).Cells("Ide_Mun").Value.ToString, cn, g_Tran)
        g_Tran.Commit()

        ' The deleted row is removed from the grid directly instead of reloading the municipality
        ' query.
        dgvMunicipio.Rows.RemoveAt(m_intRowMunicipio)

' Reached on success by falling through as well as on error. f_blnError's result decides whether
' DeshacerTransaccion is called on g_Tran.
Termina:
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.MUNICIPIO, g_strConexion, dgvDepartamento, dgvMunicipio), ts, tsmRegistro, dgvMunicipio).PermisoSelect Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Needs select permission. It loads municipio.rpt from the Reportes folder under the
    ''' application directory and feeds it the current department's municipalities.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo Termina

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.MUNICIPIO, g_strConexion, dgvDepartamento, dgvMunicipio), ts, tsmRegistro, dgvMunicipio).PermisoSelect Then Exit Sub

        With frmReporteNet
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            .Text = "Municipios"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\municipio.rpt", OpenReportMethod.OpenReportByDefault)
                ' Formula text is wrapped in single quotes so the report reads it as a string
                ' literal, upper-cased first.
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .SetDataSource(f_dtDataTable("SELECT * FROM  municipio WHERE Cod_Dep = '" & Replace(Convert.ToString(dgvDepartamento.Rows(m_intRowDepartamento).Cells("cod_dep").Value), "'", "''") & "'", g_strConexion))
            End With
            ' The wait cursor covers only the report loading. It is reset before the modal viewer
            ' opens.
            Windows.Forms.Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
' Any error in loading or binding the report jumps here and is passed to f_blnError; the success
' path also passes through.
Termina:
        f_blnError("")
    End Sub

    ''' <summary>
    ''' Reloads only the department grid from the database, then rechecks select permission.
    ''' </summary>
    Private Sub tsmRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        With dgvDepartamento
            .DataSource = f_dsDataSet("SELECT * FROM DEPARTAMENTO ", "DEPARTAMENTO", cn, Nothing)
            .DataMember = "DEPARTAMENTO"
        End With
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.MUNICIPIO, g_strConexion, dgvDepartamento, dgvMunicipio), ts, tsmRegistro, dgvMunicipio).PermisoSelect Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closes mdisysconfiguracion rather than only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdisysconfiguracion.Close()
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private intIndice As Integer
    Private m_strSQL As String
    ''' <summary>
    ''' Shared with VisibleMenu as the button currently being built.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Private tsbSep As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Hides ts when the form closes, then disposes the form.
    ''' </summary>
    Private Sub frmMunicipio_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub dgvDepartamento_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDepartamento.CellContentClick

    End Sub
End Class
