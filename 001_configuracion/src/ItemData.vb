' Pairs a display name with one or two string identifiers, so an item can sit in a list control
' showing its name while carrying its IDs. ToString returns only the name, which is the text a
' list control displays.
Namespace Elementos
Public Class ItemData
    Private strName As String
    Private strID As String
    Private strID1 As String

    ' // The default constructor       
    Public Sub New()
        strName = ""
        ' The Integer 0 is converted to the string "0", so a default item's ID is "0", not empty.
        strID = 0
    End Sub

    ' // Normal constructor       
    Public Sub New(ByVal Name As String, ByVal ID As String)
        strName = Name
        strID = ID
    End Sub

    ''' <summary>
    ''' Only this constructor sets the second identifier; the other two leave it Nothing.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal ID As String, ByVal ID1 As String)
        strName = Name
        strID = ID
        strID1 = ID1
    End Sub

    Public Property ItemData() As String
        Get
            Return strID
        End Get
        Set(ByVal Value As String)
            strID = Value
        End Set
    End Property
    Public Property ItemData1() As String
        Get
            Return strID1
        End Get
        Set(ByVal Value As String)
            strID1 = Value
        End Set
    End Property


    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    ' // This method override is essential       
    ' // otherwise only the class name will appear in your listbox       
    Public Overrides Function ToString() As String
        Return strName
    End Function
End Class
End Namespace
