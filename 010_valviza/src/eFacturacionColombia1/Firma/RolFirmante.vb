Namespace eFacturacionColombia1.Firma
''' <summary>
''' Rol que firma el SignatureValue del UBL.
''' </summary>
Public Enum RolFirmante
    ''' <summary>
    ''' Cert propio del facturante.
    ''' </summary>
    FACTURANTE
    ''' <summary>
    ''' Cert del proveedor tecnológico.
    ''' </summary>
    PROVEEDOR_TECNOLOGICO
End Enum
End Namespace
