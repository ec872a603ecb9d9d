''' <summary>
''' Copies one year's chart of accounts into a new year, or carries a year's closing balances into
''' the new year as opening balances; the two mdiContabilidad flags pick the mode in the constructor
''' and again in btnAceptar_Click. Both jobs work through an auxiliary table. First the source
''' year's rows are copied there. Then they are rewritten: the year is changed, the balances are
''' zeroed or the year's movement is added up. Finally the rows are inserted into CONTABILIDAD, or
''' used to update it. Every write goes through the shared m_strSQL buffer and the shared
''' transaction g_Tran on cn, which the caller must open before any helper runs. Values are placed
''' into the SQL text through f_strLiteral.
''' </summary>
Public Class frmCrearPlanContable
    ''' <summary>
    ''' Shared SQL buffer; every method overwrites it before each call, and helpers such as
    ''' Saldos_En_Cero replace it too, so a caller must not reuse its text after calling another
    ''' method.
    ''' </summary>
    Private m_strSQL As String
    'VALOR PARA UN LITERAL DE TEXTO SQL (COMILLAS SIMPLES DUPLICADAS)
    Private Shared Function f_strLiteral(ByVal valor As Object) As String
        ' Nothing and DBNull both become an empty string, so NULL columns are written back as ''
        ' instead of NULL; each single quote is doubled, e.g. d'a becomes d''a, so the text stays
        ' inside its quotes.
        If valor Is Nothing OrElse IsDBNull(valor) Then Return String.Empty
        Return CStr(valor).Replace("'", "''")
    End Function
    '----------- CREAR PLAN CONTABLE ---------
    Private Sub ActivarMenus(Optional ByVal blnActivarDesactivar As Boolean = False) 'DESACTIVAR LOS MENUS MIENTRAS SE BUSCA
        ' Passing False (the default) hides the close box and disables both buttons during a long
        ' run; only the error paths pass True, because a successful run closes the form.
        Me.ControlBox = blnActivarDesactivar
        Me.btnAceptar.Enabled = blnActivarDesactivar
        Me.btnCancelar.Enabled = blnActivarDesactivar
    End Sub
    Private Function f_blnDatosCorrectos() As Boolean
        ' Checks only that both boxes have text, not that it is numeric or that the two years
        ' differ; on an empty box Exit Function returns the Boolean default False.
        If Me.txtAñoAnterior.TextLength = 0 Then
            MsgBox("Digite el año del plan contable para tomar los datos.", MsgBoxStyle.Information, g_strApp)
            Me.txtAñoAnterior.Focus() : Exit Function
        ElseIf Me.txtAñoNuevo.TextLength = 0 Then
            MsgBox("Digite el nuevo año contable donde copiar los datos.", MsgBoxStyle.Information, g_strApp)
            Me.txtAñoNuevo.Focus() : Exit Function
        End If
        Return True
    End Function
    Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        'TITULO DEL FORMULARIO
        If mdiContabilidad.blnCrearPlanContable = True Then
            Me.Text = "Crear Plan Contable"
        ElseIf mdiContabilidad.blnTrasladarSaldos = True Then
            Me.Text = "Traslado de Saldos Contables"
        End If
    End Sub

    Private Sub frmCrearPlanContable_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Both flags are cleared on every close, whether after success, an error or Cancel, so the
        ' next opening of the form starts with no mode selected.
        mdiContabilidad.blnCrearPlanContable = False
        mdiContabilidad.blnTrasladarSaldos = False
        Cursor.Current = Cursors.Arrow
        Me.Dispose()
    End Sub
    '-------------------CREAR PLAN CONTABLE
    Private Sub Saldos_En_Cero()
        'DEBITO
        m_strSQL = "UPDATE CONTABILIDAD_AUX SET " & _
                   "Deb_0 = 0, Deb_1 = 0, Deb_2 = 0, Deb_3 = 0, Deb_4 = 0, Deb_5 = 0, Deb_6 = 0, " & _
                   "Deb_7 = 0, Deb_8 = 0, Deb_9 = 0, Deb_10 = 0, Deb_11 = 0, Deb_12 = 0, Deb_13 = 0, " & _
                   "Deb_14 = 0"
        ' Three statements, in order, zero the debit, credit and balance columns of periods 0 to
        ' 14 on every row of CONTABILIDAD_AUX; they run under g_Tran, so the caller must already
        ' have begun it.
        f_intSQL(m_strSQL, cn, g_Tran)
        'CREDITO
        m_strSQL = "UPDATE CONTABILIDAD_AUX SET " & _
                   "Cre_0 = 0, Cre_1 = 0, Cre_2 = 0, Cre_3 = 0, Cre_4 = 0, Cre_5 = 0, Cre_6 = 0, " & _
                   "Cre_7 = 0, Cre_8 = 0, Cre_9 = 0, Cre_10 = 0, Cre_11 = 0, Cre_12 = 0, Cre_13 = 0, " & _
                   "Cre_14 = 0"
        f_intSQL(m_strSQL, cn, g_Tran)
        'SALDOS
        m_strSQL = "UPDATE CONTABILIDAD_AUX SET " & _
                   "Sal_0 = 0, Sal_1 = 0, Sal_2 = 0, Sal_3 = 0, Sal_4 = 0, Sal_5 = 0, Sal_6 = 0, " & _
                   "Sal_7 = 0, Sal_8 = 0, Sal_9 = 0, Sal_10 = 0, Sal_11 = 0, Sal_12 = 0, Sal_13 = 0, " & _
                   "Sal_14 = 0"
        f_intSQL(m_strSQL, cn, g_Tran)
    End Sub
    ''' <summary>
    ''' Same zeroing as Saldos_En_Cero, applied to every row of CONTABILIDAD_NIIF_AUX, and g_Tran
    ''' must be open here as well.
    ''' </summary>
    Private Sub Saldos_En_Cero_niif()
        'DEBITO
        m_strSQL = "UPDATE CONTABILIDAD_NIIF_AUX SET " & _
                   "Deb_0 = 0, Deb_1 = 0, Deb_2 = 0, Deb_3 = 0, Deb_4 = 0, Deb_5 = 0, Deb_6 = 0, " & _
                   "Deb_7 = 0, Deb_8 = 0, Deb_9 = 0, Deb_10 = 0, Deb_11 = 0, Deb_12 = 0, Deb_13 = 0, " & _
                   "Deb_14 = 0"
        f_intSQL(m_strSQL, cn, g_Tran)
        'CREDITO
        m_strSQL = "UPDATE CONTABILIDAD_NIIF_AUX SET " & _
                   "Cre_0 = 0, Cre_1 = 0, Cre_2 = 0, Cre_3 = 0, Cre_4 = 0, Cre_5 = 0, Cre_6 = 0, " & _
                   "Cre_7 = 0, Cre_8 = 0, Cre_9 = 0, Cre_10 = 0, Cre_11 = 0, Cre_12 = 0, Cre_13 = 0, " & _
                   "Cre_14 = 0"
        f_intSQL(m_strSQL, cn, g_Tran)
        'SALDOS
        m_strSQL = "UPDATE CONTABILIDAD_NIIF_AUX SET " & _
                   "Sal_0 = 0, Sal_1 = 0, Sal_2 = 0, Sal_3 = 0, Sal_4 = 0, Sal_5 = 0, Sal_6 = 0, " & _
                   "Sal_7 = 0, Sal_8 = 0, Sal_9 = 0, Sal_10 = 0, Sal_11 = 0, Sal_12 = 0, Sal_13 = 0, " & _
                   "Sal_14 = 0"
        f_intSQL(m_strSQL, cn, g_Tran)
    End Sub
    ''' <summary>
    ''' Builds the new year in one transaction: clear the auxiliary table, copy the source year into
    ''' it, retag and zero it, read it back, insert each row into CONTABILIDAD, then copy the
    ''' transaction types with new ids.
    ''' </summary>
    Private Sub Crear_Nuevo_Plan_Contable() 'CREAR UN NUEVO PLAN CONTABLE
        Dim dtsCon As DataSet, dtsTmc As DataSet
        Dim dtbCon As DataTable, dtbTmc As DataTable
        Dim i As Integer, j As Integer
        g_Tran = cn.BeginTransaction

        'BORRAR EL PLAN CONTABLE AUXILIAR
        m_strSQL = "DELETE FROM CONTABILIDAD_AUX"
        ' The auxiliary table is emptied first so that the later SELECT returns only the rows
        ' copied for the source year.
        f_intSQL(m_strSQL, cn, g_Tran)
        'INSERTAR EN EL PLAN CONTABLE AUXILIAR EL AÑO PASADO
        m_strSQL = "INSERT INTO CONTABILIDAD_AUX " & _
                   "SELECT * FROM CONTABILIDAD " & _
                   "WHERE anno_con ='" & f_strLiteral(Me.txtAñoAnterior.Text) & "'"
        ' INSERT ... SELECT * depends on CONTABILIDAD_AUX having the same columns in the same
        ' order as CONTABILIDAD.
        f_intSQL(m_strSQL, cn, g_Tran)
        'MODIFICAR AÑO PASADO POR EL NUEVO
        m_strSQL = "UPDATE CONTABILIDAD_AUX SET anno_con ='" & f_strLiteral(Me.txtAñoNuevo.Text) & "'"
        ' There is no WHERE clause, which is correct only because the auxiliary table now holds
        ' just the copied rows; each row gets the new year, and the insert loop later reads it
        ' from Anno_Con.
        f_intSQL(m_strSQL, cn, g_Tran)
        'PONER SALDOS EN CERO
        Saldos_En_Cero()
        'INSERTAR EN EL PLAN CONTABLE LA INFORMACION DEL AÑO PASADO
        m_strSQL = "SELECT * FROM CONTABILIDAD_AUX ORDER BY Cod_Cue, Cod_Ter"
        ' The read happens after the zeroing and inside g_Tran, so it sees the uncommitted,
        ' retagged rows, sorted by account and then by third party.
        dtsCon = f_dsDataSet(m_strSQL, "t", cn, g_Tran)
        'CREAR LOS TIPOS DE COMPROBANTES
        m_strSQL = "SELECT * FROM CON_TIPO_MOVIMIENTO " & _
                   "WHERE anno = '" & f_strLiteral(Me.txtAñoAnterior.Text) & "' and cod_tmc <> 'SIN' and cod_tmc <> 'NIF' ORDER BY id_tmc "
        ' Transaction types are read for the source year, leaving out codes SIN and NIF; that is
        ' why those two codes are never duplicated into the new year.
        dtsTmc = f_dsDataSet(m_strSQL, "t", cn, g_Tran)
        ' Maximum is the last row index, so setting Value = i in the loop reaches the end of the
        ' bar on the final row.
        pgb.Value = 0 : pgb.Maximum = dtsCon.Tables(0).Rows.Count - 1 : pgb.Visible = True

        dtbCon = dtsCon.Tables(0) : Application.DoEvents()
        For i = 0 To dtsCon.Tables(0).Rows.Count - 1
            ' The UI is repainted only at indexes 50, 500 and 1000, so a long loop shows just a
            ' few refreshes besides the one before it.
            If i = 50 Or i = 500 Or i = 1000 Then Application.DoEvents()
            ' Only the listed descriptive columns are inserted, each as quoted text (Niv_Cuenta
            ' included); any NULL in the auxiliary row is written as '' because of f_strLiteral.
            m_strSQL = "INSERT INTO CONTABILIDAD(" & _
                       "Anno_Con, Cod_Cue, Cod_Depende, Nom_Cue, Rec_Mov, Aux_Ter, " & _
                       "Pid_Ter, Nat_Cue, Cod_Ter, Tip_Cuenta,sal_corriente,pid_costo, niif, tradicional,cod_cue_niif, nom_cue_niif, cod_depende_niif, Niv_Cuenta)" & _
                       " VALUES('" & f_strLiteral(dtbCon.Rows(i).Item("Anno_Con")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Cod_Cue")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Cod_Depende")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Nom_Cue")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("REC_Mov")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Aux_Ter")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Pid_Ter")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Nat_Cue")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Cod_Ter")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Tip_Cuenta")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("sal_corriente")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("pid_costo")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("niif")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("tradicional")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("cod_cue_niif")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("nom_cue_niif")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("cod_depende_niif")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Niv_Cuenta")) & "')"
            f_intSQL(m_strSQL, cn, g_Tran) : pgb.Value = i
        Next
        dtbCon = Nothing

        '----------------- inicio volver los terceros de codigo espcio a 0
        m_strSQL = "UPDATE contabilidad SET cod_ter =''  WHERE cod_ter < 1 "
        ' There is no anno_con filter, so every year's rows in CONTABILIDAD whose cod_ter compares
        ' below 1 get a blank third party, not only the new year's rows.
        f_intSQL(m_strSQL, cn, g_Tran)
        '----------------- fin


        'CREAR LOS TIPOS DE COMPROBANTES
        j = CInt(f_strMaximoMas1("CON_TIPO_MOVIMIENTO", "id_tmc", g_strConexion))
        ' j was seeded from f_strMaximoMas1 over g_strConexion, a connection outside g_Tran, and
        ' it goes up once per copied row; for example, if the seed is 120 the first copied type
        ' gets id_tmc 121.
        dtbTmc = dtsTmc.Tables(0) : Application.DoEvents()
        For i = 0 To dtsTmc.Tables(0).Rows.Count - 1
            If i = 10 Or i = 100 Or i = 1000 Then Application.DoEvents()
            ' The increment comes before the insert, so the seed value itself is never used as an
            ' id.
            j = j + 1
            ' Every field except two is copied from the source-year type: anno comes from the
            ' new-year box and id_tmc from the counter j.
            m_strSQL = "INSERT INTO CON_TIPO_MOVIMIENTO(" & _
                       "cod_tmc, nom_tmc, des_tmc, con_tmc, niif, anno, tradicional, mov_niif, id_tmc) " & _
                       "VALUES('" & f_strLiteral(dtbTmc.Rows(i).Item("cod_tmc")) & "','" & _
                       f_strLiteral(dtbTmc.Rows(i).Item("nom_tmc")) & "','" & _
                       f_strLiteral(dtbTmc.Rows(i).Item("des_tmc")) & "','" & _
                       f_strLiteral(dtbTmc.Rows(i).Item("con_tmc")) & "','" & _
                       f_strLiteral(dtbTmc.Rows(i).Item("niif")) & "','" & _
                       f_strLiteral(Me.txtAñoNuevo.Text) & "','" & _
                       f_strLiteral(dtbTmc.Rows(i).Item("tradicional")) & "','" & _
                       f_strLiteral(dtbTmc.Rows(i).Item("mov_niif")) & "','" & _
                       j & "')"
            f_intSQL(m_strSQL, cn, g_Tran) : pgb.Value = i
        Next
        dtbTmc = Nothing

        ' Every type row of the new year, including any that already existed, gets con_tmc set to
        ' the new-year text followed by four zeros.
        m_strSQL = "UPDATE CON_TIPO_MOVIMIENTO SET " & _
                   "con_tmc ='" & f_strLiteral(Me.txtAñoNuevo.Text) & "0000' " & _
                   "WHERE anno ='" & f_strLiteral(Me.txtAñoNuevo.Text) & "' "
        f_intSQL(m_strSQL, cn, g_Tran)

        ' The accounts, the third-party blanking and the types are all committed together here;
        ' any error before this point leaves none of them stored.
        g_Tran.Commit()
        stbTotal.Text = String.Empty
        MsgBox("El proceso terminó satisfactoriamente.", MsgBoxStyle.Information, g_strApp)
        ' Closing the form raises FormClosed, which clears the mode flags and disposes the form.
        Me.Close() 'CERRAR EL FORMULARIO
    End Sub
    ''' <summary>
    ''' Does the same job as Crear_Nuevo_Plan_Contable on CONTABILIDAD_NIIF and its auxiliary table,
    ''' but does not copy transaction types.
    ''' </summary>
    Private Sub Crear_Nuevo_Plan_Contable_niif() 'CREAR UN NUEVO PLAN CONTABLE
        Dim dtsCon As DataSet
        Dim dtbCon As DataTable
        Dim i As Integer
        ' This method also has no local Try; the transaction opened here is committed at the end
        ' or left for the caller to roll back.
        g_Tran = cn.BeginTransaction

        'BORRAR EL PLAN CONTABLE AUXILIAR
        m_strSQL = "DELETE FROM CONTABILIDAD_NIIF_AUX"
        f_intSQL(m_strSQL, cn, g_Tran)
        'INSERTAR EN EL PLAN CONTABLE AUXILIAR EL AÑO PASADO
        m_strSQL = "INSERT INTO CONTABILIDAD_NIIF_AUX " & _
                   "SELECT * FROM CONTABILIDAD_NIIF " & _
                   "WHERE anno_con ='" & f_strLiteral(Me.txtAñoAnterior.Text) & "'"
        f_intSQL(m_strSQL, cn, g_Tran)
        'MODIFICAR AÑO PASADO POR EL NUEVO
        m_strSQL = "UPDATE CONTABILIDAD_NIIF_AUX SET anno_con ='" & f_strLiteral(Me.txtAñoNuevo.Text) & "'"
        f_intSQL(m_strSQL, cn, g_Tran)
        'PONER SALDOS EN CERO
        Saldos_En_Cero_niif()
        'INSERTAR EN EL PLAN CONTABLE LA INFORMACION DEL AÑO PASADO
        m_strSQL = "SELECT * FROM CONTABILIDAD_NIIF_AUX ORDER BY Cod_Cue, Cod_Ter"
        dtsCon = f_dsDataSet(m_strSQL, "t", cn, g_Tran)

        ' The bar counts row indexes of the NIIF auxiliary table, which was read back after
        ' zeroing.
        pgb.Value = 0 : pgb.Maximum = dtsCon.Tables(0).Rows.Count - 1 : pgb.Visible = True
        dtbCon = dtsCon.Tables(0) : Application.DoEvents()
        For i = 0 To dtsCon.Tables(0).Rows.Count - 1
            If i = 50 Or i = 500 Or i = 1000 Then Application.DoEvents()
            ' Unlike the traditional insert, this column list has no cod_cue_niif or
            ' cod_depende_niif, and it places nom_cue_niif before niif.
            m_strSQL = "INSERT INTO CONTABILIDAD_NIIF(" & _
                       "Anno_Con, Cod_Cue, Cod_Depende, Nom_Cue, Rec_Mov, Aux_Ter, " & _
                       "Pid_Ter, Nat_Cue, Cod_Ter, Tip_Cuenta,sal_corriente,pid_costo, nom_cue_niif, niif, tradicional, Niv_Cuenta)" & _
                       " VALUES('" & f_strLiteral(dtbCon.Rows(i).Item("Anno_Con")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Cod_Cue")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Cod_Depende")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Nom_Cue")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("REC_Mov")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Aux_Ter")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Pid_Ter")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Nat_Cue")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Cod_Ter")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Tip_Cuenta")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("sal_corriente")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("pid_costo")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("nom_cue_niif")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("niif")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("tradicional")) & "','" & _
                       f_strLiteral(dtbCon.Rows(i).Item("Niv_Cuenta")) & "')"
            f_intSQL(m_strSQL, cn, g_Tran) : pgb.Value = i
        Next
        dtbCon = Nothing

        '----------------- inicio volver los terceros de codigo espcio a 0
        m_strSQL = "UPDATE contabilidad_niif SET cod_ter =''  WHERE cod_ter < 1 "
        ' As in the traditional copy, this applies to all years in contabilidad_niif because there
        ' is no year filter.
        f_intSQL(m_strSQL, cn, g_Tran)
        '----------------- fin

        g_Tran.Commit()
        stbTotal.Text = String.Empty
        MsgBox("El proceso terminó satisfactoriamente.", MsgBoxStyle.Information, g_strApp)
        Me.Close() 'CERRAR EL FORMULARIO
    End Sub
    ''' <summary>
    ''' Checks run before any transaction and over g_strConexion: the source year must have rows,
    ''' the new year must have none, and the user must confirm; only then does the copy start.
    ''' </summary>
    Private Sub Crear_Plan_Contable() 'VERIFICA SI EL AÑO DEL PLAN CONTABLE EXISTE    
        Dim dtbCon As DataTable 'VERIFICAR SI EL AÑO EXISTE
        m_strSQL = "SELECT * FROM CONTABILIDAD " & _
                   "WHERE anno_con ='" & f_strLiteral(Me.txtAñoAnterior.Text) & "'"
        dtbCon = f_dtDataTable(m_strSQL, g_strConexion)
        ' If the source year has no rows the method stops with nothing changed, resets the status
        ' text and cursor, and puts focus on the source-year box.
        If dtbCon.Rows.Count = 0 Then
            MsgBox("El plan contable del año " & Me.txtAñoAnterior.Text & " no exite. Por favor verifique.", MsgBoxStyle.Information, g_strApp)
            stbTotal.Text = String.Empty
            Cursor.Current = Cursors.Arrow
            Me.txtAñoAnterior.Focus() : Exit Sub
        End If

        'VERIFICAR QUE EL NUEVO AÑO DEL PLAN CONTABLE NO EXISTE
        m_strSQL = "SELECT * FROM CONTABILIDAD " & _
                   "WHERE anno_con ='" & f_strLiteral(Me.txtAñoNuevo.Text) & "'"
        dtbCon = f_dtDataTable(m_strSQL, g_strConexion)
        ' If the new year already has any rows the copy is refused, so running it twice for the
        ' same year never duplicates accounts.
        If dtbCon.Rows.Count > 0 Then
            MsgBox("El plan contable del año " & Me.txtAñoNuevo.Text & " ya exite.", MsgBoxStyle.Information, g_strApp)
            stbTotal.Text = String.Empty
            Cursor.Current = Cursors.Arrow
            Me.txtAñoNuevo.Focus() : Exit Sub
        End If

        ' Answering No returns before anything is written and before the buttons are disabled.
        If MsgBox("Está Seguro(a) de crear el nuevo plan contable para el año " & Me.txtAñoNuevo.Text & "?.", _
            MsgBoxStyle.Information + MsgBoxStyle.YesNo, g_strApp) = vbNo Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        ' The buttons are disabled before the long copy; that copy closes the form when it
        ' succeeds.
        ActivarMenus(False)
        Crear_Nuevo_Plan_Contable()
    End Sub
    ''' <summary>
    ''' Same checks as Crear_Plan_Contable, but made against CONTABILIDAD_NIIF, and the NIIF copy
    ''' starts only after confirmation.
    ''' </summary>
    Private Sub Crear_Plan_Contable_niif() 'VERIFICA SI EL AÑO DEL PLAN CONTABLE EXISTE    
        Dim dtbCon As DataTable 'VERIFICAR SI EL AÑO EXISTE
        m_strSQL = "SELECT * FROM CONTABILIDAD_NIIF " & _
                   "WHERE anno_con ='" & f_strLiteral(Me.txtAñoAnterior.Text) & "'"
        dtbCon = f_dtDataTable(m_strSQL, g_strConexion)
        If dtbCon.Rows.Count = 0 Then
            MsgBox("El plan contable del año " & Me.txtAñoAnterior.Text & " no exite. Por favor verifique.", MsgBoxStyle.Information, g_strApp)
            stbTotal.Text = String.Empty
            Cursor.Current = Cursors.Arrow
            Me.txtAñoAnterior.Focus() : Exit Sub
        End If

        'VERIFICAR QUE EL NUEVO AÑO DEL PLAN CONTABLE NO EXISTE
        m_strSQL = "SELECT * FROM CONTABILIDAD_NIIF " & _
                   "WHERE anno_con ='" & f_strLiteral(Me.txtAñoNuevo.Text) & "'"
        dtbCon = f_dtDataTable(m_strSQL, g_strConexion)
        If dtbCon.Rows.Count > 0 Then
            MsgBox("El plan contable del año " & Me.txtAñoNuevo.Text & " ya exite.", MsgBoxStyle.Information, g_strApp)
            stbTotal.Text = String.Empty
            Cursor.Current = Cursors.Arrow
            Me.txtAñoNuevo.Focus() : Exit Sub
        End If

        If MsgBox("Está Seguro(a) de crear el nuevo plan contable NIIF para el año " & Me.txtAñoNuevo.Text & "?.", _
            MsgBoxStyle.Information + MsgBoxStyle.YesNo, g_strApp) = vbNo Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        ActivarMenus(False)
        Crear_Nuevo_Plan_Contable_niif()
    End Sub
    '----------------TRASLADO DE SALDOS INICIALES
    Private Sub Saldos_Cero_Traslado()
        'DEBITO
        'CREDITO
        'SALDOS
        m_strSQL = "UPDATE CONTABILIDAD_AUX SET " & _
                   "Deb_1 = 0, Deb_2 = 0, " & _
                   "Cre_1 = 0, Cre_2 = 0, " & _
                   "Sal_1 = 0, Sal_2 = 0"
        ' Only the period 1 and 2 columns are zeroed on every auxiliary row; Sal_0 keeps the
        ' source year's opening balance, which is added to the movement in the last stage.
        f_intSQL(m_strSQL, cn, g_Tran)
    End Sub
    'TRASLADAR SALDOS INICIALES
    Private Sub Sumar_Valor_Movimiento(ByVal strCod_Depende As String, ByVal dbldeb_2 As Double, ByVal dblcre_2 As Double)
        ' Adds one movement to the account strCod_Depende and to each ancestor up the cod_depende
        ' chain, updating every auxiliary row with that code; if the code is not in the table,
        ' nothing changes.
        Dim dtsAux As DataSet, dtsDep As DataSet, dtbAux As DataTable
        Dim intDepende As String
        m_strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(strCod_Depende) & "'"
        dtsAux = f_dsDataSet(m_strSQL, "t", cn, g_Tran)
        dtbAux = dtsAux.Tables(0)
        ' Str writes the number with a '.' decimal point and a leading space when it is not
        ' negative, e.g. " 300.5"; the value sits inside quotes and is added as text to deb_2 and
        ' cre_2.
        If dtbAux.Rows.Count > 0 Then
            'INCREMENTAR EL DEBITO Y CREDITO DESDE LA CUENTA DEL DETALLE HASTA LA CUENTA CLASE
            m_strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(dbldeb_2) & "', " & _
                       "cre_2 = cre_2 + '" & Str(dblcre_2) & "' " & _
                       "WHERE cod_cue ='" & f_strLiteral(strCod_Depende) & "'"
            Call f_intSQL(m_strSQL, cn, g_Tran)
            intDepende = dtbAux.Rows(0).Item("cod_depende")
            ' The walk stops at the row whose parent is "-"; for example, a call with 1105 whose
            ' parent is 11, whose parent is 1 with parent "-", updates 1105, 11 and 1 in that
            ' order.
            Do While intDepende <> "-"
                m_strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(intDepende) & "'"
                dtsDep = f_dsDataSet(m_strSQL, "t", cn, g_Tran)
                m_strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(dbldeb_2) & "', " & _
                           "cre_2 = cre_2 + '" & Str(dblcre_2) & "' " & _
                           "WHERE cod_cue ='" & f_strLiteral(intDepende) & "'"
                Call f_intSQL(m_strSQL, cn, g_Tran)
                ' Each step reads the parent row before moving up, so every ancestor on the chain
                ' must exist in contabilidad_aux.
                intDepende = dtsDep.Tables(0).Rows(0).Item("cod_depende")
            Loop
        End If
        dtbAux = Nothing
    End Sub
    ''' <summary>
    ''' NIIF form of Sumar_Valor_Movimiento: it matches on cod_cue_niif and climbs cod_depende_niif,
    ''' but still adds into deb_2 and cre_2 of contabilidad_aux.
    ''' </summary>
    Private Sub Sumar_Valor_Movimiento_niif(ByVal strCod_Depende As String, ByVal dbldeb_2 As Double, ByVal dblcre_2 As Double)
        Dim dtsAux As DataSet, dtsDep As DataSet, dtbAux As DataTable
        Dim intDepende As String
        m_strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & f_strLiteral(strCod_Depende) & "'"
        dtsAux = f_dsDataSet(m_strSQL, "t", cn, g_Tran)
        dtbAux = dtsAux.Tables(0)
        If dtbAux.Rows.Count > 0 Then
            'INCREMENTAR EL DEBITO Y CREDITO DESDE LA CUENTA DEL DETALLE HASTA LA CUENTA CLASE
            m_strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(dbldeb_2) & "', " & _
                       "cre_2 = cre_2 + '" & Str(dblcre_2) & "' " & _
                       "WHERE cod_cue_niif ='" & f_strLiteral(strCod_Depende) & "'"
            Call f_intSQL(m_strSQL, cn, g_Tran)
            intDepende = dtbAux.Rows(0).Item("cod_depende_niif")
            Do While intDepende <> "-"
                m_strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & f_strLiteral(intDepende) & "'"
                dtsDep = f_dsDataSet(m_strSQL, "t", cn, g_Tran)
                m_strSQL = "UPDATE contabilidad_aux SET deb_2 = deb_2 + '" & Str(dbldeb_2) & "', " & _
                           "cre_2 = cre_2 + '" & Str(dblcre_2) & "' " & _
                           "WHERE cod_cue_niif ='" & f_strLiteral(intDepende) & "'"
                Call f_intSQL(m_strSQL, cn, g_Tran)
                intDepende = dtsDep.Tables(0).Rows(0).Item("cod_depende_niif")
            Loop
        End If
        dtbAux = Nothing
    End Sub
    ''' <summary>
    ''' Totals the source year's posted debits and credits for each account from the view
    ''' (traditional accounts in the '1' to '399999999999' range), writes them to deb_2/cre_2, then
    ''' adds the same totals to each ancestor through Sumar_Valor_Movimiento.
    ''' </summary>
    Private Sub Movimiento_Año()
        Dim dtbCue As DataTable
        Dim dtsAux As DataSet
        Dim i As Integer

        'tomar las cuentas con movimiento en el año de traslado, y sacar el saldo en debito y credito
        m_strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito" & _
                    " FROM view_con_encabezado_detalle" & _
                    " WHERE YEAR(fec_enc) ='" & f_strLiteral(Me.txtAñoAnterior.Text) & "' AND MONTH(fec_enc) BETWEEN '1' AND '12' " & _
                    "AND cod_cue BETWEEN '1' AND '399999999999' and tradicional = 'S'" & _
                    " GROUP BY cod_cue" & _
                    " ORDER BY cod_cue"

        ' The totals come from a separate connection through g_strConexion; they read posted
        ' documents, not the uncommitted auxiliary rows.
        dtbCue = f_dtDataTable(m_strSQL, g_strConexion)
        ' Math.Max keeps Maximum at 0 when the year has no movement, so an empty result does not
        ' give a negative maximum.
        pgb.Value = 0 : pgb.Maximum = Math.Max(0, dtbCue.Rows.Count - 1) : pgb.Visible = True
        For i = 0 To dtbCue.Rows.Count - 1
            If i = 50 Or i = 500 Or i = 1000 Then Application.DoEvents()

            'ACTUALIZAR LA CUENTA MOVIMIENTO
            m_strSQL = "UPDATE contabilidad_aux SET deb_2 ='" & Str(dtbCue.Rows(i).Item("debito")) & "', " & _
                       "cre_2 ='" & Str(dtbCue.Rows(i).Item("credito")) & "' " & _
                       "WHERE cod_cue ='" & f_strLiteral(dtbCue.Rows(i).Item("cod_cue")) & "'"
            f_intSQL(m_strSQL, cn, g_Tran)

            m_strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue ='" & f_strLiteral(dtbCue.Rows(i).Item("cod_cue")) & "'"
            dtsAux = f_dsDataSet(m_strSQL, "t", cn, g_Tran)
            If dtsAux.Tables(0).Rows.Count <> 0 Then
                With dtsAux.Tables(0)
                    ' The row is read again inside g_Tran so that it holds the values just
                    ' written; only the first matching row's parent and amounts are passed on,
                    ' e.g. debit 300 and credit 100 go up to each ancestor.
                    Sumar_Valor_Movimiento(.Rows(0)("cod_depende"), CDbl(.Rows(0)("deb_2")), CDbl(.Rows(0)("cre_2")))
                End With
            End If
            pgb.Value = i
        Next
        pgb.Visible = False
    End Sub
    ''' <summary>
    ''' NIIF form of Movimiento_Año: it groups by cod_cue_niif for niif = 'S', writes to the
    ''' auxiliary rows by cod_cue_niif, and reads back only rows whose anno_con equals
    ''' g_intAñoTrabajo.
    ''' </summary>
    Private Sub Movimiento_Año_niif()
        Dim dtbCue As DataTable
        Dim dtsAux As DataSet
        Dim i As Integer
        'tomar las cuentas de nivel encontrad en contabilidad_niif para el año de traslado, y sacar el saldo en debito y credito
        m_strSQL = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito" & _
                    " FROM view_con_encabezado_detalle" & _
                    " WHERE YEAR(fec_enc) ='" & f_strLiteral(Me.txtAñoAnterior.Text) & "' AND MONTH(fec_enc) BETWEEN '1' AND '12' " & _
                    "AND cod_cue_niif BETWEEN '1' AND '399999999999' and niif='S'" & _
                    " GROUP BY cod_cue_niif" & _
                    " ORDER BY cod_cue_niif"

        dtbCue = f_dtDataTable(m_strSQL, g_strConexion)
        pgb.Value = 0 : pgb.Maximum = dtbCue.Rows.Count - 1 : pgb.Visible = True
        For i = 0 To dtbCue.Rows.Count - 1
            If i = 50 Or i = 500 Or i = 1000 Then Application.DoEvents()

            'ACTUALIZAR LA CUENTA MOVIMIENTO
            m_strSQL = "UPDATE contabilidad_aux SET deb_2 ='" & Str(dtbCue.Rows(i).Item("debito")) & "', " & _
                       "cre_2 ='" & Str(dtbCue.Rows(i).Item("credito")) & "' " & _
                       "WHERE cod_cue_niif ='" & f_strLiteral(dtbCue.Rows(i).Item("cod_cue_niif")) & "'"
            f_intSQL(m_strSQL, cn, g_Tran)

            ' Here the year is joined in as an unquoted number, unlike the quoted textbox years
            ' used elsewhere.
            m_strSQL = "SELECT * FROM contabilidad_aux WHERE cod_cue_niif ='" & f_strLiteral(dtbCue.Rows(i).Item("cod_cue_niif")) & "' and anno_con = " & g_intAñoTrabajo & " "
            dtsAux = f_dsDataSet(m_strSQL, "t", cn, g_Tran)
            If dtsAux.Tables(0).Rows.Count <> 0 Then
                With dtsAux.Tables(0)
                    Sumar_Valor_Movimiento_niif(.Rows(0)("cod_depende_niif"), CDbl(.Rows(0)("deb_2")), CDbl(.Rows(0)("cre_2")))
                End With
            End If
            pgb.Value = i
        Next
        pgb.Visible = False
    End Sub
    ''' <summary>
    ''' Overrides the account totals on third-party rows: first it zeroes deb_2, cre_2 and sal_2 on
    ''' each row that has a cod_cue, then it writes each account-and-third-party pair's own movement
    ''' for the year, so it must run after Movimiento_Año.
    ''' </summary>
    Private Sub Saldo_Cuenta_Con_Terceros()
        Dim dtsAuxTer As DataSet, dtsSaldos As DataSet
        Dim dtbAuxTer As DataTable
        Dim i As Integer, j As Integer
        'cuando exista terceros, tomar valores contables de todos los años para cuentas menores a 400000000
        'y sacar el saldo del año anterior por cada tercero
        'obtener las cuentas y terceros de la cuenta AUXILIAR
        'primero extraer las cuentas que tengan terceros
        m_strSQL = "UPDATE contabilidad_aux SET deb_2 =0, cre_2 =0, sal_2 =0 WHERE cod_ter <>''"
        ' A pair with no movement in the year stays at zero after this line instead of keeping the
        ' whole account's total.
        f_intSQL(m_strSQL, cn, g_Tran)
        m_strSQL = "SELECT * FROM contabilidad_aux " & _
                   "WHERE cod_ter <>'' AND cod_cue BETWEEN '1' AND '399999999999' and tradicional='S'" & _
                   " ORDER BY cod_cue, cod_ter"
        dtsAuxTer = f_dsDataSet(m_strSQL, "t", cn, g_Tran)
        ' Returns before the progress bar is shown when no third-party rows fall in the range.
        If dtsAuxTer.Tables(0).Rows.Count = 0 Then Exit Sub 'NO EXISTEN TERCEROS EN CONTABILIDAD AUXILIDAR MENOR A 4
        dtbAuxTer = dtsAuxTer.Tables(0)
        pgb.Value = 0 : pgb.Maximum = dtbAuxTer.Rows.Count - 1 : pgb.Visible = True
        For i = 0 To dtbAuxTer.Rows.Count - 1
            If i = 50 Or i = 500 Or i = 1000 Then Application.DoEvents()
            'tomar las cuentas de terceros que tengan movimiento en el año en contabilidad sacando el debito y credito
            m_strSQL = "SELECT cod_cue, SUM(deb_det) AS debito, SUM(cre_det) AS credito" & _
                        " FROM view_con_encabezado_detalle" & _
                        " WHERE YEAR(fec_enc) ='" & f_strLiteral(Me.txtAñoAnterior.Text) & "' AND MONTH(fec_enc) BETWEEN '1' AND '12' AND " & _
                        "cod_ter ='" & f_strLiteral(dtbAuxTer.Rows(i).Item("cod_ter")) & "' AND " & _
                        "cod_cue ='" & f_strLiteral(dtbAuxTer.Rows(i).Item("cod_cue")) & "' " & _
                        "GROUP BY cod_cue"
            ' The query filters on one account and one third party and groups by cod_cue, so it
            ' returns zero or one row; the inner loop therefore runs at most once, and its j
            ' checks never fire.
            dtsSaldos = f_dsDataSet(m_strSQL, "t", cn, g_Tran)
            For j = 0 To dtsSaldos.Tables(0).Rows.Count - 1
                '2. actualizar el la cuentas contable auxiliar por codigo de la cuenta y codigo del terceros x cuenta
                If j = 50 Or j = 500 Or j = 1000 Then Application.DoEvents()
                ' This update targets the exact cod_cue and cod_ter pair, so sibling third parties
                ' of the same account are not touched.
                m_strSQL = "UPDATE contabilidad_aux SET deb_2 ='" & Str(dtsSaldos.Tables(0).Rows(j).Item("debito")) & "', " & _
                           "cre_2 ='" & Str(dtsSaldos.Tables(0).Rows(j).Item("credito")) & "' " & _
                           "WHERE cod_cue ='" & f_strLiteral(dtbAuxTer.Rows(i).Item("cod_cue")) & "' AND " & _
                           "cod_ter ='" & f_strLiteral(dtbAuxTer.Rows(i).Item("cod_ter")) & "'"
                f_intSQL(m_strSQL, cn, g_Tran)
            Next
            pgb.Value = i
        Next
        dtbAuxTer = Nothing
        pgb.Visible = False
    End Sub
    ''' <summary>
    ''' NIIF form of Saldo_Cuenta_Con_Terceros, matching on cod_cue_niif, with the same zeroing of
    ''' every third-party row.
    ''' </summary>
    Private Sub Saldo_Cuenta_Con_Terceros_niif()
        Dim dtsAuxTer As DataSet, dtsSaldos As DataSet
        Dim dtbAuxTer As DataTable
        Dim i As Integer, j As Integer
        'cuando exista terceros, tomar valores contables de todos los años para cuentas menores a 400000000
        'y sacar el saldo del año anterior por cada tercero
        'obtener las cuentas y terceros de la cuenta AUXILIAR
        'primero extraer las cuentas que tengan terceros
        m_strSQL = "UPDATE contabilidad_aux SET deb_2 =0, cre_2 =0, sal_2 =0 WHERE cod_ter <>''"
        f_intSQL(m_strSQL, cn, g_Tran)
        m_strSQL = "SELECT * FROM contabilidad_aux " & _
                   "WHERE cod_ter <>'' AND cod_cue_niif BETWEEN '1' AND '399999999999' and tradicional='S'" & _
                   " ORDER BY cod_cue, cod_ter"
        dtsAuxTer = f_dsDataSet(m_strSQL, "t", cn, g_Tran)
        If dtsAuxTer.Tables(0).Rows.Count = 0 Then Exit Sub 'NO EXISTEN TERCEROS EN CONTABILIDAD AUXILIDAR MENOR A 4
        dtbAuxTer = dtsAuxTer.Tables(0)
        pgb.Value = 0 : pgb.Maximum = dtbAuxTer.Rows.Count - 1 : pgb.Visible = True
        For i = 0 To dtbAuxTer.Rows.Count - 1
            If i = 50 Or i = 500 Or i = 1000 Then Application.DoEvents()
            'tomar las cuentas de terceros que tengan movimiento en el año en contabilidad sacando el debito y credito
            m_strSQL = "SELECT cod_cue_niif, SUM(deb_det) AS debito, SUM(cre_det) AS credito" & _
                        " FROM view_con_encabezado_detalle" & _
                        " WHERE YEAR(fec_enc) ='" & f_strLiteral(Me.txtAñoAnterior.Text) & "' AND MONTH(fec_enc) BETWEEN '1' AND '12' AND " & _
                        "cod_ter ='" & f_strLiteral(dtbAuxTer.Rows(i).Item("cod_ter")) & "' AND " & _
                        "cod_cue_niif ='" & f_strLiteral(dtbAuxTer.Rows(i).Item("cod_cue_niif")) & "' " & _
                        "GROUP BY cod_cue_niif"
            dtsSaldos = f_dsDataSet(m_strSQL, "t", cn, g_Tran)
            For j = 0 To dtsSaldos.Tables(0).Rows.Count - 1
                '2. actualizar el la cuentas contable auxiliar por codigo de la cuenta y codigo del terceros x cuenta
                If j = 50 Or j = 500 Or j = 1000 Then Application.DoEvents()
                m_strSQL = "UPDATE contabilidad_aux SET deb_2 ='" & Str(dtsSaldos.Tables(0).Rows(j).Item("debito")) & "', " & _
                           "cre_2 ='" & Str(dtsSaldos.Tables(0).Rows(j).Item("credito")) & "' " & _
                           "WHERE cod_cue_niif ='" & f_strLiteral(dtbAuxTer.Rows(i).Item("cod_cue_niif")) & "' AND " & _
                           "cod_ter ='" & f_strLiteral(dtbAuxTer.Rows(i).Item("cod_ter")) & "'"
                f_intSQL(m_strSQL, cn, g_Tran)
            Next
            pgb.Value = i
        Next
        dtbAuxTer = Nothing
        pgb.Visible = False
    End Sub
    ''' <summary>
    ''' Form-level work fields; the traditional and NIIF transfer loops set them back to 0 for each
    ''' row before computing.
    ''' </summary>
    Dim dblSaldo As Double
    Dim dblSaldoniif As Double
    ''' <summary>
    ''' Runs in three separately committed stages: copy the source year into the auxiliary table;
    ''' add up the year's movement; write the new opening balances to the new year. A failure rolls
    ''' back only the current stage, and earlier stages stay committed.
    ''' </summary>
    Private Sub Trasladar_Saldos_Iniciales()
        Dim dtbAux As DataTable 'NEGOCIO
        Dim enter3 As Integer
        Try
            g_Tran = cn.BeginTransaction
            ''---- inicio 1-1  BORRAR LA TABLA CONTAIBILIDAD AUXILIAR Y COPIAR TABLA CONTABILIDAD A AUX PARA QUE TRABAJEN CON EL ANO ANTERIOR
            m_strSQL = "DELETE FROM contabilidad_aux"
            f_intSQL(m_strSQL, cn, g_Tran)

            ' Only traditional accounts of the source year within the given range are copied, so
            ' only these rows get opening balances later.
            m_strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad " & _
                    "WHERE cod_cue BETWEEN '1' AND '3999999999' and tradicional = 'S'" & _
                    " AND anno_con='" & f_strLiteral(Me.txtAñoAnterior.Text) & "'"
            f_intSQL(m_strSQL, cn, g_Tran)

            ' Committing here makes the copy permanent before the movement stage begins.
            g_Tran.Commit() 'FINALIZA ------- 1-1

            g_Tran = cn.BeginTransaction 'INCIA ------ 1-2
            Application.DoEvents()
            'PONER EL DEBITO Y EL CREDITO DEL AÑO EN CEROS
            Saldos_Cero_Traslado()
            '2. MOVIMIENTO DEL AÑO AL AÑO PARA CUENTAS DE DETALLE Y DE DEPENDENCIAS
            Movimiento_Año()
            Saldo_Cuenta_Con_Terceros()

            g_Tran.Commit() 'FINALIZA 1-2
            Application.DoEvents() : g_Tran = cn.BeginTransaction 'INCIA ------ 1-3
            '3.traer los saldos del año anterior a sumar con el movimiento, para tener el ultimo saldo en contabilidad.
            m_strSQL = "SELECT * FROM contabilidad_aux ORDER BY Cod_Cue, cod_ter"
            dtbAux = f_dtDataTable(m_strSQL, g_strConexion)
            pgb.Value = 0 : pgb.Maximum = dtbAux.Rows.Count - 1 : pgb.Visible = True

            For enter3 = 0 To dtbAux.Rows.Count - 1
                If enter3 = 50 Or enter3 = 500 Or enter3 = 1000 Then Application.DoEvents()
                dblSaldo = 0
                ' For debit-nature accounts the balance is Sal_0 + deb_2 - cre_2, e.g. 1000 + 300
                ' - 100 = 1200; any other nature uses Sal_0 + cre_2 - deb_2, e.g. 500 + 200 - 50 =
                ' 650.
                If dtbAux.Rows(enter3).Item("nat_cue") = "D" Then
                    dblSaldo = dtbAux.Rows(enter3).Item("Sal_0") + dtbAux.Rows(enter3).Item("deb_2") - dtbAux.Rows(enter3).Item("cre_2")
                Else
                    dblSaldo = dtbAux.Rows(enter3).Item("Sal_0") + dtbAux.Rows(enter3).Item("cre_2") - dtbAux.Rows(enter3).Item("deb_2")
                End If
                ' Sal_0 gets the balance, plus Deb_0 for nature D or Cre_0 for nature C, and the
                ' other column gets 0; a nature that is neither D nor C leaves both at 0.
                m_strSQL = "UPDATE CONTABILIDAD SET Sal_0 ='" & Str(dblSaldo) & "', " & _
                               "Deb_0 ='" & IIf(dtbAux.Rows(enter3).Item("Nat_Cue") = "D", Str(dblSaldo), 0) & "', " & _
                               "Cre_0 ='" & IIf(dtbAux.Rows(enter3).Item("Nat_Cue") = "C", Str(dblSaldo), 0) & "' " & _
                               "WHERE Cod_Cue ='" & f_strLiteral(dtbAux.Rows(enter3).Item("Cod_Cue")) & "' AND " & _
                               "Anno_Con ='" & f_strLiteral(Me.txtAñoNuevo.Text) & "' AND " & _
                               "Cod_Ter ='" & f_strLiteral(dtbAux.Rows(enter3).Item("Cod_Ter")) & "'"
                ' Only new-year rows with the same account and third party are updated; a pair
                ' missing in the new year matches no row and gets no balance.
                f_intSQL(m_strSQL, cn, g_Tran) : pgb.Value = enter3
            Next

            'volver los terceros de codigo epsio unos 0
            '----- inicio
            m_strSQL = "UPDATE CONTABILIDAD SET cod_ter = '' WHERE  Cod_Ter < 1 "
            ' Again applies to every year of CONTABILIDAD, because there is no anno_con filter.
            f_intSQL(m_strSQL, cn, g_Tran)
            '-- fin
            g_Tran.Commit() 'CONFIRMA LA TRANSACCION --- 1- 3

            stbTotal.Text = String.Empty 'MUESTRA FINAL DE CREACION DEL PLAN
            MsgBox("El proceso terminó satisfactoriamente.", MsgBoxStyle.Information, g_strApp)
        Catch ex As Exception
            Dim strMsg As String = ""
            ' The stage in progress is rolled back and the buttons are re-enabled only when
            ' f_blnError returns True; otherwise nothing is undone here.
            If f_blnError(strMsg) Then
                stbTotal.Text = String.Empty : SqlS.DeshacerTransaccion(g_Tran)
                pgb.Visible = False : ActivarMenus(True)
            End If
        End Try
        ' The form closes both after success and after an error has been handled, so the user has
        ' to reopen it to retry.
        Me.Close() 'CERRAR EL FORMULARIO
    End Sub
    ''' <summary>
    ''' NIIF transfer with the same three stages, but the source-year copy has no tradicional
    ''' filter, and the balances are written both to CONTABILIDAD and to CONTABILIDAD_NIIF.
    ''' </summary>
    Private Sub Trasladar_Saldos_Iniciales_niif()
        Dim dtbAux As DataTable 'NEGOCIO
        Dim enter3 As Integer
        Try
            g_Tran = cn.BeginTransaction
            ''---- inicio 1-1  BORRAR LA TABLA CONTAIBILIDAD AUXILIAR Y COPIAR TABLA CONTABILIDAD A AUX PARA QUE TRABAJEN CON EL ANO ANTERIOR
            m_strSQL = "DELETE FROM contabilidad_aux"
            f_intSQL(m_strSQL, cn, g_Tran)

            m_strSQL = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad " & _
                    "WHERE cod_cue BETWEEN '1' AND '3999999999' and anno_con='" & f_strLiteral(Me.txtAñoAnterior.Text) & "'"
            f_intSQL(m_strSQL, cn, g_Tran)

            g_Tran.Commit() 'FINALIZA ------- 1-1

            g_Tran = cn.BeginTransaction 'INCIA ------ 1-2
            Application.DoEvents()
            'PONER EL DEBITO Y EL CREDITO DEL AÑO EN CEROS
            Saldos_Cero_Traslado()
            '2. MOVIMIENTO DEL AÑO AL AÑO PARA CUENTAS DE DETALLE Y DE DEPENDENCIAS
            Movimiento_Año_niif()
            Saldo_Cuenta_Con_Terceros_niif()

            g_Tran.Commit() 'FINALIZA 1-2
            Application.DoEvents() : g_Tran = cn.BeginTransaction 'INCIA ------ 1-3
            '3.traer los saldos del año anterior a sumar con el movimiento, para tener el ultimo saldo en contabilidad.
            m_strSQL = "SELECT * FROM contabilidad_aux ORDER BY Cod_Cue_niif, cod_ter"
            ' This read also runs on g_strConexion after the stage-2 commit, sorted by NIIF
            ' account and then by third party.
            dtbAux = f_dtDataTable(m_strSQL, g_strConexion)
            pgb.Value = 0 : pgb.Maximum = dtbAux.Rows.Count - 1 : pgb.Visible = True

            For enter3 = 0 To dtbAux.Rows.Count - 1
                If enter3 = 50 Or enter3 = 500 Or enter3 = 1000 Then Application.DoEvents()
                dblSaldoniif = 0
                If dtbAux.Rows(enter3).Item("nat_cue") = "D" Then
                    ' Same rule as the traditional transfer, but based on Sal_0_niif, e.g. D
                    ' nature: 800 + 150 - 50 = 900.
                    dblSaldoniif = dtbAux.Rows(enter3).Item("Sal_0_niif") + dtbAux.Rows(enter3).Item("deb_2") - dtbAux.Rows(enter3).Item("cre_2")
                Else
                    dblSaldoniif = dtbAux.Rows(enter3).Item("Sal_0_niif") + dtbAux.Rows(enter3).Item("cre_2") - dtbAux.Rows(enter3).Item("deb_2")
                End If
                ' In CONTABILIDAD the row is found by Cod_Cue_niif, the new year and the third
                ' party, and only the _niif balance columns change.
                m_strSQL = "UPDATE CONTABILIDAD SET Sal_0_niif ='" & Str(dblSaldoniif) & "', " & _
                               "Deb_0_niif ='" & IIf(dtbAux.Rows(enter3).Item("Nat_Cue") = "D", Str(dblSaldoniif), 0) & "', " & _
                               "Cre_0_niif ='" & IIf(dtbAux.Rows(enter3).Item("Nat_Cue") = "C", Str(dblSaldoniif), 0) & "' " & _
                               "WHERE Cod_Cue_niif ='" & f_strLiteral(dtbAux.Rows(enter3).Item("Cod_Cue_niif")) & "' AND " & _
                               "Anno_Con ='" & f_strLiteral(Me.txtAñoNuevo.Text) & "' AND " & _
                               "Cod_Ter ='" & f_strLiteral(dtbAux.Rows(enter3).Item("Cod_Ter")) & "'"
                f_intSQL(m_strSQL, cn, g_Tran)

                ' In CONTABILIDAD_NIIF the auxiliary Cod_Cue_niif value is matched against that
                ' table's Cod_Cue column.
                m_strSQL = "UPDATE CONTABILIDAD_NIIF SET Sal_0_niif ='" & Str(dblSaldoniif) & "', " & _
                               "Deb_0_niif ='" & IIf(dtbAux.Rows(enter3).Item("Nat_Cue") = "D", Str(dblSaldoniif), 0) & "', " & _
                               "Cre_0_niif ='" & IIf(dtbAux.Rows(enter3).Item("Nat_Cue") = "C", Str(dblSaldoniif), 0) & "' " & _
                               "WHERE Cod_Cue ='" & f_strLiteral(dtbAux.Rows(enter3).Item("Cod_Cue_niif")) & "' AND " & _
                               "Anno_Con ='" & f_strLiteral(Me.txtAñoNuevo.Text) & "' AND " & _
                               "Cod_Ter ='" & f_strLiteral(dtbAux.Rows(enter3).Item("Cod_Ter")) & "'"
                f_intSQL(m_strSQL, cn, g_Tran) : pgb.Value = enter3
            Next

            'volver los terceros de codigo epsio unos 0
            '----- inicio
            m_strSQL = "UPDATE CONTABILIDAD SET cod_ter = '' WHERE  Cod_Ter < 1 "
            f_intSQL(m_strSQL, cn, g_Tran)

            m_strSQL = "UPDATE CONTABILIDAD_NIIF SET cod_ter = '' WHERE  Cod_Ter < 1 "
            ' The third-party blanking runs over all years of both tables before the single commit
            ' of stage 3.
            f_intSQL(m_strSQL, cn, g_Tran)
            '-- fin
            g_Tran.Commit() 'CONFIRMA LA TRANSACCION --- 1- 3

            stbTotal.Text = String.Empty 'MUESTRA FINAL DE CREACION DEL PLAN
            MsgBox("El proceso terminó satisfactoriamente.", MsgBoxStyle.Information, g_strApp)
        Catch ex As Exception
            Dim strMsg As String = ""
            If f_blnError(strMsg) Then
                stbTotal.Text = String.Empty : SqlS.DeshacerTransaccion(g_Tran)
                pgb.Visible = False : ActivarMenus(True)
            End If
        End Try
        Me.Close() 'CERRAR EL FORMULARIO
    End Sub
    ''' <summary>
    ''' Asks for confirmation, disables the buttons and runs the traditional transfer; answering No
    ''' returns with nothing changed.
    ''' </summary>
    Private Sub Trasladar_Saldos() 'TRADICIONAL
        If MsgBox("Está Seguro(a) de trasladar los saldos iniciales para el año contable " & _
                  Me.txtAñoNuevo.Text & "?.", _
                  MsgBoxStyle.Information + MsgBoxStyle.YesNo, g_strApp) = vbNo Then Exit Sub
        ActivarMenus(False)
        Cursor.Current = Cursors.WaitCursor
        Call Trasladar_Saldos_Iniciales()

        If g_strnormaniif = "S" Then
        End If
    End Sub
    ''' <summary>
    ''' Validates both years and then runs whichever mode flag is set. The Catch rolls back g_Tran,
    ''' which is the only rollback for the plan-creation path, since that path has no Try of its
    ''' own.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        Application.DoEvents() : stbTotal.Text = "Espere por favor..."
        Cursor.Current = Cursors.WaitCursor
        Try
            ' The two checks are independent Ifs, so if both flags were set, the creation would
            ' run first and then the transfer.
            If mdiContabilidad.blnCrearPlanContable Then Crear_Plan_Contable()
            If mdiContabilidad.blnTrasladarSaldos Then Trasladar_Saldos()
        Catch ex As Exception
            Dim strMsg As String = ""
            If f_blnError(strMsg) Then
                ' The rollback runs only when f_blnError returns True, and it uses whatever
                ' transaction g_Tran holds at that moment.
                DeshacerTransaccion(g_Tran) : stbTotal.Text = String.Empty : pgb.Visible = False
                ActivarMenus(True)
            End If
        End Try
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closing raises FormClosed, which clears the mode flags.
        Me.Close()
    End Sub

    Private Sub frmCrearPlanContable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On Error Resume Next lets the form load even if frmImg or an image key is missing; the
        ' button just has no image.
        On Error Resume Next
        Me.btnAceptar.Image = frmImg.img.Images.Item("ok")
        Me.btnCancelar.Image = frmImg.img.Images.Item("prohibido")
        On Error GoTo 0
    End Sub
End Class
