Option Explicit On

Module Procedimientos

    Friend Function f_strCodigo(ByVal Tabla As String, ByVal CampoDevolver As String) As String
        ' ESTA FUNCION OBTIENE EL PROXIMO CODIGO
        ' PARAMETROS
        ' ENTRADA:
        ' Tabla: Nombre de la tabla
        ' CampoDevolver: El nombre de la llave (case-sensitive) (el primer campo delatabla)

        Dim strSQL As String
        Dim ds As DataSet
        Dim tb As DataTable

        On Error GoTo Err_Handler

        strSQL = "SELECT MAX(" & CampoDevolver & ") FROM " & Tabla
        ds = f_dsDataSet(strSQL, Tabla, cn, g_Transaccion)
        tb = ds.Tables(0)

        If tb.Rows.Count <> 0 AndAlso Not IsDBNull(tb.Rows(0).Item(0)) Then
            ' The highest key is used, and an empty table gives the first code. Ex.: a key of
            ' 41 returns "42".
            f_strCodigo = tb.Rows(0).Item(0) + 1
        Else
            f_strCodigo = "1"
        End If
        tb = Nothing
        Exit Function

Err_Handler:
        f_blnError()
    End Function

    ''' <summary>
    ''' Extra condition that limits a chart-of-accounts query to the working branch. The company
    ''' database keeps a single chart for the whole entity (no branch column), so there is nothing
    ''' to add and the result is always "".
    ''' </summary>
    Friend Function f_strDatosSucursal(ByVal blnIncluirWhere As Boolean, ByVal blnAuxiliar As Boolean) As String
        Return ""
    End Function

    Public Function f_bytUltimoDia(ByVal Fecha As Date) As Byte
        '====================================================================================
        'SI EL MES ES FEBRERO SE DEBE OBTENER 28 O 29 (SI ES AÑO BISIESTO)
        'EJ. DIA 31 NO EXISTE EN EL MES DE ABRIL
        '====================================================================================

        Dim wMes As Byte
        Dim wAño As Integer
        Dim wdt As Byte
        Dim wUltimo As Byte

        wMes = Month(Fecha)
        wAño = Year(Fecha)
        For wdt = 28 To 32
            ' The day is checked against the month's length, whatever the current culture.
            ' Day 32 never exists, so the loop stops by then. Ex.: 30/2/2024 fails, giving 29.
            If wdt > Date.DaysInMonth(wAño, wMes) Then
                wUltimo = wdt - 1
                Exit For
            Else
                wUltimo = wdt
            End If
        Next
        f_bytUltimoDia = wUltimo
    End Function


End Module
