''' <summary>
''' The session the login leaves behind (company 127.0.0.1/sys_empresa, user admin, year 2026), set up as
''' frmInicioSesion2 sets it, for tests that start behind the licence check; plus small helpers.
''' </summary>
Friend Module Sesion
    ''' <summary>The program's default form instances (My.Forms), as its code uses them.</summary>
    Public ReadOnly Property Formas As Global.bradevex.My.MyProject.MyForms
        Get
            Return Global.bradevex.My.MyProject.Forms
        End Get
    End Property

    Public Function Conexion() As String
        Return Empresa.Conexion(Variables.g_strInicioSesion, Variables.g_strPWD)
    End Function

    ''' <summary>Sets the globals as the login does, opens cn and returns the main form (never shown: its Load holds the licence check).</summary>
    Public Function Iniciar() As mdinomina
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-CO")
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Variables.g_strConexion = Conexion()
        Red.g_strNombreServidor = Servidor
        Variables.g_strBaseDatos = BaseDatos
        Variables.g_intAño = Anno : Variables.g_intAñoTrabajo = Anno : Variables.g_intAñoActual = Anno
        Variables.g_strNombreUsuario = "admin" : Variables.g_strNombreCompleto = "ADMINISTRADOR DEL SISTEMA"
        Variables.g_intIdeUsuario = 1 : Variables.g_lngIdeUsuario = 1
        If Variables.cn.State <> ConnectionState.Open Then
            Variables.cn.ConnectionString = Variables.g_strConexion
            Variables.cn.Open()
        End If
        ' mdinomina_Load sets ts = tsBarra; the list forms add their buttons to the default instance's tsBarra.
        Dim principal = Formas.mdinomina
        Variables.ts = principal.tsBarra
        Return principal
    End Function

    ''' <summary>
    ''' Opens a list form (the default instance, as the menu handlers do) and lets it load and activate. The handlers
    ''' make it an MDI child of mdinomina, which stays hidden here (its Load holds the licence check) and would keep
    ''' the child hidden, so the form is shown on its own.
    ''' </summary>
    Public Function Abrir(Of T As Form)(Principal As mdinomina, Frm As T) As T
        Ui.Show(Frm)
        ' Xvfb has no window manager to activate the window: raise Activated as activation does (the list forms put
        ' their Nuevo/Modificar/Eliminar buttons on the main tool bar there).
        Ui.Invoke(Frm, "OnActivated", EventArgs.Empty)
        Ui.Pump(200)
        Return Frm
    End Function

    ''' <summary>Fills the modal dialog of type T with Llenar when it opens and clicks its Aceptar button.</summary>
    Public Sub AlAbrir(Of T As Form)(a As DialogAnswerer, Llenar As Action(Of T), Optional Boton As String = "btnAceptar")
        a.Answer = DialogResult.Yes
        a.OnForm = Function(f)
                       If Not TypeOf f Is T Then Return False
                       ' Filled and clicked from the dialog's own message loop, so the answerer's timer can answer
                       ' the message boxes the filling or the click raise.
                       f.BeginInvoke(New Action(Sub()
                                                    Try
                                                        Llenar(DirectCast(f, T))
                                                        Ui.Ctl(Of Button)(f, Boton).PerformClick()
                                                        ' A dialog still open after the click refused the data: close it so the test goes on.
                                                        If f.Visible Then f.DialogResult = DialogResult.Cancel
                                                    Catch ex As Exception
                                                        a.Messages.Add("Error: " & ex.ToString())
                                                        f.DialogResult = DialogResult.Cancel
                                                    End Try
                                                End Sub))
                       Return True
                   End Function
    End Sub

    ''' <summary>Clicks a button the active list form put on the main tool bar (tsbNuevo, tsbModificar...), else its menu item tsm...</summary>
    Public Sub Barra(Frm As Form, Boton As String)
        Dim b = Variables.ts.Items(Boton)
        If b IsNot Nothing Then b.PerformClick() Else Ui.Item(Frm, "tsm" & Boton.Substring(3)).PerformClick()
        Ui.Pump(200)
    End Sub

    ''' <summary>Chooses the first item of a list box of a form.</summary>
    Public Sub Primero(Frm As Form, Nombre As String)
        Dim c = Ui.Ctl(Of ComboBox)(Frm, Nombre)
        If c.Items.Count = 0 Then Throw New ArgumentException(Nombre & " is empty")
        c.SelectedIndex = 0
    End Sub

    ''' <summary>Rows the tests share: budget and ledger accounts of the year, a payroll section with an open period,
    ''' an employee in that section with a salary, and contribution entities.</summary>
    Public Sub Datos()
        Sql("INSERT IGNORE INTO presupuesto (ide_presupuesto, anno_pre, cod_cue, nom_cue, rec_mov) VALUES (29001, 2026, '2101', 'GASTOS DE PERSONAL', 'S')")
        Sql("INSERT IGNORE INTO contabilidad (ide_contabilidad, anno_con, cod_cue, nom_cue, rec_mov) VALUES (29001, 2026, '510506', 'SUELDOS', 'S'), (29002, 2026, '250505', 'SALARIOS POR PAGAR', 'S'), (29003, 2026, '111005', 'BANCOS', 'S')")
        Sql("INSERT IGNORE INTO nom_nomina_seccion (ide_seccion, nom_seccion, ide_clase_nomina) VALUES (291, 'ADMIN BRADEVEX', 1)")
        Sql("INSERT IGNORE INTO nom_periodo_liquidacion_pago (ide_periodo, per_desde, per_hasta, mes_periodo, per_cerrado, ide_seccion) VALUES (291, '20260301', '20260331', 'MARZO', 'N', 291)")
        Sql("INSERT IGNORE INTO tercero (cod_ter, num_identificacion, nit_ter, nom_ter, est_tercero, tip_personal) VALUES ('BT91', '2091', '2091', 'ANA PEREZ', '1', 'E'), ('BE91', '28001', '28001', 'EPS UNO', '1', ''), ('BP91', '28002', '28002', 'FONDO PENSION UNO', '1', '')")
        Sql("INSERT IGNORE INTO thu_tercero_cargo (ide_tercero_cargo, cod_ter, ide_seccion, cod_cargo, nom_cargo, car_actual, sal_basico) VALUES (291, 'BT91', 291, 'AUX', 'AUXILIAR', 'S', 2400000)")
        Sql("INSERT IGNORE INTO nom_entidad_aporte_salud (ide_entidad, cod_tercero, nit_tercero, nom_tercero) VALUES (291, 'BE91', '28001', 'EPS UNO')")
        Sql("INSERT IGNORE INTO nom_entidad_aporte_pension (ide_entidad, cod_tercero, nit_tercero, nom_tercero) VALUES (291, 'BP91', '28002', 'FONDO PENSION UNO')")
        Sql("INSERT IGNORE INTO nom_entidad_aporte_arp (ide_entidad, cod_tercero, nit_tercero, nom_tercero) VALUES (291, 'BE91', '28001', 'EPS UNO')")
        Sql("INSERT IGNORE INTO nom_aporte_cesantias (ide_aporte_cesantias, nom_aporte_cesantias, año_aporte_cesantias, ide_seccion, cod_depende, por_aporte_cesantias) VALUES (291, 'FONDO CESANTIAS UNO', 2026, 291, 2, 8.33)")
        Sql("INSERT IGNORE INTO nom_salario_tercero (ide_salario, cod_tercero, año_salario, val_salario, val_dia_salario, val_hora_salario, dia_trabajados, ide_entidad_aporte_salud, ide_entidad_aporte_pension, ide_aporte_cesantias, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) " &
            "VALUES (291, 'BT91', 2026, 2400000, 80000, 10000, 30, 291, 291, 291, '2101', 'GASTOS DE PERSONAL', '510506', 'SUELDOS', '250505', 'SALARIOS POR PAGAR')")
        For Each c In {"auxilio", "primas", "vacaciones"}
            Sql("INSERT IGNORE INTO nom_" & c & " (ide_" & c & ", nom_" & c & ", año_" & c & ", val_" & c & ", por_" & c & ", sal_desde, sal_hasta, cod_depende, " & C6 & ") VALUES (291, @p0, 2026, 100000, 25, 0, 9000000, 1, " & V6 & ")", ConCuentas(c.ToUpper() & " PRUEBA"))
        Next
        Sql("INSERT IGNORE INTO nom_descuento (ide_descuento, nom_descuento, año_descuento, cod_depende, cod_cuenta_egreso, nom_cuenta_egreso) VALUES (291, 'DESCUENTO PRUEBA', 2026, 1, '250505', 'SALARIOS POR PAGAR')")
        For Each c In {"primaservicios", "vacaciones"}
            Sql("INSERT IGNORE INTO nom_aporte_" & c & " (ide_aporte_" & c & ", nom_aporte_" & c & ", año_aporte_" & c & ", val_aporte_" & c & ", por_aporte_" & c & ", cod_depende, ide_seccion, " & C6 & ") VALUES (291, @p0, 2026, 100000, 0, 1, 291, " & V6 & ")", ConCuentas(c.ToUpper() & " PRUEBA"))
        Next
    End Sub

    Private Const C6 = "cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion"
    ''' <summary>The parameters of the six account columns C6, after the name @p0 (ConCuentas gives their values).</summary>
    Private Const V6 = "@p1, @p2, @p3, @p4, @p5, @p6"

    ''' <summary>A concept's name, then the values of its six accounts (C6), for the parameters @p0 and V6.</summary>
    Private Function ConCuentas(Nombre As String) As Object()
        Return {Nombre, "2101", "GASTOS DE PERSONAL", "510506", "SUELDOS", "250505", "SALARIOS POR PAGAR"}
    End Function

    ''' <summary>The year's employer health, pension and risk contributions of ADMIN BRADEVEX, with their accounts.</summary>
    Public Sub AportesPatronales()
        For Each c In {"salud", "pension", "arp"}
            Sql("INSERT IGNORE INTO nom_aporte_patronal_" & c & " (ide_patronal_" & c & ", ide_patronal, nom_patronal_" & c & ", año_patronal_" & c & ", val_patronal_" & c & ", por_patronal_" & c & ", cod_depende, ide_seccion, ide_entidad, " & C6 & ") VALUES (291, 1, @p0, 2026, 0, 8.5, 2, 291, 291, " & V6 & ")", ConCuentas("APORTE " & c.ToUpper()))
        Next
    End Sub

    ''' <summary>Clicks a tool-strip/menu item of a form.</summary>
    Public Sub Clic(Frm As Form, Item As String)
        Ui.Item(Frm, Item).PerformClick()
        Ui.Pump(200)
    End Sub

    ''' <summary>Selects the item of a list box whose text is Texto.</summary>
    Public Sub Elegir(Cbo As ComboBox, Texto As String)
        For i = 0 To Cbo.Items.Count - 1
            If Cbo.Items(i).ToString() = Texto Then Cbo.SelectedIndex = i : Return
        Next
        Throw New ArgumentException(Texto & " not in " & Cbo.Name)
    End Sub
End Module
