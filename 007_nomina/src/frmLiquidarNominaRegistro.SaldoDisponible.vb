' Sets up a payroll-settlement form and computes a budget account's available balance. The
' constructor fills the section and month combos and preselects the current month. Llenar_Periodo
' loads open payment periods into cboPeriodo. f_dblSaldo_Disponible combines an initial
' appropriation with seven movement sums from view_pre_encabezado_detalle, all for
' Variables.g_intAño and run on Variables.cn inside Variables.g_Tran. Three of those sums also
' depend on m_bytMesFinalPeriodo, so that field must hold the closing month before the balance is
' requested.
Partial Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label

    ''' <summary>
    ''' Declared WithEvents so that methods with a Handles clause on this field receive the events
    ''' of whichever grid editing control is assigned to it.
    ''' </summary>
    Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl

    ''' <summary>
    ''' InitializeComponent must run first, because the combo boxes filled below are created there.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Call SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, Variables.g_strConexion, -1)

        ' Only month codes 1 to 12 are loaded, ordered by cod_mes. With that order, the selection
        ' set after this call lands on the current month: in March, Month(Now) is 3, so index 2 is
        ' chosen, which is the third item, code 3.
        Call SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, Variables.g_strConexion, -1)

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        cboMes.SelectedIndex = DateAndTime.Month(Now) - 1

    End Sub

#Region " Llenar Periodo "
    ''' <summary>
    ''' Adds one item per period with per_cerrado = 'N'. The item text is "dd-MMM-yyyy  -
    ''' dd-MMM-yyyy" built from per_desde and per_hasta, and its value is ide_periodo. Existing
    ''' items are not cleared first, so each call appends the open periods again.
    ''' </summary>
    Private Sub Llenar_Periodo()
        ' A failure in the query or the loop jumps straight to L0, skipping the remaining rows.
        ' Items already added stay in the combo.
        On Error GoTo L0
        Dim dtb_0 As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='N'", Variables.g_strConexion) 'caso esporadicos
        For Lon_i As Integer = 0 To dtb_0.Rows.Count - 1
            cboPeriodo.Items.Add(New ItemData(Format(dtb_0.Rows(Lon_i).Item("per_desde"), "dd-MMM-yyyy") + "  -  " + Format(dtb_0.Rows(Lon_i).Item("per_hasta"), "dd-MMM-yyyy"), dtb_0.Rows(Lon_i).Item("ide_periodo")))
        Next
' L0 is reached both after the loop finishes normally and after an error, so pg.f_blnError runs in
' either case.
L0:
        pg.f_blnError()
    End Sub
#End Region

#Region " Funciones "
    ''' <summary>
    ''' Result = apr_ini - DIS + ADI - DSM + TRA debits - TRA credits - APL + DPL. Example: 1000 -
    ''' 200 + 50 - 30 + 40 - 10 - 20 + 5 = 835.
    ''' </summary>
    Private Function f_dblSaldo_Disponible(strCodigoCuenta As String) As Double

        ' Stays 0 if an exception escapes before the final sum.
        f_dblSaldo_Disponible = 0
        ' Doubling single quotes lets an account code containing an apostrophe sit inside the
        ' quoted SQL literals below.
        Dim strCuenta As String = Replace(strCodigoCuenta, "'", "''")
        Dim ds As DataSet

        'Aprobación Inicial
        Dim dblAproInic As Double = SqlS.f_strCampo("presupuesto", "apr_ini", "cod_cue ='" + strCuenta + "' AND anno_pre ='" & Variables.g_intAño & "'", Variables.cn, Variables.g_Tran)

        'Disponibilidad
        ds = SqlS.f_dsDataSet("SELECT " +
                              "SUM(deb_det) AS" +
                              " disponibilidad" +
                              " FROM view_pre_encabezado_detalle" +
                              " WHERE cod_cue ='" + strCuenta + "' AND" +
                              " cod_tmp ='DIS' AND" +
                              " YEAR(fec_enc) ='" & Variables.g_intAño & "'", "t", Variables.cn, Variables.g_Tran)
        ' Each query returns one aggregate row, and SUM over no matching rows yields NULL, so the
        ' value passes through pg.f_dblNulo before it is used.
        Dim dblDisponibilidad As Double = pg.f_dblNulo(ds.Tables(0).Rows(0)("disponibilidad"))

        'Adición
        ds = SqlS.f_dsDataSet("SELECT " +
                 "SUM(deb_det) AS adicion" +
                 " FROM view_pre_encabezado_detalle" +
                 " WHERE cod_cue ='" + strCuenta + "' AND" +
                 " MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND" +
                 " YEAR(fec_enc) ='" & Variables.g_intAño & "' AND" +
                 " cod_tmp ='ADI'", "t", Variables.cn, Variables.g_Tran)
        ' Additions count only entries up to month m_bytMesFinalPeriodo, while DIS, DSM, TRA
        ' credits and APL cover the whole year.
        Dim dblAdicion As Double = pg.f_dblNulo(ds.Tables(0).Rows(0)("adicion"))

        'Reducción Presupuestal
        ds = SqlS.f_dsDataSet("SELECT " +
                            "SUM(cre_det) AS" +
                            " reduccion" +
                            " FROM view_pre_encabezado_detalle" +
                            " WHERE cod_cue ='" + strCuenta + "' AND" +
                            " cod_tmp ='DSM' AND" +
                            " YEAR(fec_enc) ='" & Variables.g_intAño & "'", "t", Variables.cn, Variables.g_Tran)
        Dim dblReducion As Double = pg.f_dblNulo(ds.Tables(0).Rows(0)("reduccion"))

        'Crédito
        ds = SqlS.f_dsDataSet("SELECT " +
              "SUM(deb_det) AS" +
              " credito" +
              " FROM view_pre_encabezado_detalle" +
              " WHERE cod_cue ='" + strCuenta + "' AND" +
              " MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND" +
              " YEAR(fec_enc) ='" & Variables.g_intAño & "' AND" +
              " cod_tmp ='TRA'", "t", Variables.cn, Variables.g_Tran)
        ' Only the TRA debits are cut off at m_bytMesFinalPeriodo. The TRA credits read next use
        ' the whole year.
        Dim dblCredito As Double = pg.f_dblNulo(ds.Tables(0).Rows(0)("credito"))

        'Contracrédito
        ds = SqlS.f_dsDataSet("SELECT" +
              " SUM(cre_det) AS contracredito" +
              " FROM view_pre_encabezado_detalle" +
              " WHERE cod_cue ='" + strCuenta + "' AND" +
              " cod_tmp ='TRA' AND" +
              " YEAR(fec_enc) ='" & Variables.g_intAño & "'", "t", Variables.cn, Variables.g_Tran)

        Dim dblContracredito As Double = pg.f_dblNulo(ds.Tables(0).Rows(0)("contracredito"))

        'Aplazamiento de gasto 
        ds = SqlS.f_dsDataSet("SELECT " +
                                     "SUM(cre_det) AS val_aplazamiento_gasto" +
                                     " FROM view_pre_encabezado_detalle" +
                                      " WHERE cod_cue ='" + strCuenta + "' AND" +
                                      " cod_tmp ='APL' AND" +
                                      " YEAR(fec_enc) ='" & Variables.g_intAño & "'", "t", Variables.cn, Variables.g_Tran)
        Dim dblAplazamiento_Gasto As Double = pg.f_dblNulo(ds.Tables(0).Rows(0)("val_aplazamiento_gasto"))

        'Desaplazamiento de gasto
        ds = SqlS.f_dsDataSet("SELECT " +
                                                   "SUM(deb_det) AS val_desaplazamiento_gasto" +
                                                   " FROM view_pre_encabezado_detalle" +
                                                   " WHERE cod_cue ='" + strCuenta + "' AND" +
                                                   " MONTH(fec_enc) <='" & m_bytMesFinalPeriodo & "' AND" +
                                                   " YEAR(fec_enc) ='" & Variables.g_intAño & "' AND" +
                                                   " cod_tmp ='DPL'", "t", Variables.cn, Variables.g_Tran)
        ' Like ADI and the TRA debits, DPL entries count only up to m_bytMesFinalPeriodo.
        Dim dblDesaplazamiento_Gasto As Double = pg.f_dblNulo(ds.Tables(0).Rows(0)("val_desaplazamiento_gasto"))

        'Suma de todos los capos
        f_dblSaldo_Disponible = dblAproInic - dblDisponibilidad + dblAdicion - dblReducion + dblCredito - dblContracredito - dblAplazamiento_Gasto + dblDesaplazamiento_Gasto

        'Cerrar dataset´s
        pg.dsCerrar(ds)

    End Function
#End Region

End Class
