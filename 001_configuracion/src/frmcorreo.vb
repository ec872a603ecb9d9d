''' <summary>
''' Lists the configuracion table in the dgvsalario grid and lets the user edit, delete, refresh or
''' print its rows. The same actions are reachable from menu items and from buttons this form adds
''' to the shared Variables.ts toolbar. Before inserting, deleting, printing or editing, a handler
''' passes the current Variables.CARGO to SqlS.f_Permiso and SqlS.f_ActBarraGeneral and reads the
''' returned permission flag, disposing or leaving the form when it is not set. Activation adds the
''' toolbar buttons and deactivation removes them by name, so they stay on the toolbar only while
''' this form is active. RowEnter keeps m_intRow current for the edit and delete handlers, which
''' then reload the grid through LLenarsalario.
''' </summary>
Public Class frmcorreo
   Inherits Form

   Private m_strSQL As String
   ''' <summary>
   ''' Index of the grid row last entered; delete removes this row and edit reads its nit_gerente
   ''' cell, so it has to point at a row that still exists.
   ''' </summary>
   Private m_intRow As Integer
   ''' <summary>
   ''' Set once Shown has run, so Activated re-checks select permission only on later activations,
   ''' after Shown has made its own check.
   ''' </summary>
   Private m_blnMostrado As Boolean
   ''' <summary>
   ''' Reused for every button VisibleMenu creates; clicks are wired with AddHandler rather than
   ''' through WithEvents.
   ''' </summary>
   Private WithEvents tsb As ToolStripButton
   Private tsbSep As ToolStripSeparator

   Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
      ' In the hide branch a name with no matching item yields Nothing and its Dispose call fails;
      ' this line makes execution go on to the next name.
      On Error Resume Next
      With Variables.ts
         ' Appends separator and button pairs for Modificar, Refrescar, Imprimir and Cerrar to the
         ' end of the shared toolbar; each button calls the same handler as its menu item.
         If Visible = True Then
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep1"
            .Items.Add(tsbSep)
            tsb = New ToolStripButton
            tsb.Name = "tsbModificar"
            tsb.Text = "Modificar"
            tsb.Image = My.Resources.Recurso.modificar24
            AddHandler tsb.Click, AddressOf tsmModificar_Click
            .Items.Add(tsb)
            Me.tsmModificar.Image = My.Resources.Recurso.modificar24
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep3"
            .Items.Add(tsbSep)
            tsb = New ToolStripButton
            tsb.Name = "tsbRefrescar"
            tsb.Text = "Refrescar"
            tsb.Image = My.Resources.Recurso.refrescar24
            AddHandler tsb.Click, AddressOf tsmRefrescar_Click
            .Items.Add(tsb)
            Me.tsmRefrescar.Image = My.Resources.Recurso.refrescar24
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep4"
            .Items.Add(tsbSep)
            tsb = New ToolStripButton
            tsb.Name = "tsbImprimir"
            tsb.Text = "Imprimir"
            tsb.Image = My.Resources.Recurso.imprimir24
            AddHandler tsb.Click, AddressOf tsmImprimir_Click
            .Items.Add(tsb)
            tsmImprimir.Image = My.Resources.Recurso.imprimir24
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep5"
            .Items.Add(tsbSep)
            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = My.Resources.Recurso.cerrar24
            AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
            .Items.Add(tsb)
         Else
            ' Disposing an item takes it off the toolbar, so the buttons are gone until the next
            ' activation adds them again.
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
         Me.tsmSalir.Image = My.Resources.Recurso.salir24
      End With
   End Sub

   Public Sub Refrescar()
      ' Reloads only when the select flag is set; the second identical check has an empty body, so
      ' only the call itself has any effect.
      If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect Then
         Me.LLenarsalario()
         If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect Then
         End If
      End If
   End Sub

   Private Sub frmcorreo_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
      ' Pairs with Activated, so repeated activation does not pile up duplicate buttons on the
      ' shared toolbar.
      ts.Visible = False
      Me.VisibleMenu(False)
   End Sub

   Private Sub frmcorreo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
      With Me.dgvsalario
         ' Only the columns defined on the grid appear, not one per table column.
         .AutoGenerateColumns = False
      End With
      Call LLenarsalario()
   End Sub

   Private Sub LLenarsalario()
      ' The L0 label is reached after an error and also when loading completes normally, so
      ' f_blnError runs every time.
      On Error GoTo L0
      With Me.dgvsalario
         ' The whole table, ordered by cod_entidad, becomes a data set table named nom_entidad,
         ' which DataMember then selects.
         .DataSource = SqlS.f_dsDataSet("SELECT * FROM configuracion ORDER BY cod_entidad", "nom_entidad", cn, Nothing)
         .DataMember = "nom_entidad"
         .Refresh()
      End With
L0:   f_blnError()
   End Sub

   Private Sub frmcorreo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
      ts.Visible = True
      Me.VisibleMenu()
      If Me.m_blnMostrado Then
         ' A user who lost select permission while the form was inactive gets the form closed on
         ' return.
         If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
            Me.Close()
         End If
      End If
   End Sub

   Private Sub dgvsalario_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvsalario.RowEnter
      Me.m_intRow = e.RowIndex
   End Sub

   Private Sub frmcorreo_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
      ' Without select permission the form is disposed as soon as it first appears.
      If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
         Me.Dispose()
      End If
      Me.m_blnMostrado = True
      Me.WindowState = FormWindowState.Maximized
   End Sub

   Private Sub frmcorreoFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      ts.Visible = False
      Me.Dispose()
   End Sub

   Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
      If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.CARGO, g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoInsert = False Then
         Me.Dispose()
         Exit Sub
      End If
      ' Shared flag set to False for a new entry; Modificar sets it to True before opening the
      ' same dialog.
      Variables.g_blnEditando = False
      ' Modal call on the default instance; the permission check below runs only after the dialog
      ' closes.
      frmcorreoregistro.ShowDialog()
      If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
         Me.Dispose()
      End If
   End Sub

   Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
      On Error GoTo L0
      If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Eliminar", Variables.CARGO, g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoDelete = False Then
         Me.Dispose()
         Exit Sub
      End If
      If Me.dgvsalario.RowCount = 0 Then Exit Sub
      ' DefaultButton2 makes No the default answer, so pressing Enter cancels.
      If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
      g_Tran = cn.BeginTransaction()
      ' Inside one transaction this sets envia to 'N' on every row whose cod_entidad isn't '0'; no
      ' row is deleted from the table.
      SqlS.f_intSQL("UPDATE configuracion SET envia = 'N' WHERE cod_entidad <> '0'", cn, g_Tran)
      g_Tran.Commit()
      ' The grid row is removed first, then the grid is rebound to the whole table.
      Me.dgvsalario.Rows.RemoveAt(Me.m_intRow)
      LLenarsalario()
      If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
         Me.Dispose()
      End If
' Reached on a normal exit as well; only when f_blnError returns True is the transaction rolled
' back through DeshacerTransaccion.
L0:   If f_blnError() Then
         SqlS.DeshacerTransaccion(g_Tran)
      End If
   End Sub

   Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
      If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then Exit Sub
      On Error GoTo L0
      With frmReporteNet
         ' The wait cursor covers loading the report file and data, and it is reset before the
         ' modal viewer opens.
         System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
         .Text = "Configuracion envio correos"
         With .g_Reporte
            .Load(My.Application.Info.DirectoryPath & "\Reportes\" & "envio_correo.rpt")
            ' The single quotes make the value a string literal in the formula; an entity name abc
            ' becomes 'ABC'.
            .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
            .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
            ' The report reads the full table through the connection string, not the grid's data
            ' set.
            .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM  configuracion ", g_strConexion))
         End With ' .g_Reporte
         System.Windows.Forms.Cursor.Current = Cursors.Arrow
         .ShowDialog()
      End With    'frmReporteNet
L0:   f_blnError()
   End Sub

   Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
      Dim dta As DataTable
      If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Actualizar", Variables.CARGO, g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoUpdate = False Then
         Me.Dispose()
         Exit Sub
      End If
      If Me.dgvsalario.RowCount = 0 Then Exit Sub

      ' Compares envia with the selected row's nit_gerente value, doubling single quotes so the
      ' literal stays closed: A'B becomes 'A''B'.
      dta = SqlS.f_dtDataTable("SELECT * FROM configuracion WHERE envia ='" & Replace(Me.dgvsalario.Rows(Me.m_intRow).Cells("nit_gerente").Value.ToString, "'", "''") & "'", g_strConexion)
      With frmcorreoregistro
         ' With no match, the dialog opens with whatever values its controls already hold.
         If dta.Rows.Count > 0 Then
            ' Only an exact "S" checks the yes option; any other value checks no.
            If dta.Rows(0).Item("envia") = "S" Then
               .rbtsi.Checked = True
            Else
               .rbtno.Checked = True
            End If
            .txtCargo.Text = dta.Rows(0).Item("base_calculo").ToString
            .txtnivel.Text = dta.Rows(0).Item("puntos").ToString
         End If
         Variables.g_blnEditando = True
         .ShowDialog()
      End With
      ' The grid is reloaded after the dialog closes so that saved changes show.
      Call Me.LLenarsalario()
      If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
         Me.Dispose()
      End If
   End Sub

   ''' <summary>
   ''' Has no Handles clause, so only the toolbar button added in VisibleMenu calls it.
   ''' </summary>
   Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
      Me.Close()
   End Sub

   Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
      ' Closes the default instance of mdisysconfiguracion, not only this form.
      mdisysconfiguracion.Close()
   End Sub

   Private Sub tsmRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
      ' Reloading comes before the permission check, so the grid refreshes even when the form then
      ' closes.
      Call LLenarsalario()
      If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
         Me.Close()
      End If
   End Sub

   Private Sub dgvsalario_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvsalario.CellContentClick

   End Sub
End Class
