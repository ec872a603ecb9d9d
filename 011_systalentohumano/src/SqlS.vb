Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient

Module SqlS
#Region "SQL"

#Region "Cargar un DataSet u Objeto con SQLHelper"

    ''' <summary>
    ''' Obtiene el valor (STRING) de un campo determinado. Usa este TIPO de función cuando el campo sea un String o Varchar
    ''' </summary>
    ''' <param name="Tabla"> Nombre de la tabla en la que se extraerá el campo 
    ''' Para la conexión a la base de datos se consulta la información guardada en archivo INI </param>
    ''' <param name="CampoDevolver"> Nombre del campo que se utilizara para obtener su valor</param>  
    ''' <returns> El valor del campo encontrado en STRING o se devuelve una cadena de caracteres vacia ("") </returns>
    ''' <remarks> </remarks>
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, Conexion As String) As String
        Dim strValor As String = ""
        Dim dt As DataTable = f_dtDataTable("SELECT " & CampoDevolver & " FROM " & Tabla, Conexion)
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            strValor = dt.Rows(0)(0)
        End If
        dt.Dispose()
        Return strValor
    End Function

    ''' <summary>
    ''' Obtiene el valor (STRING) de un campo determinado. Usa este TIPO de función cuando el campo sea un String o Varchar
    ''' </summary>
    ''' <param name="Tabla"> Nombre de la tabla en la que se extraerá el campo 
    ''' Para la conexión a la base de datos se consulta la información guardada en archivo INI </param>
    ''' <param name="CampoDevolver"> Nombre del campo que se utilizara para obtener su valor</param> 
    ''' <param name="Condicion"> Condicion o filtro que se le aplicara a la busqueda del campo</param> 
    ''' <returns> El valor del campo encontrado en STRING o se devuelve una cadena de caracteres vacia ("") </returns>
    ''' <remarks> </remarks>
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, Conexion As String) As String
        Dim strValor As String = ""
        Dim dt As DataTable = f_dtDataTable("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, Conexion)
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            strValor = dt.Rows(0)(0)
        End If
        dt.Dispose()
        Return strValor
    End Function


    ''' <summary>
    ''' Obtiene el valor (OBJECT) de un campo determinado. Usa este TIPO de función cuando el campo es desconocido o se esta leyendo un archivo destino en compilación externa o vínculada 
    ''' generada por el SAPIENS Developer
    ''' </summary>
    ''' <param name="Tabla"> Nombre de la tabla en la que se extraerá el campo</param>
    ''' <param name="CampoDevolver"> Nombre del campo que se utilizara para obtener su valor</param>       
    ''' <returns> El valor del campo encontrado en OBJECT o si no se encuentra o es vacio se devuelve un NOTHING</returns>
    ''' <remarks> </remarks>
    Friend Function f_objCampo(ByRef Tabla As String, ByRef CampoDevolver As String, Conexion As String) As Object
        Dim objValor As Object = Nothing
        Dim dt As DataTable = f_dtDataTable("SELECT " & CampoDevolver & " FROM " & Tabla, Conexion)
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            objValor = dt.Rows(0)(0)
        End If
        dt.Dispose()
        Return objValor
    End Function

    ''' <summary>
    ''' Obtiene el valor (OBJECT) de un campo determinado. Usa este TIPO de función cuando el campo es desconocido o se esta leyendo un archivo destino en compilación externa o vínculada 
    ''' generada por el SAPIENS Developer
    ''' </summary>
    ''' <param name="Tabla"> Nombre de la tabla en la que se extraerá el campo </param>
    ''' <param name="CampoDevolver"> Nombre del campo que se utilizara para obtener su valor</param>    
    ''' <param name="Condicion"> Condicion o filtro que se le aplicara a la busqueda del campo</param>    
    ''' <returns> El valor del campo encontrado en OBJECT o si no se encuentra o es vacio se devuelve un NOTHING</returns>
    ''' <remarks> </remarks>
    Friend Function f_objCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, Conexion As String) As Object
        Dim objValor As Object = Nothing
        Dim dt As DataTable = f_dtDataTable("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, Conexion)
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            objValor = dt.Rows(0)(0)
        End If
        dt.Dispose()
        Return objValor
    End Function

    Public Function f_dtDataTable(ByVal SQL As String, ByVal Conexion As String) As DataTable
        Dim dtResultado As New DataTable
        If g_strTipoServidor = "SQL SERVER" Then
            Dim da As New SqlDataAdapter(SQL, Conexion)
            da.Fill(dtResultado)
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            Dim da As New FbDataAdapter(SQL, Conexion)
            da.Fill(dtResultado)
        End If
        Return dtResultado
    End Function

    Friend Function f_strMaximoMas1(Tabla As String, Campo As String, Conexion As String) As String
        Dim dt As DataTable, r As DataRow
        Dim lngNumero As Long

        dt = f_dtDataTable("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, Conexion)
        If dt.Rows.Count > 0 Then
            r = dt.Rows(0)
            If IsDBNull(r("maximo")) Then
                lngNumero = 1
            Else
                lngNumero = r("Maximo") + 1
            End If
            r = Nothing
        End If
        dt.Dispose()

        Return lngNumero
    End Function

    Friend Function f_strMaximoMas1(Tabla As String, Campo As String, Condicion As String, Conexion As String) As String
        Dim dt As DataTable, r As DataRow
        Dim lngNumero As Long

        dt = f_dtDataTable("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), Conexion)
        If dt.Rows.Count > 0 Then
            r = dt.Rows(0)
            If IsDBNull(r("maximo")) Then
                lngNumero = 1
            Else
                lngNumero = r("Maximo") + 1
            End If
            r = Nothing
        End If
        dt.Dispose()

        Return lngNumero
    End Function

#End Region

#Region "Rutinas de llenado de objetos"

    Friend Sub LlenarObjeto(Tabla As String, CampoMostrar As String, CampoItemData As String, Condicion As String, OrdenarPor As String, ByRef ComboBox As ComboBox, Conexion As String, Optional SelectedIndex As Integer = -1)
        Dim dt As DataTable, dr As DataRow, i As Integer
        Dim strItemData() As String = CampoItemData.Split(",")

        On Error GoTo GestErr

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        dt = f_dtDataTable("SELECT " & CampoMostrar & _
                                    IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
                            "FROM " & Tabla & " " & _
                            IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
                            IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)

        ComboBox.Items.Clear()
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            If CampoItemData <> "" Then
                If strItemData.Length = 1 Then
                    ComboBox.Items.Add(New ItemData(dr(0), dr(1)))
                ElseIf strItemData.Length = 2 Then
                    ComboBox.Items.Add(New ItemData(dr(0), dr(1), dr(2)))
                End If
            Else
                ComboBox.Items.Add(dr(0))
            End If
            dr = Nothing
        Next
        dt.Dispose()

        On Error GoTo 0

        On Error Resume Next
        ComboBox.SelectedIndex = SelectedIndex

        Exit Sub

GestErr:
        Dim strSeparador As String = ""
        f_blnError(strSeparador)
        Exit Sub
    End Sub

    Friend Sub LlenarObjeto(Tabla As String, CampoMostrar As String, CampoItemData As String, Condicion As String, OrdenarPor As String, ByRef ListBox As ListBox, Conexion As String)
        Dim dt As DataTable, dr As DataRow, i As Integer
        Dim strItemData() As String = CampoItemData.Split(",")

        On Error GoTo GestErr

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        dt = f_dtDataTable("SELECT " & CampoMostrar & _
                                    IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
                            "FROM " & Tabla & " " & _
                            IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
                            IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)

        ListBox.Items.Clear()
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            If CampoItemData <> "" Then
                If strItemData.Length = 1 Then
                    ListBox.Items.Add(New ItemData(dr(0), dr(1)))
                ElseIf strItemData.Length = 2 Then
                    ListBox.Items.Add(New ItemData(dr(0), dr(1), dr(2)))
                End If
            Else
                ListBox.Items.Add(dr(0))
            End If
            dr = Nothing
        Next
        dt.Dispose()

        On Error GoTo 0

        On Error Resume Next
        ListBox.SelectedIndex = -1

        Exit Sub

GestErr:
        Dim strSeparador As String = ""
        f_blnError(strSeparador)
        Exit Sub
    End Sub


    Friend Sub LlenarObjeto(Tabla As String, CampoMostrar As String, CampoItemData As String, Condicion As String, OrdenarPor As String, ByRef CheckedListBox As SySObjects.SySCheckedListBox, Conexion As String, Optional SelectedIndex As Integer = -1)
        Dim dt As DataTable, dr As DataRow, i As Integer
        Dim strItemData() As String = CampoItemData.Split(",")

        On Error GoTo GestErr

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        dt = f_dtDataTable("SELECT " & CampoMostrar & _
                                    IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
                            "FROM " & Tabla & " " & _
                            IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
                            IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)

        CheckedListBox.Items.Clear()
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            If CampoItemData <> "" Then
                If strItemData.Length = 1 Then
                    CheckedListBox.Items.Add(New ItemData(dr(0), dr(1)))
                ElseIf strItemData.Length = 2 Then
                    CheckedListBox.Items.Add(New ItemData(dr(0), dr(1), dr(2)))
                End If
            Else
                CheckedListBox.Items.Add(dr(0))
            End If
            dr = Nothing
        Next
        dt.Dispose()

        On Error GoTo 0

        On Error Resume Next
        CheckedListBox.SelectedIndex = SelectedIndex

        Exit Sub

GestErr:
        Dim strSeparador As String = ""
        f_blnError(strSeparador)
        Exit Sub
    End Sub
    Friend Sub LlenarObjeto(Tabla As String, CampoMostrar As String, CampoItemData As String, Condicion As String, OrdenarPor As String, ByRef CheckedListBox As CheckedListBox, Conexion As String, Optional SelectedIndex As Integer = -1)
        Dim dt As DataTable, dr As DataRow, i As Integer
        Dim strItemData() As String = CampoItemData.Split(",")

        On Error GoTo GestErr

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        dt = f_dtDataTable("SELECT " & CampoMostrar & _
                                    IIf(CampoItemData <> "", ", " & CampoItemData & " ", " ") & _
                            "FROM " & Tabla & " " & _
                            IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
                            IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)

        CheckedListBox.Items.Clear()
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            If CampoItemData <> "" Then
                If strItemData.Length = 1 Then
                    CheckedListBox.Items.Add(New ItemData(dr(0), dr(1)))
                ElseIf strItemData.Length = 2 Then
                    CheckedListBox.Items.Add(New ItemData(dr(0), dr(1), dr(2)))
                End If
            Else
                CheckedListBox.Items.Add(dr(0))
            End If
            dr = Nothing
        Next
        dt.Dispose()

        On Error GoTo 0

        On Error Resume Next
        CheckedListBox.SelectedIndex = SelectedIndex

        Exit Sub

GestErr:
        Dim strSeparador As String = ""
        f_blnError(strSeparador)
        Exit Sub
    End Sub


    Friend Sub AutoCompleteCustomSource(Tabla As String, Campo As String, Condicion As String, OrdenarPor As String, ByVal SySTextBox As SySObjects.SySTextBox, Conexion As String)
        Dim dt As DataTable = f_dtDataTable("SELECT " & Campo & " FROM " & Tabla & " " & _
                            IIf(Condicion <> "", "WHERE ", "") & Condicion & " " & _
                            IIf(OrdenarPor <> "", "ORDER BY ", "") & OrdenarPor, Conexion)
        Dim intContador As Integer
        With dt
            For intContador = 0 To .Rows.Count - 1
                SySTextBox.AutoCompleteCustomSource.Add(.Rows(intContador).Item(0))
            Next
        End With
        dtCerrar(dt)
    End Sub

#End Region


#Region "Otras Funciones SQL"

    ''' <summary>
    ''' F_BLNENCONTRADO: Devuelve verdadero si encuentra por lo menos un registro
    ''' </summary>
    ''' <param name="Tabla">Nombre de la tabla de consulta</param>
    ''' <param name="Condicion">Condición del SQL</param>
    ''' <param name="Campo">CAmpos para consulta</param>    
    ''' <returns>TRUE si encuentra por lo menos un registro
    '''          FALSE no encuentra un registro o error de sql</returns>
    Friend Function f_blnEncontrado(Tabla As String, Condicion As String, Campo As String, ByRef Conexion As String) As Boolean
        Dim dt As DataTable
        Dim strSQL As String
        strSQL = "SELECT " & IIf(Trim(Campo) = "", "*", Trim(Campo)) & " " & _
                    "FROM " & Trim(Tabla) & " " & _
                    "WHERE " & Condicion

        On Error GoTo GestErr

        dt = f_dtDataTable(strSQL, Conexion)
        f_blnEncontrado = (dt.Rows.Count > 0)
        dt.Dispose()

GestErr:
        Dim strSeparador As String = ""
        f_blnError(strSeparador)
        Exit Function
    End Function

    Friend Function f_blnAdministrador(Conexion As String, blnMostrarMensaje As Boolean) As Boolean
        Dim dt As DataTable
        'Determino si el usuario conectado es administrador del computador
        dt = f_dtDataTable("SELECT * FROM seg_usuario WHERE nom_usuario = '" & Replace(g_strNombreUsuario, "'", "''") & "' AND adm_usuario = 'S'", Conexion)
        If dt.Rows.Count = 0 Then
            If blnMostrarMensaje Then
                MsgBox("El usuario no es un administrador, por tanto, no puede realizar ninguna tarea en esta opción", vbInformation, g_strApp)
            End If
            dt.Dispose()
            Exit Function
        Else
            dt.Dispose()
            f_blnAdministrador = True
        End If

    End Function


    ''' <summary>
    ''' Retorna un DateTime que contiene la fecha y hora actual del servidor
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 06/03/2009 - Función para determinar la fecha actual del servidor
    ''' </history>
    Public Function f_dtmFechaServidor(ByVal Conexion As String) As DateTime
        Dim dt As DataTable = Nothing
        Select Case Variables.g_strTipoServidor
            Case "SQL SERVER"
                dt = f_dtDataTable("SELECT getdate() AS fecha ", Conexion)
            Case "FIREBIRDSQL"
                dt = f_dtDataTable("SELECT CURRENT_TIMESTAMP AS fecha FROM RDB$DATABASE; ", Conexion)
        End Select
        f_dtmFechaServidor = dt.Rows(0).Item("fecha")
        dt.Dispose()
    End Function

#End Region

#End Region

#Region "Métodos Util para las Ventanas"

    ''' <summary>
    ''' Esta función, inicializa el objeto PermisoUsuario  
    ''' </summary> 
    ''' <params></params>
    ''' <history>
    ''' 18/02/2020 - Cuando el usuario no tiene ningún permiso no deshabilita las opciones. 
    ''' </history>
    Friend Function f_ActBarraGeneral(ByRef PermisoUsuario As clsPermiso, ByRef ts As ToolStrip, ByRef tsm As System.Windows.Forms.ToolStripMenuItem, ByRef dgv As DataGridView) As clsPermiso
        On Error Resume Next
        With ts
            .Items("tsbNuevo").Enabled = False
            .Items("tsbModificar").Enabled = False
            .Items("tsbEliminar").Enabled = False
            .Items("tsbBuscar").Enabled = False
            .Items("tsbImprimir").Enabled = False
            .Items("tsbRefrescar").Enabled = False

            ' Nuevo
            .Items("tsbNuevo").Enabled = PermisoUsuario.PermisoInsert
            ' Modificar
            .Items("tsbModificar").Enabled = PermisoUsuario.PermisoUpdate And dgv.RowCount <> 0
            ' Eliminar
            .Items("tsbEliminar").Enabled = PermisoUsuario.PermisoDelete And dgv.RowCount <> 0
            ' Buscar
            .Items("tsbBuscar").Enabled = PermisoUsuario.PermisoSelect
            ' Imprimir
            .Items("tsbImprimir").Enabled = PermisoUsuario.PermisoSelect And dgv.RowCount <> 0
            ' Refrescar
            .Items("tsbRefrescar").Enabled = PermisoUsuario.PermisoSelect
        End With

        With tsm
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

    Friend Function f_Permiso(Accion As String, AccesoA As Integer, Conexion As String, ParamArray Objeto() As Object) As clsPermiso
        Dim objPermiso As New clsPermiso
        Dim intOBJ As Int16

        On Error GoTo GestErr

        Dim dt As DataTable = f_dtDataTable("SELECT Per_Select, Per_Insert, Per_Update, Per_Delete " & _
                                                "FROM VIEW_SEG_USUARIO " & _
                                                "WHERE Nom_Usuario='" & Replace(g_strNombreUsuario, "'", "''") & "' " & _
                                                "AND Ide_Opcion =" & AccesoA, Conexion)

        objPermiso.Accion = Accion

        If UCase(g_strNombreUsuario) = UCase("admin") Then
            objPermiso.PermisoSelect = True
            objPermiso.PermisoInsert = True
            objPermiso.PermisoUpdate = True
            objPermiso.PermisoDelete = True
            Return objPermiso
        End If

        If dt.Rows.Count > 0 Then
            With dt.Rows(0)
                objPermiso.PermisoSelect = IIf(.Item("Per_Select") = "S", True, False)
                objPermiso.PermisoInsert = IIf(.Item("Per_Insert") = "S", True, False)
                objPermiso.PermisoUpdate = IIf(.Item("Per_Update") = "S", True, False)
                objPermiso.PermisoDelete = IIf(.Item("Per_Delete") = "S", True, False)
            End With
        End If

        If Not objPermiso.PermisoSelect Then
            If UBound(Objeto) >= 0 Then
                For intOBJ = 0 To UBound(Objeto)
                    If TypeName(Objeto(intOBJ)) = "DataGridView" Then
                        Objeto(intOBJ).datasource = Nothing
                    End If
                Next
            End If
        End If

        Select Case LCase(Accion)
            Case "seleccionar"
                If Not objPermiso.PermisoSelect Then
                    MsgBox("Su permiso para seleccionar información de este proceso fue revocado. Comuníquese con el administrador para activar la opción.", MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
                End If
            Case "insertar"
                If Not objPermiso.PermisoInsert Then
                    MsgBox("El permiso para insertar información de este proceso fue revocado. Comuníquese con el administrador para activar la opción.", MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
                End If
            Case "eliminar"
                If Not objPermiso.PermisoDelete Then
                    MsgBox("El permiso para eliminar información de este proceso para el usuario fue revocado. Comuníquese con el administrador para activar la opción.", MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
                End If
            Case "actualizar"
                If Not objPermiso.PermisoUpdate Then
                    MsgBox("El permiso para actualizar información de este proceso para el usuario fue revocado. Comuníquese con el administrador para activar la opción.", MsgBoxStyle.Information, FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).ProductName)
                End If
        End Select

        f_Permiso = objPermiso

GestErr:
        Dim strSeparador As String = ""
        f_blnError(strSeparador)
        Exit Function
    End Function

#End Region

#Region "Métodos Util para VALNOFEN"


#Region "SQLSERVER"

    ''' <summary>
    ''' Un objeto DataReader, proporciona una forma de leer un flujo de datos de sólo avance de filas de una 
    ''' origen de datos SQL Server. Por lo general es más eficaz utilizar un objeto DataReader que para recuperar grandes cantidades de datos de producción
    ''' en un DataSet.
    ''' </summary>
    ''' <param name="SQL">Consulta sql a ejecutar</param>
    ''' <param name="Conexion">Conexión Activa de SQL SERVER</param>
    ''' <returns> Devuelve DataReader con la consulta generada </returns>
    ''' <remarks>No olvide dr.close</remarks>
    Public Function f_drDataReader(ByVal SQL As String, ByVal Conexion As SqlClient.SqlConnection) As SqlClient.SqlDataReader
        Dim cm As New SqlClient.SqlCommand(SQL, Conexion)
        Return cm.ExecuteReader()
    End Function

    ''' <summary>
    ''' Guarda una imagen en un campo BLOB o Image de una tabla especifica
    ''' </summary>
    ''' <param name="abImagen">Arreglo de Bytes a Guardar</param>
    ''' <param name="Tabla">Tabla donde se guardara la imagen</param>
    ''' <param name="Campo">Campo BLOB o IMAGE donde se almacenara la imagen</param>
    ''' <param name="cn">Objeto SqlClient.SqlConnection de conexión a la BD</param>
    ''' <param name="tran">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 29/03/2009 - Función que se requería el manejo de imagenes de los personajes
    ''' </history> 
    Friend Sub GuardarImagen(abImagen() As Byte, ByVal Tabla As String, ByVal Campo As String, ByVal cn As SqlClient.SqlConnection, Optional ByVal tran As System.Data.SqlClient.SqlTransaction = Nothing)
        Dim cm As SqlClient.SqlCommand = Nothing

        If tran Is Nothing Then
            cm = New SqlClient.SqlCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn)
        Else
            cm = New SqlClient.SqlCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn, tran)
        End If

        Dim pParam As New SqlClient.SqlParameter("@" & Campo, SqlDbType.Image, abImagen.Length)
        pParam.Value = abImagen
        cm.Parameters.Add(pParam)
        cm.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Guarda una imagen en un campo BLOB o Image de una tabla especifica con un filtro determinado.
    ''' Este metodo reemplaza al método GuardarImagen de la clase BDManager
    ''' </summary>
    ''' <param name="abImagen">Arreglo de Bytes a Guardar, instrucción usada para leer una imagen 
    ''' ByteImagen = IO.File.ReadAllBytes(rutaFotoPersona)</param>
    ''' <param name="Tabla">Tabla donde se guardara la imagen</param>
    ''' <param name="Campo">Campo BLOB o IMAGE donde se almacenara la imagen</param>
    ''' <param name="Condicion">Filtro para indicar el registro que se desea actualizar</param>
    ''' <param name="cn">Objeto SqlClient.SqlConnection de conexión a la BD</param>
    ''' <param name="tran">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <remarks>Este método reemplaza al método GuardarImagen() de la clase BDManager</remarks>
    ''' <history>
    ''' 02/10/2019  - Creación en LibnegNet.RH
    ''' </history>
    Friend Sub GuardarImagen(abImagen() As Byte, ByVal Tabla As String, ByVal Campo As String, ByVal Condicion As String, ByVal cn As SqlClient.SqlConnection, Optional ByVal tran As System.Data.SqlClient.SqlTransaction = Nothing)
        Dim cm As SqlClient.SqlCommand = Nothing
        Dim strSQL As String

        strSQL = "UPDATE " & Tabla & " SET " & Campo & " = @" & Campo & " WHERE " & Condicion

        If tran Is Nothing Then
            cm = New SqlClient.SqlCommand(strSQL, cn)
        Else
            cm = New SqlClient.SqlCommand(strSQL, cn, tran)
        End If

        Dim pParam As New SqlClient.SqlParameter("@" & Campo, SqlDbType.Image, abImagen.Length)
        pParam.Value = abImagen
        cm.Parameters.Add(pParam)
        cm.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Obtiene el valor de la suma del maximo del campo especificado más 1 en STRING.
    ''' </summary>
    ''' <param name="Tabla">Nombre de la tabla que contiene el campo a obtener su consecutivo</param>
    ''' <param name="Campo">Nombre del campo del cual se requiere el valor máximo mas 1</param>
    ''' <param name="Conexion">Conexión Activa de SQL SERVER</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns> Devuelve el valor de la suma del maximo del campo especificado más 1 en STRING</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 01/01/2012 - Adaptación para VALNOFEN
    ''' 06/03/2009 - Cuando el valor maximo es nulo devuelve 1
    ''' </history> 
    Friend Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As String
        Dim dsMaximo As DataSet = Nothing
        If Transaccion Is Nothing Then
            dsMaximo = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, "maximo", Conexion, Nothing)
        Else
            dsMaximo = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, "maximo", Conexion, Transaccion)
        End If
        With dsMaximo
            If IsDBNull(.Tables("maximo").Rows(0).Item("maximo")) Then
                f_strMaximoMas1 = 1
            Else
                f_strMaximoMas1 = .Tables("maximo").Rows(0).Item("maximo") + 1
            End If
        End With
    End Function

    ''' <summary>
    ''' Obtiene el valor de la suma del maximo del campo especificado más 1 en STRING. Con filtro de condición
    ''' </summary>
    ''' <param name="Tabla">Nombre de la tabla que contiene el campo a obtener su consecutivo</param>
    ''' <param name="Campo">Nombre del campo del cual se requiere el valor máximo mas 1</param>
    ''' <param name="Condicion">Consulta que se le aplicara a la obtener el valor de la función</param>
    ''' <param name="Conexion">Conexión Activa de SQL SERVER</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns> Devuelve el valor de la suma del maximo del campo especificado más 1 en STRING</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 01/01/2012 - Adaptación para VALNOFEN
    ''' </history> 
    Friend Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Condicion As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As String
        Dim dsMaximo As DataSet = Nothing
        If Transaccion Is Nothing Then
            dsMaximo = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion, Nothing)
        Else
            dsMaximo = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion, Transaccion)
        End If
        With dsMaximo
            If IsDBNull(.Tables("maximo").Rows(0).Item("maximo")) Then
                f_strMaximoMas1 = 1
            Else
                f_strMaximoMas1 = .Tables("maximo").Rows(0).Item("maximo") + 1
            End If
        End With
    End Function

    ''' <summary>
    ''' Este método realiza una sentencia SQL(SELECT) en la base de datos, carga el resultado en un DataSet que crea y devuelve, el cual está conformado con tablas/vistas.
    ''' Este método reemplaza al método ExecuteDataSet() de la clase BDManager
    ''' </summary>
    ''' <param name="Query">La sentencia SQL (SELECT) a ejecutar en la base de datos</param>
    ''' <param name="Tabla">Nombre que se le da a la tabla que carga con los datos obtenidos</param>
    ''' <param name="Conexion">Conexión Activa de SQL SERVER</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns> Devuelve un objeto DataSet lleno con las tablas/vistas </returns>
    ''' <remarks>Este método reemplaza al método ExecuteDataSet() de la clase BDManager</remarks>
    ''' <history> 
    ''' 08/12/2014 - Se mantiene las tablas en el dataset. Cuando se cargaba un reports no se podia trabajar con las columnas
    ''' 26/04/2012 - Adaptación para VALNOFEN
    ''' 22/06/2010 - Creación en LibnegNet.RH
    ''' </history>
    Friend Function f_dsDataSet(ByVal Query As String, ByVal Tabla As String, _
                                ByVal Conexion As SqlClient.SqlConnection, _
                                Optional ByVal Transaccion As SqlClient.SqlTransaction = Nothing) As DataSet
        Dim adp As New SqlClient.SqlDataAdapter()
        Dim ds As New DataSet()
        ds = New DataSet()
        If Transaccion Is Nothing Then
            adp.SelectCommand = New SqlClient.SqlCommand(Query, Conexion)
        Else
            adp.SelectCommand = New SqlClient.SqlCommand(Query, Conexion, Transaccion)
        End If
        adp.Fill(ds, Tabla)
        Return ds
    End Function

    ''' <summary>
    ''' Deshacer las operaciones que se realizan dentro de una transacción 
    ''' </summary>
    ''' <param name="Transaccion">Objeto que realiza una transacción en la BD</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 18/03/2009 - Creación
    '''</history>
    Friend Sub DeshacerTransaccion(ByVal Transaccion As SqlClient.SqlTransaction)
        On Error Resume Next
        Transaccion.Rollback()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Permite aplicar un SQL (Delete o Insert) agregando el objeto Command que se recibe como parámetro.
    ''' </summary>
    ''' <param name="SQL">Consulta sql a ejecutar</param>
    ''' <param name="Conexion">Conexión Activa de SQL SERVER</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns>Valor entero con el que se devuelve el objeto Command</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 01/01/2012 - Adaptación para VALNOFEN
    ''' 22/01/2010 - Creación en LibnegNet.RH
    ''' </history> 
    Friend Function f_intSQL(ByVal SQL As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As Integer
        Dim Commando As New SqlClient.SqlCommand(SQL, Conexion)
        If Not Transaccion Is Nothing Then
            Commando.Transaction = Transaccion
        End If
        Dim intRetorno As Integer = Commando.ExecuteNonQuery()
        Commando = Nothing
        Return intRetorno
    End Function

    ''' <summary>
    ''' Obtiene el valor (string) de un campo determinado
    ''' </summary>
    ''' <param name="Tabla"> Nombre de la tabla en la que se extraerá el campo </param>
    ''' <param name="CampoDevolver"> Nombre del campo que se utilizara para obtener su valor</param>   
    ''' <param name="Conexion">Conexión Activa de SQL SERVER</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns>Si el campo especificado existe en la tabla entonces obtiene el valor de un campo determinado en STRING. Si el campo
    ''' especificado no existe entonces devuelve un String vacío</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 01/01/2012 - Adaptación para VALNOFEN
    ''' 19/02/2010 - Creación en LibnegNet.RH
    ''' </history> 
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As String
        Dim strValor As String = ""
        Dim dsDataSet As DataSet
        If Transaccion Is Nothing Then
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion, Nothing)
        Else
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion, Transaccion)
        End If
        With dsDataSet.Tables(0)
            If .Rows.Count > 0 AndAlso Not IsDBNull(.Rows(0)(0)) Then
                strValor = .Rows(0)(0)
            End If
        End With
        dsDataSet.Dispose()
        f_strCampo = strValor
    End Function

    ''' <summary>
    ''' Obtiene el valor (string) de un campo determinado
    ''' </summary>
    ''' <param name="Tabla"> Nombre de la tabla en la que se extraerá el campo </param>
    ''' <param name="CampoDevolver"> Nombre del campo que se utilizara para obtener su valor</param>   
    ''' <param name="Condicion">Condicion que se le aplicara a la tabla para extraer el valor, debe escribirse sin la palabra WHERE</param>
    ''' <param name="Conexion">Conexión Activa de SQL SERVER</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns>Si el campo especificado existe en la tabla entonces obtiene el valor de un campo determinado en STRING. Si el 
    ''' campo especificado no existe entonces devuelve un String vacío</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 01/01/2012 - Adaptación para VALNOFEN
    ''' 19/02/2010 - Creación en LibnegNet.RH
    ''' </history> 
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As String
        Dim strValor As String = ""
        Dim dsDataSet As DataSet
        If Transaccion Is Nothing Then
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion, Nothing)
        Else
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion, Transaccion)
        End If
        With dsDataSet.Tables(0)
            If .Rows.Count > 0 AndAlso Not IsDBNull(.Rows(0)(0)) Then
                strValor = .Rows(0)(0)
            End If
        End With
        f_strCampo = strValor
    End Function

    ''' <summary>
    ''' Obtiene el valor de un campo determinado para uso en compilación externa o vínculada 
    ''' generada por el SAPIENS Developer
    ''' </summary>
    ''' <param name="Tabla"> Nombre de la tabla en la que se extraerá el campo </param>
    ''' <param name="CampoDevolver"> Nombre del campo que se utilizara para obtener su valor</param>   
    ''' <param name="Conexion">Conexión Activa de SQL SERVER</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns>Si el campo especificado existe en la tabla entonces obtiene el valor de un campo determinado en OBJECT. Si el 
    ''' campo especificado no existe o es vacio entonces devuelve un NOTHING</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 01/01/2012 - Adaptación para VALNOFEN
    ''' 18/03/2009 - Creación a partir de la clase UtilPgm de Sapiens
    ''' </history> 
    Friend Function f_objCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As Object
        Dim objValor As Object = Nothing
        Dim dsDataSet As DataSet
        If Transaccion Is Nothing Then
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion, Nothing)
        Else
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion, Transaccion)
        End If
        With dsDataSet.Tables(0)
            If .Rows.Count > 0 AndAlso Not IsDBNull(.Rows(0)(0)) Then
                objValor = .Rows(0)(0)
            End If
        End With
        dsDataSet.Dispose()
        f_objCampo = objValor
    End Function

    ''' <summary>
    ''' Obtiene el valor (object) de un campo determinado para uso en compilación externa o vínculada 
    ''' generada por el SAPIENS Developer
    ''' </summary>
    ''' <param name="Tabla"> Nombre de la tabla en la que se extraerá el campo </param>
    ''' <param name="CampoDevolver"> Nombre del campo que se utilizara para obtener su valor</param>   
    ''' <param name="Condicion">Condicion que se le aplicara a la tabla para extraer el valor, debe escribirse sin la palabra WHERE</param>
    ''' <param name="Conexion">Conexión Activa de SQL SERVER</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns>Si el campo especificado existe en la tabla entonces obtiene el valor de un campo determinado en OBJECT. Si el 
    ''' campo especificado no existe o es vacio entonces devuelve un NOTHING</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 01/01/2012 - Adaptación para VALNOFEN
    ''' 18/03/2009 - Creación a partir de la clase UtilPgm de Sapiens
    ''' </history> 
    Friend Function f_objCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transaccion As SqlClient.SqlTransaction = Nothing) As Object
        Dim objValor As Object = Nothing
        Dim dsDataSet As DataSet
        If Transaccion Is Nothing Then
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion, Nothing)
        Else
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion, Transaccion)
        End If
        With dsDataSet.Tables(0)
            If .Rows.Count > 0 AndAlso Not IsDBNull(.Rows(0)(0)) Then
                objValor = .Rows(0)(0)
            End If
        End With
        f_objCampo = objValor
    End Function

    ''' <summary>
    ''' Verifica si existe un valor en una tabla de SQL server 
    ''' </summary>
    ''' <param name="Tabla">Tabla donde se va a buscar</param>
    ''' <param name="Condicion">Condición con la cual se va buscar el valor en la tabla</param>
    ''' <param name="Campo">Nombre del campo para buscar el valor</param>
    ''' <param name="Conexion">Conexión Abierta de SQL server</param>
    ''' <param name="Transacccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns>TRUE si lo encuentra o FALSE si no existe o se genera error en SQL</returns>
    ''' <remarks>Cuando se presenta error en la consulta, esta función
    '''          Captura el error y pierde el foco de procesamiento de
    '''          la instrucción que la invocó</remarks>    
    Friend Function f_blnEncontrado(Tabla As String, Condicion As String, Campo As String, ByVal Conexion As SqlClient.SqlConnection, Optional ByRef Transacccion As SqlClient.SqlTransaction = Nothing) As Boolean
        Dim dsDataSet As DataSet
        Dim strSQL As String

        strSQL = "SELECT " & IIf(Trim(Campo) = "", "*", Trim(Campo)) & " " & _
                 "FROM " & Trim(Tabla) & " " & _
                 "WHERE " & Condicion

        On Error GoTo GestErr
        If Transacccion Is Nothing Then
            dsDataSet = f_dsDataSet(strSQL, "tabla", Conexion, Nothing)
        Else
            dsDataSet = f_dsDataSet(strSQL, "tabla", Conexion, Transacccion)
        End If

        f_blnEncontrado = (dsDataSet.Tables(0).Rows.Count > 0)

GestErr:
        Dim strSeparador As String = ""
        f_blnError(strSeparador)
        Exit Function
    End Function

#End Region


#Region "FirebirdSQL"

    ''' <summary>
    ''' Guarda una imagen en un campo BLOB o Image de una tabla especifica
    ''' </summary>
    ''' <param name="abImagen">Arreglo de Bytes a Guardar</param>
    ''' <param name="Tabla">Tabla donde se guardara la imagen</param>
    ''' <param name="Campo">Campo BLOB o IMAGE donde se almacenara la imagen</param>
    ''' <param name="cn">Objeto FbConnection de conexión a la BD</param>
    ''' <param name="tran">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 29/03/2009 - Función que se requería el manejo de imagenes de los personajes
    ''' </history> 
    Friend Sub GuardarImagen(abImagen() As Byte, ByVal Tabla As String, ByVal Campo As String, ByVal cn As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByVal tran As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing)
        Dim cm As FirebirdSql.Data.FirebirdClient.FbCommand = Nothing

        If tran Is Nothing Then
            cm = New FirebirdSql.Data.FirebirdClient.FbCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn)
        Else
            cm = New FirebirdSql.Data.FirebirdClient.FbCommand("UPDATE " & Tabla & " SET " & Campo & " = @" & Campo, cn, tran)
        End If

        Dim pParam As New FirebirdSql.Data.FirebirdClient.FbParameter("@" & Campo, FirebirdSql.Data.FirebirdClient.FbDbType.Binary, abImagen.Length)
        pParam.Value = abImagen
        cm.Parameters.Add(pParam)
        cm.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Guarda una imagen en un campo BLOB o Image de una tabla especifica con un filtro determinado.
    ''' Este metodo reemplaza al método GuardarImagen de la clase BDManager
    ''' </summary>
    ''' <param name="abImagen">Arreglo de Bytes a Guardar, instrucción usada para leer una imagen ByteImagen = IO.File.ReadAllBytes(rutaFotoPersona)</param>
    ''' <param name="Tabla">Tabla donde se guardara la imagen</param>
    ''' <param name="Campo">Campo BLOB o IMAGE donde se almacenara la imagen</param>
    ''' <param name="Condicion">Filtro para indicar el registro que se desea actualizar</param>
    ''' <param name="cn">Objeto FbConnection de conexión a la BD</param>
    ''' <param name="tran">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 02/10/2019  - Creación en LibnegNet.RH
    ''' </history>
    Friend Sub GuardarImagen(abImagen() As Byte, ByVal Tabla As String, ByVal Campo As String, ByVal Condicion As String, ByVal cn As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByVal tran As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing)
        Dim cm As FirebirdSql.Data.FirebirdClient.FbCommand = Nothing
        Dim strSQL As String

        strSQL = "UPDATE " & Tabla & " SET " & Campo & " = @" & Campo & " WHERE " & Condicion

        If tran Is Nothing Then
            cm = New FirebirdSql.Data.FirebirdClient.FbCommand(strSQL, cn)
        Else
            cm = New FirebirdSql.Data.FirebirdClient.FbCommand(strSQL, cn, tran)
        End If

        Dim pParam As New FirebirdSql.Data.FirebirdClient.FbParameter("@" & Campo, FirebirdSql.Data.FirebirdClient.FbDbType.Binary, abImagen.Length)
        pParam.Value = abImagen
        cm.Parameters.Add(pParam)
        cm.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Obtiene el valor de la suma del maximo del campo especificado más 1 en STRING.
    ''' </summary>
    ''' <param name="Tabla">Nombre de la tabla que contiene el campo a obtener su consecutivo</param>
    ''' <param name="Campo">Nombre del campo del cual se requiere el valor máximo mas 1</param>
    ''' <param name="Conexion">Conexión Activa de FIREBIRD</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns> Devuelve el valor de la suma del maximo del campo especificado más 1 en STRING</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 26/04/2012 - Adaptación para VALNOFEN
    ''' 06/03/2009 - Cuando el valor maximo es nulo devuelve 1
    ''' </history> 
    Friend Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As String
        Dim dsMaximo As DataSet = Nothing
        If Transaccion Is Nothing Then
            dsMaximo = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, "maximo", Conexion, Nothing)
        Else
            dsMaximo = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla, "maximo", Conexion, Transaccion)
        End If
        With dsMaximo
            If IsDBNull(.Tables("maximo").Rows(0).Item("maximo")) Then
                f_strMaximoMas1 = 1
            Else
                f_strMaximoMas1 = .Tables("maximo").Rows(0).Item("maximo") + 1
            End If
        End With
    End Function

    ''' <summary>
    ''' Obtiene el valor de la suma del maximo del campo especificado más 1 en STRING. Con filtro de condición
    ''' </summary>
    ''' <param name="Tabla">Nombre de la tabla que contiene el campo a obtener su consecutivo</param>
    ''' <param name="Campo">Nombre del campo del cual se requiere el valor máximo mas 1</param>
    ''' <param name="Condicion">Consulta que se le aplicara a la obtener el valor de la función</param>
    ''' <param name="Conexion">Conexión Activa de FIREBIRD</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns> Devuelve el valor de la suma del maximo del campo especificado más 1 en STRING</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 26/04/2012 - Adaptación para VALNOFEN
    ''' </history> 
    Friend Function f_strMaximoMas1(ByVal Tabla As String, ByVal Campo As String, ByVal Condicion As String, ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As String
        Dim dsMaximo As DataSet = Nothing
        If Transaccion Is Nothing Then
            dsMaximo = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion, Nothing)
        Else
            dsMaximo = f_dsDataSet("SELECT MAX(CAST(" & Campo & " AS NUMERIC)) AS Maximo FROM " & Tabla & " " & IIf(Condicion <> "", "WHERE " & Condicion, ""), "maximo", Conexion, Transaccion)
        End If
        With dsMaximo
            If IsDBNull(.Tables("maximo").Rows(0).Item("maximo")) Then
                f_strMaximoMas1 = 1
            Else
                f_strMaximoMas1 = .Tables("maximo").Rows(0).Item("maximo") + 1
            End If
        End With
    End Function


    ''' <summary>
    ''' Este método realiza una sentencia SQL(SELECT) en la base de datos, carga el resultado en un DataSet que crea y devuelve, el cual está conformado con tablas/vistas.
    ''' Este método reemplaza al método ExecuteDataSet() de la clase BDManager
    ''' </summary>
    ''' <param name="Query">La sentencia SQL (SELECT) a ejecutar en la base de datos</param>
    ''' <param name="Tabla">Nombre que se le da a la tabla que carga con los datos obtenidos</param>
    ''' <param name="Conexion">Conexión Activa de FIREBIRD</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns> Devuelve un objeto DataSet lleno con las tablas/vistas </returns>
    ''' <remarks>Este método reemplaza al método ExecuteDataSet() de la clase BDManager</remarks>
    ''' <history> 
    ''' 08/12/2014 - Se mantiene las tablas en el dataset. Cuando se cargaba un reports no se podia trabajar con las columnas
    ''' 26/04/2012 - Adaptación para VALNOFEN
    ''' 22/06/2010 - Creación en LibnegNet.RH
    ''' </history>
    Friend Function f_dsDataSet(ByVal Query As String, ByVal Tabla As String, _
                                ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, _
                                Optional ByVal Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As DataSet
        Dim adp As New FirebirdSql.Data.FirebirdClient.FbDataAdapter()
        Dim ds As New DataSet()
        ds = New DataSet()
        If Transaccion Is Nothing Then
            adp.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand(Query, Conexion)
        Else
            adp.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand(Query, Conexion, Transaccion)
        End If
        adp.Fill(ds, Tabla)
        Return ds
    End Function

    ''' <summary>
    ''' Deshacer las operaciones que se realizan dentro de una transacción 
    ''' </summary>
    ''' <param name="Transaccion">Objeto que realiza una transacción en la BD</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 18/03/2009 - Creación
    '''</history>
    Friend Sub DeshacerTransaccion(ByVal Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction)
        On Error Resume Next
        Transaccion.Rollback()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Permite aplicar un SQL (Delete o Insert) agregando el objeto Command que se recibe como parámetro.
    ''' </summary>
    ''' <param name="SQL">Consulta sql a ejecutar</param>
    ''' <param name="Conexion">Conexión Activa de FIREBIRD</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns>Valor entero con el que se devuelve el objeto Command</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 26/04/2012 - Adaptación para VALNOFEN
    ''' 22/01/2010 - Creación en LibnegNet.RH
    ''' </history> 
    Friend Function f_intSQL(ByVal SQL As String, ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As Integer
        Dim Commando As New FirebirdSql.Data.FirebirdClient.FbCommand(SQL, Conexion)
        If Not Transaccion Is Nothing Then
            Commando.Transaction = Transaccion
        End If
        Dim intRetorno As Integer = Commando.ExecuteNonQuery()
        Commando = Nothing
        Return intRetorno
    End Function

    ''' <summary>
    ''' Obtiene el valor (string) de un campo determinado
    ''' </summary>
    ''' <param name="Tabla"> Nombre de la tabla en la que se extraerá el campo </param>
    ''' <param name="CampoDevolver"> Nombre del campo que se utilizara para obtener su valor</param>   
    ''' <param name="Conexion">Conexión Activa de FIREBIRD</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns>Si el campo especificado existe en la tabla entonces obtiene el valor de un campo determinado en STRING. Si el campo
    ''' especificado no existe entonces devuelve un String vacío</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 26/04/2012 - Adaptación para VALNOFEN
    ''' 19/02/2010 - Creación en LibnegNet.RH
    ''' </history> 
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As String
        Dim strValor As String = ""
        Dim dsDataSet As DataSet
        If Transaccion Is Nothing Then
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion, Nothing)
        Else
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion, Transaccion)
        End If
        With dsDataSet.Tables(0)
            If .Rows.Count > 0 AndAlso Not IsDBNull(.Rows(0)(0)) Then
                strValor = .Rows(0)(0)
            End If
        End With
        dsDataSet.Dispose()
        f_strCampo = strValor
    End Function

    ''' <summary>
    ''' Obtiene el valor (string) de un campo determinado
    ''' </summary>
    ''' <param name="Tabla"> Nombre de la tabla en la que se extraerá el campo </param>
    ''' <param name="CampoDevolver"> Nombre del campo que se utilizara para obtener su valor</param>   
    ''' <param name="Condicion">Condicion que se le aplicara a la tabla para extraer el valor, debe escribirse sin la palabra WHERE</param>
    ''' <param name="Conexion">Conexión Activa de FIREBIRD</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns>Si el campo especificado existe en la tabla entonces obtiene el valor de un campo determinado en STRING. Si el 
    ''' campo especificado no existe entonces devuelve un String vacío</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 26/04/2012 - Adaptación para VALNOFEN
    ''' 19/02/2010 - Creación en LibnegNet.RH
    ''' </history> 
    Friend Function f_strCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As String
        Dim strValor As String = ""
        Dim dsDataSet As DataSet
        If Transaccion Is Nothing Then
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion, Nothing)
        Else
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion, Transaccion)
        End If
        With dsDataSet.Tables(0)
            If .Rows.Count > 0 AndAlso Not IsDBNull(.Rows(0)(0)) Then
                strValor = .Rows(0)(0)
            End If
        End With
        f_strCampo = strValor
    End Function

    ''' <summary>
    ''' Obtiene el valor de un campo determinado para uso en compilación externa o vínculada 
    ''' generada por el SAPIENS Developer
    ''' </summary>
    ''' <param name="Tabla"> Nombre de la tabla en la que se extraerá el campo </param>
    ''' <param name="CampoDevolver"> Nombre del campo que se utilizara para obtener su valor</param>   
    ''' <param name="Conexion">Conexión Activa de FIREBIRD</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns>Si el campo especificado existe en la tabla entonces obtiene el valor de un campo determinado en OBJECT. Si el 
    ''' campo especificado no existe o es vacio entonces devuelve un NOTHING</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 26/04/2012 - Adaptación para VALNOFEN
    ''' 18/03/2009 - Creación a partir de la clase UtilPgm de Sapiens
    ''' </history> 
    Friend Function f_objCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As Object
        Dim objValor As Object = Nothing
        Dim dsDataSet As DataSet
        If Transaccion Is Nothing Then
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion, Nothing)
        Else
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla, "tabla", Conexion, Transaccion)
        End If
        With dsDataSet.Tables(0)
            If .Rows.Count > 0 AndAlso Not IsDBNull(.Rows(0)(0)) Then
                objValor = .Rows(0)(0)
            End If
        End With
        dsDataSet.Dispose()
        f_objCampo = objValor
    End Function

    ''' <summary>
    ''' Obtiene el valor (object) de un campo determinado para uso en compilación externa o vínculada 
    ''' generada por el SAPIENS Developer
    ''' </summary>
    ''' <param name="Tabla"> Nombre de la tabla en la que se extraerá el campo </param>
    ''' <param name="CampoDevolver"> Nombre del campo que se utilizara para obtener su valor</param>   
    ''' <param name="Condicion">Condicion que se le aplicara a la tabla para extraer el valor, debe escribirse sin la palabra WHERE</param>
    ''' <param name="Conexion">Conexión Activa de FIREBIRD</param>
    ''' <param name="Transaccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns>Si el campo especificado existe en la tabla entonces obtiene el valor de un campo determinado en OBJECT. Si el 
    ''' campo especificado no existe o es vacio entonces devuelve un NOTHING</returns>
    ''' <remarks></remarks>
    ''' <history> 
    ''' 26/04/2012 - Adaptación para VALNOFEN
    ''' 18/03/2009 - Creación a partir de la clase UtilPgm de Sapiens
    ''' </history> 
    Friend Function f_objCampo(ByRef Tabla As String, ByRef CampoDevolver As String, ByRef Condicion As String, ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByRef Transaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As Object
        Dim objValor As Object = Nothing
        Dim dsDataSet As DataSet
        If Transaccion Is Nothing Then
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion, Nothing)
        Else
            dsDataSet = f_dsDataSet("SELECT " & CampoDevolver & " FROM " & Tabla & " WHERE " & Condicion, "tabla", Conexion, Transaccion)
        End If
        With dsDataSet.Tables(0)
            If .Rows.Count > 0 AndAlso Not IsDBNull(.Rows(0)(0)) Then
                objValor = .Rows(0)(0)
            End If
        End With
        f_objCampo = objValor
    End Function

    ''' <summary>
    ''' Verifica si existe un valor en una tabla de FIREBIRD SQL
    ''' </summary>
    ''' <param name="Tabla">Tabla donde se va a buscar</param>
    ''' <param name="Condicion">Condición con la cual se va buscar el valor en la tabla</param>
    ''' <param name="Campo">Nombre del campo para buscar el valor</param>
    ''' <param name="Conexion">Instancia Activa de FIREBIRD SQL</param>
    ''' <param name="Transacccion">Si requiere indicar que el comando SQL se ejecuta bajo una transacción debe 
    ''' indicarla en este argumento. Valor Predeterminado Nothing</param>
    ''' <returns>TRUE si lo encuentra o FALSE si no existe o se genera error en SQL</returns>
    ''' <remarks>Cuando se presenta error en la consulta, esta función
    '''          Captura el error y pierde el foco de procesamiento de
    '''          la instrucción que la invocó</remarks>    
    Friend Function f_blnEncontrado(Tabla As String, Condicion As String, Campo As String, ByVal Conexion As FirebirdSql.Data.FirebirdClient.FbConnection, Optional ByRef Transacccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing) As Boolean
        Dim dsDataSet As DataSet
        Dim strSQL As String

        strSQL = "SELECT " & IIf(Trim(Campo) = "", "*", Trim(Campo)) & " " & _
                 "FROM " & Trim(Tabla) & " " & _
                 "WHERE " & Condicion

        On Error GoTo GestErr
        If Transacccion Is Nothing Then
            dsDataSet = f_dsDataSet(strSQL, "tabla", Conexion, Nothing)
        Else
            dsDataSet = f_dsDataSet(strSQL, "tabla", Conexion, Transacccion)
        End If

        Return (dsDataSet.Tables(0).Rows.Count > 0)

GestErr:
        Dim strSeparador As String = ""
        f_blnError(strSeparador)
        Exit Function
    End Function

#End Region

#End Region

#Region "Métodos de Conexiones, generador de la conexión"

    Friend Function AbrirConexion(ByVal ConnectionString As String, ByRef cnActual As SqlClient.SqlConnection) As Object
        Dim cs As New ConexionServer

        If cnActual.State <> ConnectionState.Closed Then
            cnActual.Close()
            cnActual.Dispose()
        End If

        cs.ConnectionString = ConnectionString
        cs.Conectar()

        Return cs.Conexion
    End Function

    Friend Function AbrirConexion(ByVal ConnectionString As String, ByRef cnActual As FirebirdSql.Data.FirebirdClient.FbConnection) As Object
        Dim cs As New ConexionServer

        If cnActual.State <> ConnectionState.Closed Then
            cnActual.Close()
            cnActual.Dispose()
        End If

        cs.ConnectionString = ConnectionString
        cs.Conectar()

        Return cs.Conexion
    End Function

    Private Class ConexionServer
        Private sqlConnection As SqlClient.SqlConnection
        Private FbConnection As FirebirdSql.Data.FirebirdClient.FbConnection
        Private m_ConnectionString As String
        Private m_Conexion As Object
        Public Property ConnectionString() As String
            Set(ByVal Value As String)
                m_ConnectionString = Value
            End Set
            Get
                Return m_ConnectionString
            End Get
        End Property
        Public Property Conexion() As Object
            Set(ByVal Value As Object)
                m_Conexion = Value
            End Set
            Get
                Return m_Conexion
            End Get
        End Property
        Friend Sub Conectar()
            If g_strTipoServidor = "SQL SERVER" Then
                sqlConnection = New SqlClient.SqlConnection
                sqlConnection.ConnectionString = Me.ConnectionString
                sqlConnection.Open()
                m_Conexion = sqlConnection
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                FbConnection = New FirebirdSql.Data.FirebirdClient.FbConnection
                FbConnection.ConnectionString = Me.ConnectionString
                FbConnection.Open()
                m_Conexion = FbConnection
            End If
        End Sub

    End Class


#End Region

End Module
