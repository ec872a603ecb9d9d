' Builds the form, then, if the NIIF flag g_strNormaniif is "N", locks the NIIF account inputs and
' their selection buttons, and finally fills the egress-type and group combo boxes over the shared
' connection string.
Imports System.Data  'libreria para manejo de ADO.NET
Imports SySObjects

Partial Public Class frmArticuloTipoEgresoContabilidad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so event handlers can bind to these controls.
    ''' </summary>
    Public WithEvents btnSeleccionarCodigoIVAniif As System.Windows.Forms.Button
    Public WithEvents txtCuentaIVAniif As System.Windows.Forms.TextBox
    Public WithEvents btnSeleccionarCodigoCreditoniif As System.Windows.Forms.Button
    Public WithEvents txtCuentaCreditoniif As System.Windows.Forms.TextBox
    Public WithEvents btnSeleccionarCodigoDebitoniif As System.Windows.Forms.Button
    Public WithEvents txtCuentaDebitoniif As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtCuentaICA As System.Windows.Forms.TextBox
    Public WithEvents btnSeleccionarCodigoICA As System.Windows.Forms.Button

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Only the exact value "N" locks the NIIF controls; any other value leaves them enabled.
        If g_strNormaniif = "N" Then
            pg.ActDes(txtcodigocostoniif, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtCodigoCreditoniif, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtCodigoDebitoniif, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtcodigodescuentosniif, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtCodigoIVAniif, False, Nothing, "Vacio", "Vacio")
            ' The buttons are disabled as well, so no NIIF code can be picked while the text boxes
            ' are locked.
            btnSeleccionarCodigocostoniif.Enabled = False
            btnSeleccionarCodigoCreditoniif.Enabled = False
            btnSeleccionarCodigoDebitoniif.Enabled = False
            btnSeleccionarCodigodescuentosniif.Enabled = False
            btnSeleccionarCodigoIVAniif.Enabled = False
        End If

        ' The filter passed here offers only egress types whose afecta_contabilidad is 'S'.
        SqlS.LlenarObjeto("alm_orden_egreso_tipo", "nom_tipo_egreso", "cod_tipo_egreso", "afecta_contabilidad='S'", "nom_tipo_egreso", cboTipoEgreso, g_strConexion, -1)


        ' Each entry shows code and name joined, so group "01" named "Papel" appears as "01 ->
        ' Papel".
        SqlS.LlenarObjeto("alm_grupo", "cod_grupo + ' -> ' + nom_grupo", "cod_grupo", "", "nom_grupo", cbogrupo, g_strConexion, -1)


    End Sub
End Class
