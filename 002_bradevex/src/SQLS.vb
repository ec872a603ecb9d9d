' Data-access helpers for SQL Server that build SELECT and UPDATE text from table, column and
' condition fragments, run it through ADO.NET, and return scalars, DataTables, DataSets or filled
' list controls. Overloads taking a connection string go through f_dtDataTable, whose adapter
' opens and closes its own connection on each call. Overloads taking a SqlConnection and an
' optional SqlTransaction go through f_dsDataSet or a SqlCommand, so their work can join the
' caller's transaction. The Conexion class supplies an already opened connection for that second
' group. The permission helpers read the current user from Variables.g_strNombreUsuario and turn
' 'S' flags into clsPermiso values, which f_ActBarraGeneral then applies to toolbar and menu
' items.
Imports SySObjects
Imports System.Math
Imports System.Data.SqlClient

Module SqlS

    ''' <summary>
    ''' Wraps a SqlConnection that is already open when construction returns, so it can be passed
    ''' straight to the overloads that take a SqlConnection; closing it is left to whoever holds c.
    ''' </summary>
    Friend Class Conexion
        Private Connection As SqlClient.SqlConnection
        ''' <summary>
        ''' Setting c replaces the reference only; it neither opens the new connection nor closes
        ''' the old one.
        ''' </summary>
        Property c() As SqlClient.SqlConnection
            Get
                Return Connection
            End Get
            Set(ByVal val As SqlClient.SqlConnection)
                Connection = val
            End Set
        End Property

        Public Sub New(ByVal ConnectionString As String)
            Connection = New SqlClient.SqlConnection()
            Connection.ConnectionString = ConnectionString
            ' Open runs inside the constructor, so a bad connection string or an unreachable
            ' server throws from New and no instance is produced.
            Connection.Open()
        End Sub
    End Class

    ''' <summary>
    ''' Writes abImagen into column Campo of table Tabla through a parameter named after the column,
    ''' so the bytes are sent as an Image value and not as SQL text. The UPDATE has no WHERE clause,
    ''' so every row of Tabla receives the same bytes. When tran is given the command joins that
    ''' transaction, and cn must be the connection it belongs to.
    ''' </summary>
    Friend Sub GuardarImagen(ByVal abImagen As Byte(),
                             ByVal Tabla As String,
                             ByVal Campo As String,
                             ByVal cn As SqlClient.SqlConnection,
                             Optional ByVal tran As SqlTransaction = Nothing)
        '*****************************************************************************************************************
        'SE REQUIERE IMPORTAR
        'IMPORTS SqlClient
        '
        'abImagen: el arreglo de bytes procedente de la clase Imagen del proyecto SySObjects de este SII
        '
        'UTILIZACIÓN:
        '
        'Dim cImagen as New SySObjects.Imagen
        'sysMain.GuardarImagen(cImagen.Imagen,...)
        '
        '*****************************************************************************************************************
        Dim cmd As SqlCommand = Nothing

        If tran Is Nothing Then
            'No se va a realizar dentro de la transacción
            cmd = New SqlCommand("UPDATE " + Tabla + " SET " + Campo + " = @" + Campo, cn)
        Else
            'Se va a realizar dentro de la transacción
            cmd = New SqlCommand("UPDATE " + Tabla + " SET " + Campo + " = @" + Campo, cn, tran)
        End If

        ' The parameter size is the array length, so a Nothing abImagen throws here, before
        ' anything is sent to the server.
        Dim pImagen As New SqlParameter("@" + Campo, SqlDbType.Image, abImagen.Length)
        pImagen.Value = abImagen
        cmd.Parameters.Add(pImagen)
        ' ExecuteNonQuery needs cn to be open already; a Conexion instance provides one in that
        ' state.
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Returns the next number for a column as text: the largest value cast to NUMERIC, plus one.
    ''' The cast makes the values compare as numbers, so the values "7", "41" and "9" give MAX 41
    ''' and a result of "42" rather than a text maximum of "9". Any value that cannot be cast makes
    ''' the query fail.
    ''' </summary>
    Friend Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As String

        Dim dsDataSet As DataSet = Nothing

        ' Inside a transaction the read sees rows that the same transaction has inserted but not
        ' yet committed, so numbers handed out earlier in it are counted.
        If Transaccion Is Nothing Then
            'No se va a realizar dentro de la transacción
            dsDataSet = f_dsDataSet("SELECT MAX(CAST(" + Campo + " AS NUMERIC)) AS Maximo FROM " + Tabla, "maximo", Conexion)
        Else
            'Se va a realizar dentro de la transacción
            dsDataSet = f_dsDataSet("SELECT MAX(CAST(" + Campo + " AS NUMERIC)) AS Maximo FROM " + Tabla, "maximo", Conexion, Transaccion)
        End If

        '************************************************************************************************************************************************************
        '01/02/2010
        '¿Qué hacer cuando un campo no tiene un registro maximo? Se va a devolver un 1
        '

        With dsDataSet
            ' An aggregate without GROUP BY always yields one row, so Rows(0) exists even for an
            ' empty table; there MAX is NULL and the result is "1". The alias is Maximo but the
            ' lookup uses maximo, which DataTable resolves by falling back to a case-insensitive
            ' match.
            If IsDBNull(.Tables("maximo").Rows(0)("maximo")) Then
                Return 1
            Else
                ' The value arrives as a Decimal and the addition is late-bound; the String return
                ' type turns the sum into text.
                Return .Tables("maximo").Rows(0)("maximo") + 1
            End If
        End With

    End Function

    ''' <summary>
    ''' Same as the overload above, but Condicion is added as a WHERE clause when it is not empty,
    ''' so the next number can be taken within a subset of the rows.
    ''' </summary>
    Friend Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Condicion As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As String

        Dim dsDataSet As DataSet = Nothing

        If Transaccion Is Nothing Then
            'No se va a realizar dentro de la transacción
            dsDataSet = f_dsDataSet("SELECT MAX(CAST(" + Campo + " AS NUMERIC)) AS Maximo " & _
                                    "FROM " + Tabla + " " & _
                                    CStr(IIf(Condicion <> "", "WHERE " + Condicion, "")), "maximo", Conexion)
        Else
            'Se va a realizar dentro de la transacción
            dsDataSet = f_dsDataSet("SELECT MAX(CAST(" + Campo + " AS NUMERIC)) AS Maximo " & _
                                    "FROM " + Tabla + " " & _
                                    CStr(IIf(Condicion <> "", "WHERE " + Condicion, "")), "maximo", Conexion, Transaccion)
        End If

        '************************************************************************************************************************************************************
        '01/02/2010
        '¿Qué hacer cuando un campo no tiene un registro maximo? Se va a devolver un 1
        '
        With dsDataSet
            If IsDBNull(.Tables("maximo").Rows(0)("maximo")) Then
                Return 1
            Else
                Return .Tables("maximo").Rows(0)("maximo") + 1
            End If
        End With
    End Function

    ''' <summary>
    ''' Connection-string variant: the query runs through f_dtDataTable on its own short-lived
    ''' connection, so it cannot join a transaction. Maximo is a Long that starts at 0, so an empty
    ''' result table would give "0", while a NULL maximum gives "1".
    ''' </summary>
    Friend Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Conexion As String) As String
        Dim Dt As DataTable
        Dim Maximo As Long
        Dt = f_dtDataTable("SELECT MAX(CAST(" + Campo + " AS NUMERIC)) AS Maximo FROM " & Tabla, Conexion)
        If Dt.Rows.Count > 0 Then
            With Dt.Rows(0)
                If IsDBNull(.Item("maximo")) Then
                    Maximo = 1
                Else
                    ' The sum is formed as a Long and widened to String on return, so a maximum of
                    ' 41 gives "42".
                    Maximo = CLng(.Item("Maximo")) + 1
                End If
            End With

        End If

        ' Only the local table is released here; the adapter already closed its own connection
        ' after Fill.
        Dt.Dispose()

        Return Maximo
    End Function

    ''' <summary>
    ''' Builds the same query with an optional WHERE clause. IIf evaluates both of its branches,
    ''' which does no harm here because both are plain strings.
    ''' </summary>
    Friend Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Condicion As String, ByVal Conexion As String) As String
        Dim Dt As DataTable
        Dim Maximo As Long
        Dim SQL As String

        ' Example: Tabla "Factura", Campo "Numero" and an empty Condicion give "SELECT
        ' MAX(CAST(Numero AS NUMERIC)) AS maximo FROM Factura ", with a trailing space and no
        ' WHERE.
        SQL = "SELECT MAX(CAST(" + Campo + " AS NUMERIC)) AS maximo " & _
            "FROM " + Tabla + " " & _
            CStr(IIf(Condicion <> "", "WHERE " + Condicion, ""))

        Dt = f_dtDataTable(SQL, Conexion)
        If Dt.Rows.Count > 0 Then
            With Dt.Rows(0)
                If IsDBNull(.Item("maximo")) Then
                    Maximo = 1
                Else
                    Maximo = CLng(.Item("Maximo")) + 1
                End If
            End With

        End If

        Dt.Dispose()

        Return Maximo
    End Function

    ''' <summary>
    ''' Runs SQL on a connection built from the connection string. Fill opens that connection and
    ''' closes it again, so each call is independent and outside any transaction. The returned table
    ''' holds every row the query produced, with columns named as the SELECT names them.
    ''' </summary>
    Public Function f_dtDataTable(ByVal SQL As String, ByVal Conexion As String) As DataTable
        Dim MiDataTable As New DataTable

        Dim dataAdapter As New SqlClient.SqlDataAdapter(SQL, Conexion)
        dataAdapter.Fill(MiDataTable)

        f_dtDataTable = MiDataTable

    End Function

    ''' <summary>
    ''' Fills a new DataSet with one table named Tabla. Fill opens Conexion only if it is closed and
    ''' then closes it again, and leaves an already open connection open. When Transaccion is given
    ''' the command is enlisted in it, which SqlClient requires whenever the connection has a
    ''' pending transaction.
    ''' </summary>
    Friend Function f_dsDataSet(ByVal Query As String, ByVal Tabla As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByVal Transaccion As SqlTransaction = Nothing) As DataSet
        Dim daDataAdapter As New SqlClient.SqlDataAdapter()
        Dim dsDataSet As New DataSet

        dsDataSet = New DataSet()

        If Transaccion Is Nothing Then
            daDataAdapter.SelectCommand = New SqlClient.SqlCommand(Query, Conexion)
        Else
            daDataAdapter.SelectCommand = New SqlClient.SqlCommand(Query, Conexion, Transaccion)
        End If

        daDataAdapter.Fill(dsDataSet, Tabla)

        f_dsDataSet = dsDataSet

    End Function

    ''' <summary>
    ''' Rolls back Transaccion and discards any error that raises, such as a Nothing transaction or
    ''' one already committed or rolled back. It can therefore be called from error handlers without
    ''' raising a second error.
    ''' </summary>
    Friend Sub DeshacerTransaccion(ByVal Transaccion As SqlClient.SqlTransaction)
        On Error Resume Next
        Transaccion.Rollback()
    End Sub

    ''' <summary>
    ''' Executes a statement on an already open connection and returns the count ExecuteNonQuery
    ''' reports: rows affected for INSERT, UPDATE and DELETE, and -1 for other statement types.
    ''' </summary>
    Friend Function f_intSQL(ByVal SQL As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As Integer

        Dim objObject As New SqlClient.SqlCommand(SQL, Conexion)
        Dim iCantidadFilas As Integer

        With objObject
            ' The transaction is attached only when one is given; SqlClient rejects a command
            ' without a transaction if Conexion has a pending one.
            If Transaccion IsNot Nothing Then
                .Transaction = Transaccion
            End If

            iCantidadFilas = .ExecuteNonQuery()
        End With

        Return iCantidadFilas

    End Function

    ''' <summary>
    ''' Fills ComboBox from a SELECT of CampoMostrar followed by the comma-separated CampoItemData
    ''' columns, adding WHERE and ORDER BY only when Condicion or OrdenarPor is not empty. Any error
    ''' in the query or in the filling jumps to ErrFunc, which hands it to f_blnError, so callers
    ''' see no exception.
    ''' </summary>
    Friend Sub LlenarObjeto(ByVal Tabla As String,
                            ByVal CampoMostrar As String,
                            ByVal CampoItemData As String,
                            ByVal Condicion As String,
                            ByVal OrdenarPor As String,
                            ByRef ComboBox As ComboBox,
                            ByVal Conexion As String,
                            Optional ByVal SelectedIndex As Int32 = -1)

        On Error GoTo ErrFunc

        Dim Dt As DataTable
        Dim i As Integer
        ' Only the number of pieces is used: it picks which ItemData constructor runs below.
        Dim strCampoMostrar() As String = CampoItemData.Split(",")

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Example: Tabla "Pais", CampoMostrar "Nombre", CampoItemData "Id", an empty Condicion and
        ' OrdenarPor "Nombre" give "SELECT Nombre, Id FROM Pais  ORDER BY Nombre". An empty
        ' CampoItemData leaves "SELECT Nombre FROM Pais ...".
        Dt = f_dtDataTable("SELECT " + CampoMostrar +
                            CStr(IIf(CampoItemData <> "", ", " + CampoItemData + " ", " ")) +
                           "FROM " + Tabla + " " +
                           CStr(IIf(Condicion <> "", "WHERE ", "")) + Condicion + " " +
                           CStr(IIf(OrdenarPor <> "", "ORDER BY ", "")) + OrdenarPor,
                        Conexion)

        ComboBox.Items.Clear()

        With Dt
            For i = 0 To .Rows.Count - 1
                With .Rows(i)
                    If CampoItemData <> "" Then
                        If strCampoMostrar.Length = 1 Then
                            ' Columns are read by position, with Item(0) the first column
                            ' CampoMostrar produces. One item-data field pairs columns 0 and 1,
                            ' two fields take columns 0 to 2, and with three or more fields the
                            ' row is not added at all.
                            ComboBox.Items.Add(New ItemData(.Item(0), .Item(1)))
                        ElseIf strCampoMostrar.Length = 2 Then
                            ComboBox.Items.Add(New ItemData(.Item(0), .Item(1), .Item(2)))
                        End If
                    Else
                        ' Without item data the bare first-column value is added, so the list
                        ' holds raw values rather than ItemData objects.
                        ComboBox.Items.Add(.Item(0))
                    End If

                End With
            Next
        End With
        Dt.Dispose()

        ' Trapping to ErrFunc ends here. Resume Next then makes an out-of-range SelectedIndex,
        ' such as 0 on an empty list, be ignored rather than reported through f_blnError.
        On Error GoTo 0

        On Error Resume Next
        ComboBox.SelectedIndex = SelectedIndex

        ' Exit Sub keeps the normal path from running on into the error handler below.
        Exit Sub
ErrFunc:
        Dim AuxError As String = ""
        f_blnError(AuxError)
    End Sub

    ''' <summary>
    ''' Same query and item rules as the ComboBox overload. This overload takes no SelectedIndex, so
    ''' the selection is always cleared afterwards.
    ''' </summary>
    Friend Sub LlenarObjeto(ByVal Tabla As String,
                            ByVal CampoMostrar As String,
                            ByVal CampoItemData As String,
                            ByVal Condicion As String,
                            ByVal OrdenarPor As String,
                            ByRef ListBox As ListBox,
                            ByVal Conexion As String)


        On Error GoTo ErrFunc

        Dim Dt As DataTable
        Dim i As Integer
        Dim strCampoMostrar() As String = CampoItemData.Split(",")

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dt = f_dtDataTable("SELECT " + CampoMostrar +
                            CStr(IIf(CampoItemData <> "", ", " + CampoItemData + " ", " ")) +
                           "FROM " + Tabla + " " +
                           CStr(IIf(Condicion <> "", "WHERE ", "")) + Condicion + " " +
                           CStr(IIf(OrdenarPor <> "", "ORDER BY ", "")) + OrdenarPor,
                        Conexion)

        ListBox.Items.Clear()

        With Dt
            For i = 0 To .Rows.Count - 1
                With .Rows(i)
                    If CampoItemData <> "" Then

                        If strCampoMostrar.Length = 1 Then
                            ListBox.Items.Add(New ItemData(.Item(0), .Item(1)))
                        ElseIf strCampoMostrar.Length = 2 Then
                            ListBox.Items.Add(New ItemData(.Item(0), .Item(1), .Item(2)))
                        End If
                    Else
                        ListBox.Items.Add(.Item(0))
                    End If
                End With
            Next
        End With
        Dt.Dispose()

        On Error GoTo 0

        On Error Resume Next
        ListBox.SelectedIndex = -1

        Exit Sub
ErrFunc:
        Dim AuxError As String = ""
        f_blnError(AuxError)
    End Sub

    ''' <summary>
    ''' Same flow for a SySCheckedListBox: it fills its Items collection and then applies
    ''' SelectedIndex under Resume Next.
    ''' </summary>
    Friend Sub LlenarObjeto(ByVal Tabla As String,
                            ByVal CampoMostrar As String,
                            ByVal CampoItemData As String,
                            ByVal Condicion As String,
                            ByVal OrdenarPor As String,
                            ByRef CheckedListBox As SySCheckedListBox,
                            ByVal Conexion As String,
                            Optional ByVal SelectedIndex As Int32 = -1)


        On Error GoTo ErrFunc

        Dim Dt As DataTable
        Dim i As Integer
        Dim strCampoMostrar() As String = CampoItemData.Split(",")

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dt = f_dtDataTable("SELECT " + CampoMostrar + _
                            CStr(IIf(CampoItemData <> "", ", " + CampoItemData + " ", " ")) + _
                           "FROM " + Tabla + " " + _
                           CStr(IIf(Condicion <> "", "WHERE ", "")) + Condicion + " " + _
                           CStr(IIf(OrdenarPor <> "", "ORDER BY ", "")) + OrdenarPor, _
                        Conexion)

        CheckedListBox.Items.Clear()

        With Dt
            For i = 0 To .Rows.Count - 1
                With .Rows(i)
                    If CampoItemData <> "" Then

                        If strCampoMostrar.Length = 1 Then
                            CheckedListBox.Items.Add(New ItemData(.Item(0), .Item(1)))
                        ElseIf strCampoMostrar.Length = 2 Then
                            CheckedListBox.Items.Add(New ItemData(.Item(0), .Item(1), .Item(2)))
                        End If

                    Else
                        CheckedListBox.Items.Add(.Item(0))
                    End If
                End With
            Next
        End With
        Dt.Dispose()

        On Error GoTo 0

        On Error Resume Next
        CheckedListBox.SelectedIndex = SelectedIndex

        Exit Sub
ErrFunc:
        Dim AuxError As String = ""
        f_blnError(AuxError)
    End Sub

    ''' <summary>
    ''' Same flow for a standard CheckedListBox. Items.Add with a single argument adds every entry
    ''' unchecked.
    ''' </summary>
    Friend Sub LlenarObjeto(ByVal Tabla As String,
                            ByVal CampoMostrar As String,
                            ByVal CampoItemData As String,
                            ByVal Condicion As String,
                            ByVal OrdenarPor As String,
                            ByRef CheckedListBox As CheckedListBox,
                            ByVal Conexion As String,
                            Optional ByVal SelectedIndex As Int32 = -1)


        On Error GoTo ErrFunc

        Dim Dt As DataTable
        Dim i As Integer
        Dim strCampoMostrar() As String = CampoItemData.Split(",")

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dt = f_dtDataTable("SELECT " + CampoMostrar + _
                            CStr(IIf(CampoItemData <> "", ", " + CampoItemData + " ", " ")) + _
                           "FROM " + Tabla + " " + _
                           CStr(IIf(Condicion <> "", "WHERE ", "")) + Condicion + " " + _
                           CStr(IIf(OrdenarPor <> "", "ORDER BY ", "")) + _
                           OrdenarPor, _
                        Conexion)

        CheckedListBox.Items.Clear()

        With Dt
            For i = 0 To .Rows.Count - 1
                With .Rows(i)
                    If CampoItemData <> "" Then
                        If strCampoMostrar.Length = 1 Then
                            CheckedListBox.Items.Add(New ItemData(.Item(0), .Item(1)))
                        ElseIf strCampoMostrar.Length = 2 Then
                            CheckedListBox.Items.Add(New ItemData(.Item(0), .Item(1), .Item(2)))
                        End If
                    Else
                        CheckedListBox.Items.Add(.Item(0))
                    End If

                End With
            Next
        End With
        Dt.Dispose()

        On Error GoTo 0
        On Error Resume Next
        CheckedListBox.SelectedIndex = SelectedIndex

        Exit Sub
ErrFunc:
        Dim AuxError As String = ""
        f_blnError(AuxError)
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row of SELECT CampoDevolver FROM Tabla as text, or ""
    ''' when no rows come back or the value is NULL. The query has no WHERE or ORDER BY, so which
    ''' row comes first is up to the server.
    ''' </summary>
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByVal Conexion As String) As String

        Dim Dt As DataTable
        Dim Resultado As String = ""
        Dt = f_dtDataTable("SELECT " + CampoDevolver + " FROM " + Tabla, Conexion)

        If Dt.Rows.Count > 0 Then
            ' Assigning the raw value to a String converts it implicitly, so numbers and dates
            ' come back in their string form.
            If Not IsDBNull(Dt.Rows(0).Item(0)) Then Resultado = Dt.Rows(0).Item(0)
        End If

        Dt.Dispose()

        Return Resultado

    End Function

    ''' <summary>
    ''' WHERE is always appended, so Condicion has to be a non-empty predicate; an empty one leaves
    ''' a bare WHERE that the server rejects.
    ''' </summary>
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, ByVal Conexion As String) As String

        Dim Dt As DataTable
        Dim Resultado As String = ""
        Dt = f_dtDataTable("SELECT " + CampoDevolver + " FROM " + Tabla + " WHERE " + Condicion, Conexion)

        If Dt.Rows.Count > 0 Then
            If Not IsDBNull(Dt.Rows(0).Item(0)) Then Resultado = Dt.Rows(0).Item(0)
        End If

        Dt.Dispose()

        Return Resultado

    End Function

    ''' <summary>
    ''' Transaction-capable form that runs on the caller's connection through f_dsDataSet and reads
    ''' the single filled table as Tables(0).
    ''' </summary>
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, _
                               ByVal Conexion As SqlClient.SqlConnection, _
                               Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As String

        Dim dsDataSet As DataSet
        Dim Resultado As String = ""

        If Transaccion Is Nothing Then
            'No se va a realizar dentro de la transacción
            dsDataSet = f_dsDataSet("SELECT " + CampoDevolver + " FROM " + Tabla, "tabla", Conexion)
        Else
            'Se va a realizar dentro de la transacción
            dsDataSet = f_dsDataSet("SELECT " + CampoDevolver + " FROM " + Tabla, "tabla", Conexion, Transaccion)
        End If

        With dsDataSet.Tables(0)
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0).Item(0)) Then
                    Resultado = .Rows(0).Item(0)
                End If
            End If
        End With

        dsDataSet.Dispose()

        Return Resultado

    End Function

    ''' <summary>
    ''' Same as the overload above, with a WHERE Condicion that is always applied; the query runs
    ''' inside Transaccion when one is given.
    ''' </summary>
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, _
                               ByVal Conexion As SqlClient.SqlConnection, _
                               Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As String

        Dim dsDataSet As DataSet
        Dim Resultado As String = ""

        If Transaccion Is Nothing Then
            'No se va a realizar dentro de la transacción
            dsDataSet = f_dsDataSet("SELECT " + CampoDevolver + " FROM " + Tabla + " WHERE " + Condicion, "tabla", Conexion)
        Else
            'Se va a realizar dentro de la transacción
            dsDataSet = f_dsDataSet("SELECT " + CampoDevolver + " FROM " + Tabla + " WHERE " + Condicion, "tabla", Conexion, Transaccion)
        End If

        With dsDataSet.Tables(0)
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0).Item(0)) Then
                    Resultado = .Rows(0).Item(0)
                End If
            End If
        End With

        Return Resultado

    End Function

    ''' <summary>
    ''' Reports whether any row of Tabla matches Condicion. The answer depends only on the row
    ''' count, so Campo only limits the columns fetched, and a blank Campo selects *. Example: Tabla
    ''' "Cliente ", Campo "" and Condicion "Id = 5" become "SELECT * FROM Cliente WHERE Id = 5".
    ''' </summary>
    Friend Function f_blnEncontrado(ByVal Tabla As String, ByVal Condicion As String, ByVal Campo As String, ByRef Conexion As String) As Boolean

        Dim Dt As DataTable
        Dim Resultado As Boolean

        Dim Query As String = "SELECT " & IIf(Trim(Campo) <> "", Trim(Campo), "*") & " " & _
                              "FROM " & Trim(Tabla) & " " & _
                              "WHERE " & Condicion

        ' The whole result set is loaded in order to count it, so a broad Condicion transfers
        ' every matching row.
        Dt = f_dtDataTable(Query, Conexion)
        Resultado = (Dt.Rows.Count > 0)

        Dt.Dispose()

        ' No On Error handler is active in this function, so a failing query propagates to the
        ' caller; this check shows a message only when Err already holds an error number on
        ' reaching it.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
        End If

        Return Resultado

    End Function

    ''' <summary>
    ''' Same test on the caller's connection; inside Transacccion it also sees rows written earlier
    ''' in that transaction.
    ''' </summary>
    Friend Function f_blnEncontrado(ByVal Tabla As String, ByVal Condicion As String, ByVal Campo As String, ByVal Conexion As SqlClient.SqlConnection, _
                                    Optional ByRef Transacccion As SqlClient.SqlTransaction = Nothing) As Boolean

        Dim dsDataSet As DataSet
        Dim Resultado As Boolean

        If Transacccion Is Nothing Then
            'No se va a realizar dentro de la transacción
            dsDataSet = f_dsDataSet("SELECT " & IIf(Trim(Campo) <> "", Trim(Campo), "*") & " " & _
                                    "FROM " & Trim(Tabla) & " " & _
                                    "WHERE " & Condicion, "tabla", Conexion)
        Else
            'Se va a realizar dentro de la transacción
            dsDataSet = f_dsDataSet("SELECT " & IIf(Trim(Campo) <> "", Trim(Campo), "*") & " " & _
                                    "FROM " & Trim(Tabla) & " " & _
                                    "WHERE " & Condicion, "tabla", Conexion, Transacccion)
        End If

        Resultado = (dsDataSet.Tables(0).Rows.Count > 0)

        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)

        Return Resultado

    End Function

    Friend Function f_Permiso(ByVal Accion As String, ByVal AccesoA As Integer, ByVal Conexion As String, ByVal ParamArray Objeto() As Object) As clsPermiso

        '************************************************************************************************************************************************
        'Descripción: Esta función retorna toda la informacíon de un usuario sobre un proceso en el sistema.
        '
        'Parámetros:
        '       Accion ->       Qué acción se esta seleccionando ("Seleccionar", "Actualizar", "Insertar", "Eliminar")
        '       AccesoA ->      Código del proceso(opción)
        '       Conexion ->     Conexión seleccionada a la base de datos
        '       Objeto ->       Elemento que se desea editar o que es necesario verificar los permisos

        '       Si el usuario no cuenta con permisos, la propiedad Datasource de dicho objeto se establece a NULL, de esta forma, no hay acceso a la fuente de datos

        '       NOTA: Actualmente, este parámetro (Objeto) solo es utilizado para los DataGridView.

        '                       EJM: 
        '                             'Verifica la seguridad del dgv_Datos de linea de comando.
        '                             f_Permiso("Seleccionar", 3, "seguridad.mdb", Controls, dgv_Datos)

        'Retorno:
        '       Permiso ->      Permiso que tiene el usuario sobre el acceso a un proceso

        '************************************************************************************************************************************************

        Dim dtDataTable As DataTable
        Dim objPermiso As New clsPermiso
        Dim i As Int16

        On Error GoTo ErrFunc

        ' The user name travels as a parameter, while the Integer AccesoA is appended to the text.
        ' The first matching row decides all four flags.
        Dim daPermiso As New SqlClient.SqlDataAdapter("SELECT Per_Select, Per_Insert, Per_Update, Per_Delete FROM VIEW_SEG_USUARIO WHERE Nom_Usuario=@Nom_Usuario AND Ide_Opcion =" & AccesoA, Conexion)
        ' If turns a Nothing user name into "", so the parameter always has a value and simply
        ' matches no row.
        daPermiso.SelectCommand.Parameters.AddWithValue("@Nom_Usuario", If(Variables.g_strNombreUsuario, ""))
        dtDataTable = New DataTable
        daPermiso.Fill(dtDataTable)

        With objPermiso
            .Accion = Accion
        End With

        'Si es el usuario SYS, se obvian las restricciones de permisos
        If UCase(Variables.g_strNombreUsuario) = UCase("sys") Then

            ' A user named sys, in any letter case, gets all four permissions and returns here,
            ' before the grid clearing and the messages below.
            With objPermiso
                .PermisoSelect = True
                .PermisoInsert = True
                .PermisoUpdate = True
                .PermisoDelete = True
            End With

            Return objPermiso

        End If

        'El usuario existe en la tabla de permisos (seg_permiso_x_proceso)
        If dtDataTable.Rows.Count > 0 Then

            With dtDataTable.Rows(0)

                ' Only the exact text "S" grants a permission, and any other value gives False.
                ' With no row for the user, the flags keep whatever values a new clsPermiso starts
                ' with.
                objPermiso.PermisoSelect = IIf(.Item("Per_Select") = "S", True, False)
                objPermiso.PermisoInsert = IIf(.Item("Per_Insert") = "S", True, False)
                objPermiso.PermisoUpdate = IIf(.Item("Per_Update") = "S", True, False)
                objPermiso.PermisoDelete = IIf(.Item("Per_Delete") = "S", True, False)

            End With

        End If

        'Si el usuario no tiene permiso para seleccionar y en la llamada a la función se mandó un objeto para controlar el acceso a la información, se setea la fuente de datos a NULL.
        If Not objPermiso.PermisoSelect Then

            ' With no extra arguments Objeto is an empty array and UBound returns -1, so nothing
            ' is touched.
            If UBound(Objeto) >= 0 Then

                For i = 0 To UBound(Objeto)

                    ' TypeName gives the runtime class name, so only objects whose class is
                    ' exactly DataGridView match; their DataSource is cleared through late
                    ' binding.
                    If TypeName(Objeto(i)) = "DataGridView" Then Objeto(i).datasource = Nothing

                Next

            End If

        End If

        ' Accion is compared in lower case, so "Insertar" and "INSERTAR" both match. Any other
        ' text shows no message but still returns the permission object.
        Select Case LCase(Accion)

            Case "seleccionar"

                'Muestra un mensaje de que el usuario quedó sin permisos sobre esta opción
                If Not objPermiso.PermisoSelect Then MsgBox("Su permiso para seleccionar información de este proceso fue revocado. Comuníquese con el administrador para activar la opción.", MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)

            Case "insertar"

                'Muestra un mensaje de que el usuario quedó sin permisos sobre esta opción
                If Not objPermiso.PermisoInsert Then MsgBox("El permiso para insertar información de este proceso fue revocado. Comuníquese con el administrador para activar la opción.", MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)

            Case "eliminar"

                'Muestra un mensaje de que el usuario quedó sin permisos sobre esta opción
                If Not objPermiso.PermisoDelete Then MsgBox("El permiso para eliminar información de este proceso para el usuario fue revocado. Comuníquese con el administrador para activar la opción.", MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)

            Case "actualizar"

                'Muestra un mensaje de que el usuario quedó sin permisos sobre esta opción
                If Not objPermiso.PermisoUpdate Then MsgBox("El permiso para actualizar información de este proceso para el usuario fue revocado. Comuníquese con el administrador para activar la opción.", MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)

        End Select


        Return objPermiso

' An error anywhere above lands here, calls f_blnError and falls off the end, so the function then
' returns Nothing instead of a clsPermiso.
ErrFunc:
        Dim AuxError As String = ""
        f_blnError(AuxError)

    End Function

    ''' <summary>
    ''' Returns the server's current date and time from getdate(), so the value does not depend on
    ''' the client clock; the query always yields exactly one row.
    ''' </summary>
    Public Function f_dtmFechaServidor(ByVal Conexion As String) As Date

        Dim dtDatatable As DataTable
        Dim dtmFecha As Date

        dtDatatable = f_dtDataTable("SELECT getdate() AS fecha ", Conexion)

        dtmFecha = dtDatatable.Rows(0).Item("fecha")

        dtDatatable.Dispose()

        Return dtmFecha

    End Function

    ''' <summary>
    ''' Sets the six standard toolbar buttons from the user's permissions and the grid's row count,
    ''' then copies each button's state onto the matching menu entry. Resume Next skips any line
    ''' that fails, for example when a named item is missing or dgv is Nothing.
    ''' </summary>
    Friend Function f_ActBarraGeneral(ByRef PermisoUsuario As clsPermiso, ByRef ts As ToolStrip, ByRef tsm As ToolStripMenuItem, ByRef dgv As DataGridView) As clsPermiso

        '/Función poco optimizada, sólo resulta útil para Nomina

        On Error Resume Next

        With ts
            ' Every button is disabled first, so a line skipped by Resume Next leaves its button
            ' off instead of in an earlier enabled state.
            .Items("tsbNuevo").Enabled = False
            .Items("tsbModificar").Enabled = False
            .Items("tsbEliminar").Enabled = False
            .Items("tsbBuscar").Enabled = False
            .Items("tsbImprimir").Enabled = False
            .Items("tsbRefrescar").Enabled = False

            .Items("tsbNuevo").Enabled = PermisoUsuario.PermisoInsert
            ' Modify, delete and print also need at least one grid row; new, search and refresh
            ' depend only on the permission.
            .Items("tsbModificar").Enabled = PermisoUsuario.PermisoUpdate And dgv.RowCount <> 0
            .Items("tsbEliminar").Enabled = PermisoUsuario.PermisoDelete And dgv.RowCount <> 0
            .Items("tsbBuscar").Enabled = PermisoUsuario.PermisoSelect
            .Items("tsbImprimir").Enabled = PermisoUsuario.PermisoSelect And dgv.RowCount <> 0
            .Items("tsbRefrescar").Enabled = PermisoUsuario.PermisoSelect
        End With

        With tsm
            ' The menu entries copy the buttons' final state, so this block has to run after the
            ' toolbar block.
            .DropDownItems("tsmNuevo").Enabled = ts.Items("tsbNuevo").Enabled
            .DropDownItems("tsmModificar").Enabled = ts.Items("tsbModificar").Enabled
            .DropDownItems("tsmEliminar").Enabled = ts.Items("tsbEliminar").Enabled
            .DropDownItems("tsmBuscar").Enabled = ts.Items("tsbBuscar").Enabled
            .DropDownItems("tsmImprimir").Enabled = ts.Items("tsbImprimir").Enabled
            .DropDownItems("tsmRefrescar").Enabled = ts.Items("tsbRefrescar").Enabled
        End With


        On Error GoTo 0

        ' The permission object is returned unchanged.
        Return PermisoUsuario
    End Function

    ''' <summary>
    ''' Returns True when seg_usuario has a row for the current user with adm_usuario 'S'. Otherwise
    ''' it shows a message if blnMostrarMensaje is set and ends without a Return, so the function
    ''' yields False.
    ''' </summary>
    Public Function f_blnAdministrador(ByVal Conexion As String, ByVal blnMostrarMensaje As Boolean) As Boolean
        Dim dtAdm As DataTable
        Dim daAdm As New SqlClient.SqlDataAdapter("SELECT * FROM seg_usuario WHERE nom_usuario = @nom_usuario AND adm_usuario = 'S'", Conexion)

        daAdm.SelectCommand.Parameters.AddWithValue("@nom_usuario", If(Variables.g_strNombreUsuario, ""))
        dtAdm = New DataTable
        daAdm.Fill(dtAdm)

        With dtAdm
            If .Rows.Count = 0 Then
                If blnMostrarMensaje Then MsgBox("El usuario no es un administrador, por tanto, no puede realizar ninguna tarea en esta opción", MsgBoxStyle.Information, Variables.g_strApp)
                dtAdm.Dispose()
            Else
                dtAdm.Dispose()
                Return True
            End If
        End With
    End Function

End Module
