' Opens Crystal Reports with a header and data from a SQL query, fills a status combo box, and
' exchanges codes with selection and registration forms. Each dialog helper writes the incoming
' code into the form's g_strEnviar, shows the form modally, and reads g_strEnviar back into the
' caller's ByRef variable. The report routines follow one sequence: check the "Seleccionar"
' permission, load the .rpt file from the Reportes folder, set the header formulas, bind the query
' result, and show frmReporteNet only when rows came back. They rely on the shared module state
' g_strConexion, g_strNombreEntidad, g_strInformacion, g_strApp and g_blnEditando.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports SySObjects.SQLS
Imports FirebirdSql.Data

Module Procedimientos
    ''' <summary>
    ''' An empty Table means Field names a formula field rather than a database column. Only
    ''' SortFields(0) is replaced, so the loaded report must already define at least one sort field.
    ''' </summary>
    Friend Sub SortFields(ByVal ReportDocument As ReportDocument, ByVal Table As String, ByVal Field As String, ByVal SortDireccion As SortDirection)
        Dim ObjField As FieldDefinition
        If Table = "" Then
            ObjField = ReportDocument.DataDefinition.FormulaFields(Field)
        Else
            ObjField = ReportDocument.Database.Tables(Table).Fields(Field)
        End If
        ReportDocument.DataDefinition.SortFields(0).Field = ObjField
        ReportDocument.DataDefinition.SortFields(0).SortDirection = SortDireccion
    End Sub
    ''' <summary>
    ''' Pads strCadena on the right with "*" up to lLongitud characters. For example, "AB" with 5
    ''' becomes "AB***". A string already at or over the length is returned unchanged.
    ''' </summary>
    Friend Function CompletarAsteriscosFinal(ByVal strCadena As String, ByVal lLongitud As Byte) As String
        Dim strAsteriscos As String = ""
        Dim i As Byte

        ' The subtraction is done as Integer, and Math.Max clamps a negative gap to 0, so a loop
        ' of 1 To 0 runs no times.
        For i = 1 To CByte(Math.Max(0, lLongitud - Len(strCadena)))
            strAsteriscos = strAsteriscos & "*"
        Next i
        Return strCadena & strAsteriscos
    End Function
    ''' <summary>
    ''' A new record can only be "1. Activo". The other three states are offered only while editing,
    ''' so when EstaEditando is False only index 0 is valid for intSelectedIndex.
    ''' </summary>
    Friend Sub LlenarEstadoTercero(ByVal Cbo As ComboBox, ByVal EstaEditando As Boolean, Optional ByVal intSelectedIndex As Integer = 0)
        With Cbo.Items
            .Clear()
            .Add("1. Activo")
            If EstaEditando Then
                .Add("2. Pensionado")
                .Add("3. Retirado")
                .Add("4. Otro")
            End If
            If .Count > 0 Then Cbo.SelectedIndex = intSelectedIndex
        End With
    End Sub
    ''' <summary>
    ''' The code comes back from the form's g_strEnviar, so the caller's variable holds whatever the
    ''' form leaves there when it closes.
    ''' </summary>
    Friend Sub SeleccionarTerceroEliminar(ByRef strCodigo As String)
        With My.Forms.frmElimiarTerceroHojavida
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub
    Friend Sub SeleccionarCargo(ByRef strCodigo As String)
        With My.Forms.frmCargoSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub
    ''' <summary>
    ''' While a record is being edited (g_blnEditando), the registration form is not opened and
    ''' strCodigo is left as it was.
    ''' </summary>
    Friend Sub CrearCargo(ByRef strCodigo As String)
        If Not g_blnEditando Then
            With My.Forms.frmCargoRegistro
                .g_strEnviar = strCodigo
                .ShowDialog()
                strCodigo = .g_strEnviar
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same guard as CrearCargo: the form is skipped while g_blnEditando is set.
    ''' </summary>
    Friend Sub Crearespecialidad(ByRef strCodigo As String)
        If Not g_blnEditando Then
            With My.Forms.frmespecialidadRegistro
                .g_strEnviar = strCodigo
                .ShowDialog()
                strCodigo = .g_strEnviar
            End With
        End If
    End Sub

    Friend Sub SeleccionarCentroCosto(ByRef strCodigo As String)
        With My.Forms.frmCentroCostoSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub
    Friend Sub SeleccionarTercero(ByRef strCodigo As String)
        With My.Forms.frmTerceroSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub
    Friend Sub SeleccionarProfesion(ByRef strCodigo As String)
        With My.Forms.frmProfesionSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub

    Friend Sub SeleccionarEspecialidad(ByRef strCodigo As String)
        With My.Forms.frmEspecialidadSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub
    ''' <summary>
    ''' Without the Select permission, the routine returns before any report is loaded or any
    ''' message is shown.
    ''' </summary>
    Friend Sub ImprimirReporte(ByVal strTablaVista As String, ByVal strArchivoReporte As String, ByVal shoConstantePermiso As Short, ByVal strTitulos As String, Optional ByVal strCondicion As String = Nothing, Optional ByVal blnIncluyeWHERE As Boolean = False)

        On Error GoTo err_Rep
        'Verificar si el usuario tiene permisos
        Dim strComandoSQL As String
        Dim dm As clsPermiso
        dm = f_Permiso("Seleccionar", shoConstantePermiso, g_strConexion)
        If Not dm.PermisoSelect Then Exit Sub
        'CARGAR EL REPORTE
        Dim ObjF As frmReporteNet = My.Forms.frmReporteNet

        Cursor.Current = Cursors.WaitCursor

        ObjF.Text = strTitulos
        With ObjF.g_Reporte
            ' The .rpt file is looked up in a Reportes folder under the application's directory.
            .Load(My.Application.Info.DirectoryPath & "\Reportes\" & strArchivoReporte)
            'ENCABEZADO DE LA EMPRESA
            .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
            .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
            'TITULOS DEL REPORTE
            .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase(strTitulos) & "'"
            'CREAR COMANDO SQL
            If strCondicion = Nothing Then
                strComandoSQL = "SELECT * FROM " & strTablaVista
            Else
                ' With blnIncluyeWHERE, the condition is appended after a space as written and
                ' must carry its own WHERE or other clause. Otherwise " WHERE " is inserted, so
                ' "vw_x" with "activo=1" becomes "SELECT * FROM vw_x WHERE activo=1".
                If blnIncluyeWHERE Then
                    strComandoSQL = "SELECT * FROM " & strTablaVista & " " & strCondicion
                Else
                    strComandoSQL = "SELECT * FROM " & strTablaVista & " WHERE " & strCondicion
                End If
            End If
            .SetDataSource(f_dtDataTable(strComandoSQL, g_strConexion))
            ' With no rows, the user is told there is nothing to print and the viewer form is
            ' never shown.
            If .Rows.Count = 0 Then
                Cursor.Current = Cursors.Arrow
                MessageBox.Show("No hay datos a imprimir", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Cursor.Current = Cursors.Arrow
            ObjF.ShowDialog()
            ObjF = Nothing
        End With
err_Rep:
        Dim str As String = ""
        f_blnError(str)
    End Sub
    ''' <summary>
    ''' Extends the first overload with two optional header lines and an ORDER BY, and reports any
    ''' exception in a message box instead of the On Error handler.
    ''' </summary>
    Friend Sub ImprimirReporte(ByVal strTablaVista As String, ByVal strArchivoReporte As String, ByVal shoConstantePermiso As Short, ByVal strTitulos As String, ByVal strTitulos1 As String, ByVal strTitulos2 As String, Optional ByVal strCondicion As String = Nothing, Optional ByVal blnIncluyeWHERE As Boolean = False, Optional ByVal strOrdenadoPor As String = "")

        Try
            'Verificar si el usuario tiene permisos
            Dim dm As clsPermiso
            dm = f_Permiso("Seleccionar", shoConstantePermiso, g_strConexion)
            If dm.PermisoSelect = False Then Exit Sub

            'CARGAR EL REPORTE
            Dim ObjF As frmReporteNet = My.Forms.frmReporteNet
            Dim strComandoSQL As String
            Dim strorden As String = ""
            Cursor.Current = Cursors.WaitCursor
            ObjF.Text = strTitulos
            With ObjF.g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\" & strArchivoReporte)
                'ENCABEZADO DE LA EMPRESA
                .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
                'TITULOS DEL REPORTE
                .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase(strTitulos) & "'"

                ' The "intervalo" and "fecha" formulas are set only for non-empty texts, so
                ' otherwise the report keeps the formula text defined in the .rpt file.
                If strTitulos1 IsNot Nothing And strTitulos1 <> "" Then
                    .DataDefinition.FormulaFields("intervalo").Text = "'" & UCase(strTitulos1) & "'"
                End If

                If strTitulos2 IsNot Nothing And strTitulos2 <> "" Then
                    .DataDefinition.FormulaFields("fecha").Text = "'" & UCase(strTitulos2) & "'"
                End If

                ' The ORDER BY is appended last, after any condition. For example, table "vw_x",
                ' condition "activo=1" and order "nombre" give "SELECT * FROM vw_x WHERE activo=1
                ' ORDER BY nombre".
                If (strOrdenadoPor <> "") Then
                    strorden = " ORDER BY " + strOrdenadoPor
                Else
                    strorden = ""
                End If

                'CREAR COMANDO SQL
                If strCondicion = Nothing Then
                    strComandoSQL = "SELECT * FROM " + strTablaVista + strorden
                Else
                    If blnIncluyeWHERE Then
                        strComandoSQL = "SELECT * FROM " + strTablaVista + " " + strCondicion + strorden
                    Else
                        strComandoSQL = "SELECT * FROM " + strTablaVista + " WHERE " + strCondicion + strorden
                    End If
                End If
                .SetDataSource(f_dtDataTable(strComandoSQL, g_strConexion))

                If .Rows.Count = 0 Then
                    Cursor.Current = Cursors.Arrow
                    MessageBox.Show("No hay datos a imprimir", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End With
            Cursor.Current = Cursors.Arrow
            ObjF.ShowDialog()
            ObjF = Nothing
        Catch ex As Exception
            ' The cursor is reset here because an exception may be thrown after the wait cursor
            ' was set.
            Cursor.Current = Cursors.Arrow
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The caller passes the complete SQL statement, so no SELECT, WHERE or ORDER BY text is added.
    ''' Permission check, header formulas and the empty-result check match ImprimirReporte.
    ''' </summary>
    Friend Sub ImprimirReporteComando(ByVal strComandoSQL As String, ByVal strArchivoReporte As String, ByVal shoConstantePermiso As Short, ByVal strTitulos As String)

        On Error GoTo err_Rep
        'Verificar si el usuario tiene permisos
        Dim dm As clsPermiso
        dm = f_Permiso("Seleccionar", shoConstantePermiso, g_strConexion)
        If Not dm.PermisoSelect Then Exit Sub
        'CARGAR EL REPORTE
        Dim ObjF As frmReporteNet = My.Forms.frmReporteNet

        Cursor.Current = Cursors.WaitCursor
        ObjF.Text = strTitulos
        With ObjF.g_Reporte
            .Load(My.Application.Info.DirectoryPath & "\Reportes\" & strArchivoReporte)
            'ENCABEZADO DE LA EMPRESA
            .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
            .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
            'TITULOS DEL REPORTE
            .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase(strTitulos) & "'"
            .SetDataSource(f_dtDataTable(strComandoSQL, g_strConexion))
            If .Rows.Count = 0 Then
                Cursor.Current = Cursors.Arrow
                MessageBox.Show("No hay datos a imprimir", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Cursor.Current = Cursors.Arrow
            ObjF.ShowDialog()
            ObjF = Nothing
        End With
err_Rep:
        Dim str As String = ""
        f_blnError(str)
    End Sub
End Module
