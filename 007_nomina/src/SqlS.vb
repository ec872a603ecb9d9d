' Wraps SQL Server access through SqlClient for the rest of the program: the helpers build SELECT,
' UPDATE and MAX statements by joining the table, column and condition strings they receive. They
' run them either on a connection string, with a new adapter-managed connection per call through
' f_dtDataTable, or on an existing SqlConnection with an optional transaction through f_dsDataSet.
' Results come back as strings, booleans, tables or row counts. The LlenarObjeto overloads load
' query results into combo, list and checked-list boxes. f_Permiso reads the rights of the user
' named by g_strNombreUsuario for one option, and f_ActBarraGeneral turns that permission object
' into enabled toolbar and menu items.
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient

Module SqlS
    ''' <summary>
    ''' Writes one binary value into column Campo with a single UPDATE. The statement has no WHERE
    ''' clause, so every row of Tabla receives the same bytes. ExecuteNonQuery needs cn to be open.
    ''' When tran is given, it must be the transaction that is active on cn.
    ''' </summary>
    Friend Sub GuardarImagen(ByVal abImagen() As Byte, ByVal Tabla As String, ByVal Campo As String, ByVal cn As SqlClient.SqlConnection, Optional ByVal tran As SqlTransaction = Nothing)
        Dim cmd As SqlClient.SqlCommand
        If tran Is Nothing Then
            ' The parameter name is built as "@" plus Campo, so Campo must also be usable as a
            ' parameter identifier. For example, Campo "Foto" gives "UPDATE T SET Foto = @Foto".
            cmd = New SqlClient.SqlCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn)
        Else
            cmd = New SqlClient.SqlCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn, tran)
        End If
        ' The declared size is the array length, so the whole byte array is sent. A Nothing array
        ' fails here on .Length before anything is executed.
        Dim par As New SqlClient.SqlParameter("@" & Campo, SqlDbType.Image, abImagen.Length)
        par.Value = abImagen
        cmd.Parameters.Add(par)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Returns the next numeric key as a string. The query takes MAX over the column cast to
    ''' NUMERIC, so text keys compare by value, not alphabetically. For example, '7','12','3' gives
    ''' 12, so the result is "13", whereas a text MAX would pick '7'. An empty table makes MAX
    ''' return NULL, and the result is "1".
    ''' </summary>
    Friend Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlTransaction = Nothing) As String
        Dim Maximo As DataSet = Nothing
        ' A command on a connection that has a pending transaction must carry that transaction, so
        ' the transaction is passed on whenever one is given.
        If Transaccion Is Nothing Then
            Maximo = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, "maximo", Conexion)
        Else
            Maximo = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, "maximo", Conexion, Transaccion)
        End If

        With Maximo
            ' An aggregate query without GROUP BY always yields exactly one row, so Rows(0) exists
            ' even for an empty table. Only its value can be DBNull.
            If IsDBNull(.Tables("maximo").Rows(0).Item("maximo")) Then
                Return 1
            Else
                ' The cell comes back as an Object, so the + 1 is resolved at run time on the
                ' numeric value before CStr turns it into text.
                Return CStr(.Tables("maximo").Rows(0).Item("maximo") + 1)
            End If
        End With
    End Function
    ''' <summary>
    ''' Same as the overload above, but restricted by Condicion. The text is inserted after WHERE
    ''' unchanged. An empty Condicion adds no WHERE and behaves like the plain overload.
    ''' </summary>
    Friend Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Condicion As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlTransaction = Nothing) As String
        Dim Maximo As DataSet = Nothing
        If Transaccion Is Nothing Then
            Maximo = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion)
        Else
            Maximo = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion, Transaccion)
        End If

        With Maximo
            If IsDBNull(.Tables("maximo").Rows(0).Item("maximo")) Then
                Return 1
            Else
                Return CStr(.Tables("maximo").Rows(0).Item("maximo") + 1)
            End If
        End With
    End Function

    ''' <summary>
    ''' Connection-string variant. f_dtDataTable opens and closes its own connection, so it cannot
    ''' take part in a caller's transaction.
    ''' </summary>
    Friend Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Conexion As String) As String
        Dim Tbl As DataTable = f_dtDataTable("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, Conexion)
        Dim Maximo As Long
        ' If the table ever came back with no rows, Maximo would keep the default value of a Long,
        ' 0, and "0" would be returned.
        If Tbl.Rows.Count > 0 Then
            With Tbl.Rows(0)
                If IsDBNull(.Item("maximo")) Then
                    Maximo = 1
                Else
                    ' Assigning to a Long converts the decimal MAX + 1. For example, 12 becomes 13
                    ' and is returned as "13".
                    Maximo = .Item("Maximo") + 1
                End If
            End With
        End If
        Tbl.Dispose()
        Return CStr(Maximo)
    End Function
    ''' <summary>
    ''' The condition variant of the connection-string form. Apart from the WHERE clause, the
    ''' maximum-plus-one logic is the same as the overload above.
    ''' </summary>
    Friend Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Condicion As String, ByVal Conexion As String) As String
        Dim Tbl As DataTable = f_dtDataTable("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), Conexion)
        Dim Maximo As Long
        If Tbl.Rows.Count > 0 Then
            With Tbl.Rows(0)
                If IsDBNull(.Item("maximo")) Then
                    Maximo = 1
                Else
                    Maximo = .Item("Maximo") + 1
                End If
            End With
        End If
        Tbl.Dispose()
        Return CStr(Maximo)
    End Function

    ''' <summary>
    ''' Retorna un DataTable
    ''' </summary>
    ''' <param name="SQL">Sentencia SQL que se va a ejecutar</param>
    ''' <param name="Conexion">Conexión a la base de datos en la que se ejecutará la sentencia SQL</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function f_dtDataTable(ByVal SQL As String, ByVal Conexion As String) As DataTable
        ' The adapter is built from a connection string, so Fill opens a connection itself and
        ' closes it after filling. The caller owns the returned table and is expected to Dispose
        ' it, as the other helpers here do.
        Dim Tabla As New DataTable
        Dim Adaptador As New SqlClient.SqlDataAdapter(SQL, Conexion)
        Adaptador.Fill(Tabla)
        Return Tabla
    End Function

    ''' <summary>
    ''' Retorna un Dataset (nueva versión)
    ''' </summary>
#Region "Manipular DataSet y Tablas"
    ''' <summary>
    ''' Fills a new DataSet with the query result under the table name Tabla, so callers can read it
    ''' with Tables(Tabla) or Tables(0). Fill opens the connection if it is closed and returns it to
    ''' the state it found it in.
    ''' </summary>
    Friend Function f_dsDataSet(ByVal Query As String, ByVal Tabla As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByVal Transaccion As SqlTransaction = Nothing) As DataSet
        Dim Adaptador As New SqlClient.SqlDataAdapter
        Dim Ds As New DataSet
        ' Assigns a fresh DataSet over the one just created. Only this second instance is filled
        ' and returned.
        Ds = New DataSet
        If Transaccion Is Nothing Then
            Adaptador.SelectCommand = New SqlClient.SqlCommand(Query, Conexion)
        Else
            ' The transaction must belong to Conexion. SqlClient refuses to run a command on a
            ' connection with a pending transaction unless the command carries that transaction.
            Adaptador.SelectCommand = New SqlClient.SqlCommand(Query, Conexion, Transaccion)
        End If
        Adaptador.Fill(Ds, Tabla)
        Return Ds
    End Function
#End Region
#Region "Manipular Objeto"
    ''' <summary>
    ''' Rolls back and suppresses every error. Calling it with Nothing, or with a transaction that
    ''' was already committed or rolled back, is therefore silently ignored. This lets error paths
    ''' call it without checking state first.
    ''' </summary>
    Friend Sub DeshacerTransaccion(ByVal Transaccion As SqlTransaction)
        On Error Resume Next
        Transaccion.Rollback()
    End Sub
#End Region
#Region "Manipular Tablas Strucql SQL"
    ''' <summary>
    ''' Retorna el número de registros afectados por la ejecución de una sentencia SQL
    ''' </summary>
    ''' <param name="SQL">Sentencia SQL que se va a ejecutar</param>
    ''' <param name="Conexion">Conexión a la base de datos en la que se ejecutará la sentencia SQL</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function f_intSQL(ByVal SQL As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlTransaction = Nothing) As Integer
        ' Runs a statement that returns no rows and reports how many rows it changed. SqlClient
        ' returns -1 for statements that change no rows by design, such as DDL. The connection
        ' must already be open.
        Dim Comando As New SqlClient.SqlCommand(SQL, Conexion)
        Dim Afectados As Integer
        ' The transaction is attached only when given, so the same helper serves both plain and
        ' transactional writes on the same connection.
        If Not Transaccion Is Nothing Then
            Comando.Transaction = Transaccion
        End If
        Afectados = CInt(Comando.ExecuteNonQuery)
        Comando = Nothing
        Return Afectados
    End Function

    ''' <summary>
    ''' Llena los items de un objeto indicando qué campos tomar de una tabla
    ''' </summary>
    ''' <param name="Tabla">Tabla o vista de la que se va a extraer la información</param>
    ''' <param name="CampoMostrar">Campo a mostrar en el objeto</param>
    ''' <param name="CampoItemData">Campos a referenciar en los campos ItemData del objeto</param>
    ''' <param name="Condicion">Condiciones a tener en cuenta para traer la información</param>
    ''' <param name="OrdenarPor">Campos por los que se van a ordenar los items en el objeto</param>
    ''' <param name="ComboBox">Objeto a llenar</param>
    ''' <param name="Conexion">Conexión a la base de datos en la que se cargan los datos del objeto</param>
    ''' <remarks></remarks>
    Friend Sub LlenarObjeto(ByVal Tabla As String, ByVal CampoMostrar As String, ByVal CampoItemData As String, _
        ByVal Condicion As String, ByVal OrdenarPor As String, ByRef ComboBox As System.Windows.Forms.ComboBox, ByVal Conexion As String, Optional ByVal SelectedIndex As Integer = -1)
        ' Builds "SELECT CampoMostrar[, CampoItemData] FROM Tabla [WHERE Condicion] [ORDER BY
        ' OrdenarPor]", so column 0 is always the display value and the item-data columns follow
        ' in order.
        Dim Tbl As DataTable
        Dim I As Integer
        ' The number of comma-separated names in CampoItemData chooses the item shape. "Id" gives
        ' one extra column and ItemData(text, id). "Id,Codigo" gives two, and ItemData(text, id,
        ' codigo). With three or more names, neither branch matches and that row adds nothing.
        Dim arrDatos() As String = CampoItemData.Split(",")
        ' Any failure while querying or adding items jumps to Err_Renamed. The list may then be
        ' left partly filled, and no selection is applied.
        On Error GoTo Err_Renamed
        Cursor.Current = Cursors.WaitCursor

        Tbl = f_dtDataTable("SELECT " & CampoMostrar & IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
        "FROM " & Tabla & " " & _
        IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
        IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)
        ComboBox.Items.Clear()
        For I = 0 To Tbl.Rows.Count - 1
            With Tbl.Rows(I)
                ' The empty check must come before the length test. Splitting an empty string
                ' still yields one element, which would otherwise be taken as one item-data
                ' column.
                If CampoItemData <> "" Then
                    If arrDatos.Length = 1 Then
                        ' CStr on a NULL column value raises an error, which ends the fill through
                        ' the error handler.
                        ComboBox.Items.Add(New ItemData(CStr(.Item(0)), CStr(.Item(1))))
                    ElseIf arrDatos.Length = 2 Then
                        ComboBox.Items.Add(New ItemData(CStr(.Item(0)), CStr(.Item(1)), CStr(.Item(2))))
                    End If
                Else
                    ' Without item data, the raw column value is added and the control shows its
                    ' string form.
                    ComboBox.Items.Add(.Item(0))
                End If
            End With
        Next
        Tbl.Dispose()
        ' The handler is switched off and replaced with Resume Next only for the selection. An
        ' out-of-range SelectedIndex, for example 5 in a list of 3 items, is then ignored instead
        ' of being reported.
        On Error GoTo 0
        On Error Resume Next
        ComboBox.SelectedIndex = SelectedIndex
        Exit Sub
Err_Renamed:
        Dim strErr As String = ""
        ' Hands error reporting to pg.f_blnError with an empty message string.
        pg.f_blnError(strErr)
    End Sub
    ''' <summary>
    ''' ListBox variant with the same query, item shapes and error handling as the ComboBox
    ''' overload. It takes no selection parameter and always leaves nothing selected.
    ''' </summary>
    Friend Sub LlenarObjeto(ByVal Tabla As String, ByVal CampoMostrar As String, ByVal CampoItemData As String, _
    ByVal Condicion As String, ByVal OrdenarPor As String, ByRef ListBox As System.Windows.Forms.ListBox, ByVal Conexion As String)
        Dim Tbl As DataTable
        Dim I As Integer
        Dim arrDatos() As String = CampoItemData.Split(",")
        On Error GoTo Err_Renamed
        Cursor.Current = Cursors.WaitCursor

        Tbl = f_dtDataTable("SELECT " & CampoMostrar & IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
        "FROM " & Tabla & " " & _
        IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
        IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)
        ListBox.Items.Clear()
        For I = 0 To Tbl.Rows.Count - 1
            With Tbl.Rows(I)
                If CampoItemData <> "" Then
                    If arrDatos.Length = 1 Then
                        ListBox.Items.Add(New ItemData(CStr(.Item(0)), CStr(.Item(1))))
                    ElseIf arrDatos.Length = 2 Then
                        ListBox.Items.Add(New ItemData(CStr(.Item(0)), CStr(.Item(1)), CStr(.Item(2))))
                    End If
                Else
                    ListBox.Items.Add(.Item(0))
                End If
            End With
        Next
        Tbl.Dispose()
        On Error GoTo 0
        On Error Resume Next
        ListBox.SelectedIndex = -1
        Exit Sub
Err_Renamed:
        Dim strErr As String = ""
        pg.f_blnError(strErr)
    End Sub

    ''' <summary>
    ''' Overload for SySObjects.SySCheckedListBox. It fills Items exactly like the ComboBox version
    ''' and then applies SelectedIndex, ignoring any error that setting raises.
    ''' </summary>
    Friend Sub LlenarObjeto(ByVal Tabla As String, ByVal CampoMostrar As String, ByVal CampoItemData As String, _
    ByVal Condicion As String, ByVal OrdenarPor As String, ByRef CheckedListBox As SySObjects.SySCheckedListBox, ByVal Conexion As String, Optional ByVal SelectedIndex As Integer = -1)
        Dim Tbl As DataTable
        Dim I As Integer
        Dim arrDatos() As String = CampoItemData.Split(",")
        On Error GoTo Err_Renamed
        Cursor.Current = Cursors.WaitCursor

        Tbl = f_dtDataTable("SELECT " & CampoMostrar & IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
        "FROM " & Tabla & " " & _
        IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
        IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)
        CheckedListBox.Items.Clear()
        For I = 0 To Tbl.Rows.Count - 1
            With Tbl.Rows(I)
                If CampoItemData <> "" Then
                    If arrDatos.Length = 1 Then
                        CheckedListBox.Items.Add(New ItemData(CStr(.Item(0)), CStr(.Item(1))))
                    ElseIf arrDatos.Length = 2 Then
                        CheckedListBox.Items.Add(New ItemData(CStr(.Item(0)), CStr(.Item(1)), CStr(.Item(2))))
                    End If
                Else
                    CheckedListBox.Items.Add(.Item(0))
                End If
            End With
        Next
        Tbl.Dispose()
        On Error GoTo 0
        On Error Resume Next
        CheckedListBox.SelectedIndex = SelectedIndex
        Exit Sub
Err_Renamed:
        Dim strErr As String = ""
        pg.f_blnError(strErr)
    End Sub

    ''' <summary>
    ''' Overload for the standard CheckedListBox, with the same flow as the others. Items are added
    ''' unchecked, and only SelectedIndex is applied afterwards.
    ''' </summary>
    Friend Sub LlenarObjeto(ByVal Tabla As String, ByVal CampoMostrar As String, ByVal CampoItemData As String, _
    ByVal Condicion As String, ByVal OrdenarPor As String, ByRef CheckedListBox As System.Windows.Forms.CheckedListBox, ByVal Conexion As String, Optional ByVal SelectedIndex As Integer = -1)
        Dim Tbl As DataTable
        Dim I As Integer
        Dim arrDatos() As String = CampoItemData.Split(",")
        On Error GoTo Err_Renamed
        Cursor.Current = Cursors.WaitCursor

        Tbl = f_dtDataTable("SELECT " & CampoMostrar & IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
        "FROM " & Tabla & " " & _
        IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
        IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)
        CheckedListBox.Items.Clear()
        For I = 0 To Tbl.Rows.Count - 1
            With Tbl.Rows(I)
                If CampoItemData <> "" Then
                    If arrDatos.Length = 1 Then
                        CheckedListBox.Items.Add(New ItemData(CStr(.Item(0)), CStr(.Item(1))))
                    ElseIf arrDatos.Length = 2 Then
                        CheckedListBox.Items.Add(New ItemData(CStr(.Item(0)), CStr(.Item(1)), CStr(.Item(2))))
                    End If
                Else
                    CheckedListBox.Items.Add(.Item(0))
                End If
            End With
        Next
        Tbl.Dispose()
        On Error GoTo 0
        On Error Resume Next
        CheckedListBox.SelectedIndex = SelectedIndex
        Exit Sub
Err_Renamed:
        Dim strErr As String = ""
        pg.f_blnError(strErr)
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row as text. It gives "" when the query returns no
    ''' rows or that value is NULL. Without a condition or ORDER BY, which row comes first is up to
    ''' the server.
    ''' </summary>
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByVal Conexion As String) As String
        Dim Tbl As DataTable
        Dim strCampo As String = ""
        Tbl = f_dtDataTable("SELECT " & CampoDevolver & " FROM " & Tabla, Conexion)
        If Tbl.Rows.Count > 0 Then
            If Not IsDBNull(Tbl.Rows(0).Item(0)) Then
                strCampo = CStr(Tbl.Rows(0).Item(0))
            End If
        End If
        Tbl.Dispose()
        Return CStr(strCampo)
    End Function
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, ByVal Conexion As String) As String
        Dim Tbl As DataTable
        Dim strCampo As String = ""
        ' Condicion is inserted after a fixed WHERE, so an empty Condicion produces a statement
        ' ending in "WHERE ", which the server rejects.
        Tbl = f_dtDataTable("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, Conexion)
        If Tbl.Rows.Count > 0 Then
            If Not IsDBNull(Tbl.Rows(0).Item(0)) Then
                strCampo = CStr(Tbl.Rows(0).Item(0))
            End If
        End If
        Tbl.Dispose()
        Return CStr(strCampo)
    End Function

    ''' <summary>
    ''' Reads the value by column name equal to CampoDevolver, unlike the connection-string
    ''' overloads, which read by position. CampoDevolver must therefore match the result column name
    ''' exactly. For example, "Nombre" works, but an expression without an alias does not.
    ''' </summary>
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlTransaction = Nothing) As String
        Dim strCampo As String = ""
        Dim dts As DataSet
        If Transaccion Is Nothing Then
            dts = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion)
        Else
            dts = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion, Transaccion)
        End If
        Dim Tbl As DataTable = dts.Tables(0)
        With Tbl
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0).Item(CampoDevolver)) Then
                    strCampo = CStr(.Rows(0).Item(CampoDevolver))
                End If
            End If
        End With
        dts.Dispose()
        Return CStr(strCampo)
    End Function
    ''' <summary>
    ''' Transactional variant with a condition. It follows the same by-name lookup and "" fallback,
    ''' and like the overload above it needs a non-empty Condicion.
    ''' </summary>
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlTransaction = Nothing) As String
        Dim strCampo As String = ""
        Dim dts As DataSet
        If Transaccion Is Nothing Then
            dts = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion)
        Else
            dts = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion, Transaccion)
        End If
        Dim Tbl As DataTable = dts.Tables(0)
        With Tbl
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0).Item(CampoDevolver)) Then
                    strCampo = CStr(.Rows(0).Item(CampoDevolver))
                End If
            End If
        End With
        Return CStr(strCampo)
    End Function
    ''' <summary>
    ''' True when the query returns at least one row. A blank Campo selects "*". Tabla and Campo are
    ''' trimmed before use, while Condicion is inserted as given.
    ''' </summary>
    Friend Function f_blnEncontrado(ByVal Tabla As String, ByVal Condicion As String, ByVal Campo As String, ByRef Conexion As String) As Boolean
        Dim Tbl As DataTable
        Tbl = f_dtDataTable("SELECT " & _
        IIf(Trim(Campo) <> "", Trim(Campo), "*") & " " & _
        "FROM " & Trim(Tabla) & " " & _
        "WHERE " & Condicion, Conexion)
        ' Assigning to the function name sets the return value without leaving, so the table is
        ' still disposed and the error check below still runs.
        f_blnEncontrado = (Tbl.Rows.Count > 0)
        Tbl.Dispose()
        ' The message box uses the running assembly's product name as its title. It appears only
        ' if Err holds a nonzero number at this point.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Information, Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
        End If
    End Function
    ''' <summary>
    ''' Connection variant of the existence check. It reads the row count of Tables(0), which is the
    ''' "tabla" table that f_dsDataSet filled.
    ''' </summary>
    Friend Function f_blnEncontrado(ByVal Tabla As String, ByVal Condicion As String, ByVal Campo As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transacccion As SqlTransaction = Nothing) As Boolean
        Dim ds As DataSet
        If Transacccion Is Nothing Then
            ds = f_dsDataSet("SELECT " & _
                    IIf(Trim(Campo) <> "", Trim(Campo), "*") & " " & _
                    "FROM " & Trim(Tabla) & " " & _
                    "WHERE " & Condicion, "tabla", Conexion)
        Else
            ds = f_dsDataSet("SELECT " & _
                    IIf(Trim(Campo) <> "", Trim(Campo), "*") & " " & _
                    "FROM " & Trim(Tabla) & " " & _
                    "WHERE " & Condicion, "tabla", Conexion, Transacccion)
        End If
        f_blnEncontrado = ds.Tables(0).Rows.Count > 0
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Information, Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
        End If
    End Function
#End Region

    ''' <summary>
    ''' Loads the select, insert, update and delete flags for option AccesoA and the current user.
    ''' It clears any DataGridView passed in Objeto when select is denied, and warns when the
    ''' requested Accion is not allowed. The object is returned in every case, so callers still
    ''' receive the flags after a warning.
    ''' </summary>
    Friend Function f_Permiso(ByVal Accion As String, ByVal AccesoA As Integer, ByVal Conexion As String, _
                                          ByVal ParamArray Objeto() As Object) As clsPermiso
        Dim Tbl As DataTable
        Dim intX As Short
        Dim Perm As New clsPermiso
        On Error GoTo Err_Renamed
        Dim Adaptador As New SqlClient.SqlDataAdapter("SELECT Per_Select, Per_Insert, Per_Update, Per_Delete " & _
        "FROM VIEW_SEG_USUARIO " & _
        "WHERE Nom_Usuario=@Nom_Usuario AND Ide_Opcion =" & AccesoA, Conexion)
        Adaptador.SelectCommand.Parameters.AddWithValue("@Nom_Usuario", If(g_strNombreUsuario, ""))
        Tbl = New DataTable
        Adaptador.Fill(Tbl)
        Perm.Accion = Accion
        ' The user named "admin", compared case-insensitively, gets all four rights and returns
        ' here. The query has already run, but its result, the grid clearing and the warnings are
        ' all skipped for this user.
        If UCase(g_strNombreUsuario) = UCase("admin") Then
            Perm.PermisoSelect = True
            Perm.PermisoInsert = True
            Perm.PermisoUpdate = True
            Perm.PermisoDelete = True
            Return Perm
        End If
        ' With no matching row, every flag keeps the default value of the clsPermiso fields, and
        ' the checks below treat them as denied.
        If Tbl.Rows.Count > 0 Then
            With Tbl.Rows(0)
                ' Only the exact value "S" grants a right. Any other text denies it.
                Perm.PermisoSelect = CBool(IIf(.Item("Per_Select") = "S", True, False))
                Perm.PermisoInsert = CBool(IIf(.Item("Per_Insert") = "S", True, False))
                Perm.PermisoUpdate = CBool(IIf(.Item("Per_Update") = "S", True, False))
                Perm.PermisoDelete = CBool(IIf(.Item("Per_Delete") = "S", True, False))
            End With
        End If

        If Perm.PermisoSelect = False Then
            ' An empty ParamArray has UBound -1, so no grid is touched when no objects are passed.
            If UBound(Objeto) >= 0 Then
                For intX = 0 To CShort(UBound(Objeto))
                    ' The type is matched by name and datasource is set through late binding, so
                    ' Objeto can hold any mix of controls and only grids are cleared.
                    If TypeName(Objeto(intX)) = "DataGridView" Then
                        Objeto(intX).datasource = Nothing
                    End If
                Next
            End If
        End If
        ' Accion is lower-cased, so "Insertar" and "INSERTAR" both match. Any other value produces
        ' no message.
        Select Case LCase(Accion)
            Case "seleccionar"
                If Perm.PermisoSelect = False Then
                    MsgBox("Su permiso para seleccionar información de este proceso fue revocado. Comuníquese con el administrador para activar la opción.", MsgBoxStyle.Information, Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
                End If
            Case "insertar"
                If Perm.PermisoInsert = False Then
                    MsgBox("El permiso para insertar información de este proceso fue revocado. Comuníquese con el administrador para activar la opción.", MsgBoxStyle.Information, Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
                End If
            Case "eliminar"
                If Perm.PermisoDelete = False Then
                    MsgBox("El permiso para eliminar información de este proceso para el usuario fue revocado. Comuníquese con el administrador para activar la opción.", MsgBoxStyle.Information, Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
                End If
            Case "actualizar"
                If Perm.PermisoUpdate = False Then
                    MsgBox("El permiso para actualizar información de este proceso para el usuario fue revocado. Comuníquese con el administrador para activar la opción.", MsgBoxStyle.Information, Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
                End If
        End Select

        Return Perm
' On any error, control jumps here. The function then ends without assigning a result, so callers
' receive Nothing.
Err_Renamed:
        Dim strErr As String = ""
        pg.f_blnError(strErr)
    End Function

    ''' <summary>
    ''' Devuelve la fecha/hora actuales del servidor
    ''' </summary>
    Public Function f_dtmFechaServidor(ByVal Conexion As String) As Date
        'Esta función se usa para obtener la fecha/hora actuales del servidor
        Dim TblFecha As DataTable
        Dim Fecha As Date
        ' getdate() is evaluated by the server, so the value follows the server's clock rather
        ' than the workstation's. The single-row result makes Rows(0) always present.
        TblFecha = f_dtDataTable("SELECT getdate() AS fecha ", Conexion)
        Fecha = TblFecha.Rows(0).Item("fecha")
        TblFecha.Dispose()
        Return CDate(Fecha)
    End Function

    ''' <summary>
    ''' Enables the standard toolbar buttons and their matching menu entries from the permission
    ''' flags. Resume Next lets a form that lacks any named item skip that line. Modify, delete and
    ''' print also need the grid to have rows. For example, with all rights and an empty grid, only
    ''' New, Search and Refresh are enabled.
    ''' </summary>
    Friend Function f_ActBarraGeneral(ByRef PermisoUsuario As clsPermiso, ByRef ts As ToolStrip, ByRef tsm As ToolStripMenuItem, ByRef dgv As System.Windows.Forms.DataGridView) As clsPermiso
        On Error Resume Next
        With ts
            ' Everything is first switched off, so a button whose permission line fails because of
            ' an error ignored by Resume Next stays disabled.
            .Items("tsbNuevo").Enabled = False
            .Items("tsbModificar").Enabled = False
            .Items("tsbEliminar").Enabled = False
            .Items("tsbBuscar").Enabled = False
            .Items("tsbImprimir").Enabled = False
            .Items("tsbRefrescar").Enabled = False
            .Items("tsbNuevo").Enabled = PermisoUsuario.PermisoInsert
            .Items("tsbModificar").Enabled = PermisoUsuario.PermisoUpdate And dgv.RowCount <> 0
            .Items("tsbEliminar").Enabled = PermisoUsuario.PermisoDelete And dgv.RowCount <> 0
            .Items("tsbBuscar").Enabled = PermisoUsuario.PermisoSelect
            .Items("tsbImprimir").Enabled = PermisoUsuario.PermisoSelect And dgv.RowCount <> 0
            .Items("tsbRefrescar").Enabled = PermisoUsuario.PermisoSelect
        End With
        With tsm
            ' Each menu entry copies the enabled state of its toolbar twin, so both always agree
            ' after the toolbar rules above.
            .DropDownItems("tsmNuevo").Enabled = ts.Items("tsbNuevo").Enabled
            .DropDownItems("tsmModificar").Enabled = ts.Items("tsbModificar").Enabled
            .DropDownItems("tsmEliminar").Enabled = ts.Items("tsbEliminar").Enabled
            .DropDownItems("tsmBuscar").Enabled = ts.Items("tsbBuscar").Enabled
            .DropDownItems("tsmImprimir").Enabled = ts.Items("tsbImprimir").Enabled
            .DropDownItems("tsmRefrescar").Enabled = ts.Items("tsbRefrescar").Enabled
        End With
        f_ActBarraGeneral = PermisoUsuario
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' True when the current user's row in seg_usuario has adm_usuario 'S'. Otherwise the function
    ''' leaves through Exit Function with the Boolean default, False, and shows a message only when
    ''' blnMostrarMensaje is set.
    ''' </summary>
    Public Function f_blnAdministrador(ByVal Conexion As String, ByVal blnMostrarMensaje As Boolean) As Boolean
        Dim tblLuga As DataTable
        Dim Adaptador As New SqlClient.SqlDataAdapter("SELECT * " & _
            "FROM seg_usuario " & _
            "WHERE nom_usuario = @nom_usuario AND adm_usuario = 'S'", Conexion)
        Adaptador.SelectCommand.Parameters.AddWithValue("@nom_usuario", If(g_strNombreUsuario, ""))
        tblLuga = New DataTable
        Adaptador.Fill(tblLuga)
        If tblLuga.Rows.Count = 0 Then
            If blnMostrarMensaje Then
                MsgBox("El usuario no es un administrador, por tanto, no puede realizar ninguna tarea en esta opción", MsgBoxStyle.Information, g_strApp)
            End If
            tblLuga.Dispose()
            Exit Function
        End If
        tblLuga.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Wraps one SqlConnection. The constructor opens it at once, so a bad connection string or an
    ''' unreachable server fails at creation, not at first use.
    ''' </summary>
    Friend Class Conexion
        Private Connection As SqlClient.SqlConnection
        ''' <summary>
        ''' Exposes the wrapped connection. Assigning replaces it without closing the previous one.
        ''' </summary>
        Public Property f() As SqlClient.SqlConnection
            Get
                Return Connection
            End Get
            Set(ByVal Value As SqlClient.SqlConnection)
                Connection = Value
            End Set
        End Property
        Public Sub New(ByVal ConnectionString As String)
            MyBase.New()
            Connection = New SqlClient.SqlConnection
            Connection.ConnectionString = ConnectionString
            ' The connection stays open after construction, as ExecuteNonQuery in GuardarImagen
            ' and f_intSQL requires.
            Connection.Open()
        End Sub
    End Class
End Module
