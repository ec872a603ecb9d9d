' Stand-in (not the real library): Excel's COM interop, which cannot be had here; used by 009's exogenous-information export.
Namespace Global.Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' Stand-in for the spreadsheet program the exogenous-information export drives: the workbooks it
    ''' adds keep their cells, and making the application visible writes each sheet to a tab-separated
    ''' file in the temporary folder (exogena_&lt;n&gt;.xls), the file the user then opens.
    ''' </summary>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Private m_blnVisible As Boolean
        Public Property Visible As Boolean
            Get
                Return m_blnVisible
            End Get
            Set(ByVal value As Boolean)
                m_blnVisible = value
                If value Then
                    For Each libro As Workbook In Workbooks.Libros
                        For Each hoja As Worksheet In libro.Hojas
                            hoja.Guardar()
                        Next
                    Next
                End If
            End Set
        End Property
    End Class

    Public Class Workbooks
        Friend Libros As New List(Of Workbook)
        Public Function Add() As Workbook
            Dim libro As New Workbook
            Libros.Add(libro)
            Return libro
        End Function
    End Class

    Public Class Workbook
        Friend Hojas As New List(Of Worksheet)({New Worksheet})
        Public ReadOnly Property Sheets(ByVal Indice As Integer) As Worksheet
            Get
                Return Hojas(Indice - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private m_Celdas As New Dictionary(Of Point, Object)
        Private m_Filas As Integer, m_Columnas As Integer
        Public ReadOnly Property Columns As New Columnas
        Public Property Cells(ByVal Fila As Integer, ByVal Columna As Integer) As Object
            Get
                Dim valor As Object = Nothing
                m_Celdas.TryGetValue(New Point(Columna, Fila), valor)
                Return valor
            End Get
            Set(ByVal value As Object)
                m_Celdas(New Point(Columna, Fila)) = value
                m_Filas = Math.Max(m_Filas, Fila)
                m_Columnas = Math.Max(m_Columnas, Columna)
            End Set
        End Property
        ''' <summary>Path of the file written when the application was made visible.</summary>
        Public Property Archivo As String
        Friend Sub Guardar()
            Archivo = IO.Path.Combine(IO.Path.GetTempPath(), "exogena_" & Now.Ticks & ".xls")
            Using w As New IO.StreamWriter(Archivo, False, Text.Encoding.UTF8)
                For f As Integer = 1 To m_Filas
                    Dim celdas(m_Columnas - 1) As String
                    For c As Integer = 1 To m_Columnas
                        celdas(c - 1) = Convert.ToString(Cells(f, c))
                    Next
                    w.WriteLine(String.Join(vbTab, celdas))
                Next
            End Using
        End Sub
    End Class

    Public Class Columnas
        Public Sub AutoFit()
        End Sub
    End Class
End Namespace
