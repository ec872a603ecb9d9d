' Declares the program-wide state shared across the program: the SQL Server connection cn with the
' transactions g_Tran and g_Transaccion, a Firebird connection cnFb with g_TranFb, the logged-in
' user, the entity and year settings, and the permission flags. Procedimientos reads several of
' these directly: cn and g_Tran for its SQL helpers, g_strConexion for the closed-period lookup,
' g_intAñoActual and codinforme for the BSC update, and g_strApp as a message title. The constants
' give numeric module codes, server-type names and three-letter voucher type codes.
' FormularioPrincipal hands out the main window, and CatchError in Sys_Software traces a pending
' error.
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient

Module mdlVariable
    'Conexion a la BD de arma
    Friend g_Tran As SqlTransaction

    'Gestión con Tipos de Servidores
    Friend Const POSTGRESQL As String = "POSTGRESQL"
    ''' <summary>
    ''' Server-type names; g_strTipoServidor holds one of them and starts as SQL_SERVER.
    ''' </summary>
    Friend Const FIREBIRD As String = "FIREBIRDSQL"
    Friend Const SQL_SERVER As String = "SQL SERVER"

    ''' <summary>
    ''' Kept apart from g_Tran, which is the transaction used by the Procedimientos SQL helpers and
    ''' the BSC update.
    ''' </summary>
    Friend g_Transaccion As SqlTransaction
    ''' <summary>
    ''' Transaction for work on the Firebird connection cnFb, separate from both SQL Server
    ''' transactions.
    ''' </summary>
    Friend g_TranFb As FbTransaction

    'Programa
    Public Const PROGRAMA As Short = 11
    Friend Const NOMBRE_PROGRAMA As String = "Contabilidad"

    Friend g_dtmFechaServidor As Date
    ''' <summary>
    ''' Shares the value 1106 with SECTOR below, so the two codes can't be told apart by value
    ''' alone.
    ''' </summary>
    Public Const TERCERO As Short = 1106

    'Interfase para contabilidad
    Public Const TIPO_MOVIMIENTO_CONTABILIDAD As Short = 1101
    Public Const RETENCION_FUENTE As Short = 1102
    Public Const DESCUENTOS_IMPUESTOS As Short = 1103
    Public Const MOVIMIENTO_CONTABLE As Short = 1104
    Public Const PLAN_CONTABLE As Short = 1105
    Public Const SECTOR As Short = 1106
    Public Const SUBSECTOR As Short = 1107
    Public Const INDICADOR As Short = 1108
    Public Const OBJETIVOS As Short = 1109
    Public Const BSC As Short = 1110
    Public Const ESTRATEGIAS As Short = 1111
    Public Const TACTICAS As Short = 1112
    Public Const MISIONSEG As Short = 1113
    Public strTipoTercero As String
    Public g_strCodigoDependencia As String
    Public g_strNombreCuenta As String
    Public g_strCodRetencion As String
    Public g_strNombreTercero As String
    Public g_blnCambiado As Boolean
    Public g_blnGuardarEncabezado As Boolean
    Public g_blnComprobanteCierre As Boolean
    Public g_blnPrepararAñoContable As Boolean
    Public g_blnPrepararAñoPresupuesto As Boolean
    Friend g_blnNitCambiado As Boolean
    Friend g_strNitAnterior As String
    Friend oculto As String
    Public g_strCopiaRestauracion As String
    Public Const g_strModulo As String = "CONTABILIDAD"


    Public blnPantalla As Boolean
    Public blnImpresora As Boolean
    Public blnInsertar As Boolean
    Public blnEliminar As Boolean
    Public blnImprimir As Boolean
    Public blnActualizar As Boolean
    Public blnLeer As Boolean
    Public Const blnContabilidad As Boolean = True 'Solo se pone en True en el programa de contabilidad

    ''' <summary>
    ''' f_blnFechaCorrecta declares a local of the same name, which hides this constant inside that
    ''' function.
    ''' </summary>
    Public Const strMensajeError As String = "No se puede actualizar el comprobante en el objeto SyS Movimiento." + vbCrLf + vbCrLf + _
                                             "Por favor vuelva a intentarlo."

    Public dPlanPre As Byte
    Public strCadena As String
    Public strLogin As String
    Public blnPlanPre As Boolean
    Public dIdEncabezado As Integer '0 = No control total
    Public mov_niif As String


    Public dIdPlanPpto As Integer
    Public g_strNombreUsuario As String
    Public g_strNombreCompleto As String
    Public g_lngIdeUsuario As String
    Public g_strMunicipio As String
    Public g_strNitAlcalde As String
    Public g_strCargoGerente As String
    Public g_strNombreGerente As String
    Public g_strNitTesorero As String
    Public g_strNombreTesorero As String
    Public g_strCargoTesorero As String
    Public g_strCodigoEntidad As String
    Public g_strnormaniif As String 'para saber si la empresa maneja ley 1314 - normas Niif
    'Para contabilidad de presupuesto
    Public g_blnContraloria_CGN1 As Boolean
    Public g_blnContraloria_CGN2 As Boolean
    Public g_blnContraloria_CGN3 As Boolean
    Public g_blnContraloria_CGN4 As Boolean
    Public g_blnContraloria_CGN5 As Boolean
    Public g_blnContraloriaEjecucionIngresos As Boolean
    Public g_blnContraloriaEjecucionGastos As Boolean
    Public g_strVigencia As String
    Public g_strNombreEntidad As String
    Public g_manejaniif As String 'para mostrar o no las pestañas
    Public g_strInformacion As String

    'BASE DE DATOS SQL
    Friend cn As New SqlConnection
    Friend g_strTipoServidor As String = SQL_SERVER
    ''' <summary>
    ''' Used as the title of the closed-period message shown by f_dblPeriodoCerrado.
    ''' </summary>
    Friend g_strApp As String = "ZALRAVEX - Contabilidad"
    ''' <summary>
    ''' Connection string that f_dblPeriodoCerrado passes to f_dtDataTable; it starts empty.
    ''' </summary>
    Friend g_strConexion As String = ""
    Friend g_strConexion1 As String = ""
    Friend g_strInicioSesion As String = "usuario_app"
    Friend g_strPwd As String = "<DB_PASSWORD>"
    Friend g_strInicioSesionnube As String = "usuario_nube"
    Friend g_strPwdnube As String = "<DB_PASSWORD>"

    Friend g_intAño As Integer
    Friend g_strBaseDatos As String
    Friend g_intIdeUsuario As Integer
    Friend monedapais As String
    Friend monedapais1 As String


    ''' <summary>
    ''' The working year: it filters the BSC row in actualizar_graficas and fills the year box of
    ''' the account-change picker.
    ''' </summary>
    Friend g_intAñoActual As Integer
    Friend g_intAñoTrabajo As Integer
    ''' <summary>
    ''' The pickers in Procedimientos exchange codes through each dialog's own g_strEnviar member,
    ''' not through this module field.
    ''' </summary>
    Friend g_strEnviar As String
    Friend g_bytMes As Byte

    '""""""""   BASE DE DATOS FIREBIRD SQL """""""""""""
    Friend cnFb As New FbConnection
    Friend g_strFb As String = ""
    Public Const NomDSN As String = "sys_automotor"
    Friend g_strRetencionMes As String
    Public g_lngNumeroPlanillaDescuentosNomina As Integer ',alm_liquidaciondetallado.liq_sueldo%TYPE;
    Public g_lngNumeroLiquidacionInteresAhorro As Integer 'ahc_liquidacion_interes.aho_id
    Public g_blnEditando As Boolean
    Friend g_vntBookMark As Object
    ''' <summary>
    ''' Picks the BSC row, by datos_sys, that actualizar_graficas updates; it starts as "00".
    ''' </summary>
    Public codinforme As String = "00"
    Public g_strMesPlanilla As String
    Public meta As String
    Public g_blnFormularioCargado As Boolean
    Friend ts As ToolStrip
    Public g_strCodigoTercero As String
    Friend NivelAcceso As String
    Friend CodigoIps As String
    Friend Nom_Ips As String
    Friend Dat_Ips As String
    Friend Cod_Ips As String

    '1101 Tipos de Comprobantes  	COMPROBANTE DE PAGO DE NOMINA
    Friend Const COMPROBANTE_DE_EGRESO As Short = 1107

    ''' <summary>
    ''' Three-letter voucher type codes, all distinct, unlike the numeric codes above, where 1106
    ''' and 1107 each appear twice.
    ''' </summary>
    Friend Const AJUSTE_INFLACION As String = "API" 'Colgap
    Friend Const COMPROBANTE_CIERRE As String = "CCA" 'Colgap
    Friend Const COMPROBANTE_CONTABILIDAD As String = "CDC"  'Colgap
    Friend Const COMPROBANTE_EGRESO As String = "EGR"
    Friend Const COMPROBANTE_DEPRECIACION As String = "CCP" 'Colgap
    Friend Const COMPROBANTE_CONSIGNACION As String = "CON" 'Colgap
    Friend Const FACTURA_COMPRA As String = "FCO" 'COLGAP
    Friend Const FACTURA_VENTA As String = "FVE" 'COLGAP
    Friend Const COMPROBANTE_NOMINA As String = "NOM" 'Colgap
    Friend Const NOTA_CREDITO As String = "NCR" 'Colgap
    Friend Const NOTA_DEBITO As String = "NDB" 'Colgap
    Friend Const RECIBO_CAJA As String = "ING" 'Colgap
    Friend Const SALDOS_INICIALES As String = "SIN"  'Colgap
    Friend Const SALDOS_INICIALES_PRE As String = "SIP"    'Colgap
    Friend Const AJUSTE_CONTABLE As String = "AJU" 'Colgap
    Friend Const NOTA_CONTABILIDAD As String = "NDC"  'Colgap
    Friend Const COMPROBANTE_CONTABILIDAD_DIARIO As String = "CCD"   'Colgap
    Friend Const CANCELACION_CUENTAS As String = "ICC" 'Colgap
    Friend Const NOTA_CREDITO_COSTO As String = "ICF" 'Colgap
    Friend Const NOTA_DEBITO_COSTO As String = "IND" 'Colgap
    Friend Const COSTO_VENTA As String = "ICV" 'Colgap
    Friend Const DEPRECIACION_ACTIVO_FIJO As String = "IDA" 'Colgap
    Friend Const DETERIORO_ACTIVO_FIJO As String = "IDF" 'Colgap
    Friend Const DETERIORO_CARTERA As String = "IDT" 'Colgap
    Friend Const RECLASIFICACION_CUENTAS As String = "IRC" 'Colgap
    Friend Const NOTA_CONTABILIDAD_NIIF As String = "INC" 'Colgap
    Friend Const SALDOS_INICIALES_NIIF As String = "NIF" 'Colgap
    Friend Const VNR_INVENTRIOS As String = "VNR"

    'Mensajes de error
    Friend Const gc_strMensajeErrorGuardarNuevoCTO As String = "No se pudo guardar el registro."
    Friend Const gc_strMensajeErrorAbrirFormulario As String = "No se pudo abrir el formulario."

    ''' <summary>The main window the login (linked from 007) opens.</summary>
    Friend Function FormularioPrincipal() As Form
        ' Returns the form's default instance, so repeated calls give the same window until it is
        ' closed and disposed, after which a new instance is created.
        Return mdiContabilidad
    End Function
End Module

' Error trace: CatchError writes the pending error to the trace listeners and leaves it in Err for the
' handler that follows.
Friend Module Sys_Software
    ''' <summary>
    ''' With Mensaje "Guardar" and error number 5, the trace line reads "Guardar 5: " followed by
    ''' the description; when Err.Number is 0, nothing is written.
    ''' </summary>
    Friend Sub CatchError(ByVal Mensaje As String, ByVal Errores As ErrObject)
        If Errores.Number <> 0 Then Trace.WriteLine(Mensaje & " " & Errores.Number & ": " & Errores.Description)
    End Sub
End Module
