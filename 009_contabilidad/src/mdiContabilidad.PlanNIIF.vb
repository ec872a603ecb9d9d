' Rebuilds the NIIF chart of accounts for the working year from one of two template tables, and
' routes the IVA and ICA menu entries to a shared monthly retention dialog. Each rebuild runs in
' one transaction held in g_Tran, on connection cn. It empties a staging table, removes the year's
' NIIF accounts and copies template rows into staging. It restamps those rows with
' g_intAñoTrabajo, then inserts them one by one into CONTABILIDAD_NIIF and clears the year's NIIF
' mapping in contabilidad before committing. The tax handlers only set g_strRetencionMes before
' opening frmRetencionesPorMes, so the dialog works from that shared global.
Imports System.Data
Imports System.Windows.Forms
Imports contabilidad.SqlS
Partial Public Class mdiContabilidad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns any value into text that can sit inside a single-quoted SQL literal by doubling each
    ''' quote; appending "" makes Nothing and DBNull become an empty string, so O'Neil becomes
    ''' O''Neil and a null column becomes ''.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        Return Replace(valor & "", "'", "''")
    End Function

    Private Sub Crear_Nuevo_Plan_Contable_niif2()
        Dim strSQL As String
        Dim dtsInsertar As DataSet
        Dim dtbInsertar As DataTable
        Dim x, intTotFilas As Integer
        ' Every statement below is passed g_Tran, so the deletes, copies and updates are committed
        ' together only when the last update has run.
        g_Tran = cn.BeginTransaction
        ' The staging table is emptied first so rows left by an earlier run are not copied again.
        strSQL = "DELETE FROM CONTABILIDAD_NIIF_AUX"
        f_intSQL(strSQL, cn, g_Tran)
        ' The year's existing NIIF accounts are removed before the re-insert, so each account and
        ' third-party pair from the template appears once for the year.
        strSQL = "DELETE FROM CONTABILIDAD_NIIF WHERE anno_con = '" & CStr(g_intAñoTrabajo) & "' "
        f_intSQL(strSQL, cn, g_Tran)
        ' Only template rows tagged with one fixed source year are copied, whatever the working
        ' year is.
        strSQL = "INSERT INTO CONTABILIDAD_NIIF_AUX SELECT * FROM CONTABILIDAD_NIIF_2 WHERE anno_con ='2017'"
        f_intSQL(strSQL, cn, g_Tran)
        ' No WHERE clause is needed because staging now holds only the rows just copied, so all of
        ' them take the working year.
        strSQL = "UPDATE CONTABILIDAD_NIIF_AUX SET anno_con ='" & CStr(g_intAñoTrabajo) & "'"
        f_intSQL(strSQL, cn, g_Tran)

        ' Ordering by account and then third party makes the inserts run in chart order.
        strSQL = "SELECT * FROM CONTABILIDAD_NIIF_AUX ORDER BY Cod_Cue, Cod_Ter"
        dtsInsertar = f_dsDataSet(strSQL, "t", cn, g_Tran)
        dtbInsertar = dtsInsertar.Tables(0)
        ' DoEvents runs before the loop and at rows 50, 500 and 1000 only, which lets the window
        ' repaint a few times during a long copy.
        Application.DoEvents()
        For x = 0 To dtsInsertar.Tables(0).Rows.Count - 1
            If x = 50 Or x = 500 Or x = 1000 Then
                Application.DoEvents()
            End If
            ' Each column is quoted as text, so numeric columns such as Niv_Cuenta are also sent
            ' as quoted strings; a missing value is sent as '' rather than NULL.
            strSQL = "INSERT INTO CONTABILIDAD_NIIF(Anno_Con, Cod_Cue, Cod_Depende, Nom_Cue, Rec_Mov, Aux_Ter, Pid_Ter, Nat_Cue, Cod_Ter, Tip_Cuenta,sal_corriente,pid_costo, nom_cue_niif, niif, tradicional, Niv_Cuenta) VALUES('" &
                      TextoSQL(dtbInsertar.Rows(x)("Anno_Con")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Cod_Cue")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Cod_Depende")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Nom_Cue")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("REC_Mov")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Aux_Ter")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("Pid_Ter")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Nat_Cue")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("Cod_Ter")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Tip_Cuenta")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("sal_corriente")) & "','" & TextoSQL(dtbInsertar.Rows(x)("pid_costo")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("nom_cue_niif")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("niif")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("tradicional")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Niv_Cuenta")) & "')"
            f_intSQL(strSQL, cn, g_Tran)
        Next
        dtbInsertar = Nothing
        ' Third-party codes that compare below 1, such as '0', are reset to an empty code after
        ' the copy.
        strSQL = "UPDATE contabilidad_niif SET cod_ter ='' " & " WHERE cod_ter < 1 "
        f_intSQL(strSQL, cn, g_Tran)
        ' The year's entries in contabilidad lose their NIIF account, name and parent because the
        ' codes they pointed to were just replaced.
        strSQL = "UPDATE contabilidad SET cod_cue_niif ='', nom_cue_niif ='', cod_depende_niif ='' " & " WHERE anno_con = '" & CStr(g_intAñoTrabajo) & "' "
        f_intSQL(strSQL, cn, g_Tran)
        g_Tran.Commit()
        MsgBox("El proceso terminó satisfactoriamente.", MsgBoxStyle.Information, g_strApp)
        ' The form is closed only after the commit and the success message.
        Me.Close()
    End Sub
    Private Sub CargarPlanContableNIIF3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Declining exits before the transaction starts, so nothing is deleted; the year is placed
        ' at the end of the question text.
        If MsgBox("Está Seguro(a) de Cargar un nuevo plan contable NIIF3 para el año Esto borrara el plan contable anterior " & CStr(g_intAñoTrabajo) & "?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Crear_Nuevo_Plan_Contable_niif3()
    End Sub
    ''' <summary>
    ''' Follows the same steps as Crear_Nuevo_Plan_Contable_niif2, but reads its template from
    ''' CONTABILIDAD_NIIF_3.
    ''' </summary>
    Private Sub Crear_Nuevo_Plan_Contable_niif3()
        Dim strSQL As String
        Dim dtsInsertar As DataSet
        Dim dtbInsertar As DataTable
        Dim x, intTotFilas As Integer
        g_Tran = cn.BeginTransaction
        strSQL = "DELETE FROM CONTABILIDAD_NIIF_AUX"
        f_intSQL(strSQL, cn, g_Tran)
        strSQL = "DELETE FROM CONTABILIDAD_NIIF WHERE anno_con = '" & CStr(g_intAñoTrabajo) & "' "
        f_intSQL(strSQL, cn, g_Tran)
        ' The only difference from the niif2 routine is this source table; the later steps are
        ' identical.
        strSQL = "INSERT INTO CONTABILIDAD_NIIF_AUX SELECT * FROM CONTABILIDAD_NIIF_3 WHERE anno_con ='2017'"
        f_intSQL(strSQL, cn, g_Tran)
        strSQL = "UPDATE CONTABILIDAD_NIIF_AUX SET anno_con ='" & CStr(g_intAñoTrabajo) & "'"
        f_intSQL(strSQL, cn, g_Tran)

        strSQL = "SELECT * FROM CONTABILIDAD_NIIF_AUX ORDER BY Cod_Cue, Cod_Ter"
        dtsInsertar = f_dsDataSet(strSQL, "t", cn, g_Tran)
        dtbInsertar = dtsInsertar.Tables(0)
        Application.DoEvents()
        For x = 0 To dtsInsertar.Tables(0).Rows.Count - 1
            If x = 50 Or x = 500 Or x = 1000 Then
                Application.DoEvents()
            End If
            strSQL = "INSERT INTO CONTABILIDAD_NIIF(Anno_Con, Cod_Cue, Cod_Depende, Nom_Cue, Rec_Mov, Aux_Ter, Pid_Ter, Nat_Cue, Cod_Ter, Tip_Cuenta,sal_corriente,pid_costo, nom_cue_niif, niif, tradicional, Niv_Cuenta) VALUES('" &
                      TextoSQL(dtbInsertar.Rows(x)("Anno_Con")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Cod_Cue")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Cod_Depende")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Nom_Cue")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("REC_Mov")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Aux_Ter")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("Pid_Ter")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Nat_Cue")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("Cod_Ter")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Tip_Cuenta")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("sal_corriente")) & "','" & TextoSQL(dtbInsertar.Rows(x)("pid_costo")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("nom_cue_niif")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("niif")) & "','" &
                      TextoSQL(dtbInsertar.Rows(x)("tradicional")) & "','" & TextoSQL(dtbInsertar.Rows(x)("Niv_Cuenta")) & "')"
            f_intSQL(strSQL, cn, g_Tran)
        Next
        dtbInsertar = Nothing
        ' As in the niif2 routine, third-party codes that compare below 1 become empty.
        strSQL = "UPDATE contabilidad_niif SET cod_ter ='' " & " WHERE cod_ter < 1 "
        f_intSQL(strSQL, cn, g_Tran)
        ' Clears the year's NIIF mapping in contabilidad, as the niif2 routine does.
        strSQL = "UPDATE contabilidad SET cod_cue_niif ='', nom_cue_niif ='', cod_depende_niif ='' " & " WHERE anno_con = '" & CStr(g_intAñoTrabajo) & "' "
        f_intSQL(strSQL, cn, g_Tran)
        g_Tran.Commit()
        MsgBox("El proceso terminó satisfactoriamente.", MsgBoxStyle.Information, g_strApp)
        Me.Close()
    End Sub

    Private Sub IvaFacturadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IvaFacturadoToolStripMenuItem.Click
    End Sub
    ' ===============================================
    'Impuestos Al día - Iva e Ica
    ' ===============================================
    Private Sub IvaVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IvaVentasToolStripMenuItem.Click
        ' Each tax menu item sets the same global to a different key before opening the shared
        ' dialog, so the dialog's behavior depends on this global.
        g_strRetencionMes = "iva_facturado"
        ' ShowDialog opens the dialog modally, so this handler waits until it is closed.
        frmRetencionesPorMes.ShowDialog()
    End Sub
    Private Sub IvaComprasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IvaComprasToolStripMenuItem.Click
        g_strRetencionMes = "iva_compras"
        frmRetencionesPorMes.ShowDialog()
    End Sub
    Private Sub IcaVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IcaVentasToolStripMenuItem.Click
        g_strRetencionMes = "ica_facturado"
        frmRetencionesPorMes.ShowDialog()
    End Sub
    Private Sub IcaPagadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IcaPagadoToolStripMenuItem.Click
        g_strRetencionMes = "ica_pagado"
        frmRetencionesPorMes.ShowDialog()
    End Sub
    Private Sub tsmAyudaContenido_Click(sender As Object, e As EventArgs) Handles tsmAyudaContenido.Click

        ' Answering No sets oculto to "0", and answering Yes asks for text input, so every answer
        ' leaves oculto set.
        Select Case MsgBox("Desea ingresar a la web empresarial?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp)
            Case MsgBoxResult.Yes
                Dim web As String
                web = InputBox("Ingrese la direccion web.", "Facturación")
                ' Only this exact entered value sets oculto to "1", and any other text, including
                ' an empty or cancelled input, sets it to "0".
                If web = "321" Then
                    oculto = "1"
                Else
                    oculto = "0"
                End If
            Case MsgBoxResult.No
                oculto = "0"
        End Select

    End Sub
End Class
