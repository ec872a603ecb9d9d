' Works out, for one row of the accounting grid, which monthly debit, credit and balance columns a
' posting touches and what the new balance is. It also tracks the affected month from the order
' date as the user types it. mskFechaEgreso_TextChanged sets byMesAfecta to the month of the
' entered date, or to 0 when the text is not a date, and SeleccionarMes branches on that value.
' SeleccionarMes also reads lngRow, strNaturalezaCuenta and per-month fields such as dDeb1, dCre1
' and dSal1 from form state, so these must be set before it is called. It leaves its results in
' strCampo, strCampo1, dblSaldo and dCantSub for the caller to use. The Enter key in the
' identification box moves the user on to the selection button or to the observation field.
Partial Public Class frmOrdenEgreso
    Inherits System.Windows.Forms.Form


    'Selecciono el mes que se afecta
    Private Sub SeleccionarMes()
        ' lngRow picks the single grid row read by every case. It must be a valid index into
        ' dgvContabilidad.Rows, and because this method has no error handling, an out-of-range
        ' value raises the error to the caller.
        With dgvContabilidad
            ' The twelve cases differ only in the month suffix of the fields and variables. A
            ' change to the rules must be made in every case, or some months will post differently
            ' from others.
            Select Case byMesAfecta
                ' Each case fills four outputs: strCampo and strCampo1 name the columns for the
                ' month, dblSaldo holds the new balance and dCantSub grows. dCantSub is only added
                ' to here and never reset, so calling this once per row keeps a running sum across
                ' rows.
                Case 1
                    ' A row whose debit is above zero goes to the debit column. Every other row
                    ' goes to the credit column, including a row where both debit and credit are
                    ' zero.
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        ' The amount added is the stored month total dDeb1, not the row's own
                        ' debit. For example, with dCantSub = 0, dDeb1 = 1200 and a row debit of
                        ' 200, dCantSub becomes 1200.
                        dCantSub += dDeb1
                        strCampo = "deb_1"
                    Else
                        ' The additions pile up across calls. With dCantSub = 1200 from an earlier
                        ' debit row and dCre1 = 300, a credit row leaves dCantSub at 1500.
                        dCantSub += dCre1
                        strCampo = "cre_1"
                    End If
                    ' strCampo1 is set before the balance is worked out, so it names sal_1 even on
                    ' the paths where dblSaldo is left unchanged.
                    strCampo1 = "sal_1"
                    ' The balance follows the account nature. For a "D" account a debit adds and a
                    ' credit subtracts; for a "C" account it is the reverse. For example, with
                    ' dSal1 = 500 and a row of 200, a "D" account gives 700 on debit and 300 on
                    ' credit, and a "C" account gives 300 on debit and 700 on credit.
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal1 + pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                    Else
                        ' This branch is reached only when the debit is not above zero. So when a
                        ' row has both debit and credit above zero, only the debit counts toward
                        ' the balance.
                        If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                            ' Nothing limits the result, so the balance may go negative. For
                            ' example, dSal1 = 100 and a credit of 250 give dblSaldo = -150.
                            dblSaldo = dSal1 - pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                        Else
                            If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                dblSaldo = dSal1 - pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                            Else
                                ' If neither amount is above zero, or the nature is neither "D"
                                ' nor "C", dblSaldo is not assigned and keeps its previous value,
                                ' while strCampo and strCampo1 still point at this month.
                                If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                    dblSaldo = dSal1 + pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                                End If
                            End If
                        End If
                    End If
                ' Month 2 follows the case 1 rules using dDeb2, dCre2 and dSal2. For a "C" account
                ' with dSal2 = 800 and a row credit of 300, strCampo becomes cre_2, the last
                ' branch sets dblSaldo = 1100 and dCantSub grows by dCre2.
                Case 2
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dCantSub += dDeb2
                        strCampo = "deb_2"
                    Else
                        dCantSub += dCre2
                        strCampo = "cre_2"
                    End If
                    strCampo1 = "sal_2"
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal2 + pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                    Else
                        If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                            dblSaldo = dSal2 - pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                        Else
                            If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                dblSaldo = dSal2 - pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                            Else
                                If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                    dblSaldo = dSal2 + pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                                End If
                            End If
                        End If
                    End If
                Case 3
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dCantSub += dDeb3
                        strCampo = "deb_3"
                    Else
                        dCantSub += dCre3
                        strCampo = "cre_3"
                    End If
                    strCampo1 = "sal_3"
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal3 + pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                    Else
                        If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                            dblSaldo = dSal3 - pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                        Else
                            If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                dblSaldo = dSal3 - pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                            Else
                                If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                    dblSaldo = dSal3 + pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                                End If
                            End If
                        End If
                    End If
                Case 4
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dCantSub += dDeb4
                        strCampo = "deb_4"
                    Else
                        dCantSub += dCre4
                        strCampo = "cre_4"
                    End If
                    strCampo1 = "sal_4"
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal4 + pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                    Else
                        If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                            dblSaldo = dSal4 - pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                        Else
                            If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                dblSaldo = dSal4 - pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                            Else
                                If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                    dblSaldo = dSal4 + pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                                End If
                            End If
                        End If
                    End If
                ' Month 5 traced for a debit on a "C" account: with dSal5 = 400 and a row debit of
                ' 150, the third test sets dblSaldo = 250, strCampo becomes deb_5 and dCantSub
                ' grows by dDeb5.
                Case 5
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dCantSub += dDeb5
                        strCampo = "deb_5"
                    Else
                        dCantSub += dCre5
                        strCampo = "cre_5"
                    End If
                    strCampo1 = "sal_5"
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal5 + pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                    Else
                        If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                            dblSaldo = dSal5 - pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                        Else
                            If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                dblSaldo = dSal5 - pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                            Else
                                If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                    dblSaldo = dSal5 + pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                                End If
                            End If
                        End If
                    End If
                Case 6
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dCantSub += dDeb6
                        strCampo = "deb_6"
                    Else
                        dCantSub += dCre6
                        strCampo = "cre_6"
                    End If
                    strCampo1 = "sal_6"
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal6 + pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                    Else
                        If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                            dblSaldo = dSal6 - pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                        Else
                            If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                dblSaldo = dSal6 - pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                            Else
                                If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                    dblSaldo = dSal6 + pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                                End If
                            End If
                        End If
                    End If
                Case 7
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dCantSub += dDeb7
                        strCampo = "deb_7"
                    Else
                        dCantSub += dCre7
                        strCampo = "cre_7"
                    End If
                    strCampo1 = "sal_7"
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal7 + pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                    Else
                        If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                            dblSaldo = dSal7 - pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                        Else
                            If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                dblSaldo = dSal7 - pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                            Else
                                If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                    dblSaldo = dSal7 + pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                                End If
                            End If
                        End If
                    End If
                ' Under the default binary string comparison the nature tests are case-sensitive,
                ' so a lowercase "d" or "c" matches no balance branch in this or any other month.
                Case 8
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dCantSub += dDeb8
                        strCampo = "deb_8"
                    Else
                        dCantSub += dCre8
                        strCampo = "cre_8"
                    End If
                    strCampo1 = "sal_8"
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal8 + pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                    Else
                        If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                            dblSaldo = dSal8 - pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                        Else
                            If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                dblSaldo = dSal8 - pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                            Else
                                If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                    dblSaldo = dSal8 + pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                                End If
                            End If
                        End If
                    End If
                Case 9
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dCantSub += dDeb9
                        strCampo = "deb_9"
                    Else
                        dCantSub += dCre9
                        strCampo = "cre_9"
                    End If
                    strCampo1 = "sal_9"
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal9 + pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                    Else
                        If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                            dblSaldo = dSal9 - pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                        Else
                            If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                dblSaldo = dSal9 - pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                            Else
                                If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                    dblSaldo = dSal9 + pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                                End If
                            End If
                        End If
                    End If
                Case 10
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dCantSub += dDeb10
                        strCampo = "deb_10"
                    Else
                        dCantSub += dCre10
                        strCampo = "cre_10"
                    End If
                    strCampo1 = "sal_10"
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal10 + pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                    Else
                        If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                            dblSaldo = dSal10 - pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                        Else
                            If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                dblSaldo = dSal10 - pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                            Else
                                If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                    dblSaldo = dSal10 + pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                                End If
                            End If
                        End If
                    End If
                Case 11
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dCantSub += dDeb11
                        strCampo = "deb_11"
                    Else
                        dCantSub += dCre11
                        strCampo = "cre_11"
                    End If
                    strCampo1 = "sal_11"
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal11 + pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                    Else
                        If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                            dblSaldo = dSal11 - pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                        Else
                            If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                dblSaldo = dSal11 - pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                            Else
                                If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                    dblSaldo = dSal11 + pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                                End If
                            End If
                        End If
                    End If
                ' Twelve is the last month handled. A byMesAfecta of 0, which is set for an
                ' unparsable date, or any value outside 1 to 12 matches no case. The method then
                ' returns with strCampo, strCampo1, dblSaldo and dCantSub as they were before the
                ' call.
                Case 12
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dCantSub += dDeb12
                        strCampo = "deb_12"
                    Else
                        dCantSub += dCre12
                        strCampo = "cre_12"
                    End If
                    strCampo1 = "sal_12"
                    If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal12 + pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                    Else
                        If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                            dblSaldo = dSal12 - pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                        Else
                            If pg.f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                dblSaldo = dSal12 - pg.f_Val(.Rows(lngRow).Cells("con_debito").Value)
                            Else
                                If pg.f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                                    dblSaldo = dSal12 + pg.f_Val(.Rows(lngRow).Cells("con_credito").Value)
                                End If
                            End If
                        End If
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Runs on every change to the text, so byMesAfecta and the year warning are recomputed while
    ''' the user is still typing. They follow whatever text parses as a date at that moment.
    ''' </summary>
    Private Sub mskFechaEgreso_TextChanged(sender As Object, e As EventArgs) Handles mskFechaEgreso.TextChanged
        ' IsDate and CDate parse with the current culture, so the day and month order of the text,
        ' and with it byMesAfecta, follow the regional settings of the machine.
        If IsDate(mskFechaEgreso.Text) Then
            ' The month is read directly from the parsed date, so it follows the date as entered.
            byMesAfecta = Month(CDate(mskFechaEgreso.Text))
        Else
            ' 0 marks "no valid date". SeleccionarMes matches no case for it, so no month fields
            ' are chosen.
            byMesAfecta = 0
        End If

        ' The year check only informs the user. It neither clears the date nor stops the order, so
        ' a date from another year still sets byMesAfecta.
        If IsDate(mskFechaEgreso.Text) Then
            ' Compares against the fiscal year being processed in g_intAñoProcesar, not against
            ' the current calendar year.
            If g_intAñoProcesar <> Year(CDate(mskFechaEgreso.Text)) Then
                ' This handler runs on every text change, so the message can appear more than once
                ' while a date is being edited. It shows each time the text parses to a year other
                ' than g_intAñoProcesar.
                MsgBox("La fecha de la orden de egreso no corresponde al año en proceso", vbInformation, g_strApp)
            End If
        End If
    End Sub

    ''' <summary>
    ''' e.Handled is left False, so this handler does not suppress the Enter keystroke.
    ''' </summary>
    Private Sub txtIdentificacionTercero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdentificacionTercero.KeyPress
        ' Chr(13) is the Enter key. Any other key passes through without being handled here.
        If e.KeyChar = Chr(13) Then

            ' With no third party filled in, focus goes to the selection button so one can be
            ' chosen before moving on.
            If txtTercero.Text = "" Then
                ' The test reads the displayed party name, not the identification. A typed
                ' identification that has not produced a name therefore still sends focus to
                ' btnSeleccionar.
                btnSeleccionar.Focus()
            Else
                ' Advances exactly one tab from the current one. The observation field is expected
                ' to be on the tab that follows.
                tabEgreso.SelectedIndex = tabEgreso.SelectedIndex + 1
                ' Focus is set after the tab change so that txtObservacion is on the visible page
                ' when it is asked for focus. A control on a hidden tab page does not take focus.
                txtObservacion.Focus()
            End If
        End If
    End Sub
End Class
