' Writes the accounting vouchers for employer payroll contributions. There are two kinds: a
' causation movement of type NOM and a disbursement movement of type EGR. Each one is a header in
' con_encabezado_movimiento plus detail rows in con_detalle_movimiento. Each header function takes
' the next number from its type's counter in con_tipo_movimiento, inserts the header, writes the
' number back, then reads the header again to return its id_enc. The detail routines take that
' id_enc as their first argument and use it to fetch the header's third-party code. The causation
' header has to be saved before the disbursement debit rows, because it leaves its number in
' m_strNumeroCausacion and those rows cite it as the affected NOM document.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports SySObjects.SQLS

Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

    'Variables



#Region "Cod_Ter"

    ''' <summary>
    ''' Creates the NOM causation header for the given third party and returns its id_enc, or 0 when
    ''' the re-read finds no header. Both fec_enc and fec_doc come from txtFechaCausacion formatted
    ''' as yyyyMMdd, and num_doc is left empty. A text that CDate cannot convert raises an exception
    ''' before the INSERT is sent. The counter read, the header insert and the counter update all
    ''' pass cn and g_Tran.
    ''' </summary>
    Private Overloads Function f_intGuardar_Encabezado_Causacion(ByVal strCodigoTercero As String, ByVal strDescripcion As String) As Integer

        f_intGuardar_Encabezado_Causacion = 0
        ' Stays empty if con_tipo_movimiento has no NOM row. The header is then inserted with an
        ' empty num_enc, and the counter UPDATE matches no row.
        Dim strNumeroCausacion As String = ""

        Dim dtsNumeroCausacion As DataSet

        dtsNumeroCausacion = SQLS.f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='NOM'", "t", cn, g_Tran)

        If dtsNumeroCausacion.Tables(0).Rows.Count > 0 Then
            ' The next number is the stored counter plus one, zero-padded to eight characters: a
            ' con_tmc of 41 gives 00000042. That value is written back to con_tmc below, so the
            ' next call continues from it.
            strNumeroCausacion = (dtsNumeroCausacion.Tables(0).Rows(0).Item("con_tmc") + 1).ToString.PadLeft(8, "0")
        End If


        ' Kept on the form so the disbursement debit routines can put this number in num_afe with
        ' cod_afe NOM, linking their rows to this causation.
        m_strNumeroCausacion = strNumeroCausacion

        'Insertamos el encabezado del movimiento....

        SQLS.f_intSQL("INSERT INTO con_encabezado_movimiento " & _
         "(id_enc, num_enc, cod_tmc, fec_enc, cod_ter, " & _
         "des_enc, num_doc, fec_doc, cod_ret, obs_enc) VALUES('" & _
         SQLS.f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" & _
         strNumeroCausacion & "','NOM','" & _
         Format(CDate(txtFechaCausacion.Text), "yyyyMMdd") & "','" & _
         Replace(strCodigoTercero, "'", "''") & "','" & _
         Replace(strDescripcion, "'", "''") & "','','" & Format(CDate(txtFechaCausacion.Text), "yyyyMMdd") & "','','')", cn, g_Tran)


        'Actualizamos el numero del encabezado del movimiento....

        SQLS.f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strNumeroCausacion & "' " & _
                    "WHERE cod_tmc ='NOM'", cn, g_Tran)


        Dim dtsEncabezadoMovimiento As DataSet

        ' The id_enc is read back by type and the number just assigned rather than taken from the
        ' INSERT. If several headers share that number, the first row returned wins.
        dtsEncabezadoMovimiento = SQLS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND Num_Enc ='" & strNumeroCausacion & "'", "t", cn, g_Tran)

        If dtsEncabezadoMovimiento.Tables(0).Rows.Count > 0 Then
            f_intGuardar_Encabezado_Causacion = dtsEncabezadoMovimiento.Tables(0).Rows(0).Item("id_enc")
        End If

    End Function


    ''' <summary>
    ''' Writes one causation entry under header intIdeCausacion: a debit row and a credit row with
    ''' the same amount and item number. Returns an ide_det of that header, or 0 when none is found.
    ''' The debit row carries no budget or affected-document data. The credit row carries cod_afe
    ''' RES, m_strNumeroRegistro as both num_afe and num_reg, and the budget code with the amount in
    ''' deb_pre.
    ''' </summary>
    Private Overloads Function f_IntGuardar_Detalle_Causacion(ByVal intIdeCausacion As Integer, _
                                                      ByVal strCodigoDebito As String, _
                                                      ByVal strNombreDebito As String, _
                                                      ByVal strCodigoCredito As String, _
                                                      ByVal strNombreCredito As String, _
                                                      ByVal strCodigoPresupuesto As String, _
                                                      ByVal intItem As Integer, _
                                                      ByVal dblValorCausacion As Double, _
                                                      ByVal strDescripcion As String) As Integer


        Dim dtsEncabezadoMovimiento As DataSet

        ' The third-party code is copied from the header rather than passed in, so each detail row
        ' gets its header's cod_ter.
        dtsEncabezadoMovimiento = SQLS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'NOM ' AND id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)

        Dim strCodigoTercero As String

        If dtsEncabezadoMovimiento.Tables(0).Rows.Count > 0 Then
            ' If the header is not found, strCodigoTercero stays Nothing and the rows are written
            ' with an empty cod_ter.
            strCodigoTercero = dtsEncabezadoMovimiento.Tables(0).Rows(0).Item("cod_ter")
        End If

        Dim dtbPresupuesto As DataTable

        dtbPresupuesto = SQLS.f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & Replace(strCodigoPresupuesto, "'", "''") & "'", g_strConexion)

        'Insertamos el detalle del movimiento....

        SQLS.f_intSQL("INSERT INTO con_detalle_movimiento " & _
         "(ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, " & _
         "bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & _
         SQLS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & _
         intIdeCausacion & "','" & _
         Replace(strCodigoTercero, "'", "''") & "','" & _
         intItem & "','" & _
         Replace(strCodigoDebito, "'", "''") & "','" & _
         Replace(strNombreDebito, "'", "''") & "','" & _
         Replace(strDescripcion, "'", "''") & _
         UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & _
         Str(dblValorCausacion) & "','" & _
         Str(0) & "','0','','','','" & _
         Str(0) & "','" & _
         Str(0) & "','','N');", cn, g_Tran)



        ' des_det is strDescripcion followed directly by the upper-cased full name of month
        ' m_bytMesFinalPeriodo in the current culture, with no separator. Str writes amounts with
        ' a period as decimal point and a leading space for non-negative values, so 1500.5 becomes
        ' " 1500.5". The debit row above has the same layout but puts the amount in deb_det.
        SQLS.f_intSQL("INSERT INTO con_detalle_movimiento " & _
         "(ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, " & _
         "bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & _
         SQLS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & _
         intIdeCausacion & "','" & _
         Replace(strCodigoTercero, "'", "''") & "','" & _
         intItem & "','" & _
         Replace(strCodigoCredito, "'", "''") & "','" & _
         Replace(strNombreCredito, "'", "''") & "','" & _
         Replace(strDescripcion, "'", "''") & _
         UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & _
         Str(0) & "','" & _
         Str(dblValorCausacion) & "','" & _
         "0','" & _
         "RES" & "','" & _
         Replace(m_strNumeroRegistro, "'", "''") & "','" & _
         Replace(strCodigoPresupuesto, "'", "''") & "','" & _
         Str(dblValorCausacion) & "','" & _
         Str(0) & "','" & _
         Replace(m_strNumeroRegistro, "'", "''") & "','" & _
         "N');", cn, g_Tran)


        Dim dtsDetalleMovimiento As DataSet

        ' Returns the ide_det of the first detail the database lists for this header. With no
        ' ORDER BY, that order is the database's choice.
        dtsDetalleMovimiento = SQLS.f_dsDataSet("SELECT * FROM CON_detalle_MOVIMIENTO WHERE id_Enc ='" & intIdeCausacion & "'", "t", cn, g_Tran)

        If dtsDetalleMovimiento.Tables(0).Rows.Count > 0 Then
            f_IntGuardar_Detalle_Causacion = dtsDetalleMovimiento.Tables(0).Rows(0).Item("ide_det")
        End If

        dtCerrar(dtbPresupuesto)
        dsCerrar(dtsDetalleMovimiento)

    End Function


    ''' <summary>
    ''' Creates the EGR disbursement header the same way as the causation header, but dated from
    ''' txtFechaEgreso and with the cheque number stored in num_doc. Returns its id_enc, or 0 when
    ''' the re-read finds nothing. Its number is not kept in a form field.
    ''' </summary>
    Private Overloads Function f_intGuardar_Encabezado_Egreso(ByVal strCodigoTercero As String, ByVal strNumeroCheque As String, ByVal strDescripcion As String) As Integer

        f_intGuardar_Encabezado_Egreso = 0

        Dim strNumeroEgreso As String = ""


        Dim dtsNumeroEgreso As DataSet

        dtsNumeroEgreso = SQLS.f_dsDataSet("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc ='EGR'", "t", cn, g_Tran)

        If dtsNumeroEgreso.Tables(0).Rows.Count > 0 Then
            ' Same counter scheme as for NOM, on the EGR row: a con_tmc of 107 yields 00000108. If
            ' there is no EGR row, the header gets an empty num_enc.
            strNumeroEgreso = (dtsNumeroEgreso.Tables(0).Rows(0).Item("con_tmc") + 1).ToString.PadLeft(8, "0")
        End If

        'Insertamos el encabezado del movimiento....

        SQLS.f_intSQL("INSERT INTO con_encabezado_movimiento " & _
         "(id_enc, num_enc, cod_tmc, fec_enc, cod_ter, " & _
         "des_enc, num_doc, fec_doc, cod_ret, obs_enc) VALUES('" & _
         SQLS.f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" & _
         strNumeroEgreso & "','EGR','" & _
         Format(CDate(txtFechaEgreso.Text), "yyyyMMdd") & "','" & _
         Replace(strCodigoTercero, "'", "''") & "','" & _
         Replace(strDescripcion, "'", "''") & "','" & Replace(strNumeroCheque, "'", "''") & "','" & _
         Format(CDate(txtFechaEgreso.Text), "yyyyMMdd") & "','','')", cn, g_Tran)


        'Actualizamos el numero del encabezado del movimiento....

        SQLS.f_intSQL("UPDATE con_tipo_movimiento SET con_tmc ='" & strNumeroEgreso & "' " & _
                    "WHERE cod_tmc ='EGR'", cn, g_Tran)


        Dim dtsEncabezadoMovimiento As DataSet

        ' Read back by type and number to get the id_enc the disbursement detail routines need.
        dtsEncabezadoMovimiento = SQLS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'EGR ' AND Num_Enc ='" & strNumeroEgreso & "'", "t", cn, g_Tran)

        If dtsEncabezadoMovimiento.Tables(0).Rows.Count > 0 Then
            f_intGuardar_Encabezado_Egreso = dtsEncabezadoMovimiento.Tables(0).Rows(0).Item("id_enc")
        End If

    End Function


    ''' <summary>
    ''' Adds the employer-side debit row of a disbursement. cod_afe NOM and num_afe
    ''' m_strNumeroCausacion tie the row to the causation, and the budget code goes in cod_pre with
    ''' the amount in deb_pre. m_strNumeroCausacion must already hold that causation's number;
    ''' otherwise the row carries an empty or earlier number.
    ''' </summary>
    Private Overloads Sub Guardar_Detalle_Debito_Egreso_Patrono(ByVal intIdeEgreso As Integer, _
                                                  ByVal strCodigoDebito As String, _
                                                  ByVal strNombreDebito As String, _
                                                  ByVal strCodigoPresupuesto As String, _
                                                  ByVal intItem As Integer, _
                                                  ByVal dblValorEgreso As Double, _
                                                  ByVal strDescripcion As String)

        Dim dtsEncabezadoMovimiento As DataSet

        ' cod_ter comes from the EGR header. If no header matches, it is written empty.
        dtsEncabezadoMovimiento = SQLS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'EGR ' AND id_Enc ='" & intIdeEgreso & "'", "t", cn, g_Tran)

        Dim strCodigoTercero As String

        If dtsEncabezadoMovimiento.Tables(0).Rows.Count > 0 Then
            strCodigoTercero = dtsEncabezadoMovimiento.Tables(0).Rows(0).Item("cod_ter")
        End If


        Dim dtbPresupuesto As DataTable

        dtbPresupuesto = SQLS.f_dtDataTable("SELECT cod_cue FROM presupuesto WHERE anno_pre ='" & g_intAño & "' AND cod_cue ='" & Replace(strCodigoPresupuesto, "'", "''") & "'", g_strConexion)


        'Insertamos el detalle del movimiento....

        SQLS.f_intSQL("INSERT INTO con_detalle_movimiento " & _
         "(ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, " & _
         "bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & _
         SQLS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & _
         intIdeEgreso & "','" & _
         Replace(strCodigoTercero, "'", "''") & "','" & _
         intItem & "','" & _
         Replace(strCodigoDebito, "'", "''") & "','" & _
         Replace(strNombreDebito, "'", "''") & "','" & _
         Replace(strDescripcion, "'", "''") & _
         UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & _
         Str(dblValorEgreso) & "','" & _
         Str(0) & "','0','NOM','" & m_strNumeroCausacion & "','" & _
         Replace(strCodigoPresupuesto, "'", "''") & "','" & Str(dblValorEgreso) & "','" & Str(0) & "','','N');", cn, g_Tran)


        dtCerrar(dtbPresupuesto)

    End Sub

    ''' <summary>
    ''' Writes a debit row with the same columns as the employer variant, including the NOM link and
    ''' the budget fields. It differs only in not querying presupuesto.
    ''' </summary>
    Private Overloads Sub Guardar_Detalle_Debito_Egreso_Empleado(ByVal intIdeEgreso As Integer, _
                                                    ByVal strCodigoDebito As String, _
                                                    ByVal strNombreDebito As String, _
                                                    ByVal strCodigoPresupuesto As String, _
                                                    ByVal intItem As Integer, _
                                                    ByVal dblValorEgreso As Double, _
                                                    ByVal strDescripcion As String)

        Dim dtsEncabezadoMovimiento As DataSet

        ' Takes cod_ter from the EGR header, so this row agrees with its header.
        dtsEncabezadoMovimiento = SQLS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'EGR ' AND id_Enc ='" & intIdeEgreso & "'", "t", cn, g_Tran)

        Dim strCodigoTercero As String

        If dtsEncabezadoMovimiento.Tables(0).Rows.Count > 0 Then
            strCodigoTercero = dtsEncabezadoMovimiento.Tables(0).Rows(0).Item("cod_ter")
        End If

        'Insertamos el detalle del movimiento....

        SQLS.f_intSQL("INSERT INTO con_detalle_movimiento " & _
         "(ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, " & _
         "bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & _
         SQLS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & _
         intIdeEgreso & "','" & _
         Replace(strCodigoTercero, "'", "''") & "','" & _
         intItem & "','" & _
         Replace(strCodigoDebito, "'", "''") & "','" & _
         Replace(strNombreDebito, "'", "''") & "','" & _
         Replace(strDescripcion, "'", "''") & _
         UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & _
         Str(dblValorEgreso) & "','" & _
         Str(0) & "','0','NOM','" & m_strNumeroCausacion & "','" & _
         Replace(strCodigoPresupuesto, "'", "''") & "','" & Str(dblValorEgreso) & "','" & Str(0) & "','','N');", cn, g_Tran)

    End Sub


    ''' <summary>
    ''' Adds the credit side of a disbursement: the amount goes to cre_det. The affected-document,
    ''' budget and register columns are left empty or zero, unlike the debit rows, which cite the
    ''' causation and the budget code.
    ''' </summary>
    Private Overloads Sub Guardar_Detalle_Credito_Egreso(ByVal intIdeEgreso As Integer, _
                                           ByVal strCodigoCredito As String, _
                                           ByVal strNombreCredito As String, _
                                           ByVal intItem As Integer, _
                                           ByVal dblValorEgreso As Double, _
                                           ByVal strDescripcion As String)

        Dim dtsEncabezadoMovimiento As DataSet

        ' Like the debit routines, it takes cod_ter from the EGR header so the credit row matches
        ' it. A missing header leaves cod_ter empty.
        dtsEncabezadoMovimiento = SQLS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc = 'EGR ' AND id_Enc ='" & intIdeEgreso & "'", "t", cn, g_Tran)

        Dim strCodigoTercero As String

        If dtsEncabezadoMovimiento.Tables(0).Rows.Count > 0 Then
            strCodigoTercero = dtsEncabezadoMovimiento.Tables(0).Rows(0).Item("cod_ter")
        End If

        'Insertamos el detalle del movimiento....


        SQLS.f_intSQL("INSERT INTO con_detalle_movimiento " & _
         "(ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det, " & _
         "bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det) VALUES('" & _
         SQLS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & _
         intIdeEgreso & "','" & _
         Replace(strCodigoTercero, "'", "''") & "','" & _
         intItem & "','" & _
         Replace(strCodigoCredito, "'", "''") & "','" & _
         Replace(strNombreCredito, "'", "''") & "','" & _
         Replace(strDescripcion, "'", "''") & _
         UCase(MonthName(m_bytMesFinalPeriodo, False)) & "','" & _
         Str(0) & "','" & _
         Str(dblValorEgreso) & "','0','','','','" & _
          Str(0) & "','" & Str(0) & "','','N');", cn, g_Tran)


    End Sub

#End Region

End Class
