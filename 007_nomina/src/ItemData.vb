' Wraps a display name together with one or two string identifiers. Its ToString returns only the
' name, so anything that shows the object as text displays the name, while code reads the
' identifiers through ItemData and ItemData1.
Namespace Elementos
Public Class ItemData
    Private strName As String
    Private strID As String
    Private strID1 As String

    Public Sub New()
        strName = ""
        ' The numeric literal is converted to the string "0". A default item therefore reports
        ' ItemData as "0" while ItemData1 stays Nothing.
        strID = 0
    End Sub

    Public Sub New(Name As String, ID As String)
        strName = Name
        strID = ID
    End Sub

    Public Sub New(Name As String, ID As String, ID1 As String)
        strName = Name
        strID = ID
        strID1 = ID1
    End Sub
    Public Property ItemData() As String
        Get
            Return strID
        End Get
        Set(ByVal value As String)
            strID = value
        End Set
    End Property

    Public Property ItemData1() As String
        Get
            Return strID1
        End Get
        Set(ByVal value As String)
            strID1 = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal value As String)
            strName = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return strName
    End Function

End Class
End Namespace
