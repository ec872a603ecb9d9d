''' <summary>
''' Rows the jobs build on, as the other modules of the suite would leave them: a section of active staff with an
''' open pay period (and a closed one before it), an employee in a position of that section with a salary for the
''' working year, and the contribution entities.
''' </summary>
Public Module Datos
    Public Const Identificacion As String = "1001"
    Public Const Tercero As String = "T001"
    Private m_blnListo As Boolean

    Public Sub Preparar()
        If m_blnListo Then Return
        Sesion.Sql("INSERT IGNORE INTO nom_nomina_seccion (ide_seccion, nom_seccion, ide_clase_nomina) VALUES (1, 'ADMINISTRATIVOS', 1), (2, 'OPERATIVOS', 1)")
        Sesion.Sql("INSERT IGNORE INTO nom_periodo_liquidacion_pago (ide_periodo, per_desde, per_hasta, mes_periodo, per_cerrado, ide_seccion) " &
                   "VALUES (1, '20251201', '20251231', 'DICIEMBRE', 'S', 1), (2, '20260101', '20260131', 'ENERO', 'N', 1)")
        Sesion.Sql("INSERT IGNORE INTO tercero (cod_ter, num_identificacion, nit_ter, nom_ter, tip_personal, est_tercero) " &
                   "VALUES (@p0, @p1, @p1, 'EMPLEADO DE PRUEBA', 'E', '1')", Tercero, Identificacion)
        Sesion.Sql("INSERT IGNORE INTO thu_tercero_cargo (ide_tercero_cargo, cod_ter, ide_seccion, cod_cargo, nom_cargo, car_actual, sal_basico) " &
                   "VALUES (1, @p0, 1, 'C01', 'AUXILIAR', 'S', 2000000)", Tercero)
        Sesion.Sql("INSERT IGNORE INTO nom_salario_tercero (ide_salario, cod_tercero, año_salario, val_salario, val_dia_salario, val_hora_salario, dia_trabajados) " &
                   "VALUES (1, @p0, @p1, 2000000, 66667, 8333, 30)", Tercero, Sesion.Anno)
        For Each t In {"nom_entidad_aporte_salud", "nom_entidad_aporte_pension", "nom_entidad_aporte_arp"}
            Sesion.Sql("INSERT IGNORE INTO " & t & " (ide_entidad, cod_tercero, nit_tercero, nom_tercero) VALUES (1, 'E01', '800100', 'ENTIDAD " & t.Substring(19).ToUpper & "')")
        Next
        m_blnListo = True
    End Sub

    Public Function Filas(Tabla As String) As Integer
        Return CInt(Sesion.Valor("SELECT COUNT(*) FROM " & Tabla))
    End Function
End Module
