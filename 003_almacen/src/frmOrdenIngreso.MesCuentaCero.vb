' Works out, for one selected grid row and one month, which stored monthly debit or credit total
' to add into a running sum and what the account balance would be once that row's amount is
' posted. All input and output goes through form-level fields. The month number comes from
' byMesAfecta, the row index from lngRow and the account nature from strNaturalezaCuenta, and the
' twelve sets of monthly figures dDebN, dCreN and dSalN must be loaded before the call. The
' results are an updated dCantSub, the month-suffixed names in strCampo and strCampo1, and
' dblSaldo. The twelve month branches match except for the suffix, so a change to one has to be
' repeated in all twelve.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FirebirdSql.Data.FirebirdClient
Imports System.DirectoryServices
Imports SysConexion

Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the row at lngRow of the grid passed in, so lngRow must be a valid index into
    ''' Grilla.Rows and the grid must have columns named cue_debito and cue_credito, or the cell
    ''' lookups throw. Nothing is returned. Calling it twice for the same row adds the month total
    ''' into dCantSub twice, because dCantSub is only ever added to here.
    ''' </summary>
    Private Sub SeleccionarMesContabilidadCuentaCero(ByVal Grilla As DataGridView)
        With Grilla
            ' Only the values 1 to 12 are handled. With no Case Else, any other month leaves
            ' dCantSub, strCampo, strCampo1 and dblSaldo exactly as they were.
            Select Case byMesAfecta
                Case 1
                    ' A row counts as a debit only when the number pg.f_Val gives for cue_debito
                    ' is above zero. A zero or negative debit goes to the credit side, even when
                    ' cue_credito is zero as well. In a single-line If, every colon-separated
                    ' statement before Else belongs to Then and the rest to Else, so the sum and
                    ' the name always change together. What is added is the month's stored total,
                    ' not the row amount: with dDeb1 = 900 and dCantSub = 100, a debit row leaves
                    ' dCantSub at 1000 and strCampo at "deb_1".
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 Then dCantSub = dCantSub + dDeb1 : strCampo = "deb_1" Else dCantSub = dCantSub + dCre1 : strCampo = "cre_1"
                    ' The balance name is set for the month whichever side the row fell on.
                    strCampo1 = "sal_1"
                    'Saldo de la cuenta seleccionada
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        ' For nature "D" a debit raises the balance and a credit lowers it; for
                        ' "C" it is the reverse. The debit test comes first, so a row with both
                        ' columns above zero is handled as a debit only. Example: dSal1 = 500,
                        ' nature "D", debit 120 gives dblSaldo = 620.
                        dblSaldo = dSal1 + pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        ' Same account with a credit of 120 instead: 500 - 120 = 380. And
                        ' evaluates both operands, so the cell is read even when the nature does
                        ' not match.
                        dblSaldo = dSal1 - pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        ' Nature "C" with a debit of 120 from a balance of 500 also ends at 380,
                        ' because a debit reduces a credit-nature account.
                        dblSaldo = dSal1 - pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        ' If no branch matches, dblSaldo keeps whatever value it already held,
                        ' which may come from an earlier row or call. That happens when neither
                        ' column is above zero or the nature is not "D" or "C".
                        dblSaldo = dSal1 + pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    End If
                ' Month 2 repeats month 1 using dDeb2, dCre2, dSal2 and the suffix _2.
                Case 2
                    ' Example: debit 0, credit 75 and dCre2 = 300 take the Else side, so 300 is
                    ' added and strCampo becomes "cre_2".
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 Then dCantSub = dCantSub + dDeb2 : strCampo = "deb_2" Else dCantSub = dCantSub + dCre2 : strCampo = "cre_2"
                    strCampo1 = "sal_2"
                    'Saldo de la cuenta seleccionada
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        ' With dSal2 = 1000, nature "D" and a debit of 250, the balance becomes
                        ' 1250.
                        dblSaldo = dSal2 + pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal2 - pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal2 - pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal2 + pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    End If
                ' Month 3 uses dDeb3, dCre3, dSal3 and the suffix _3.
                Case 3
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 Then dCantSub = dCantSub + dDeb3 : strCampo = "deb_3" Else dCantSub = dCantSub + dCre3 : strCampo = "cre_3"
                    strCampo1 = "sal_3"
                    'Saldo de la cuenta seleccionada
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal3 + pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal3 - pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        ' With dSal3 = 40, nature "C" and a debit of 100, the result goes negative
                        ' at -60. No lower limit is applied.
                        dblSaldo = dSal3 - pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal3 + pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    End If
                ' Month 4 uses dDeb4, dCre4, dSal4 and the suffix _4.
                Case 4
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 Then dCantSub = dCantSub + dDeb4 : strCampo = "deb_4" Else dCantSub = dCantSub + dCre4 : strCampo = "cre_4"
                    strCampo1 = "sal_4"
                    'Saldo de la cuenta seleccionada
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal4 + pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal4 - pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal4 - pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        ' Nature "C" with a credit of 30 on dSal4 = 70 gives 100.
                        dblSaldo = dSal4 + pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    End If
                ' Month 5 uses dDeb5, dCre5, dSal5 and the suffix _5.
                Case 5
                    ' A negative debit such as -10 is not above zero, so dCre5 is added and
                    ' strCampo becomes "cre_5".
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 Then dCantSub = dCantSub + dDeb5 : strCampo = "deb_5" Else dCantSub = dCantSub + dCre5 : strCampo = "cre_5"
                    strCampo1 = "sal_5"
                    'Saldo de la cuenta seleccionada
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal5 + pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal5 - pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal5 - pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal5 + pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    End If
                ' Month 6 uses dDeb6, dCre6, dSal6 and the suffix _6.
                Case 6
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 Then dCantSub = dCantSub + dDeb6 : strCampo = "deb_6" Else dCantSub = dCantSub + dCre6 : strCampo = "cre_6"
                    strCampo1 = "sal_6"
                    'Saldo de la cuenta seleccionada
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal6 + pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal6 - pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal6 - pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal6 + pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    End If
                ' Month 7 uses dDeb7, dCre7, dSal7 and the suffix _7.
                Case 7
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 Then dCantSub = dCantSub + dDeb7 : strCampo = "deb_7" Else dCantSub = dCantSub + dCre7 : strCampo = "cre_7"
                    strCampo1 = "sal_7"
                    'Saldo de la cuenta seleccionada
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal7 + pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal7 - pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal7 - pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal7 + pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    End If
                ' Month 8 uses dDeb8, dCre8, dSal8 and the suffix _8.
                Case 8
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 Then dCantSub = dCantSub + dDeb8 : strCampo = "deb_8" Else dCantSub = dCantSub + dCre8 : strCampo = "cre_8"
                    strCampo1 = "sal_8"
                    'Saldo de la cuenta seleccionada
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal8 + pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        ' With dSal8 = 200, nature "D" and a credit of 200, the balance becomes
                        ' exactly 0.
                        dblSaldo = dSal8 - pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal8 - pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal8 + pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    End If
                ' Month 9 uses dDeb9, dCre9, dSal9 and the suffix _9.
                Case 9
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 Then dCantSub = dCantSub + dDeb9 : strCampo = "deb_9" Else dCantSub = dCantSub + dCre9 : strCampo = "cre_9"
                    strCampo1 = "sal_9"
                    'Saldo de la cuenta seleccionada
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal9 + pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal9 - pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal9 - pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal9 + pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    End If
                ' Month 10 uses dDeb10, dCre10, dSal10 and the two-digit suffix _10, so the names
                ' built here are one character longer than for months 1 to 9.
                Case 10
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 Then dCantSub = dCantSub + dDeb10 : strCampo = "deb_10" Else dCantSub = dCantSub + dCre10 : strCampo = "cre_10"
                    strCampo1 = "sal_10"

                    'Saldo de la cuenta seleccionada
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal10 + pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal10 - pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal10 - pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal10 + pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    End If
                ' Month 11 uses dDeb11, dCre11, dSal11 and the suffix _11.
                Case 11
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 Then dCantSub = dCantSub + dDeb11 : strCampo = "deb_11" Else dCantSub = dCantSub + dCre11 : strCampo = "cre_11"
                    strCampo1 = "sal_11"
                    'Saldo de la cuenta seleccionada
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal11 + pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal11 - pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal11 - pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal11 + pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    End If
                ' Month 12 is the last handled value and uses dDeb12, dCre12, dSal12 and the
                ' suffix _12.
                Case 12
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 Then dCantSub = dCantSub + dDeb12 : strCampo = "deb_12" Else dCantSub = dCantSub + dCre12 : strCampo = "cre_12"
                    strCampo1 = "sal_12"
                    'Saldo de la cuenta seleccionada
                    If pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal12 + pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal12 - pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal12 - pg.f_Val((.Rows(lngRow).Cells("cue_debito").Value))
                    ElseIf pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value)) > 0 And strNaturalezaCuenta = "C" Then
                        ' As in every month, a row whose debit and credit are both not above zero
                        ' leaves dblSaldo unchanged after this chain.
                        dblSaldo = dSal12 + pg.f_Val((.Rows(lngRow).Cells("cue_credito").Value))
                    End If
            End Select
        End With
    End Sub

End Class
