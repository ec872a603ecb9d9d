' Builds the next year's budget or carries accounting balances into a new year, based on which
' mode flag the main window set before this form opened. Both paths start at the accept button.
' Budget creation checks both years, copies last year's budget rows through PRESUPUESTO_AUX under
' the new year, and inserts them into presupuesto. The balance transfer loads last year's accounts
' into CONTABILIDAD_AUX, rebuilds the year's debits and credits up each account's parent chain and
' per third party, and writes each result as the new year's opening balance. Every write goes
' through the shared cn and g_Tran, so a transaction must be open first.
Option Strict Off
Option Explicit On

Public Class frmCrearpresupuesto

    ''' <summary>
    ''' Holds only the statement currently being built. Every method overwrites it before each call
    ''' to SqlS, so nothing carries over between steps.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Scratch value for one row's closing balance in Trasladar_Saldos_Iniciales. It is reset to
    ''' zero at the start of each row.
    ''' </summary>
    Private dblSaldo As Double

    ''' <summary>
    ''' Concatenating with "" turns Nothing into an empty string. Doubling single quotes lets the
    ''' value sit inside a quoted SQL literal, so "it's" becomes "it''s".
    ''' </summary>
    Private Function f_strValorSQL(ByVal objValor As Object) As String

        Return Replace(objValor & "", "'", "''")

    End Function

    ''' <summary>
    ''' The default False locks the form while a long process runs, so the user cannot close it or
    ''' start it twice. The error handlers pass True to unlock it again.
    ''' </summary>
    Private Sub ActivarMenus(Optional ByVal blnActivarDesactivar As Boolean = False)

        Me.ControlBox = blnActivarDesactivar
        Me.btnAceptar.Enabled = blnActivarDesactivar
        Me.btnCancelar.Enabled = blnActivarDesactivar

    End Sub

    ''' <summary>
    ''' Checks only that both year boxes are non-empty, focusing the first empty one. It does not
    ''' check that the text is a valid year.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        ' When either box is empty, the method falls through and returns the default False.
        If Not (txtAñoAnterior.TextLength > 0) Then
            MsgBox("Digite el año del presupuesto para tomar los datos.", MsgBoxStyle.Information, g_strApp)
            txtAñoAnterior.Focus()

        ElseIf Not (txtAñoNuevo.TextLength > 0) Then
            MsgBox("Digite el nuevo año presupuesto donde copiar los datos.", MsgBoxStyle.Information, g_strApp)
            txtAñoNuevo.Focus()

        Else
            Return True

        End If

    End Function

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Only sets the window title. The work actually done is chosen again from the
        ' mdiContabilidad flags when Accept is clicked.
        If mdiContabilidad.blnCrearPlanContable Then
            Me.Text = "Crear Plan Contable"
        ElseIf mdiContabilidad.blnTrasladarSaldos Then
            Me.Text = "Traslado de Saldos Contables"
        End If

    End Sub

    Private Sub frmCrearpresupuesto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Clears both mode flags so the next opening of this form does not inherit the previous
        ' mode.
        mdiContabilidad.blnCrearPlanContable = False
        mdiContabilidad.blnTrasladarSaldos = False
        Cursor.Current = Cursors.Arrow

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Zeroes periods 0 to 14 of debits, credits and balances on every CONTABILIDAD_AUX row, in
    ''' three statements. It runs inside the caller's g_Tran, so a transaction must already be open.
    ''' </summary>
    Private Sub Saldos_En_Cero()

        'SALDOS INICIALES
        m_strSQL = "UPDATE CONTABILIDAD_AUX SET Deb_0 = 0, Deb_1 = 0, Deb_2 = 0, Deb_3 = 0, Deb_4 = 0, " & _
                                                "Deb_5 = 0, Deb_6 = 0, Deb_7 = 0, Deb_8 = 0, Deb_9 = 0, " & _
                                                "Deb_10 = 0, Deb_11 = 0, Deb_12 = 0, Deb_13 = 0, Deb_14 = 0"

        SqlS.f_intSQL(m_strSQL, cn, g_Tran)

        m_strSQL = "UPDATE CONTABILIDAD_AUX SET Cre_0 = 0, Cre_1 = 0, Cre_2 = 0, Cre_3 = 0, Cre_4 = 0, " & _
                                                "Cre_5 = 0, Cre_6 = 0, Cre_7 = 0, Cre_8 = 0, Cre_9 = 0, " & _
                                                "Cre_10 = 0, Cre_11 = 0, Cre_12 = 0, Cre_13 = 0, Cre_14 = 0"

        SqlS.f_intSQL(m_strSQL, cn, g_Tran)

        m_strSQL = "UPDATE CONTABILIDAD_AUX SET Sal_0 = 0, Sal_1 = 0, Sal_2 = 0, Sal_3 = 0, Sal_4 = 0, " & _
                                                "Sal_5 = 0, Sal_6 = 0, Sal_7 = 0, Sal_8 = 0, Sal_9 = 0, " & _
                                                "Sal_10 = 0, Sal_11 = 0, Sal_12 = 0, Sal_13 = 0, Sal_14 = 0"

        SqlS.f_intSQL(m_strSQL, cn, g_Tran)

    End Sub

    ''' <summary>
    ''' Has no error handling of its own. A failure goes up to btnAceptar_Click, which rolls back
    ''' g_Tran, so none of the deletes or inserts below survive a failed run.
    ''' </summary>
    Private Sub Crear_Nuevo_Plan_Contable()

        Dim dtsResultado As DataSet, I As Integer

        'SE INICIA LA TRANSACCION
        g_Tran = cn.BeginTransaction

        'SE BORRAN LOS DATOS
        m_strSQL = "DELETE FROM PRESUPUESTO_AUX"

        ' Emptying the staging table first means it holds only this run's copy.
        SqlS.f_intSQL(m_strSQL, cn, g_Tran)

        'se Actualizan los Datos del Presupuesto En Presupuesto_Auxiliar
        m_strSQL = "INSERT INTO PRESUPUESTO_AUX SELECT * FROM presupuesto WHERE anno_pre ='" & f_strValorSQL(txtAñoAnterior.Text) & "'"

        SqlS.f_intSQL(m_strSQL, cn, g_Tran)

        'Actualizamos El Nuevo Año Del Presupuesto En Presupuesto_auxiliar
        m_strSQL = "UPDATE PRESUPUESTO_AUX SET anno_pre ='" & f_strValorSQL(txtAñoNuevo.Text) & "'"

        ' Relabels every staged row with the new year, so the rows read back below already carry
        ' it.
        SqlS.f_intSQL(m_strSQL, cn, g_Tran)

        'Ponemos En Cero Los Saldos
        Saldos_En_Cero()

        'Agregamos La Nueva Informacion Del Presupuesto Auxiliar A Presupuesto
        m_strSQL = "SELECT * FROM presupuesto_AUX ORDER BY Cod_Cue"

        'SE CARGAN LOS DATOS EN MEMORIA
        dtsResultado = SqlS.f_dsDataSet(m_strSQL, "t", cn, g_Tran)

        ' The bar counts from 0 to the last row index. For 120 rows, Maximum is 119 and the final
        ' pgb.Value set is 119.
        pgb.Value = 0
        pgb.Maximum = dtsResultado.Tables(0).Rows.Count - 1
        pgb.Visible = True

        With dtsResultado.Tables(0)

            Application.DoEvents()

            For I = 0 To dtsResultado.Tables(0).Rows.Count - 1

                ' Lets the window repaint only three times during the loop, at rows 50, 500 and
                ' 1000.
                If I = 50 Or I = 500 Or I = 1000 Then
                    Application.DoEvents()
                End If

                ' Copies ten columns by name rather than using SELECT *. Each value is quoted and
                ' escaped, so numeric columns also reach the database as text.
                m_strSQL = "INSERT INTO presupuesto(Anno_pre, Cod_Cue, Cod_Depende, Nom_Cue, tip_presupuesto, cla_presupuesto, Rec_Mov, Nat_Cue, Tip_Cuenta, Niv_Cuenta) " & _
                           "VALUES('" & f_strValorSQL(.Rows(I)("Anno_pre")) & "','" & _
                                  f_strValorSQL(.Rows(I)("Cod_Cue")) & "','" & _
                                  f_strValorSQL(.Rows(I)("Cod_Depende")) & "','" & _
                                  f_strValorSQL(.Rows(I)("Nom_Cue")) & "','" & _
                                  f_strValorSQL(.Rows(I)("tip_presupuesto")) & "','" & _
                                  f_strValorSQL(.Rows(I)("cla_presupuesto")) & "','" & _
                                  f_strValorSQL(.Rows(I)("REC_Mov")) & "','" & _
                                  f_strValorSQL(.Rows(I)("Nat_Cue")) & "','" & _
                                  f_strValorSQL(.Rows(I)("Tip_Cuenta")) & "','" & _
                                  f_strValorSQL(.Rows(I)("Niv_Cuenta")) & "')"

                SqlS.f_intSQL(m_strSQL, cn, g_Tran)

                pgb.Value = I

            Next

        End With

        ' Nothing reaches presupuesto until this commit. The checks in Crear_Plan_Contable already
        ' made sure the new year had no rows.
        g_Tran.Commit()

        stbTotal.Text = String.Empty

        MsgBox("El proceso terminó satisfactoriamente.", MsgBoxStyle.Information, g_strApp)

        ' Se cierra la ventana
        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs before any write. The old year must exist and the new year must not, so the copy can
    ''' never duplicate a year. Both checks read through g_strConexion, outside any transaction.
    ''' </summary>
    Private Sub Crear_Plan_Contable()

        Dim dttPuc As DataTable

        'AVERIGUAMOS SI EL PRESUPUESTO ANTERIOR EXISTE
        m_strSQL = "SELECT * FROM presupuesto WHERE anno_pre ='" & f_strValorSQL(txtAñoAnterior.Text) & "'"

        dttPuc = SqlS.f_dtDataTable(m_strSQL, g_strConexion)

        ' An old year with no rows stops the process with the cursor restored, and nothing is
        ' written.
        If dttPuc.Rows.Count = 0 Then
            MsgBox("El presupuesto del año " & txtAñoAnterior.Text & " no exite. Por favor verifique.", MsgBoxStyle.Information, g_strApp)
            stbTotal.Text = String.Empty
            System.Windows.Forms.Cursor.Current = Cursors.Arrow
            Me.txtAñoAnterior.Focus()
            Exit Sub
        End If

        'AVERIGUAMOS SI EL PRESUPUESTO DEL AÑO NUEVO EXISTE
        m_strSQL = "SELECT * FROM presupuesto WHERE anno_pre ='" & f_strValorSQL(txtAñoNuevo.Text) & "'"

        dttPuc = SqlS.f_dtDataTable(m_strSQL, g_strConexion)

        If dttPuc.Rows.Count > 0 Then
            MsgBox("El presupuesto del año " & txtAñoNuevo.Text & " ya exite.", MsgBoxStyle.Information, g_strApp)
            stbTotal.Text = String.Empty
            System.Windows.Forms.Cursor.Current = Cursors.Arrow
            Me.txtAñoNuevo.Focus()
            Exit Sub
        End If

        ' Answering No leaves everything untouched. Only Yes locks the form and starts the
        ' transactional copy.
        If MsgBox("Está Seguro(a) de crear el nuevo presupuesto para el año " & txtAñoNuevo.Text & "?.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Me.ActivarMenus(False)

        Crear_Nuevo_Plan_Contable()

    End Sub

    ''' <summary>
    ''' Unlike Saldos_En_Cero, this clears only periods 1 and 2, so the Sal_0 opening balance copied
    ''' from last year survives for the final calculation.
    ''' </summary>
    Private Sub Saldos_Cero_Traslado()

        m_strSQL = "UPDATE CONTABILIDAD_AUX SET Deb_1 = 0, Deb_2 = 0, Cre_1 = 0, Cre_2 = 0, Sal_1 = 0, Sal_2 = 0"

        SqlS.f_intSQL(m_strSQL, cn, g_Tran)

    End Sub
    ''' <summary>
    ''' Adds one account's debit and credit to its parent and then to each ancestor. It follows
    ''' cod_depende upward until a row whose parent is "-". For example, with 110505 → 1105 → 11 → 1
    ''' → "-", a debit of 100 on 110505 is added to 1105, 11 and 1.
    ''' </summary>
    Private Sub Sumar_Valor_Movimiento(ByVal strCod_Depende As String, ByVal dbldeb_2 As Double, ByVal dblcre_2 As Double)

        Dim dtsResultado As DataSet, dtsAux As DataSet, strCod_Cue As String

        m_strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strValorSQL(strCod_Depende) & "'"

        'SE CARGAN LOS DATOS EN MEMORIA
        dtsResultado = SqlS.f_dsDataSet(m_strSQL, "t", cn, g_Tran)

        With dtsResultado.Tables(0)

            ' If the parent code has no row in CONTABILIDAD_AUX, nothing is added anywhere up the
            ' chain.
            If .Rows.Count > 0 Then

                ' Str formats the number with a period as decimal separator, whatever the regional
                ' settings. The leading space it puts on positive values sits inside the quoted
                ' literal.
                m_strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(dbldeb_2) & _
                           "', cre_2 = cre_2 + '" & Str(dblcre_2) & _
                           "' WHERE cod_cue ='" & f_strValorSQL(strCod_Depende) & "'"

                SqlS.f_intSQL(m_strSQL, cn, g_Tran)

                strCod_Cue = .Rows(0)("cod_depende")

                Do While strCod_Cue <> "-"

                    m_strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strValorSQL(strCod_Cue) & "'"

                    'SE CARGAN LOS DATOS EN MEMORIA
                    dtsAux = SqlS.f_dsDataSet(m_strSQL, "t", cn, g_Tran)

                    m_strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(dbldeb_2) & _
                               "', cre_2 = cre_2 + '" & Str(dblcre_2) & _
                               "' WHERE cod_cue ='" & f_strValorSQL(strCod_Cue) & "'"

                    SqlS.f_intSQL(m_strSQL, cn, g_Tran)

                    ' Moves one level up. The loop ends only when a row's parent is "-", so every
                    ' chain must finish with that marker.
                    strCod_Cue = dtsAux.Tables(0).Rows(0)("cod_depende")

                Loop

            End If

        End With

    End Sub

    ''' <summary>
    ''' Reads the old year's posted totals per account through g_strConexion. It writes each total
    ''' into deb_2 and cre_2, then passes it up the hierarchy through Sumar_Valor_Movimiento.
    ''' </summary>
    Private Sub Movimiento_Año()

        Dim dtsResultado As DataSet, dttPuc As DataTable, I As Integer

        m_strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                   "FROM view_con_encabezado_detalle " & _
                   "WHERE YEAR(fec_enc) ='" & f_strValorSQL(txtAñoAnterior.Text) & "' " & _
                         "AND MONTH(fec_enc) BETWEEN '1' AND '12' " & _
                         "AND cod_cue BETWEEN '1' AND '399999999999' " & _
                   "GROUP BY cod_cue " & _
                   "ORDER BY cod_cue"

        dttPuc = SqlS.f_dtDataTable(m_strSQL, g_strConexion)

        pgb.Value = 0
        ' Math.Max keeps Maximum at zero when the year has no movements, so an empty result still
        ' leaves a valid progress range.
        pgb.Maximum = Math.Max(0, dttPuc.Rows.Count - 1)
        pgb.Visible = True

        For I = 0 To dttPuc.Rows.Count - 1

            If I = 50 Or I = 500 Or I = 1000 Then
                Application.DoEvents()
            End If

            ' Matches on cod_cue alone, so every CONTABILIDAD_AUX row of that account gets the
            ' account total, including each of its third-party rows. Saldo_Cuenta_Con_Terceros
            ' later replaces those third-party rows.
            m_strSQL = "UPDATE contabilidad_aux SET deb_2 ='" & Str(dttPuc.Rows(I)("debito")) & _
                       "', cre_2 ='" & Str(dttPuc.Rows(I)("credito")) & _
                       "' WHERE cod_cue ='" & f_strValorSQL(dttPuc.Rows(I)("cod_cue")) & "'"

            SqlS.f_intSQL(m_strSQL, cn, g_Tran)

            m_strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strValorSQL(dttPuc.Rows(I)("cod_cue")) & "'"

            'SE CARGAN LOS DATOS EN MEMORIA
            dtsResultado = SqlS.f_dsDataSet(m_strSQL, "t", cn, g_Tran)

            If dtsResultado.Tables(0).Rows.Count <> 0 Then
                With dtsResultado.Tables(0)
                    ' Passes the parent code and the values just written, read back inside the
                    ' transaction. The account's own total is therefore what gets added to each
                    ' ancestor.
                    Sumar_Valor_Movimiento(.Rows(0)("cod_depende"), .Rows(0)("deb_2"), .Rows(0)("cre_2"))
                End With
            End If

            pgb.Value = I

        Next

        pgb.Visible = False

    End Sub

    ''' <summary>
    ''' Replaces the third-party rows that Movimiento_Año filled with account totals. It zeroes
    ''' them, then writes each account and third-party pair's own yearly sums, so a pair with no
    ''' movements stays at zero.
    ''' </summary>
    Private Sub Saldo_Cuenta_Con_Terceros()

        Dim dtsResultado As DataSet, dtsAux As DataSet
        Dim I As Integer, J As Integer

        m_strSQL = "UPDATE contabilidad_aux SET deb_2 =0, cre_2 =0, sal_2 =0 WHERE cod_ter <>''"

        SqlS.f_intSQL(m_strSQL, cn, g_Tran)

        m_strSQL = "SELECT * FROM contabilidad_aux WHERE cod_ter <>'' AND cod_cue BETWEEN '1' AND '399999999999' ORDER BY cod_cue, cod_ter"

        'SE CARGAN LOS DATOS EN MEMORIA
        dtsResultado = SqlS.f_dsDataSet(m_strSQL, "t", cn, g_Tran)

        With dtsResultado.Tables(0)

            pgb.Value = 0
            pgb.Maximum = Math.Max(0, .Rows.Count - 1)
            pgb.Visible = True

            For I = 0 To .Rows.Count - 1

                If I = 50 Or I = 500 Or I = 1000 Then
                    Application.DoEvents()
                End If

                m_strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito " & _
                           "FROM view_con_encabezado_detalle " & _
                           "WHERE YEAR(fec_enc) ='" & f_strValorSQL(txtAñoAnterior.Text) & "' " & _
                                 "AND MONTH(fec_enc) BETWEEN '1' AND '12' " & _
                                 "AND cod_ter ='" & f_strValorSQL(.Rows(I)("cod_ter")) & "' " & _
                                 "AND " & _
                                 "cod_cue ='" & f_strValorSQL(.Rows(I)("cod_cue")) & "' " & _
                           "GROUP BY cod_cue"

                ' The query groups by a single cod_cue, so it returns at most one row and the
                ' inner loop runs zero or one time.
                dtsAux = SqlS.f_dsDataSet(m_strSQL, "t", cn, g_Tran)

                For J = 0 To dtsAux.Tables(0).Rows.Count - 1

                    If J = 50 Or J = 500 Or J = 1000 Then
                        Application.DoEvents()
                    End If

                    m_strSQL = "UPDATE contabilidad_aux SET deb_2 ='" & Str(dtsAux.Tables(0).Rows(J)("debito")) & _
                               "', cre_2 ='" & Str(dtsAux.Tables(0).Rows(J)("credito")) & _
                               "' WHERE cod_cue ='" & f_strValorSQL(dtsResultado.Tables(0).Rows(I)("cod_cue")) & "' AND " & _
                                     "cod_ter ='" & f_strValorSQL(dtsResultado.Tables(0).Rows(I)("cod_ter")) & "'"

                    SqlS.f_intSQL(m_strSQL, cn, g_Tran)

                Next

                pgb.Value = I

            Next

        End With

        pgb.Visible = False

    End Sub

    ''' <summary>
    ''' Runs three transactions in sequence. The first reloads CONTABILIDAD_AUX from the old year
    ''' and commits. The second zeroes periods 1 and 2 and rebuilds the year's movements. The third
    ''' writes opening balances into CONTABILIDAD for the new year.
    ''' </summary>
    Private Sub Trasladar_Saldos_Iniciales()

        Dim dtsResultado As DataTable, I As Integer

        Try

            'SE INICIA LA TRANSACCION
            g_Tran = cn.BeginTransaction

            'BORRAMOS LA TABLA
            m_strSQL = "DELETE FROM contabilidad_aux"

            SqlS.f_intSQL(m_strSQL, cn, g_Tran)

            'SE ACTUALIZAN EN LA TABLA CONTABILIDAD_AUX
            m_strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE cod_cue BETWEEN '1' AND '3999999999' AND anno_con='" & f_strValorSQL(txtAñoAnterior.Text) & "'"

            SqlS.f_intSQL(m_strSQL, cn, g_Tran)

            'TERMINA LA TRANSACCION
            g_Tran.Commit()

            ' The next phase needs a fresh transaction because the previous one was just
            ' committed.
            g_Tran = cn.BeginTransaction

            Application.DoEvents()

            'SALDOS CERO
            Saldos_Cero_Traslado()

            'TOMAMOS EL MOVIMIENTO DEL AÑO GRAVABLE
            Movimiento_Año()

            Saldo_Cuenta_Con_Terceros()

            'TERMINA LA TRANSACCION
            g_Tran.Commit()

            Application.DoEvents()

            ' The read below goes through g_strConexion rather than g_Tran, after the two commits
            ' above.
            g_Tran = cn.BeginTransaction

            m_strSQL = "SELECT * FROM contabilidad_aux ORDER BY Cod_Cue, cod_ter"

            'SE CARGAN LOS DATOS EN MEMORIA
            dtsResultado = SqlS.f_dtDataTable(m_strSQL, g_strConexion)

            'RECORREMOS CADA UNO DE LOS REGISTROS
            pgb.Value = 0
            pgb.Maximum = dtsResultado.Rows.Count - 1
            pgb.Visible = True

            For I = 0 To dtsResultado.Rows.Count - 1

                If I = 50 Or I = 500 Or I = 1000 Then
                    System.Windows.Forms.Application.DoEvents()
                End If

                dblSaldo = 0

                ' The balance grows on the account's natural side. Nature "D" with Sal_0 500,
                ' deb_2 200 and cre_2 50 gives 650. Any other nature gives 500 + 50 − 200 = 350.
                If dtsResultado.Rows(I)("nat_cue") = "D" Then
                    dblSaldo = dtsResultado.Rows(I)("Sal_0") + dtsResultado.Rows(I)("deb_2") - dtsResultado.Rows(I)("cre_2")
                Else
                    dblSaldo = dtsResultado.Rows(I)("Sal_0") + dtsResultado.Rows(I)("cre_2") - dtsResultado.Rows(I)("deb_2")
                End If

                ' The balance also goes into Deb_0 or Cre_0 according to nature, and the other
                ' column gets 0. Because this is an UPDATE, a pair with no row for the new year
                ' gets no opening balance.
                m_strSQL = "UPDATE CONTABILIDAD SET Sal_0 ='" & Str(dblSaldo) & "', Deb_0 ='" & IIf(dtsResultado.Rows(I)("Nat_Cue") = "D", Str(dblSaldo), 0) & "', " & _
                                                   "Cre_0 ='" & IIf(dtsResultado.Rows(I)("Nat_Cue") = "C", Str(dblSaldo), 0) & "' " & _
                            "WHERE Cod_Cue ='" & f_strValorSQL(dtsResultado.Rows(I)("Cod_Cue")) & "' AND " & _
                                  "Anno_Con ='" & f_strValorSQL(txtAñoNuevo.Text) & "' AND " & _
                                  "Cod_Ter ='" & f_strValorSQL(dtsResultado.Rows(I)("Cod_Ter")) & "'"

                SqlS.f_intSQL(m_strSQL, cn, g_Tran)

                pgb.Value = I

            Next

            'TERMINA LA TRANSACCION
            g_Tran.Commit()

            stbTotal.Text = String.Empty

            MsgBox("El proceso terminó satisfactoriamente.", MsgBoxStyle.Information, g_strApp)

        Catch ex As Exception
            ' The rollback only undoes the transaction open at the moment of failure. Phases
            ' committed earlier stay in CONTABILIDAD_AUX.
            If pg.f_blnError("") Then
                stbTotal.Text = String.Empty
                SqlS.DeshacerTransaccion(g_Tran)
                pgb.Visible = False
                Me.ActivarMenus(True)
            End If

        End Try

        ' The form closes whether the transfer succeeded or failed.
        Me.Close()

    End Sub

    Private Sub Trasladar_Saldos()

        ' Answering No returns before anything is locked or written.
        If MsgBox("Está Seguro(a) de trasladar los saldos iniciales para el año contable " & txtAñoNuevo.Text & "?.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.ActivarMenus(False)

        Cursor.Current = Cursors.WaitCursor

        Me.Trasladar_Saldos_Iniciales()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' Nothing is done until both year boxes have text.
        If Not Me.f_blnDatosCorrectos Then Exit Sub

        Application.DoEvents()

        stbTotal.Text = "Espere por favor..."
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            ' This is the budget copy path, chosen by the main window's flag. The transfer path
            ' below has its own error handling, so this handler mainly serves the budget copy.
            If mdiContabilidad.blnCrearpresupuesto Then
                Crear_Plan_Contable()
            End If

            If mdiContabilidad.blnTrasladarSaldos Then
                Trasladar_Saldos()
            End If

        Catch ex As Exception
            If pg.f_blnError("") Then
                SqlS.DeshacerTransaccion(g_Tran)
                stbTotal.Text = String.Empty
                pgb.Visible = False
                Me.ActivarMenus(True)
            End If
        End Try

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

    Private Sub frmCrearpresupuesto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A missing image in the shared list must not stop the form from loading, so both
        ' assignments ignore errors until error handling is restored below.
        On Error Resume Next

        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")

        On Error GoTo 0

    End Sub

End Class
