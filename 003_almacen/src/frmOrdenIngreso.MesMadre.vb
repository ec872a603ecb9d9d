' Works out, for one grid row and the month held in byMesAfecta, which monthly debit or credit
' field and which balance field a posting touches, and what balance results. The inputs are
' form-level fields that must be set first: the month, the row index lngRow, the account nature
' and the twelve sets of dDeb, dCre and dSal month values. It also reads the row's con_debito and
' con_credito cells. Results come back through the form fields strCampo, strCampo1, dblSaldo and
' dblcan_articuloMadre, not a return value, so the caller has to read them after the call and
' before anything else overwrites them.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports FirebirdSql.Data.FirebirdClient


Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

#Region "Subs y Funciones"
    ''' <summary>
    ''' Sets strCampo to the month's debit or credit field name, strCampo1 to its balance field name
    ''' and dblSaldo to the new balance, and adds to dblcan_articuloMadre, all for the row at lngRow
    ''' of Grilla. byMesAfecta, lngRow, strNaturalezaCuenta and the dDeb, dCre and dSal fields must
    ''' be set before the call. The grid needs columns named con_debito and con_credito.
    ''' </summary>
    Private Sub SeleccionarMesMadre(ByVal Grilla As DataGridView)

        ' Inside this block .Rows means Grilla.Rows. lngRow must be a valid row index, or the Rows
        ' indexer throws ArgumentOutOfRangeException. That happens in the first condition of a
        ' month branch, before any output field is changed. With a month outside 1 to 12 the grid
        ' is never read, so a bad lngRow goes unnoticed.
        With Grilla
            ' Every Case from 1 to 12 applies the same rules to that month's fields. A change to
            ' any rule has to be repeated in all twelve branches.
            Select Case byMesAfecta
                ' The month number picks the fields with the same suffix. For example, byMesAfecta
                ' = 1 reads dDeb1, dCre1 and dSal1 and names deb_1, cre_1 and sal_1.
                Case 1
                    ' Only a debit above zero selects the debit side. Any other row takes the
                    ' credit side, including one whose debit is zero or negative. The amount added
                    ' is the stored month total dDeb1 or dCre1, not the row's amount. Because of
                    ' +=, dblcan_articuloMadre keeps growing across calls unless it is reset
                    ' between them.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then dblcan_articuloMadre += dDeb1 : strCampo = "deb_1" Else dblcan_articuloMadre += dCre1 : strCampo = "cre_1"
                    ' The balance field name is set whatever the side and nature are. It is
                    ' therefore set even when none of the four branches below changes dblSaldo.
                    strCampo1 = "sal_1"
                    ' Debit is tested before credit, so a row with both amounts above zero applies
                    ' only its debit. A "D" account adds debits and subtracts credits, and a "C"
                    ' account does the reverse. Example: dSal1 = 500 with a debit of 120 gives 620
                    ' for "D" and 380 for "C". Any other nature value, or a row with neither
                    ' amount above zero, leaves dblSaldo holding its previous value. And evaluates
                    ' both operands, so the cell is always converted. CDbl throws
                    ' InvalidCastException on a DBNull or non-numeric cell, while an empty
                    ' (Nothing) cell becomes 0.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        ' Only dblSaldo is assigned and dSal1 is left as it was. Calling again for
                        ' the same row gives the same balance, while dblcan_articuloMadre is added
                        ' to a second time.
                        dblSaldo = dSal1 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        ' Reached when the debit is zero or less. Example for a "D" account: dSal1
                        ' = 500 and a credit of 80 give 420.
                        dblSaldo = dSal1 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        ' Reached for a "C" account whose debit is above zero. The two "D" tests
                        ' above fail on the nature check, not on the amount.
                        dblSaldo = dSal1 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        ' Example for a "C" account: dSal1 = 500, a debit of 0 and a credit of 80
                        ' give 580.
                        dblSaldo = dSal1 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
                ' Month 2 follows the month 1 rules exactly. It takes dDeb2, dCre2 and dSal2 as
                ' inputs and sets the _2 field names as outputs.
                Case 2
                    ' Example: con_debito = 0 and con_credito = 50 add dCre2 to
                    ' dblcan_articuloMadre and set strCampo to cre_2. The 50 from the cell is not
                    ' what gets added.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then dblcan_articuloMadre += dDeb2 : strCampo = "deb_2" Else dblcan_articuloMadre += dCre2 : strCampo = "cre_2"
                    strCampo1 = "sal_2"
                    ' Example for a "D" account: dSal2 = 1000 and con_debito = 250 give dblSaldo =
                    ' 1250.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal2 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal2 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal2 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal2 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
                ' Month 3 applies the same rules to dDeb3, dCre3, dSal3 and the _3 field names.
                Case 3
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then dblcan_articuloMadre += dDeb3 : strCampo = "deb_3" Else dblcan_articuloMadre += dCre3 : strCampo = "cre_3"
                    strCampo1 = "sal_3"
                    ' Example for a "C" account: dSal3 = 300 and con_debito = 300 give dblSaldo =
                    ' 0. No branch checks the sign of the result, so a larger debit gives a
                    ' negative balance.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal3 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal3 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal3 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal3 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
                ' Month 4 applies the same rules to dDeb4, dCre4, dSal4 and the _4 field names.
                Case 4
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then dblcan_articuloMadre += dDeb4 : strCampo = "deb_4" Else dblcan_articuloMadre += dCre4 : strCampo = "cre_4"
                    strCampo1 = "sal_4"
                    ' Example for a "D" account: dSal4 = 200 and con_credito = 50 skip this branch
                    ' and give 150 in the next one.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal4 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal4 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal4 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal4 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
                ' Month 5 applies the same rules to dDeb5, dCre5, dSal5 and the _5 field names.
                Case 5
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then dblcan_articuloMadre += dDeb5 : strCampo = "deb_5" Else dblcan_articuloMadre += dCre5 : strCampo = "cre_5"
                    strCampo1 = "sal_5"
                    ' Example for a "D" account: dSal5 = 0 and con_credito = 75 give dblSaldo =
                    ' -75.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal5 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal5 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal5 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal5 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
                ' Month 6 applies the same rules to dDeb6, dCre6, dSal6 and the _6 field names.
                Case 6
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then dblcan_articuloMadre += dDeb6 : strCampo = "deb_6" Else dblcan_articuloMadre += dCre6 : strCampo = "cre_6"
                    strCampo1 = "sal_6"
                    ' Example for a "C" account: dSal6 = 40 and con_credito = 60 fail the first
                    ' three tests and reach the last one, giving 100.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal6 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal6 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal6 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal6 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
                ' Month 7 applies the same rules to dDeb7, dCre7, dSal7 and the _7 field names.
                Case 7
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then dblcan_articuloMadre += dDeb7 : strCampo = "deb_7" Else dblcan_articuloMadre += dCre7 : strCampo = "cre_7"
                    strCampo1 = "sal_7"
                    ' Fractions pass through CDbl unchanged. For a "D" account, dSal7 = 10.5 and
                    ' con_debito = 0.25 give 10.75.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal7 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal7 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal7 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal7 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
                ' Month 8 applies the same rules to dDeb8, dCre8, dSal8 and the _8 field names.
                Case 8
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then dblcan_articuloMadre += dDeb8 : strCampo = "deb_8" Else dblcan_articuloMadre += dCre8 : strCampo = "cre_8"
                    strCampo1 = "sal_8"
                    ' Example for a "D" account: dSal8 = 700, con_debito = 100 and con_credito =
                    ' 100 give 800. The credit is ignored because the debit test comes first.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal8 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal8 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal8 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal8 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
                ' Month 9 applies the same rules to dDeb9, dCre9, dSal9 and the _9 field names.
                Case 9
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then dblcan_articuloMadre += dDeb9 : strCampo = "deb_9" Else dblcan_articuloMadre += dCre9 : strCampo = "cre_9"
                    strCampo1 = "sal_9"
                    ' Example for a "C" account: dSal9 = 90 and con_debito = 30 skip this branch
                    ' and give 60 in the third test.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal9 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal9 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal9 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal9 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
                ' From month 10 on the suffix has two digits with no padding, so the names are
                ' deb_10, cre_10 and sal_10.
                Case 10
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then dblcan_articuloMadre += dDeb10 : strCampo = "deb_10" Else dblcan_articuloMadre += dCre10 : strCampo = "cre_10"
                    strCampo1 = "sal_10"
                    ' Example for a "D" account: dSal10 = 0 and con_debito = 1 give dblSaldo = 1.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal10 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal10 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal10 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal10 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
                ' Month 11 applies the same rules to dDeb11, dCre11, dSal11 and the _11 field
                ' names.
                Case 11
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then dblcan_articuloMadre += dDeb11 : strCampo = "deb_11" Else dblcan_articuloMadre += dCre11 : strCampo = "cre_11"
                    strCampo1 = "sal_11"
                    ' Example: a nature of "d" in lower case matches neither "D" nor "C", because
                    ' the string comparison is case-sensitive by default, so dblSaldo keeps its
                    ' previous value.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal11 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal11 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal11 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal11 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
                ' Month 12 is the last month mapped here. A value of 13 or more falls through to
                ' Case Else.
                Case 12
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 Then dblcan_articuloMadre += dDeb12 : strCampo = "deb_12" Else dblcan_articuloMadre += dCre12 : strCampo = "cre_12"
                    strCampo1 = "sal_12"
                    ' Example for a "C" account: dSal12 = 900 and con_credito = 100 give 1000 in
                    ' the last test.
                    If CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal12 + CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal12 - CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal12 - CDbl(.Rows(lngRow).Cells("con_debito").Value)
                    ElseIf CDbl(.Rows(lngRow).Cells("con_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal12 + CDbl(.Rows(lngRow).Cells("con_credito").Value)
                    End If
                ' A month outside 1 to 12, including the Byte default of 0, changes nothing.
                ' strCampo, strCampo1, dblSaldo and dblcan_articuloMadre keep whatever the last
                ' call left.
                Case Else
            End Select
        End With

    End Sub

#End Region
End Class
