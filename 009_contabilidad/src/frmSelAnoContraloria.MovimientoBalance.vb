' Fills two column pairs of the contabilidad_aux table with debit and credit totals from
' view_con_encabezado_detalle for the year g_intAñoActual. deb_1/cre_1 get the totals before the
' chosen months, and deb_2/cre_2 get the totals within them. Each pass builds one grouped SELECT,
' picking the SQL form from g_strTipoServidor and the account column from rbtno: cod_cue when it
' is checked, cod_cue_niif otherwise, and always cod_cue on Firebird. It then updates each account
' row and passes the row's parent code and new amounts to Sumar_Valor_Anterior or
' Sumar_Valor_Rango_Seleccionado. Every read and write runs on cn within g_Tran, so each read-back
' sees the update just made.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Web.Mail
Imports System.Math
Partial Public Class frmSelAnoContraloria
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the earlier-period pass first and the range pass second; both reuse strSql, i and the
    ''' table variables. Example with no 13 selected: with dblMesInicio 4 and dblMesFinal 6, months
    ''' 1 to 3 go to deb_1/cre_1 and months 4 to 6 go to deb_2/cre_2.
    ''' </summary>
    Private Sub Movimiento_Balance()
        Dim dtsNumeroRegistros As DataSet
        Dim dtsActualizarLlaves As DataSet
        Dim dtbNumeroRegistros As DataTable
        Dim dtbActualizarLlaves As DataTable
        Dim i As Integer
        Dim strSql As String = ""
        ' When either month combo's ItemData is 13, the first pass takes all twelve months for
        ' codes between '1' and '399999999999' with no cod_tmc filter. Otherwise it takes only
        ' months before dblMesInicio and leaves out rows whose cod_tmc is CCA.
        If ItemData(cboMesInicio, Me.cboMesInicio.SelectedIndex) = 13 Or _
        ItemData(cboMesFin, Me.cboMesFin.SelectedIndex) = 13 Then
            ' SQL Server filters with YEAR() and MONTH(), and the Firebird branch does the same
            ' with EXTRACT. The year and months are concatenated inside quotes, so the server
            ' converts them from text.
            If g_strTipoServidor = "SQL SERVER" Then
                ' With rbtno checked, rows are grouped by cod_cue and only rows with tradicional
                ' 'S' are kept. Unchecked, rows are grouped by cod_cue_niif with no tradicional
                ' filter.
                If rbtno.Checked = True Then
                    strSql = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                    "FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) =" & "'" & g_intAñoActual & "'" & _
                    " AND MONTH(fec_enc) BETWEEN " & "'1'" & " AND " & "'12'" & _
                    " AND cod_cue BETWEEN " & "'1'" & " AND " & "'399999999999'" & _
                    " and tradicional = " & "'" & "S" & "'" & _
                    " GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strSql = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                    "FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) =" & "'" & g_intAñoActual & "'" & _
                    " AND MONTH(fec_enc) BETWEEN " & "'1'" & " AND " & "'12'" & _
                    " AND cod_cue BETWEEN " & "'1'" & " AND " & "'399999999999'" & _
                    " GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSql = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                "FROM view_con_encabezado_detalle " & _
                "WHERE extract (YEAR from fec_enc) =" & "'" & g_intAñoActual & "'" & _
                " AND extract (MONTH from fec_enc) BETWEEN " & "'1'" & " AND " & "'12'" & _
                " AND cod_cue BETWEEN " & "'1'" & " AND " & "'399999999999'" & _
                " GROUP BY cod_cue ORDER BY cod_cue"
            End If
        Else
            If g_strTipoServidor = "SQL SERVER" Then
                If rbtno.Checked = True Then
                    strSql = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                    "FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) =" & "'" & g_intAñoActual & "'" & _
                    " AND MONTH(fec_enc) <" & "'" & dblMesInicio & "'" & _
                    " AND cod_tmc <> " & "'" & "CCA" & "'" & _
                    " and tradicional = " & "'" & "S" & "'" & _
                    " GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strSql = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                    "FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) =" & "'" & g_intAñoActual & "'" & _
                    " AND MONTH(fec_enc) <" & "'" & dblMesInicio & "'" & _
                    " AND cod_tmc <> " & "'" & "CCA" & "'" & _
                    " GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSql = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                "FROM view_con_encabezado_detalle " & _
                "WHERE extract (YEAR from fec_enc) =" & "'" & g_intAñoActual & "'" & _
                " AND extract (MONTH from fec_enc) <" & "'" & dblMesInicio & "'" & _
                " AND cod_tmc <> " & "'" & "CCA" & "'" & _
                 " GROUP BY cod_cue ORDER BY cod_cue"
            End If
        End If
        ' Returns one row per account, already ordered by code, read inside g_Tran so that earlier
        ' uncommitted work is visible.
        dtsNumeroRegistros = f_dsDataSet(strSql, "t", cn, g_Tran)
        dtbNumeroRegistros = dtsNumeroRegistros.Tables(0)
        ' The bar is sized and shown before the row count is checked, so with zero rows it is left
        ' visible with Maximum 0.
        pgb.Maximum = dtbNumeroRegistros.Rows.Count
        pgb.Value = 0
        pgb.Visible = True
        If dtbNumeroRegistros.Rows.Count > 0 Then
            For i = 0 To dtbNumeroRegistros.Rows.Count - 1
                ' Debug.Print writes the account code to the debugger output only in builds where
                ' DEBUG is defined.
                Debug.Print(CStr(dtbNumeroRegistros.Rows(i).Item(0)))
                ' This repeats the condition that chose the query. The result has a cod_cue column
                ' only when rbtno is checked or the server is Firebird, so the other branch must
                ' read cod_cue_niif instead.
                If rbtno.Checked = True Or g_strTipoServidor = "FIREBIRDSQL" Then
                    ' Str formats the sums with a period as the decimal separator regardless of
                    ' culture and puts a space before non-negative values, so 1500.5 becomes '
                    ' 1500.5' inside the quotes. The update overwrites deb_1 and cre_1 rather than
                    ' adding to them, and matches only rows with tradicional 'S'.
                    strSql = "UPDATE contabilidad_aux SET deb_1 =" & "'" & Str(dtbNumeroRegistros.Rows(i).Item("debito")) & "', " & _
                    "cre_1 =" & "'" & Str(dtbNumeroRegistros.Rows(i).Item("credito")) & "'" & _
                    " WHERE cod_cue =" & "'" & dtbNumeroRegistros.Rows(i).Item("cod_cue") & "'" & " and " & _
                    "tradicional = " & "'" & "S" & "'"
                Else
                    strSql = "UPDATE contabilidad_aux SET deb_1 =" & "'" & Str(dtbNumeroRegistros.Rows(i).Item("debito")) & "', " & _
                    "cre_1 =" & "'" & Str(dtbNumeroRegistros.Rows(i).Item("credito")) & "'" & _
                    " WHERE cod_cue_niif =" & "'" & dtbNumeroRegistros.Rows(i).Item("cod_cue_niif") & "'" & " and " & _
                    "tradicional = " & "'" & "S" & "'"
                End If
                f_intSQL(strSql, cn, g_Tran)
                If rbtno.Checked = True Or g_strTipoServidor = "FIREBIRDSQL" Then
                    ' The row is read back to get its parent code, which the summary query does
                    ' not return. Rows(0) requires the account to exist in contabilidad_aux; if no
                    ' row matches, the index raises an exception and the rest of the pass is
                    ' skipped.
                    strSql = "SELECT * FROM contabilidad_aux WHERE cod_cue =" & "'" & dtbNumeroRegistros.Rows(i).Item("cod_cue") & "'"
                Else
                    strSql = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif =" & "'" & dtbNumeroRegistros.Rows(i).Item("cod_cue_niif") & "'"
                End If
                dtsActualizarLlaves = f_dsDataSet(strSql, "t", cn, g_Tran)
                dtbActualizarLlaves = dtsActualizarLlaves.Tables(0)
                If rbtno.Checked = True Or g_strTipoServidor = "FIREBIRDSQL" Then
                    ' Passes the parent code and the deb_1/cre_1 values as now stored, not the
                    ' summed values from the query row.
                    Sumar_Valor_Anterior(dtbActualizarLlaves.Rows(0).Item("cod_depende"), dtbActualizarLlaves.Rows(0).Item("deb_1"), dtbActualizarLlaves.Rows(0).Item("cre_1"))
                Else
                    Sumar_Valor_Anterior(dtbActualizarLlaves.Rows(0).Item("cod_depende_niif"), dtbActualizarLlaves.Rows(0).Item("deb_1"), dtbActualizarLlaves.Rows(0).Item("cre_1"))
                End If
                dtbActualizarLlaves = Nothing
                ' The value runs from 0 to the row count minus 1, one step per account.
                pgb.Value = i
            Next
            pgb.Visible = False
        End If
        dtbNumeroRegistros = Nothing
        ' For the second pass, a 13 selection sums all twelve months for codes between '4' and
        ' '599999999999', compared on cod_cue_niif in the NIIF branch. Otherwise it sums months
        ' dblMesInicio through dblMesFinal inclusive, again leaving out CCA.
        If ItemData(cboMesInicio, Me.cboMesInicio.SelectedIndex) = 13 Or _
          ItemData(cboMesFin, Me.cboMesFin.SelectedIndex) = 13 Then
            If g_strTipoServidor = "SQL SERVER" Then
                If rbtno.Checked = True Then
                    strSql = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                    "FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) =" & "'" & g_intAñoActual & "'" & _
                    " AND MONTH(fec_enc) BETWEEN " & "'1' " & " AND " & "'12'" & _
                    " AND cod_cue BETWEEN " & "'4'" & " AND " & "'599999999999'" & _
                    " and tradicional = " & "'" & "S" & "'" & _
                    " GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strSql = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                    "FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) =" & "'" & g_intAñoActual & "'" & _
                    " AND MONTH(fec_enc) BETWEEN " & "'1' " & " AND " & "'12'" & _
                    " AND cod_cue_niif BETWEEN " & "'4'" & " AND " & "'599999999999'" & _
                    " GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSql = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                "FROM view_con_encabezado_detalle " & _
                "WHERE extract (YEAR from fec_enc) =" & "'" & g_intAñoActual & "'" & _
                " AND extract (MONTH from fec_enc) BETWEEN " & "'1' " & " AND " & "'12'" & _
                " AND cod_cue BETWEEN " & "'4'" & " AND " & "'599999999999'" & _
                " GROUP BY cod_cue ORDER BY cod_cue"
            End If
        Else
            If g_strTipoServidor = "SQL SERVER" Then
                If rbtno.Checked = True Then
                    strSql = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                    "FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) =" & "'" & g_intAñoActual & "'" & _
                    " AND MONTH(fec_enc) BETWEEN " & "'" & dblMesInicio & "'" & " AND " & "'" & dblMesFinal & "'" & _
                    " AND cod_tmc <> " & "'" & "CCA" & "'" & _
                    " and tradicional = " & "'" & "S" & "'" & _
                    " GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strSql = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                    "FROM view_con_encabezado_detalle " & _
                    "WHERE YEAR(fec_enc) =" & "'" & g_intAñoActual & "'" & _
                    " AND MONTH(fec_enc) BETWEEN " & "'" & dblMesInicio & "'" & " AND " & "'" & dblMesFinal & "'" & _
                    " AND cod_tmc <> " & "'" & "CCA" & "'" & _
                    " GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSql = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                "FROM view_con_encabezado_detalle " & _
                "WHERE extract (YEAR from fec_enc) =" & "'" & g_intAñoActual & "'" & _
                " AND extract (MONTH from fec_enc) BETWEEN " & "'" & dblMesInicio & "'" & " AND " & "'" & dblMesFinal & "'" & _
                " AND cod_tmc <> " & "'" & "CCA" & "'" & _
                 " GROUP BY cod_cue ORDER BY cod_cue"
            End If
        End If
        ' Unlike the first pass, the bar here is sized and shown only when at least one row came
        ' back.
        dtsNumeroRegistros = f_dsDataSet(strSql, "t", cn, g_Tran)
        dtbNumeroRegistros = dtsNumeroRegistros.Tables(0)
        If dtbNumeroRegistros.Rows.Count > 0 Then
            pgb.Maximum = dtbNumeroRegistros.Rows.Count
            pgb.Value = 0
            pgb.Visible = True
            For i = 0 To dtbNumeroRegistros.Rows.Count - 1
                If rbtno.Checked = True Or g_strTipoServidor = "FIREBIRDSQL" Then
                    ' Writes deb_2/cre_2 and then reads the row back with the same tradicional 'S'
                    ' filter, so the parent code comes from the row that was just updated.
                    strSql = "UPDATE contabilidad_aux SET deb_2 =" & "'" & Str(dtbNumeroRegistros.Rows(i).Item("debito")) & "', " & _
                    "cre_2 =" & "'" & Str(dtbNumeroRegistros.Rows(i).Item("credito")) & "'" & _
                    " WHERE cod_cue =" & "'" & dtbNumeroRegistros.Rows(i).Item("cod_cue") & "'" & " and " & _
                    "tradicional = " & "'" & "S" & "'"
                    f_intSQL(strSql, cn, g_Tran)
                    strSql = "SELECT * FROM contabilidad_aux WHERE cod_cue =" & "'" & dtbNumeroRegistros.Rows(i).Item("cod_cue") & "'" & "and " & _
                    "tradicional = " & "'" & "S" & "'"
                Else
                    strSql = "UPDATE contabilidad_aux SET deb_2 =" & "'" & Str(dtbNumeroRegistros.Rows(i).Item("debito")) & "', " & _
                    "cre_2 =" & "'" & Str(dtbNumeroRegistros.Rows(i).Item("credito")) & "'" & _
                    " WHERE cod_cue_niif =" & "'" & dtbNumeroRegistros.Rows(i).Item("cod_cue_niif") & "'" & "and " & _
                    "tradicional = " & "'" & "S" & "'"
                    f_intSQL(strSql, cn, g_Tran)
                    strSql = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif =" & "'" & dtbNumeroRegistros.Rows(i).Item("cod_cue_niif") & "' and " & _
                    "tradicional = " & "'" & "S" & "'"
                End If
                ' As in the first pass, Rows(0) below needs a matching contabilidad_aux row, or
                ' the index raises an exception.
                dtsActualizarLlaves = f_dsDataSet(strSql, "t", cn, g_Tran)
                dtbActualizarLlaves = dtsActualizarLlaves.Tables(0)

                If rbtno.Checked = True Or g_strTipoServidor = "FIREBIRDSQL" Then
                    ' The range totals go to Sumar_Valor_Rango_Seleccionado, which plays the role
                    ' of Sumar_Valor_Anterior for deb_2/cre_2, using cod_depende or
                    ' cod_depende_niif in the same way.
                    Sumar_Valor_Rango_Seleccionado(dtbActualizarLlaves.Rows(0).Item("cod_depende"), dtbActualizarLlaves.Rows(0).Item("deb_2"), dtbActualizarLlaves.Rows(0).Item("cre_2"))
                Else
                    Sumar_Valor_Rango_Seleccionado(dtbActualizarLlaves.Rows(0).Item("cod_depende_niif"), dtbActualizarLlaves.Rows(0).Item("deb_2"), dtbActualizarLlaves.Rows(0).Item("cre_2"))
                End If
                dtbActualizarLlaves = Nothing
                pgb.Value = i
            Next
            ' The bar is hidden only after the loop ends, so an exception inside the loop leaves
            ' it visible.
            pgb.Visible = False
        End If
        dtbNumeroRegistros = Nothing
    End Sub

End Class
