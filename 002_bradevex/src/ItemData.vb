' Pairs a display name with one or two string keys, so one object can sit in a list and show text
' while carrying its keys. ToString returns only the name, so controls that display items through
' ToString show the name and keep the keys out of sight.
Namespace Elementos
Public Class ItemData
#Region "Variables Privadas"
    Private strName As String
    Private strID As String
    Private strID1 As String
#End Region

#Region "Constructores"
    Public Sub New()
        strName = ""
        ' The integer 0 is converted to a string here, so ItemData reads "0", while ItemData1
        ' stays Nothing.
        strID = 0
    End Sub


    ''' <summary>
    ''' ItemData1 returns Nothing until it is set.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal ID As String)
        strName = Name
        strID = ID
    End Sub

    Public Sub New(ByVal Name As String, ByVal ID As String, ByVal ID1 As String)
        strName = Name
        strID = ID
        strID1 = ID1
    End Sub
#End Region

#Region "Propiedades Públicas"

    Public Property ItemData() As String
        Get
            ItemData = strID
        End Get
        Set(ByVal Value As String)
            strID = Value
        End Set
    End Property

    Public Property ItemData1() As String
        Get
            ItemData1 = strID1
        End Get
        Set(ByVal Value As String)
            strID1 = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Name = strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property
#End Region


    Public Overrides Function ToString() As String
        ' Return the display string.
        Return strName
    End Function


End Class
End Namespace
