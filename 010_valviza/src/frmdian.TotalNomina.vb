' Keeps a shared menu and toolbar in step with whether this form has focus, and builds a totals
' row for a payroll grid. Totalizar_Nomina appends one empty row and fills each summed column with
' pg.f_dblCalcularTotal over the rows above it. The summed columns are a few fixed ones plus one
' column per novelty record of the period selected in cboPeriodo. Those novelty records come from
' eight tables: retroactive, allowance, bonus, overtime, premium, vacation, deduction and
' discount. The grid must already hold a column named prefix plus id for every such record,
' because each total is written by that name.
Partial Public Class frmdian
    Inherits System.Windows.Forms.Form

    Private WithEvents tsb As System.Windows.Forms.ToolStripButton

    Private Sub frmdian_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Paired with the Activated handler, so the menu is shown only while this form has focus.
        VisibleMenu(False)
    End Sub

    Private Sub frmdian_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
    End Sub

    Private Sub frmdian_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any error while fetching the image is ignored, so the form still loads without the
        ' button icon.
        On Error Resume Next
        Me.btnBuscar.Image = frmImg.img.Images("Buscar")
    End Sub

    ''' <summary>
    ''' Call only once per filled grid, since a second call would count the earlier totals row as
    ''' data.
    ''' </summary>
    Private Sub Totalizar_Nomina(dgv As DataGridView)
        ' Built from the grid's own font, one point smaller and bold, and applied to the totals
        ' row at the end.
        Dim font As Font = New Font(dgv.Font.Name, dgv.Font.Size - 1, FontStyle.Bold)
        ' After this call the new row is the last one, so every write below targets RowCount - 1
        ' and every sum stops at RowCount - 2.
        dgv.Rows.Add()
        With dgv
            ' For example, with 5 employee rows RowCount becomes 6, the total goes into row index
            ' 5 and the sum ends at row index 4.
            .Rows(dgv.RowCount - 1).Cells("val_salario").Value = pg.f_dblCalcularTotal(dgv, Nothing, .Columns("val_salario").Index, .RowCount - 2, .Columns("val_salario").Index)
            .Rows(dgv.RowCount - 1).Cells("bas_devengado").Value = pg.f_dblCalcularTotal(dgv, Nothing, .Columns("bas_devengado").Index, .RowCount - 2, .Columns("bas_devengado").Index)
            'retroactivo
            Dim dtRete As DataTable
            ' Single quotes in the period id are doubled so the value stays inside the SQL
            ' literal; an empty result adds no totals for this group.
            dtRete = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "'", g_strConexion)
            For index = 0 To dtRete.Rows.Count - 1
                ' The id is appended to the group prefix to rebuild the column name; if no such
                ' column exists, Columns(name) yields Nothing and .Index fails.
                Dim ide_retroactivo As String = "retroactivo_" & dtRete.Rows(index)("ide_retroactivo")
                .Rows(dgv.RowCount - 1).Cells(ide_retroactivo).Value = pg.f_dblCalcularTotal(dgv, Nothing, .Columns(ide_retroactivo).Index, .RowCount - 2, .Columns(ide_retroactivo).Index)
            Next
            'auxilio
            Dim dtAuxilio As DataTable
            ' The same query-then-sum pattern repeats for each novelty table, each with its own
            ' key field and column prefix.
            dtAuxilio = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "'", g_strConexion)
            For index = 0 To dtAuxilio.Rows.Count - 1
                Dim ide_auxilio As String = "auxilio_" & dtAuxilio.Rows(index)("ide_auxilio")
                .Rows(dgv.RowCount - 1).Cells(ide_auxilio).Value = pg.f_dblCalcularTotal(dgv, Nothing, .Columns(ide_auxilio).Index, .RowCount - 2, .Columns(ide_auxilio).Index)
            Next
            'bonificación
            Dim dtBonificacion As DataTable
            dtBonificacion = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "'", g_strConexion)
            For index = 0 To dtBonificacion.Rows.Count - 1
                Dim ide_bonificacion As String = "bonificacion_" & dtBonificacion.Rows(index)("ide_bonificacion")
                .Rows(dgv.RowCount - 1).Cells(ide_bonificacion).Value = pg.f_dblCalcularTotal(dgv, Nothing, .Columns(ide_bonificacion).Index, .RowCount - 2, .Columns(ide_bonificacion).Index)
            Next
            'horasextras
            Dim dtHoraExtras As DataTable
            dtHoraExtras = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "'", g_strConexion)
            For index = 0 To dtHoraExtras.Rows.Count - 1
                Dim ide_horasextras As String = "horasextras_" & dtHoraExtras.Rows(index)("ide_horasextras")
                .Rows(dgv.RowCount - 1).Cells(ide_horasextras).Value = pg.f_dblCalcularTotal(dgv, Nothing, .Columns(ide_horasextras).Index, .RowCount - 2, .Columns(ide_horasextras).Index)
            Next
            'primas
            Dim dtPrimas As DataTable
            dtPrimas = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "'", g_strConexion)
            For index = 0 To dtPrimas.Rows.Count - 1
                ' The key field here is ide_novedad_primas, not a plain ide_ name like most
                ' groups.
                Dim ide_novedad_primas As String = "primas_" & dtPrimas.Rows(index)("ide_novedad_primas")
                .Rows(dgv.RowCount - 1).Cells(ide_novedad_primas).Value = pg.f_dblCalcularTotal(dgv, Nothing, .Columns(ide_novedad_primas).Index, .RowCount - 2, .Columns(ide_novedad_primas).Index)
            Next
            'vacaciones
            Dim dtVacacione As DataTable
            dtVacacione = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_vacaciones WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "'", g_strConexion)
            For index = 0 To dtVacacione.Rows.Count - 1
                Dim ide_novedad_vacaciones As String = "vacaciones_" & dtVacacione.Rows(index)("ide_novedad_vacaciones")
                .Rows(dgv.RowCount - 1).Cells(ide_novedad_vacaciones).Value = pg.f_dblCalcularTotal(dgv, Nothing, .Columns(ide_novedad_vacaciones).Index, .RowCount - 2, .Columns(ide_novedad_vacaciones).Index)
            Next
            'deduccion
            Dim dtDeduccion As DataTable
            dtDeduccion = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "'", g_strConexion)
            For index = 0 To dtDeduccion.Rows.Count - 1
                Dim ide_deduccion As String = "deduccion_" & dtDeduccion.Rows(index)("ide_deduccion")
                .Rows(dgv.RowCount - 1).Cells(ide_deduccion).Value = pg.f_dblCalcularTotal(dgv, Nothing, .Columns(ide_deduccion).Index, .RowCount - 2, .Columns(ide_deduccion).Index)
            Next
            'descuento
            Dim dtDescuento As DataTable
            dtDescuento = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "'", g_strConexion)
            For index = 0 To dtDescuento.Rows.Count - 1
                Dim ide_descuento As String = "descuento_" & dtDescuento.Rows(index)("ide_descuento")
                .Rows(dgv.RowCount - 1).Cells(ide_descuento).Value = pg.f_dblCalcularTotal(dgv, Nothing, .Columns(ide_descuento).Index, .RowCount - 2, .Columns(ide_descuento).Index)
            Next

            ' These sums read only the data rows, so their place after the novelty loops does not
            ' change their values.
            .Rows(dgv.RowCount - 1).Cells("val_devengado").Value = pg.f_dblCalcularTotal(dgv, Nothing, .Columns("val_devengado").Index, .RowCount - 2, .Columns("val_devengado").Index)
            .Rows(dgv.RowCount - 1).Cells("net_pagado").Value = pg.f_dblCalcularTotal(dgv, Nothing, .Columns("net_pagado").Index, .RowCount - 2, .Columns("net_pagado").Index)

            ' Labels the row in the name column so it is read as the grand total.
            .Rows(dgv.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"
        End With
        ' Styling goes on the row's default cell style, so each of its cells shows the beige
        ' background and the bold, smaller font.
        With dgv.Rows(dgv.RowCount - 1)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = font
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With
    End Sub

End Class
