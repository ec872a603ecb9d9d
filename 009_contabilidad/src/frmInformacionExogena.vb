''' <summary>
''' Builds a year's third-party tax reporting data from the accounting vouchers. The data goes
''' either into a working table shown in a Crystal report, or into Excel sheets for formats 1005,
''' 1006, 1007 and 1001. For the payments option, btnAceptar_Click calls Retenciones, which empties
''' con_informacion_exogena and refills it in a fixed chain: bulk inserts by withholding account
''' range, Retenciones_Compras, Pagos_Abonos_Sin_Retenciones, Actualizar_Informacion_Tercero with
''' Completar_Informacion, and Revision_Final_Exogena. Each step reads rows the earlier steps wrote,
''' so the order matters. The other options each run one query grouped by third party and pass the
''' DataTable to a matching ExportarExcel method. The steps share the working table, the global
''' connection cn and transaction g_Tran, and the year typed in txtAño.
''' </summary>
Public Class frmInformacionExogena
    Private strTipoDocumento As String
    Private strDigitoVerificacion As String
    ''' <summary>
    ''' Filled by Actualizar_Informacion, which appends characters to whatever value the field
    ''' already holds rather than replacing it.
    ''' </summary>
    Private strNombreTercero As String
    Private strNumeroDocumento As String
    ''' <summary>
    ''' Bounds of an account range, set by btnAceptar_Click for the chosen option: '2365' to
    ''' '2365999999' for payments and '24' to '2499999' for format 1005.
    ''' </summary>
    Private strCuentaInicial As String
    Private strCuentaFinal As String
    ''' <summary>
    ''' Runs the designer setup first so the controls exist before they are touched, then applies
    ''' the accounting-norm setting and proposes the current year.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' When the setting is "N", rbtsi can't be chosen. Every query here that tests
        ' rbtno.Checked reads the NIIF account columns only when rbtno is not checked.
        If g_strnormaniif = "N" Then
            rbtsi.Enabled = False
        End If
        ' The year stays editable; DatosOk validates whatever is in the box when the user accepts.
        txtAño.Text = g_intAñoActual

    End Sub
    ''' <summary>
    ''' Walks the identifier position by position and, for each character that isn't '*', appends
    ''' the name's character at the same position to strNombreTercero. For example, identifier
    ''' '12*4' and name 'ABCD' append 'ABD'. Mid returns an empty string past the end of the name,
    ''' so a name shorter than the identifier adds nothing for the extra positions.
    ''' </summary>
    Private Sub Actualizar_Informacion(ByVal strNit_Ter As String, ByVal strNom_Ter As String)
        ' A Byte counter means the loop handles identifiers of up to 254 characters before the
        ' increment would exceed the Byte range.
        Dim intI As Byte
        '------------------------------------------------------------------------
        'Se organiza la informacion de tal forma que quede como la pide la DIAN
        'Primer apellido, segundo apellido, primer nombre y otros nombres
        '------------------------------------------------------------------------
        For intI = 1 To Len(strNit_Ter)
            ' A '*' in the identifier marks a position whose name character is left out.
            If Mid(strNit_Ter, intI, 1) <> "*" Then
                strNombreTercero = strNombreTercero & Mid(strNom_Ter, intI, 1)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Turns a cell value into text that can sit between single quotes in the SQL built by this
    ''' form. Nothing and DBNull become an empty string, and each quote is doubled, so it's becomes
    ''' it''s.
    ''' </summary>
    Private Shared Function SqlTexto(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return CStr(valor).Replace("'", "''")
    End Function
    ''' <summary>
    ''' Refills the working table for the chosen year and runs the rest of the chain. The three bulk
    ''' inserts in one transaction group EGR credits per third party and account over three text
    ''' ranges of withholding accounts. The later steps then add, enrich and merge those rows.
    ''' </summary>
    Private Sub Retenciones()
        '--------------------------------------
        'Llena la informacion exogena del año.
        '--------------------------------------
        Dim strSQL As String
        Dim dtParametros As DataTable
        ' Only checks whether the year has any EGR voucher. When it has none, the working table is
        ' emptied, so the report opened afterwards in btnAceptar_Click shows no rows.
        dtParametros = f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE Cod_Tmc ='EGR' AND YEAR(Fec_Enc) ='" & txtAño.Text & "'", g_strConexion)
        With dtParametros
            ' With no EGR vouchers in the year, the working table is still emptied, so the report
            ' shows no rows instead of another year's data.
            If .Rows.Count = 0 Then 'Debe salir del proceso.
                MsgBox("No hay datos para procesar para este año.", MsgBoxStyle.Information, g_strApp)
                '=======================================
                'Eliminar toda la información histórica.
                '=======================================
                g_Tran = cn.BeginTransaction
                Call f_intSQL("DELETE FROM con_informacion_exogena", cn, g_Tran)
                g_Tran.Commit()
            Else
                ' DoEvents lets the status label and wait cursor paint before the long database
                ' work blocks the UI thread.
                stbTotal.Text = "Cargando Datos..." : System.Windows.Forms.Application.DoEvents() : Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' The delete and the three bulk inserts share this transaction and become visible
                ' together at the commit below.
                g_Tran = cn.BeginTransaction
                strSQL = "DELETE FROM con_informacion_exogena"
                Call f_intSQL(strSQL, cn, g_Tran)

                If rbt_0.Checked = True Then 'Entonces es Pagos o Abonos en Cuenta y Retenciones Practicadas
                    ' rbtno selects the traditional columns cod_cue and nom_cue with the
                    ' tradicional = 'S' filter. Otherwise the NIIF columns are used with no such
                    ' filter. Both land in cod_cuenta and nom_cuenta, so the later steps don't
                    ' depend on the choice.
                    If rbtno.Checked = True Then
                        ' BETWEEN compares account codes as text. So '236515' is inside the first
                        ' range, because its fifth character '1' is below the '3' of the upper
                        ' bound, while '236540' is outside because '4' is above '3'.
                        strSQL = "INSERT INTO con_informacion_exogena (cod_cuenta, nom_cuenta, cod_tercero, nit_tercero, nom_tercero, dir_tercero, " & _
                                 "pago_abono_no_deducible, valor_retenido) " & _
                                 "SELECT cod_cue, nom_cue, cod_ter, nit_ter, nom_ter, " & _
                                 "dir_ter, SUM(cre_enc) as Base, SUM(cre_det) AS Valor FROM VIEW_CON_ENCABEZADO_DETALLE WHERE " & _
                                 "cod_tmc = 'EGR' AND cre_det > 0 AND " & _
                                 "cod_cue BETWEEN '2365' AND '236535999999' AND " & _
                                 "YEAR(fec_enc) ='" & txtAño.Text & "' and tradicional = 'S' GROUP BY cod_ter, nit_ter, nom_ter, cod_cue, nom_cue, dir_ter ORDER BY nom_ter"
                    Else
                        strSQL = "INSERT INTO con_informacion_exogena (cod_cuenta, nom_cuenta, cod_tercero, nit_tercero, nom_tercero, dir_tercero, " & _
                                 "pago_abono_no_deducible, valor_retenido) " & _
                                 "SELECT cod_cue_niif, nom_cue_niif, cod_ter, nit_ter, nom_ter, " & _
                                 "dir_ter, SUM(cre_enc) as Base, SUM(cre_det) AS Valor FROM VIEW_CON_ENCABEZADO_DETALLE WHERE " & _
                                 "cod_tmc = 'EGR' AND cre_det > 0 AND " & _
                                 "cod_cue_niif BETWEEN '2365' AND '236535999999' AND " & _
                                 "YEAR(fec_enc) ='" & txtAño.Text & "' GROUP BY cod_ter, nit_ter, nom_ter, cod_cue_niif, nom_cue_niif, dir_ter ORDER BY nom_ter"
                    End If
                    Call f_intSQL(strSQL, cn, g_Tran)
                    If rbtno.Checked = True Then
                        ' Second range: '236550' is inside, since its fifth character '5' beats
                        ' the lower bound's '4' and stays below the upper bound's '7'. Codes
                        ' starting with 236540 fall in none of the three ranges;
                        ' Retenciones_Compras adds them.
                        strSQL = "INSERT INTO con_informacion_exogena (cod_cuenta, nom_cuenta, cod_tercero, nit_tercero, nom_tercero, dir_tercero, " & _
                      "pago_abono_no_deducible, valor_retenido) " & _
                      "SELECT cod_cue, nom_cue, cod_ter, nit_ter, nom_ter, " & _
                      "dir_ter, SUM(cre_enc) as Base, SUM(cre_det) AS Valor FROM VIEW_CON_ENCABEZADO_DETALLE WHERE " & _
                      "cod_tmc = 'EGR' AND cre_det > 0 AND " & _
                      "cod_cue BETWEEN '236545999999999' AND '23657599999999' AND " & _
                      "YEAR(fec_enc) ='" & txtAño.Text & "' and tradicional = 'S' GROUP BY cod_ter, nit_ter, nom_ter, cod_cue, nom_cue, dir_ter ORDER BY nom_ter"
                    Else
                        strSQL = "INSERT INTO con_informacion_exogena (cod_cuenta, nom_cuenta, cod_tercero, nit_tercero, nom_tercero, dir_tercero, " & _
                      "pago_abono_no_deducible, valor_retenido) " & _
                      "SELECT cod_cue_niif, nom_cue_niif, cod_ter, nit_ter, nom_ter, " & _
                      "dir_ter, SUM(cre_enc) as Base, SUM(cre_det) AS Valor FROM VIEW_CON_ENCABEZADO_DETALLE WHERE " & _
                      "cod_tmc = 'EGR' AND cre_det > 0 AND " & _
                      "cod_cue_niif BETWEEN '236545999999999' AND '23657599999999' AND " & _
                      "YEAR(fec_enc) ='" & txtAño.Text & "' GROUP BY cod_ter, nit_ter, nom_ter, cod_cue_niif, nom_cue_niif, dir_ter ORDER BY nom_ter"
                    End If
                    Call f_intSQL(strSQL, cn, g_Tran)
                    If rbtno.Checked = True Then
                        ' Third range: '236701' is inside, because its fourth character '7' beats
                        ' the lower bound's '5', and its fifth '0' is below the upper bound's '9'.
                        ' So this range reaches into 2367 accounts, which Completar_Informacion
                        ' later copies to ret_regimen_comun.
                        strSQL = "INSERT INTO con_informacion_exogena (cod_cuenta, nom_cuenta, cod_tercero, nit_tercero, nom_tercero, dir_tercero, " & _
                    "pago_abono_no_deducible, valor_retenido) " & _
                    "SELECT cod_cue, nom_cue, cod_ter, nit_ter, nom_ter, " & _
                    "dir_ter, SUM(cre_enc) as Base, SUM(cre_det) AS Valor FROM VIEW_CON_ENCABEZADO_DETALLE WHERE " & _
                    "cod_tmc = 'EGR' AND cre_det > 0 AND " & _
                    "cod_cue BETWEEN '236575999999999' AND '23679999999999' AND " & _
                    "YEAR(fec_enc) ='" & txtAño.Text & "' and tradicional = 'S' GROUP BY cod_ter, nit_ter, nom_ter, cod_cue, nom_cue, dir_ter ORDER BY nom_ter"
                        Call f_intSQL(strSQL, cn, g_Tran)
                    Else
                        strSQL = "INSERT INTO con_informacion_exogena (cod_cuenta, nom_cuenta, cod_tercero, nit_tercero, nom_tercero, dir_tercero, " & _
                    "pago_abono_no_deducible, valor_retenido) " & _
                    "SELECT cod_cue_niif, nom_cue_niif, cod_ter, nit_ter, nom_ter, " & _
                    "dir_ter, SUM(cre_enc) as Base, SUM(cre_det) AS Valor FROM VIEW_CON_ENCABEZADO_DETALLE WHERE " & _
                    "cod_tmc = 'EGR' AND cre_det > 0 AND " & _
                    "cod_cue_niif BETWEEN '236575999999999' AND '23679999999999' AND " & _
                    "YEAR(fec_enc) ='" & txtAño.Text & "' GROUP BY cod_ter, nit_ter, nom_ter, cod_cue_niif, nom_cue_niif, dir_ter ORDER BY nom_ter"
                        Call f_intSQL(strSQL, cn, g_Tran)
                    End If
                End If

                ' After this commit the working table holds the grouped withholding rows. The
                ' following calls must run in this order, because each reads or updates rows the
                ' previous ones left.
                g_Tran.Commit()
                ' Adds purchase withholdings on the 236540 accounts, merging into rows already
                ' keyed by third party and concept.
                Call Retenciones_Compras()
                ' Runs after the withholding rows exist, because it skips documents that touch 23
                ' accounts and merges into rows found by third party and concept.
                Call Pagos_Abonos_Sin_Retenciones() 'Datos que directamente llenan la tabla de trabajo cuando no existe 
                'la información en la tabla de trabajo.
                Call Actualizar_Informacion_Tercero()
                ' Merges duplicate third party and concept pairs, so it must come after the
                ' concepts are set.
                Call Revision_Final_Exogena()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Adds EGR vouchers of the year that carry no header withholding (ret_enc = 0) and have no
    ''' detail line on an account starting with 23. Each document is taken once, with its header
    ''' credit as a non-deductible payment under the concept found for its account.
    ''' </summary>
    Private Sub Pagos_Abonos_Sin_Retenciones()
        Dim intI As Integer
        Dim strSQL As String
        Dim dtDatos As DataTable 'Carga movimientos principales.
        Dim dtBusqueda As DataTable 'Carga la cuenta de retención.
        Dim strCodigoConcepto As String
        Dim lstDocumentos As New List(Of String)
        ' Ordered by third-party name; the order only affects which document's num_enc is stored
        ' first for a pair.
        dtDatos = f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='EGR' AND YEAR(fec_enc) ='" & txtAño.Text & "' AND ret_enc =0 ORDER BY nom_ter", g_strConexion)
        With dtDatos
            For intI = 0 To .Rows.Count - 1
                ' AndAlso skips the database lookup for documents already in lstDocumentos. The
                ' LIKE '23%' test drops any document that has at least one detail line on an
                ' account starting with 23.
                If Not lstDocumentos.Contains(SqlTexto(dtDatos.Rows(intI).Item("id_enc"))) AndAlso f_blnEncontrado("con_detalle_movimiento", "cod_cue LIKE '23%'  AND id_enc='" & SqlTexto(dtDatos.Rows(intI).Item("id_enc")) & "'", "cod_cue", g_strConexion) = False Then
                    lstDocumentos.Add(SqlTexto(dtDatos.Rows(intI).Item("id_enc")))
                    ' The account code is used as the LIKE pattern with no wildcard added, so it
                    ' only matches cod_cuenta values equal to it unless the code itself holds % or
                    ' _.
                    dtBusqueda = f_dtDataTable("SELECT * FROM con_exogena_concepto_dian WHERE cod_cuenta LIKE '" & SqlTexto(dtDatos.Rows(intI).Item("cod_cue")) & "'", g_strConexion)
                    If dtBusqueda.Rows.Count > 0 Then
                        strCodigoConcepto = dtBusqueda.Rows(0).Item("cod_dian")
                    Else
                        ' With no mapping for the account, the document goes under concept 5016.
                        strCodigoConcepto = "5016"
                    End If
                    ' The duplicate check searches num_comprobante across the whole table, and
                    ' each update overwrites it, so a row remembers only the last document added
                    ' to it. For example, a document with three detail lines gives three rows with
                    ' the same cre_enc. The first is inserted with its num_enc, and the next two
                    ' are skipped because their id_enc was already taken.
                    If f_blnEncontrado("con_informacion_exogena", "cod_tercero ='" & SqlTexto(dtDatos.Rows(intI).Item("cod_ter")) & "' AND " & _
                                   "cod_concepto ='" & SqlTexto(strCodigoConcepto) & "'", "cod_tercero", g_strConexion) Then
                        'Actualizar que ya existe
                        'No existe la cuenta buscada, verificar la información que en el documento no este repetida
                        If f_blnEncontrado("con_informacion_exogena", "num_comprobante ='" & SqlTexto(dtDatos.Rows(intI).Item("num_enc")) & "'", _
                                           "num_comprobante", g_strConexion) = False Then
                            ' Str writes the amount with a period as decimal separator whatever
                            ' the regional settings, plus a leading space for positive values. For
                            ' example, 1500.5 becomes ' 1500.5'. The server converts the quoted
                            ' text when adding it to the column.
                            Call f_intSQL("UPDATE con_informacion_exogena SET pago_abono_no_deducible = pago_abono_no_deducible + '" & _
                                      Str(dtDatos.Rows(intI).Item("cre_enc")) & "', num_comprobante ='" & SqlTexto(dtDatos.Rows(intI).Item("num_enc")) & "' " & _
                                      "WHERE cod_tercero ='" & SqlTexto(dtDatos.Rows(intI).Item("cod_ter")) & "' AND " & _
                                      "cod_concepto ='" & SqlTexto(strCodigoConcepto) & "'", cn, g_Tran)

                        End If
                    Else
                        ' Inserts without valor_retenido, since these documents carry no
                        ' withholding; num_comprobante records the document for the duplicate
                        ' check above.
                        Call f_intSQL("INSERT INTO con_informacion_exogena (cod_cuenta, nom_cuenta, cod_concepto, cod_tercero, nit_tercero, nom_tercero, dir_tercero, " & _
                              "pago_abono_no_deducible, num_comprobante) " & _
                              "VALUES('" & SqlTexto(dtDatos.Rows(intI).Item("cod_cue")) & "','" & SqlTexto(dtDatos.Rows(intI).Item("nom_cue")) & "','" & SqlTexto(strCodigoConcepto) & "','" & _
                              SqlTexto(dtDatos.Rows(intI).Item("cod_ter")) & "','" & _
                              SqlTexto(dtDatos.Rows(intI).Item("nit_ter")) & "','" & _
                              SqlTexto(dtDatos.Rows(intI).Item("nom_ter")) & "','" & _
                              SqlTexto(dtDatos.Rows(intI).Item("dir_ter")) & "','" & _
                              Str(dtDatos.Rows(intI).Item("cre_enc")) & "','" & _
                              SqlTexto(dtDatos.Rows(intI).Item("num_enc")) & "')", cn, g_Tran)

                    End If
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Adds withholdings on accounts in the 236540 text range for EGR vouchers of the year, one
    ''' detail row at a time. Each row is added to the third party's row for its concept, or
    ''' inserted as a new one, with the detail credit as the withheld value and the header credit as
    ''' the payment.
    ''' </summary>
    Private Sub Retenciones_Compras()
        'campos como tiene que quedar la tabla
        '     [cod_cuenta],[nom_cuenta],[cod_concepto][cod_tipo_identificacion],[num_identificacion],[dig_verificacion]
        '      [cod_tercero],[nit_tercero],[nom_tercero],[pri_apellido],[seg_apellido],[pri_nombre],[ter_nombre],[razon_social]
        '      [dir_tercero],[cod_departa],[cod_municipio],[cod_pais],[pago_abono_deducible],[pago_abono_no_deducible]
        '      [valor_retenido],[num_comprobante]
        Dim intI As Integer
        Dim strSQL As String
        Dim dtDatos As DataTable 'Carga movimientos principales.
        Dim dtBusqueda As DataTable 'Carga la cuenta de retención.
        Dim strCodigoConcepto As String
        '-------------------
        'Cuentas de retención
        'RETENCION EN LA FUENTE DESCONTADA, renta 2365
        'RETENCION DE IVA 2364
        '-----------------------------------------------------
        'Cargar solo las cuentas que empiecen por 2365 o 2364.
        '-----------------------------------------------------
        If rbtno.Checked = True Then
            ' '236540' and longer codes such as '23654001' sort inside the range; '236545' does
            ' not, since its sixth character '5' is above the upper bound's '0'.
            dtDatos = f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='EGR' AND YEAR(fec_enc) ='" & txtAño.Text & "' AND cod_cue BETWEEN '236540' AND '23654099999999' and tradicional = 'S' ORDER BY nom_ter", g_strConexion)
            strSQL = ""
        Else
            dtDatos = f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='EGR' AND YEAR(fec_enc) ='" & txtAño.Text & "' AND cod_cue_niif BETWEEN '236540' AND '23654099999999' ORDER BY nom_ter", g_strConexion)
            strSQL = ""
        End If

        With dtDatos
            For intI = 0 To .Rows.Count - 1
                dtBusqueda = f_dtDataTable("SELECT id_enc FROM con_detalle_movimiento WHERE id_enc ='" & SqlTexto(dtDatos.Rows(intI).Item("id_enc")) & "'", g_strConexion)
                ' Only the first character of cod_cue picks the concept: '5' gives 5007 and
                ' anything else gives 5008, whichever column filtered the query.
                If Mid(.Rows(intI).Item("cod_cue"), 1, 1) = "5" Then
                    'Compra de bienes
                    strCodigoConcepto = "5007"
                Else
                    'Compra de servicios
                    strCodigoConcepto = "5008"
                End If
                ' A third party may already have a row for this concept, either from an earlier
                ' detail row or from the bulk inserts. In that case both amounts are added to it.
                ' For example, two rows of 10 and 15 withheld leave 25.
                If f_blnEncontrado("con_informacion_exogena", "cod_tercero ='" & SqlTexto(dtDatos.Rows(intI).Item("cod_ter")) & "' AND " & _
                                   "cod_concepto ='" & strCodigoConcepto & "'", "cod_tercero", g_strConexion) Then
                    'Actualizar que ya existe
                    Call f_intSQL("UPDATE con_informacion_exogena SET valor_retenido = valor_retenido + '" & Str(dtDatos.Rows(intI).Item("cre_det")) & "', pago_abono_no_deducible = pago_abono_no_deducible + '" & Str(dtDatos.Rows(intI).Item("cre_enc")) & "' " & _
                                  "WHERE cod_tercero ='" & SqlTexto(dtDatos.Rows(intI).Item("cod_ter")) & "' AND " & _
                                  "cod_concepto ='" & strCodigoConcepto & "'", cn, g_Tran)

                Else
                    ' The first detail row for a third party and concept inserts the row, taking
                    ' its account code and name from that detail line.
                    Call f_intSQL("INSERT INTO con_informacion_exogena (cod_cuenta, nom_cuenta, cod_concepto, cod_tercero, nit_tercero, nom_tercero, dir_tercero, " & _
                                  "pago_abono_no_deducible, valor_retenido) " & _
                                  "VALUES('" & SqlTexto(dtDatos.Rows(intI).Item("cod_cue")) & "','" & SqlTexto(dtDatos.Rows(intI).Item("nom_cue")) & "','" & strCodigoConcepto & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("cod_ter")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("nit_ter")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("nom_ter")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("dir_ter")) & "','" & _
                                  Str(dtDatos.Rows(intI).Item("cre_enc")) & "','" & _
                                  Str(dtDatos.Rows(intI).Item("cre_det")) & "')", cn, g_Tran)

                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Enriches every working-table row with the third party's identification, names and location
    ''' from tercero and tipo_identificacion, then assigns concepts and retention columns through
    ''' Completar_Informacion. The loop advances the progress bar row by row.
    ''' </summary>
    Private Sub Actualizar_Informacion_Tercero()
        Dim intI As Integer
        Dim strSQL As String
        Dim dtDatos As DataTable
        Dim dtTercero As DataTable
        Dim dtDian As DataTable

        dtDatos = f_dtDataTable("SELECT * FROM con_informacion_exogena ", g_strConexion)
        With dtDatos
            stbTotal.Text = "Generando..." : System.Windows.Forms.Application.DoEvents()
            For intI = 0 To .Rows.Count - 1
                ' Rows whose cod_tercero has no match in tercero are left without identification
                ' data.
                dtTercero = f_dtDataTable("SELECT * FROM tercero WHERE cod_ter = '" & SqlTexto(.Rows(intI).Item("cod_tercero")) & "'", g_strConexion)
                If dtTercero.Rows.Count > 0 Then
                    Call Actualizar_Informacion(dtTercero.Rows(0).Item("nit_ter"), dtTercero.Rows(0).Item("nom_ter"))
                    ' Rows(0) is read straight away, so the third party's ide_tipo_identificacion
                    ' needs a row in tipo_identificacion.
                    dtDian = f_dtDataTable("SELECT * FROM tipo_identificacion WHERE ide_tipo_identificacion ='" & SqlTexto(dtTercero.Rows(0).Item("ide_tipo_identificacion")) & "'", g_strConexion)
                    ' Each third party's update gets its own transaction, committed immediately. A
                    ' failure later in the loop leaves the earlier rows updated.
                    g_Tran = cn.BeginTransaction
                    ' The WHERE on cod_tercero updates all rows of that third party, so a third
                    ' party appearing in several rows is rewritten with the same values each time.
                    ' ide_mun is split by position: '05001' gives department '05' and municipality
                    ' '001'.
                    Call f_intSQL("UPDATE con_informacion_exogena SET cod_tipo_identificacion ='" & SqlTexto(dtDian.Rows(0).Item("cod_dian")) & "', " & _
                                  "dig_verificacion ='" & SqlTexto(dtTercero.Rows(0).Item("dig_verificacion")) & "', " & _
                                  "num_identificacion ='" & SqlTexto(dtTercero.Rows(0).Item("num_identificacion")) & "', " & _
                                  "pri_apellido ='" & SqlTexto(dtTercero.Rows(0).Item("pri_apellido")) & "', " & _
                                  "seg_apellido ='" & SqlTexto(dtTercero.Rows(0).Item("seg_apellido")) & "', " & _
                                  "pri_nombre ='" & SqlTexto(dtTercero.Rows(0).Item("pri_nombre")) & "', " & _
                                  "otr_nombre ='" & SqlTexto(dtTercero.Rows(0).Item("otr_nombre")) & "', " & _
                                  "cod_pais ='169', " & _
                                  "cod_departamento ='" & SqlTexto(Mid(dtTercero.Rows(0).Item("ide_mun"), 1, 2)) & "', " & _
                                  "cod_municipio ='" & SqlTexto(Mid(dtTercero.Rows(0).Item("ide_mun"), 3, 3)) & "' " & _
                                  "WHERE cod_tercero ='" & SqlTexto(dtTercero.Rows(0).Item("cod_ter")) & "'", cn, g_Tran)
                    g_Tran.Commit()
                End If
                ' pgb.Value follows the zero-based row index.
                pgb.Value = intI
            Next
        End With
        Call Completar_Informacion()
        pgb.Visible = False
    End Sub
    ''' <summary>
    ''' Assigns concepts by account prefix and fills the retention and identity columns from values
    ''' already in each row. Every statement works on the whole table, so running it twice gives the
    ''' same result, which Revision_Final_Exogena relies on.
    ''' </summary>
    Private Sub Completar_Informacion()

        ' These prefix rules override the concept set by Retenciones_Compras or
        ' Pagos_Abonos_Sin_Retenciones for any row whose account matches. Rows on 236540 accounts
        ' match none of them and keep 5007 or 5008.
        Call f_intSQL("UPDATE con_informacion_exogena SET cod_concepto ='5001' WHERE cod_cuenta LIKE '250501%'", cn, g_Tran)
        Call f_intSQL("UPDATE con_informacion_exogena SET cod_concepto ='5002' WHERE cod_cuenta LIKE '236515%'", cn, g_Tran)
        Call f_intSQL("UPDATE con_informacion_exogena SET cod_concepto ='5003' WHERE cod_cuenta LIKE '236520%'", cn, g_Tran)
        Call f_intSQL("UPDATE con_informacion_exogena SET cod_concepto ='5004' WHERE cod_cuenta LIKE '236525%'", cn, g_Tran)
        Call f_intSQL("UPDATE con_informacion_exogena SET cod_concepto ='5005' WHERE cod_cuenta LIKE '236530%'", cn, g_Tran)
        Call f_intSQL("UPDATE con_informacion_exogena SET cod_concepto ='5006' WHERE cod_cuenta LIKE '236535%'", cn, g_Tran)
        ' '236570' and longer codes such as '23657001' match; '236571' does not, since its sixth
        ' character '1' is above '0'.
        Call f_intSQL("UPDATE con_informacion_exogena SET cod_concepto ='5016' WHERE cod_cuenta BETWEEN '236570' AND '236570999999999999'", cn, g_Tran)
        Call f_intSQL("UPDATE con_informacion_exogena SET cod_concepto ='5010' WHERE cod_cuenta LIKE '237010%'", cn, g_Tran)
        Call f_intSQL("UPDATE con_informacion_exogena SET cod_concepto ='5012' WHERE cod_cuenta LIKE '237015%'", cn, g_Tran)
        Call f_intSQL("UPDATE con_informacion_exogena SET cod_concepto ='5022' WHERE cod_cuenta LIKE '237095%'", cn, g_Tran)

        ' As text, this range takes every code that starts with 2365, so rows from all three 2365
        ' bulk ranges get ret_practicada.
        Call f_intSQL("UPDATE con_informacion_exogena SET ret_practicada = valor_retenido WHERE " & _
"(cod_cuenta BETWEEN '2365' AND '2365999999999999') OR (cod_cuenta BETWEEN '2365' AND '2365999999999999')", cn, g_Tran)
        ' Codes starting with 2367, brought in by the third bulk range, get their withheld value
        ' in ret_regimen_comun.
        Call f_intSQL("UPDATE con_informacion_exogena SET ret_regimen_comun = valor_retenido WHERE cod_cuenta BETWEEN '2367' AND '23679999999999'", cn, g_Tran)
        ' The fallback to 5016 touches only rows whose concept is an empty string; a NULL concept
        ' doesn't satisfy = ''.
        Call f_intSQL("UPDATE con_informacion_exogena SET cod_concepto ='5016' WHERE cod_concepto =''", cn, g_Tran)
        ' For identification type '31' the full name becomes razon_social, and the statement
        ' further down clears the personal name fields.
        Call f_intSQL("UPDATE con_informacion_exogena SET razon_social = nom_tercero WHERE cod_tipo_identificacion ='31'", cn, g_Tran)
        ' For identification type '13' the verification digit and razon_social are emptied,
        ' keeping only the personal names.
        Call f_intSQL("UPDATE con_informacion_exogena SET dig_verificacion = '' WHERE cod_tipo_identificacion ='13'", cn, g_Tran)
        Call f_intSQL("UPDATE con_informacion_exogena SET razon_social = '' WHERE cod_tipo_identificacion ='13'", cn, g_Tran)
        Call f_intSQL("UPDATE con_informacion_exogena SET pri_apellido = '', seg_apellido = '', pri_nombre = '', otr_nombre = '' WHERE cod_tipo_identificacion ='31'", cn, g_Tran)

    End Sub
    ''' <summary>
    ''' Merges rows sharing a third party and concept into one. The table is copied to
    ''' con_informacion_exogena_aux, the copy is loaded into memory and the working table is
    ''' emptied. The rows are then reinserted or added into the first row of their pair, and the
    ''' auxiliary table is dropped at the end.
    ''' </summary>
    Private Sub Revision_Final_Exogena()
        'Al final se hace una revisión para organizar lo repetido.
        Dim intI As Integer
        Dim dtDatos As DataTable
        ' Drops a leftover auxiliary table first, since SELECT INTO fails when the target already
        ' exists.
        Call f_intSQL("IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[con_informacion_exogena_aux]') AND type in (N'U')) DROP TABLE con_informacion_exogena_aux", cn, g_Tran)
        '------------------------------------
        'Creando tabla de nuevo de forma fija
        '------------------------------------
        Call f_intSQL("SELECT * INTO con_informacion_exogena_aux FROM con_informacion_exogena", cn, g_Tran)

        ' The loop works from this in-memory copy, so emptying the working table below doesn't
        ' affect the rows still to be processed.
        dtDatos = f_dtDataTable("SELECT * FROM con_informacion_exogena_aux", g_strConexion)
        '-------------------------------------
        'Limpiar la tabla de datos exogena
        '-------------------------------------
        Call f_intSQL("DELETE FROM con_informacion_exogena", cn, g_Tran)

        With dtDatos
            For intI = 0 To .Rows.Count - 1
                ' The first row of each cod_tercero and cod_concepto pair is inserted whole. A
                ' later row of the same pair only adds its valor_retenido and
                ' pago_abono_no_deducible. For example, two rows of one pair with 100 and 50
                ' retained become one row with 150, keeping the account and names of the first row.
                If f_blnEncontrado("con_informacion_exogena", "cod_tercero ='" & SqlTexto(dtDatos.Rows(intI).Item("cod_tercero")) & "' AND " & _
                                   "cod_concepto ='" & SqlTexto(dtDatos.Rows(intI).Item("cod_concepto")) & "'", "cod_tercero", g_strConexion) Then
                    'Actualizar que ya existe
                    Call f_intSQL("UPDATE con_informacion_exogena SET valor_retenido = valor_retenido + '" & Str(dtDatos.Rows(intI).Item("valor_retenido")) & "', pago_abono_no_deducible = pago_abono_no_deducible + '" & Str(dtDatos.Rows(intI).Item("pago_abono_no_deducible")) & "' " & _
                                  "WHERE cod_tercero ='" & SqlTexto(dtDatos.Rows(intI).Item("cod_tercero")) & "' AND " & _
                                  "cod_concepto ='" & SqlTexto(dtDatos.Rows(intI).Item("cod_concepto")) & "'", cn, g_Tran)

                Else
                    ' The reinsert copies the identity and amount columns but not ret_practicada
                    ' or ret_regimen_comun, which start empty again.
                    Call f_intSQL("INSERT INTO con_informacion_exogena (cod_cuenta, nom_cuenta, cod_concepto, cod_tipo_identificacion, num_identificacion, " & _
                                  "dig_verificacion, cod_tercero, nit_tercero, nom_tercero, pri_apellido, " & _
                                  "seg_apellido, pri_nombre, otr_nombre, razon_social, dir_tercero, " & _
                                  "cod_departamento, cod_municipio, cod_pais, pago_abono_no_deducible, valor_retenido, num_comprobante) " & _
                                  "VALUES('" & SqlTexto(dtDatos.Rows(intI).Item("cod_cuenta")) & "','" & SqlTexto(dtDatos.Rows(intI).Item("nom_cuenta")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("cod_concepto")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("cod_tipo_identificacion")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("num_identificacion")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("dig_verificacion")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("cod_tercero")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("nit_tercero")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("nom_tercero")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("pri_apellido")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("seg_apellido")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("pri_nombre")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("otr_nombre")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("razon_social")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("dir_tercero")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("cod_departamento")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("cod_municipio")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("cod_pais")) & "','" & _
                                  Str(dtDatos.Rows(intI).Item("pago_abono_no_deducible")) & "','" & _
                                  Str(dtDatos.Rows(intI).Item("valor_retenido")) & "','" & _
                                  SqlTexto(dtDatos.Rows(intI).Item("num_comprobante")) & "')", cn, g_Tran)

                End If
            Next

            ' Recomputes ret_practicada and ret_regimen_comun from the merged valor_retenido and
            ' reapplies the concept and identity rules, then the auxiliary table is removed.
            Call Completar_Informacion()
            '-----------------------------
            'Destruyendo tabla creada.
            '-----------------------------
            Call f_intSQL("IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[con_informacion_exogena_aux]') AND type in (N'U')) DROP TABLE con_informacion_exogena_aux", cn, g_Tran)

        End With
    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure shows its message and puts focus back on txtAño:
    ''' empty, negative, under four characters, later than the current year, before 1990. For
    ''' example, '199' fails on length and '1985' on the 1990 floor. Only a year passing all five
    ''' returns True.
    ''' </summary>
    Private Function DatosOk() As Boolean
        DatosOk = False
        If txtAño.Text = "" Then
            MsgBox("Digite el año a trabajar.", MsgBoxStyle.Information, g_strApp) : txtAño.Focus()
        ElseIf f_Val(txtAño.Text) < 0 Then
            MsgBox("El año a trabajar no puede ser menor de cero.", MsgBoxStyle.Information, g_strApp) : txtAño.Focus()
        ElseIf Len(txtAño.Text) < 4 Then
            MsgBox("Digite el año a trabajar.", MsgBoxStyle.Information, g_strApp) : txtAño.Focus()
        ElseIf f_Val(txtAño.Text) > Year(Now) Then
            MsgBox("El año digitado es mayor que el actual.", MsgBoxStyle.Information, g_strApp) : txtAño.Focus()
        ElseIf f_Val(txtAño.Text) < 1990 Then
            MsgBox("El año digitado no puede ser menor a 1990.", MsgBoxStyle.Information, g_strApp) : txtAño.Focus()
        Else
            DatosOk = True
        End If

    End Function
    ''' <summary>
    ''' Disables or re-enables the close box and both buttons together, so the user can't start a
    ''' second run or close the form while one is in progress.
    ''' </summary>
    Private Sub ActDesControles(Optional ByVal blnActivar As Boolean = True)
        ControlBox = blnActivar : btnAceptar.Enabled = blnActivar : btnCancelar.Enabled = blnActivar
    End Sub
    ''' <summary>
    ''' Validates the year, locks the controls, and either rebuilds the working table and shows it
    ''' in the report form, or writes one of the Excel formats and closes this form.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' Any runtime error jumps to Err_. Normal completion also falls through to that label,
        ' since no Exit Sub comes before it, so the error check runs on every path.
        On Error GoTo Err_
        If DatosOk() = False Then Exit Sub
        ActDesControles(False)

        Dim strSQL As String
        Dim frm As frmReporteNet
        Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
        '==============================================================
        '              Exogena para Solo Pagos o abonos en cuenta
        '==============================================================
        stbTotal.Text = "Generando..." : System.Windows.Forms.Application.DoEvents()
        ' Only this option touches the working table; the Excel formats query the accounting view
        ' directly.
        If rbt_0.Checked = True Then
            strCuentaInicial = "2365" : strCuentaFinal = "2365999999"
            'Pagos o abonos en cuenta
            Call Retenciones()


            stbTotal.Text = "Cargando Reporte..." : System.Windows.Forms.Application.DoEvents() : Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Uses the default instance of frmReporteNet, so its g_Reporte is the ReportDocument
            ' loaded and bound below.
            frm = frmReporteNet
            With frm

                rpt = .g_Reporte
                If rbt_0.Checked = True Then
                    frmReporteNet.Text = "Pagos o Abonos en Cuenta"
                    rpt.Load(My.Application.Info.DirectoryPath & "\Reportes\con_informacion_exogena_pagos.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                    ' Crystal formula fields take the text as a formula, so the heading is wrapped
                    ' in single quotes to make it a string literal.
                    rpt.DataDefinition.FormulaFields("Encabezado").Text = "'" & "LISTADO DE PAGOS O ABONOS EN CUENTA AÑO " & txtAño.Text & "'"
                Else
                    frmReporteNet.Text = "Retenciones Practicadas"
                    rpt.Load(My.Application.Info.DirectoryPath & "\Reportes\con_informacion_exogena_retenciones.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                    rpt.DataDefinition.FormulaFields("Encabezado").Text = "'" & "LISTADO DE RETENCION PRACTICADAS AÑO " & txtAño.Text & "'"
                End If
                rpt.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                rpt.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                '-------------------------------------
                'Carga datos desde la tabla de trabajo
                '-------------------------------------
                strSQL = "SELECT * FROM con_informacion_exogena "
                ' Binds the whole working table as left by Revision_Final_Exogena, without
                ' filtering again by year.
                rpt.SetDataSource(f_dtDataTable(strSQL, g_strConexion))
                rpt = Nothing
                ' Controls are re-enabled and the cursor restored before ShowDialog, because the
                ' modal report blocks until the user closes it.
                Windows.Forms.Cursor.Current = Cursors.Arrow : stbTotal.Text = String.Empty : ActDesControles()
                .ShowDialog()
            End With
            frm = Nothing
        Else
            ' Each format writes its own sheet and then closes this form, while the Excel window
            ' it opened stays open for the user.
            If rbt1005.Checked = True Then
                strSQL = "SELECT " & _
"t.ide_tipo_identificacion, " & _
"t.num_identificacion, " & _
"t.dig_verificacion, " & _
"t.pri_apellido, t.seg_apellido, t.pri_nombre, t.otr_nombre, t.nom_ter AS razon_social, " & _
"SUM(d.deb_det) AS impuesto_descontable, " & _
"0 AS iva_devoluciones " & _
"FROM view_con_encabezado_detalle d " & _
"JOIN tercero t ON d.cod_ter = t.cod_ter " & _
"WHERE d.cod_tmc = 'FCO' AND d.cod_cue LIKE '2408%' AND YEAR(d.fec_enc) = '" & txtAño.Text & "' " & _
"GROUP BY " & _
"t.ide_tipo_identificacion, " & _
"t.num_identificacion, " & _
"t.dig_verificacion, " & _
"t.pri_apellido, " & _
"t.seg_apellido, " & _
"t.pri_nombre, " & _
"t.otr_nombre, " & _
"t.nom_ter " & _
"ORDER BY t.nom_ter"
                strCuentaInicial = "24"
                strCuentaFinal = "2499999"
                Call GenerarFormato1005()
                Me.Close()

            ElseIf rbt1006.Checked = True Then
                strSQL = "SELECT " & _
"t.ide_tipo_identificacion, " & _
"t.num_identificacion, " & _
"t.dig_verificacion, " & _
"t.pri_apellido, t.seg_apellido, t.pri_nombre, t.otr_nombre, t.nom_ter AS razon_social, " & _
"SUM(d.cre_det) AS impuesto_generado, " & _
"0 AS iva_recuperado " & _
"FROM view_con_encabezado_detalle d " & _
"JOIN tercero t ON d.cod_ter = t.cod_ter " & _
"WHERE d.cod_tmc = 'FVE' AND d.cod_cue LIKE '2408%' AND YEAR(d.fec_enc) = '" & txtAño.Text & "' " & _
"GROUP BY " & _
"t.ide_tipo_identificacion, " & _
"t.num_identificacion, " & _
"t.dig_verificacion, " & _
"t.pri_apellido, " & _
"t.seg_apellido, " & _
"t.pri_nombre, " & _
"t.otr_nombre, " & _
"t.nom_ter " & _
"ORDER BY t.nom_ter"
                Call GenerarFormato1006()
                Me.Close()
            ElseIf rbt1007.Checked = True Then
                Call GenerarFormato1007()
                Me.Close()
            ElseIf rbt1001.Checked = True Then
                Call GenerarFormato1001_FCO()
                Me.Close()
            End If
        End If

' On a trapped error, f_blnError receives the message and, when it reports one, the pending
' transaction is rolled back and the controls are re-enabled.
Err_:   : Dim sMsgError As String = "" : If f_blnError(sMsgError) Then DeshacerTransaccion(g_Tran) : ActDesControles()

    End Sub
    ''' <summary>
    ''' Queries the year's FCO vouchers on accounts starting with 1435 and sends the totals per
    ''' third party to the 1001 sheet.
    ''' </summary>
    Private Sub GenerarFormato1001_FCO()
        Dim strSQL As String
        ' Only pago_abono_deducible is summed, from detail debits; the concept is fixed at 5007
        ' and every other amount column is a constant 0. Grouping on address and location too
        ' means a third party with different values there gives separate rows.
        strSQL = "SELECT '5007' AS concepto, t.cod_dian AS tipo_documento, t.num_identificacion, " & _
             "t.dig_verificacion, t.pri_apellido, t.seg_apellido, t.pri_nombre, t.otr_nombre, " & _
             "t.nom_ter AS razon_social, t.dir_ter AS direccion, t.cod_dep AS cod_departamento, " & _
             "t.cod_mun AS cod_municipio, '169' AS pais, " & _
             "SUM(d.deb_det) AS pago_abono_deducible, " & _
             "0 AS pago_no_deducible, " & _
             "0 AS iva_mayor_valor_deducible, " & _
             "0 AS iva_mayor_valor_no_deducible, " & _
            "0 AS ret_fuente_renta, " & _
            "0 AS ret_fuente_asumida, " & _
            "0 AS ret_iva_regimen_comun, " & _
            "0 AS ret_iva_no_domiciliados " & _
             "FROM view_con_encabezado_detalle d " & _
             "INNER JOIN view_tercero t ON d.cod_ter = t.cod_ter " & _
             "WHERE d.cod_tmc = 'FCO' AND d.cod_cue LIKE '1435%' AND YEAR(d.fec_enc) = '" & txtAño.Text & "' " & _
             "GROUP BY t.cod_dian, t.num_identificacion, t.dig_verificacion, t.pri_apellido, t.seg_apellido, " & _
             "t.pri_nombre, t.otr_nombre, t.nom_ter, t.dir_ter, t.cod_dep, t.cod_mun " & _
             "ORDER BY t.nom_ter"

        Dim dt As DataTable = f_dtDataTable(strSQL, g_strConexion)
        Call ExportarExcel1001_FCO(dt)
    End Sub
    ''' <summary>
    ''' Opens a new Excel instance with a blank workbook, writes the 21 headers in row 1 and one row
    ''' per DataRow from row 2 in the same column order, and leaves the unsaved workbook visible.
    ''' </summary>
    Private Sub ExportarExcel1001_FCO(ByVal dt As DataTable)
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlLibro As Microsoft.Office.Interop.Excel.Workbook
        Dim xlHoja As Microsoft.Office.Interop.Excel.Worksheet
        Dim intFila As Integer

        xlLibro = xlApp.Workbooks.Add()
        xlHoja = xlLibro.Sheets(1)

        xlHoja.Cells(1, 1) = "Concepto"
        xlHoja.Cells(1, 2) = "Tipo documento"
        xlHoja.Cells(1, 3) = "Número identificación"
        xlHoja.Cells(1, 4) = "DV"
        xlHoja.Cells(1, 5) = "Primer apellido"
        xlHoja.Cells(1, 6) = "Segundo apellido"
        xlHoja.Cells(1, 7) = "Primer nombre"
        xlHoja.Cells(1, 8) = "Otros nombres"
        xlHoja.Cells(1, 9) = "Razón social"
        xlHoja.Cells(1, 10) = "Dirección"
        xlHoja.Cells(1, 11) = "Código dpto"
        xlHoja.Cells(1, 12) = "Código mcp"
        xlHoja.Cells(1, 13) = "País"
        xlHoja.Cells(1, 14) = "Pago deducible"
        xlHoja.Cells(1, 15) = "Pago NO deducible"
        xlHoja.Cells(1, 16) = "IVA mayor valor deducible"
        xlHoja.Cells(1, 17) = "IVA mayor valor NO deducible"
        xlHoja.Cells(1, 18) = "Retención renta"
        xlHoja.Cells(1, 19) = "Retención asumida"
        xlHoja.Cells(1, 20) = "Retención IVA régimen común"
        xlHoja.Cells(1, 21) = "Retención IVA no domiciliados"

        ' Row 1 holds the headers, so data starts at row 2.
        intFila = 2

        For Each dr As DataRow In dt.Rows
            xlHoja.Cells(intFila, 1) = dr("concepto")
            xlHoja.Cells(intFila, 2) = dr("tipo_documento")
            xlHoja.Cells(intFila, 3) = dr("num_identificacion")
            xlHoja.Cells(intFila, 4) = dr("dig_verificacion")
            xlHoja.Cells(intFila, 5) = dr("pri_apellido")
            xlHoja.Cells(intFila, 6) = dr("seg_apellido")
            xlHoja.Cells(intFila, 7) = dr("pri_nombre")
            xlHoja.Cells(intFila, 8) = dr("otr_nombre")
            xlHoja.Cells(intFila, 9) = dr("razon_social")
            xlHoja.Cells(intFila, 10) = dr("direccion")
            xlHoja.Cells(intFila, 11) = dr("cod_departamento")
            xlHoja.Cells(intFila, 12) = dr("cod_municipio")
            xlHoja.Cells(intFila, 13) = dr("pais")
            xlHoja.Cells(intFila, 14) = dr("pago_abono_deducible")
            xlHoja.Cells(intFila, 15) = dr("pago_no_deducible")
            xlHoja.Cells(intFila, 16) = dr("iva_mayor_valor_deducible")
            xlHoja.Cells(intFila, 17) = dr("iva_mayor_valor_no_deducible")
            xlHoja.Cells(intFila, 18) = dr("ret_fuente_renta")
            xlHoja.Cells(intFila, 19) = dr("ret_fuente_asumida")
            xlHoja.Cells(intFila, 20) = dr("ret_iva_regimen_comun")
            xlHoja.Cells(intFila, 21) = dr("ret_iva_no_domiciliados")
            intFila += 1
        Next

        ' Columns are sized to their content only in this format.
        xlHoja.Columns.AutoFit()
        ' Showing the application hands the workbook to the user; nothing is saved to disk here.
        xlApp.Visible = True
    End Sub

    ''' <summary>
    ''' Sums detail debits on accounts starting with 2408 for the year's FCO vouchers, one row per
    ''' third party identity, and writes them as format 1005.
    ''' </summary>
    Private Sub GenerarFormato1005()
        Dim strSQL As String = "SELECT " & _
        "t.ide_tipo_identificacion, " & _
        "t.num_identificacion, " & _
        "t.dig_verificacion, " & _
        "t.pri_apellido, t.seg_apellido, t.pri_nombre, t.otr_nombre, t.nom_ter AS razon_social, " & _
        "SUM(d.deb_det) AS impuesto_descontable, " & _
        "0 AS iva_devoluciones " & _
        "FROM view_con_encabezado_detalle d " & _
        "JOIN tercero t ON d.cod_ter = t.cod_ter " & _
        "WHERE d.cod_tmc = 'FCO' AND d.cod_cue LIKE '2408%' AND YEAR(d.fec_enc) = '" & txtAño.Text & "' " & _
        "GROUP BY " & _
        "t.ide_tipo_identificacion, " & _
        "t.num_identificacion, " & _
        "t.dig_verificacion, " & _
        "t.pri_apellido, " & _
        "t.seg_apellido, " & _
        "t.pri_nombre, " & _
        "t.otr_nombre, " & _
        "t.nom_ter " & _
        "ORDER BY t.nom_ter"

        Dim dt As DataTable = f_dtDataTable(strSQL, g_strConexion)
        Call ExportarExcel1005(dt)
    End Sub
    ''' <summary>
    ''' Writes ten headers in row 1 and one row per third party from row 2, in the same column order
    ''' as the query, then shows Excel with the unsaved workbook.
    ''' </summary>
    Private Sub ExportarExcel1005(ByVal dt As DataTable)
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlLibro As Microsoft.Office.Interop.Excel.Workbook
        Dim xlHoja As Microsoft.Office.Interop.Excel.Worksheet
        Dim intFila As Integer

        xlLibro = xlApp.Workbooks.Add()
        xlHoja = xlLibro.Sheets(1)

        'Encabezados
        xlHoja.Cells(1, 1) = "Tipo de documento"
        xlHoja.Cells(1, 2) = "Número identificación"
        xlHoja.Cells(1, 3) = "DV"
        xlHoja.Cells(1, 4) = "Primer apellido"
        xlHoja.Cells(1, 5) = "Segundo apellido"
        xlHoja.Cells(1, 6) = "Primer nombre"
        xlHoja.Cells(1, 7) = "Otros nombres"
        xlHoja.Cells(1, 8) = "Razón social"
        xlHoja.Cells(1, 9) = "Impuesto Descontable"
        xlHoja.Cells(1, 10) = "IVA devoluciones"

        intFila = 2

        For Each dr As DataRow In dt.Rows
            'grabar datos
            xlHoja.Cells(intFila, 1) = dr("ide_tipo_identificacion")
            xlHoja.Cells(intFila, 2) = dr("num_identificacion")
            xlHoja.Cells(intFila, 3) = dr("dig_verificacion")
            xlHoja.Cells(intFila, 4) = dr("pri_apellido")
            xlHoja.Cells(intFila, 5) = dr("seg_apellido")
            xlHoja.Cells(intFila, 6) = dr("pri_nombre")
            xlHoja.Cells(intFila, 7) = dr("otr_nombre")
            xlHoja.Cells(intFila, 8) = dr("razon_social")
            xlHoja.Cells(intFila, 9) = dr("impuesto_descontable")
            xlHoja.Cells(intFila, 10) = dr("iva_devoluciones")
            intFila += 1
        Next

        xlApp.Visible = True

    End Sub

    ''' <summary>
    ''' Same shape as format 1005, but for FVE vouchers and summing detail credits on accounts
    ''' starting with 2408.
    ''' </summary>
    Private Sub GenerarFormato1006()
        Dim strSQL As String = "SELECT " & _
            "t.ide_tipo_identificacion, " & _
            "t.num_identificacion, " & _
            "t.dig_verificacion, " & _
            "t.pri_apellido, t.seg_apellido, t.pri_nombre, t.otr_nombre, t.nom_ter AS razon_social, " & _
            "SUM(d.cre_det) AS impuesto_generado, " & _
            "0 AS iva_recuperado " & _
            "FROM view_con_encabezado_detalle d " & _
            "JOIN tercero t ON d.cod_ter = t.cod_ter " & _
            "WHERE d.cod_tmc = 'FVE' AND d.cod_cue LIKE '2408%' AND YEAR(d.fec_enc) = '" & txtAño.Text & "' " & _
            "GROUP BY " & _
            "t.ide_tipo_identificacion, " & _
            "t.num_identificacion, " & _
            "t.dig_verificacion, " & _
            "t.pri_apellido, " & _
            "t.seg_apellido, " & _
            "t.pri_nombre, " & _
            "t.otr_nombre, " & _
            "t.nom_ter " & _
            "ORDER BY t.nom_ter"

        Dim dt As DataTable = f_dtDataTable(strSQL, g_strConexion)
        Call ExportarExcel1006(dt)
    End Sub
    ''' <summary>
    ''' Writes ten headers and one row per third party from row 2, matching the format 1006 query's
    ''' column order, then shows Excel with the unsaved workbook.
    ''' </summary>
    Private Sub ExportarExcel1006(ByVal dt As DataTable)
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlLibro As Microsoft.Office.Interop.Excel.Workbook
        Dim xlHoja As Microsoft.Office.Interop.Excel.Worksheet
        Dim intFila As Integer

        xlLibro = xlApp.Workbooks.Add()
        xlHoja = xlLibro.Sheets(1)

        'Encabezados
        xlHoja.Cells(1, 1) = "Tipo de documento"
        xlHoja.Cells(1, 2) = "Número identificación"
        xlHoja.Cells(1, 3) = "DV"
        xlHoja.Cells(1, 4) = "Primer apellido"
        xlHoja.Cells(1, 5) = "Segundo apellido"
        xlHoja.Cells(1, 6) = "Primer nombre"
        xlHoja.Cells(1, 7) = "Otros nombres"
        xlHoja.Cells(1, 8) = "Razón social"
        xlHoja.Cells(1, 9) = "Impuesto generado"
        xlHoja.Cells(1, 10) = "IVA recuperado en devoluciones"

        intFila = 2

        For Each dr As DataRow In dt.Rows
            'grabar datos
            xlHoja.Cells(intFila, 1) = dr("ide_tipo_identificacion")
            xlHoja.Cells(intFila, 2) = dr("num_identificacion")
            xlHoja.Cells(intFila, 3) = dr("dig_verificacion")
            xlHoja.Cells(intFila, 4) = dr("pri_apellido")
            xlHoja.Cells(intFila, 5) = dr("seg_apellido")
            xlHoja.Cells(intFila, 6) = dr("pri_nombre")
            xlHoja.Cells(intFila, 7) = dr("otr_nombre")
            xlHoja.Cells(intFila, 8) = dr("razon_social")
            xlHoja.Cells(intFila, 9) = dr("impuesto_generado")
            xlHoja.Cells(intFila, 10) = dr("iva_recuperado")
            intFila += 1
        Next
        xlApp.Visible = True

    End Sub
    ''' <summary>
    ''' Sums detail credits on accounts starting with 41 across every voucher type in the year, per
    ''' third party identity, under the fixed concept 4001. All other income columns are constant
    ''' zeros.
    ''' </summary>
    Private Sub GenerarFormato1007()
        Dim strSQL As String = "SELECT " & _
            "'4001' AS concepto, " & _
            "t.ide_tipo_identificacion, " & _
            "t.num_identificacion, " & _
            "t.dig_verificacion, " & _
            "t.pri_apellido, " & _
            "t.seg_apellido, " & _
            "t.pri_nombre, " & _
            "t.otr_nombre, " & _
            "t.nom_ter AS razon_social, " & _
            "'169' AS pais, " & _
            "SUM(d.cre_det) AS ingresos_brutos, " & _
            "0 AS ingresos_consorcio, " & _
            "0 AS ingresos_mandato, " & _
            "0 AS ingresos_mineria, " & _
            "0 AS ingresos_fiducia, " & _
            "0 AS ingresos_terceros, " & _
            "0 AS devoluciones " & _
            "FROM view_con_encabezado_detalle d " & _
            "JOIN tercero t ON d.cod_ter = t.cod_ter " & _
            "WHERE d.cod_cue LIKE '41%' AND YEAR(d.fec_enc) = '" & txtAño.Text & "' " & _
            "GROUP BY " & _
            "t.ide_tipo_identificacion, " & _
            "t.num_identificacion, " & _
            "t.dig_verificacion, " & _
            "t.pri_apellido, " & _
            "t.seg_apellido, " & _
            "t.pri_nombre, " & _
            "t.otr_nombre, " & _
            "t.nom_ter " & _
            "ORDER BY t.nom_ter"

        Dim dt As DataTable = f_dtDataTable(strSQL, g_strConexion)
        Call ExportarExcel1007(dt)

    End Sub
    ''' <summary>
    ''' Writes the 17 format 1007 headers and one row per third party from row 2, in query column
    ''' order, then shows Excel with the unsaved workbook.
    ''' </summary>
    Private Sub ExportarExcel1007(ByVal dt As DataTable)
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlLibro As Microsoft.Office.Interop.Excel.Workbook
        Dim xlHoja As Microsoft.Office.Interop.Excel.Worksheet
        Dim intFila As Integer

        xlLibro = xlApp.Workbooks.Add()
        xlHoja = xlLibro.Sheets(1)

        xlHoja.Cells(1, 1) = "Concepto"
        xlHoja.Cells(1, 2) = "Tipo documento"
        xlHoja.Cells(1, 3) = "Número identificación"
        xlHoja.Cells(1, 4) = "DV"
        xlHoja.Cells(1, 5) = "Primer apellido"
        xlHoja.Cells(1, 6) = "Segundo apellido"
        xlHoja.Cells(1, 7) = "Primer nombre"
        xlHoja.Cells(1, 8) = "Otros nombres"
        xlHoja.Cells(1, 9) = "Razón social"
        xlHoja.Cells(1, 10) = "País"
        xlHoja.Cells(1, 11) = "Ingresos brutos"
        xlHoja.Cells(1, 12) = "Ingresos consorcio"
        xlHoja.Cells(1, 13) = "Ingresos mandato"
        xlHoja.Cells(1, 14) = "Ingresos minería"
        xlHoja.Cells(1, 15) = "Ingresos fiducia"
        xlHoja.Cells(1, 16) = "Ingresos terceros"
        xlHoja.Cells(1, 17) = "Devoluciones"

        intFila = 2

        For Each dr As DataRow In dt.Rows
            xlHoja.Cells(intFila, 1) = dr("concepto")
            xlHoja.Cells(intFila, 2) = dr("ide_tipo_identificacion")
            xlHoja.Cells(intFila, 3) = dr("num_identificacion")
            xlHoja.Cells(intFila, 4) = dr("dig_verificacion")
            xlHoja.Cells(intFila, 5) = dr("pri_apellido")
            xlHoja.Cells(intFila, 6) = dr("seg_apellido")
            xlHoja.Cells(intFila, 7) = dr("pri_nombre")
            xlHoja.Cells(intFila, 8) = dr("otr_nombre")
            xlHoja.Cells(intFila, 9) = dr("razon_social")
            xlHoja.Cells(intFila, 10) = dr("pais")
            xlHoja.Cells(intFila, 11) = dr("ingresos_brutos")
            xlHoja.Cells(intFila, 12) = dr("ingresos_consorcio")
            xlHoja.Cells(intFila, 13) = dr("ingresos_mandato")
            xlHoja.Cells(intFila, 14) = dr("ingresos_mineria")
            xlHoja.Cells(intFila, 15) = dr("ingresos_fiducia")
            xlHoja.Cells(intFila, 16) = dr("ingresos_terceros")
            xlHoja.Cells(intFila, 17) = dr("devoluciones")

            intFila += 1
        Next
        xlApp.Visible = True
    End Sub

    ''' <summary>
    ''' Clears blnPantalla and disposes the form when it closes; On Error Resume Next lets the close
    ''' finish even if either step raises an error.
    ''' </summary>
    Private Sub frmInformacionExogena_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        On Error Resume Next : blnPantalla = False : Dispose()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turns error trapping on and straight back off, with no other statements, so loading does
    ''' nothing beyond the constructor's setup.
    ''' </summary>
    Private Sub frmInformacionExogena_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        On Error GoTo 0
    End Sub
End Class
