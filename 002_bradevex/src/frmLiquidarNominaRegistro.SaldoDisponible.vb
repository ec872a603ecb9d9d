' Fills the section and month combo boxes when the form is built, lists the liquidation periods
' that are still open, and computes an account's available budget balance for the year. Section,
' month and period lists are read through g_strConexion. The balance reads through cn inside
' g_Tran, using g_intAño as the year and m_bytMesFinalPeriodo as the closing month.
Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    Public WithEvents _lblLabels_0 As System.Windows.Forms.Label
    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label

#Region " M E T H O D S "

    ''' <summary>
    ''' InitializeComponent must run first because it creates cboSeccion and cboMes, which the fills
    ''' below populate.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        '//llenar la seccion
        SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
        '//llenar los meses
        SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion, -1)
        '//poner el combo box del mes en el mes actual
        cboMes.SelectedIndex = Month(Now) - 1
    End Sub

    Private Sub Llenar_Periodo()

        ' Any failure in the query or the loop jumps to Err_Renamed, so the periods loaded before
        ' the failure stay in the combo.
        On Error GoTo Err_Renamed

        Dim dtTemp As DataTable
        Dim intCiclo As Integer

        ' Only periods with per_cerrado = 'N' are offered.
        dtTemp = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago " & _
                                    "WHERE per_cerrado ='N'", g_strConexion)

        ' Each item shows its two dates as dd-MMM-yyyy joined by "  -  " and carries ide_periodo
        ' as a string. Items are appended to whatever cboPeriodo already holds.
        For intCiclo = 0 To dtTemp.Rows.Count - 1
            cboPeriodo.Items.Add(New ItemData(Format(dtTemp.Rows(intCiclo).Item("per_desde"), "dd-MMM-yyyy") & "  -  " & Format(dtTemp.Rows(intCiclo).Item("per_hasta"), "dd-MMM-yyyy"), CStr(dtTemp.Rows(intCiclo).Item("ide_periodo"))))
        Next

' The label is also reached when the loop ends normally, so pg.f_blnError("") runs on both paths.
Err_Renamed:

        pg.f_blnError("")

    End Sub

    ''' <summary>
    ''' Adds and subtracts eight amounts for the account and year g_intAño. With initial 1000, DIS
    ''' 300, ADI 200, DSM 50, TRA debits 100, TRA credits 80, APL 40 and DPL 10, the result is 1000
    ''' - 300 + 200 - 50 + 100 - 80 - 40 + 10 = 840. Only the ADI, TRA-debit and DPL sums are
    ''' limited to months up to m_bytMesFinalPeriodo. The other sums cover the whole year.
    ''' </summary>
    Private Function f_dblSaldo_Disponible(ByVal strCodigoCuenta As String) As Double

        Dim dsSaldo As DataSet
        Dim strSql As String
        Dim dblSaldoDisponible As Double
        Dim dblDisponibilidadInicial As Double
        Dim dblSaldoDisponibilidad As Double
        Dim dblSaldoVigenciaAdicion As Double
        Dim dblSaldoVigenciaReduccion As Double
        Dim dblSaldoVigenciaCredito As Double
        Dim dblSaldoVigenciaContraCredito As Double
        Dim dblSaldoAplazamientoGasto As Double
        Dim dblSaldoDesaplazamientoGasto As Double

        dblSaldoDisponible = 0

        ' Doubling single quotes keeps the account code inside the quoted SQL literals of every
        ' query below.
        strCodigoCuenta = Replace(strCodigoCuenta, "'", "''")

        ' apr_ini from presupuesto is the initial appropriation for the account in g_intAño.
        dblDisponibilidadInicial = SqlS.f_strCampo("presupuesto", "apr_ini", "cod_cue ='" & strCodigoCuenta & "' AND anno_pre ='" & g_intAño & "'", cn, g_Tran)

        strSql = "SELECT SUM(deb_det) AS disponibilidad FROM view_pre_encabezado_detalle " & _
                 "WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DIS' AND YEAR(fec_enc) ='" & g_intAño & "'"

        dsSaldo = SqlS.f_dsDataSet(strSql, "t", cn, g_Tran)
        ' SUM gives NULL when no rows match, so each sum goes through pg.f_dblNulo before the
        ' arithmetic.
        dblSaldoDisponibilidad = pg.f_dblNulo(dsSaldo.Tables(0).Rows(0).Item("disponibilidad"))

        strSql = "SELECT SUM(deb_det) AS adicion FROM view_pre_encabezado_detalle " & _
                 "WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='ADI'"

        dsSaldo = SqlS.f_dsDataSet(strSql, "t", cn, g_Tran)
        dblSaldoVigenciaAdicion = pg.f_dblNulo(dsSaldo.Tables(0).Rows(0).Item("adicion"))

        strSql = "SELECT SUM(cre_det) AS reduccion FROM view_pre_encabezado_detalle " & _
                 "WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='DSM' AND YEAR(fec_enc) ='" & g_intAño & "'"

        dsSaldo = SqlS.f_dsDataSet(strSql, "t", cn, g_Tran)
        dblSaldoVigenciaReduccion = pg.f_dblNulo(dsSaldo.Tables(0).Rows(0).Item("reduccion"))

        ' TRA rows are counted twice: debits up to the closing month add to the balance, and
        ' credits for the whole year subtract from it.
        strSql = "SELECT SUM(deb_det) AS credito FROM view_pre_encabezado_detalle " & _
                 "WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <=" & m_bytMesFinalPeriodo & " AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='TRA'"

        dsSaldo = SqlS.f_dsDataSet(strSql, "t", cn, g_Tran)
        dblSaldoVigenciaCredito = pg.f_dblNulo(dsSaldo.Tables(0).Rows(0).Item("credito"))

        strSql = "SELECT SUM(cre_det) AS contracredito FROM view_pre_encabezado_detalle " & _
                 "WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='TRA' AND YEAR(fec_enc) ='" & g_intAño & "'"

        dsSaldo = SqlS.f_dsDataSet(strSql, "t", cn, g_Tran)
        dblSaldoVigenciaContraCredito = pg.f_dblNulo(dsSaldo.Tables(0).Rows(0).Item("contracredito"))

        strSql = "SELECT SUM(cre_det) AS val_aplazamiento_gasto FROM view_pre_encabezado_detalle " & _
                 "WHERE cod_cue ='" & strCodigoCuenta & "' AND cod_tmp ='APL' AND YEAR(fec_enc) ='" & g_intAño & "'"

        dsSaldo = SqlS.f_dsDataSet(strSql, "t", cn, g_Tran)
        dblSaldoAplazamientoGasto = pg.f_dblNulo(dsSaldo.Tables(0).Rows(0).Item("val_aplazamiento_gasto"))

        strSql = "SELECT SUM(deb_det) AS val_desaplazamiento_gasto FROM view_pre_encabezado_detalle " & _
                 "WHERE cod_cue ='" & strCodigoCuenta & "' AND MONTH(fec_enc) <='" & m_bytMesFinalPeriodo & "' AND YEAR(fec_enc) ='" & g_intAño & "' AND cod_tmp ='DPL'"

        dsSaldo = SqlS.f_dsDataSet(strSql, "t", cn, g_Tran)
        dblSaldoDesaplazamientoGasto = pg.f_dblNulo(dsSaldo.Tables(0).Rows(0).Item("val_desaplazamiento_gasto"))

        dblSaldoDisponible = dblDisponibilidadInicial - dblSaldoDisponibilidad + dblSaldoVigenciaAdicion - dblSaldoVigenciaReduccion + dblSaldoVigenciaCredito - dblSaldoVigenciaContraCredito - dblSaldoAplazamientoGasto + dblSaldoDesaplazamientoGasto

        pg.dsCerrar(dsSaldo)

        Return dblSaldoDisponible

    End Function

#End Region

End Class
