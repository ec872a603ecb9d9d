''' <summary>
''' The shared tool bar the main form hands to the children (ts). The children look its buttons up by
''' name in any letter case ("tsbNuevo", "tsbnuevo"), as Windows Forms on .NET allows; Mono's item
''' collection compares names exactly, so on Mono the bar gets a collection that ignores case.
''' </summary>
Public Class BarraComun
    Inherits ToolStrip

    Private Class Coleccion
        Inherits ToolStripItemCollection

        Public Sub New(owner As ToolStrip)
            MyBase.New(owner, New ToolStripItem() {})
        End Sub

        Default Public Overrides ReadOnly Property Item(key As String) As ToolStripItem
            Get
                For Each i As ToolStripItem In Me
                    If String.Equals(i.Name, key, StringComparison.OrdinalIgnoreCase) Then Return i
                Next
                Return Nothing
            End Get
        End Property
    End Class

    Public Sub New()
        MyBase.New()
        Dim campo = GetType(ToolStrip).GetField("items", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim interno = GetType(ToolStripItemCollection).GetField("internal_created", BindingFlags.NonPublic Or BindingFlags.Instance)
        If campo Is Nothing OrElse interno Is Nothing Then Return
        Dim c As New Coleccion(Me)
        interno.SetValue(c, True)
        campo.SetValue(Me, c)
    End Sub
End Class
