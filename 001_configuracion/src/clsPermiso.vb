''' <summary>
''' Holds select, insert, update and delete permission flags beside an action string.
''' </summary>
Public Class clsPermiso
    Public PermisoSelect As Boolean
    Public PermisoInsert As Boolean
    Public PermisoUpdate As Boolean
    Public PermisoDelete As Boolean
    Public Accion As String
End Class
