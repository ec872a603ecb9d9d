' Holds process-wide state for the application: shared connection objects and connection settings
' for SQL Server and Firebird, the session's user and entity data, document numbering and
' invoicing settings, and the constants that identify the program and its modules. Module members
' are shared, so any form can read or overwrite these fields directly, and a value set in one
' place is seen everywhere else until it is changed again. Fields without an initializer start as
' Nothing, zero or False until other code fills them.
Option Explicit On
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Module mdlVariable

    'Variables de conexión
    Friend g_Tran As SqlTransaction
    ''' <summary>
    ''' Created with New when the module is first used, so every caller shares this one
    ''' SqlConnection instance and only has to assign its connection string and open it.
    ''' </summary>
    Friend cn As New SqlConnection

    ''' <summary>
    ''' The Firebird counterpart of cn, also created up front; g_TranFb further down is the
    ''' transaction field that goes with it.
    ''' </summary>
    Friend cnFb As New FbConnection
    Friend g_strFb As String = ""

    ''' <summary>
    ''' Starts as SQL_SERVER; referring to a constant declared lower in the module is allowed
    ''' because constants are resolved at compile time.
    ''' </summary>
    Friend g_strTipoServidor As String = SQL_SERVER
    Friend g_strApp As String = "SyS - Facturación"
    Friend g_strConexion As String = ""
    Friend g_strConexion1 As String = ""
    Friend g_strInicioSesion As String = "app_usuario"
    Friend g_strPwd As String = "<PASSWORD>"

    Friend g_strInicioSesionnube As String = "nube_usuario"

    Friend g_strPwdnube As String = "<PASSWORD>"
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
    ''' Despite the str prefix, this field holds an Image, not text.
    ''' </summary>
    Public g_strimg As Image
    Friend g_strnormaniif As String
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
    ''' Declared as Integer, unlike the string-valued settings around it.
    ''' </summary>
    Friend exporta As Integer
    Friend g_strpedido As String
    Friend g_strbares As String
    Friend g_strtoken As String
    Friend g_strconfigpos As String
    ''' <summary>
    ''' Module codes below are this program number times 100 plus a module index, for example 13 *
    ''' 100 + 9 = 1309 for VALVIZA.
    ''' </summary>
    Public Const PROGRAMA As Short = 13
    Friend Const NOMBRE_PROGRAMA As String = "valviza"
    Friend Const SQL_SERVER As String = "SQL SERVER"
    Friend Const FIREBIRD As String = "FIREBIRDSQL"
    Friend Const POSTGRESQL As String = "POSTGRESQL"

    'Variables de fecha
    Friend g_intAño As Integer
    Friend basepuntos As Double
    Friend puntos As Integer
    Friend puntosactivo As String
    Friend monedapais As String
    Friend monedapais1 As String
    Friend g_intAñoProcesar As Integer 'Esta es una variable global con la cual el usuario puede cambiar
    Friend g_intAñoActual As Integer
    Friend g_intAñoTrabajo As Integer

    'Manejo de base datos
    Friend g_strBaseDatos As String

    'Control de registros
    Friend ts As ToolStrip
    Friend g_blnEditando As Boolean

    Friend g_dtmFechaServidor As Date
    Friend g_strNombreUsuario As String
    Friend g_strNombreCompleto As String
    Friend g_intIdeUsuario As Integer
    Friend g_strMunicipio As String
    ''' <summary>
    ''' A flag kept as the string "0" rather than a Boolean, so any comparison against it has to use
    ''' string values.
    ''' </summary>
    Public oculto As String = "0"
    Public g_lngIdeUsuario As Integer
    Public mov_niif As String
    Friend g_TranFb As FbTransaction
    ''' <summary>
    ''' A second SqlTransaction field, separate from g_Tran; each one holds its own reference.
    ''' </summary>
    Friend g_Transaccion As SqlTransaction
    Friend g_strResolucionFacturacion As String
    Friend g_strResolucionFacturacionp As String
    Friend g_strResolucionFacturaciond As String
    Friend g_strDescargarInventario As String
    Friend g_strcondevolutivo As String
    Friend g_msg_ticket As String

    ''' <summary>
    ''' Follows the rule stated on PROGRAMA; for example, REMISION is 13 * 100 + 3 = 1303, and the
    ''' module indexes here run from 1 to 9.
    ''' </summary>
    Friend Const COTIZACION As Short = 1301
    Friend Const FACTURACION As Short = 1302
    Friend Const REMISION As Short = 1303
    Friend Const PRECIO_ARTICULO As Short = 1304
    Friend Const REPORTES As Short = 1305
    Friend Const CLIENTE As Short = 1306
    Friend Const SERVICIO As Short = 1307
    Friend Const EXISTENCIAS As Short = 1308
    Friend Const VALVIZA As Short = 1309

    Public dAnno As Short
    ''' <summary>
    ''' A Byte holds 0 to 255, which is enough for a month number.
    ''' </summary>
    Public dMes As Byte
    Public g_blnGuardarEncabezado As Boolean
    Public dIdEncabezado As Integer

End Module
