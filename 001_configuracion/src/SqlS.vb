' Database helpers shared by the WinForms screens, each written once for SQL Server and again for
' Firebird. Overloads that take a connection string go through f_dtDataTable, which chooses the
' provider from the global g_strTipoServidor, so that global must hold "SQL SERVER" or
' "FIREBIRDSQL" before they run. Overloads that take a SqlConnection or FbConnection go through
' f_dsDataSet and can join a caller's transaction. On these rest several kinds of helper:
' first-value lookups, existence checks, next-key generation by MAX + 1, list and auto-complete
' filling, permission checks that also drive toolbar and menu state, binary column writes and
' connection opening. Every statement is built by joining table, column and condition text
' supplied by the caller.
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports SySObjects
Imports System.Reflection

Imports FirebirdSql.Data.FirebirdClient

Module SqlS

    'SELECT VALOR DE UN CAMPO DE UN SELECT SQL
    Friend Function f_strCampo(ByRef Tabla As String, _
    ByRef CampoDevolver As String, ByVal Conexion As String) As String

        ' Returns the first column of the first row of SELECT CampoDevolver FROM Tabla as text, or
        ' "" when the query yields no rows or that value is NULL. With no WHERE clause, the row
        ' read is whichever the server returns first. Example: Tabla "empresa" and CampoDevolver
        ' "nom_empresa" run SELECT nom_empresa FROM empresa.
        Dim SQL, strCampo As String
        Dim dt As DataTable

        strCampo = ""

        SQL = "SELECT " & CampoDevolver & " FROM " & Tabla
        dt = f_dtDataTable(SQL, Conexion)
        With dt
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0)(0)) Then
                    ' Only column 0 is read, so any extra columns listed in CampoDevolver are
                    ' fetched and then ignored.
                    strCampo = CStr(.Rows(0)(0))
                End If
            End If
            .Dispose()
        End With
        f_strCampo = strCampo

    End Function

    'SELECT VALOR DE UN CAMPO DE UN SELECT SQL
    Friend Function f_strCampo(ByRef Tabla As String, _
    ByRef CampoDevolver As String, _
    ByRef Condicion As String, _
    ByVal Conexion As String) As String

        ' Same lookup as the overload above, but Condicion is placed after WHERE exactly as given.
        ' Condicion must therefore be a non-empty SQL condition, because WHERE is always written.
        Dim SQL, strCampo As String
        Dim dt As DataTable

        strCampo = ""

        SQL = "SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion
        dt = f_dtDataTable(SQL, Conexion)
        With dt
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0)(0)) Then
                    strCampo = CStr(.Rows(0)(0))
                End If
            End If
            .Dispose()
        End With
        f_strCampo = strCampo

    End Function

    ''' <summary>
    ''' Object-returning twin of f_strCampo. The first column of the first row comes back with its
    ''' provider type (number, date, byte array) instead of being converted to text. Nothing stands
    ''' for both "no rows" and "NULL value", so callers cannot tell those two apart.
    ''' </summary>
    Friend Function f_objCampo(ByRef Tabla As String, _
    ByRef CampoDevolver As String, ByVal Conexion As String) As Object

        Dim SQL As String
        Dim dt As DataTable
        Dim objCampo As Object = Nothing

        SQL = "SELECT " & CampoDevolver & " FROM " & Tabla
        dt = f_dtDataTable(SQL, Conexion)
        With dt
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0)(0)) Then
                    objCampo = CType(.Rows(0)(0), Object)
                End If
            End If
            .Dispose()
        End With
        f_objCampo = objCampo

    End Function

    ''' <summary>
    ''' Adds WHERE Condicion to the object lookup and keeps the same rule of returning Nothing for
    ''' no row or a NULL value.
    ''' </summary>
    Friend Function f_objCampo(ByRef Tabla As String, _
    ByRef CampoDevolver As String, _
    ByRef Condicion As String, _
    ByVal Conexion As String) As Object

        Dim SQL As String
        Dim dt As DataTable
        Dim objCampo As Object = Nothing

        SQL = "SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion
        dt = f_dtDataTable(SQL, Conexion)
        With dt
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0)(0)) Then
                    objCampo = CType(.Rows(0)(0), Object)
                End If
            End If
            .Dispose()
        End With
        f_objCampo = objCampo

    End Function

    ''' <summary>
    ''' Central reader for every connection-string overload. It builds a new adapter for the
    ''' provider named in g_strTipoServidor, and Fill opens and closes a connection made from the
    ''' string. If g_strTipoServidor matches neither literal, no query runs and an empty DataTable
    ''' with no columns is returned, which the lookups below see as zero rows. Errors from Fill are
    ''' not caught here and reach the caller.
    ''' </summary>
    Public Function f_dtDataTable(ByVal SQL As String, ByVal Conexion As String) As DataTable

        Dim dt As New DataTable
        If g_strTipoServidor = "SQL SERVER" Then
            Dim da As New SqlClient.SqlDataAdapter(SQL, Conexion)
            da.Fill(dt)
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            Dim da As New FbDataAdapter(SQL, Conexion)
            da.Fill(dt)
        End If

        Return dt
    End Function

    'RETORNE EL MAYOR + 1 PARA LLAVES TECNICAS
    Friend Function f_strMaximoMas1(ByVal Tabla As String, _
    ByVal Campo As String, ByVal Conexion As String) As String

        ' Computes the next technical key as the numeric maximum of Campo plus one, returned as
        ' text. CAST AS NUMERIC makes a text column compare by value, so keys "9" and "10" give
        ' "11" rather than the text maximum "9" plus one. An empty table makes MAX return NULL,
        ' and the result is "1". If f_dtDataTable returned no rows at all, maximo keeps its Long
        ' default and "0" comes back.
        Dim maximo As Long
        Dim SQL As String
        Dim dt As DataTable

        SQL = "SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla
        dt = f_dtDataTable(SQL, Conexion)
        With dt
            If .Rows.Count > 0 Then
                With .Rows(0)
                    ' DataTable column lookup by name ignores letter case when only one column
                    ' matches, so "maximo" and "Maximo" both find the alias.
                    If IsDBNull(.Item("maximo")) Then
                        maximo = 1
                    Else
                        ' The NUMERIC value arrives as Decimal; adding 1 and applying CLng turn,
                        ' for example, 41 into 42. A maximum beyond the Long range raises an
                        ' overflow that this function does not handle.
                        maximo = CLng(.Item("Maximo") + 1)
                    End If
                End With
            End If
            .Dispose()
        End With

        f_strMaximoMas1 = CStr(maximo)

    End Function

    'RETORNE EL MAYOR + 1 PARA LLAVES TECNICAS CON CONDICION
    Friend Function f_strMaximoMas1(ByVal Tabla As String, _
    ByVal Campo As String, _
    ByVal Condicion As String, ByVal Conexion As String) As String

        ' The WHERE clause is added only when Condicion is non-empty, so "" gives the maximum over
        ' the whole table. Example: Condicion "ide_empresa = 3" with Campo values 1, 4 and 7 for
        ' that company returns "8".
        Dim maximo As Long
        Dim SQL As String
        Dim dt As DataTable

        SQL = "SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS maximo FROM " & Tabla & " " & _
        CStr(IIf(Condicion <> "", "WHERE " & Condicion, ""))
        dt = f_dtDataTable(SQL, Conexion)
        With dt
            If .Rows.Count > 0 Then
                With .Rows(0)
                    If IsDBNull(.Item("maximo")) Then
                        maximo = 1
                    Else
                        maximo = CLng(.Item("Maximo") + 1)
                    End If
                End With
            End If
            .Dispose()
        End With

        f_strMaximoMas1 = CStr(maximo)

    End Function

    ''' <summary>
    ''' Fills a ComboBox from SELECT CampoMostrar[, CampoItemData] FROM Tabla [WHERE Condicion]
    ''' [ORDER BY OrdenarPor], where each optional clause appears only when its argument is
    ''' non-empty. Example: ("pais", "nom_pais", "ide_pais", "", "nom_pais") runs SELECT nom_pais,
    ''' ide_pais FROM pais ORDER BY nom_pais, with some extra spaces. Existing items are cleared
    ''' first, and SelectedIndex (default -1, meaning no selection) is applied last.
    ''' </summary>
    Friend Sub LlenarObjeto(ByVal Tabla As String, _
    ByVal CampoMostrar As String, _
    ByVal CampoItemData As String, _
    ByVal Condicion As String, _
    ByVal OrdenarPor As String, _
    ByRef ComboBox As ComboBox, ByVal Conexion As String, _
    Optional ByVal SelectedIndex As Integer = -1)

        Dim dt As DataTable
        Dim intFila As Integer
        ' CampoItemData is split on commas only to count its columns; the text itself goes into
        ' the SELECT unchanged. An empty string still splits into one element, which is why the
        ' CampoItemData <> "" test below, and not the count, selects the plain-item path.
        Dim Campos As String() = CampoItemData.Split(",")
        Dim row As DataRow
        ' Any error from here until the On Error Resume Next below jumps to ErrorRutina, whether
        ' from a failed query or from CStr on a NULL column. Items added before the failure stay
        ' in the list.
        On Error GoTo ErrorRutina

        Cursor.Current = Cursors.WaitCursor

        dt = f_dtDataTable("SELECT " & CampoMostrar & _
        IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
        "FROM " & Tabla & " " & _
        IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
        IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, _
        Conexion)
        ComboBox.Items.Clear()

        With dt
            For intFila = 0 To .Rows.Count - 1
                row = .Rows(intFila)
                ' With item data, column 0 is the display text and columns 1 and 2 are the values,
                ' matching the order of the SELECT list. Only one or two item-data columns are
                ' handled; with three or more names, neither branch runs and the row adds no item.
                If CampoItemData <> "" Then
                    If Campos.Length = 1 Then
                        ComboBox.Items.Add(New ItemData(CStr(row(0)), CStr(row(1))))
                    ElseIf Campos.Length = 2 Then
                        ComboBox.Items.Add(New ItemData(CStr(row(0)), CStr(row(1)), CStr(row(2))))
                    End If
                Else
                    ' Without item data, the raw column-0 value is added, so the list shows that
                    ' value's ToString text.
                    ComboBox.Items.Add(row(0))
                End If
                row = Nothing
            Next
            .Dispose()
        End With

        ' From here on, an index past the end (for example 5 when only three items were loaded)
        ' raises ArgumentOutOfRangeException, which is skipped instead of reaching ErrorRutina.
        ' The list then keeps its contents.
        On Error Resume Next
        'Efectuar el último On Error Goto 0 para evitar errores
        'de duplicidad de llaves principales por SelectedIndex_Change
        ComboBox.SelectedIndex = SelectedIndex

        On Error GoTo 0
        Exit Sub

' Reached only through On Error GoTo. pg.f_blnError receives an empty strErrores, and the Sub then
' ends without applying a selection.
ErrorRutina:
        Dim strErrores As String = String.Empty
        pg.f_blnError(strErrores)

    End Sub


    ''' <summary>
    ''' ListBox version of the same fill. It takes no SelectedIndex argument and always leaves the
    ''' list with no selection (-1).
    ''' </summary>
    Friend Sub LlenarObjeto(ByVal Tabla As String, _
    ByVal CampoMostrar As String, _
    ByVal CampoItemData As String, _
    ByVal Condicion As String, _
    ByVal OrdenarPor As String, _
    ByRef ListBox As ListBox, ByVal Conexion As String)

        Dim dt As DataTable
        Dim intFila As Integer
        Dim Campos As String() = CampoItemData.Split(",")
        Dim row As DataRow
        On Error GoTo ErrorRutina

        Cursor.Current = Cursors.WaitCursor

        dt = f_dtDataTable("SELECT " & CampoMostrar & _
        IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
        "FROM " & Tabla & " " & _
        IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
        IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, _
        Conexion)
        ListBox.Items.Clear()
        With dt
            For intFila = 0 To .Rows.Count - 1
                row = .Rows(intFila)
                If CampoItemData <> "" Then
                    If Campos.Length = 1 Then
                        ListBox.Items.Add(New ItemData(CStr(row(0)), CStr(row(1))))
                    ElseIf Campos.Length = 2 Then
                        ListBox.Items.Add(New ItemData(CStr(row(0)), CStr(row(1)), CStr(row(2))))
                    End If
                Else
                    ListBox.Items.Add(row(0))
                End If
                row = Nothing
            Next
            .Dispose()
        End With

        On Error Resume Next
        'Efectuar el último On Error Goto 0 para evitar errores
        'de duplicidad de llaves principales por SelectedIndex_Change
        ListBox.SelectedIndex = -1

        On Error GoTo 0
        Exit Sub

ErrorRutina:
        Dim strErrores As String = String.Empty
        pg.f_blnError(strErrores)

    End Sub

    'CARGAR OBJETO
    Friend Sub LlenarObjeto(ByVal Tabla As String, _
    ByVal CampoMostrar As String, _
    ByVal CampoItemData As String, _
    ByVal Condicion As String, _
    ByVal OrdenarPor As String, _
    ByRef CheckedListBox As SySCheckedListBox, ByVal Conexion As String, _
    Optional ByVal SelectedIndex As Integer = -1)

        ' Same fill for the SySCheckedListBox control type. Query building, item-data rules, error
        ' handling and the optional SelectedIndex match the ComboBox overload.
        Dim dt As DataTable
        Dim intFila As Integer
        Dim Campos As String() = CampoItemData.Split(",")
        Dim row As DataRow
        On Error GoTo ErrorRutina

        Cursor.Current = Cursors.WaitCursor

        dt = f_dtDataTable("SELECT " & CampoMostrar & _
        IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
        "FROM " & Tabla & " " & _
        IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
        IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, _
        Conexion)
        CheckedListBox.Items.Clear()
        With dt
            For intFila = 0 To .Rows.Count - 1
                row = .Rows(intFila)
                If CampoItemData <> "" Then
                    If Campos.Length = 1 Then
                        CheckedListBox.Items.Add(New ItemData(CStr(row(0)), CStr(row(1))))
                    ElseIf Campos.Length = 2 Then
                        CheckedListBox.Items.Add(New ItemData(CStr(row(0)), CStr(row(1)), CStr(row(2))))
                    End If
                Else
                    CheckedListBox.Items.Add(row(0))
                End If
                row = Nothing
            Next
            .Dispose()
        End With

        On Error Resume Next
        'Efectuar el último On Error Goto 0 para evitar errores
        'de duplicidad de llaves principales por SelectedIndex_Change
        CheckedListBox.SelectedIndex = SelectedIndex

        On Error GoTo 0
        Exit Sub

ErrorRutina:
        Dim strErrores As String = String.Empty
        pg.f_blnError(strErrores)

    End Sub


    ''' <summary>
    ''' Overload for the standard WinForms CheckedListBox. Items.Add with a single argument adds
    ''' each entry unchecked, and SelectedIndex only highlights an entry without checking it.
    ''' </summary>
    Friend Sub LlenarObjeto(ByVal Tabla As String, _
    ByVal CampoMostrar As String, _
    ByVal CampoItemData As String, _
    ByVal Condicion As String, _
    ByVal OrdenarPor As String, _
    ByRef CheckedListBox As System.Windows.Forms.CheckedListBox, ByVal Conexion As String, _
    Optional ByVal SelectedIndex As Integer = -1)

        Dim dt As DataTable
        Dim intFila As Integer
        Dim Campos As String() = CampoItemData.Split(",")
        Dim row As DataRow
        On Error GoTo ErrorRutina

        Cursor.Current = Cursors.WaitCursor
        dt = f_dtDataTable("SELECT " & CampoMostrar & _
        IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
        "FROM " & Tabla & " " & _
        IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
        IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, _
        Conexion)
        CheckedListBox.Items.Clear()
        With dt
            For intFila = 0 To .Rows.Count - 1
                row = .Rows(intFila)
                If CampoItemData <> "" Then
                    If Campos.Length = 1 Then
                        CheckedListBox.Items.Add(New ItemData(CStr(row(0)), CStr(row(1))))
                    ElseIf Campos.Length = 2 Then
                        CheckedListBox.Items.Add(New ItemData(CStr(row(0)), CStr(row(1)), CStr(row(2))))
                    End If
                Else
                    CheckedListBox.Items.Add(row(0))
                End If
                row = Nothing
            Next
            .Dispose()
        End With

        On Error Resume Next
        'Efectuar el último On Error Goto 0 para evitar errores
        'de duplicidad de llaves principales por SelectedIndex_Change
        CheckedListBox.SelectedIndex = SelectedIndex

        On Error GoTo 0
        Exit Sub

ErrorRutina:
        Dim strErrores As String = String.Empty
        pg.f_blnError(strErrores)

    End Sub

    ''' <summary>
    ''' Appends each column-0 value of SELECT Campo FROM Tabla [WHERE ...] [ORDER BY ...] to the
    ''' text box's AutoCompleteCustomSource. The collection is not cleared first, so two calls list
    ''' every value twice. No error handler is set, so a NULL value makes CStr throw to the caller.
    ''' </summary>
    Friend Sub AutoCompleteCustomSource(ByVal Tabla As String, _
    ByVal Campo As String, _
    ByVal Condicion As String, _
    ByVal OrdenarPor As String, _
    ByVal SySTextBox As SySTextBox, _
    ByVal Conexion As String)

        Dim dt As DataTable
        Dim intFila As Integer

        dt = f_dtDataTable("SELECT " & Campo & " FROM " & Tabla & " " & _
        IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
        IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)

        For intFila = 0 To dt.Rows.Count - 1
            SySTextBox.AutoCompleteCustomSource.Add(CStr(dt.Rows(intFila)(0)))
        Next
        dtCerrar(dt)

    End Sub

    ''' <summary>
    ''' Reports whether any row of Tabla satisfies Condicion. A blank Campo selects *; naming a
    ''' single column reduces the data each matching row brings back. Every matching row is
    ''' transferred, so the check costs as much as reading all matches. Condicion is required,
    ''' because WHERE is always written.
    ''' </summary>
    Friend Function f_blnEncontrado(ByVal Tabla As String, _
    ByVal Condicion As String, ByVal Campo As String, _
    ByRef Conexion As String) As Boolean

        Dim SQL As String
        Dim dt As DataTable
        SQL = "SELECT " & _
            CStr(IIf(Trim(Campo) <> "", Trim(Campo), "*")) & " " & _
            "FROM " & Trim(Tabla) & " " & _
            "WHERE " & Condicion
        ' A query error sends control to ErrorRutina, after which the function ends with its
        ' default value False.
        On Error GoTo ErrorRutina

        dt = f_dtDataTable(SQL, Conexion)
        f_blnEncontrado = dt.Rows.Count > 0
        dt.Dispose()

        Exit Function

ErrorRutina:
        Dim strErrores As String = String.Empty
        pg.f_blnError(strErrores)

    End Function

    'Return TRUE Si es Administrador=S
    Friend Function f_blnAdministrador(ByVal Conexion As String, _
    ByVal blnMostrarMensaje As Boolean) As Boolean

        ' Returns True when seg_usuario has a row for the global g_strNombreUsuario with
        ' adm_usuario = 'S'. Doubling single quotes keeps the name inside the SQL literal, so ab'c
        ' is sent as 'ab''c'. Otherwise it returns False, and when blnMostrarMensaje is True it
        ' first shows an information box titled with g_strApp. Query errors are not caught.
        Dim dtAdmin As DataTable

        dtAdmin = f_dtDataTable( _
        "SELECT * FROM seg_usuario WHERE nom_usuario = '" & _
        Replace(g_strNombreUsuario, "'", "''") & "' AND adm_usuario = 'S'", Conexion)

        With dtAdmin
            If .Rows.Count = 0 Then
                If blnMostrarMensaje = True Then
                    MsgBox("El usuario no es un administrador, por tanto, no puede realizar ninguna tarea en esta opción", _
                    MsgBoxStyle.Information, g_strApp)
                End If
                dtAdmin.Dispose()
                dtAdmin = Nothing
                Return False
            Else
                dtAdmin.Dispose()
                dtAdmin = Nothing
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Reads the current date and time from the database server instead of the client clock. SQL
    ''' Server uses getdate(); Firebird requires a FROM clause, so CURRENT_TIMESTAMP is read from
    ''' RDB$DATABASE, a system table with exactly one row. g_strTipoServidor must hold one of the
    ''' two literals; otherwise dtSQL stays Nothing and reading Rows throws NullReferenceException.
    ''' </summary>
    Public Function f_dtmFechaServidor(ByVal Conexion As String) As Date

        'Tablas para obtener la fecha del servidor
        Dim dtSQL As DataTable = Nothing

        Select Case g_strTipoServidor
            Case "SQL SERVER"
                dtSQL = f_dtDataTable("SELECT getdate() AS fecha ", Conexion)
                Exit Select
            Case "FIREBIRDSQL"
                dtSQL = f_dtDataTable("SELECT CURRENT_TIMESTAMP AS fecha FROM RDB$DATABASE; ", Conexion)
                Exit Select
        End Select

        'Fecha del servidor
        f_dtmFechaServidor = dtSQL.Rows(0).Item("fecha")
        dtSQL.Dispose()

    End Function

    ''' <summary>
    ''' Sets the toolbar buttons and the matching context-menu entries from a permission object and
    ''' the grid's row count. New, Search and Refresh depend on the permission alone, while Modify,
    ''' Delete and Print also need at least one grid row. For example, with PermisoUpdate True and
    ''' an empty grid, Modify stays disabled. The same PermisoUsuario object is returned.
    ''' </summary>
    Friend Function f_ActBarraGeneral(ByRef PermisoUsuario As clsPermiso, _
    ByRef ts As ToolStrip, ByRef tsm As ToolStripMenuItem, ByRef dgv As DataGridView) As clsPermiso

        ' Resume Next lets screens that lack some of these named items still run. Items.Item
        ' returns Nothing for an unknown name, the .Enabled access then raises an error that is
        ' skipped, and later lines still apply. A missing button also makes its menu entry's line
        ' fail, so that entry keeps its previous state.
        On Error Resume Next
        With ts
            'Activación y desactivación de Botones
            .Items.Item("tsbNuevo").Enabled = False
            .Items.Item("tsbModificar").Enabled = False
            .Items.Item("tsbEliminar").Enabled = False
            .Items.Item("tsbBuscar").Enabled = False
            .Items.Item("tsbImprimir").Enabled = False
            .Items.Item("tsbRefrescar").Enabled = False

            .Items.Item("tsbNuevo").Enabled = PermisoUsuario.PermisoInsert
            .Items.Item("tsbModificar").Enabled = PermisoUsuario.PermisoUpdate And dgv.RowCount <> 0
            .Items.Item("tsbEliminar").Enabled = PermisoUsuario.PermisoDelete And dgv.RowCount <> 0
            .Items.Item("tsbBuscar").Enabled = PermisoUsuario.PermisoSelect
            .Items.Item("tsbImprimir").Enabled = PermisoUsuario.PermisoSelect And dgv.RowCount <> 0
            .Items.Item("tsbRefrescar").Enabled = PermisoUsuario.PermisoSelect
        End With

        'Menú contextual
        With tsm
            ' The menu entries copy the toolbar's final Enabled values, so both ways of reaching
            ' an action agree.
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

    'ASIGNACION DE OPCION y PERMISO DE USUARIO
    Friend Function f_Permiso(ByVal Accion As String, _
    ByVal AccesoA As Integer, ByVal Conexion As String, ByVal ParamArray Objeto() As Object) As clsPermiso

        'Objetivo retornar las variables de permiso
        Dim objPermiso As New clsPermiso
        ' Builds a clsPermiso for g_strNombreUsuario and option number AccesoA from the flags in
        ' VIEW_SEG_USUARIO, and stores Accion on it. For the actions seleccionar, insertar,
        ' eliminar and actualizar, it shows a notice when that specific right is missing. Any
        ' error sends control to ErrorRutina, and the function then returns Nothing, because its
        ' result is assigned only at the end or in the admin branch.
        Dim dt As DataTable
        Dim i As Int16
        Dim row As DataRow
        On Error GoTo ErrorRutina

        dt = f_dtDataTable( _
        "SELECT Per_Select, Per_Insert, Per_Update, Per_Delete " & _
        "FROM VIEW_SEG_USUARIO " & _
        "WHERE Nom_Usuario='" & Replace(g_strNombreUsuario, "'", "''") & "' " & _
        "AND Ide_Opcion =" & AccesoA, Conexion)

        objPermiso.Accion = Accion

        'Si es admin contará con todos los permisos
        If UCase(g_strNombreUsuario) = UCase("admin") Then
            objPermiso.PermisoSelect = True
            objPermiso.PermisoInsert = True
            objPermiso.PermisoUpdate = True
            objPermiso.PermisoDelete = True
            Return objPermiso
        End If

        ' Without a matching row, the four flags keep whatever defaults clsPermiso gives them.
        With dt
            If .Rows.Count > 0 Then
                row = .Rows(0)
                ' Only an exact "S" grants a right; "s", "N" or any other text gives False.
                objPermiso.PermisoSelect = IIf(row.Item("Per_Select") = "S", True, False)
                objPermiso.PermisoInsert = IIf(row.Item("Per_Insert") = "S", True, False)
                objPermiso.PermisoUpdate = IIf(row.Item("Per_Update") = "S", True, False)
                objPermiso.PermisoDelete = IIf(row.Item("Per_Delete") = "S", True, False)
                row = Nothing
            End If
            .Dispose()
        End With

        ' Without select rights, each DataGridView passed in Objeto loses its data through a
        ' late-bound set of DataSource to Nothing, and other object types are ignored. TypeName
        ' returns the exact runtime class name, so a control derived from DataGridView is not
        ' cleared.
        If objPermiso.PermisoSelect = False Then
            If UBound(Objeto) >= 0 Then
                For i = 0 To UBound(Objeto)
                    If TypeName(Objeto(i)) = "DataGridView" Then
                        CallByName(Objeto(i), "datasource", CallType.Set, Nothing)
                    End If
                Next
            End If
        End If

        ' Accion is lowercased, so "Insertar" and "INSERTAR" select the same case, and any other
        ' value shows no message. Each message box is titled with the product name from the
        ' executing assembly's file version info.
        Select Case LCase(Accion)
            Case "seleccionar"
                If objPermiso.PermisoSelect = False Then
                    MsgBox("Su permiso para seleccionar información de este proceso " & _
                    "fue revocado. Comuníquese con el administrador para activar la opción.", _
                    MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location).ProductName)
                End If

            Case "insertar"
                If objPermiso.PermisoInsert = False Then
                    MsgBox("El permiso para insertar información de este proceso " & _
                    "fue revocado. Comuníquese con el administrador para activar la opción.", _
                    MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location).ProductName)
                End If

            Case "eliminar"
                If objPermiso.PermisoDelete = False Then
                    MsgBox("El permiso para eliminar información " & _
                    "de este proceso para el usuario fue revocado. Comuníquese con " & _
                    "el administrador para activar la opción.", _
                    MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location).ProductName)
                End If

            Case "actualizar"
                If objPermiso.PermisoUpdate = False Then
                    MsgBox("El permiso para actualizar información " & _
                    "de este proceso para el usuario fue revocado. Comuníquese con " & _
                    "el administrador para activar la opción.", _
                    MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location).ProductName)
                End If
        End Select

        f_Permiso = objPermiso

        Exit Function

ErrorRutina:
        Dim strErrores As String = String.Empty
        pg.f_blnError(strErrores)

    End Function

    'Retorna DataReader de SQL Server
    Public Function f_drDataReader(ByVal SQL As String, _
    ByVal Conexion As SqlClient.SqlConnection) As SqlDataReader

        ' Runs SQL on an already open SqlConnection and returns the live reader. The caller owns
        ' that reader and must close it before running another command on the same connection,
        ' unless the connection allows multiple active result sets.
        Dim command As SqlCommand
        Dim dr As SqlDataReader

        command = New SqlCommand(SQL, Conexion)
        dr = command.ExecuteReader()
        Return dr
    End Function

    'def: Guarda un binario en la tabla y campo determinado
    'ent: bytes -> arreglo de bytes de imagen a grabar
    'ent: tabla -> nombre de la tabla donde se desea guardar
    'ent: campo -> nombre del campo donde se va a guardar
    'ent: cn -> conexion por la que se va a grabar
    'ent: tran -> transacción por la que se va a grabar (Opcional)
    Friend Sub GuardarImagen(ByVal abImagen As Byte(), ByVal Tabla As String, ByVal Campo As String, ByVal cn As SqlClient.SqlConnection, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
        ' Writes abImagen into column Campo through a parameter named after the column, so Campo
        ' "foto" gives @foto. The bytes travel as an Image parameter sized to the array length,
        ' not as SQL text. With no WHERE clause, every row of Tabla receives the same value. cn
        ' must be open, abImagen must not be Nothing because its Length sizes the parameter, and
        ' the command joins tran when one is given.
        Dim cmd As SqlClient.SqlCommand = Nothing

        If tran Is Nothing Then
            cmd = New SqlClient.SqlCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn)
        Else
            cmd = New SqlClient.SqlCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn, tran)
        End If
        Dim param As New SqlClient.SqlParameter("@" & Campo, SqlDbType.Image, abImagen.Length)
        param.Value = abImagen
        cmd.Parameters.Add(param)
        cmd.ExecuteNonQuery()
    End Sub

    'def: Guarda un binario en la tabla y campo determinado con una condicion
    'ent: bytes -> arreglo de bytes de imagen a grabar
    'ent: tabla -> nombre de la tabla donde se desea guardar
    'ent: campo -> nombre del campo donde se va a guardar
    'ent: condicion -> condición a satisfacer
    'ent: cn -> conexion por la que se va a grabar
    'ent: tran -> transacción por la que se va a grabar (Opcional)
    Friend Sub GuardarImagen(ByVal abImagen As Byte(), _
    ByVal Tabla As String, _
    ByVal Campo As String, _
    ByVal Condicion As String, _
    ByVal cn As SqlClient.SqlConnection, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
        ' Same parameterised write, limited by Condicion, for example UPDATE empleado SET foto =
        ' @foto WHERE ide_empleado = 5. Condicion must be non-empty, because WHERE is always
        ' written. The count of affected rows is discarded.
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim sSql As String = "UPDATE " & Tabla & " SET " & Campo & " = @" & Campo & " WHERE " & Condicion

        If tran Is Nothing Then
            cmd = New SqlClient.SqlCommand(sSql, cn)
        Else
            cmd = New SqlClient.SqlCommand(sSql, cn, tran)
        End If
        Dim param As New SqlClient.SqlParameter("@" & Campo, SqlDbType.Image, abImagen.Length)
        param.Value = abImagen
        cmd.Parameters.Add(param)
        cmd.ExecuteNonQuery()
    End Sub

    'RETORNE EL MAYOR + 1 PARA LLAVES TECNICAS
    Friend Function f_strMaximoMas1(ByVal Tabla As String, _
    ByVal Campo As String, _
    ByVal Conexion As SqlClient.SqlConnection, _
    Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As String
        ' Next-key helper for an open SqlConnection. Passing Transaccion is required while one is
        ' pending on the connection, and it lets the read see that transaction's own uncommitted
        ' inserts. MAX always yields one row, so Rows(0) of the table named "maximo" exists. An
        ' empty table gives NULL and "1", and a highest key of 99 gives "100".
        Dim ds As DataSet = Nothing
        If Transaccion Is Nothing Then
            ds = SqlS.f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, "maximo", Conexion)
        Else
            ds = SqlS.f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, "maximo", Conexion, Transaccion)
        End If
        With ds
            If IsDBNull(.Tables("maximo").Rows(0).Item("maximo")) Then
                f_strMaximoMas1 = "1"
            Else
                ' The Decimal from NUMERIC plus 1 is turned straight into text, without the Long
                ' step used by the connection-string overloads.
                f_strMaximoMas1 = CStr((.Tables("maximo").Rows(0).Item("Maximo") + 1))
            End If
        End With

    End Function

    'RETORNE EL MAYOR + 1 PARA LLAVES TECNICAS CON CONDICIÓN
    Friend Function f_strMaximoMas1(ByVal Tabla As String, _
    ByVal Campo As String, _
    ByVal Condicion As String, _
    ByVal Conexion As SqlClient.SqlConnection, _
    Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As String
        ' WHERE Condicion is added only when Condicion is non-empty; otherwise this matches the
        ' overload above.
        Dim ds As DataSet = Nothing
        If Transaccion Is Nothing Then
            ds = SqlS.f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion)
        Else
            ds = SqlS.f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion, Transaccion)
        End If
        With ds
            If IsDBNull(.Tables("maximo").Rows(0).Item("maximo")) Then
                f_strMaximoMas1 = "1"
            Else
                f_strMaximoMas1 = CStr((.Tables("maximo").Rows(0).Item("Maximo") + 1))
            End If
        End With

    End Function

    'def: Retorna un dataset de una SQL
    Friend Function f_dsDataSet(ByVal Query As String, ByVal Tabla As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByVal Transaccion As SqlClient.SqlTransaction = Nothing) As DataSet
        ' Runs Query on the given SqlConnection and loads the result into a new DataSet under the
        ' table name Tabla, which callers use to find it again (for example "maximo"). Fill opens
        ' a closed connection and closes it afterwards, but leaves an already open one open. When
        ' Transaccion is given, the command is bound to it, which SqlClient requires while a local
        ' transaction is pending on the connection.
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        ds = New DataSet
        If Transaccion Is Nothing Then
            da.SelectCommand = New SqlClient.SqlCommand(Query, Conexion)
        Else
            da.SelectCommand = New SqlClient.SqlCommand(Query, Conexion, Transaccion)
        End If
        da.Fill(ds, Tabla)

        Return ds
    End Function

    'def: Deshace todo lo hecho sobre una transacción que no fue confirmada
    'ent: transaccion -> transacción sobre la que se desea hacer el rollback
    Friend Sub DeshacerTransaccion(ByVal Transaccion As SqlClient.SqlTransaction)
        ' Rollback errors are swallowed, so this can be called on a transaction that already
        ' ended, or on Nothing, without raising.
        On Error Resume Next

        Transaccion.Rollback()
    End Sub

    'def: ejecuta una consulta tipo insert o delete o update y 
    'ent: retorna: número de filas afectadas
    'ent: cn -> conexión
    Friend Function f_intSQL(ByVal SQL As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As Integer
        ' Executes an INSERT, UPDATE or DELETE on Conexion, which must be open, and returns the
        ' affected row count from ExecuteNonQuery, for example 3 for an UPDATE touching three
        ' rows. Errors reach the caller, which is left to roll back Transaccion.
        Dim command As New SqlClient.SqlCommand(SQL, Conexion)

        With command
            If Not Transaccion Is Nothing Then
                .Transaction = Transaccion
            End If
            Return .ExecuteNonQuery()
        End With
    End Function

    'SELECT VALOR DE UN CAMPO DE UN SELECT SQL
    Friend Function f_strCampo(ByRef Tabla As String, _
    ByRef CampoDevolver As String, _
    ByVal Conexion As SqlClient.SqlConnection, _
    Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As String
        ' Transaction-aware text lookup: first column of the first row, or "" when there is no row
        ' or the value is NULL. The value reaches the String through implicit conversion, so
        ' numbers and dates arrive as text.
        Dim SQL, strCampo As String
        Dim ds As DataSet

        strCampo = ""

        SQL = "SELECT " & CampoDevolver & " FROM " & Tabla
        If Transaccion Is Nothing Then
            ds = f_dsDataSet(SQL, "tabla", Conexion)
        Else
            ds = f_dsDataSet(SQL, "tabla", Conexion, Transaccion)
        End If
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0)(0)) Then
                    strCampo = (.Rows(0)(0))
                End If
            End If
        End With
        ds.Dispose()
        f_strCampo = strCampo
    End Function

    'SELECT VALOR DE UN CAMPO DE UN SELECT SQL
    Friend Function f_strCampo(ByRef Tabla As String, _
    ByRef CampoDevolver As String, _
    ByRef Condicion As String, _
    ByVal Conexion As SqlClient.SqlConnection, _
    Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As String
        ' Conditional text lookup over an open connection. Condicion follows WHERE as given and
        ' must be non-empty.
        Dim SQL, strCampo As String
        Dim ds As DataSet

        strCampo = ""

        SQL = "SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion
        If Transaccion Is Nothing Then
            ds = f_dsDataSet(SQL, "tabla", Conexion)
        Else
            ds = f_dsDataSet(SQL, "tabla", Conexion, Transaccion)
        End If
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0)(0)) Then
                    strCampo = (.Rows(0)(0))
                End If
            End If
        End With
        f_strCampo = strCampo
    End Function

    ''' <summary>
    ''' Object lookup over an open SqlConnection, optionally inside Transaccion. It returns Nothing
    ''' when there is no row or the value is NULL.
    ''' </summary>
    Friend Function f_objCampo(ByRef Tabla As String, _
    ByRef CampoDevolver As String, _
    ByVal Conexion As SqlClient.SqlConnection, _
    Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As Object

        Dim SQL As String
        Dim ds As DataSet
        Dim objCampo As Object = Nothing

        SQL = "SELECT " & CampoDevolver & " FROM " & Tabla
        If Transaccion Is Nothing Then
            ds = f_dsDataSet(SQL, "tabla", Conexion)
        Else
            ds = f_dsDataSet(SQL, "tabla", Conexion, Transaccion)
        End If
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0)(0)) Then
                    objCampo = CType(.Rows(0)(0), Object)
                End If
            End If
        End With
        ds.Dispose()
        f_objCampo = objCampo
    End Function

    ''' <summary>
    ''' Same object lookup with WHERE Condicion; Condicion must be non-empty.
    ''' </summary>
    Friend Function f_objCampo(ByRef Tabla As String, _
    ByRef CampoDevolver As String, _
    ByRef Condicion As String, _
    ByVal Conexion As SqlClient.SqlConnection, _
    Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As Object

        Dim SQL As String
        Dim ds As DataSet
        Dim objCampo As Object = Nothing

        SQL = "SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion
        If Transaccion Is Nothing Then
            ds = f_dsDataSet(SQL, "tabla", Conexion)
        Else
            ds = f_dsDataSet(SQL, "tabla", Conexion, Transaccion)
        End If
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0)(0)) Then
                    objCampo = CType(.Rows(0)(0), Object)
                End If
            End If
        End With
        f_objCampo = objCampo
    End Function

    'METODO QUE INDICA SI EXISTE PARA UNA CONDICION par un campo
    Friend Function f_blnEncontrado(ByVal Tabla As String, _
    ByVal Condicion As String, ByVal Campo As String, _
    ByVal Conexion As SqlClient.SqlConnection, _
    Optional ByRef Transacccion As SqlClient.SqlTransaction = Nothing) As Boolean

        ' Existence check over an open connection: True when the query returns at least one row.
        ' Passing Transacccion lets the check see rows inserted earlier in the same transaction,
        ' such as a duplicate about to be committed. A failure goes to ErrorRutina, and the result
        ' stays False.
        Dim SQL As String
        Dim ds As DataSet
        SQL = "SELECT " & _
            CStr(IIf(Trim(Campo) <> "", Trim(Campo), "*")) & " " & _
            "FROM " & Trim(Tabla) & " " & _
            "WHERE " & Condicion
        On Error GoTo ErrorRutina

        If Transacccion Is Nothing Then
            ds = f_dsDataSet(SQL, "tabla", Conexion)
        Else
            ds = f_dsDataSet(SQL, "tabla", Conexion, Transacccion)
        End If
        f_blnEncontrado = ds.Tables(0).Rows.Count > 0

        Exit Function

ErrorRutina:
        Dim strErrores As String = String.Empty
        pg.f_blnError(strErrores)

    End Function


    'def: Guarda un binario en la tabla y campo determinado
    'ent: bytes -> arreglo de bytes de imagen a grabar
    'ent: tabla -> nombre de la tabla donde se desea guardar
    'ent: campo -> nombre del campo donde se va a guardar
    'ent: cn -> conexion por la que se va a grabar
    'ent: tran -> transacción por la que se va a grabar (Opcional)
    Friend Sub GuardarImagen(ByVal abImagen As Byte(), ByVal Tabla As String, ByVal Campo As String, ByVal cn As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByVal tran As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing)
        ' Firebird counterpart of the binary write. The bytes go in as an FbDbType.Binary
        ' parameter named @Campo, and without a WHERE clause every row of Tabla is updated. cn
        ' must be open, and tran, when given, must belong to cn.
        Dim cmd As FirebirdSql.Data.FirebirdClient.FbCommand = Nothing

        If tran Is Nothing Then
            cmd = New FirebirdSql.Data.FirebirdClient.FbCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn)
        Else
            cmd = New FirebirdSql.Data.FirebirdClient.FbCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn, tran)
        End If
        Dim param As New FirebirdSql.Data.FirebirdClient.FbParameter("@" & Campo, FirebirdSql.Data.FirebirdClient.FbDbType.Binary, abImagen.Length)
        param.Value = abImagen
        cmd.Parameters.Add(param)
        cmd.ExecuteNonQuery()
    End Sub

    'def: Guarda un binario en la tabla y campo determinado con una condicion
    'ent: bytes -> arreglo de bytes de imagen a grabar
    'ent: tabla -> nombre de la tabla donde se desea guardar
    'ent: campo -> nombre del campo donde se va a guardar
    'ent: condicion -> condición a satisfacer
    'ent: cn -> conexion por la que se va a grabar
    'ent: tran -> transacción por la que se va a grabar (Opcional)
    Friend Sub GuardarImagen(ByVal abImagen As Byte(), _
    ByVal Tabla As String, _
    ByVal Campo As String, _
    ByVal Condicion As String, _
    ByVal cn As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByVal tran As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing)
        ' Firebird binary write limited by Condicion; Condicion must be non-empty.
        Dim cmd As FirebirdSql.Data.FirebirdClient.FbCommand = Nothing
        Dim sSql As String = "UPDATE " & Tabla & " SET " & Campo & " = @" & Campo & " WHERE " & Condicion

        If tran Is Nothing Then
            cmd = New FirebirdSql.Data.FirebirdClient.FbCommand(sSql, cn)
        Else
            cmd = New FirebirdSql.Data.FirebirdClient.FbCommand(sSql, cn, tran)
        End If
        Dim param As New FirebirdSql.Data.FirebirdClient.FbParameter("@" & Campo, FirebirdSql.Data.FirebirdClient.FbDbType.Binary, abImagen.Length)
        param.Value = abImagen
        cmd.Parameters.Add(param)
        cmd.ExecuteNonQuery()
    End Sub

    'RETORNE EL MAYOR + 1 PARA LLAVES TECNICAS
    Friend Function f_strMaximoMas1(ByVal Tabla As String, _
    ByVal Campo As String, _
    ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, _
    Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As String
        ' Firebird next-key helper with the same rules: one row from MAX, "1" for an empty table,
        ' otherwise the maximum plus one as text. SqlS.f_dsDataSet resolves to the FbConnection
        ' overload from the argument types.
        Dim ds As DataSet = Nothing
        If Transaccion Is Nothing Then
            ds = SqlS.f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, "maximo", Conexion)
        Else
            ds = SqlS.f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, "maximo", Conexion, Transaccion)
        End If
        With ds
            If IsDBNull(.Tables("maximo").Rows(0).Item("maximo")) Then
                f_strMaximoMas1 = "1"
            Else
                f_strMaximoMas1 = CStr((.Tables("maximo").Rows(0).Item("Maximo") + 1))
            End If
        End With

    End Function

    'RETORNE EL MAYOR + 1 PARA LLAVES TECNICAS CON CONDICION
    Friend Function f_strMaximoMas1(ByVal Tabla As String, _
    ByVal Campo As String, _
    ByVal Condicion As String, _
    ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, _
    Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As String

        ' Conditional Firebird variant; an empty Condicion drops the WHERE clause.
        Dim ds As DataSet = Nothing
        If Transaccion Is Nothing Then
            ds = SqlS.f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion)
        Else
            ds = SqlS.f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion, Transaccion)
        End If
        With ds
            If IsDBNull(.Tables("maximo").Rows(0).Item("maximo")) Then
                f_strMaximoMas1 = "1"
            Else
                f_strMaximoMas1 = CStr((.Tables("maximo").Rows(0).Item("Maximo") + 1))
            End If
        End With

    End Function

    'def: Retorna un dataset de una SQL
    Friend Function f_dsDataSet(ByVal Query As String, ByVal Tabla As String, ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByVal Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As DataSet
        ' Firebird version of f_dsDataSet, with the same table naming and connection handling.
        ' Building the command on Transaccion lets the query see that transaction's uncommitted
        ' changes.
        Dim da As New FirebirdSql.Data.FirebirdClient.FbDataAdapter
        Dim ds As New DataSet

        ds = New DataSet
        If Transaccion Is Nothing Then
            da.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand(Query, Conexion)
        Else
            da.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand(Query, Conexion, Transaccion)
        End If
        da.Fill(ds, Tabla)

        Return ds
    End Function

    'def: Deshace todo lo hecho sobre una transacción que no fue confirmada
    'ent: transaccion -> transacción sobre la que se desea hacer el rollback
    Friend Sub DeshacerTransaccion(ByVal Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction)
        ' Errors from rolling back a finished transaction, or from a Transaccion of Nothing, are
        ' ignored, as in the SqlClient overload.
        On Error Resume Next

        Transaccion.Rollback()
        On Error GoTo 0
    End Sub

    'def: ejecuta una consulta tipo insert o delete o update y 
    'ent: retorna: número de filas afectadas
    'ent: cn -> conexión
    Friend Function f_intSQL(ByVal SQL As String, ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As Integer
        ' Firebird non-query helper. It returns the row count from ExecuteNonQuery and attaches
        ' Transaccion only when one is supplied.
        Dim command As New FirebirdSql.Data.FirebirdClient.FbCommand(SQL, Conexion)

        With command
            If Not Transaccion Is Nothing Then
                .Transaction = Transaccion
            End If
            Return .ExecuteNonQuery()
        End With
    End Function

    'SELECT VALOR DE UN CAMPO DE UN SELECT SQL
    Friend Function f_strCampo(ByRef Tabla As String, _
     ByRef CampoDevolver As String, _
     ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, _
     Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As String
        ' Firebird text lookup: first column of the first row, or "" for no rows or NULL,
        ' converted implicitly to String.
        Dim SQL, strCampo As String
        Dim ds As DataSet

        strCampo = ""

        SQL = "SELECT " & CampoDevolver & " FROM " & Tabla
        If Transaccion Is Nothing Then
            ds = f_dsDataSet(SQL, "tabla", Conexion)
        Else
            ds = f_dsDataSet(SQL, "tabla", Conexion, Transaccion)
        End If
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0)(0)) Then
                    strCampo = (.Rows(0)(0))
                End If
            End If
        End With
        ds.Dispose()
        f_strCampo = strCampo
    End Function

    'SELECT VALOR DE UN CAMPO DE UN SELECT SQL
    Friend Function f_strCampo(ByRef Tabla As String, _
    ByRef CampoDevolver As String, _
    ByRef Condicion As String, _
    ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, _
    Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As String
        ' Conditional Firebird text lookup; Condicion follows WHERE unchanged.
        Dim SQL, strCampo As String
        Dim ds As DataSet

        strCampo = ""

        SQL = "SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion
        If Transaccion Is Nothing Then
            ds = f_dsDataSet(SQL, "tabla", Conexion)
        Else
            ds = f_dsDataSet(SQL, "tabla", Conexion, Transaccion)
        End If
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0)(0)) Then
                    strCampo = (.Rows(0)(0))
                End If
            End If
        End With
        f_strCampo = strCampo
    End Function

    ''' <summary>
    ''' Firebird object lookup that returns the provider's own value type, or Nothing for no row or
    ''' a NULL value.
    ''' </summary>
    Friend Function f_objCampo(ByRef Tabla As String, _
    ByRef CampoDevolver As String, _
    ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, _
    Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As Object

        Dim SQL As String
        Dim ds As DataSet
        Dim objCampo As Object = Nothing

        SQL = "SELECT " & CampoDevolver & " FROM " & Tabla
        If Transaccion Is Nothing Then
            ds = f_dsDataSet(SQL, "tabla", Conexion)
        Else
            ds = f_dsDataSet(SQL, "tabla", Conexion, Transaccion)
        End If
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0)(0)) Then
                    objCampo = CType(.Rows(0)(0), Object)
                End If
            End If
        End With
        ds.Dispose()
        f_objCampo = objCampo
    End Function

    ''' <summary>
    ''' Conditional Firebird object lookup with the same rule of returning Nothing.
    ''' </summary>
    Friend Function f_objCampo(ByRef Tabla As String, _
    ByRef CampoDevolver As String, _
    ByRef Condicion As String, _
    ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, _
    Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As Object

        Dim SQL As String
        Dim ds As DataSet
        Dim objCampo As Object = Nothing

        SQL = "SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion
        If Transaccion Is Nothing Then
            ds = f_dsDataSet(SQL, "tabla", Conexion)
        Else
            ds = f_dsDataSet(SQL, "tabla", Conexion, Transaccion)
        End If
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0)(0)) Then
                    objCampo = CType(.Rows(0)(0), Object)
                End If
            End If
        End With
        f_objCampo = objCampo
    End Function

    'METODO QUE INDICA SI EXISTE PARA UNA CONDICION par un campo
    Friend Function f_blnEncontrado(ByVal Tabla As String, _
    ByVal Condicion As String, ByVal Campo As String, _
    ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, _
    Optional ByRef Transacccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As Boolean

        ' Firebird existence check. Return exits before ErrorRutina, so that label runs only after
        ' a query error, and the function then gives False.
        Dim SQL As String
        Dim ds As DataSet
        SQL = "SELECT " & _
            CStr(IIf(Trim(Campo) <> "", Trim(Campo), "*")) & " " & _
            "FROM " & Trim(Tabla) & " " & _
            "WHERE " & Condicion
        On Error GoTo ErrorRutina

        If Transacccion Is Nothing Then
            ds = f_dsDataSet(SQL, "tabla", Conexion)
        Else
            ds = f_dsDataSet(SQL, "tabla", Conexion, Transacccion)
        End If
        Return ds.Tables(0).Rows.Count > 0

ErrorRutina:
        Dim strErrores As String = String.Empty
        pg.f_blnError(strErrores)

    End Function

    'AbrirConexión recibe un objeto SqlConnection y devuelve según el estado del mismo
    Friend Function AbrirConexion(ByVal ConnectionString As String, _
    ByRef cnActual As SqlClient.SqlConnection) As Object

        ' Closes and disposes cnActual when its state is anything other than Closed, then opens a
        ' new connection on ConnectionString and returns it typed as Object. The provider comes
        ' from g_strTipoServidor, not from cnActual's type. cnActual is not replaced, so the
        ' caller must cast the result and keep it. cnActual must not be Nothing, because its State
        ' is read first.
        Dim m_Conexion As New ConexionServer
        Dim Conexion As Object
        Dim Transaccion As Object = Nothing

        If cnActual.State <> ConnectionState.Closed Then
            cnActual.Close()
            cnActual.Dispose()
        End If

        m_Conexion.ConnectionString = ConnectionString
        m_Conexion.Conectar()
        Conexion = m_Conexion.Conexion
        Return Conexion
    End Function

    'AbrirConexión recibe un objeto SqlConnection y devuelve según el estado del mismo
    Friend Function AbrirConexion(ByVal ConnectionString As String, _
    ByRef cnActual As FbConnection) As Object

        ' Firebird overload with identical steps. If g_strTipoServidor names neither provider,
        ' Conectar opens nothing and Nothing is returned.
        Dim m_Conexion As New ConexionServer
        Dim Conexion As Object
        Dim Transaccion As Object = Nothing

        If cnActual.State <> ConnectionState.Closed Then
            cnActual.Close()
            cnActual.Dispose()
        End If

        m_Conexion.ConnectionString = ConnectionString
        m_Conexion.Conectar()
        Conexion = m_Conexion.Conexion
        Return Conexion
    End Function

    ''' <summary>
    ''' Holds one connection string and, after Conectar, the opened connection typed as Object.
    ''' ConnectionString must be set before Conectar is called, and Conexion stays Nothing until
    ''' then.
    ''' </summary>
    Private Class ConexionServer

        ''' <summary>
        ''' Each Conectar call assigns at most one of cnSql and cnFb, and m_Conexion then refers to
        ''' whichever one was opened.
        ''' </summary>
        Private cnSql As SqlClient.SqlConnection
        Private cnFb As FirebirdSql.Data.FirebirdClient.FbConnection
        Private m_ConnectionString As String
        Private m_Conexion As Object

        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        Public Property Conexion() As Object
            Get
                Return m_Conexion
            End Get
            Set(ByVal value As Object)
                m_Conexion = value
            End Set
        End Property

        ''' <summary>
        ''' Creates and opens a connection for the current g_strTipoServidor. Open errors are not
        ''' caught and pass through AbrirConexion to its caller. Each call creates a new connection
        ''' object, and the objects it returns are the caller's to close.
        ''' </summary>
        Friend Sub Conectar()
            If g_strTipoServidor = "SQL SERVER" Then
                cnSql = New SqlClient.SqlConnection()
                cnSql.ConnectionString = ConnectionString
                cnSql.Open()
                m_Conexion = cnSql
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                cnFb = New FirebirdSql.Data.FirebirdClient.FbConnection()
                cnFb.ConnectionString = ConnectionString
                cnFb.Open()
                m_Conexion = cnFb
            End If
        End Sub

    End Class

End Module
