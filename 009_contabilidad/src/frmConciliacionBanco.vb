''' <summary>
''' Reconciles one bank account, the row currently selected in frmSelCueConciliacion.dgvCuenta, up
''' to a cut-off date that defaults to the last day of the working month (g_bytMes, g_intAñoActual).
''' On Accept it saves the statement balance and then works inside one transaction.
''' SeleccionarMovimientos rebuilds the CON_CONCILIACION work table with pending cheques and
''' entries, and MesConciliacion computes the book balance. Every row is then stamped,
''' ActualizarValores signs the values, and SumarValorCheque totals debits and credits so the
''' adjusted balance can be stored. After the commit, the month is marked closed when the absolute
''' balances match, and a Crystal report is printed. The rbtno button selects the traditional
''' accounts; otherwise the NIIF columns are used, and the steps must run in this order because each
''' reads what the previous one wrote.
''' </summary>
Public Class frmConciliacionBanco
    ''' <summary>
    ''' Set by Calcular_Ultimo_Dia and read in the Shown handler to build the default cut-off date.
    ''' </summary>
    Private bytUltimoDia As Byte
    Private strMes As String
    Private sMesCon As String
    Private dSaldoConta As Double
    Private cEGR, cCON, cNBT, cNDB, cCDC As Double
    ''' <summary>
    ''' dblSaldoContabilidad comes from MesConciliacion, and dblDebito and dblCredito come from
    ''' SumarValorCheque; btnAceptar_Click combines them into SUM_CHE.
    ''' </summary>
    Private dblSaldoContabilidad, dblDebito, dblCredito As Double
    Private Sub frmConciliacionBanco_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the instance as soon as it closes, so a closed form cannot be shown again.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Derives the last day of g_bytMes in g_intAñoActual with the Gregorian leap rule. Years
    ''' divisible by 4 qualify unless they are centuries not divisible by 400, so a year ending in
    ''' 00 that is divisible by 400 gives 29 and one that is not gives 28.
    ''' </summary>
    Private Sub Calcular_Ultimo_Dia()
        If g_bytMes = 4 Or g_bytMes = 6 Or g_bytMes = 9 Or g_bytMes = 11 Then
            bytUltimoDia = 30
        ElseIf g_bytMes = 1 Or g_bytMes = 3 Or g_bytMes = 5 Or g_bytMes = 7 Or g_bytMes = 8 Or g_bytMes = 10 Or g_bytMes = 12 Then
            bytUltimoDia = 31
        Else
            If g_intAñoActual Mod 4 = 0 And (g_intAñoActual Mod 100 <> 0 Or g_intAñoActual Mod 400 = 0) Then
                bytUltimoDia = 29
            Else
                bytUltimoDia = 28
            End If
        End If
        ' Zero-pads the month so the Shown handler can build a "dd/MM/yyyy" string, for example
        ' month 3 becomes "03".
        If g_bytMes < 10 Then
            strMes = "0" & g_bytMes
        Else
            strMes = g_bytMes
        End If
    End Sub
    Sub New()
        InitializeComponent()
        ' Starts the statement balance with whatever f_Val(0) returns.
        Me.txtExtracto.Text = f_Val(0)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' SQL literal, for example
    ''' O'Neil becomes O''Neil. Convert.ToString turns Nothing and DBNull into an empty string.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' An empty statement box is refilled with f_Val(0) and the function returns True without
    ''' reaching the date check. Otherwise mskFec must pass f_blnFechaCorrecta, or the function
    ''' returns False and btnAceptar_Click stops.
    ''' </summary>
    Private Function DatosOk() As Boolean
        DatosOk = False
        If Me.txtExtracto.TextLength = 0 Then
            Me.txtExtracto.Text = f_Val(0)
        ElseIf Not (f_blnFechaCorrecta(Me.mskFec, True)) Then
            Exit Function
        End If
        DatosOk = True
    End Function

    ''' <summary>
    ''' Book balance = opening balance of the year (Sal_0, or Sal_0_niif for NIIF) + posted debits −
    ''' posted credits through month g_bytMes. Example: opening 1000, debits 500, credits 200 gives
    ''' 1300. With no movements only the opening balance is used. An account without a CONTABILIDAD
    ''' row for that year raises an error in Rows(0), which the caller's On Error handler catches.
    ''' </summary>
    Private Sub MesConciliacion()
        Dim dsdataset As DataSet
        Dim sql As String
        Dim dss As DataSet
        With frmSelCueConciliacion.dgvCuenta
            ' Traditional mode matches COD_CUE on accounts flagged tradicional. The NIIF branch
            ' matches accounts flagged niif and matches detail on cod_cue_niif, still using the
            ' grid's cod_cue value.
            If Me.rbtno.Checked Then
                sql = "SELECT * FROM CONTABILIDAD WHERE COD_CUE ='" & _
                SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "' AND " & _
                "tradicional  = 'S' and " & _
                "ANNO_CON ='" & Year(CDate(Me.mskFec.Text)) & "'"
                ' Runs on cn inside g_Tran, so it reads through the open transaction.
                dsdataset = f_dsDataSet(sql, "t", cn, g_Tran)
                sql = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & g_intAñoActual & _
                "' AND MONTH(fec_enc) <='" & g_bytMes & "' " & _
                "AND cod_cue = '" & SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "' " & _
                "GROUP BY cod_cue " & _
                "ORDER BY cod_cue"
            Else
                sql = "SELECT * FROM CONTABILIDAD WHERE COD_CUE ='" & _
                SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "' AND " & _
                "niif = 'S' and " & _
                "ANNO_CON ='" & Year(CDate(Me.mskFec.Text)) & "'"
                dsdataset = f_dsDataSet(sql, "t", cn, g_Tran)
                sql = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito FROM view_con_encabezado_detalle WHERE YEAR(fec_enc) ='" & g_intAñoActual & _
                "' AND MONTH(fec_enc) <='" & g_bytMes & "' " & _
                "AND cod_cue_niif = '" & SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "' " & _
                "GROUP BY cod_cue_niif " & _
                "ORDER BY cod_cue_niif"
            End If
        End With
        ' Executes whichever grouped debit/credit query the branch built; the group has at most
        ' one row because it is filtered to a single account.
        dss = f_dsDataSet(sql, "t", cn, g_Tran)
        If Me.rbtno.Checked Then
            If dss.Tables(0).Rows.Count > 0 Then
                Me.dblSaldoContabilidad = dsdataset.Tables(0).Rows(0)("Sal_0") + dss.Tables(0).Rows(0)("debito") - dss.Tables(0).Rows(0)("credito")
            Else
                Me.dblSaldoContabilidad = dsdataset.Tables(0).Rows(0)("Sal_0")
            End If
        Else
            If dss.Tables(0).Rows.Count > 0 Then
                Me.dblSaldoContabilidad = dsdataset.Tables(0).Rows(0)("Sal_0_niif") + dss.Tables(0).Rows(0)("debito") - dss.Tables(0).Rows(0)("credito")
            Else
                Me.dblSaldoContabilidad = dsdataset.Tables(0).Rows(0)("Sal_0_niif")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Inserts one header row of balances only when the work table is empty, then sets each row's
    ''' VLR_CHE sign by movement type. For types other than EGR, a debit stays positive and a credit
    ''' becomes negative; EGR is reversed. Example: CRE_CHE 250 gives −250 for a non-EGR row and 250
    ''' for an EGR row.
    ''' </summary>
    Private Sub ActualizarValores()
        Dim sql As String
        Dim dss As DataSet
        Dim i As Integer
        ' The snapshot is taken before the header insert, so the loop below never visits that
        ' header row.
        sql = "SELECT * FROM CON_CONCILIACION;"
        dss = f_dsDataSet(sql, "t", cn, g_Tran)
        With frmSelCueConciliacion.dgvCuenta
            If dss.Tables(0).Rows.Count = 0 Then
                If Me.rbtno.Checked Then
                    sql = "INSERT INTO CON_CONCILIACION(SAL_CON, SAL_EXT, MES_CON, ANNO_CON, COD_CUE, NOM_CUE)" & _
                    "VALUES(" & Str(Me.dblSaldoContabilidad) & "," & Str(Me.txtExtracto.Text) & _
                    ",'" & UCase(MonthName(Month(CDate(Me.mskFec.Text)))) & "','" & g_intAñoActual & "','" & _
                    SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "','" & _
                    SqlTexto(.Rows(.CurrentRow.Index).Cells("nom_cue").Value) & "');"
                Else
                    sql = "INSERT INTO CON_CONCILIACION(SAL_CON, SAL_EXT, MES_CON, ANNO_CON, COD_CUE, NOM_CUE)" & _
                    "VALUES(" & Str(Me.dblSaldoContabilidad) & "," & Str(Me.txtExtracto.Text) & _
                    ",'" & UCase(MonthName(Month(CDate(Me.mskFec.Text)))) & "','" & g_intAñoActual & "','" & _
                    SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "','" & _
                    SqlTexto(.Rows(.CurrentRow.Index).Cells("nom_cue_niif").Value) & "');"
                End If
                f_intSQL(sql, cn, g_Tran)
            End If
        End With
        With dss.Tables(0)
            For i = 0 To .Rows.Count - 1
                ' Each UPDATE matches every row with the same NUM_COM and COD_TMC, so rows sharing
                ' both end up with the value computed for the last one processed.
                If .Rows(i).Item("COD_TMC") <> "EGR" Then
                    If .Rows(i).Item("DEB_CHE") > 0 Then
                        sql = "UPDATE CON_CONCILIACION SET VLR_CHE='" & Str(.Rows(i).Item("DEB_CHE")) & "' WHERE NUM_COM='" & _
                        SqlTexto(.Rows(i).Item("NUM_COM")) & "' " & _
                        "AND COD_TMC='" & SqlTexto(.Rows(i).Item("COD_TMC")) & "';"
                    Else
                        sql = "UPDATE CON_CONCILIACION SET VLR_CHE='" & Str(.Rows(i).Item("CRE_CHE") * (-1)) & "' WHERE NUM_COM='" & _
                        SqlTexto(.Rows(i).Item("NUM_COM")) & "' " & _
                        "AND COD_TMC='" & SqlTexto(.Rows(i).Item("COD_TMC")) & "';"
                    End If
                ElseIf .Rows(i).Item("COD_TMC") = "EGR" Then
                    If .Rows(i).Item("DEB_CHE") > 0 Then
                        sql = "UPDATE CON_CONCILIACION SET VLR_CHE='" & Str(.Rows(i).Item("DEB_CHE") * (-1)) & "' WHERE NUM_COM='" & _
                        SqlTexto(.Rows(i).Item("NUM_COM")) & "' " & _
                        "AND COD_TMC='" & SqlTexto(.Rows(i).Item("COD_TMC")) & "';"
                    Else
                        sql = "UPDATE CON_CONCILIACION SET VLR_CHE='" & Str(.Rows(i).Item("CRE_CHE")) & "' WHERE NUM_COM='" & _
                        SqlTexto(.Rows(i).Item("NUM_COM")) & "' " & _
                        "AND COD_TMC='" & SqlTexto(.Rows(i).Item("COD_TMC")) & "';"
                    End If
                End If
                f_intSQL(sql, cn, g_Tran)
            Next
        End With
    End Sub
    ''' <summary>
    ''' Rows arrive here already stamped with one cod_cue by btnAceptar_Click, so the first group
    ''' holds the account's totals. An empty table yields 0 for both sums.
    ''' </summary>
    Private Sub SumarValorCheque()
        Dim sql As String
        Dim dss As DataSet
        sql = "SELECT cod_cue, SUM(deb_che) AS debito, SUM(cre_che) AS credito FROM CON_CONCILIACION GROUP BY cod_cue"
        dss = f_dsDataSet(sql, "t", cn, g_Tran)
        With dss.Tables(0)
            If .Rows.Count > 0 Then
                Me.dblDebito = .Rows(0)("debito")
                Me.dblCredito = .Rows(0)("credito")
            Else
                Me.dblDebito = 0
                Me.dblCredito = 0
            End If
        End With
    End Sub


    ''' <summary>
    ''' Loads the report file from the Reportes folder under the application directory. It passes
    ''' the entity and a title as quoted formula literals and binds con_conciliacion read through
    ''' g_strConexion, which is why it is called only after the commit. Any error jumps to
    ''' SALIR_Click, and the normal path also falls through to that label, where f_blnError is
    ''' called.
    ''' </summary>
    Private Sub Imprimir()
        On Error GoTo SALIR_Click
        Dim dtDatos As DataTable
        Dim sql As String
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        dtDatos = f_dtDataTable("SELECT * FROM configuracion", g_strConexion)
        With frmReporteNet
            .Text = "Conciliación de Bancos"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Conciliacion_Bancos.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strInformacion) & "'"
                ' The formula text needs its own single quotes because Crystal reads it as a
                ' string expression.
                .DataDefinition.FormulaFields("informacion").Text = "'CONCILIACION BANCARIA DEL MES DE " & UCase(MonthName(Month(CDate(Me.mskFec.Text)))) & " DE " & g_intAñoActual & "'"
                sql = "SELECT * FROM con_conciliacion "
                .SetDataSource(f_dtDataTable(sql, g_strConexion))
            End With
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
            .ShowDialog()
        End With
SALIR_Click:
        Dim bret As String = ""
        f_blnError(bret)
    End Sub
    ''' <summary>
    ''' Clears the work table and refills it with everything pending at the cut-off date in mskFec,
    ''' passed as yyyyMMdd literals. It adds hand cheques never reconciled, hand cheques registered
    ''' but reconciled after the period, and, for each movement type, posted entries never
    ''' reconciled or reconciled in a month starting after the cut-off.
    ''' </summary>
    Private Sub SeleccionarMovimientos()
        Dim sql As String
        Dim dds As DataSet
        Dim dss As DataSet
        Dim i As Integer

        sql = "DELETE FROM CON_CONCILIACION;"
        ' Nothing filters the DELETE, so the table holds only the current run's rows.
        f_intSQL(sql, cn, g_Tran)

        sql = "SELECT * FROM con_conciliacion_cheque_mano "
        dss = f_dsDataSet(sql, "t", cn, g_Tran)

        With frmSelCueConciliacion.dgvCuenta
            ' This checks whether the cheque table has any rows at all, not rows for this account;
            ' the inserts themselves filter by account.
            If dss.Tables(0).Rows.Count > 0 Then
                sql = "INSERT INTO CON_CONCILIACION(cod_tmc, nro_che, deb_che, cre_che, vlr_che, fec_che, num_com, ben_che) " & _
                             "SELECT cod_comprobante, num_cheque, deb_comprobante, cre_comprobante, val_cheque, fec_cheque, num_comprobante, nom_tercero" & _
                             " FROM con_conciliacion_cheque_mano" & _
                             " WHERE cod_cuenta='" & SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "' AND " & _
                             "mes_conciliado =0 AND " & _
                             "fec_cheque <='" & Format(CDate(Me.mskFec.Text), "yyyyMMdd") & "' " & _
                             "ORDER BY fec_cheque"
                f_intSQL(sql, cn, g_Tran)

                ' Compares year and month together. With period month 11, a cheque reconciled in
                ' month 1 of the following year counts as still pending.
                sql = "INSERT INTO CON_CONCILIACION(cod_tmc, nro_che, deb_che, cre_che, vlr_che, fec_che, num_com, ben_che) " & _
                           "SELECT cod_comprobante, num_cheque, deb_comprobante, cre_comprobante, val_cheque, fec_cheque, num_comprobante, nom_tercero" & _
                           " FROM con_conciliacion_cheque_mano" & _
                           " WHERE cod_cuenta='" & SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "' AND " & _
                           "fec_cheque <='" & Format(CDate(Me.mskFec.Text), "yyyyMMdd") & "' AND " & _
                           "reg_cheque ='S' AND (año_conciliado >'" & g_intAñoActual & "' OR " & _
                           "(año_conciliado ='" & g_intAñoActual & "' AND mes_conciliado >" & g_bytMes & ")) " & _
                           "ORDER BY fec_cheque"
                f_intSQL(sql, cn, g_Tran)
            End If


            ' One pair of inserts per movement type, in COD_TMC order.
            sql = "SELECT * FROM CON_TIPO_MOVIMIENTO ORDER BY COD_TMC"
            dds = f_dsDataSet(sql, "t", cn, g_Tran)
            For i = 0 To dds.Tables(0).Rows.Count - 1
                If Me.rbtno.Checked Then
                    sql = "INSERT INTO CON_CONCILIACION (COD_TMC, NRO_CHE, DEB_CHE, CRE_CHE, VLR_CHE, FEC_CHE, NUM_COM, BEN_CHE) " & _
                    "SELECT COD_TMC, NUM_DOC, DEB_DET, CRE_DET, VLR_DOC, FEC_ENC, NUM_ENC, NOM_TER FROM VIEW_CON_ENCABEZADO_DETALLE " & _
                    "WHERE COD_CUE='" & SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "' AND " & _
                    "COD_TMC='" & SqlTexto(dds.Tables(0).Rows(i)("Cod_Tmc")) & "' AND " & _
                    "Mes_Conciliado =0 AND " & _
                    "Fec_Enc <='" & Format(CDate(Me.mskFec.Text), "yyyyMMdd") & "' " & _
                    "ORDER BY FEC_ENC;"
                    f_intSQL(sql, cn, g_Tran)
                    sql = "INSERT INTO CON_CONCILIACION (COD_TMC, NRO_CHE, DEB_CHE, CRE_CHE, VLR_CHE, FEC_CHE, NUM_COM, BEN_CHE) " & _
                                 "SELECT COD_TMC, NUM_DOC, DEB_DET, CRE_DET, VLR_DOC, FEC_ENC, NUM_ENC, NOM_TER FROM VIEW_CON_ENCABEZADO_DETALLE " & _
                    "WHERE EXISTS (SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE ISDATE(CAST(año_conciliado AS VARCHAR) + CASE WHEN mes_conciliado < 10 THEN '0' + CAST(mes_conciliado AS VARCHAR) ELSE CAST(mes_conciliado AS VARCHAR) END + '01') = 1 )" & _
                    " AND mes_conciliado <> 0 AND " & _
                                    "CAST(CAST(año_conciliado as varchar) + CASE WHEN mes_conciliado < 10 THEN '0' + CAST(mes_conciliado AS VARCHAR) ELSE CAST(mes_conciliado AS VARCHAR) END + '01' AS datetime) >'" & Format(CDate(Me.mskFec.Text), "yyyyMMdd") & "' AND " & _
                                    "fec_enc <='" & Format(CDate(Me.mskFec.Text), "yyyyMMdd") & "' AND " & _
                                    "COD_TMC ='" & SqlTexto(dds.Tables(0).Rows(i)("Cod_Tmc")) & "' AND " & _
                                    "COD_CUE='" & SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "'"
                Else
                    sql = "INSERT INTO CON_CONCILIACION (COD_TMC, NRO_CHE, DEB_CHE, CRE_CHE, VLR_CHE, FEC_CHE, NUM_COM, BEN_CHE) " & _
                    "SELECT COD_TMC, NUM_DOC, DEB_DET, CRE_DET, VLR_DOC, FEC_ENC, NUM_ENC, NOM_TER FROM VIEW_CON_ENCABEZADO_DETALLE " & _
                    "WHERE COD_CUE_niif='" & SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "' AND " & _
                    "COD_TMC='" & SqlTexto(dds.Tables(0).Rows(i)("Cod_Tmc")) & "' AND " & _
                    "Mes_Conciliado =0 AND " & _
                    "Fec_Enc <='" & Format(CDate(Me.mskFec.Text), "yyyyMMdd") & "' " & _
                    "ORDER BY FEC_ENC;"
                    f_intSQL(sql, cn, g_Tran)
                    sql = "INSERT INTO CON_CONCILIACION (COD_TMC, NRO_CHE, DEB_CHE, CRE_CHE, VLR_CHE, FEC_CHE, NUM_COM, BEN_CHE) " & _
                                 "SELECT COD_TMC, NUM_DOC, DEB_DET, CRE_DET, VLR_DOC, FEC_ENC, NUM_ENC, NOM_TER FROM VIEW_CON_ENCABEZADO_DETALLE " & _
                    "WHERE EXISTS (SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE ISDATE(CAST(año_conciliado AS VARCHAR) + CASE WHEN mes_conciliado < 10 THEN '0' + CAST(mes_conciliado AS VARCHAR) ELSE CAST(mes_conciliado AS VARCHAR) END + '01') = 1 )" & _
                    " AND mes_conciliado <> 0 AND " & _
                                    "CAST(CAST(año_conciliado as varchar) + CASE WHEN mes_conciliado < 10 THEN '0' + CAST(mes_conciliado AS VARCHAR) ELSE CAST(mes_conciliado AS VARCHAR) END + '01' AS datetime) >'" & Format(CDate(Me.mskFec.Text), "yyyyMMdd") & "' AND " & _
                                    "fec_enc <='" & Format(CDate(Me.mskFec.Text), "yyyyMMdd") & "' AND " & _
                                    "COD_TMC ='" & SqlTexto(dds.Tables(0).Rows(i)("Cod_Tmc")) & "' AND " & _
                                    "COD_CUE_niif='" & SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "'"
                End If
                ' Executes the second insert of whichever branch ran; only the first insert is
                ' executed inside the branch.
                f_intSQL(sql, cn, g_Tran)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Disabling both buttons and the control box keeps the user from closing or re-running the
    ''' form mid-transaction. They are re-enabled only on the error path, because success closes the
    ''' form.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim sql As String
        Dim dtDatos As DataTable
        Dim CDbAbs As Double
        Dim CDbExt As Double
        If Not DatosOk() Then Exit Sub
        On Error GoTo SALIR_Click
        Me.btnAceptar.Enabled = False
        Me.btnCancelar.Enabled = False
        Me.ControlBox = False
        With frmSelCueConciliacion.dgvCuenta
            ' The existing row is read through g_strConexion before the transaction begins and
            ' decides between insert and update of the statement balance.
            sql = "SELECT * FROM con_conciliacion_saldo_estracto WHERE cod_cuenta ='" & _
                   SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "' AND " & _
                    "mes_conciliacion ='" & Month(CDate(Me.mskFec.Text)) & "' AND " & _
                    "año_conciliacion ='" & Year(CDate(Me.mskFec.Text)) & "'"
            dtDatos = f_dtDataTable(sql, g_strConexion)
            ' This transaction spans saving the statement, rebuilding the work table and every
            ' update, up to the commit below.
            g_Tran = cn.BeginTransaction()
            If dtDatos.Rows.Count = 0 Then
                sql = "INSERT INTO con_conciliacion_saldo_estracto (cod_cuenta, nom_cuenta, fec_conciliacion, sal_estracto, mes_conciliacion, año_conciliacion) " & _
                        "VALUES('" & _
                        SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "','" & _
                        SqlTexto(.Rows(.CurrentRow.Index).Cells("nom_cue").Value) & "','" & _
                        Format(CDate(Me.mskFec.Text), "yyyyMMdd") & "','" & _
                        Str(Me.txtExtracto.Text) & "','" & _
                        Month(CDate(Me.mskFec.Text)) & "','" & _
                        Year(CDate(Me.mskFec.Text)) & "')"
            Else
                sql = "UPDATE con_conciliacion_saldo_estracto SET sal_estracto ='" & Str(Me.txtExtracto.Text) & _
                "' WHERE cod_cuenta ='" & SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "' AND " & _
                 "mes_conciliacion ='" & Month(CDate(Me.mskFec.Text)) & "' AND " & _
                    "año_conciliacion ='" & Year(CDate(Me.mskFec.Text)) & "'"
            End If
            f_intSQL(sql, cn, g_Tran)
        End With

        Call SeleccionarMovimientos()
        ' Must follow SeleccionarMovimientos and precede the stamp below, which writes
        ' dblSaldoContabilidad into sal_con.
        Call MesConciliacion()
        With frmSelCueConciliacion.dgvCuenta
            If Me.rbtno.Checked Then
                ' With no WHERE clause, every work-table row gets the run date, both balances, the
                ' month name, the year and the account. The report and SumarValorCheque rely on
                ' this shared cod_cue.
                sql = "UPDATE CON_CONCILIACION SET fec_con ='" & Format(Now(), "yyyyMMdd") & "',sal_con ='" & Str(Me.dblSaldoContabilidad) & _
                "', sal_ext ='" & Str(Me.txtExtracto.Text) & _
                "',mes_con ='" & UCase(MonthName(Month(CDate(Me.mskFec.Text)))) & _
                "',anno_con ='" & g_intAñoActual & "',cod_cue ='" & _
                SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "'," & _
                "nom_cue ='" & SqlTexto(.Rows(.CurrentRow.Index).Cells("nom_cue").Value) & "';"
            Else
                sql = "UPDATE CON_CONCILIACION SET fec_con ='" & Format(Now(), "yyyyMMdd") & "',sal_con ='" & Str(Me.dblSaldoContabilidad) & _
                "', sal_ext ='" & Str(Me.txtExtracto.Text) & _
                "',mes_con ='" & UCase(MonthName(Month(CDate(Me.mskFec.Text)))) & _
                "',anno_con ='" & g_intAñoActual & "',cod_cue ='" & _
                SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "'," & _
                "nom_cue ='" & SqlTexto(.Rows(.CurrentRow.Index).Cells("nom_cue_niif").Value) & "';"
            End If
            f_intSQL(sql, cn, g_Tran)
        End With
        ' When movements were inserted the table is no longer empty, so ActualizarValores adds its
        ' header row only when there were no movements.
        Call ActualizarValores()
        Call SumarValorCheque()
        ' Adjusted balance = book balance − debits + credits. Example: 1300 − 400 + 150 gives
        ' 1050.
        sql = "UPDATE CON_CONCILIACION SET SUM_CHE ='" & Str(Me.dblSaldoContabilidad - Me.dblDebito + Me.dblCredito) & "';"
        f_intSQL(sql, cn, g_Tran)
        g_Tran.Commit()

        ' Reads through g_strConexion after the commit. Rows(0) is present because
        ' ActualizarValores inserts a header row whenever the table is empty.
        dtDatos = f_dtDataTable("SELECT * FROM con_conciliacion ", g_strConexion)
        ' Both figures are compared as absolute values, so opposite sign conventions still match.
        ' Example: sum_che −1050 and sal_ext 1050 give a difference of 0.
        If dtDatos.Rows(0)("sum_che") < 0 Then
            CDbAbs = dtDatos.Rows(0)("sum_che") * (-1)
        Else
            CDbAbs = dtDatos.Rows(0)("sum_che")
        End If
        If dtDatos.Rows(0)("sal_ext") < 0 Then
            CDbExt = dtDatos.Rows(0)("sal_ext") * (-1)
        Else
            CDbExt = dtDatos.Rows(0)("sal_ext")
        End If

        If (CDbAbs - CDbExt) = 0 Then
            ' A separate short transaction only flags mes_cerrado = 'S' for the account, month and
            ' year of the cut-off.
            g_Tran = cn.BeginTransaction()
            f_intSQL("UPDATE con_conciliacion_saldo_estracto SET mes_cerrado ='S' WHERE cod_cuenta ='" & _
            SqlTexto(frmSelCueConciliacion.dgvCuenta.Rows(frmSelCueConciliacion.dgvCuenta.CurrentRow.Index).Cells("cod_cue").Value) & "' AND " & _
                           "mes_conciliacion ='" & Month(CDate(Me.mskFec.Text)) & "' AND " & _
                           "año_conciliacion ='" & Year(CDate(Me.mskFec.Text)) & "'", cn, g_Tran)
            g_Tran.Commit()
        End If
        Me.Refresh()
        Call Imprimir()
        ' After Close, execution still reaches SALIR_Click.
        Me.Close()
' Both the success path and any error reach this label. When f_blnError returns True, g_Tran is
' rolled back through DeshacerTransaccion and the controls are restored so the user can retry.
SALIR_Click:
        Dim bas As String = ""
        If f_blnError(bas) Then
            DeshacerTransaccion(g_Tran)
            Me.btnAceptar.Enabled = True
            Me.btnCancelar.Enabled = True
            Me.ControlBox = True
        End If
    End Sub

    ''' <summary>
    ''' Turns off the NIIF option when g_strnormaniif is "N"; any error in this check is ignored.
    ''' </summary>
    Private Sub frmConciliacionBanco_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        If g_strnormaniif = "N" Then
            Me.rbtsi.Enabled = False
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Sets the cut-off to the last day of the working month and prefills the statement box when a
    ''' balance was already saved for that account, month and year.
    ''' </summary>
    Private Sub frmConciliacionBanco_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim sql As String
        Dim dtDatos As DataTable
        Call Calcular_Ultimo_Dia()
        ' The date string is assembled as day/month/year, for example 29/02/yyyy for month 2 of a
        ' leap year.
        Me.mskFec.Text = Format(CDate(bytUltimoDia & "/" & strMes & "/" & g_intAñoActual), "dd/MM/yyyy")
        With frmSelCueConciliacion.dgvCuenta
            sql = "SELECT * FROM con_conciliacion_saldo_estracto WHERE cod_cuenta ='" & _
                     SqlTexto(.Rows(.CurrentRow.Index).Cells("cod_cue").Value) & "' AND " & _
                      "mes_conciliacion ='" & Month(CDate(Me.mskFec.Text)) & "' AND " & _
                      "año_conciliacion ='" & Year(CDate(Me.mskFec.Text)) & "'"
        End With
        dtDatos = f_dtDataTable(sql, g_strConexion)
        If dtDatos.Rows.Count > 0 Then
            ' A saved balance is shown with two decimals.
            Me.txtExtracto.Text = FormatNumber(dtDatos.Rows(0)("sal_estracto"), 2)
        End If
        Dim dtDatosF As DataGridView = frmSelCueConciliacion.dgvCuenta

        dtDatosF = Nothing
    End Sub

    Private Sub txtExtracto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExtracto.Leave
        ' Normalises the entry to two decimals with the current culture's group separators, so
        ' later Str calls receive a consistently formatted number.
        Me.txtExtracto.Text = Format(f_Val(Me.txtExtracto.Text), "N2")
    End Sub
End Class
