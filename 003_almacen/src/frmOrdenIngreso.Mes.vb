' Works out, for one grid row and one month, which monthly column pair the row touches and what
' that month's balance becomes after the row. The debit or credit choice puts a column name into
' strCampo and adds that month's stored total to the running dCantSub. strCampo1 names the
' matching balance column. dblSaldo starts from the month's stored balance and moves up or down by
' the row's own amount, depending on strNaturalezaCuenta. Nothing is returned: all four results
' are left in form-level fields, and the next call that matches a month overwrites strCampo,
' strCampo1 and dCantSub.
Imports System.Array
Imports FirebirdSql.Data.FirebirdClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' For the row at lngRow and the month in byMesAfecta, fills strCampo, strCampo1 and dblSaldo
    ''' and adds a monthly total to dCantSub. Set lngRow, byMesAfecta, strNaturalezaCuenta and the
    ''' monthly fields before calling, because nothing here resets them.
    ''' </summary>
    Private Sub SeleccionarMesContabilidad(Grilla As DataGridView)
        ' Every cell read goes through Grilla.Rows(lngRow), so lngRow must be a valid row index of
        ' the grid passed in. Cells are looked up by the column names con_debito and con_credito,
        ' which the grid must contain, or the first read throws.
        With Grilla
            ' Only months 1 through 12 are handled. With any other byMesAfecta, such as 0, there
            ' is no Case Else, so strCampo, strCampo1, dblSaldo and dCantSub keep their values
            ' from the previous call. The twelve cases differ only in the month number, so a
            ' change to one must be made in all of them.
            Select Case byMesAfecta
                ' dCantSub is only ever added to, so calling this for several rows of the same
                ' month adds the month total once per row. For example, two debit rows in month 1
                ' with dDeb1 400 and dCantSub starting at 0 leave dCantSub at 800.
                Case 1
                    ' The side is picked from the debit cell alone. A debit of zero or less sends
                    ' the row to the credit field, even when the credit cell is also zero.
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0) Then
                        ' Adds the month's stored debit total, not the row's amount. With dCantSub
                        ' 0 and dDeb1 400, dCantSub becomes 400.
                        dCantSub = dCantSub + dDeb1
                        ' The column name is the side prefix plus the month number, so month 1
                        ' gives deb_1 here and cre_1 in the other branch.
                        strCampo = "deb_1"
                    Else
                        ' On this path the month's stored credit total is added instead: dCantSub
                        ' 400 with dCre1 150 becomes 550.
                        dCantSub = dCantSub + dCre1
                        strCampo = "cre_1"
                    End If
                    ' The balance branches below test debit before credit, so a row with both
                    ' cells above zero counts as a debit. If neither cell is above zero, no branch
                    ' runs and dblSaldo keeps its previous value.
                    strCampo1 = "sal_1"

                    'AUMENTA DEBITOS
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        ' A debit-nature account grows with debits: dSal1 1000 plus a debit of 250
                        ' gives 1250.
                        dblSaldo = dSal1 + f_Val(.Rows(lngRow).Cells("con_debito").Value)

                        'DISMINUYE CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        ' A debit-nature account shrinks with credits: dSal1 1000 minus a credit
                        ' of 250 gives 750.
                        dblSaldo = dSal1 - f_Val(.Rows(lngRow).Cells("con_credito").Value)

                        'DISMINUYE DEBITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        ' A credit-nature account shrinks with debits: dSal1 1000 minus a debit of
                        ' 250 gives 750.
                        dblSaldo = dSal1 - f_Val(.Rows(lngRow).Cells("con_debito").Value)

                        'AUMENTA CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        ' A credit-nature account grows with credits: dSal1 1000 plus a credit of
                        ' 250 gives 1250.
                        dblSaldo = dSal1 + f_Val(.Rows(lngRow).Cells("con_credito").Value)

                    End If

                ' Same rules as month 1, using the month 2 fields.
                Case 2
                    ' For month 2 with a debit of 80 in the row, dCantSub grows by dDeb2 and
                    ' strCampo becomes deb_2. The 80 itself is only used further down, for the
                    ' balance.
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0) Then
                        dCantSub = dCantSub + dDeb2
                        strCampo = "deb_2"
                    Else
                        dCantSub = dCantSub + dCre2
                        strCampo = "cre_2"
                    End If

                    ' The balance column name does not depend on the side, so it is set once after
                    ' the side choice, and every month 2 row reports sal_2.
                    strCampo1 = "sal_2"

                    'AUMENTA DEBITOS
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        ' Debit-nature account with a debit row: dSal2 500 plus a debit of 80
                        ' gives 580.
                        dblSaldo = dSal2 + f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'DISMINUYE CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        ' No lower bound is applied, so the balance can go below zero: dSal2 50
                        ' minus a credit of 80 gives -30.
                        dblSaldo = dSal2 - f_Val(.Rows(lngRow).Cells("con_credito").Value)

                        'DISMINUYE DEBITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        ' For a credit-nature account the signs mirror the debit-nature branches
                        ' above: dSal2 500 minus a debit of 80 gives 420.
                        dblSaldo = dSal2 - f_Val(.Rows(lngRow).Cells("con_debito").Value)

                        'AUMENTA CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        ' If strNaturalezaCuenta is neither D nor C, none of the four branches
                        ' matches. dblSaldo then keeps its previous value, even though strCampo,
                        ' strCampo1 and dCantSub were already updated for this row.
                        dblSaldo = dSal2 + f_Val(.Rows(lngRow).Cells("con_credito").Value)

                    End If

                ' Month 3 example: a credit row of 60 in a credit-nature account sets strCampo to
                ' cre_3, adds dCre3 to dCantSub and gives dblSaldo as dSal3 plus 60.
                Case 3
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0) Then
                        dCantSub = dCantSub + dDeb3
                        strCampo = "deb_3"
                    Else
                        dCantSub = dCantSub + dCre3
                        strCampo = "cre_3"
                    End If

                    strCampo1 = "sal_3"

                    'AUMENTA DEBITOS
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal3 + f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'DISMINUYE CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal3 - f_Val(.Rows(lngRow).Cells("con_credito").Value)


                        'DISMINUYE DEBITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal3 - f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'AUMENTA CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal3 + f_Val(.Rows(lngRow).Cells("con_credito").Value)

                    End If

                ' Month 4 example: a debit-nature row with debit 0 and credit 120 is sent to cre_4
                ' with dCre4 added. The second balance branch then gives dSal4 minus 120.
                Case 4
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0) Then
                        dCantSub = dCantSub + dDeb4
                        strCampo = "deb_4"
                    Else
                        dCantSub = dCantSub + dCre4
                        strCampo = "cre_4"
                    End If
                    strCampo1 = "sal_4"

                    'AUMENTA DEBITOS
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal4 + f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'DISMINUYE CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal4 - f_Val(.Rows(lngRow).Cells("con_credito").Value)


                        'DISMINUYE DEBITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal4 - f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'AUMENTA CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal4 + f_Val(.Rows(lngRow).Cells("con_credito").Value)

                    End If

                ' Month 5 example: a credit-nature row with debit 30 and credit 30 goes to deb_5
                ' with dDeb5 added. Because debit is tested first, the balance is dSal5 minus 30
                ' and the credit cell is not used at all.
                Case 5
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0) Then
                        dCantSub = dCantSub + dDeb5
                        strCampo = "deb_5"
                    Else
                        dCantSub = dCantSub + dCre5
                        strCampo = "cre_5"
                    End If

                    strCampo1 = "sal_5"
                    'AUMENTA DEBITOS
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal5 + f_Val(.Rows(lngRow).Cells("con_debito").Value)

                        'DISMINUYE CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal5 - f_Val(.Rows(lngRow).Cells("con_credito").Value)

                        'DISMINUYE DEBITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal5 - f_Val(.Rows(lngRow).Cells("con_debito").Value)

                        'AUMENTA CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal5 + f_Val(.Rows(lngRow).Cells("con_credito").Value)

                    End If

                ' Month 6 example: debit 0 and credit -50 in a debit-nature account sends the row
                ' to cre_6 and adds dCre6. A negative credit is not above zero, so no balance
                ' branch runs, and negative amounts never move the balance.
                Case 6
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0) Then
                        dCantSub = dCantSub + dDeb6
                        strCampo = "deb_6"
                    Else
                        dCantSub = dCantSub + dCre6
                        strCampo = "cre_6"
                    End If
                    strCampo1 = "sal_6"

                    'AUMENTA DEBITOS
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal6 + f_Val(.Rows(lngRow).Cells("con_debito").Value)

                        'DISMINUYE CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal6 - f_Val(.Rows(lngRow).Cells("con_credito").Value)


                        'DISMINUYE DEBITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal6 - f_Val(.Rows(lngRow).Cells("con_debito").Value)

                        'AUMENTA CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal6 + f_Val(.Rows(lngRow).Cells("con_credito").Value)

                    End If

                ' Month 7 example: a credit-nature account with dSal7 150 and a row debit of 200
                ' gets dblSaldo -50, while dCantSub gains the full stored dDeb7.
                Case 7
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0) Then
                        dCantSub = dCantSub + dDeb7
                        strCampo = "deb_7"
                    Else
                        dCantSub = dCantSub + dCre7
                        strCampo = "cre_7"
                    End If
                    strCampo1 = "sal_7"

                    'AUMENTA DEBITOS
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal7 + f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'DISMINUYE CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal7 - f_Val(.Rows(lngRow).Cells("con_credito").Value)


                        'DISMINUYE DEBITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal7 - f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'AUMENTA CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal7 + f_Val(.Rows(lngRow).Cells("con_credito").Value)


                    End If

                ' Month 8 example: dCantSub 1000 with dDeb8 300 and a row debit of 5 becomes 1300,
                ' not 1005, since only the stored month total is added. For a debit-nature
                ' account, dblSaldo is dSal8 plus 5.
                Case 8
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0) Then
                        dCantSub = dCantSub + dDeb8
                        strCampo = "deb_8"
                    Else
                        dCantSub = dCantSub + dCre8
                        strCampo = "cre_8"
                    End If
                    strCampo1 = "sal_8"

                    'AUMENTA DEBITOS
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal8 + f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'DISMINUYE CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal8 - f_Val(.Rows(lngRow).Cells("con_credito").Value)


                        'DISMINUYE DEBITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal8 - f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'AUMENTA CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal8 + f_Val(.Rows(lngRow).Cells("con_credito").Value)

                    End If

                ' Single-digit months are written without a leading zero, so month 9 gives deb_9,
                ' cre_9 and sal_9.
                Case 9
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0) Then
                        dCantSub = dCantSub + dDeb9
                        strCampo = "deb_9"
                    Else
                        dCantSub = dCantSub + dCre9
                        strCampo = "cre_9"
                    End If
                    strCampo1 = "sal_9"

                    'AUMENTA DEBITOS
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal9 + f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'DISMINUYE CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal9 - f_Val(.Rows(lngRow).Cells("con_credito").Value)


                        'DISMINUYE DEBITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal9 - f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'AUMENTA CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal9 + f_Val(.Rows(lngRow).Cells("con_credito").Value)

                    End If

                ' From month 10 on the suffix has two digits, as in deb_10, cre_10 and sal_10, and
                ' the branch logic stays the same.
                Case 10
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0) Then
                        dCantSub = dCantSub + dDeb10
                        strCampo = "deb_10"
                    Else
                        dCantSub = dCantSub + dCre10
                        strCampo = "cre_10"
                    End If
                    strCampo1 = "sal_10"

                    'AUMENTA DEBITOS
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal10 + f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'DISMINUYE CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal10 - f_Val(.Rows(lngRow).Cells("con_credito").Value)


                        'DISMINUYE DEBITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal10 - f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'AUMENTA CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal10 + f_Val(.Rows(lngRow).Cells("con_credito").Value)

                    End If

                ' Month 11 example: a debit-nature account with dSal11 75 and a row credit of 75
                ' gets a balance of exactly 0.
                Case 11
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0) Then
                        dCantSub = dCantSub + dDeb11
                        strCampo = "deb_11"
                    Else
                        dCantSub = dCantSub + dCre11
                        strCampo = "cre_11"
                    End If
                    strCampo1 = "sal_11"

                    'AUMENTA DEBITOS
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal11 + f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'DISMINUYE CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal11 - f_Val(.Rows(lngRow).Cells("con_credito").Value)


                        'DISMINUYE DEBITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal11 - f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'AUMENTA CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal11 + f_Val(.Rows(lngRow).Cells("con_credito").Value)

                    End If

                ' Month 12 is the last case handled. Example: a credit-nature row with credit 40
                ' and dSal12 960 gives dblSaldo 1000, strCampo cre_12, strCampo1 sal_12, and adds
                ' dCre12 to dCantSub.
                Case 12
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0) Then
                        dCantSub = dCantSub + dDeb12
                        strCampo = "deb_12"
                    Else
                        dCantSub = dCantSub + dCre12
                        strCampo = "cre_12"
                    End If
                    strCampo1 = "sal_12"

                    'AUMENTA DEBITOS
                    If (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal12 + f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'DISMINUYE CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D") Then
                        dblSaldo = dSal12 - f_Val(.Rows(lngRow).Cells("con_credito").Value)

                        'DISMINUYE DEBITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal12 - f_Val(.Rows(lngRow).Cells("con_debito").Value)


                        'AUMENTA CREDITOS
                    ElseIf (f_Val(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C") Then
                        dblSaldo = dSal12 + f_Val(.Rows(lngRow).Cells("con_credito").Value)

                    End If
            End Select
        End With
    End Sub

End Class
