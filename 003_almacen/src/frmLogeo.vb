' Defines plain data holders with no behaviour beyond storing values. ItemData pairs a display
' name with one or two string IDs, so a list can show the name while code reads the ID back from
' the selected item. clsPermiso keeps four access flags plus an action string. ServicioIntercom
' carries a customer's contact, notification and billing fields as auto-properties.
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Imports System.Windows.Forms

''' <summary>
''' Drop-down list item: ToString returns Name, so list controls show Name while ItemData carries the ID.
''' </summary>
Public Class ItemData
    ''' <summary>
    ''' strID1 stays Nothing unless the three-argument constructor or the ItemData1 setter assigns
    ''' it.
    ''' </summary>
    Private strName, strID, strID1 As String

    Public Sub New()
        strName = ""
        ' The integer 0 is implicitly converted to the string "0", so a default item has an empty
        ' name and ID "0".
        strID = 0
    End Sub

    Public Sub New(ByVal Name As String, ByVal ID As String)
        strName = Name
        strID = ID
    End Sub

    Public Sub New(ByVal Name As String, ByVal ID As String, ByVal ID1 As String)
        strName = Name
        strID = ID
        strID1 = ID1
    End Sub

    ''' <summary>
    ''' This property shares the class's name and exposes the primary ID passed as the constructors'
    ''' second argument.
    ''' </summary>
    Public Property ItemData() As String
        Get
            Return strID
        End Get
        Set(ByVal value As String)
            strID = value
        End Set
    End Property

    ''' <summary>
    ''' This returns Nothing for items built with the zero- or two-argument constructors.
    ''' </summary>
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

    Public Overrides Function toString() As String
        Return strName
    End Function
End Class

''' <summary>
''' Public fields default to False and Nothing, so every permission is denied until set, and nothing
''' here links Accion to the flags.
''' </summary>
Public Class clsPermiso
    Public PermisoSelect As Boolean
    Public PermisoInsert As Boolean
    Public PermisoUpdate As Boolean
    Public PermisoDelete As Boolean
    Public Accion As String
End Class

''' <summary>
''' String properties start as Nothing and Booleans as False, with no defaults or validation
''' applied.
''' </summary>
Public Class ServicioIntercom
    Public Property id_servicio As Integer
    Public Property usuario As String
    Public Property nombre As String
    Public Property apellidos As String
    Public Property email As String
    Public Property cc As String
    Public Property cedula As String
    Public Property direccion As String
    Public Property localidad As String
    Public Property ciudad As String
    Public Property telefono As String
    Public Property notificacion_sms As Boolean
    Public Property aviso_pantalla As Boolean
    Public Property notificaciones_push As Boolean

    ' Campos de facturación
    Public Property saldo As String
    ''' <summary>
    ''' Amounts and flags such as descuento and aplicar_mora are held as strings, so any numeric or
    ''' yes/no parsing happens outside this class.
    ''' </summary>
    Public Property descuento As String
    Public Property aplicar_mora As String
    Public Property aplicar_reconexion As String
    Public Property recargo_mora As String
    Public Property nombre_facturacion As String
    Public Property tipo_persona As String
    Public Property tipo_identificacion As String
    Public Property rfc As String
    Public Property cp As String
    Public Property direccion_facturacion As String
    Public Property email_facturacion As String
    Public Property regimen_tributacion As String
    Public Property giro As String
    Public Property cedula_facturacion As String
    Public Property informacion_adicional As String
    Public Property retenciones As String
    Public Property numeracion_alterna As Boolean
    Public Property generar_factura_electronica As String
End Class
