''' <summary>
''' Holds four boolean permission flags and an action string.
''' </summary>
Public Class clsPermiso
    Public Property PermisoSelect As Boolean
    Public Property PermisoInsert As Boolean
    Public PermisoUpdate As Boolean
    Public PermisoDelete As Boolean
    Public Accion As String
End Class
