' Folds one row of the accounting grid into running figures for one month. The month comes from
' byMesAfecta, and the row's debit or credit side decides whether that month's debit or credit
' figure is added to dblcan_articuloMadre. The matching deb_N or cre_N name goes to strCampo and
' sal_N to strCampo1, and a new balance goes to dblSaldo from that month's dSalN and the account's
' nature. All input and output pass through shared class fields, so lngRow, byMesAfecta,
' strNaturalezaCuenta and the dDebN, dCreN and dSalN fields must be set before the call. The
' twelve month branches are identical apart from the numeric suffix, so a change to one must be
' copied to all twelve.
Partial Public Class frmOrdenfabricacion
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' CDbl turns a Nothing cell value into 0 but throws on DBNull, so con_debito and con_credito
    ''' must hold numbers or be empty. VB's And does not short-circuit, so each balance test
    ''' converts the cell even when strNaturalezaCuenta alone would fail it.
    ''' </summary>
    Private Sub SeleccionarMesMadre()

        Dim oDgv As DataGridView
        ' The local alias only shortens the repeated dgvContabilidad lookups; the row read is
        ' always the one at lngRow.
        oDgv = dgvContabilidad

        ' Only values 1 to 12 match a Case. Any other value leaves dblcan_articuloMadre, strCampo,
        ' strCampo1 and dblSaldo exactly as they were before the call.
        Select Case byMesAfecta
            Case 1

                ' A row takes the debit path only when con_debito is strictly positive. A zero or
                ' negative debit takes the credit path, and so does a row whose two amounts are
                ' both zero.
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                    ' The value added is the month's stored dDeb1 figure, not the row's con_debito
                    ' amount. dblcan_articuloMadre is never cleared in this method, so every call
                    ' adds onto whatever earlier calls left there.
                    dblcan_articuloMadre = dblcan_articuloMadre + dDeb1 'DEBE
                    strCampo = "deb_1"
                Else
                    dblcan_articuloMadre = dblcan_articuloMadre + dCre1 'HABER
                    ' strCampo always names the same side that was added to the accumulator, so
                    ' the two stay consistent.
                    strCampo = "cre_1"
                End If

                ' The sal_1 name is set on both paths, even when the balance tests below all fail
                ' and dblSaldo is left unchanged.
                strCampo1 = "sal_1"

                'Saldo Calculado
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    ' A "D" account rises with debits and falls with credits, and a "C" account
                    ' does the opposite. The ElseIf chain stops at the first true test, so a "D"
                    ' row with both amounts positive uses only the debit. If neither amount is
                    ' positive, or the nature is neither "D" nor "C", dblSaldo keeps its earlier
                    ' value instead of becoming dSal1.
                    dblSaldo = dSal1 + CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    ' Example: a "D" account with dSal1 = 500 and con_credito = 120 gets dblSaldo
                    ' = 500 - 120 = 380.
                    dblSaldo = dSal1 - CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    ' Example: a "C" account with dSal1 = 500 and con_debito = 120 also gets 380,
                    ' because a debit lowers a credit-nature balance.
                    dblSaldo = dSal1 - CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    ' Example: the same "C" account with con_credito = 120 gets dblSaldo = 620.
                    dblSaldo = dSal1 + CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                End If

            ' Month 2 repeats month 1 using dDeb2, dCre2 and dSal2 and the _2 names.
            Case 2
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                    dblcan_articuloMadre = dblcan_articuloMadre + dDeb2 'DEBE
                    strCampo = "deb_2"
                Else
                    dblcan_articuloMadre = dblcan_articuloMadre + dCre2  'HABER
                    strCampo = "cre_2"
                End If

                strCampo1 = "sal_2"
                'Saldo Calculado
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal2 + CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal2 - CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal2 - CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal2 + CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                End If

            ' Traced example: con_debito = 150, con_credito = 0, nature "D", dDeb3 = 200, dSal3 =
            ' 1000, and dblcan_articuloMadre = 50 before the call. Afterwards the accumulator is
            ' 250, strCampo is deb_3, strCampo1 is sal_3 and dblSaldo is 1150.
            Case 3
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                    dblcan_articuloMadre = dblcan_articuloMadre + dDeb3 'DEBE
                    strCampo = "deb_3"
                Else
                    dblcan_articuloMadre = dblcan_articuloMadre + dCre3   'HABER
                    strCampo = "cre_3"
                End If

                strCampo1 = "sal_3"

                'Saldo Calculado
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal3 + CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal3 - CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    ' With the same figures on a "C" account, the debit is subtracted and dblSaldo
                    ' becomes 1000 - 150 = 850.
                    dblSaldo = dSal3 - CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal3 + CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                End If

            ' Traced credit example: con_debito = 0, con_credito = 80, nature "C", dCre4 = 300,
            ' dSal4 = 400. The accumulator grows by 300, strCampo is cre_4 and dblSaldo becomes
            ' 480.
            Case 4
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                    dblcan_articuloMadre = dblcan_articuloMadre + dDeb4 'DEBE
                    strCampo = "deb_4"
                Else
                    dblcan_articuloMadre = dblcan_articuloMadre + dCre4 'HABER
                    strCampo = "cre_4"
                End If

                strCampo1 = "sal_4"

                'Saldo Calculado
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal4 + CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal4 - CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal4 - CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal4 + CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                End If

            ' Month 5 follows the same steps with the _5 fields and names.
            Case 5
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                    dblcan_articuloMadre = dblcan_articuloMadre + dDeb5 'DEBE
                    strCampo = "deb_5"
                Else
                    dblcan_articuloMadre = dblcan_articuloMadre + dCre5  'HABER
                    strCampo = "cre_5"
                End If

                ' The name is built from the month number without padding, so month 5 gives sal_5
                ' while months 10 to 12 give two-digit names such as sal_10.
                strCampo1 = "sal_5"

                'Saldo Calculado
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal5 + CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal5 - CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal5 - CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal5 + CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                End If

            ' Month 6 follows the same steps with the _6 fields and names.
            Case 6
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                    dblcan_articuloMadre = dblcan_articuloMadre + dDeb6 'DEBE
                    strCampo = "deb_6"
                Else
                    dblcan_articuloMadre = dblcan_articuloMadre + dCre6 'HABER
                    strCampo = "cre_6"
                End If

                strCampo1 = "sal_6"

                'Saldo Calculado
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal6 + CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal6 - CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal6 - CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal6 + CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                End If

            ' Month 7 follows the same steps with the _7 fields and names.
            Case 7
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                    dblcan_articuloMadre = dblcan_articuloMadre + dDeb7 'DEBE
                    strCampo = "deb_7"
                Else
                    dblcan_articuloMadre = dblcan_articuloMadre + dCre7 'HABER
                    strCampo = "cre_7"
                End If

                strCampo1 = "sal_7"

                'Saldo Calculado
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal7 + CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal7 - CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal7 - CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal7 + CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                End If

            ' Month 8 follows the same steps with the _8 fields and names.
            Case 8
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                    dblcan_articuloMadre = dblcan_articuloMadre + dDeb8 'DEBE
                    strCampo = "deb_8"
                Else
                    dblcan_articuloMadre = dblcan_articuloMadre + dCre8  'HABER
                    strCampo = "cre_8"
                End If
                strCampo1 = "sal_8"

                'Saldo Calculado
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal8 + CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal8 - CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal8 - CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal8 + CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                End If

            ' Month 9 follows the same steps with the _9 fields and names.
            Case 9
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                    dblcan_articuloMadre = dblcan_articuloMadre + dDeb9 'DEBE
                    strCampo = "deb_9"
                Else
                    dblcan_articuloMadre = dblcan_articuloMadre + dCre9  'HABER
                    ' A row with con_debito = 0 and con_credito = 0 still lands here and adds
                    ' dCre9. The balance chain below then matches nothing for that row.
                    strCampo = "cre_9"
                End If

                strCampo1 = "sal_9"

                'Saldo Calculado
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal9 + CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal9 - CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal9 - CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal9 + CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                End If

            ' Month 10 starts the two-digit suffixes: deb_10, cre_10 and sal_10, read from dDeb10,
            ' dCre10 and dSal10.
            Case 10

                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                    dblcan_articuloMadre = dblcan_articuloMadre + dDeb10 'DEBE
                    strCampo = "deb_10"
                Else
                    dblcan_articuloMadre = dblcan_articuloMadre + dCre10  'HABER
                    strCampo = "cre_10"
                End If

                strCampo1 = "sal_10"
                'Saldo Calculado
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal10 + CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal10 - CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal10 - CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal10 + CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                End If

            ' Month 11 follows the same steps with the _11 fields and names.
            Case 11
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                    dblcan_articuloMadre = dblcan_articuloMadre + dDeb11 'DEBE
                    strCampo = "deb_11"
                Else
                    dblcan_articuloMadre = dblcan_articuloMadre + dCre11  'HABER
                    strCampo = "cre_11"
                End If
                strCampo1 = "sal_11"

                'Saldo Calculado
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal11 + CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal11 - CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal11 - CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal11 + CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                End If

            ' Month 12 is the last Case, so any byMesAfecta above 12 falls past the Select without
            ' effect.
            Case 12

                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                    ' As in every month, the stored dDeb12 figure is added here, not the row
                    ' amount.
                    dblcan_articuloMadre = dblcan_articuloMadre + dDeb12  'DEBE
                    strCampo = "deb_12"
                Else
                    dblcan_articuloMadre = dblcan_articuloMadre + dCre12 'HABER
                    strCampo = "cre_12"
                End If

                strCampo1 = "sal_12"


                'Saldo Calculado
                If CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    ' The result is not clamped. A "D" account with dSal12 = 100 and a credit of
                    ' 250 ends with dblSaldo = -150.
                    dblSaldo = dSal12 + CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                    dblSaldo = dSal12 - CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    dblSaldo = dSal12 - CDbl(oDgv.Rows(lngRow).Cells("con_debito").Value)
                ElseIf CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                    ' For a "C" account with dSal12 = 100 and con_credito = 250, dblSaldo becomes
                    ' 350. This is the last place the method writes dblSaldo.
                    dblSaldo = dSal12 + CDbl(oDgv.Rows(lngRow).Cells("con_credito").Value)
                End If

        End Select
    End Sub


End Class
