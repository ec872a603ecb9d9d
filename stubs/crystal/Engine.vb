' Stand-in for Crystal Reports' report engine (CrystalDecisions.CrystalReports.Engine); the real run time and the
' .rpt layouts are not available here. A ReportDocument keeps what the code gives it (report path, data, formula
' texts, selection formula, sort fields); the viewer shows that and PrintToPrinter/ExportToDisk write it to a file.

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly _dataDefinition As New DataDefinition()
        Private ReadOnly _database As New Database()
        Private ReadOnly _subreports As New Subreports()
        Private _table As DataTable

        ''' <summary>The .rpt path given to Load; "" until a report is loaded.</summary>
        Public ReadOnly Property FileName As String = ""
        Public Property RecordSelectionFormula As String = ""
        ''' <summary>What SetDataSource was given (a DataTable or DataSet).</summary>
        Public ReadOnly Property DataSource As Object
        Public ReadOnly Property LogonUser As String

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return _dataDefinition
            End Get
        End Property

        Public ReadOnly Property Database As Database
            Get
                Return _database
            End Get
        End Property

        Public ReadOnly Property Subreports As Subreports
            Get
                Return _subreports
            End Get
        End Property

        ''' <summary>The table the data source holds (the first of a DataSet); empty when none was given.</summary>
        Public ReadOnly Property Table As DataTable
            Get
                If _table Is Nothing Then _table = New DataTable()
                Return _table
            End Get
        End Property

        Public ReadOnly Property Rows As DataRowCollection
            Get
                Return Table.Rows
            End Get
        End Property

        ''' <summary>Keeps the path; the file need not exist (there is no layout to read).</summary>
        Public Sub Load(fileName As String)
            _FileName = If(fileName, "")
        End Sub

        ''' <summary>
        ''' openMethod is ignored here. Crystal Reports uses it to choose how the report file is
        ''' opened.
        ''' </summary>
        Public Sub Load(fileName As String, openMethod As OpenReportMethod)
            Load(fileName)
        End Sub

        ''' <summary>The stand-in opens no file or connection, so closing releases nothing.</summary>
        Public Sub Close()
        End Sub

        Public Sub SetDataSource(dataSource As Object)
            _DataSource = dataSource
            If TypeOf dataSource Is DataTable Then
                _table = DirectCast(dataSource, DataTable)
            ElseIf TypeOf dataSource Is DataSet AndAlso DirectCast(dataSource, DataSet).Tables.Count > 0 Then
                _table = DirectCast(dataSource, DataSet).Tables(0)
            Else
                _table = Nothing
            End If
        End Sub

        ''' <summary>
        ''' Only the user name is kept and the password is dropped. Crystal Reports applies both as
        ''' credentials to the report's tables.
        ''' </summary>
        Public Sub SetDatabaseLogon(user As String, password As String)
            _LogonUser = user
        End Sub

        ''' <summary>Writes the report to a text file in CRYSTAL_PRINT_DIR (default: the temp folder's crystal-print).</summary>
        Public Sub PrintToPrinter(nCopies As Integer, collated As Boolean, startPageN As Integer, endPageN As Integer)
            Dim dir As String = Environment.GetEnvironmentVariable("CRYSTAL_PRINT_DIR")
            If String.IsNullOrEmpty(dir) Then dir = Path.Combine(Path.GetTempPath(), "crystal-print")
            Directory.CreateDirectory(dir)
            Dim name As String = Path.GetFileNameWithoutExtension(FileName.Replace("\"c, "/"c))
            If name = "" Then name = "report"
            ExportToDisk(ExportFormatType.Text, Path.Combine(dir, name & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss_fff") & ".txt"))
        End Sub

        ''' <summary>
        ''' Every format except CharacterSeparatedValues writes the same tab-separated text. Crystal
        ''' Reports renders the chosen format, such as PDF or Excel.
        ''' </summary>
        Public Sub ExportToDisk(formatType As ExportFormatType, fileName As String)
            File.WriteAllText(fileName, ToText(If(formatType = ExportFormatType.CharacterSeparatedValues, ","c, ControlChars.Tab)), New UTF8Encoding(False))
        End Sub

        ''' <summary>The report as text: path, formula values, selection formula, then the rows (separated by sep).</summary>
        Public Function ToText(sep As Char) As String
            Dim sb As New StringBuilder()
            sb.AppendLine("Report: " & FileName)
            For Each f As FormulaFieldDefinition In DataDefinition.FormulaFields
                sb.AppendLine(f.Name & " = " & f.Text)
            Next
            If RecordSelectionFormula <> "" Then sb.AppendLine("Selection: " & RecordSelectionFormula)
            Dim t As DataTable = Table
            Dim cols As New List(Of String)
            For Each c As DataColumn In t.Columns
                cols.Add(Quote(c.ColumnName, sep))
            Next
            sb.AppendLine(String.Join(sep, cols))
            For Each r As DataRow In t.Rows
                Dim cells As New List(Of String)
                For Each v As Object In r.ItemArray
                    cells.Add(Quote(If(v Is Nothing OrElse IsDBNull(v), "", v.ToString()), sep))
                Next
                sb.AppendLine(String.Join(sep, cells))
            Next
            Return sb.ToString()
        End Function

        Private Shared Function Quote(s As String, sep As Char) As String
            If s.IndexOf(sep) >= 0 OrElse s.IndexOf(""""c) >= 0 OrElse s.IndexOf(ControlChars.Lf) >= 0 Then
                Return """" & s.Replace("""", """""") & """"
            End If
            Return s
        End Function
    End Class

    ''' <summary>
    ''' Looking up a name that is not present here creates and stores a new empty report under that
    ''' name.
    ''' </summary>
    Public Class Subreports
        Inherits List(Of ReportDocument)
        Private ReadOnly _byName As New Dictionary(Of String, ReportDocument)(StringComparer.OrdinalIgnoreCase)

        Default Public Overloads ReadOnly Property Item(name As String) As ReportDocument
            Get
                Dim r As ReportDocument = Nothing
                If Not _byName.TryGetValue(name, r) Then
                    r = New ReportDocument()
                    r.Load(name)
                    _byName(name) = r
                    Add(r)
                End If
                Return r
            End Get
        End Property
    End Class

    Public Class DataDefinition
        Public ReadOnly Property FormulaFields As New FormulaFieldDefinitions()
        Public ReadOnly Property SortFields As New SortFields()
        Public ReadOnly Property Tables As New Tables()
    End Class

    Public MustInherit Class FieldDefinition
        Public Property Name As String = ""
    End Class

    Public Class FormulaFieldDefinition
        Inherits FieldDefinition
        Public Property Text As String = ""
    End Class

    Public Class DatabaseFieldDefinition
        Inherits FieldDefinition
        Public Property TableName As String = ""
    End Class

    ''' <summary>Formula fields by name (no layout to declare them: a name is created when first used).</summary>
    Public Class FormulaFieldDefinitions
        Inherits List(Of FormulaFieldDefinition)

        Default Public Overloads ReadOnly Property Item(name As String) As FormulaFieldDefinition
            Get
                For Each f As FormulaFieldDefinition In Me
                    If String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Dim n As New FormulaFieldDefinition With {.Name = name}
                Add(n)
                Return n
            End Get
        End Property
    End Class

    Public Class SortField
        Public Property Field As FieldDefinition
        Public Property SortDirection As SortDirection = SortDirection.AscendingOrder
    End Class

    ''' <summary>Sort fields by position (created when first used).</summary>
    Public Class SortFields
        Inherits List(Of SortField)

        Default Public Overloads ReadOnly Property Item(index As Integer) As SortField
            Get
                While Count <= index
                    Add(New SortField())
                End While
                Return MyBase.Item(index)
            End Get
        End Property
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables()
    End Class

    Public Class Table
        Public Property Name As String = ""
        Public ReadOnly Property Fields As New DatabaseFieldDefinitions(Me)
    End Class

    Public Class Tables
        Inherits List(Of Table)

        Default Public Overloads ReadOnly Property Item(name As String) As Table
            Get
                For Each t As Table In Me
                    If String.Equals(t.Name, name, StringComparison.OrdinalIgnoreCase) Then Return t
                Next
                Dim n As New Table With {.Name = name}
                Add(n)
                Return n
            End Get
        End Property
    End Class

    Public Class DatabaseFieldDefinitions
        Inherits List(Of DatabaseFieldDefinition)
        Private ReadOnly _table As Table

        Public Sub New(table As Table)
            _table = table
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As DatabaseFieldDefinition
            Get
                For Each f As DatabaseFieldDefinition In Me
                    If String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Dim n As New DatabaseFieldDefinition With {.Name = name, .TableName = _table.Name}
                Add(n)
                Return n
            End Get
        End Property
    End Class

End Namespace
