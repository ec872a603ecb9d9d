' Helper routines for the payroll forms: they set the first sort field of a Crystal report, pad
' text with asterisks, check whether a date falls in a closed period, build a dd/MM/yyyy date from
' month, year and day controls, and add hash columns to a table. They rely on the shared
' connection string, connection and transaction declared in Variables.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects.SQL

Module Procedimientos

    
    ''' <summary>
    ''' An empty Table picks a formula field by name instead of a database field. Only SortFields(0)
    ''' is replaced, so the report must already define at least one sort field.
    ''' </summary>
    Friend Sub SortFields(ByVal ReportDocument As ReportDocument, ByVal Table As String, ByVal Field As String, ByVal SortDireccion As SortDirection)
        Dim FldDef As FieldDefinition
        If Table = "" Then
            FldDef = ReportDocument.DataDefinition.FormulaFields(Field)
        Else
            FldDef = ReportDocument.Database.Tables(Table).Fields(Field)
        End If
        ReportDocument.DataDefinition.SortFields(0).Field = FldDef
        ReportDocument.DataDefinition.SortFields(0).SortDirection = SortDireccion
    End Sub

    

    ''' <summary>
    ''' Pads on the right up to lLongitud characters, so "ab" with 5 gives "ab***". Math.Max turns a
    ''' negative gap into zero, so "abcdef" with 4 comes back unchanged.
    ''' </summary>
    Public Function CompletarAsteriscosFinal(ByVal strCadena As String, ByVal lLongitud As Byte) As String
        Dim i As Byte

        Dim strAsteriscos As String = ""

        For i = 1 To Math.Max(0, lLongitud - Len(strCadena))
            strAsteriscos = strAsteriscos & "*"
        Next
        CompletarAsteriscosFinal = strCadena & strAsteriscos
    End Function

    ''' <summary>
    ''' Returns True when no con_periodo_cierre row spans the date, with both bounds compared as
    ''' yyyyMMdd text. A matching row shows a message and returns False. An error jumps to
    ''' f_blnError and leaves the result at its default False.
    ''' </summary>
    Friend Function f_dblPeriodoCerrado(ByVal strFecha As String) As Boolean

        Dim dtbDatos As DataTable

        On Error GoTo L0


        dtbDatos = SqlS.f_dtDataTable("SELECT * FROM con_periodo_cierre WHERE fecha_inicial <='" & _
        Format(CDate(strFecha), "yyyyMMdd") & "' AND fecha_final >='" & Format(CDate(strFecha), "yyyyMMdd") & "'", g_strConexion)

        If dtbDatos.Rows.Count > 0 Then
            MsgBox("No se puede realizar esta operación porque el período se encuentra cerrado.", MsgBoxStyle.Information, g_strApp)
            f_dblPeriodoCerrado = False
        Else
            f_dblPeriodoCerrado = True
        End If
        Exit Function

L0:

        Dim strValidacion As String = ""

        f_blnError(strValidacion)

    End Function

    Friend Sub ComponerFecha(ByVal cboMes As ComboBox, ByVal txtAño As TextBox, ByRef txtDia As TextBox, ByRef txtFecha As TextBox)

        If cboMes.Text = "" Then Exit Sub

        Dim lngMes As Integer
        Dim lngUltimoDía As Integer

        lngMes = ItemData(cboMes)

        lngUltimoDía = f_intUltimoDia(txtAño.Text, lngMes)
        ' The typed day is clamped to the value f_intUltimoDia gives for the year and month before
        ' the Date is built, so 31 in a 30-day month becomes 30. The comparison works on text only
        ' because Option Strict Off converts it.
        If lngUltimoDía < txtDia.Text Then
            txtDia.Text = lngUltimoDía
        End If

        txtFecha.Text = Format(New Date(txtAño.Text, lngMes, txtDia.Text), "dd/MM/yyyy")

    End Sub

    
    Friend Sub VerificarCampos(ByVal strTabla As String, ByVal strFechaInicio As String, ByVal strFechaFinal As String)

        ' Only c1 is looked up, and its presence is taken to mean all three columns exist. When c1
        ' is absent, the columns are added and every row gets the MD5 values of both dates and of
        ' "N", all in one transaction on the shared cn.
        If Not f_blnEncontrado("INFORMATION_SCHEMA.COLUMNS", "table_name ='" & strTabla & "'  AND column_name ='c1'", _
            "column_name", g_strConexion) Then

            g_Tran = cn.BeginTransaction()

            f_intSQL("ALTER TABLE " & strTabla & " ADD c1 varchar(32) ", cn, g_Tran)
            f_intSQL("ALTER TABLE " & strTabla & " ADD c2 varchar(32) ", cn, g_Tran)
            f_intSQL("ALTER TABLE " & strTabla & " ADD c3 varchar(32) ", cn, g_Tran)

            f_intSQL("UPDATE " & strTabla & " SET c1 ='" & MD5(strFechaInicio) & "', c2 ='" & MD5(strFechaFinal) & "', c3 ='" & MD5("N") & "'", cn, g_Tran)

            g_Tran.Commit()

        End If

    End Sub

End Module
