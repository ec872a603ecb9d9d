''' <summary>
''' Every flag starts False and Accion starts Nothing until set.
''' </summary>
Public Class clsPermiso
    Public PermisoSelect As Boolean
    Public PermisoInsert As Boolean
    Public PermisoUpdate As Boolean
    Public PermisoDelete As Boolean
    Public Accion As String
End Class
