' Holds the billing program's shared state as module-level fields: the SQL Server and Firebird
' connection objects and their transactions, the selected server kind, company and
' electronic-invoicing settings, and the active user's data. Members of a VB Module are implicitly
' shared, so every form and routine works on one copy of each value and must assign it before
' depending on it. Friend members are visible only inside this assembly, while Public ones are
' visible outside it too. Fields without an initializer start as Nothing, zero or False.
Imports valviza
Imports System.Data.SqlClient
Imports SySObjects.SQL
Imports FirebirdSql.Data.FirebirdClient

Namespace Global.facturacion
Module mdlVariable

    'Servidor
    Friend cn As New SqlConnection
    ''' <summary>
    ''' Starts equal to the text of SQL_SERVER, one of the three server-kind constants declared just
    ''' below.
    ''' </summary>
    Friend g_strTipoServidor As String = "SQL SERVER"
    Friend Const SQL_SERVER As String = "SQL SERVER"
    Friend Const FIREBIRD As String = "FIREBIRDSQL"
    Friend Const POSTGRESQL As String = "POSTGRESQL"

    'Define si los movimientos son con o sin niif 
    Friend g_strnormaniif As String
    Friend g_strNombreEntidad As String
    Friend g_strCodigoEntidad As String
    Friend g_strInformacion As String
    Friend g_strpropietario As String

    Public g_strNombreDepartamento As String
    Public g_strNombremunicipio As String

    Public g_strcodigopostmunicipio As String
    Public g_strcodigopostdepartamento As String
    Public g_strdireccion As String
    Public g_strtelefono As String
    Public g_strcorreo As String
    Public g_strtelefonoc As String
    Public g_strcorreoc As String
    Public g_strtipodian As String
    Public g_strnumeroenvios As String
    Public g_strmensajetiket As String
    Public g_stridesetpruebas As String
    Public g_stridesetpruebaspos As String
    Public g_stridesetpruebasni As String
    ''' <summary>
    ''' Despite the string-style prefix, this holds an Image object and is Nothing until assigned.
    ''' </summary>
    Public g_strimg As Image
    Friend g_strfacturadigital As String
    Friend g_strenvia As String
    Friend g_strfecharesolucion As String
    Friend g_strfecharesolucionpos As String
    Friend g_strfecharesoluciondocs As String
    Friend g_strclavecer As String
    Friend g_strclaveres As String
    Friend g_strclaverespos As String
    Friend g_strclaveresdocs As String
    Friend g_strclavesoft As String
    Friend g_strclavesoftpos As String
    Friend g_strclavesoftni As String
    Friend g_strprefijo As String
    Friend g_strprefijopos As String
    Friend g_strprefijodocs As String
    Friend g_strnumeracion As String
    Friend g_strnumeracionpos As String
    Friend g_strnumeraciondocs As String
    Friend g_strcliente As String
    Friend g_strdian As String
    Friend g_strurldian As String
    Friend g_strurlapi As String
    Friend g_strnit As String
    ''' <summary>
    ''' Integer field that starts at zero until code sets it.
    ''' </summary>
    Friend exporta As Integer
    Friend g_strpedido As String
    Friend g_strbares As String
    Friend g_strtoken As String
    Friend g_strconfigpos As String

    ''' <summary>
    ''' The option codes further down, 1301 to 1307, all begin with this program number followed by
    ''' a two-digit sequence.
    ''' </summary>
    Public Const PROGRAMA As Short = 13

    'Nombre del programa
    Friend Const NOMBRE_PROGRAMA As String = "facturacion"

    'Datos de la Empresa   
    Friend g_intAño As Integer, basepuntos As Double, puntos As Integer
    ''' <summary>
    ''' The single trailing As clause applies to every name in the list, so all three variables are
    ''' Strings.
    ''' </summary>
    Friend puntosactivo, monedapais, monedapais1 As String
    Friend g_intAñoProcesar, g_intAñoActual, g_intAñoTrabajo As Integer
    Friend g_strBaseDatos As String
    Friend g_strApp As String = "SyS - Facturación"
    ''' <summary>
    ''' Both connection strings stay empty until code fills them in.
    ''' </summary>
    Friend g_strConexion As String = ""
    Friend g_strConexion1 As String = ""
    Friend g_strInicioSesion As String = "app_user"
    Friend g_strPwd As String = "YOUR_DB_PASSWORD"
    Friend g_strInicioSesionnube As String = "cloud_user"
    Friend g_strPwdnube As String = "YOUR_CLOUD_DB_PASSWORD"
    'Definicion de variables de datos del usuario activo
    Friend ts As ToolStrip
    Friend g_blnEditando As Boolean
    Friend g_dtmFechaServidor As Date
    Friend g_strNombreUsuario As String
    Friend g_strNombreCompleto As String
    Friend g_intIdeUsuario As Integer
    Friend g_strMunicipio As String

    Public g_lngIdeUsuario As Integer
    Public mov_niif As String
    'Firebird
    Friend cnFb As New FbConnection
    ''' <summary>
    ''' Firebird connection text, empty until assigned, kept separate from the SQL Server strings.
    ''' </summary>
    Friend g_strFb As String = ""

    'Variable de transacción
    Friend g_Tran As SqlTransaction
    'Variable de transacción firebird
    Friend g_TranFb As FbTransaction

    ''' <summary>
    ''' A second SqlTransaction slot, separate from g_Tran, and Nothing until a transaction is
    ''' assigned to it.
    ''' </summary>
    Friend g_Transaccion As SqlTransaction

    'Resolución de facturación
    Friend g_strResolucionFacturacion, g_strResolucionFacturacionp, g_strResolucionFacturaciond As String
    Friend g_strDescargarInventario As String 'Descargar inventario en la facturación
    Friend g_strcondevolutivo As String
    'Definición mensaje en ticket de restaurante.
    Friend g_msg_ticket As String

    Friend Const COTIZACION As Short = 1301
    Friend Const FACTURACION As Short = 1302
    Friend Const REMISION As Short = 1303
    Friend Const PRECIO_ARTICULO As Short = 1304
    Friend Const EXISTENCIAS As Short = 1305
    Friend Const CLIENTE As Short = 1306
    Friend Const SERVICIO As Short = 1307

    'Parametros de Web Service
    Public dAnno As Short
    ''' <summary>
    ''' A Byte holds only 0 to 255, and dAnno as a Short holds up to 32767.
    ''' </summary>
    Public dMes As Byte
    Public g_blnGuardarEncabezado As Boolean
    Public dIdEncabezado As Integer
    ''' <summary>
    ''' Stored as the text "0" rather than a number, so any test of it must compare strings.
    ''' </summary>
    Public oculto As String = "0"
End Module
End Namespace
