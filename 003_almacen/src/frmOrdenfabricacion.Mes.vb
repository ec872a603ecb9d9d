' Builds month-dependent accounting values for the bookkeeping grid and steers keyboard focus
' through the form. A valid date in mskFechaEgreso stores its month in byMesAfecta and warns when
' the year differs from g_intAñoProcesar. SeleccionarMes then uses that month, the grid row in
' lngRow and the account nature in strNaturalezaCuenta to do four things: pick the month's debit
' or credit column name (strCampo), pick the balance column name (strCampo1), add the month's
' stored debit or credit to dCantSub, and compute the new balance in dblSaldo. Pressing Enter in
' txtIdentificacionTercero either sends focus to btnSeleccionar or advances to the next tab.
Imports almacen.pg
Imports CrystalDecisions.Shared
Imports FirebirdSql.Data.FirebirdClient

Partial Public Class frmOrdenfabricacion
    Inherits System.Windows.Forms.Form

#Region "Definicion de columnas"

#End Region
    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads only form-level state and leaves its
    ''' results in dCantSub, strCampo, strCampo1 and dblSaldo. The caller must therefore set
    ''' byMesAfecta, lngRow, strNaturalezaCuenta and the matching dDebN, dCreN and dSalN values
    ''' first, and read the outputs afterwards. All twelve cases share one shape and differ only in
    ''' the month suffix of the fields they read and the names they build, so a change to one case
    ''' has to be copied to the other eleven.
    ''' </summary>
    Private Sub SeleccionarMes()
        ' Every cell read below comes from row lngRow of dgvContabilidad. lngRow must be a valid
        ' row index, or the Rows lookup throws before any output is set.
        With Me.dgvContabilidad
            ' byMesAfecta is expected to be a month from 1 to 12. Any other value, including the 0
            ' set for an invalid date, matches no case, so every output keeps its previous value.
            Select Case byMesAfecta

                ' Month 1: the built column names end in _1, and the stored totals dDeb1, dCre1
                ' and dSal1 are the ones read.
                Case 1
                    ' The row counts as a debit only when pg.f_Val of con_debito is above zero.
                    ' dCantSub grows by the stored month total dDeb1 or dCre1, not by the row's
                    ' own amount. It is never reset here, so repeated calls keep accumulating.
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 Then
                        dCantSub = dCantSub + dDeb1
                        strCampo = "deb_1"
                    Else
                        ' The credit path is reached whenever con_debito is not above zero, even
                        ' if con_credito is also zero. In that case the credit total is still
                        ' added and the name cre_1 is still chosen.
                        dCantSub = dCantSub + dCre1
                        strCampo = "cre_1"
                    End If
                    ' The balance column name does not depend on whether the row is a debit or a
                    ' credit.
                    strCampo1 = "sal_1"
                    '---Control de saldo
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal1 + pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal1 - pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal1 - pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal1 + pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    End If
                ' Month 2 follows the month 1 rules with the _2 fields. Its first balance test
                ' reads strNaturalezaCuenta without Me., which refers to the same field.
                Case 2
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 Then
                        dCantSub = dCantSub + dDeb2
                        strCampo = "deb_2"
                    Else
                        dCantSub = dCantSub + dCre2
                        strCampo = "cre_2"
                    End If
                    strCampo1 = "sal_2"
                    '---Control de saldo
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal2 + pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal2 - pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal2 - pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal2 + pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    End If
                Case 3
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 Then
                        dCantSub = dCantSub + dDeb3
                        strCampo = "deb_3"
                    Else
                        dCantSub = dCantSub + dCre3
                        strCampo = "cre_3"
                    End If
                    strCampo1 = "sal_3"
                    '---Control de saldo
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal3 + pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal3 - pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal3 - pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal3 + pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    End If
                Case 4
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 Then
                        dCantSub = dCantSub + dDeb4
                        strCampo = "deb_4"
                    Else
                        dCantSub = dCantSub + dCre4
                        strCampo = "cre_4"
                    End If
                    strCampo1 = "sal_4"
                    '---Control de saldo
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal4 + pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal4 - pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal4 - pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal4 + pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    End If

                Case 5
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 Then
                        dCantSub = dCantSub + dDeb5
                        strCampo = "deb_5"
                    Else
                        dCantSub = dCantSub + dCre5
                        strCampo = "cre_5"
                    End If
                    strCampo1 = "sal_5"
                    '---Control de saldo
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal5 + pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal5 - pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal5 - pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal5 + pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    End If

                Case 6
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 Then
                        dCantSub = dCantSub + dDeb6
                        strCampo = "deb_6"
                    Else
                        dCantSub = dCantSub + dCre6
                        strCampo = "cre_6"
                    End If
                    strCampo1 = "sal_6"
                    '---Control de saldo
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal6 + pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal6 - pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal6 - pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal6 + pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    End If
                Case 7
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 Then
                        dCantSub = dCantSub + dDeb7
                        strCampo = "deb_7"
                    Else
                        dCantSub = dCantSub + dCre7
                        strCampo = "cre_7"
                    End If
                    strCampo1 = "sal_7"
                    '---Control de saldo
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal7 + pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal7 - pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal7 - pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal7 + pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    End If
                Case 8
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 Then
                        dCantSub = dCantSub + dDeb8
                        strCampo = "deb_8"
                    Else
                        dCantSub = dCantSub + dCre8
                        strCampo = "cre_8"
                    End If
                    strCampo1 = "sal_8"
                    '---Control de saldo
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal8 + pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal8 - pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal8 - pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal8 + pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    End If
                Case 9
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 Then
                        dCantSub = dCantSub + dDeb9
                        strCampo = "deb_9"
                    Else
                        dCantSub = dCantSub + dCre9
                        strCampo = "cre_9"
                    End If
                    strCampo1 = "sal_9"
                    '---Control de saldo
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal9 + pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal9 - pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal9 - pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal9 + pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    End If
                ' From month 10 on, the suffix has two digits, so the built names are deb_10,
                ' cre_10 and sal_10, and the totals read are dDeb10, dCre10 and dSal10.
                Case 10
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 Then
                        dCantSub = dCantSub + dDeb10
                        strCampo = "deb_10"
                    Else
                        dCantSub = dCantSub + dCre10
                        strCampo = "cre_10"
                    End If
                    strCampo1 = "sal_10"
                    '---Control de saldo
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal10 + pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal10 - pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal10 - pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal10 + pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    End If
                Case 11
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 Then
                        dCantSub = dCantSub + dDeb11
                        strCampo = "deb_11"
                    Else
                        dCantSub = dCantSub + dCre11
                        strCampo = "cre_11"
                    End If
                    strCampo1 = "sal_11"
                    '---Control de saldo
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal11 + pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal11 - pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal11 - pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal11 + pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    End If
                ' Month 12 is the last case. A byMesAfecta above 12 falls through the Select
                ' without touching any output.
                Case 12
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 Then
                        dCantSub = dCantSub + dDeb12
                        strCampo = "deb_12"
                    Else
                        dCantSub = dCantSub + dCre12
                        strCampo = "cre_12"
                    End If
                    strCampo1 = "sal_12"
                    '---Control de saldo
                    If pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal12 + pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal12 - pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal12 - pg.f_Val((.Rows(lngRow).Cells.Item("con_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value)) > 0 And Me.strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal12 + pg.f_Val((.Rows(lngRow).Cells.Item("con_credito").Value))
                    End If
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Recomputes byMesAfecta on every change to the text, so the month that SeleccionarMes uses
    ''' always follows what the box currently holds, including partial or cleared input.
    ''' </summary>
    Private Sub mskFechaEgreso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskFechaEgreso.TextChanged
        ' IsDate guards the CDate calls, which would throw on text that is not a date, such as a
        ' mask only partly filled in.
        If IsDate(Me.mskFechaEgreso.Text) Then
            ' The text is parsed, written back as dd/MM/yyyy and parsed again before the month is
            ' taken, so both parses follow the current culture's date rules. Under a day-first
            ' culture the day and month keep their places, so an entry with 03 in the month
            ' position yields 3.
            byMesAfecta = Month(CDate(Format(CDate(Me.mskFechaEgreso.Text), "dd/MM/yyyy")))
        Else
            ' 0 matches no case in SeleccionarMes, so a later call to it changes nothing until a
            ' valid date is entered again.
            byMesAfecta = 0
        End If
        If IsDate(Me.mskFechaEgreso.Text) Then
            ' A mismatch only shows a message. byMesAfecta keeps the month of the other year's
            ' date, and nothing stops the entry. Because this runs on each text change, the
            ' message reappears every time an edit leaves a valid date outside the processing year
            ' in the box.
            If Not g_intAñoProcesar = Year(CDate(Format(CDate(Me.mskFechaEgreso.Text), "dd/MM/yyyy"))) Then
                MsgBox("La fecha de la orden de egreso no corresponde al año en proceso", MsgBoxStyle.Information, g_strApp)
            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' Only the Enter key, character 13, triggers any action here; every other key is left to the
    ''' text box's normal handling.
    ''' </summary>
    Private Sub txtIdentificacionTercero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdentificacionTercero.KeyPress
        If e.KeyChar = Chr(13) Then
            ' An empty txtTercero sends focus to btnSeleccionar. Otherwise the form moves one tab
            ' to the right and puts the cursor in txtObservacion.
            If Me.txtTercero.Text = "" Then
                btnSeleccionar.Focus()
            Else
                ' The tab is switched before the focus call because Focus() has no effect on a
                ' control that is not visible. txtObservacion therefore only receives the cursor
                ' if it is shown once the tab advances.
                Me.tabEgreso.SelectedIndex = Me.tabEgreso.SelectedIndex + 1
                Me.txtObservacion.Focus()
            End If
        End If
    End Sub
End Class
