' Fills the auxiliary balance table contabilidad_aux with the movements of rows that carry no
' third party, and builds the month labels and clears the report flags for the year-selection
' form. Movimiento_Balance_Sin_Terceros makes two passes over view_con_encabezado_detalle. The
' first writes debit and credit totals into deb_1/cre_1 and hands each to Sumar_Valor_Anterior;
' the second writes deb_2/cre_2 and hands each to Sumar_Valor_Rango_Seleccionado. Both passes read
' the shared fields dblMesInicio and dblMesFinal, the month combos, the rbtno radio button
' (traditional versus NIIF codes) and g_strTipoServidor (SQL dialect), and they pass cn and g_Tran
' to every statement. Mes turns the same month fields into the sMesIni, sMesFin and sMes labels.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.DataRowVersion
Imports System.Data.Common
Imports System.Runtime.InteropServices

Partial Public Class frmSelAnoContraloria
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

    'Para Almacenar meses en variables TMP

#End Region

#Region "Metodos Generales"


    ''' <summary>
    ''' contabilidad_aux must already hold a row with tradicional = 'S' and cod_ter = '' for every
    ''' account code the aggregate queries return, because each re-read below takes Rows(0) without
    ''' checking the count. The first pass must finish before the second, since each fills its own
    ''' pair of columns and its own parent roll-up.
    ''' </summary>
    Private Sub Movimiento_Balance_Sin_Terceros()
        ''''''AQUI EMPIEZA
        Dim strq As String = ""
        Dim dtsq, dtsqq As DataSet
        Dim i As Integer
        ' Lets the form handle pending window messages, such as repainting, before the blocking
        ' queries start.
        System.Windows.Forms.Application.DoEvents()
        ' An ItemData value of 13 in either month combo selects the closing case. That case sums
        ' months 1 to 12 of the year with no cod_tmc exclusion, instead of summing only the months
        ' before the start month.
        If pg.ItemData(cboMesInicio, cboMesInicio.SelectedIndex) = 13 Or pg.ItemData(cboMesFin, cboMesFin.SelectedIndex) = 13 Then
            If g_strTipoServidor = "SQL SERVER" Then


                If rbtno.Checked Then
                    ' Traditional codes, closing case: totals per cod_cue for the whole current
                    ' year, limited to codes between '1' and '399999999999' and to rows flagged
                    ' tradicional = 'S'.
                    strq = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                    & "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) BETWEEN '1' AND '12' AND cod_cue BETWEEN '1' AND '399999999999' and tradicional = 'S' " _
                             & "GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    ' The NIIF variant groups on cod_cue_niif, applies the same code bounds to
                    ' that column and keeps only rows with niif = 'S'.
                    strq = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                        & "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) BETWEEN '1' AND '12' AND cod_cue_niif BETWEEN '1' AND '399999999999' and niif = 'S' " _
                                & "GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If

            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                If rbtno.Checked Then
                ' The Firebird dialect uses extract(... from fec_enc) in place of YEAR()/MONTH(),
                ' and this traditional query carries no tradicional = 'S' condition.
                strq = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                          & "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND extract (MONTH from fec_enc) BETWEEN '1' AND '12' AND cod_cue BETWEEN '1' AND '399999999999' " _
                                 & "GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strq = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                          & "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND extract (MONTH from fec_enc) BETWEEN '1' AND '12' AND cod_cue_niif BETWEEN '1' AND '399999999999' and niif = 'S' " _
                                 & "GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            End If
        Else
            If g_strTipoServidor = "SQL SERVER" Then

                If rbtno.Checked Then
                    ' Opening balance for a period: only months strictly before dblMesInicio,
                    ' leaving out cod_tmc 'CCA'. For example, a start of 4 sums months 1 to 3. A
                    ' start of 1 matches no month, so no rows come back and deb_1/cre_1 are left
                    ' untouched.
                    strq = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                        & "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) <'" & CStr(dblMesInicio) & "' AND cod_tmc <> 'CCA' and tradicional = 'S' " _
                                & "GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    ' The NIIF opening balance leaves out cod_tmc 'ICC' instead of 'CCA' and keeps
                    ' only niif = 'S' rows.
                    strq = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                        & "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) <'" & CStr(dblMesInicio) & "' AND cod_tmc <> 'ICC' and niif = 'S' " _
                                & "GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If

            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                If rbtno.Checked Then
                strq = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                     & "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND extract (MONTH from fec_enc) <'" & CStr(dblMesInicio) & "' AND cod_tmc <> 'CCA' " _
                        & "GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strq = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                     & "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND extract (MONTH from fec_enc) <'" & CStr(dblMesInicio) & "' AND cod_tmc <> 'ICC' and niif = 'S' " _
                        & "GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            End If
        End If

        ' Runs whichever query was built above. The result has one row per account code, with
        ' summed debito and credito.
        dtsq = SqlS.f_dsDataSet(strq, "t", cn, g_Tran)

        If dtsq.Tables(0).Rows.Count > 0 Then
            ' Maximum is the row count but Value is set to i, so the bar stops at count − 1 before
            ' it is hidden.
            pgb.Maximum = dtsq.Tables(0).Rows.Count
            pgb.Value = 0
            pgb.Visible = True
            For i = 0 To dtsq.Tables(0).Rows.Count - 1
                With dtsq.Tables(0)
                    If rbtno.Checked Then
                        Debug.Print(.Rows(i).Item("cod_cue"))

                        ' Str writes numbers with a period as the decimal sign and a leading space
                        ' when the value is not negative, so 1500.5 becomes " 1500.5" whatever the
                        ' regional settings. Here the value is written as a quoted literal. Only
                        ' rows with an empty cod_ter, the rows without a third party, are updated.
                        strq = "UPDATE contabilidad_aux SET deb_1 ='" & Str(.Rows(i).Item("debito")) & "', " &
                            "cre_1 ='" & Str(.Rows(i).Item("credito")) & "' WHERE cod_cue ='" & .Rows(i).Item("cod_cue") & "' AND " &
                            "tradicional = '" & "S" & "' and " &
                            "cod_ter =''"

                    Else
                        Debug.Print(.Rows(i).Item("cod_cue_niif"))

                        ' The NIIF update matches on cod_cue_niif but still limits itself to rows
                        ' with tradicional = 'S' and an empty cod_ter.
                        strq = "UPDATE contabilidad_aux SET deb_1 ='" & Str(.Rows(i).Item("debito")) & "', " &
                            "cre_1 ='" & Str(.Rows(i).Item("credito")) & "' WHERE cod_cue_niif ='" & .Rows(i).Item("cod_cue_niif") & "' AND " &
                            "tradicional = '" & "S" & "' and " &
                            "cod_ter =''"
                    End If
                    ' The write has to happen before the re-read below, so that the row read back
                    ' carries the freshly stored deb_1/cre_1.
                    SqlS.f_intSQL(strq, cn, g_Tran)


                    'buscamos el valor de la cuenta hijo para sumar la cuenta padre..
                    If rbtno.Checked Then
                        ' Reads the same row back to get its parent code, cod_depende, together
                        ' with the stored amounts.
                        strq = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & .Rows(i).Item("cod_cue") & "' AND " &
                             "tradicional = '" & "S" & "' and " &
                            "cod_ter =''"
                    Else
                        strq = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & .Rows(i).Item("cod_cue_niif") & "' AND " &
                               "tradicional = '" & "S" & "' and " &
                                "cod_ter =''"
                    End If
                End With

                'buscamos el valor de la cuenta hijo para sumar la cuenta padre
                dtsqq = SqlS.f_dsDataSet(strq, "t", cn, g_Tran)
                ' Only the first matching row feeds the parent. If no row matches, Rows(0) throws
                ' and the loop stops.
                With dtsqq.Tables(0)
                    If rbtno.Checked Then
                        ' The parent code and the child's stored deb_1/cre_1 go to
                        ' Sumar_Valor_Anterior, which receives the opening-balance amounts.
                        Sumar_Valor_Anterior(.Rows(0).Item("cod_depende"), .Rows(0).Item("deb_1"), .Rows(0).Item("cre_1"))
                    Else
                        Sumar_Valor_Anterior(.Rows(0).Item("cod_depende_niif"), .Rows(0).Item("deb_1"), .Rows(0).Item("cre_1"))
                    End If
                End With

                '*************************************************

                pgb.Value = i
            Next i
            ' The bar is hidden only when the query returned rows; otherwise its visibility is
            ' left as it was.
            pgb.Visible = False
        End If

        ' Second pass, with the same closing test. In the closing case it sums the whole year for
        ' codes '4' to '599999999999'; otherwise it sums the inclusive range from dblMesInicio to
        ' dblMesFinal.
        If pg.ItemData(cboMesInicio, cboMesInicio.SelectedIndex) = 13 Or pg.ItemData(cboMesFin, cboMesFin.SelectedIndex) = 13 Then

            If g_strTipoServidor = "SQL SERVER" Then
                'Balance General de Prueba ...
                If rbtno.Checked Then
                    ' Traditional codes, closing case: whole-year totals per cod_cue for codes
                    ' from '4' to '599999999999', flagged tradicional = 'S'.
                    strq = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                    & "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) BETWEEN '1'  AND '12' AND cod_cue BETWEEN '4' AND '599999999999' and tradicional = 'S' " _
                     & "GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strq = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                    & "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) BETWEEN '1'  AND '12' AND cod_cue_niif BETWEEN '4' AND '599999999999' and niif = 'S' " _
                     & "GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                If rbtno.Checked Then
                strq = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                          & "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND extract (MONTH from fec_enc) BETWEEN '1'  AND '12' AND cod_cue BETWEEN '4' AND '599999999999' " _
                                 & "GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strq = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                          & "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND extract (MONTH from fec_enc) BETWEEN '1'  AND '12' AND cod_cue_niif BETWEEN '4' AND '599999999999' and niif = 'S' " _
                                 & "GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            End If
        Else
            If g_strTipoServidor = "SQL SERVER" Then

                If rbtno.Checked Then
                    ' Period movement: with a start of 3 and an end of 5, March through May are
                    ' summed, still leaving out cod_tmc 'CCA'.
                    strq = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                        & "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) BETWEEN '" & CStr(dblMesInicio) & "' AND '" & CStr(dblMesFinal) & "' AND cod_tmc <> 'CCA' and tradicional = 'S' " _
                             & "GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    ' The NIIF period movement leaves out 'ICC' and keeps only niif = 'S' rows.
                    strq = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                        & "WHERE YEAR(fec_enc) ='" & g_intAñoActual & "' AND MONTH(fec_enc) BETWEEN '" & CStr(dblMesInicio) & "' AND '" & CStr(dblMesFinal) & "' AND cod_tmc <> 'ICC' and niif = 'S' " _
                             & "GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                If rbtno.Checked Then
                strq = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                     & "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND extract (MONTH from fec_enc) BETWEEN '" & CStr(dblMesInicio) & "' AND '" & CStr(dblMesFinal) & "' AND cod_tmc <> 'CCA' " _
                            & "GROUP BY cod_cue ORDER BY cod_cue"
                Else
                    strq = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle " _
                     & "WHERE extract (YEAR from fec_enc) ='" & g_intAñoActual & "' AND extract (MONTH from fec_enc) BETWEEN '" & CStr(dblMesInicio) & "' AND '" & CStr(dblMesFinal) & "' AND cod_tmc <> 'ICC' and niif = 'S' " _
                            & "GROUP BY cod_cue_niif ORDER BY cod_cue_niif"
                End If
            End If
        End If

        ' Replaces the first pass's result set, which is no longer needed once deb_1/cre_1 are
        ' written.
        dtsq = SqlS.f_dsDataSet(strq, "t", cn, g_Tran)
        If dtsq.Tables(0).Rows.Count > 0 Then
            pgb.Maximum = dtsq.Tables(0).Rows.Count
            pgb.Value = 0
            pgb.Visible = True

            For i = 0 To dtsq.Tables(0).Rows.Count - 1
                With dtsq.Tables(0)
                    If rbtno.Checked Then
                        ' Unlike the first pass, the amounts go in as unquoted numeric literals.
                        ' Str's period decimal keeps the statement valid, so -200.75 becomes
                        ' "-200.75".
                        strq = "UPDATE contabilidad_aux SET deb_2 =" & Str(.Rows(i).Item("debito")) & ", " &
                                 "cre_2 =" & Str(.Rows(i).Item("credito")) & " WHERE cod_cue ='" & .Rows(i).Item("cod_cue") & "' AND " &
                        "tradicional = '" & "S" & "'and " _
                        & "cod_ter =''"
                    Else
                        strq = "UPDATE contabilidad_aux SET deb_2 =" & Str(.Rows(i).Item("debito")) & ", " &
                                 "cre_2 =" & Str(.Rows(i).Item("credito")) & " WHERE cod_cue_niif ='" & .Rows(i).Item("cod_cue_niif") & "' AND " &
                        "tradicional = '" & "S" & "'and " _
                        & "cod_ter =''"
                    End If


                    ' As in the first pass, the update runs before the re-read, so deb_2/cre_2
                    ' come back already stored.
                    SqlS.f_intSQL(strq, cn, g_Tran)

                    'buscamos el valor de la cuenta hijo para sumar la cuenta padre
                    If rbtno.Checked Then
                        strq = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & .Rows(i).Item("cod_cue") & "' AND " &
                                "tradicional = '" & "S" & "' and " &
                                   "cod_ter =''"
                    Else
                        strq = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & .Rows(i).Item("cod_cue_niif") & "' AND " &
                                "tradicional = '" & "S" & "'and " _
                                   & "cod_ter =''"
                    End If
                    ' dtsqq is filled inside this With block but read only after it closes, so it
                    ' always holds the row for account i.
                    dtsqq = SqlS.f_dsDataSet(strq, "t", cn, g_Tran)
                    '*************************************************
                End With


                'buscamos el valor de la cuenta hijo para sumar la cuenta padre
                '*************************************************
                With dtsqq.Tables(0)
                    If rbtno.Checked Then
                        ' The parent code and the child's deb_2/cre_2 go to
                        ' Sumar_Valor_Rango_Seleccionado, which receives the amounts for the
                        ' selected range.
                        Sumar_Valor_Rango_Seleccionado(.Rows(0).Item("cod_depende"), .Rows(0).Item("deb_2"), .Rows(0).Item("cre_2"))
                    Else
                        Sumar_Valor_Rango_Seleccionado(.Rows(0).Item("cod_depende_niif"), .Rows(0).Item("deb_2"), .Rows(0).Item("cre_2"))
                    End If
                End With
                ' As in the first pass, the bar reaches at most count − 1.
                pgb.Value = i
            Next i
            pgb.Visible = False
        End If
        ''''''AQUI TERMINA

    End Sub

    ''' <summary>
    ''' Sets each listed report-selection flag to False, including
    ''' frmTercero.g_blnMovimientoTercero, so that no earlier report choice remains set.
    ''' </summary>
    Private Sub DescargarVar()
        mdiContabilidad.blnBalanceGeneralRes = False
        mdiContabilidad.blnBalanceCuadre = False
        mdiContabilidad.blnBalanceGComparativo = False
        mdiContabilidad.blnBalancePrueba = False
        mdiContabilidad.blnBalanceGeneralVeri = False
        mdiContabilidad.blnEstadoCajaBancos = False
        mdiContabilidad.blnEstadoPG = False
        mdiContabilidad.blnEstadoPGSComun = False
        mdiContabilidad.blnEstadoPGAcueducto = False
        mdiContabilidad.blnBalancePConsolidado = False
        mdiContabilidad.blnBalanceGeneral = False
        mdiContabilidad.blnLibDiaMayorizado = False
        mdiContabilidad.blnCGNChip = False
        mdiContabilidad.blnbalanceniif = False
        frmTercero.g_blnMovimientoTercero = False
        mdiContabilidad.blnImpBalanceGralPru = False
        mdiContabilidad.blnImpBalanceGral = False

    End Sub

    ''' <summary>
    ''' Builds the period labels from dblMesInicio and dblMesFinal; the 0 and 13 values get fixed
    ''' words rather than month names.
    ''' </summary>
    Private Sub Mes()
        ' A value of 0 is labelled "INICIAL" and never reaches MonthName, which accepts only 1 to
        ' 12.
        If dblMesInicio = 0 Then
            sMesIni = "INICIAL"
        Else
            ' The closing check for the start label reads g_bytMesInicio, not dblMesInicio,
            ' whereas the end label below checks dblMesFinal itself.
            If g_bytMesInicio = 13 Then
                sMesIni = "CIERRE"
            Else
                ' MonthName(n, True) returns the abbreviated month name in the current culture,
                ' which is then upper-cased.
                sMesIni = UCase(MonthName(dblMesInicio, True))
            End If

        End If
        If dblMesFinal = 0 Then
            sMesFin = "INICIAL"
        Else
            ' A value of 13 stands for the closing period and would be out of range for MonthName,
            ' so it is labelled "CIERRE".
            If dblMesFinal = 13 Then
                sMesFin = "CIERRE"
            Else
                sMesFin = UCase(MonthName(dblMesFinal, True))
            End If
        End If
        ' Keeps the first three characters of each label. With a start of 0 and an end of 13, sMes
        ' becomes "INI - CIE".
        sMes = Mid(sMesIni, 1, 3) & " - " & Mid(sMesFin, 1, 3)
    End Sub




#End Region

End Class
