' Charges an open parking ticket at exit and records the payment in the accounting tables.
' Changing or leaving the ticket code looks up a row of alm_parqueadero still at valor 0.00 and
' fills in the plate and the entry time. It then calls sTiempo, which stores the elapsed days,
' hours and minutes in shared fields; the fee formula reads those fields together with the first
' alm_parqueadero_conf row. Saving runs f_blnDatosCorrectos, a confirmation and a zero-fee check,
' then GuardarRegistro opens a transaction on cn, writes an accounting header with a credit line
' and a debit line, and marks the ticket charged. Any exception in that path reaches
' btnGuardar_Click, which rolls the transaction back.
Imports System.Data.SqlClient
Public Class frmparqueaderocobro
    Inherits System.Windows.Forms.Form

    Friend strCodigoTercero As String
    ''' <summary>
    ''' Written by sTiempo as Str() text, which carries a leading space for non-negative values,
    ''' e.g. " 3". The code handlers declare a local horas, so they reach this field as Me.horas.
    ''' </summary>
    Friend dias, horas, minutos As String
    ''' <summary>
    ''' Set in Guardar_Encabezado_Contable to the next ING counter value padded to 8 characters, and
    ''' then written back to CON_TIPO_MOVIMIENTO.
    ''' </summary>
    Private strNumeroMovimientoContable As String
    Private strNaturalezaCuenta As String
    Private strplanillaahorro As String
    Private strplanillaahorrootro As String
    Private strplanilladescuento As String
    Private strcodigocuentacredito As String
    Private blnEncontradoTercero As Boolean

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Errors in this handler are ignored, so an entry date that does not parse yet does not
        ' stop the form from opening.
        On Error Resume Next
        Dim strDia, strMes, strAño, strfecha As String

        strfecha = pg.f_strFormatoFecha(mskFec.Text, "yyyyMMdd")
 
        strMes = Month(CDate(strfecha))

        ' The exit moment is taken once, at load. Both the elapsed time in sTiempo and the saved
        ' hora_salida and fecha_salida use it, not the moment of saving.
        txthorasalida.Text = Now.ToString("HH:mm:ss")
        mskfecsalida.Text = Format(Now, "dd/MM/yyyy") & txthorasalida.Text
 
        With mdisysfacturacion
            btnGuardar.Image = .img.Images.Item("guardar")
            btnCancelar.Image = .img.Images.Item("cerrar")
        End With
        On Error GoTo 0
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form's resources as soon as it closes.
        Dispose()
    End Sub

    Public Sub New()

        InitializeComponent()
        On Error Resume Next

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns False after showing a warning and focusing a control, and btnGuardar_Click stops on
    ''' False. Only a True result lets the save go ahead.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        ' txtIdentificacion is cleared by txtcodigo_TextChanged whenever the code matches no open
        ' ticket, so an empty plate here means nothing is loaded to charge.
        If txtIdentificacion.Text = "" Then
            MessageBox.Show("el ticket ya fue descargado.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning, System.Windows.Forms.MessageBoxDefaultButton.Button1)
            txtIdentificacion.Focus()
            Return False
        End If

        ' mskFec holds the entry date and hour copied from the ticket row.
        If Not IsDate(mskFec.Text) Then
            MessageBox.Show("el ticket ya fue descargado.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning, System.Windows.Forms.MessageBoxDefaultButton.Button1)
            mskFec.Focus()
            Return False
        End If

        Select Case g_blnEditando
            Case False
                ' For a new record, the plate text is looked up as a cod_bono in alm_bonos through
                ' cn and whatever transaction g_Tran holds at this moment.
                If SqlS.f_blnEncontrado("alm_bonos", "cod_bono='" & Replace(txtIdentificacion.Text, "'", "''") & "'", "cod_bono", cn, g_Tran) Then
                    MessageBox.Show("El número del bono que intenta ingresar ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning, System.Windows.Forms.MessageBoxDefaultButton.Button1)
                    txtcodigo.Focus()
                    Return False
                End If

            Case True
                If SqlS.f_blnEncontrado("alm_bonos", "cod_bono='" & Replace(txtcodigo.Text, "'", "''") & "' AND cod_bono<> '" & Replace(txtcodigo.Text, "'", "''") & "'", "cod_bono", g_strConexion) Then
                    MessageBox.Show("El número del bono que intenta ingresar ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning, System.Windows.Forms.MessageBoxDefaultButton.Button1)
                    txtcodigo.Focus()
                    Return False
                End If
        End Select
        Return True
    End Function
 
    Private Sub GuardarRegistro()
        Dim strSQL As String = ""
        ' The transaction starts before the accounting inserts, so the header, both detail lines
        ' and the ticket update commit or roll back together.
        g_Tran = cn.BeginTransaction

        Guardar_En_Contabilidad()

        strCodigoTercero = pg.f_strCompletarCeros(SqlS.f_strMaximoMas1("tercero", "Cod_Ter", g_strConexion), 5)

        ' Only a row still at valor 0.00 is updated, so a ticket that has already been charged
        ' matches nothing. A zero result from f_intSQL raises the exception below, and the
        ' caller's Catch undoes the accounting rows already inserted.
        If SqlS.f_intSQL("UPDATE alm_parqueadero SET " &
         "hora_salida ='" & Replace(txthorasalida.Text, "'", "''") &
         "', fecha_salida ='" & pg.f_dtmFecha(mskfecsalida, False) &
         "', tiempo ='" & Replace(txttiempo.Text, "'", "''") &
         "', valor ='" & Str(txtvalor.Text) &
         "' WHERE cod_ingreso = '" & Replace(txtcodigo.Text, "'", "''") & "' AND valor = 0.00", cn, g_Tran) = 0 Then
            Throw New Exception("el ticket ya fue descargado.")
        End If

        g_Tran.Commit()
        txtIdentificacion.Text = ""
        txthora.Text = ""

        MessageBox.Show("Información almacenadas con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)

        ' Calls frmparqueadero's search handler directly, so its list reloads and no longer shows
        ' the charged ticket.
        With frmparqueadero
            .btnBuscar_Click(.btnBuscar, New System.EventArgs())
        End With
        If g_blnEditando Then Me.Close()
        Me.Close()

        txtIdentificacion.Focus()
    End Sub

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Try
            If f_blnDatosCorrectos() = False Then
                Exit Sub
            End If

            ' Answering No leaves every field as it is, without saving.
            If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' A zero fee ends the save silently, with no message and no transaction.
            If pg.f_Val(txtvalor.Text) = 0 Then

                Exit Sub
            End If

            GuardarRegistro()

        Catch ex As Exception
            ' Reports the error, then rolls back g_Tran; the rollback matters when GuardarRegistro
            ' failed after BeginTransaction.
            pg.f_blnError("")
            SqlS.DeshacerTransaccion(g_Tran)
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    Private Sub frmparqueaderocobro_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

    End Sub

    Private Sub txtpuntospagados_Enter(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub txtpuntospagados_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub cbotipobono_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
 
    End Sub

    Private Sub txtvalorbono_TextChanged(sender As System.Object, e As System.EventArgs)
 
    End Sub

    Private Sub lblValorLetras_Click(sender As System.Object, e As System.EventArgs)
 
    End Sub

    ''' <summary>
    ''' Gives the next cod_ingreso as text, and "1" when the max-plus-one value reads as zero. It
    ''' returns an empty string if either lookup throws.
    ''' </summary>
    Private Function NumeroMaximo() As String
        Dim strValor As String = String.Empty
        Try

            If pg.f_Val(SqlS.f_strMaximoMas1("alm_parqueadero", "cod_ingreso", cn, Nothing)) = 0 Then
                strValor = 1
                Exit Try
            End If

            strValor = SqlS.f_strMaximoMas1("alm_parqueadero", "cod_ingreso", cn, Nothing)

        Catch ex As Exception
            pg.f_blnError("")
        End Try
        Return strValor
    End Function
 
    ''' <summary>
    ''' Recomputes the fee like txtcodigo_TextChanged but adds half an hourly rate when minutes
    ''' exceed 30. Unlike that handler, it leaves the fields untouched when no open ticket matches.
    ''' </summary>
    Private Sub txtcodigo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.Leave
        Dim hora As String = Format(DateTime.Now, "HH:mm")
        Dim horas As String
        Dim valor2 As Double
        Dim strSQL As String = "SELECT alm_parqueadero_conf.horario, alm_parqueadero_conf.valor,alm_parqueadero_conf.valor_hora, alm_parqueadero_conf.observacion, alm_parqueadero_conf.cod_contable_debito, alm_parqueadero_conf.cod_contable_credito,CONTABILIDAD.COD_CUE, CONTABILIDAD.NOM_CUE,CONTABILIDAD1.COD_CUE as cod_cuei, CONTABILIDAD1.NOM_CUE as nom_cuei FROM alm_parqueadero_conf INNER JOIN CONTABILIDAD ON alm_parqueadero_conf.cod_contable_debito = CONTABILIDAD.Ide_Contabilidad INNER JOIN CONTABILIDAD AS CONTABILIDAD1 ON alm_parqueadero_conf.cod_contable_credito = CONTABILIDAD1.Ide_Contabilidad "
        Dim dtParqueadero As DataTable
        Dim configuracion As DataTable = SqlS.f_dtDataTable(strSQL, g_strConexion)
        ' Only tickets still at valor 0.00 are open, because GuardarRegistro sets valor when it
        ' charges them.
        strSQL = "SELECT * FROM alm_parqueadero WHERE cod_ingreso =" & "'" & Replace(txtcodigo.Text, "'", "''") & "'" & " AND valor = 0.00 "
        dtParqueadero = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtParqueadero.Rows.Count = 0 Then
            Exit Sub
        End If
        If dtParqueadero.Rows.Count > 0 Then

            txthora.Text = dtParqueadero.Rows(0).Item("hora").ToString
            mskFec.Text = dtParqueadero.Rows(0).Item("fecha") & dtParqueadero.Rows(0).Item("hora")

            txtIdentificacion.Text = dtParqueadero.Rows(0).Item("cod_placa").ToString

        End If

        Dim d As Integer = 0
        Dim finserv As Date = mskFec.Text

        Dim fsalida As Date = mskfecsalida.Text
        Dim fnow As Date = Format(DateTime.Now, "dd/MM/yyyy")

        Dim hinserv As Date = txthora.Text

        Dim hsalida As Date = txthorasalida.Text
        Dim hnow As Date = Format(DateTime.Now, "HH:mm")
        Dim limgracia As Integer = 10

        Dim inicio As Date = Format(finserv, "dd/MM/yyyy") + " " + Format(hinserv, "HH:mm:ss")
        Dim final As Date = Format(fnow, "dd/MM/yyyy") + " " + Format(hnow, "HH:mm:ss")

        inicio = DateAdd(DateInterval.Hour, limgracia, inicio)
        Dim minminutos As Long = DateDiff(DateInterval.Second, final, inicio)

        ' The returned text is ignored; the call matters only because it sets dias, horas and
        ' minutos from entry to the load-time exit moment.
        Me.sTiempo(finserv, fsalida)
        ' Example: valor 2000, valor_hora 1000, elapsed 3 h 40 min. Minutes 40 > 30 gives valor2
        ' 500, and the fee is (3-1)*1000 + 2000 + 500 = 4500.
        If pg.f_Val(minutos) > 30 Then
            valor2 = pg.f_Val(configuracion.Rows(0).Item("valor_hora")) / 2
        Else
            valor2 = 0
        End If

        horas = pg.f_Val(dias * 24) + pg.f_Val(Me.horas)

        txttiempo.Text = "H: " & horas & " M: " & minutos
        ' Up to one whole hour costs only the base valor, so 1 h 59 min here charges 2000 in the
        ' example above.
        If pg.f_Val(horas) > 1 Then
            txtvalor.Text = Math.Round((pg.f_Val(CDbl(horas) - 1) * pg.f_Val(configuracion.Rows(0).Item("valor_hora")) + pg.f_Val(configuracion.Rows(0).Item("valor")) + valor2), 0)
        Else
            txtvalor.Text = Math.Round((configuracion.Rows(0).Item("valor")), 0)
        End If

        ' Shows the rounded amount spelled out in words, upper-cased, using the country currency
        ' names.
        lblvalor.Text = UCase(pg.f_strNumeroPalabra((pg.f_Val(txtvalor.Text)), " " & monedapais, monedapais1, 0))
        btnGuardar.Focus()

    End Sub

    ''' <summary>
    ''' Splits the seconds between two dates; in VB, \ binds tighter than Mod. Example: 10:15:00 to
    ''' 13:40:30 the next day is 98730 s, giving 1 day, 27 Mod 24 = 3 hours, 1645 Mod 60 = 25
    ''' minutes and 30 seconds. Days wrap at 365.
    ''' </summary>
    Public Function sTiempo(ByVal dInicio As Date, ByVal dFin As Date) As String
        Dim s As String
        s = Str(DateDiff("s", dInicio, dFin) \ 86400 Mod 365) & " días, "
        s = s & Str(DateDiff("s", dInicio, dFin) \ 3600 Mod 24) & " horas, "
        s = s & Str(DateDiff("s", dInicio, dFin) \ 60 Mod 60) & " minutos, "
        s = s & Str(DateDiff("s", dInicio, dFin) Mod 60) & " segundos."

        ' These fields are what the callers use; a negative span gives negative parts.
        dias = Str(DateDiff("s", dInicio, dFin) \ 86400 Mod 365)
        horas = Str(DateDiff("s", dInicio, dFin) \ 3600 Mod 24)
        minutos = Str(DateDiff("s", dInicio, dFin) \ 60 Mod 60)

        Return s
    End Function
    ''' <summary>
    ''' Runs on every keystroke. Each partial code queries the configuration and the tickets again,
    ''' and clears the fields while the code matches no open ticket.
    ''' </summary>
    Private Sub txtcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged
        Dim hora As String = Format(DateTime.Now, "HH:mm")
        Dim horas As String
        Dim valor2 As Double
        Dim strSQL As String = "SELECT alm_parqueadero_conf.horario, alm_parqueadero_conf.valor,alm_parqueadero_conf.valor_hora, alm_parqueadero_conf.observacion, alm_parqueadero_conf.cod_contable_debito, alm_parqueadero_conf.cod_contable_credito,CONTABILIDAD.COD_CUE, CONTABILIDAD.NOM_CUE,CONTABILIDAD1.COD_CUE as cod_cuei, CONTABILIDAD1.NOM_CUE as nom_cuei FROM alm_parqueadero_conf INNER JOIN CONTABILIDAD ON alm_parqueadero_conf.cod_contable_debito = CONTABILIDAD.Ide_Contabilidad INNER JOIN CONTABILIDAD AS CONTABILIDAD1 ON alm_parqueadero_conf.cod_contable_credito = CONTABILIDAD1.Ide_Contabilidad "
        Dim dtParqueadero As DataTable
        Dim configuracion As DataTable = SqlS.f_dtDataTable(strSQL, g_strConexion)
        strSQL = "SELECT * FROM alm_parqueadero WHERE cod_ingreso =" & "'" & Replace(txtcodigo.Text, "'", "''") & "'" & " AND valor = 0.00 "
        dtParqueadero = SqlS.f_dtDataTable(strSQL, g_strConexion)
        ' Clearing the plate here is what makes f_blnDatosCorrectos refuse a save for an unknown
        ' code.
        If dtParqueadero.Rows.Count = 0 Then
            txtIdentificacion.Text = ""
            txthora.Text = ""
            txttiempo.Text = ""
            txtvalor.Text = ""
            lblvalor.Text = ""
            Exit Sub
        End If
        If dtParqueadero.Rows.Count > 0 Then

            txthora.Text = dtParqueadero.Rows(0).Item("hora").ToString
            mskFec.Text = dtParqueadero.Rows(0).Item("fecha") & dtParqueadero.Rows(0).Item("hora")

            txtIdentificacion.Text = dtParqueadero.Rows(0).Item("cod_placa").ToString

        End If

        Dim d As Integer = 0
        Dim finserv As Date = mskFec.Text

        Dim fsalida As Date = mskfecsalida.Text
        Dim fnow As Date = Format(DateTime.Now, "dd/MM/yyyy")

        Dim hinserv As Date = txthora.Text

        Dim hsalida As Date = txthorasalida.Text
        Dim hnow As Date = Format(DateTime.Now, "HH:mm")
        Dim limgracia As Integer = 10

        Dim inicio As Date = Format(finserv, "dd/MM/yyyy") + " " + Format(hinserv, "HH:mm:ss")
        Dim final As Date = Format(fnow, "dd/MM/yyyy") + " " + Format(hnow, "HH:mm:ss")

        inicio = DateAdd(DateInterval.Hour, limgracia, inicio)
        Dim minminutos As Long = DateDiff(DateInterval.Second, final, inicio)

        Me.sTiempo(finserv, fsalida)

        ' Per-minute rate; the fee below adds minutes times this rate. With valor 2000, valor_hora
        ' 1000 and 3 h 40 min, the fee is 2000 + 2000 + 666.67, rounded to 4667. Minutes are not
        ' added when total hours are 1 or fewer.
        valor2 = pg.f_Val(configuracion.Rows(0).Item("valor_hora")) / 60


        ' The displayed total counts each day as 24 hours, so 1 day 3 hours shows "H: 27". The fee
        ' below uses this total.
        horas = pg.f_Val(dias * 24) + pg.f_Val(Me.horas)
        txttiempo.Text = "H: " & horas & " M: " & minutos
        If pg.f_Val(horas) > 1 Then
            txtvalor.Text = Math.Round((pg.f_Val(CDbl(horas) - 1) * pg.f_Val(configuracion.Rows(0).Item("valor_hora")) + pg.f_Val(configuracion.Rows(0).Item("valor")) + (valor2 * CDbl(minutos))), 0)
        Else
            txtvalor.Text = Math.Round((configuracion.Rows(0).Item("valor")), 0)
        End If

        lblvalor.Text = UCase(pg.f_strNumeroPalabra((pg.f_Val(txtvalor.Text)), " " & monedapais, monedapais1, 0))
        ' Moving focus away from txtcodigo also raises txtcodigo_Leave, which recomputes the fee
        ' with the half-hour rule. That result is what stays in txtvalor.
        ' Focus stays while a longer open code starts with the typed one.
        Dim daMasLargos As New SqlDataAdapter("SELECT cod_ingreso FROM alm_parqueadero WHERE cod_ingreso LIKE @p0 AND cod_ingreso <> @p1 AND valor = 0.00 ", g_strConexion)
        ' Brackets are escaped first so the brackets added for % and _ are not escaped again. The
        ' trailing % then finds longer codes: typing "12" matches an open "123", so focus stays.
        daMasLargos.SelectCommand.Parameters.AddWithValue("@p0", Replace(Replace(Replace(txtcodigo.Text, "[", "[[]"), "%", "[%]"), "_", "[_]") & "%")
        daMasLargos.SelectCommand.Parameters.AddWithValue("@p1", txtcodigo.Text)
        Dim dtMasLargos As New DataTable
        ' The adapter was built from a connection string, so it runs on its own connection,
        ' outside g_Tran.
        daMasLargos.Fill(dtMasLargos)
        If dtMasLargos.Rows.Count = 0 Then
            btnGuardar.Focus()
        End If

    End Sub
 
    Private Sub txtIdentificacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.Leave

    End Sub

    Private Sub txtIdentificacion_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtIdentificacion.TextChanged
    
    End Sub

    Private Sub Label8_Click(sender As System.Object, e As System.EventArgs) Handles Label8.Click

    End Sub
    ''' <summary>
    ''' The header must be written first, because both detail lines read the dIdEncabezado it sets.
    ''' The credit line and the debit line each carry the full fee, so the entry balances. The
    ''' configuration is read through g_strConexion, not the transaction.
    ''' </summary>
    Private Sub Guardar_En_Contabilidad()
        Dim dtConf As DataTable
        Dim strSQL As String = "SELECT alm_parqueadero_conf.horario, alm_parqueadero_conf.valor,alm_parqueadero_conf.valor_hora, alm_parqueadero_conf.observacion, alm_parqueadero_conf.cod_contable_debito, alm_parqueadero_conf.cod_contable_credito,CONTABILIDAD.COD_CUE, CONTABILIDAD.NOM_CUE,CONTABILIDAD1.COD_CUE as cod_cuei, CONTABILIDAD1.NOM_CUE as nom_cuei FROM alm_parqueadero_conf INNER JOIN CONTABILIDAD ON alm_parqueadero_conf.cod_contable_debito = CONTABILIDAD.Ide_Contabilidad INNER JOIN CONTABILIDAD AS CONTABILIDAD1 ON alm_parqueadero_conf.cod_contable_credito = CONTABILIDAD1.Ide_Contabilidad "
        Dim configuracion As DataTable = SqlS.f_dtDataTable(strSQL, g_strConexion)

        Guardar_Encabezado_Contable()
        Guardar_Detalle_Contable(configuracion.Rows(0).Item("cod_contable_credito"))
        Guardar_Detalle_Contable_debito(configuracion.Rows(0).Item("cod_contable_debito"))

    End Sub
    Private Sub Guardar_Encabezado_Contable()

        dAnno = year(mskfecsalida.Text)
        dMes = month(mskfecsalida.Text)
        Dim strSQl As String
        Dim dtsClase As DataSet
        Dim dtsInsertar As DataSet

        ' Reads the ING counter for the working year; the next number is Con_Tmc + 1. When no row
        ' exists, the Rows(0) read in the INSERT throws, and the caller rolls back.
        strSQl = "SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc='ING' and anno = " & g_intAñoTrabajo & " ;"
        dtsClase = SqlS.f_dsDataSet(strSQl, "t", cn, g_Tran)
        If dtsClase.Tables.Item("t").Rows.Count > 0 Then

            strNumeroMovimientoContable = pg.f_strCompletarCeros(dtsClase.Tables.Item("t").Rows(0)("Con_Tmc") + 1, 8)
        End If
        ' The header's debit, credit and document value are all the fee. FEC_ENC is the exit date
        ' as yyyyMMdd, and id_enc is max plus one read inside the transaction.
        SqlS.f_intSQL("INSERT INTO CON_ENCABEZADO_MOVIMIENTO" &
        "(id_enc, NUM_ENC, COD_TMC, id_tmc, FEC_ENC, DES_ENC,DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, OBS_ENC) " &
        "VALUES('" & SqlS.f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" & strNumeroMovimientoContable & "','" & "ING" & "','" & dtsClase.Tables.Item("t").Rows(0)("id_Tmc") & "','" &
            Format(CDate(mskfecsalida.Text), "yyyyMMdd") & "','" &
            "INGRESO POR PAGO DE PARQUEO TICKET No: " & Replace(txtcodigo.Text, "'", "''") & "','" &
            Str(txtvalor.Text) & "','" &
            Str(txtvalor.Text) & "','" &
            "" & "','" & Str(txtvalor.Text) & "','" &
            "PAR" & "');", cn, g_Tran)


        ' The counter moves forward inside the same transaction, so a number is used up only when
        ' the save commits.
        SqlS.f_intSQL("UPDATE " & "CON_TIPO_MOVIMIENTO" & " SET con_tmc='" & strNumeroMovimientoContable & "' WHERE cod_tmc='ING' and anno = " & g_intAñoTrabajo, cn, g_Tran)

        g_blnGuardarEncabezado = True

        'Traemos el maximo Id_movimeinto de la transacion 
        strSQl = "SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE cod_tmc ='ING' AND Num_Enc ='" & strNumeroMovimientoContable & "'"
        ' The header is found again by type and number to obtain its Id_Enc for the detail lines.
        dtsInsertar = SqlS.f_dsDataSet(strSQl, "t", cn, g_Tran)
        If dtsInsertar.Tables.Item("t").Rows.Count > 0 Then
            dIdEncabezado = dtsInsertar.Tables.Item("t").Rows(0)("Id_Enc")
        End If
    End Sub
    ''' <summary>
    ''' Credit line: deb_det 0 and cre_det the fee, posted under g_strCodigoEntidad. The account
    ''' code and name come from the ide_contabilidad passed in, and an unknown id makes Rows(0)
    ''' throw.
    ''' </summary>
    Private Sub Guardar_Detalle_Contable(ByVal cuenta As String)
        Dim datos As DataTable = SqlS.f_dtDataTable("SELECT cod_cue, nom_cue FROM contabilidad WHERE ide_contabilidad = '" & Replace(cuenta, "'", "''") & "'", g_strConexion)
        SqlS.f_intSQL("INSERT INTO CON_DETALLE_MOVIMIENTO (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det,bas_gra) VALUES(" & _
                    "'" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & dIdEncabezado & "','" & g_strCodigoEntidad & "','0','" & _
                    Replace(datos.Rows(0).Item("cod_cue").ToString, "'", "''") & "','" & _
                    Replace(datos.Rows(0).Item("nom_cue").ToString, "'", "''") & "','" & _
                    "INGRESO POR PARQUEADERO" & "','" & _
                    pg.f_Val(0) & "','" & _
                    pg.f_Val(txtvalor.Text) & "','" & _
                    "0" & "');", cn, g_Tran)
    End Sub
    ''' <summary>
    ''' Mirror of Guardar_Detalle_Contable with the amounts swapped: the fee goes to deb_det and 0
    ''' to cre_det, on the configured debit account.
    ''' </summary>
    Private Sub Guardar_Detalle_Contable_debito(ByVal cuenta As String)
        Dim datos As DataTable = SqlS.f_dtDataTable("SELECT cod_cue, nom_cue FROM contabilidad WHERE ide_contabilidad = '" & Replace(cuenta, "'", "''") & "'", g_strConexion)
        SqlS.f_intSQL("INSERT INTO CON_DETALLE_MOVIMIENTO (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, des_det, deb_det, cre_det,bas_gra) VALUES(" & _
                    "'" & SqlS.f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & dIdEncabezado & "','" & g_strCodigoEntidad & "','0','" & _
                    Replace(datos.Rows(0).Item("cod_cue").ToString, "'", "''") & "','" & _
                    Replace(datos.Rows(0).Item("nom_cue").ToString, "'", "''") & "','" & _
                    "INGRESO POR PARQUEADERO" & "','" & _
                    pg.f_Val(txtvalor.Text) & "','" & _
                    pg.f_Val(0) & "','" & _
                    "0" & "');", cn, g_Tran)
    End Sub

End Class
