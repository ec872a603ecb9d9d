''' <summary>
''' Rows the jobs build on, as the other modules of the suite would leave them: a section of active staff with an
''' open pay period (and a closed one before it), an employee in a position of that section with a salary for the
''' working year, and the contribution entities.
''' </summary>
Public Module Datos
    Public Const Identificacion As String = "70001"
    Public Const Seccion As String = "SECCION NOMINA 007"
    Public Const Tercero As String = "T701"
    ''' <summary>Distinguishes the names and codes one run enters from those of earlier runs.</summary>
    Public ReadOnly Marca As String = CStr(DateTime.Now.Ticks \ 10000000 Mod 1000000)

    Public Sub Preparar()
        ' every time: the shared database may have been loaded again meanwhile (scripts/services.sh start)
        Sql("INSERT IGNORE INTO nom_nomina_seccion (ide_seccion, nom_seccion, ide_clase_nomina) VALUES (701, 'SECCION NOMINA 007', 1), (702, 'SECCION NOMINA 007 B', 1)")
        Sql("INSERT IGNORE INTO nom_periodo_liquidacion_pago (ide_periodo, per_desde, per_hasta, mes_periodo, per_cerrado, ide_seccion) " &
                   "VALUES (701, '20251201', '20251231', 'DICIEMBRE', 'S', 701), (702, '20260101', '20260131', 'ENERO', 'N', 701)")
        ' the settlement and document tests close period 702: open again, as the changes and copies need it
        Sql("UPDATE nom_periodo_liquidacion_pago SET per_cerrado = IF(ide_periodo = 701, 'S', 'N'), per_cerrado_cesantias = 'N', per_cerrado_primaservicios = 'N', " &
                   "per_cerrado_vacaciones = 'N', per_cerrado_patronal_parafiscal = 'N' WHERE ide_periodo IN (701, 702)")
        Sql("INSERT IGNORE INTO tercero (cod_ter, num_identificacion, nit_ter, nom_ter, tip_personal, est_tercero) " &
                   "VALUES (@p0, @p1, @p1, 'EMPLEADO DE PRUEBA', 'E', '1')", Tercero, Identificacion)
        Sql("INSERT IGNORE INTO tercero (cod_ter, num_identificacion, nit_ter, nom_ter, tip_personal, est_tercero) " &
                   "VALUES ('T702', '70002', '70002', 'EMPLEADO SIN SALARIO', 'E', '1')")
        Sql("REPLACE INTO thu_tercero_cargo (ide_tercero_cargo, cod_ter, ide_seccion, cod_cargo, nom_cargo, car_actual, sal_basico) " &
                   "VALUES (701, @p0, 701, 'C01', 'AUXILIAR', 'S', 2000000), (702, 'T702', 701, 'C01', 'AUXILIAR', 'S', 1500000)", Tercero)
        Sql("REPLACE INTO nom_salario_tercero (ide_salario, cod_tercero, año_salario, val_salario, val_dia_salario, val_hora_salario, dia_trabajados, " &
                   "val_maximo_descuento, ide_entidad_aporte_salud, ide_entidad_aporte_pension, ide_aporte_cesantias, " & Cuentas("banco_pago") & ") " &
                   "VALUES (701, @p0, @p1, 2000000, 66667, 8333, 30, 0, 701, 701, 701, " & Marcadores(2, Valores("banco_pago").Length) & ")",
                   New Object() {Tercero, Anno}.Concat(Valores("banco_pago")).ToArray())
        Sql("UPDATE thu_tercero_cargo SET cod_centro_costo = '01', nom_centro_costo = 'ADMINISTRACION', cod_centro_utilidad = '01', nom_centro_utilidad = 'ADMINISTRACION' WHERE ide_tercero_cargo IN (701, 702)")
        For Each t In {"nom_entidad_aporte_salud", "nom_entidad_aporte_pension", "nom_entidad_aporte_arp"}
            Sql("INSERT IGNORE INTO " & t & " (ide_entidad, cod_tercero, nit_tercero, nom_tercero) VALUES (701, 'E701', '800100', @p0)", "ENTIDAD " & t.Substring(19).ToUpper)
        Next
        ' one concept of each kind for the year, a fixed value (cod_depende 1)
        For Each c In {"auxilio", "bonificacion", "horasextras", "incentivo", "primas"}
            Sql("INSERT IGNORE INTO nom_" & c & " (ide_" & c & ", nom_" & c & ", año_" & c & ", val_" & c & ", por_" & c & ", sal_desde, sal_hasta, cod_depende) " &
                       "VALUES (701, @p1, @p0, 50000, 0, 0, 90000000, 1)", Anno, "CONCEPTO " & c.ToUpper)
            Sql("UPDATE nom_" & c & " SET " & Asignar() & " WHERE ide_" & c & " = 701", Valores())
        Next
        Sql("INSERT IGNORE INTO nom_retroactivo_sueldo (ide_retroactivo, nom_retroactivo, año_retroactivo, val_retroactivo, por_retroactivo, sal_desde, sal_hasta, cod_depende) " &
                   "VALUES (701, 'RETROACTIVO', @p0, 50000, 0, 0, 90000000, 1)", Anno)
        Sql("INSERT IGNORE INTO nom_deduccion (ide_deduccion, nom_deduccion, año_deduccion, val_deduccion, por_deduccion, cod_depende) VALUES (701, 'DEDUCCION', @p0, 50000, 0, 1)", Anno)
        Sql("INSERT IGNORE INTO nom_descuento (ide_descuento, nom_descuento, año_descuento, cod_depende) VALUES (701, 'DESCUENTO', @p0, 1)", Anno)
        Sql("INSERT IGNORE INTO nom_aporte_vacaciones (ide_aporte_vacaciones, nom_aporte_vacaciones, año_aporte_vacaciones, val_aporte_vacaciones, por_aporte_vacaciones, cod_depende) " &
                   "VALUES (701, 'VACACIONES', @p0, 50000, 0, 1)", Anno)
        Sql("INSERT IGNORE INTO nom_aporte_primaservicios (ide_aporte_primaservicios, nom_aporte_primaservicios, año_aporte_primaservicios, val_aporte_primaservicios, por_aporte_primaservicios, cod_depende) " &
                   "VALUES (701, 'PRIMA DE SERVICIOS', @p0, 50000, 0, 1)", Anno)
        ' the year's employer contributions of the section (the salary form offers them)
        For Each c In {"salud", "pension", "arp"}
            Sql("INSERT IGNORE INTO nom_aporte_patronal_" & c & " (ide_patronal_" & c & ", ide_patronal, nom_patronal_" & c & ", año_patronal_" & c & ", val_patronal_" & c &
                       ", por_patronal_" & c & ", cod_depende, ide_seccion, ide_entidad) VALUES (701, 1, @p1, @p0, 0, 8.5, 2, 701, 701)", Anno, "APORTE " & c.ToUpper)
        Next
        ' the year's provision concepts (cesantías, prima de servicios, vacaciones) with their accounts
        Sql("INSERT IGNORE INTO nom_aporte_cesantias (ide_aporte_cesantias, nom_aporte_cesantias, año_aporte_cesantias, val_aporte_cesantias, por_aporte_cesantias, cod_depende, ide_seccion) " &
                   "VALUES (701, 'CESANTIAS', @p0, 0, 8.33, 2, 701)", Anno)
        For Each c In {"cesantias", "primaservicios", "vacaciones"}
            Sql("UPDATE nom_aporte_" & c & " SET " & Asignar("banco_pago") &
                       ", cod_tercero = 'E701', nit_tercero = '800100', nom_tercero = 'FONDO', ide_seccion = 701, por_aporte_" & c & " = 8.33 WHERE ide_aporte_" & c & " = 701", Valores("banco_pago"))
        Next
    End Sub

    ''' <summary>The account columns (budget, causation debit/credit, local and NIIF, plus Extra) a concept row carries.</summary>
    Public Function Cuentas(Optional Extra As String = Nothing) As String
        Dim c As New List(Of String) From {"cod_cuenta_presupuesto", "nom_cuenta_presupuesto", "cod_cuenta_debito_causacion", "nom_cuenta_debito_causacion",
            "cod_cuenta_credito_causacion", "nom_cuenta_credito_causacion", "cod_cuenta_debito_causacion_niif", "nom_cuenta_debito_causacion_niif",
            "cod_cuenta_credito_causacion_niif", "nom_cuenta_credito_causacion_niif"}
        If Extra IsNot Nothing Then c.AddRange({"cod_cuenta_" & Extra, "nom_cuenta_" & Extra, "cod_cuenta_" & Extra & "_niif", "nom_cuenta_" & Extra & "_niif"})
        Return String.Join(", ", c)
    End Function

    ''' <summary>The values of the account columns of Cuentas(Extra), in their order, to be given as parameters.</summary>
    Public Function Valores(Optional Extra As String = Nothing) As Object()
        Dim v As New List(Of Object) From {"2101", "SUELDOS", "510506", "SUELDOS", "250505", "SALARIOS POR PAGAR", "510506", "SUELDOS", "250505", "SALARIOS POR PAGAR"}
        If Extra IsNot Nothing Then v.AddRange({"111005", "BANCOS", "111005", "BANCOS"})
        Return v.ToArray()
    End Function

    ''' <summary>"column = @p0, column = @p1, …": the account columns of Cuentas(Extra) set from the parameters Valores(Extra).</summary>
    Public Function Asignar(Optional Extra As String = Nothing) As String
        Return String.Join(", ", Cuentas(Extra).Split(","c).Select(Function(k, i) k.Trim & " = @p" & i))
    End Function

    ''' <summary>"@pDesde, …": the markers of Cuantos parameters from @pDesde on.</summary>
    Public Function Marcadores(Desde As Integer, Cuantos As Integer) As String
        Return String.Join(", ", Enumerable.Range(Desde, Cuantos).Select(Function(i) "@p" & i))
    End Function

    Public Function Filas(Tabla As String) As Integer
        Return CInt(Valor("SELECT COUNT(*) FROM " & Tabla))
    End Function
End Module
