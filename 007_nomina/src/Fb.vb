' Static helpers for a Firebird database that build SQL text by joining the table, column,
' condition and ordering strings they receive, then return a DataTable or DataSet, one field as a
' string, an exists flag, the next numeric value of a column, or the server time, or fill a
' WinForms list control. There are two families of overloads. One takes a connection string and
' goes through f_dtDataTable, where the adapter opens and closes its own connection. The other
' takes an FbConnection and an optional FbTransaction and goes through f_dsDataSet or an
' FbCommand, so reads and writes can run inside the caller's transaction. The caller owns that
' connection and transaction, commits them, and can undo them with DeshacerTransaccion.
Imports System.Data
Imports FirebirdSql.Data.FirebirdClient
Friend NotInheritable Class Fb
    ''' <summary>
    ''' Creates a new adapter from the query text and connection string; Fill opens a connection,
    ''' loads every returned row and closes it again, and any database exception reaches the caller.
    ''' </summary>
    Public Shared Function f_dtDataTable(SQL As String, Conexion As String) As DataTable
        Dim dt As New DataTable
        Dim da As New FbDataAdapter(SQL, Conexion)
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' The result is the column's largest value, cast to NUMERIC, plus one, returned as a string:
    ''' values "7" and "12" give MAX 12, so the result is "13". On an empty table MAX gives a single
    ''' NULL row, so the result is "1".
    ''' </summary>
    Friend Shared Function f_strMaximoMas1(Tabla As String, Campo As String, Conexion As String) As String
        Dim dt As DataTable, PrimerRegistro As DataRow
        Dim Maximo As Long

        dt = f_dtDataTable("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, Conexion)
        ' An aggregate without GROUP BY returns one row, so this branch is taken; if it were not,
        ' Maximo would keep its default of 0 and "0" would be returned.
        If dt.Rows.Count > 0 Then
            PrimerRegistro = dt.Rows(0)
            ' DataRow lookup by column name ignores case here, so "maximo" and "Maximo" both find
            ' the alias, which Firebird returns in upper case.
            If IsDBNull(PrimerRegistro.Item("maximo")) Then
                Maximo = 1
            Else
                Maximo = PrimerRegistro("Maximo") + 1
            End If
            PrimerRegistro = Nothing
        End If
        dt.Dispose()
        Return Maximo
    End Function
    Friend Shared Function f_strMaximoMas1(Tabla As String, Campo As String, Condicion As String, Conexion As String) As String
        Dim dt As DataTable, PrimerRegistro As DataRow
        Dim Maximo As Long

        ' When Condicion is empty, no WHERE is added and the query is the same as in the overload
        ' above. For example, Condicion "empresa = 3" gives "... FROM Tabla WHERE empresa = 3".
        dt = f_dtDataTable("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), Conexion)

        If dt.Rows.Count > 0 Then
            PrimerRegistro = dt.Rows(0)
            If IsDBNull(PrimerRegistro.Item("maximo")) Then
                Maximo = 1
            Else
                Maximo = PrimerRegistro("Maximo") + 1
            End If
            PrimerRegistro = Nothing
        End If
        dt.Dispose()
        Return Maximo
    End Function
    'LLENAR OBJETORS
    Friend Shared Sub LlenarObjeto(Tabla As String, CampoMostrar As String, CampoItemData As String, Condicion As String, OrdenarPor As String, ByRef ComboBox As ComboBox, Conexion As String, Optional SelectedIndex As Integer = -1)
        ' Selects CampoMostrar plus any CampoItemData columns and adds one item per row. If
        ' CampoItemData names one column, each item is ItemData(column 0, column 1). If it names
        ' two, each item is ItemData with three columns. If it names three or more, no item is
        ' added. If it is empty, only the bare column 0 value is added. The emptiness test must
        ' come first because "".Split(",") still gives one element.
        Dim i As Integer
        Dim dt As DataTable, PrimerRegistro As DataRow
        Dim aCampos = CampoItemData.Split(",")

        ' Any failure while querying or filling jumps to Err, which calls f_blnError. Items added
        ' before the failure stay in the list, because the list was cleared first.
        On Error GoTo Err
        Cursor.Current = Cursors.WaitCursor
        ' Example: Tabla "puestos", CampoMostrar "nombre", CampoItemData "id", Condicion "" and
        ' OrdenarPor "nombre" give "SELECT nombre, id FROM puestos  ORDER BY nombre".
        dt = f_dtDataTable("SELECT " & CampoMostrar & _
                         IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
                         "FROM " & Tabla & " " & _
                         IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
                         IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)

        ComboBox.Items.Clear()
        For i = 0 To dt.Rows.Count - 1
            PrimerRegistro = dt.Rows(i)
            If CampoItemData <> "" Then
                If aCampos.Length = 1 Then
                    ComboBox.Items.Add(New ItemData(PrimerRegistro(0), PrimerRegistro(1)))
                ElseIf aCampos.Length = 2 Then
                    ComboBox.Items.Add(New ItemData(PrimerRegistro(0), PrimerRegistro(1), PrimerRegistro(2)))
                End If
            Else
                ComboBox.Items.Add(PrimerRegistro(0))
            End If
            PrimerRegistro = Nothing
        Next
        dt.Dispose()
        On Error GoTo 0
        ' Errors are switched from the handler to Resume Next, so an index outside the filled
        ' range, such as 5 when there are 3 items, is ignored instead of being reported through
        ' f_blnError.
        On Error Resume Next
        ComboBox.SelectedIndex = SelectedIndex
        ' Keeps the success path from falling through into the Err block.
        Exit Sub
Err:
        Dim Descripcion As String = ""
        Call f_blnError(Descripcion)
    End Sub
    Friend Shared Sub LlenarObjeto(Tabla As String, CampoMostrar As String, CampoItemData As String, Condicion As String, OrdenarPor As String, ByRef ListBox As ListBox, Conexion As String)
        ' Same query and item rules as the ComboBox overload, but there is no SelectedIndex
        ' parameter. The list always ends with no item selected.
        Dim i As Integer
        Dim dt As DataTable, PrimerRegistro As DataRow
        Dim aCampos = CampoItemData.Split(",")

        On Error GoTo Err
        Cursor.Current = Cursors.WaitCursor
        dt = f_dtDataTable("SELECT " & CampoMostrar & _
                         IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
                         "FROM " & Tabla & " " & _
                         IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
                         IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)

        ListBox.Items.Clear()
        For i = 0 To dt.Rows.Count - 1
            PrimerRegistro = dt.Rows(i)
            If CampoItemData <> "" Then
                If aCampos.Length = 1 Then
                    ListBox.Items.Add(New ItemData(PrimerRegistro(0), PrimerRegistro(1)))
                ElseIf aCampos.Length = 2 Then
                    ListBox.Items.Add(New ItemData(PrimerRegistro(0), PrimerRegistro(1), PrimerRegistro(2)))
                End If
            Else
                ListBox.Items.Add(PrimerRegistro(0))
            End If
            PrimerRegistro = Nothing
        Next
        dt.Dispose()
        On Error GoTo 0
        On Error Resume Next
        ListBox.SelectedIndex = -1
        Exit Sub
Err:
        Dim Descripcion As String = ""
        Call f_blnError(Descripcion)
    End Sub
    Friend Shared Sub LlenarObjeto(Tabla As String, CampoMostrar As String, CampoItemData As String, Condicion As String, OrdenarPor As String, ByRef CheckedListBox As CheckedListBox, Conexion As String, Optional SelectedIndex As Integer = -1)
        ' Same query and item rules as the ComboBox overload. The requested SelectedIndex only
        ' moves the selection and leaves every item unchecked.
        Dim i As Integer
        Dim dt As DataTable, PrimerRegistro As DataRow
        Dim aCampos = CampoItemData.Split(",")

        On Error GoTo Err
        Cursor.Current = Cursors.WaitCursor
        dt = f_dtDataTable("SELECT " & CampoMostrar & _
                         IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
                         "FROM " & Tabla & " " & _
                         IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
                         IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)

        CheckedListBox.Items.Clear()
        For i = 0 To dt.Rows.Count - 1
            PrimerRegistro = dt.Rows(i)
            If CampoItemData <> "" Then
                If aCampos.Length = 1 Then
                    CheckedListBox.Items.Add(New ItemData(PrimerRegistro(0), PrimerRegistro(1)))
                ElseIf aCampos.Length = 2 Then
                    CheckedListBox.Items.Add(New ItemData(PrimerRegistro(0), PrimerRegistro(1), PrimerRegistro(2)))
                End If
            Else
                CheckedListBox.Items.Add(PrimerRegistro(0))
            End If
            PrimerRegistro = Nothing
        Next
        dt.Dispose()
        On Error GoTo 0
        On Error Resume Next
        CheckedListBox.SelectedIndex = SelectedIndex
        Exit Sub
Err:
        Dim Descripcion As String = ""
        Call f_blnError(Descripcion)
    End Sub

    ''' <summary>
    ''' Returns column 0 of the first row as a string, or "" when there are no rows or the value is
    ''' NULL. Without a condition, which row comes first depends on the order the server returns.
    ''' The ByRef arguments are not changed.
    ''' </summary>
    Friend Shared Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, Conexion As String) As String
        Dim dt As DataTable
        Dim Devolver As String = ""

        dt = f_dtDataTable("SELECT " & CampoDevolver & " FROM " & Tabla, Conexion)

        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            ' Late-bound conversion to String: a numeric 15 becomes "15".
            Devolver = dt.Rows(0)(0)
        End If
        dt.Dispose()

        Return Devolver

    End Function
    Friend Shared Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, Conexion As String) As String
        Dim dt As DataTable
        Dim Devolver As String = ""

        ' WHERE is always appended here, unlike in f_strMaximoMas1, so Condicion must hold a valid
        ' predicate.
        dt = f_dtDataTable("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, Conexion)

        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            Devolver = dt.Rows(0)(0)
        End If
        dt.Dispose()

        Return Devolver

    End Function
    ''' <summary>
    ''' True when at least one row matches Condicion. A blank Campo selects "*". All matching rows
    ''' are fetched only to be counted.
    ''' </summary>
    Friend Shared Function f_blnEncontrado(Tabla As String, Condicion As String, Campo As String, ByRef Conexion As String) As Boolean
        Dim dt As DataTable = f_dtDataTable("SELECT " & IIf(Trim(Campo) <> "", Trim(Campo), "*") & " " & _
                                            "FROM " & Trim(Tabla) & " " & _
                                            "WHERE " & Condicion, Conexion)
        Dim Devolver As Boolean = dt.Rows.Count > 0

        dt.Dispose()

        If Err.Number <> 0 Then MsgBox(Err.Description, vbInformation + vbOKOnly, My.Application.Info.ProductName)

        Return Devolver

    End Function
    Public Shared Function f_dtmFechaServidor(Conexion As String) As System.DateTime
        Dim row As DataRow

        ' RDB$DATABASE is Firebird's one-row system table, so Rows(0) exists and the time comes
        ' from the database server's clock, not the client's.
        row = f_dtDataTable("SELECT CURRENT_TIMESTAMP AS fecha FROM RDB$DATABASE; ", Conexion).Rows(0)
        Return row.Item("fecha")
    End Function

    Friend Shared Sub GuardarImagen(abImagen() As Byte, Tabla As String, Campo As String, cn As FbConnection, Optional tran As FbTransaction = Nothing)
        Dim cmd As FbCommand = Nothing

        If tran Is Nothing Then
            cmd = New FbCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn)
        Else
            cmd = New FbCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn, tran)
        End If
        ' The parameter size is the array length, so an array that is Nothing throws here before
        ' anything is executed.
        Dim prm As New FbParameter("@" & Campo, FbDbType.Binary, abImagen.Length)
        prm.Value = abImagen
        cmd.Parameters.Add(prm)

        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Reads MAX through the caller's connection and, when given, its transaction, so rows already
    ''' inserted but not yet committed in that transaction are counted. This helps callers that
    ''' insert several rows in one transaction get increasing keys. The DataSet table is named
    ''' "maximo"; NULL gives "1".
    ''' </summary>
    Friend Shared Function f_strMaximoMas1(Tabla As String, Campo As String, Conexion As FbConnection, Optional ByRef Transaccion As FbTransaction = Nothing) As String

        Dim ds As DataSet = Nothing

        If Transaccion Is Nothing Then
            ds = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, "maximo", Conexion)
        Else
            ds = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, "maximo", Conexion, Transaccion)
        End If
        With ds
            If IsDBNull(.Tables("maximo").Rows(0).Item("maximo")) Then
                Return 1
            Else
                ' The late-bound sum is converted to String on return: a maximum of 41 gives "42".
                Return .Tables("maximo").Rows(0).Item("maximo") + 1
            End If
        End With
    End Function
    ''' <summary>
    ''' Same as the overload above, with an optional WHERE built from Condicion exactly as in the
    ''' connection-string version.
    ''' </summary>
    Friend Shared Function f_strMaximoMas1(Tabla As String, Campo As String, Condicion As String, Conexion As FbConnection, Optional ByRef Transaccion As FbTransaction = Nothing) As String
        Dim ds As DataSet = Nothing

        If Transaccion Is Nothing Then
            ds = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla & " " & _
                             IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion)
        Else
            ds = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla & " " & _
                             IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion, Transaccion)
        End If
        With ds
            If IsDBNull(.Tables("maximo").Rows(0).Item("maximo")) Then
                Return 1
            Else
                Return .Tables("maximo").Rows(0).Item("maximo") + 1
            End If
        End With
    End Function

    ''' <summary>
    ''' Tabla is only the name given to the DataTable inside the DataSet, not a database table. Fill
    ''' leaves an already open connection open and opens and closes a closed one. The command joins
    ''' Transaccion only when one is passed.
    ''' </summary>
    Friend Shared Function f_dsDataSet(Query As String, Tabla As String, Conexion As FbConnection, Optional ByVal Transaccion As FbTransaction = Nothing) As DataSet
        Dim da As New FbDataAdapter
        Dim ds As New DataSet

        ds = New DataSet
        If Transaccion Is Nothing Then
            da.SelectCommand = New FbCommand(Query, Conexion)
        Else
            da.SelectCommand = New FbCommand(Query, Conexion, Transaccion)
        End If
        da.Fill(ds, Tabla)
        da.SelectCommand.Dispose()
        da.Dispose()
        Return ds
    End Function

    ''' <summary>
    ''' Resume Next swallows any failure, such as a transaction that is Nothing or already finished,
    ''' so error paths can call this without raising a new exception.
    ''' </summary>
    Friend Shared Sub DeshacerTransaccion(Transaccion As FbTransaction)
        On Error Resume Next
        Transaccion.Rollback()
    End Sub
    ''' <summary>
    ''' Runs any non-query statement and returns the provider's affected-row count. The transaction
    ''' is attached only when one is supplied, and the connection must already be open.
    ''' </summary>
    Friend Shared Function f_intSQL(SQL As String, Conexion As FbConnection, Optional ByRef Transaccion As FbTransaction = Nothing) As Integer
        Dim comm As FbCommand

        comm = New FbCommand(SQL, Conexion)
        If Not Transaccion Is Nothing Then
            comm.Transaction = Transaccion
        End If
        Dim orows As Integer = comm.ExecuteNonQuery()
        comm.Dispose()
        Return orows

    End Function
    ''' <summary>
    ''' Transaction-aware form of f_strCampo. It uses the same first-row, first-column rule and
    ''' returns "" on no rows or NULL, reading through the caller's connection and optional
    ''' transaction.
    ''' </summary>
    Friend Shared Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, Conexion As FbConnection, Optional ByRef Transaccion As FbTransaction = Nothing) As String

        Dim Devolver As String = ""

        Dim ds As DataSet

        If Transaccion Is Nothing Then
            ds = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion)
        Else
            ds = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion, Transaccion)
        End If

        Dim dt As DataTable = ds.Tables(0)

        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            Devolver = dt.Rows(0)(0)
        End If
        dt = Nothing
        ds.Dispose()

        Return Devolver

    End Function

    ''' <summary>
    ''' Like the overload above, but a WHERE clause is always appended, so Condicion cannot be
    ''' empty.
    ''' </summary>
    Friend Shared Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, Conexion As FbConnection, Optional ByRef Transaccion As FbTransaction = Nothing) As String
        Dim Devolver As String = ""

        Dim ds As DataSet

        If Transaccion Is Nothing Then
            ds = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion)
        Else
            ds = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion, Transaccion)
        End If

        Dim dt As DataTable = ds.Tables(0)

        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            Devolver = dt.Rows(0)(0)
        End If
        dt = Nothing

        Return Devolver

    End Function
    ''' <summary>
    ''' Transaction-aware exists check. It counts the rows of the filled DataSet, so a match written
    ''' earlier in the same Transacccion is found before it is committed.
    ''' </summary>
    Friend Shared Function f_blnEncontrado(Tabla As String, Condicion As String, Campo As String, Conexion As FbConnection, Optional ByRef Transacccion As FbTransaction = Nothing) As Boolean

        Dim ds As DataSet

        If Transacccion Is Nothing Then
            ds = f_dsDataSet("SELECT " & IIf(Trim(Campo) <> "", Trim(Campo), "*") & " " & _
                             "FROM " & Trim(Tabla) & " " & _
                             "WHERE " & Condicion, "tabla", Conexion)
        Else
            ds = f_dsDataSet("SELECT " & IIf(Trim(Campo) <> "", Trim(Campo), "*") & " " & _
                             "FROM " & Trim(Tabla) & " " & _
                             "WHERE " & Condicion, "tabla", Conexion, Transacccion)
        End If
        Dim Devolver As Boolean = ds.Tables(0).Rows.Count > 0

        If Err.Number <> 0 Then MsgBox(Err.Description, vbInformation + vbOKOnly, My.Application.Info.ProductName)

        Return Devolver

    End Function

End Class
