Imports valviza
Namespace Global.facturacion.eFacturacionColombia1.Firma
    ''' <summary>
    ''' Rol del firmante.
    ''' </summary>
    Public Enum RolFirmante
        ''' <summary>
        ''' The issuing business signs with its own certificate.
        ''' </summary>
        FACTURANTE = 0
        ''' <summary>
        ''' The technology provider signs on the issuer's behalf.
        ''' </summary>
        PROVEEDOR_TECNOLOGICO = 1
    End Enum
End Namespace
