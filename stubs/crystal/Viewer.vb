' Stand-in for Crystal Reports' Windows Forms viewer (CrystalDecisions.Windows.Forms); no layout: it shows the
' formula values and selection formula of its ReportDocument above a grid of the rows given to SetDataSource.

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Global.System.Windows.Forms.UserControl

        Private ReadOnly _header As New Global.System.Windows.Forms.TextBox()
        Private ReadOnly _grid As New Global.System.Windows.Forms.DataGridView()
        Private _reportSource As Object

        Public Property ActiveViewIndex As Integer = -1
        Public Property SelectionFormula As String = ""
        Public Property ViewTimeSelectionFormula As String = ""
        Public Property DisplayGroupTree As Boolean = True
        Public ReadOnly Property ZoomLevel As Integer = 100

        Public Sub New()
            _header.Multiline = True
            _header.ReadOnly = True
            _header.Dock = Global.System.Windows.Forms.DockStyle.Top
            _header.Height = 80
            _header.ScrollBars = Global.System.Windows.Forms.ScrollBars.Vertical
            _grid.Dock = Global.System.Windows.Forms.DockStyle.Fill
            _grid.ReadOnly = True
            _grid.AllowUserToAddRows = False
            Controls.Add(_grid)
            Controls.Add(_header)
        End Sub

        ''' <summary>The ReportDocument shown (Nothing clears the view).</summary>
        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(value As Object)
                _reportSource = value
                ShowReport()
            End Set
        End Property

        ''' <summary>The grid showing the rows (read by tests and callers that look at the shown data).</summary>
        Public ReadOnly Property Grid As Global.System.Windows.Forms.DataGridView
            Get
                Return _grid
            End Get
        End Property

        Public ReadOnly Property HeaderText As String
            Get
                Return _header.Text
            End Get
        End Property

        Public Sub Zoom(zoomLevel As Integer)
            _ZoomLevel = zoomLevel
        End Sub

        Public Overrides Sub Refresh()
            ShowReport()
            MyBase.Refresh()
        End Sub

        ''' <summary>Prints the shown report (to a file, see ReportDocument.PrintToPrinter).</summary>
        Public Sub PrintReport()
            Dim rd As ReportDocument = TryCast(_reportSource, ReportDocument)
            If rd IsNot Nothing Then rd.PrintToPrinter(1, False, 0, 0)
        End Sub

        Private Sub ShowReport()
            Dim rd As ReportDocument = TryCast(_reportSource, ReportDocument)
            If rd Is Nothing Then
                _header.Text = ""
                _grid.DataSource = Nothing
                Return
            End If
            Dim lines As New List(Of String)
            lines.Add(rd.FileName)
            For Each f As FormulaFieldDefinition In rd.DataDefinition.FormulaFields
                lines.Add(f.Name & ": " & f.Text)
            Next
            If rd.RecordSelectionFormula <> "" Then lines.Add(rd.RecordSelectionFormula)
            _header.Text = String.Join(Environment.NewLine, lines)
            _grid.DataSource = rd.Table
        End Sub
    End Class

End Namespace
