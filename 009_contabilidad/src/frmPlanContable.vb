' Lists the chart of accounts for the current year from either the traditional table
' (CONTABILIDAD) or the NIIF table (CONTABILIDAD_NIIF), picked by rbtno. BuscarMovimientos builds
' the query from the search panel, binds the grid and styles its rows. Modificar and Eliminar read
' their keys from the row stored in m_intRow, which RowEnter keeps current. The toolbar buttons
' are built in VisibleMenu on every activation and disposed on deactivation, and each one calls
' the same handler as its menu item. The select permission is checked again after each action, and
' the form closes when that permission is missing.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports SySObjects.SQLServUtility
Imports SySObjects.Tecnologia
Imports SySObjects.PuntoGeneral
Imports SySObjects.ControlDB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmPlanContable

#Region " Windows Form Designer generated code "
    Friend g_blnMovimientoTercero As Boolean

#End Region

#Region "Declaraciones"

    ''' <summary>
    ''' Index of the grid row last entered. Modificar and Eliminar read cod_cue, cod_ter,
    ''' ide_contabilidad and anno_con from this row, so it must point at a real row before either
    ''' one runs.
    ''' </summary>
    Dim m_intRow As Integer
    ''' <summary>
    ''' Stays False until Shown has run. Activated fires before Shown on first display, so this flag
    ''' keeps that first activation from repeating the permission check that Shown already makes.
    ''' </summary>
    Private m_blnMostrado As Boolean

    'Variable para almacenar la instruccion SQL del formulario
    Dim m_strSQL As String

    ''' <summary>
    ''' One reference reused for every toolbar button while VisibleMenu builds them. The Click
    ''' handlers are attached with AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' The main part of this split button prints auxiliaries. Its three dropdown items are separate
    ''' WithEvents fields, so the Handles clauses at the end of the class attach to each new item as
    ''' soon as VisibleMenu assigns it.
    ''' </summary>
    Private WithEvents tsbImprimir As ToolStripSplitButton
    Private WithEvents tsmAuxiliares As ToolStripMenuItem
    Private WithEvents tsmPlanCuenta As ToolStripMenuItem
    Private WithEvents tsmPlanCuentaniIf As ToolStripMenuItem
#End Region

#Region "Botones"

    ''' <summary>
    ''' Ver movimiento and Saldos need at least one listed account, so both their menu items and
    ''' toolbar buttons follow the grid's row count. On Error Resume Next keeps a toolbar button
    ''' that is not present from stopping the remaining assignments.
    ''' </summary>
    Private Sub BotonVerMovimientosEnabled()
        On Error Resume Next
        tsmVerMovimientos.Enabled = (dgvPlanContable.RowCount > 0)
        ts.Items("tsbVerMovimientos").Enabled = (dgvPlanContable.RowCount > 0)

        tsmSaldos.Enabled = (dgvPlanContable.RowCount > 0)
        ts.Items("tsbSaldos").Enabled = (dgvPlanContable.RowCount > 0)
    End Sub

#End Region

#Region "Reportes"
    ''' <summary>
    ''' Uses the default frmRangos instance. It sets the auxiliary flag on that instance before
    ''' showing it modally.
    ''' </summary>
    Private Sub ImprimirAuxiliar()
        With frmRangos
            .blnImpContabilidadAuxiliar = True
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Printing goes ahead only when the PermisoSelect flag from f_ActBarraGeneral is true. The
    ''' report file is loaded from the Reportes folder under the executable's directory. Any
    ''' exception raised inside the Try goes to f_blnError.
    ''' </summary>
    Friend Sub ImprimirPlanCuentas()
        Dim strSQL As String
        Dim pr As clsPermiso

        strSQL = ""

        pr = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable, dgvPlanContable)
        If Not f_ActBarraGeneral(pr, ts, tsmRegistro, dgvPlanContable).PermisoSelect Then Exit Sub

        Try
            Dim rp As frmReporteNet

            rp = frmReporteNet
            rp.Text = "Plan Contable"

            With rp.g_Reporte

                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Plan_Contable.rpt")

                ' Crystal formula text needs quotes to be read as a string constant, so the
                ' uppercased value is wrapped in single quotes. For example, an entity named abc
                ' becomes the formula text 'ABC'.
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"

                ' The report rows are limited to the current year and to accounts flagged as
                ' traditional, and they are sorted by account name rather than by code.
                strSQL = "SELECT * FROM contabilidad" & _
                " WHERE Anno_Con = '" & g_intAñoActual & "' and tradicional = 'S ' ORDER BY NOM_CUE"

                .SetDataSource(f_dtDataTable(strSQL, g_strConexion))

            End With

            ' The arrow cursor is restored before the modal report window opens. Otherwise the
            ' wait state would last while the user reads the report.
            Cursor.Current = Cursors.Arrow
            rp.ShowDialog()

        Catch ex As Exception

            f_blnError()

        End Try

    End Sub

    ''' <summary>
    ''' Follows the same flow as ImprimirPlanCuentas. It differs only in the report file, the
    ''' contabilidad_NIIF table, the niif flag and the sort on the NIIF account name.
    ''' </summary>
    Private Sub ImprimirPlanCuentasniif()
        Dim strSQL As String
        Dim pr As clsPermiso

        strSQL = ""

        pr = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable, dgvPlanContable)
        If Not f_ActBarraGeneral(pr, ts, tsmRegistro, dgvPlanContable).PermisoSelect Then Exit Sub

        Try
            Dim rp As frmReporteNet

            rp = frmReporteNet
            rp.Text = "Plan Contable"

            With rp.g_Reporte

                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Plan_Contableniif.rpt")

                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"

                strSQL = "SELECT * FROM contabilidad_NIIF" & _
                " WHERE Anno_Con = '" & g_intAñoActual & "' and niif = 'S ' ORDER BY NOM_CUE_NIIF"

                .SetDataSource(f_dtDataTable(strSQL, g_strConexion))


            End With

            Cursor.Current = Cursors.Arrow
            rp.ShowDialog()

        Catch ex As Exception

            f_blnError()

        End Try

    End Sub
#End Region

#Region "Eventos del formulario"

    ''' <summary>
    ''' The toolbar buttons exist only while the form is active. Deactivate disposes them, and each
    ''' activation builds a fresh set.
    ''' </summary>
    Private Sub frmPlanContable_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        VisibleMenu(False)
    End Sub
    ''' <summary>
    ''' Shows the toolbar and rebuilds its buttons. After the first display, it checks the select
    ''' permission again and closes the form if that permission is missing.
    ''' </summary>
    Private Sub frmPlanContable_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        Dim pr As clsPermiso


        ts.Visible = True
        VisibleMenu()

        If m_blnMostrado Then
            pr = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
            If Not f_ActBarraGeneral(pr, ts, tsmRegistro, dgvPlanContable).PermisoSelect Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' On Error Resume Next covers only the image assignment. On Error GoTo 0 then restores normal
    ''' error handling for the rest of the handler.
    ''' </summary>
    Private Sub frmPlanContable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Me.btnBuscar.Image = frmImg.img.Images("Buscar")

        On Error GoTo 0

        With Me.dgvPlanContable
            ' With AutoGenerateColumns off, the grid keeps its designer columns. The numeric
            ' column indexes used in BuscarMovimientos refer to these columns.
            .AutoGenerateColumns = False
        End With

    End Sub

    ''' <summary>
    ''' When Visible is True, this adds the buttons in a fixed order. Each button calls the same
    ''' handler as its menu item, and each menu item takes its button's image. The button names
    ''' matter, because the False branch, BotonVerMovimientosEnabled and tsmBuscar_Click look the
    ''' buttons up by name. On Error Resume Next lets a missing image or item be skipped without
    ''' stopping the rest.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next

        With ts

            If Visible Then

                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = tsb.Image

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = tsb.Image

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = tsb.Image

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images("buscar")
                ' The Buscar button's checked state is taken from the search panel. This lets the
                ' toggle match the panel again after the form is deactivated and reactivated.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = tsb.Image

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                Me.tsbImprimir = New ToolStripSplitButton
                Me.tsbImprimir.Name = "tsbImprimir"
                tsbImprimir.Text = "Imprimir"
                tsbImprimir.Image = frmImg.img.Images("imprimir")
                ' ButtonClick fires only for the main part of the split button, not for clicks on
                ' its dropdown items.
                AddHandler Me.tsbImprimir.ButtonClick, AddressOf tsmImprimir_Click
                .Items.Add(Me.tsbImprimir)
                tsmImprimir.Image = Me.tsbImprimir.Image

                ' tsmAuxiliares is declared WithEvents and tsmAuxiliares_Click handles it, so this
                ' assignment wires the click. No AddHandler is needed here, and the same holds for
                ' the two plan items below.
                Me.tsmAuxiliares = New ToolStripMenuItem
                Me.tsmAuxiliares.Name = "tsmAuxiliares"
                Me.tsmAuxiliares.Text = "Auxiliares..."
                Me.tsbImprimir.DropDownItems.Add(Me.tsmAuxiliares)

                Me.tsmPlanCuenta = New ToolStripMenuItem
                Me.tsmPlanCuenta.Name = "tsmPlanCuenta"
                Me.tsmPlanCuenta.Text = "Plan de cuenta..."
                Me.tsbImprimir.DropDownItems.Add(Me.tsmPlanCuenta)

                Me.tsmPlanCuentaniIf = New ToolStripMenuItem
                Me.tsmPlanCuentaniIf.Name = "tsmPlanCuentaniif"
                Me.tsmPlanCuentaniIf.Text = "Plan de cuenta NIIF..."
                Me.tsbImprimir.DropDownItems.Add(Me.tsmPlanCuentaniIf)

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)


                tsb = New ToolStripButton
                tsb.Name = "tsbVerMovimientos"
                tsb.Text = "Ver movimiento"
                tsb.Image = frmImg.img.Images("buscar")
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmVerMovimientos_Click
                .Items.Add(tsb)

                tsb = New ToolStripButton
                tsb.Name = "tsbSaldos"
                tsb.Text = "Saldos"
                tsb.Image = frmImg.img.Images("dinero")
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmSaldos_Click
                .Items.Add(tsb)

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsb = CType(.Items("tsbBuscar"), ToolStripButton)

            Else

                ' Each button is disposed by the name it was given above, separators included. A
                ' button added to the Visible branch needs a matching line here, or a copy of it
                ' would pile up on each activation.
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbVerMovimientos").Dispose()
                .Items("tsbSaldos").Dispose()
                .Items("tsbSep5").Dispose()
                .Items("tsbCerrar").Dispose()
            End If

            ' This runs in both branches, so the Salir menu item always gets its image.
            tsmSalir.Image = frmImg.img.Images("salir")

        End With
    End Sub

    ''' <summary>
    ''' Places the search panel at the top, centred horizontally, and hides it. It shows the panel
    ''' again only when the Buscar button is checked, and then puts the grid below it with a 4 pixel
    ''' gap. For example, with a client height of 600 and a panel height of 80, the grid starts at
    ''' 84 and is 516 high. Errors are ignored here, for example when tsb is still Nothing because
    ''' Resize fires before the first VisibleMenu call.
    ''' </summary>
    Private Sub frmPlanContable_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next

        With grp
            .Top = 0
            ' The division here is floating point, and the result is stored in Left. For example,
            ' a client width of 1000 and a panel width of 300 give 500 - 150 = 350.
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2
            .Visible = False
        End With

        ' This reads the Buscar state from tsb. VisibleMenu and tsmBuscar_Click point tsb at the
        ' Buscar button.
        If Not tsb.Checked Then
            With dgvPlanContable
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvPlanContable
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub

#End Region

#Region "Subs y Functions"

    ''' <summary>
    ''' The table is chosen by rbtno: the traditional table when it is checked, and the NIIF table
    ''' otherwise. The search mode is chosen by the checked search radio. Code and third party
    ''' searches match a prefix, while name search matches text anywhere in the name. Each search is
    ''' limited to the current year and to the flag of the chosen norm, and single quotes in the
    ''' typed text are doubled. If none of the three radios is checked, the query has no WHERE
    ''' clause and returns every year.
    ''' </summary>
    Friend Sub BuscarMovimientos()
        Dim strSQL As String
        Dim i As Integer

        If rbtno.Checked = True Then
            strSQL = "SELECT * FROM CONTABILIDAD "
        Else
            strSQL = "SELECT * FROM CONTABILIDAD_NIIF "
        End If

        If rbtBuscar_0.Checked = True Then

            If rbtno.Checked = True Then
                strSQL = strSQL & "WHERE Cod_Cue  LIKE  '" & Replace(txtCodigo.Text, "'", "''") & "%' " & _
                                 "AND Anno_Con ='" & g_intAñoActual & "' AND tradicional ='S'"
                With dgvPlanContable
                    ' Column visibility changes only on a code search. The traditional mode hides
                    ' columns 3 and 11 to 13 and shows 8 to 10, and the NIIF mode does the
                    ' reverse. Name and third party searches keep whatever visibility the last
                    ' code search left.
                    .Columns(11).Visible = False
                    .Columns(12).Visible = False
                    .Columns(13).Visible = False
                    .Columns(3).Visible = False
                    .Columns(8).Visible = True
                    .Columns(9).Visible = True
                    .Columns(10).Visible = True
                End With
            Else
                strSQL = strSQL & "WHERE Cod_Cue  LIKE  '" & Replace(txtCodigo.Text, "'", "''") & "%' " & _
                                 "AND Anno_Con ='" & g_intAñoActual & "' AND niif ='S'"
                With dgvPlanContable
                    .Columns(11).Visible = True
                    .Columns(12).Visible = True
                    .Columns(13).Visible = True
                    .Columns(3).Visible = True
                    .Columns(8).Visible = False
                    .Columns(9).Visible = False
                    .Columns(10).Visible = False
                End With
            End If

        ElseIf rbtBuscar_1.Checked = True Then
            If rbtno.Checked = True Then
                ' For example, typing caja gives Nom_Cue LIKE '%caja%', which matches the word at
                ' any position. Name search uses Nom_Cue for both the traditional and NIIF tables.
                strSQL = strSQL & "WHERE Nom_Cue  LIKE  '%" & Replace(txtCuenta.Text, "'", "''") & "%' " & _
                             "AND Anno_Con ='" & g_intAñoActual & "' AND tradicional ='S'"
            Else
                strSQL = strSQL & "WHERE Nom_Cue  LIKE  '%" & Replace(txtCuenta.Text, "'", "''") & "%' " & _
                                   "AND Anno_Con ='" & g_intAñoActual & "' AND niif ='S'"
            End If
        ElseIf Me.rbtBuscar_2.Checked = True Then
            If Me.rbtno.Checked = True Then
                strSQL = strSQL & " WHERE Cod_Ter LIKE '" & Replace(txtCodTercero.Text, "'", "''") & "%' " & _
                                 "AND Anno_Con ='" & g_intAñoActual & "' AND tradicional ='S'"
            Else
                strSQL = strSQL & " WHERE Cod_Ter LIKE '" & Replace(txtCodTercero.Text, "'", "''") & "%' " & _
                                 "AND Anno_Con ='" & g_intAñoActual & "' AND niif ='S'"
            End If


        End If

        Cursor.Current = Cursors.WaitCursor
        m_strSQL = strSQL

        ' The ORDER BY clause goes after every filter, so accounts come out grouped by code and
        ' then by third party.
        m_strSQL &= " ORDER BY Cod_Cue, Cod_Ter"

        With dgvPlanContable
            ' The data set is loaded through the cn connection, and the grid binds to the table
            ' named t. That name must match the one passed to f_dsDataSet.
            .DataSource = f_dsDataSet(m_strSQL, "t", cn, Nothing)
            .DataMember = "t"
        End With

        ' Codes shorter than five characters are shown in bold. For example, 11 and 1105 are bold,
        ' while 110505 is not. Any row whose rec_mov is S is coloured blue, whatever its length.
        For i = 0 To Me.dgvPlanContable.Rows.Count - 1
            If Len(dgvPlanContable.Rows(i).Cells("cod_cue").Value) < 5 Then
                dgvPlanContable.Rows(i).Cells("cod_cue").Style.Font = New Font(Font.FontFamily, 8.5, FontStyle.Bold)
                dgvPlanContable.Rows(i).Cells("nom_cue").Style.Font = New Font(Font.FontFamily, 8.5, FontStyle.Bold)
                dgvPlanContable.Rows(i).Cells("rec_mov").Style.Font = New Font(Font.FontFamily, 8.5, FontStyle.Bold)
            End If
            If dgvPlanContable.Rows(i).Cells("rec_mov").Value = "S" Then
                dgvPlanContable.Rows(i).Cells("cod_cue").Style.ForeColor = Color.Blue
                dgvPlanContable.Rows(i).Cells("nom_cue").Style.ForeColor = Color.Blue
                dgvPlanContable.Rows(i).Cells("rec_mov").Style.ForeColor = Color.Blue
            Else

            End If
        Next i

        Cursor.Current = Cursors.Arrow
        f_blnError()
    End Sub

    ''' <summary>
    ''' On Error GoTo L0 sends any error to f_blnError. The L0 label is also reached by falling
    ''' through, so f_blnError runs after a normal search as well.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo L0
        Dim pr As clsPermiso

        BuscarMovimientos()
        BotonVerMovimientosEnabled()

        pr = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If Not f_ActBarraGeneral(pr, ts, tsmRegistro, dgvPlanContable).PermisoSelect Then Me.Close()

L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Passes each search box, together with the checked state of its own search radio, to ActDes.
    ''' </summary>
    Private Sub ActivarObjetos()
        ActDes(txtCodigo, rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")

        ActDes(txtCuenta, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")

        ActDes(txtCodTercero, rbtBuscar_2.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull into empty text, so grid cells with no value do
    ''' not raise an error. The function then doubles single quotes, so the value can sit inside a
    ''' SQL string literal. For example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Function EscaparComillas(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function
#End Region

#Region "Controles del formulario"

    ''' <summary>
    ''' Any change among the three search radios refreshes the state of the search boxes.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtBuscar_0.CheckedChanged, _
    rbtBuscar_1.CheckedChanged, rbtBuscar_2.CheckedChanged
        ActivarObjetos()
    End Sub

#End Region

#Region "Eventos del menu"

    ''' <summary>
    ''' Me.Close does not end this handler, so the lines after it still run. At first the grid has
    ''' no rows, which leaves Ver movimiento and Saldos disabled until a search fills it. Setting
    ''' m_blnMostrado here turns on the permission check in Activated from now on.
    ''' </summary>
    Private Sub frmPlanContable_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim pr As clsPermiso

        pr = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If Not f_ActBarraGeneral(pr, ts, tsmRegistro, dgvPlanContable).PermisoSelect Then Me.Close()

        BotonVerMovimientosEnabled()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' The insert permission gates the dialog. g_blnEditando is cleared before frmNueCuentaConta
    ''' opens, while Modificar sets the same flag to True. After the dialog closes, the select
    ''' permission is checked again, and the form is disposed if that permission is missing.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim pr As clsPermiso

        pr = f_Permiso("Insertar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If Not f_ActBarraGeneral(pr, ts, tsmRegistro, dgvPlanContable).PermisoInsert Then Exit Sub

        g_blnEditando = False
        frmNueCuentaConta.ShowDialog()

        pr = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If Not f_ActBarraGeneral(pr, ts, tsmRegistro, dgvPlanContable).PermisoSelect Then Me.Dispose()


    End Sub

    ''' <summary>
    ''' Reloads the selected account from the table chosen by rbtno, using its code, the current
    ''' year and its third party code. It then fills frmModificaCuentaConta from the first result
    ''' row. Any error goes to f_blnError through L0, including an empty grid or an empty result.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim pr As clsPermiso
        Dim dt As DataTable
        Dim strSQL As String


        g_blnEditando = True

        pr = f_Permiso("actualizar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If Not f_ActBarraGeneral(pr, ts, tsmRegistro, dgvPlanContable).PermisoUpdate Then Exit Sub


        If rbtno.Checked Then
            strSQL = "SELECT * FROM contabilidad WHERE cod_cue  = '" & EscaparComillas(Me.dgvPlanContable.Rows(m_intRow).Cells("cod_cue").Value) & "' AND " & _
                                   "Anno_Con ='" & g_intAñoActual & "' AND " & _
                                   "Cod_Ter='" & EscaparComillas(dgvPlanContable.Rows(m_intRow).Cells("cod_ter").Value) & "'"
        Else
            strSQL = "SELECT * FROM contabilidad_NIIF WHERE cod_cue  = '" & EscaparComillas(Me.dgvPlanContable.Rows(m_intRow).Cells("cod_cue").Value) & "' AND " & _
                                   "Anno_Con ='" & g_intAñoActual & "' AND " & _
                                   "Cod_Ter='" & EscaparComillas(dgvPlanContable.Rows(m_intRow).Cells("cod_ter").Value) & "'"
        End If

        Cursor.Current = Cursors.WaitCursor
        dt = f_dtDataTable(strSQL, g_strConexion)

        With frmModificaCuentaConta
            .txtCodCue.Text = dt.Rows(0).Item("Cod_Cue")
            .txtNombre.Text = dt.Rows(0).Item("Nom_Cue")
            .txtnombreniif.Text = dt.Rows(0).Item("Nom_Cue_niif")
            .txtCodTer.Text = dt.Rows(0).Item("Cod_Ter")
            .txtTercero.Text = dt.Rows(0).Item("Nom_Cue")
            f_intEncontrarCombo(.cboMov, dt.Rows(0).Item("Rec_Mov"))
            f_intEncontrarCombo(.cbocosto, dt.Rows(0).Item("pid_costo"))
            f_intEncontrarCombo(.cboNat, dt.Rows(0).Item("Nat_Cue"))
            f_intEncontrarCombo(.cboAuxT, dt.Rows(0).Item("Aux_Ter"))

            ' The N2 format gives two decimals and group separators, so 1234.5 shows as 1,234.50
            ' in a culture that uses commas.
            .txtDeb.Text = Format(dt.Rows(0).Item("Deb_0"), "N2")
            .txtCre.Text = Format(dt.Rows(0).Item("Cre_0"), "N2")
            .txtSaldo.Text = Format(dt.Rows(0).Item("Sal_0"), "N2")
            ' rbtsi on the dialog is selected only when the stored niif flag is S.
            If dt.Rows(0).Item("niif") = "S" Then
                .rbtsi.Checked = True
                .rbtno.Checked = False
            End If

            Cursor.Current = Cursors.Arrow

            .ShowDialog()

        End With

        ' After the dialog closes, the select permission is checked again. If it is missing, the
        ' form is disposed.
        pr = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If Not f_ActBarraGeneral(pr, ts, tsmRegistro, dgvPlanContable).PermisoSelect Then Me.Dispose()

L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Runs its guards in order: the grid must have rows, the user needs delete permission, and the
    ''' confirmation must be accepted. The confirmation defaults to No. The delete itself runs
    ''' inside a transaction on cn. When f_blnError returns True on the error path,
    ''' DeshacerTransaccion is called.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        Dim pr As clsPermiso
        Dim strSQL As String
        Dim dt As DataTable

        If dgvPlanContable.RowCount = 0 Then Exit Sub

        pr = f_Permiso("delete", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If Not f_ActBarraGeneral(pr, ts, tsmRegistro, dgvPlanContable).PermisoDelete Then Exit Sub

        If MsgBox("Desea eliminar el registro seleccionado?. ", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MyBase.Text) = MsgBoxResult.No Then
            Exit Sub
        End If

        'verificar si la cuenta es movimiento 'N'
        If rbtno.Checked Then
            strSQL = "SELECT * FROM Contabilidad " & _
            "WHERE ide_contabilidad = '" & EscaparComillas(Me.dgvPlanContable.Rows(m_intRow).Cells("ide_contabilidad").Value) & "' AND " & _
            "anno_con=" & g_intAñoActual & ";"
        Else
            strSQL = "SELECT * FROM Contabilidad_niif " & _
            "WHERE ide_contabilidad = '" & EscaparComillas(Me.dgvPlanContable.Rows(m_intRow).Cells("ide_contabilidad").Value) & "' AND " & _
            "anno_con=" & g_intAñoActual & ";"
        End If
        dt = f_dtDataTable(strSQL, g_strConexion)
        With dt
            If .Rows.Count > 0 Then
                ' An account whose Rec_Mov is N is refused with the subaccounts message. Any other
                ' account must have a zero opening balance. For example, a Sal_0 of -150 or 0.01
                ' blocks the delete, while 0 lets it go on.
                If .Rows(0).Item("Rec_Mov") = "N" Then
                    MsgBox("No se puede eliminar, posee subcuentas.", _
                          MsgBoxStyle.Information, My.Application.Info.ProductName)
                    Exit Sub
                Else
                    If f_Val(.Rows(0)("Sal_0")) > 0 Or f_Val(.Rows(0)("Sal_0")) < 0 Then
                        MsgBox("No se puede eliminar, la cuenta tiene saldo inicial.", _
                              MsgBoxStyle.Information, My.Application.Info.ProductName)
                        Exit Sub
                    End If
                End If

            End If
        End With

        'verificar si fue usada en comprobantes
        strSQL = "SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE Cod_Cue ='" & EscaparComillas(Me.dgvPlanContable.Rows(m_intRow).Cells("Cod_Cue").Value) & "' AND " & _
                                                                 "YEAR(Fec_Enc) ='" & EscaparComillas(Me.dgvPlanContable.Rows(m_intRow).Cells("anno_con").Value) & "'"
        dt = f_dtDataTable(strSQL, g_strConexion)
        With dt
            If .Rows.Count > 0 Then
                MsgBox("La cuenta no se puede eliminar por que ha sido usada en comprobantes.", _
                              MsgBoxStyle.Information, My.Application.Info.ProductName)
                Exit Sub
            End If
        End With

        ' Only the DELETE runs inside the transaction. The checks above read through
        ' g_strConexion, outside it.
        g_Tran = cn.BeginTransaction

        With dgvPlanContable

            If rbtno.Checked Then
                f_intSQL("DELETE FROM Contabilidad WHERE " & _
                                   "Cod_Cue ='" & EscaparComillas(.Rows(m_intRow).Cells("Cod_cue").Value) & "' AND " & _
                                   "Anno_Con=" & g_intAñoActual & " AND " & _
                                   "Cod_Ter ='" & EscaparComillas(.Rows(m_intRow).Cells("Cod_Ter").Value) & "'", cn, g_Tran)
            Else
                f_intSQL("DELETE FROM Contabilidad_niif WHERE " & _
                                   "Cod_Cue ='" & EscaparComillas(.Rows(m_intRow).Cells("Cod_cue").Value) & "' AND " & _
                                   "Anno_Con=" & g_intAñoActual & " AND " & _
                                   "Cod_Ter ='" & EscaparComillas(.Rows(m_intRow).Cells("Cod_Ter").Value) & "'", cn, g_Tran)
            End If
        End With

        g_Tran.Commit()

        ' The row is removed from the grid after the commit, so the list matches the table without
        ' a new query.
        Me.dgvPlanContable.Rows.RemoveAt(m_intRow)

        pr = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        ' Exit Sub applies only when the form closes here. Otherwise execution falls through to L0
        ' and f_blnError.
        If Not f_ActBarraGeneral(pr, ts, tsmRegistro, dgvPlanContable).PermisoSelect Then Me.Close() : Exit Sub

L0:
        If f_blnError() Then DeshacerTransaccion(g_Tran)

    End Sub

    ''' <summary>
    ''' Toggles the search panel and points tsb at the Buscar button again. It then syncs the
    ''' button's checked state and calls the Resize handler directly, so the grid moves below the
    ''' panel or back to full height.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click

        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frmPlanContable_Resize(Me, New System.EventArgs)
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause. It runs only through the AddHandler call on the Cerrar
    ''' toolbar button.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides the toolbar and disposes the form. The next reference to the default frmPlanContable
    ''' instance then creates a new form.
    ''' </summary>
    Private Sub frmPlanContable_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Closes mdiContabilidad rather than only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdiContabilidad.Close()
    End Sub

#End Region

#Region "Nueva forma de menu"
    ''' <summary>
    ''' rbtBuscar_1 is also listed in rbt_CheckedChanged, so a change to it calls ActivarObjetos
    ''' twice with the same result.
    ''' </summary>
    Private Sub rbtBuscar_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub
    ''' <summary>
    ''' The Imprimir menu item and the main part of the split button both print auxiliaries.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        ImprimirAuxiliar()
    End Sub
#End Region

    ''' <summary>
    ''' When g_strnormaniif is N, rbtsi is disabled, so the NIIF mode cannot be selected on this
    ''' form.
    ''' </summary>
    Sub New()
        InitializeComponent()

        If g_strnormaniif = "N" Then

            rbtsi.Enabled = False

        End If

    End Sub
    Private Sub tsmAuxiliares_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmAuxiliares.Click
        ImprimirAuxiliar()
    End Sub

    Private Sub tsmPlanCuenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPlanCuenta.Click
        ImprimirPlanCuentas()
    End Sub
    Private Sub tsmPlanCuentaniif_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPlanCuentaniIf.Click
        ImprimirPlanCuentasniif()
    End Sub

    ''' <summary>
    ''' RowEnter is raised for both keyboard and mouse navigation, so m_intRow follows the current
    ''' row.
    ''' </summary>
    Private Sub dgvPlanContable_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPlanContable.RowEnter
        m_intRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' NIIF mode is passed to the default frmVerMovConta instance according to rbtsi. The movement
    ''' flag is then set on frmRangos before it opens modally.
    ''' </summary>
    Private Sub tsmVerMovimientos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmVerMovimientos.Click
        If rbtsi.Checked Then
            frmVerMovConta.m_niif = True
        Else
            frmVerMovConta.m_niif = False
        End If
        frmRangos.blnVerMovimientoPlanContable = True
        frmRangos.ShowDialog()

    End Sub

    ''' <summary>
    ''' The shared g_manejaniif value is set to N or S from rbtno before frmSaldosContabilidad
    ''' opens.
    ''' </summary>
    Private Sub tsmSaldos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaldos.Click
        If rbtno.Checked Then
            g_manejaniif = "N"
        Else
            g_manejaniif = "S"
        End If
        frmSaldosContabilidad.ShowDialog()
    End Sub

    Private Sub txtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged

    End Sub
End Class
