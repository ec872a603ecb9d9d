' Works out, for one grid row and one month, which debit, credit and balance fields a posting
' touches, and saves a header row in con_encabezado_cuenta_cero. Both methods communicate only
' through form-level fields. SeleccionarMesMadreCuentaCero reads byMesAfecta, lngRow,
' strNaturalezaCuenta and the twelve sets of dDebN, dCreN and dSalN, and writes strCampo,
' strCampo1, dblSaldo and dblcan_articuloMadre. Those inputs must be set before each call.
' GuardarEncabezadoCuentasCero needs g_strNumeroEncabezadoCuentaCero, lngIdeEncabezadoPresupuesto
' and dblValorDisponibilidad set beforehand, and it leaves the new header's id in
' lngIdeEncabezadoCuentaCero.
Option Explicit On
Option Strict On

Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads row lngRow of Grilla and, for the month in byMesAfecta, puts the side string deb_N or
    ''' cre_N into strCampo and sal_N into strCampo1. It adds that month's dDebN or dCreN to
    ''' dblcan_articuloMadre and computes dblSaldo from dSalN. CInt(lngRow) must be a valid row
    ''' index of Grilla, or the Rows lookup throws. All twelve cases share one pattern, so a change
    ''' to one month has to be repeated in the other eleven.
    ''' </summary>
    Private Sub SeleccionarMesMadreCuentaCero(ByVal Grilla As DataGridView)
        With Grilla
            ' Only the values 1 to 12 match. There is no Case Else, so any other month leaves
            ' strCampo, strCampo1, dblSaldo and dblcan_articuloMadre exactly as they were before
            ' the call.
            Select Case byMesAfecta
                Case 1
                    ' A debit above zero selects the debit side. Any other debit, including 0 or a
                    ' negative amount, falls to the credit side, even when cue_credito is also 0.
                    ' A DBNull cell makes CDbl throw, so both cells need numeric values.
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 Then
                        ' dblcan_articuloMadre is only added to and never reset here. Repeated
                        ' calls therefore accumulate on top of whatever value the field held
                        ' beforehand.
                        dblcan_articuloMadre = dblcan_articuloMadre + dDeb1
                        strCampo = "deb_1"
                    Else
                        dblcan_articuloMadre = dblcan_articuloMadre + dCre1
                        strCampo = "cre_1"
                    End If
                    ' The balance string depends only on the month, not on the side, so strCampo1
                    ' is sal_1 for both debit and credit rows.
                    strCampo1 = "sal_1"
                    ' For nature "D" a debit raises the balance and a credit lowers it, and for
                    ' "C" it is the reverse. For example, with dSal1 = 1000, a debit of 200 gives
                    ' 1200 on a "D" account and 800 on a "C" account. The debit tests come before
                    ' the credit tests, so a row with both amounts above zero uses only the debit.
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal1 + CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        ' Nothing limits the result, so a credit larger than dSal1 on a "D"
                        ' account produces a negative dblSaldo.
                        dblSaldo = dSal1 - CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal1 - CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        ' This is the last test. If it also fails, dblSaldo is not assigned and
                        ' keeps the value from an earlier call. That happens when both amounts are
                        ' at or below zero, or when the nature is anything other than exactly "D"
                        ' or "C" (the comparison is case-sensitive).
                        dblSaldo = dSal1 + CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    End If
                ' Cases 2 to 12 repeat case 1, each using its own month's dDebN, dCreN and dSalN
                ' and the suffix N in the three strings.
                Case 2
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 Then
                        dblcan_articuloMadre = dblcan_articuloMadre + dDeb2
                        strCampo = "deb_2"
                    Else
                        dblcan_articuloMadre = dblcan_articuloMadre + dCre2
                        strCampo = "cre_2"
                    End If
                    strCampo1 = "sal_2"
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal2 + CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal2 - CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal2 - CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal2 + CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    End If
                ' Example for month 3: a row with cue_debito 0 and cue_credito 75 takes the Else
                ' branch. It adds dCre3 to dblcan_articuloMadre, sets strCampo to "cre_3", and on
                ' a "D" account sets dblSaldo to dSal3 - 75.
                Case 3
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 Then
                        dblcan_articuloMadre = dblcan_articuloMadre + dDeb3
                        strCampo = "deb_3"
                    Else
                        dblcan_articuloMadre = dblcan_articuloMadre + dCre3
                        strCampo = "cre_3"
                    End If
                    strCampo1 = "sal_3"
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal3 + CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal3 - CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal3 - CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal3 + CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    End If
                Case 4
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 Then
                        dblcan_articuloMadre = dblcan_articuloMadre + dDeb4
                        strCampo = "deb_4"
                    Else
                        dblcan_articuloMadre = dblcan_articuloMadre + dCre4
                        strCampo = "cre_4"
                    End If
                    strCampo1 = "sal_4"
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal4 + CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal4 - CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal4 - CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal4 + CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    End If
                Case 5
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 Then
                        dblcan_articuloMadre = dblcan_articuloMadre + dDeb5
                        strCampo = "deb_5"
                    Else
                        dblcan_articuloMadre = dblcan_articuloMadre + dCre5
                        strCampo = "cre_5"
                    End If
                    strCampo1 = "sal_5"
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal5 + CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal5 - CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal5 - CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal5 + CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    End If
                ' The quantity added is the stored month value dDeb6 or dCre6, not the amount in
                ' the grid cell. The cell amounts only decide the side and feed the balance.
                Case 6
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 Then
                        dblcan_articuloMadre = dblcan_articuloMadre + dDeb6
                        strCampo = "deb_6"
                    Else
                        dblcan_articuloMadre = dblcan_articuloMadre + dCre6
                        strCampo = "cre_6"
                    End If
                    strCampo1 = "sal_6"
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal6 + CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal6 - CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal6 - CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal6 + CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    End If
                Case 7
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 Then
                        dblcan_articuloMadre = dblcan_articuloMadre + dDeb7
                        strCampo = "deb_7"
                    Else
                        dblcan_articuloMadre = dblcan_articuloMadre + dCre7
                        strCampo = "cre_7"
                    End If
                    strCampo1 = "sal_7"
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal7 + CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal7 - CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal7 - CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal7 + CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    End If
                Case 8
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 Then
                        dblcan_articuloMadre = dblcan_articuloMadre + dDeb8
                        strCampo = "deb_8"
                    Else
                        dblcan_articuloMadre = dblcan_articuloMadre + dCre8
                        strCampo = "cre_8"
                    End If
                    strCampo1 = "sal_8"
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal8 + CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal8 - CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal8 - CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal8 + CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    End If
                Case 9
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 Then
                        dblcan_articuloMadre = dblcan_articuloMadre + dDeb9
                        strCampo = "deb_9"
                    Else
                        dblcan_articuloMadre = dblcan_articuloMadre + dCre9
                        strCampo = "cre_9"
                    End If
                    strCampo1 = "sal_9"
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal9 + CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal9 - CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal9 - CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal9 + CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    End If
                ' From month 10 on, the suffixes have two digits, as in deb_10, cre_10 and sal_10.
                Case 10
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 Then
                        dblcan_articuloMadre = dblcan_articuloMadre + dDeb10
                        strCampo = "deb_10"
                    Else
                        dblcan_articuloMadre = dblcan_articuloMadre + dCre10
                        strCampo = "cre_10"
                    End If
                    strCampo1 = "sal_10"
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal10 + CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal10 - CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal10 - CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal10 + CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    End If
                Case 11
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 Then
                        dblcan_articuloMadre = dblcan_articuloMadre + dDeb11
                        strCampo = "deb_11"
                    Else
                        dblcan_articuloMadre = dblcan_articuloMadre + dCre11
                        strCampo = "cre_11"
                    End If
                    strCampo1 = "sal_11"
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal11 + CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal11 - CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal11 - CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal11 + CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    End If
                ' Month 12 example: cue_debito 0 and cue_credito 50 on a "C" account with dSal12 =
                ' 300 give strCampo "cre_12", strCampo1 "sal_12" and dblSaldo 350.
                Case 12
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 Then
                        dblcan_articuloMadre = dblcan_articuloMadre + dDeb12
                        strCampo = "deb_12"
                    Else
                        dblcan_articuloMadre = dblcan_articuloMadre + dCre12
                        strCampo = "cre_12"
                    End If
                    strCampo1 = "sal_12"
                    If CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal12 + CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "D" Then
                        dblSaldo = dSal12 - CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal12 - CDbl(.Rows(CInt(lngRow)).Cells("cue_debito").Value)
                    ElseIf CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value) > 0 And strNaturalezaCuenta = "C" Then
                        dblSaldo = dSal12 + CDbl(.Rows(CInt(lngRow)).Cells("cue_credito").Value)
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Inserts one header row and then reads it back, to learn the ide_encabezado value the
    ''' database assigned, since the insert does not supply it. Debit and credit are both set to
    ''' dblValorDisponibilidad, so the header always balances. The date is CDate of the mask text
    ''' written as yyyyMMdd, and an unparsable date throws before anything is sent. Single quotes in
    ''' the observation are doubled. Str writes the amounts with a period as decimal separator and a
    ''' leading space for non-negative values.
    ''' </summary>
    Private Sub GuardarEncabezadoCuentasCero()
        Dim tabla As DataTable
        'Guardando el encabezado
        SqlS.f_intSQL("INSERT INTO con_encabezado_cuenta_cero(num_encabezado, fec_encabezado, des_encabezado, deb_encabezado, cre_encabezado, ide_Encabezado_mvto, num_encabezado_mvto, tip_mvto)" &
        " VALUES('" & g_strNumeroEncabezadoCuentaCero & "','" & Format(CDate(mskFechaIngreso.Text), "yyyyMMdd") & "','" & txtObservacion.Text.Replace("'", "''") & "','" & Str(dblValorDisponibilidad) & "','" & Str(dblValorDisponibilidad) & "','" &
        CStr(lngIdeEncabezadoPresupuesto) & "','" & g_strNumeroRegistroPresupuestal & "','RES')", cn, Nothing)
        ' The row is found by the movement id and type 'RES', newest ide_encabezado first. When
        ' several headers exist for the same movement, the highest id is taken. The insert goes
        ' through cn, while this read opens g_strConexion.
        tabla = SqlS.f_dtDataTable("SELECT * FROM CON_ENCABEZADO_CUENTA_CERO WHERE ide_encabezado_mvto =" & CStr(lngIdeEncabezadoPresupuesto) & " AND tip_mvto = 'RES' ORDER BY ide_encabezado DESC", g_strConexion)
        ' If the query returns no row, Rows(0) throws and lngIdeEncabezadoCuentaCero keeps its
        ' previous value.
        lngIdeEncabezadoCuentaCero = CLng(tabla.Rows(0).Item("ide_encabezado"))
    End Sub

End Class
