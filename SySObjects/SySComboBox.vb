Namespace SySObjects

    ''' <summary>
    ''' Combo box whose items carry IDs: ItemData / ItemData1 give the IDs of the selected item (or of item Index).
    ''' </summary>
    Public Class SySComboBox
        Inherits ComboBox

        Public Class Propiedades
            Public Property AllowNullValue As Boolean
            Public Property AutoTab As Boolean
            Public Property BackColorGotFocus As Color = Color.Empty
            Public Property BackColorLostFocus As Color = Color.Empty
        End Class

        Private ReadOnly m_SyS As New Propiedades

        Public ReadOnly Property SyS As Propiedades
            Get
                Return m_SyS
            End Get
        End Property

        ''' <summary>First ID of item Index (-1: the selected item); "" when there is none.</summary>
        Public ReadOnly Property ItemData(Optional Index As Integer = -1) As String
            Get
                Return LeerId(Elemento(Index), "ItemData")
            End Get
        End Property

        ''' <summary>Second ID of item Index (-1: the selected item); "" when there is none.</summary>
        Public ReadOnly Property ItemData1(Optional Index As Integer = -1) As String
            Get
                Return LeerId(Elemento(Index), "ItemData1")
            End Get
        End Property

        Private Function Elemento(Index As Integer) As Object
            If Index = -1 Then Index = SelectedIndex
            If Index < 0 OrElse Index >= Items.Count Then Return Nothing
            Return Items(Index)
        End Function

        ''' <summary>
        ''' Reads the ID property of a list item. An item class that names its first ID otherwise gives it
        ''' from its first String property that is neither Name nor ItemData1.
        ''' </summary>
        Friend Shared Function LeerId(Item As Object, Nombre As String) As String
            If Item Is Nothing Then Return ""
            Dim t = Item.GetType()
            Dim p = t.GetProperty(Nombre, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If p Is Nothing AndAlso Nombre = "ItemData" Then
                p = t.GetProperties(BindingFlags.Public Or BindingFlags.Instance).FirstOrDefault(
                    Function(x) x.PropertyType Is GetType(String) AndAlso x.GetIndexParameters().Length = 0 AndAlso
                        Not {"NAME", "ITEMDATA1"}.Contains(x.Name.ToUpperInvariant()))
            End If
            If p Is Nothing Then Return ""
            Dim v = p.GetValue(Item, Nothing)
            Return If(v Is Nothing, "", v.ToString())
        End Function

        Protected Overrides Sub OnEnter(e As EventArgs)
            SySTextBox.Entrar(Me, m_SyS.BackColorGotFocus, False)
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            If Not m_SyS.BackColorLostFocus.IsEmpty Then BackColor = m_SyS.BackColorLostFocus
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            SySTextBox.AutoTabular(Me, e, m_SyS.AutoTab)
        End Sub

    End Class

End Namespace
