Imports FirebirdSql.Data.FirebirdClient
Imports System.Reflection

Friend NotInheritable Class Fb

    Public Shared Function f_dtDataTable(ByVal SQL As String, ByVal Conexion As String) As DataTable

        Dim Dt As New DataTable
        Dim Da As New FbDataAdapter(SQL, Conexion)
        Da.Fill(Dt)
        Return Dt

    End Function

    ''' <summary>
    ''' Obtiene el valor del Próximo código a insertar
    ''' </summary>
    ''' <param name="Tabla">Tabla a efectuar la búsqueda + 1</param>
    ''' <param name="Campo">Campo a buscar codigo máximo + 1</param>
    ''' <param name="Conexion">Conexión a la base de datos</param>
    Friend Shared Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Conexion As String) As String

        Dim rsMaximo As DataTable
        rsMaximo = f_dtDataTable("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, Conexion)

        Dim strReturn As Long
        If rsMaximo.Rows.Count > 0 Then
            With rsMaximo.Rows(0)
                If IsDBNull(.Item("maximo")) Then
                    strReturn = 1
                Else
                    strReturn = .Item("Maximo") + 1
                End If
            End With
        End If
        rsMaximo.Dispose()
        Return strReturn

    End Function

    ''' <summary>
    ''' Obtiene el valor del Próximo código a insertar
    ''' </summary>
    ''' <param name="Tabla">Tabla a efectuar la búsqueda + 1</param>
    ''' <param name="Campo">Campo a buscar codigo máximo + 1</param>
    ''' <param name="Conexion">Conexión a la base de datos</param>
    Friend Shared Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Condicion As String, ByVal Conexion As String) As String

        Dim rsMaximo As DataTable
        rsMaximo = f_dtDataTable("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS maximo " & _
                             "FROM " & Tabla & " " & _
                             IIf(Condicion <> "", "WHERE " & Condicion, ""), Conexion)
        Dim strReturn As Long
        If rsMaximo.Rows.Count > 0 Then
            With rsMaximo.Rows(0)
                If IsDBNull(.Item("maximo")) Then
                    strReturn = 1
                Else
                    strReturn = .Item("Maximo") + 1
                End If
            End With
        End If
        rsMaximo.Dispose()
        Return strReturn

    End Function

    ''' <summary>
    ''' Llena un combobox
    ''' </summary>
    ''' <param name="Tabla">Tabla a listar</param>
    ''' <param name="CampoMostrar">Campo a mostrar en la lista</param>
    ''' <param name="CampoItemData">Campo a almacenar por debajo</param>
    ''' <param name="Condicion">Condición de seleccion. Ejemplo: autoInt = 2</param>
    ''' <param name="OrdenarPor">Ordenar por...</param>
    ''' <param name="ComboBox">Objeto combobox a manipular</param>
    ''' <param name="Conexion">Cadena de conexión</param>
    Friend Shared Sub LlenarObjeto(ByVal Tabla As String, ByVal CampoMostrar As String, ByVal CampoItemData As String, _
                       ByVal Condicion As String, ByVal OrdenarPor As String, ByRef ComboBox As ComboBox, _
                       ByVal Conexion As String, Optional ByVal SelectedIndex As Integer = -1)

        Dim rs As DataTable
        Dim i As Integer

        Dim Campos() As String
        Campos = CampoItemData.Split(",")

        On Error GoTo ErrorG
        Cursor.Current = Cursors.WaitCursor

        rs = f_dtDataTable("SELECT " & CampoMostrar & IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
                    "FROM " & Tabla & " " & _
                    IIf(Condicion <> "", "WHERE ", "") & _
                    Condicion & " " & _
                    IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)

        ComboBox.Items.Clear()
        For i = 0 To rs.Rows.Count - 1
            With rs.Rows(i)
                If CampoItemData <> "" Then
                    If Campos.Length = 1 Then
                        Dim nuevoItem As New ItemData(.Item(0), .Item(1))
                        ComboBox.Items.Add(nuevoItem)
                    ElseIf Campos.Length = 2 Then
                        Dim nuevoItem As New ItemData(.Item(0), .Item(1), .Item(2))
                        ComboBox.Items.Add(nuevoItem)
                    End If
                Else
                    ComboBox.Items.Add(.Item(0))
                End If
            End With
        Next
        rs.Dispose()

        On Error GoTo 0
        On Error Resume Next
        ComboBox.SelectedIndex = SelectedIndex
        Exit Sub
ErrorG:
        Dim strStackTrace As String = ""
        pg.f_blnError(strStackTrace)

    End Sub

    ''' <summary>
    ''' Llena un listbox
    ''' </summary>
    ''' <param name="Tabla">Tabla a listar</param>
    ''' <param name="CampoMostrar">Campo a mostrar en la lista</param>
    ''' <param name="CampoItemData">Campo a almacenar por debajo</param>
    ''' <param name="Condicion">Condición de seleccion. Ejemplo: autoInt = 2</param>
    ''' <param name="OrdenarPor">Ordenar por...</param>
    ''' <param name="ListBox">Objeto listbox a manipular</param>
    ''' <param name="Conexion">Cadena de conexión</param>
    Friend Shared Sub LlenarObjeto(ByVal Tabla As String, ByVal CampoMostrar As String, ByVal CampoItemData As String, _
                       ByVal Condicion As String, ByVal OrdenarPor As String, ByRef ListBox As ListBox, _
                       ByVal Conexion As String)

        Dim rs As DataTable
        Dim i As Integer

        Dim Campos() As String
        Campos = CampoItemData.Split(",")

        On Error GoTo ErrorG
        Cursor.Current = Cursors.WaitCursor

        rs = f_dtDataTable("SELECT " & CampoMostrar & IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
                    "FROM " & Tabla & " " & _
                    IIf(Condicion <> "", "WHERE ", "") & _
                    Condicion & " " & _
                    IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)

        ListBox.Items.Clear()
        For i = 0 To rs.Rows.Count - 1
            With rs.Rows(i)
                If CampoItemData <> "" Then
                    If Campos.Length = 1 Then
                        Dim nuevoItem As New ItemData(.Item(0), .Item(1))
                        ListBox.Items.Add(nuevoItem)
                    ElseIf Campos.Length = 2 Then
                        Dim nuevoItem As New ItemData(.Item(0), .Item(1), .Item(2))
                        ListBox.Items.Add(nuevoItem)
                    End If
                Else
                    ListBox.Items.Add(.Item(0))
                End If
            End With
        Next
        rs.Dispose()

        On Error GoTo 0
        On Error Resume Next
        ListBox.SelectedIndex = -1
        Exit Sub
ErrorG:
        Dim strStackTrace As String = ""
        pg.f_blnError(strStackTrace)

    End Sub

    ''' <summary>
    ''' Llena una lista checkable
    ''' </summary>
    ''' <param name="Tabla">Tabla a listar</param>
    ''' <param name="CampoMostrar">Campo a mostrar en la lista</param>
    ''' <param name="CampoItemData">Campo a almacenar por debajo</param>
    ''' <param name="Condicion">Condición de seleccion. Ejemplo: autoInt = 2</param>
    ''' <param name="OrdenarPor">Ordenar por...</param>
    ''' <param name="CheckedListBox">Objeto listbox a manipular</param>
    ''' <param name="Conexion">Cadena de conexión</param>
    Friend Shared Sub LlenarObjeto(ByVal Tabla As String, ByVal CampoMostrar As String, ByVal CampoItemData As String, _
                       ByVal Condicion As String, ByVal OrdenarPor As String, ByRef CheckedListBox As System.Windows.Forms.CheckedListBox, _
                       ByVal Conexion As String, Optional ByVal SelectedIndex As Integer = -1)

        Dim rs As DataTable
        Dim i As Integer

        Dim Campos() As String
        Campos = CampoItemData.Split(",")

        On Error GoTo ErrorG
        Cursor.Current = Cursors.WaitCursor

        rs = f_dtDataTable("SELECT " & CampoMostrar & IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
                    "FROM " & Tabla & " " & _
                    IIf(Condicion <> "", "WHERE ", "") & _
                    Condicion & " " & _
                    IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)

        CheckedListBox.Items.Clear()
        For i = 0 To rs.Rows.Count - 1
            With rs.Rows(i)
                If CampoItemData <> "" Then
                    If Campos.Length = 1 Then
                        Dim nuevoItem As New ItemData(.Item(0), .Item(1))
                        CheckedListBox.Items.Add(nuevoItem)
                    ElseIf Campos.Length = 2 Then
                        Dim nuevoItem As New ItemData(.Item(0), .Item(1), .Item(2))
                        CheckedListBox.Items.Add(nuevoItem)
                    End If
                Else
                    CheckedListBox.Items.Add(.Item(0))
                End If
            End With
        Next
        rs.Dispose()

        On Error GoTo 0
        On Error Resume Next
        CheckedListBox.SelectedIndex = -1
        Exit Sub
ErrorG:
        Dim strStackTrace As String = ""
        pg.f_blnError(strStackTrace)

    End Sub

    ''' <summary>
    ''' Devuelve el campo especificado de la base de datos (de un solo valor)
    ''' </summary>
    ''' <param name="Tabla">Tabla a efectuar la búsqueda + 1</param>
    ''' <param name="CampoDevolver">Campo a devolver</param>
    ''' <param name="Conexion">Conexión a la base de datos</param>
    Friend Shared Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByVal Conexion As String) As String

        f_strCampo = ""
        Dim rs As DataTable
        rs = f_dtDataTable("SELECT " & CampoDevolver & " " & _
                               "FROM " & Tabla, Conexion)
        If rs.Rows.Count > 0 Then
            If Not IsDBNull(rs.Rows(0).Item(0)) Then
                f_strCampo = rs.Rows(0).Item(0)
            End If
        End If
        rs.Dispose()

    End Function

    ''' <summary>
    ''' Devuelve el campo especificado de la base de datos
    ''' </summary>
    ''' <param name="Tabla">Tabla tablaa a efectuar la búsqueda + 1</param>
    ''' <param name="CampoDevolver">Campo a devolver</param>
    ''' <param name="Condicion">Condición de selección escrita en Firebird, Ejemplo: autoInt = 2</param>
    ''' <param name="Conexion">Conexión a la base de datos</param>
    Friend Shared Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, ByVal Conexion As String) As String

        f_strCampo = ""
        Dim rs As DataTable
        rs = f_dtDataTable("SELECT " & CampoDevolver & " " & _
                               "FROM " & Tabla & " " & _
                               "WHERE " & Condicion, Conexion)
        If rs.Rows.Count > 0 Then
            If Not IsDBNull(rs.Rows(0).Item(0)) Then
                f_strCampo = rs.Rows(0).Item(0)
            End If
        End If
        rs.Dispose()

    End Function

    ''' <summary>
    ''' Comprueba si el registro se encuentra en la tablaa
    ''' </summary>
    ''' <param name="Tabla">Tabla en que se efectuará la búsqueda. Ejemplo: Proveedores</param>
    ''' <param name="Condicion">COndición de la búsqueda. Ejemplo: nom_proveedor like 'P%'</param>
    ''' <param name="Campo">Campo a devolver. Ejemplo: cod_proveedor</param>
    Friend Shared Function f_blnEncontrado(ByVal Tabla As String, ByVal Condicion As String, ByVal Campo As String, _
               ByRef Conexion As String) As Boolean

        Dim strSQL As String

        strSQL = "SELECT " & IIf(Trim(Campo) <> "", Trim(Campo), "*") & " " & _
                 "FROM " & Trim(Tabla) & " " & _
                 "WHERE " & Condicion

        Dim rs As DataTable
        rs = f_dtDataTable(strSQL, Conexion)
        f_blnEncontrado = (rs.Rows.Count > 0)
        rs.Dispose()

        If Err.Number Then
            MsgBox(Err.Description, MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
        End If
    End Function

    ''' <summary>
    ''' Comprueba si el registro se encuentra en la tabla
    ''' </summary>
    ''' <param name="Tabla">Tabla en que se efectuará la búsqueda. Ejemplo: Proveedores</param>
    ''' <param name="Condicion">COndición de la búsqueda. Ejemplo: nom_proveedor like 'P%'</param>
    ''' <param name="Campo">Campo a devolver. Ejemplo: cod_proveedor</param>
    Friend Shared Function f_blnEncontrado(ByVal Tabla As String, ByVal Condicion As String, ByVal Campo As String, _
               ByVal Conexion As FbConnection, Optional ByRef Transacccion As FbTransaction = Nothing) As Boolean

        Dim strSQL As String

        strSQL = "SELECT " & IIf(Trim(Campo) <> "", Trim(Campo), "*") & " " & _
                 "FROM " & Trim(Tabla) & " " & _
                 "WHERE " & Condicion

        Dim rs As DataSet
        If Transacccion Is Nothing Then
            rs = f_dsDataSet(strSQL, "tabla", Conexion)
        Else
            rs = f_dsDataSet(strSQL, "tabla", Conexion, Transacccion)
        End If
        Dim blnEncontrado As Boolean
        blnEncontrado = (rs.Tables(0).Rows.Count > 0)

        If Err.Number Then
            MsgBox(Err.Description, MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
        End If
        Return blnEncontrado
    End Function

    ''' <summary>
    ''' Devuelve la fecha/hora del Servidor de la Aplicación
    ''' </summary>
    Public Shared Function f_dtmFechaServidor(ByVal Conexion As String) As DateTime

        Dim rs As DataTable
        rs = Nothing
        rs = f_dtDataTable("SELECT CURRENT_TIMESTAMP AS fecha FROM RDB$DATABASE; ", Conexion)
        f_dtmFechaServidor = rs.Rows(0)("fecha")

    End Function

    ''' <summary>
    ''' Guarda una imagen en el campo especificado de la base de datos
    ''' </summary>
    ''' <param name="abImagen">Bytes de la imagen</param>
    ''' <param name="Tabla">Tabla a actualizar</param>
    ''' <param name="Campo">Campo donde se guarda la imagen</param>
    ''' <param name="cn">Conexión a la base de datos</param>
    ''' <param name="tran">Transacción opcional</param>
    Friend Shared Sub GuardarImagen(ByVal abImagen() As Byte, ByVal Tabla As String, _
    ByVal Campo As String, ByVal cn As FbConnection, Optional ByVal tran As FbTransaction = Nothing)

        Dim cmd As FbCommand = Nothing
        If tran Is Nothing Then
            cmd = New FbCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn)
        Else
            cmd = New FbCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn, tran)
        End If
        Dim parImagen As New FbParameter("@" & Campo, FbDbType.Binary, abImagen.Length)
        parImagen.Value = abImagen
        cmd.Parameters.Add(parImagen)
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Obtiene el valor del Próximo código a insertar
    ''' </summary>
    ''' <param name="Tabla">Tabla a efectuar la búsqueda + 1</param>
    ''' <param name="Campo">Campo a buscar codigo máximo + 1</param>
    ''' <param name="Conexion">Conexión a la base de datos</param>
    Friend Shared Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Conexion As FbConnection, Optional ByRef Transaccion As FbTransaction = Nothing) As String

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
                Return .Tables("maximo").Rows(0).Item("maximo") + 1
            End If
        End With

    End Function

    ''' <summary>
    ''' Obtiene el valor del Próximo código a insertar
    ''' </summary>
    ''' <param name="Tabla">Tabla a efectuar la búsqueda + 1</param>
    ''' <param name="Campo">Campo a buscar codigo máximo + 1</param>
    ''' <param name="Conexion">Conexión a la base de datos</param>
    Friend Shared Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Condicion As String, ByVal Conexion As FbConnection, Optional ByRef Transaccion As FbTransaction = Nothing) As String

        Dim ds As DataSet = Nothing
        If Transaccion Is Nothing Then
            ds = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo " & _
                                          "FROM " & Tabla & " " & _
                                          IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion)
        Else
            ds = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo " & _
                                          "FROM " & Tabla & " " & _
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
    ''' Devuelve la consulta a modo de Dataset
    ''' </summary>
    Friend Shared Function f_dsDataSet(ByVal Query As String, ByVal Tabla As String, ByVal Conexion As FbConnection, Optional ByVal Transaccion As FbTransaction = Nothing) As DataSet

        Dim daH1 As New FbDataAdapter
        Dim dS As New DataSet
        dS = New DataSet

        If Transaccion Is Nothing Then
            daH1.SelectCommand = New FbCommand(Query, Conexion)
        Else
            daH1.SelectCommand = New FbCommand(Query, Conexion, Transaccion)
        End If
        daH1.Fill(dS, Tabla)
        daH1.SelectCommand.Dispose()
        daH1.Dispose()
        Return dS

    End Function

    ''' <summary>
    ''' Deshace la transacción (Rollback)
    ''' </summary>
    Friend Shared Sub DeshacerTransaccion(ByVal Transaccion As FbTransaction)

        On Error Resume Next
        Transaccion.Rollback()

    End Sub

    ''' <summary>
    ''' Ejecuta la sentencia SQL y devuelve el número de registros afectados
    ''' </summary>
    Friend Shared Function f_intSQL(ByVal SQL As String, ByVal Conexion As FbConnection, Optional ByRef Transaccion As FbTransaction = Nothing) As Integer

        Dim cmd As New FbCommand(SQL, Conexion)
        With cmd
            If Not Transaccion Is Nothing Then
                .Transaction = Transaccion
            End If
            f_intSQL = .ExecuteNonQuery()
        End With

    End Function

    ''' <summary>
    ''' Devuelve el campo especificado de la base de datos
    ''' </summary>
    ''' <param name="Tabla">Tabla a efectuar la búsqueda + 1</param>
    ''' <param name="CampoDevolver">Campo a devolver</param>
    ''' <param name="Conexion">Conexión a la base de datos</param>
    Friend Shared Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByVal Conexion As FbConnection, Optional ByRef Transaccion As FbTransaction = Nothing) As String

        Dim ds As DataSet
        Dim strReturn As String = ""
        If Transaccion Is Nothing Then
            ds = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion)
        Else
            ds = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion, Transaccion)
        End If
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0).Item(0)) Then
                    strReturn = .Rows(0).Item(0)
                End If
            End If
        End With
        ds.Dispose()
        Return strReturn

    End Function

    ''' <summary>
    ''' Devuelve el campo especificado de la base de datos
    ''' </summary>
    ''' <param name="Tabla">Tabla tablaa a efectuar la búsqueda + 1</param>
    ''' <param name="CampoDevolver">Campo a devolver</param>
    ''' <param name="Condicion">Condición de selección escrita en Firebird, Ejemplo: autoInt = 2</param>
    ''' <param name="Conexion">Conexión a la base de datos</param>
    Friend Shared Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, _
    ByVal Conexion As FbConnection, Optional ByRef Transaccion As FbTransaction = Nothing) As String

        Dim ds As DataSet
        Dim strReturn As String = ""
        If Transaccion Is Nothing Then
            ds = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion)
        Else
            ds = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion, Transaccion)
        End If
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                If Not IsDBNull(.Rows(0).Item(0)) Then
                    strReturn = .Rows(0).Item(0)
                End If
            End If
        End With
        Return strReturn

    End Function
End Class
