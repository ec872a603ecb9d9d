' Works out, for one row of the dgvContabilidad grid, which monthly debit, credit and balance slot
' a posting affects and what that slot's new balance would be. SeleccionarMesMadre takes no
' parameters and returns nothing. It reads form-level state (byMesAfecta, lngRow,
' strNaturalezaCuenta and the per-month values dDeb1 to dDeb12, dCre1 to dCre12 and dSal1 to
' dSal12) and writes its results back into form fields: dblcan_articuloMadre, strCampo, strCampo1
' and dblSaldo. The caller must set those inputs before the call and read the outputs afterwards.
' The twelve Case branches run identical logic, each on a different month's fields and name
' strings.
Partial Public Class frmOrdenEgreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the month from byMesAfecta, then makes two separate choices: the debit or credit side,
    ''' and the new balance. A byMesAfecta outside 1 to 12 matches no Case, so every output field
    ''' keeps the value it had before the call. A con_debito or con_credito cell that CDbl cannot
    ''' convert, such as DBNull, raises an InvalidCastException. Because con_credito is first read
    ''' after strCampo has been set, that failure can leave the outputs partly updated.
    ''' </summary>
    Private Sub SeleccionarMesMadre()
        ' Every cell read below comes from row lngRow of the grid, so lngRow must be a valid row
        ' index when the method is called or indexing Rows throws.
        With dgvContabilidad
            Select Case byMesAfecta

                ' Month 1; each later case repeats this pattern with the month number substituted
                ' in every field name and string.
                Case 1
                    ' Only con_debito decides the side. A positive debit selects the debit slot,
                    ' while a zero or negative debit selects the credit slot, even when
                    ' con_credito is also zero. dblcan_articuloMadre is added to rather than
                    ' assigned, so it keeps growing across calls until something outside this
                    ' method resets it.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dblcan_articuloMadre += dDeb1
                        strCampo = "deb_1"
                    Else
                        dblcan_articuloMadre += dCre1
                        strCampo = "cre_1"
                    End If
                    ' The balance slot name is set whichever side was chosen above.
                    strCampo1 = "sal_1"
                    ' The balance follows the account nature. For nature D a debit raises the
                    ' stored month balance and a credit lowers it; for nature C it is the reverse.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal1 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal1 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal1 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal1 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If

                ' Month 2 works on dDeb2, dCre2 and dSal2 and produces the strings deb_2, cre_2
                ' and sal_2.
                Case 2
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dblcan_articuloMadre += dDeb2
                        strCampo = "deb_2"
                    Else
                        dblcan_articuloMadre += dCre2
                        strCampo = "cre_2"
                    End If
                    strCampo1 = "sal_2"
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal2 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal2 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal2 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal2 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If

                ' Month 3 works on dDeb3, dCre3 and dSal3.
                Case 3
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dblcan_articuloMadre += dDeb3
                        strCampo = "deb_3"
                    Else
                        dblcan_articuloMadre += dCre3
                        strCampo = "cre_3"
                    End If
                    strCampo1 = "sal_3"
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal3 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal3 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        ' Example: con_debito 150, con_credito 0, nature C and dSal3 of 1000 give
                        ' strCampo deb_3, strCampo1 sal_3 and dblSaldo 1000 - 150 = 850, and dDeb3
                        ' is added to dblcan_articuloMadre.
                        dblSaldo = dSal3 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal3 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If

                ' Month 4. The balance is built from dSal4, not from dblSaldo. Calling twice for
                ' the same row therefore gives the same dblSaldo as long as dSal4 has not changed,
                ' while dblcan_articuloMadre grows on each call.
                Case 4
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dblcan_articuloMadre += dDeb4
                        strCampo = "deb_4"
                    Else
                        dblcan_articuloMadre += dCre4
                        strCampo = "cre_4"
                    End If
                    strCampo1 = "sal_4"
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal4 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal4 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal4 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal4 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If

                ' Month 5 works on dDeb5, dCre5 and dSal5.
                Case 5
                    ' Example: con_debito 0 and con_credito 40 take the else path, which adds
                    ' dCre5 and sets cre_5. With nature D the balance then becomes dSal5 - 40.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dblcan_articuloMadre += dDeb5
                        strCampo = "deb_5"
                    Else
                        dblcan_articuloMadre += dCre5
                        strCampo = "cre_5"
                    End If
                    strCampo1 = "sal_5"
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal5 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal5 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal5 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal5 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If

                ' Month 6 works on dDeb6, dCre6 and dSal6 with the suffix _6.
                Case 6
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dblcan_articuloMadre += dDeb6
                        strCampo = "deb_6"
                    Else
                        dblcan_articuloMadre += dCre6
                        strCampo = "cre_6"
                    End If
                    strCampo1 = "sal_6"
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal6 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal6 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal6 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal6 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If

                ' Month 7 works on dDeb7, dCre7 and dSal7 with the suffix _7.
                Case 7
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dblcan_articuloMadre += dDeb7
                        strCampo = "deb_7"
                    Else
                        dblcan_articuloMadre += dCre7
                        strCampo = "cre_7"
                    End If
                    strCampo1 = "sal_7"
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal7 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal7 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal7 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal7 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If

                ' Month 8 works on dDeb8, dCre8 and dSal8 with the suffix _8.
                Case 8
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dblcan_articuloMadre += dDeb8
                        strCampo = "deb_8"
                    Else
                        dblcan_articuloMadre += dCre8
                        strCampo = "cre_8"
                    End If
                    strCampo1 = "sal_8"
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal8 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal8 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal8 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal8 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If

                ' Month 9 works on dDeb9, dCre9 and dSal9 with the suffix _9.
                Case 9
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dblcan_articuloMadre += dDeb9
                        strCampo = "deb_9"
                    Else
                        dblcan_articuloMadre += dCre9
                        strCampo = "cre_9"
                    End If
                    strCampo1 = "sal_9"
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal9 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal9 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal9 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal9 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If

                ' From month 10 on the strings carry two-digit suffixes, for example deb_10,
                ' cre_10 and sal_10.
                Case 10
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dblcan_articuloMadre += dDeb10
                        strCampo = "deb_10"
                    Else
                        dblcan_articuloMadre += dCre10
                        strCampo = "cre_10"
                    End If
                    strCampo1 = "sal_10"
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal10 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal10 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal10 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal10 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If

                ' Month 11 works on dDeb11, dCre11 and dSal11 with the suffix _11.
                Case 11
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dblcan_articuloMadre += dDeb11
                        strCampo = "deb_11"
                    Else
                        dblcan_articuloMadre += dCre11
                        strCampo = "cre_11"
                    End If
                    strCampo1 = "sal_11"
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal11 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal11 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal11 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal11 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If

                ' Month 12 is the last case. There is no Case Else, which is why a byMesAfecta
                ' outside 1 to 12 leaves every output untouched.
                Case 12
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then
                        dblcan_articuloMadre += dDeb12
                        strCampo = "deb_12"
                    Else
                        dblcan_articuloMadre += dCre12
                        strCampo = "cre_12"
                    End If
                    strCampo1 = "sal_12"
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal12 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal12 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal12 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        ' Example: nature C with con_credito 200 and dSal12 of 500 gives dblSaldo
                        ' 700, with strCampo cre_12 because con_debito is not positive.
                        dblSaldo = dSal12 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
            End Select

        End With
    End Sub

End Class
