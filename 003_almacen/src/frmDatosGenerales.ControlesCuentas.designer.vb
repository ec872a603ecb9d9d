Partial Class frmDatosGenerales
    Inherits System.Windows.Forms.Form

    Public WithEvents btnSeleccionarCodigoIVA As System.Windows.Forms.Button
    Public WithEvents txtCuentaIVA As System.Windows.Forms.TextBox
    Public WithEvents Label56 As System.Windows.Forms.Label
    Public WithEvents btnSeleccionarCodigoCredito As System.Windows.Forms.Button
    Public WithEvents txtCuentaCredito As System.Windows.Forms.TextBox
    Public WithEvents Label57 As System.Windows.Forms.Label
    Public WithEvents btnSeleccionarCodigoDebito As System.Windows.Forms.Button
    Public WithEvents txtCuentaDebito As System.Windows.Forms.TextBox
    Public WithEvents Label58 As System.Windows.Forms.Label
    Public WithEvents Label59 As System.Windows.Forms.Label
    Public WithEvents txtCuentaICA1 As System.Windows.Forms.TextBox
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Label60 As System.Windows.Forms.Label
    Public WithEvents Label61 As System.Windows.Forms.Label
    Public WithEvents txtcuentadescuentos As System.Windows.Forms.TextBox
    Public WithEvents txtcuentacosto As System.Windows.Forms.TextBox
    Public WithEvents btnSeleccionarCodigodescuentos As System.Windows.Forms.Button
    Public WithEvents btnSeleccionarCodigocosto As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents txtCuentaIVA1 As System.Windows.Forms.TextBox
    Public WithEvents Label62 As System.Windows.Forms.Label
    Public WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents txtCuentaCredito1 As System.Windows.Forms.TextBox
    Public WithEvents Label63 As System.Windows.Forms.Label
    Public WithEvents Button4 As System.Windows.Forms.Button
    Public WithEvents txtCuentaDebito1 As System.Windows.Forms.TextBox
    Public WithEvents Label64 As System.Windows.Forms.Label
End Class
