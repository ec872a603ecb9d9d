' Fills the deb_1/cre_1 and deb_2/cre_2 columns of contabilidad_aux with debit and credit totals
' taken from view_con_encabezado_detalle, for the year in g_intAñoActual and the month range in
' dblMesInicio/dblMesFinal. f_blnDatosCorrectos gates a run by checking the year and month inputs
' on the form. Saldos_Cero clears the four amount columns. Movimiento_Balance_Con_Terceros writes
' grouped totals per account and third party. The two Sumar methods add a given amount to an
' account's own row and then to each row up its cod_depende chain. Every statement goes through
' the shared connection cn inside the shared transaction g_Tran, and rbtno chooses throughout
' between the cod_cue/cod_depende columns and their _niif counterparts.
Partial Public Class frmSelAnoContraloria
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after every check passes, in this order; the first failing check shows a
    ''' message titled with g_strApp, moves focus to the offending control and exits with the
    ''' initial False, so later checks never run.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        f_blnDatosCorrectos = False

        '*** Validar que la fecha incial no sea mayor que la fecha final o viceversa
        If CStr(Me.txtAnno.Text) = "" Then
            MsgBox("Digite el año.", _
                   MsgBoxStyle.Information, _
                   g_strApp)
            Me.txtAnno.Focus()
            Exit Function
        End If

        ' The typed year is compared with the year of the local clock; a year equal to the current
        ' one passes.
        If pg.f_Val(Me.txtAnno.Text) > Year(Now) Then
            MsgBox("El año no puede ser mayor al actual.", _
                   MsgBoxStyle.Information, _
                   g_strApp)
            Me.txtAnno.Focus()
            Exit Function
        End If

        ' Both month checks look at the combo text, so a combo showing no text counts as
        ' unselected.
        If Me.cboMesInicio.Text = "" Then
            MsgBox("Seleccione el mes inicial.", _
                   MsgBoxStyle.Information, _
                   g_strApp)
            Me.cboMesInicio.Focus()
            Exit Function
        End If

        If Me.cboMesFin.Text = "" Then
            MsgBox("Seleccione el mes final.", _
                   MsgBoxStyle.Information, _
                   g_strApp)
            Me.cboMesFin.Focus()
            Exit Function
        End If

        ' Months are ordered by the ItemData of the selected items, not by their text; a start
        ' with item data 5 and an end with 3 is rejected, while equal values pass, so a single
        ' month is allowed.
        If Val(pg.ItemData(Me.cboMesInicio, Me.cboMesInicio.SelectedIndex)) > Val(pg.ItemData(Me.cboMesFin, Me.cboMesFin.SelectedIndex)) Then
            MsgBox("El mes inicial no puede ser mayor que el mes final..",
                   MsgBoxStyle.Information, _
                   g_strApp)
            Me.cboMesInicio.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True

    End Function

    ''' <summary>
    ''' Zeroes both amount pairs on every row of contabilidad_aux inside g_Tran; rows that the later
    ''' grouped updates do not match keep these zeros, and the Sumar methods add onto whatever value
    ''' is stored.
    ''' </summary>
    Private Sub Saldos_Cero()
        Dim strSQL As String

        strSQL = "UPDATE contabilidad_aux SET deb_1 = 0, deb_2 = 0, cre_1 = 0, cre_2 =0"

        ' Runs as part of g_Tran, so the clearing is committed or rolled back together with the
        ' updates that follow it.
        SqlS.f_intSQL(strSQL, cn, g_Tran)

    End Sub

    ''' <summary>
    ''' Runs two grouped queries and copies their totals into contabilidad_aux row by row: the first
    ''' pass sets deb_1/cre_1 and the second sets deb_2/cre_2, with each update matching one
    ''' account-and-third-party row. The SQL text depends on three things: whether either month
    ''' combo carries item data 13, the server type in g_strTipoServidor, and rbtno for traditional
    ''' versus NIIF account columns.
    ''' </summary>
    Private Sub Movimiento_Balance_Con_Terceros()
        Dim strSQL As String = ""
        Dim ds As DataSet
        Dim i As Integer

        ' Lets the form repaint before the queries start.
        Application.DoEvents()

        ' When either combo is at item data 13, the first pass ignores dblMesInicio and takes all
        ' twelve months of the year, but only accounts between '1' and '399999999999', with no
        ' cod_tmc filter.
        If pg.ItemData(Me.cboMesInicio, Me.cboMesInicio.SelectedIndex) = 13 Or pg.ItemData(Me.cboMesFin, Me.cboMesFin.SelectedIndex) = 13 Then

            ' The SQL Server variants use YEAR/MONTH and filter on the tradicional or niif flag;
            ' the Firebird variants below use EXTRACT and have no flag condition.
            If g_strTipoServidor = "SQL SERVER" Then

                If rbtno.Checked = True Then

                    strSQL = "SELECT cod_cue, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " &
                             "FROM view_con_encabezado_detalle " &
                             "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' " &
                                    "AND MONTH(fec_enc) BETWEEN '1' AND '12' " &
                                    "AND cod_cue BETWEEN '1' AND '399999999999' " &
                                    "and tradicional = 'S' " &
                             "GROUP BY cod_cue, cod_ter " &
                             "ORDER BY cod_cue"

                Else
                    ' The NIIF variant groups on cod_cue_niif, so the loop below reads the key
                    ' from the cod_cue_niif column instead of cod_cue.
                    strSQL = "SELECT cod_cue_niif, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " &
                             "FROM view_con_encabezado_detalle " &
                             "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' " &
                                    "AND MONTH(fec_enc) BETWEEN '1' AND '12' " &
                                    "AND cod_cue_niif BETWEEN '1' AND '399999999999' " &
                                    "and niif = 'S' " &
                             "GROUP BY cod_cue_niif, cod_ter " &
                             "ORDER BY cod_cue_niif"

                End If

            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then

                If rbtno.Checked = True Then
                    strSQL = "SELECT cod_cue, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " &
                             "FROM view_con_encabezado_detalle " &
                             "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' " &
                                    "AND extract (MONTH from fec_enc) BETWEEN '1' AND '12' " &
                                    "AND cod_cue BETWEEN '1' AND '399999999999' " &
                             "GROUP BY cod_cue, cod_ter " &
                             "ORDER BY cod_cue"
                Else
                    strSQL = "SELECT cod_cue_niif, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " &
                             "FROM view_con_encabezado_detalle " &
                             "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' " &
                                    "AND extract (MONTH from fec_enc) BETWEEN '1' AND '12' " &
                                    "AND cod_cue_niif BETWEEN '1' AND '399999999999' " &
                             "GROUP BY cod_cue_niif, cod_ter " &
                             "ORDER BY cod_cue_niif"
                End If

            End If

        Else

            ' Otherwise the first pass sums every month before dblMesInicio over all accounts,
            ' leaving out rows whose cod_tmc is 'CCA'; with dblMesInicio 4 that covers January
            ' through March.
            If g_strTipoServidor = "SQL SERVER" Then

                If rbtno.Checked = True Then

                    strSQL = "SELECT cod_cue, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                             "FROM view_con_encabezado_detalle " & _
                             "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' " & _
                                    "AND MONTH(fec_enc) <'" & dblMesInicio & "' " & _
                                    "AND cod_tmc <> 'CCA' " & _
                                    "and tradicional = 'S' " & _
                             "GROUP BY cod_cue, cod_ter " & _
                             "ORDER BY cod_cue"
                Else

                    strSQL = "SELECT cod_cue_niif, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                             "FROM view_con_encabezado_detalle " & _
                             "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' " & _
                                    "AND MONTH(fec_enc) <'" & dblMesInicio & "' " & _
                                    "AND cod_tmc <> 'CCA' " & _
                                    "and niif = 'S' " & _
                             "GROUP BY cod_cue_niif, cod_ter " & _
                             "ORDER BY cod_cue_niif"

                End If

            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then

                If rbtno.Checked = True Then
                    strSQL = "SELECT cod_cue, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                             "FROM view_con_encabezado_detalle " & _
                             "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' " & _
                                    "AND extract (MONTH from fec_enc) <'" & dblMesInicio & "' " & _
                                    "AND cod_tmc <> 'CCA' " & _
                             "GROUP BY cod_cue, cod_ter " & _
                             "ORDER BY cod_cue"
                Else
                    strSQL = "SELECT cod_cue_niif, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                             "FROM view_con_encabezado_detalle " & _
                             "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' " & _
                                    "AND extract (MONTH from fec_enc) <'" & dblMesInicio & "' " & _
                                    "AND cod_tmc <> 'CCA' " & _
                             "GROUP BY cod_cue_niif, cod_ter " & _
                             "ORDER BY cod_cue_niif"
                End If

            End If

        End If

        ' Any g_strTipoServidor other than "SQL SERVER" or "FIREBIRDSQL" leaves strSQL empty here.
        ds = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)

        ' Tables(0) holds the grouped result; with no rows nothing is updated and the progress bar
        ' stays hidden.
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                Me.pgb.Maximum = .Rows.Count
                Me.pgb.Value = 0
                Me.pgb.Visible = True
                For i = 0 To .Rows.Count - 1
                    If rbtno.Checked = True Then
                        ' Totals are written with Str, which always uses a period as the decimal
                        ' separator, and the keys have single quotes doubled so they can sit
                        ' inside a quoted SQL literal.
                        strSQL = "UPDATE contabilidad_aux SET deb_1 ='" & Str(.Rows(i)("debito")) & "'," & _
                                                             " cre_1 ='" & Str(.Rows(i)("credito")) & "'" & _
                                 " WHERE cod_cue ='" & Replace(.Rows(i)("cod_cue").ToString(), "'", "''") & "' AND " & _
                                       "cod_ter ='" & Replace(.Rows(i)("cod_ter").ToString(), "'", "''") & "' and " & _
                                       "tradicional = '" & "S" & "' "

                    Else

                        ' NIIF rows are matched on cod_cue_niif and cod_ter, together with the
                        ' tradicional = 'S' condition.
                        strSQL = "UPDATE contabilidad_aux SET deb_1 ='" & Str(.Rows(i)("debito")) & "'," & _
                                                             " cre_1 ='" & Str(.Rows(i)("credito")) & "'" & _
                                 " WHERE cod_cue_niif ='" & Replace(.Rows(i)("cod_cue_niif").ToString(), "'", "''") & "' AND " & _
                                       "cod_ter ='" & Replace(.Rows(i)("cod_ter").ToString(), "'", "''") & "' and " & _
                                       "tradicional = '" & "S" & "' "
                    End If
                    ' Each row is a separate statement in g_Tran; a key with no matching row in
                    ' contabilidad_aux changes nothing.
                    SqlS.f_intSQL(strSQL, cn, g_Tran)

                    ' The progress bar advances once per grouped row.
                    Me.pgb.Value = i
                Next
                Me.pgb.Visible = False
            End If
        End With


        ' In the second pass, item data 13 on either combo takes the whole year for accounts
        ' between '4' and '599999999999'.
        If pg.ItemData(Me.cboMesInicio, Me.cboMesInicio.SelectedIndex) = 13 Or pg.ItemData(Me.cboMesFin, Me.cboMesFin.SelectedIndex) = 13 Then

            If g_strTipoServidor = "SQL SERVER" Then

                If rbtno.Checked = True Then

                    strSQL = "SELECT cod_cue, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " &
                             "FROM view_con_encabezado_detalle " &
                             "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' " &
                                    "AND MONTH(fec_enc) BETWEEN '1'  AND '12' " &
                                    "AND cod_cue BETWEEN '4' AND '599999999999' " &
                                    "and tradicional = 'S' " &
                             "GROUP BY cod_cue, cod_ter " &
                             "ORDER BY cod_cue"

                Else

                    strSQL = "SELECT cod_cue_niif, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " &
                             "FROM view_con_encabezado_detalle " &
                             "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' " &
                                    "AND MONTH(fec_enc) BETWEEN '1'  AND '12' " &
                                    "AND cod_cue_niif BETWEEN '4' AND '599999999999' " &
                                    "and niif = 'S' " &
                             "GROUP BY cod_cue_niif, cod_ter " &
                             "ORDER BY cod_cue_niif"

                End If

            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then

                If rbtno.Checked = True Then
                    strSQL = "SELECT cod_cue, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " &
                             "FROM view_con_encabezado_detalle " &
                             "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' " &
                                    "AND extract (MONTH from fec_enc) BETWEEN '1'  AND '12' " &
                                    "AND cod_cue BETWEEN '4' AND '599999999999' " &
                             "GROUP BY cod_cue, cod_ter " &
                             "ORDER BY cod_cue"
                Else
                    strSQL = "SELECT cod_cue_niif, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " &
                             "FROM view_con_encabezado_detalle " &
                             "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' " &
                                    "AND extract (MONTH from fec_enc) BETWEEN '1'  AND '12' " &
                                    "AND cod_cue_niif BETWEEN '4' AND '599999999999' " &
                             "GROUP BY cod_cue_niif, cod_ter " &
                             "ORDER BY cod_cue_niif"
                End If

            End If
        Else

            ' Otherwise the second pass sums months from dblMesInicio to dblMesFinal inclusive,
            ' again without cod_tmc 'CCA'; with 4 and 6 that is April to June, starting right
            ' after the months the first pass covered.
            If g_strTipoServidor = "SQL SERVER" Then

                If rbtno.Checked = True Then

                    strSQL = "SELECT cod_cue, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                             "FROM view_con_encabezado_detalle " & _
                             "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' " & _
                                    "AND MONTH(fec_enc) BETWEEN '" & dblMesInicio & "' AND '" & dblMesFinal & "' " & _
                                    "AND cod_tmc <> 'CCA' " & _
                                    "and tradicional = 'S' " & _
                             "GROUP BY cod_cue, cod_ter " & _
                             "ORDER BY cod_cue"

                Else

                    strSQL = "SELECT cod_cue_niif, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                             "FROM view_con_encabezado_detalle " & _
                             "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' " & _
                                    "AND MONTH(fec_enc) BETWEEN '" & dblMesInicio & "' AND '" & dblMesFinal & "' " & _
                                    "AND cod_tmc <> 'CCA' " & _
                                    "and niif = 'S' " & _
                             "GROUP BY cod_cue_niif, cod_ter " & _
                             "ORDER BY cod_cue_niif"

                End If


            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then

                If rbtno.Checked = True Then
                    strSQL = "SELECT cod_cue, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                             "FROM view_con_encabezado_detalle " & _
                             "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' " & _
                                    "AND extract (MONTH from fec_enc) BETWEEN '" & dblMesInicio & "' AND '" & dblMesFinal & "' " & _
                                    "AND cod_tmc <> 'CCA' " & _
                             "GROUP BY cod_cue, cod_ter " & _
                             "ORDER BY cod_cue"
                Else
                    strSQL = "SELECT cod_cue_niif, cod_ter, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                             "FROM view_con_encabezado_detalle " & _
                             "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' " & _
                                    "AND extract (MONTH from fec_enc) BETWEEN '" & dblMesInicio & "' AND '" & dblMesFinal & "' " & _
                                    "AND cod_tmc <> 'CCA' " & _
                             "GROUP BY cod_cue_niif, cod_ter " & _
                             "ORDER BY cod_cue_niif"
                End If

            End If

        End If

        ' ds is reassigned to the second result; the first pass's data is no longer used after its
        ' loop.
        ds = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)

        With ds.Tables(0)
            If .Rows.Count > 0 Then
                Me.pgb.Maximum = .Rows.Count
                Me.pgb.Value = 0
                Me.pgb.Visible = True
                For i = 0 To .Rows.Count - 1
                    If rbtno.Checked = True Then
                        ' This is the same per-row update as the first pass, but into deb_2/cre_2,
                        ' so both pairs end up side by side on the same account-and-third-party
                        ' row.
                        strSQL = "UPDATE contabilidad_aux SET deb_2 ='" & Str(.Rows(i)("debito")) & "'," & _
                                                             " cre_2 ='" & Str(.Rows(i)("credito")) & "'" & _
                                 " WHERE cod_cue ='" & Replace(.Rows(i)("cod_cue").ToString(), "'", "''") & "' AND " & _
                                       "cod_ter ='" & Replace(.Rows(i)("cod_ter").ToString(), "'", "''") & "' and " & _
                                       "tradicional = '" & "S" & "' "
                    Else

                        strSQL = "UPDATE contabilidad_aux SET deb_2 ='" & Str(.Rows(i)("debito")) & "'," & _
                                                             " cre_2 ='" & Str(.Rows(i)("credito")) & "'" & _
                                 " WHERE cod_cue_niif ='" & Replace(.Rows(i)("cod_cue_niif").ToString(), "'", "''") & "' AND " & _
                                       "cod_ter ='" & Replace(.Rows(i)("cod_ter").ToString(), "'", "''") & "' and " & _
                                       "tradicional = '" & "S" & "' "

                    End If
                    SqlS.f_intSQL(strSQL, cn, g_Tran)
                    ' The same progress handling as the first loop, reset to 0 above for this
                    ' pass.
                    Me.pgb.Value = i

                Next
                Me.pgb.Visible = False
            End If

        End With

    End Sub


    ''' <summary>
    ''' Adds strDeb_1 and strCre_1 into deb_1/cre_1 of the row with empty cod_ter for
    ''' strCod_Depende, then into each ancestor reached through cod_depende (cod_depende_niif when
    ''' rbtno is off). Nothing changes when no row with tradicional 'S' exists for strCod_Depende.
    ''' </summary>
    Private Sub Sumar_Valor_Anterior(ByVal strCod_Depende As String, _
                             ByVal strDeb_1 As String, _
                             ByVal strCre_1 As String)

        Dim ds As DataSet
        Dim ds1 As DataSet
        Dim strSQL As String
        Dim strAux As String

        If rbtno.Checked = True Then

            ' This lookup only serves to test that the account exists and to read its parent code
            ' from the first row returned.
            strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & Replace(strCod_Depende, "'", "''") & "' and tradicional = 'S' "

        Else
            strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & Replace(strCod_Depende, "'", "''") & "' and tradicional = 'S' "

        End If

        ds = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)

        Application.DoEvents()

        With ds.Tables(0)

            If .Rows.Count > 0 Then

                If rbtno.Checked = True Then

                    ' The amount is added to the stored value rather than assigned, so repeated
                    ' calls on the same account accumulate; calls with 100 and then 50 raise deb_1
                    ' by 150.
                    strSQL = "UPDATE contabilidad_aux SET deb_1 = deb_1 + " & Str(strDeb_1) & "," & _
                                               " cre_1 = cre_1 + " & Str(strCre_1) & _
                              " WHERE cod_cue ='" & Replace(strCod_Depende, "'", "''") & "' AND " & _
                                    "tradicional = 'S' and " & _
                                    "cod_ter =''"
                    SqlS.f_intSQL(strSQL, cn, g_Tran)

                    strAux = .Rows(0)("cod_depende")

                    ' The walk ends only when a parent code of "-" is read, and each step reads
                    ' the ancestor's own row to get its next parent. If strCod_Depende points to B
                    ' and B's row holds "-", the amounts land on strCod_Depende and B, and the
                    ' loop body runs once.
                    Do While strAux <> "-"

                        strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & Replace(strAux, "'", "''") & "' AND tradicional = 'S' and " & _
                                       "cod_ter =''"
                        ' ds1 is refreshed at each step before its Rows(0) is read at the bottom
                        ' of the loop.
                        ds1 = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)

                        strSQL = "UPDATE contabilidad_aux SET deb_1 = deb_1 + " & Str(strDeb_1) & "," & _
                                                   " cre_1 = cre_1 + " & Str(strCre_1) & _
                                  " WHERE cod_cue ='" & Replace(strAux, "'", "''") & "' AND tradicional = 'S' and " & _
                                        "cod_ter =''"
                        SqlS.f_intSQL(strSQL, cn, g_Tran)

                        strAux = ds1.Tables(0).Rows(0)("cod_depende")
                    Loop

                Else

                    ' The NIIF branch mirrors the traditional one on cod_cue_niif and
                    ' cod_depende_niif, with rows still filtered by tradicional = 'S'.
                    strSQL = "UPDATE contabilidad_aux SET deb_1 = deb_1 + " & Str(strDeb_1) & "," & _
                                              " cre_1 = cre_1 + " & Str(strCre_1) & _
                             " WHERE cod_cue_niif ='" & Replace(strCod_Depende, "'", "''") & "' AND " & _
                             "tradicional = 'S' and " & _
                             "cod_ter =''"
                    SqlS.f_intSQL(strSQL, cn, g_Tran)

                    strAux = .Rows(0)("cod_depende_niif")

                    Do While strAux <> "-"

                        strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & Replace(strAux, "'", "''") & "' AND tradicional = 'S' and " & _
                        "cod_ter =''"
                        ds1 = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)

                        strSQL = "UPDATE contabilidad_aux SET deb_1 = deb_1 + " & Str(strDeb_1) & "," & _
                                                  " cre_1 = cre_1 + " & Str(strCre_1) & _
                                 " WHERE cod_cue_niif ='" & Replace(strAux, "'", "''") & "' AND tradicional = 'S' and " & _
                                       "cod_ter =''"
                        SqlS.f_intSQL(strSQL, cn, g_Tran)

                        strAux = ds1.Tables(0).Rows(0)("cod_depende_niif")
                    Loop
                End If

            End If

        End With


    End Sub


    ''' <summary>
    ''' Performs the same upward roll-up as Sumar_Valor_Anterior, but into deb_2/cre_2. Here the
    ''' first lookup already requires an empty cod_ter, so the parent code comes from the
    ''' account-level row itself.
    ''' </summary>
    Private Sub Sumar_Valor_Rango_Seleccionado(ByVal strCod_depende As String, _
                                        ByVal strDeb_2 As String, _
                                        ByVal strCre_2 As String)
        Dim ds As DataSet
        Dim strSQL As String
        Dim strAux As String
        Dim ds1 As DataSet


        If rbtno.Checked = True Then

            strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & Replace(strCod_depende, "'", "''") & "' AND tradicional = 'S " & "' and " & _
             "cod_ter =''"
        Else

            strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & Replace(strCod_depende, "'", "''") & "' AND tradicional = 'S' and " & _
             "cod_ter =''"
        End If
        ds = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)

        ' Lets the form repaint between lookups.
        Application.DoEvents()

        ' Without an account-level row for strCod_depende, nothing is added anywhere, not even to
        ' its ancestors.
        If ds.Tables(0).Rows.Count > 0 Then

            'Sumar valor de pyg al depende
            If rbtno.Checked = True Then
                strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + " & Str(strDeb_2) & "," & _
                                                 " cre_2 = cre_2 + " & Str(strCre_2) & _
                         " WHERE cod_cue ='" & Replace(strCod_depende, "'", "''") & "' AND tradicional = 'S' and " & _
                         "cod_ter =''"
            Else
                strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + " & Str(strDeb_2) & "," & _
                                                  " cre_2 = cre_2 + " & Str(strCre_2) & _
                         " WHERE cod_cue_niif ='" & Replace(strCod_depende, "'", "''") & "' AND tradicional = 'S' and " & _
                         "cod_ter =''"
            End If

            ' The starting account gets the amounts before the climb, so it is counted exactly
            ' once, separately from its ancestors.
            SqlS.f_intSQL(strSQL, cn, g_Tran)

            'Buscar el depende del cod_cue para sumarle el valor
            If rbtno.Checked = True Then
                strAux = ds.Tables(0).Rows(0)("cod_depende")
            Else
                strAux = ds.Tables(0).Rows(0)("cod_depende_niif")
            End If

            ' Each iteration adds to the current ancestor and then reads that ancestor's parent; a
            ' root whose parent column holds "-" stops the climb after its own update.
            Do While strAux <> "-"
                If rbtno.Checked = True Then
                    strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & Replace(strAux, "'", "''") & "' and tradicional = 'S " & "' "
                Else
                    strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & Replace(strAux, "'", "''") & "' and tradicional = '" & "S" & "' "
                End If

                ' The ancestor lookup has no cod_ter condition; only the parent column of its
                ' first row is used.
                ds1 = SqlS.f_dsDataSet(strSQL, "t", cn, g_Tran)

                If rbtno.Checked = True Then

                    strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + " & Str(strDeb_2) & "," & _
                                               " cre_2 = cre_2 + " & Str(strCre_2) & _
                             " WHERE cod_cue ='" & Replace(strAux, "'", "''") & "' AND " & _
                             "cod_ter ='' and " & _
                             "tradicional = '" & "S" & "' "
                Else

                    strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + " & Str(strDeb_2) & "," & _
                                               " cre_2 = cre_2 + " & Str(strCre_2) & _
                            " WHERE cod_cue_niif ='" & Replace(strAux, "'", "''") & "' AND " & _
                            "cod_ter ='' and " & _
                            "tradicional = '" & "S" & "' "


                End If
                ' The update itself is limited to the ancestor's row with empty cod_ter, so
                ' third-party rows of that account keep their values.
                SqlS.f_intSQL(strSQL, cn, g_Tran)

                'Buscar siguiente depende
                If rbtno.Checked = True Then
                    strAux = ds1.Tables(0).Rows(0)("cod_depende")
                Else
                    strAux = ds1.Tables(0).Rows(0)("cod_depende_niif")
                End If


            Loop

        End If

    End Sub


End Class
