' Saves an opening-balance voucher and rebuilds the current-period NIIF debit, credit and balance
' columns. Guardar refuses an unbalanced voucher, takes the next number for a new header and sets
' the three columns to zero in both account tables. It then walks the detail grid: rows not yet
' stored are posted and saved, and every row has its balances updated and is rolled up through
' Sumar_Valor_Anterior. Receivable and payable splits, flagged by blnCxC and blnCxP, are saved
' after the loop, and the header is updated last. The statements shown here run on mdlVariable.cn
' inside g_Tran.
Imports System.Data.SqlClient
Imports SySObjects.SQL
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb

Partial Public Class frmMovimientoContabilidadSaldoInicialRegistroniif
    Inherits System.Windows.Forms.Form

    Private Sub Guardar()
        ' The debit and credit total labels must match. Answering No closes the form without
        ' saving. Answering Yes just leaves the sub, so the user can correct the entries and save
        ' again.
        If pg.f_Val(lblDeb.Text) <> pg.f_Val(lblCre.Text) Then
            If MsgBox("El comprobante está descuadrado, los saldos no son iguales.  Desea corregirlo?.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, mdlVariable.g_strApp) = MsgBoxResult.No Then
                MsgBox("Ha decidido no corregir el comprobante, por esa razón se eliminaran sus datos.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Me.Close()
            End If
        Else

            ' For a new voucher whose header is not yet saved, the number is read again from the
            ' counter, this time filtered by g_intAñoTrabajo. The saved number can therefore
            ' differ from the one proposed on Load. txtNro.Tag keeps the id_Tmc of that counter
            ' row.
            If mdlVariable.g_blnEditando = False And mdlVariable.g_blnGuardarEncabezado = False Then 'Nuevo Comprobante solicitar el siguiente nro consecutivo de comprobante
                'Solo se ejecuta cunado realmente se debe actualizar el Nro de Comprobante 
                '1. Cuando se le da Nuevo
                '2. Cuando se le da Cancelar y se encuentra en Edicion
                '3. Cuando se le da Cerrar y se encuentra en Modo de Edicion
                'El Numero consecutivo se debe consutar desde la Tabla Tipo de Movimiento Contable
                Dim dtSQL As DataTable = f_dtDataTable("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc='" & Me.Tag & "' and anno= " & mdlVariable.g_intAñoTrabajo & " ;", mdlVariable.g_strConexion)
                If dtSQL.Rows.Count > 0 Then
                    txtNro.Text = (dtSQL.Rows(0)("Con_Tmc") + 1).ToString.PadLeft(8, "0")
                    txtNro.Tag = dtSQL.Rows(0)("id_Tmc")
                End If
                GuardarEncabezado()
            ElseIf Not mdlVariable.g_blnGuardarEncabezado Then 'Encabezado ya Fue Guardado bajo los Datos Suministrado por el Usurio
                If dgv.RowCount > 0 Then 'Se guardó Encabezado y Tiene Detalle para Afectar la Contabilidad del Tercero
                    '1. Guardar Encbezado
                    GuardarEncabezado()
                End If
            End If
            '2. Eliminar los Valores del Debito y Credito Actual en la Tablas de Contabilidad
            f_intSQL("UPDATE contabilidad SET deb_0_niif = 0, cre_0_niif = 0, sal_0_niif = 0", mdlVariable.cn, mdlVariable.g_Tran)
            f_intSQL("UPDATE contabilidad_niif SET deb_0_niif = 0, cre_0_niif = 0, sal_0_niif = 0", mdlVariable.cn, mdlVariable.g_Tran)
            Dim ds As DataSet, blnSumador As String
            For i As Integer = 0 To dgv.RowCount - 1
                ' A zero ide_detalle marks a row not yet stored, and only such rows are posted and
                ' saved. Rows already stored are still included in the recalculated balances.
                If pg.f_Val(dgv.Rows(i).Cells("ide_detalle").Value) = 0 Then
                    AfectarContabilidad(i)
                    GuardarDetalles(i)
                End If
                ActualizarSaldosContabilidad(i)

                ' blnSumador becomes "S" when any current-year row of the account has Aux_ter =
                ' "S". In that case the row for the grid line's third party is rolled up.
                ' Otherwise the first row of the account is used.
                blnSumador = "N"
                ds = f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue_niif='" & f_strLiteral(dgv.Rows(i).Cells("codigo").Value) & "' AND anno_con=" & mdlVariable.g_intAñoActual & ";", "t", mdlVariable.cn, mdlVariable.g_Tran)
                If ds.Tables(0).Rows.Count > 0 Then
                    For i1 As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        If ds.Tables(0).Rows(i1)("Aux_ter") = "S" Then
                            blnSumador = ds.Tables(0).Rows(i1)("Aux_ter")
                            Exit For
                        End If
                    Next
                End If
                If blnSumador = "S" Then
                    ds = f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue_niif ='" & f_strLiteral(dgv.Rows(i).Cells("codigo").Value) & "' AND cod_ter='" & f_strLiteral(dgv.Rows(i).Cells("codigo_tercero").Value) & "' AND anno_con=" & mdlVariable.g_intAñoActual, "t", mdlVariable.cn, mdlVariable.g_Tran)
                    With ds.Tables(0)
                        If .Rows.Count > 0 Then
                            ' When several rows match, only the first one is passed up the
                            ' hierarchy.
                            Sumar_Valor_Anterior(.Rows(0))
                        End If
                    End With
                Else
                    ds = f_dsDataSet("SELECT * FROM contabilidad WHERE cod_cue_niif ='" & f_strLiteral(dgv.Rows(i).Cells("codigo").Value) & "' AND anno_con=" & mdlVariable.g_intAñoActual, "t", mdlVariable.cn, mdlVariable.g_Tran)
                    With ds.Tables(0)
                        If .Rows.Count > 0 Then
                            Sumar_Valor_Anterior(.Rows(0))
                        End If
                    End With
                End If

            Next
            ' The splits are saved only after every detail row has been posted, and the header
            ' update comes last.
            If blnCxC Then GuardarCuentaPorCobrar()
            If blnCxP Then GuardarCuentaPorPagar()
            Actualizar_Encabezado()
        End If
    End Sub
    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal. For example, O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Shared Function f_strLiteral(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function
    ''' <summary>
    ''' Adds the row's deb_0_niif, cre_0_niif and sal_0_niif to the summary rows (cod_ter = '') of
    ''' its account hierarchy in both tables. The branch depends on aux_ter of the first row found
    ''' for the code, which is read with no year filter.
    ''' </summary>
    Private Sub Sumar_Valor_Anterior(ByVal drContabilidad As DataRow)
        Dim ds As DataSet, s As String, strCodigo As String
        s = "SELECT * FROM contabilidad WHERE cod_cue_niif ='" & drContabilidad("cod_cue_niif") & "'"
        ds = f_dsDataSet(s, "t", mdlVariable.cn, mdlVariable.g_Tran)
        If ds.Tables(0).Rows(0)("aux_ter") = "S" Then
            'Acumular Saldos Contables Actual de Pucpg y puc de Grupo
            s = "SELECT * FROM contabilidad WHERE cod_cue_niif ='" & drContabilidad("Cod_cue_niif") & "'"
            ds = f_dsDataSet(s, "t", mdlVariable.cn, mdlVariable.g_Tran)
            ' Lets the form process pending window messages between the many queries of a long
            ' save.
            System.Windows.Forms.Application.DoEvents()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ' Str always writes the number with a period as decimal separator, whatever
                    ' the culture. For example, 1500.5 gives " 1500.5", so the SQL text stays
                    ' valid.
                    s = "UPDATE contabilidad SET deb_0_niif = deb_0_niif + " & Str(drContabilidad("Deb_0_niif")) & ", cre_0_niif = cre_0_niif + " & Str(drContabilidad("Cre_0_niif")) & ", sal_0_niif = sal_0_niif + " & Str(drContabilidad("sal_0_niif")) & " WHERE cod_cue_niif ='" & drContabilidad("cod_cue_niif") & "' AND " _
                        & "cod_ter =''"
                    f_intSQL(s, mdlVariable.cn, mdlVariable.g_Tran)
                    ' In contabilidad_niif the account key column is cod_cue, not cod_cue_niif.
                    s = "UPDATE contabilidad_niif SET deb_0_niif = deb_0_niif + " & Str(drContabilidad("Deb_0_niif")) & ", cre_0_niif = cre_0_niif + " & Str(drContabilidad("Cre_0_niif")) & ", sal_0_niif = sal_0_niif + " & Str(drContabilidad("sal_0_niif")) & " WHERE cod_cue ='" & drContabilidad("cod_cue_niif") & "' AND " _
                        & "cod_ter =''"
                    f_intSQL(s, mdlVariable.cn, mdlVariable.g_Tran)
                    ' For a third-party auxiliary account, its own summary row has just been
                    ' increased, and the walk starts at its parent.
                    strCodigo = .Rows(0).Item("cod_depende_niif")
                    ' Each pass reads the current code's summary row, increases that code, then
                    ' moves to the code's cod_depende_niif. The walk stops at "-". For example, if
                    ' account X has parent B and B has parent "-", X is updated, then B, then the
                    ' loop ends.
                    While strCodigo <> "-"
                        s = "SELECT * FROM contabilidad WHERE cod_cue_niif ='" & strCodigo & "' AND cod_ter =''"
                        ds = f_dsDataSet(s, "t", mdlVariable.cn, mdlVariable.g_Tran)
                        s = "UPDATE contabilidad SET deb_0_niif = deb_0_niif + " & Str(drContabilidad("Deb_0_niif")) & ", cre_0_niif = cre_0_niif + " & Str(drContabilidad("Cre_0_niif")) & ", sal_0_niif = sal_0_niif + " & Str(drContabilidad("sal_0_niif")) & " WHERE cod_cue_niif ='" & strCodigo & "' AND " _
                            & "cod_ter =''"
                        f_intSQL(s, mdlVariable.cn, mdlVariable.g_Tran)
                        s = "UPDATE contabilidad_niif SET deb_0_niif = deb_0_niif + " & Str(drContabilidad("Deb_0_niif")) & ", cre_0_niif = cre_0_niif + " & Str(drContabilidad("Cre_0_niif")) & ", sal_0_niif = sal_0_niif + " & Str(drContabilidad("sal_0_niif")) & " WHERE cod_cue ='" & strCodigo & "' AND " _
                            & "cod_ter =''"
                        f_intSQL(s, mdlVariable.cn, mdlVariable.g_Tran)

                        ' The next code comes from the row selected at the top of this pass. That
                        ' SELECT must come before the code changes.
                        strCodigo = ds.Tables(0).Rows(0).Item("cod_depende_niif")
                    End While
                End If
            End With

        Else
            'Acumular Saldos Contables Actual de Pucpg y puc de Grupo
            s = "SELECT * FROM contabilidad WHERE cod_cue_niif ='" & drContabilidad("Cod_Depende_niif") & "'"
            ds = f_dsDataSet(s, "t", mdlVariable.cn, mdlVariable.g_Tran)
            System.Windows.Forms.Application.DoEvents()
            Dim dts As DataTable = ds.Tables(0)
            With dts
                If .Rows.Count > 0 Then
                    s = "UPDATE contabilidad SET deb_0_niif = deb_0_niif + " & Str(drContabilidad("Deb_0_niif")) & ", cre_0_niif = cre_0_niif + " & Str(drContabilidad("Cre_0_niif")) & ", sal_0_niif = sal_0_niif + " & Str(drContabilidad("sal_0_niif")) & " WHERE cod_cue_niif ='" & drContabilidad("Cod_Depende_niif") & "' AND " _
                        & "cod_ter =''"
                    f_intSQL(s, mdlVariable.cn, mdlVariable.g_Tran)
                    s = "UPDATE contabilidad_niif SET deb_0_niif = deb_0_niif + " & Str(drContabilidad("Deb_0_niif")) & ", cre_0_niif = cre_0_niif + " & Str(drContabilidad("Cre_0_niif")) & ", sal_0_niif = sal_0_niif + " & Str(drContabilidad("sal_0_niif")) & " WHERE cod_cue ='" & drContabilidad("Cod_Depende_niif") & "' AND " _
                        & "cod_ter =''"
                    f_intSQL(s, mdlVariable.cn, mdlVariable.g_Tran)
                    strCodigo = .Rows(0).Item("cod_depende_niif")
                    ' This walk follows the same parent chain as the auxiliary branch and also
                    ' ends at "-".
                    While strCodigo <> "-"
                        s = "SELECT * FROM contabilidad WHERE cod_cue_niif ='" & strCodigo & "' AND cod_ter =''"
                        ds = f_dsDataSet(s, "t", mdlVariable.cn, mdlVariable.g_Tran)
                        s = "UPDATE contabilidad SET deb_0_niif = deb_0_niif + " & Str(drContabilidad("Deb_0_niif")) & ", cre_0_niif = cre_0_niif + " & Str(drContabilidad("Cre_0_niif")) & ", sal_0_niif = sal_0_niif + " & Str(drContabilidad("sal_0_niif")) & " WHERE cod_cue_niif ='" & strCodigo & "' AND " _
                            & "cod_ter =''"
                        f_intSQL(s, mdlVariable.cn, mdlVariable.g_Tran)
                        s = "UPDATE contabilidad_niif SET deb_0_niif = deb_0_niif + " & Str(drContabilidad("Deb_0_niif")) & ", cre_0_niif = cre_0_niif + " & Str(drContabilidad("Cre_0_niif")) & ", sal_0_niif = sal_0_niif + " & Str(drContabilidad("sal_0_niif")) & " WHERE cod_cue ='" & strCodigo & "' AND " _
                            & "cod_ter =''"
                        f_intSQL(s, mdlVariable.cn, mdlVariable.g_Tran)

                        strCodigo = ds.Tables(0).Rows(0).Item("cod_depende_niif")
                    End While
                End If
            End With

        End If
    End Sub
End Class
