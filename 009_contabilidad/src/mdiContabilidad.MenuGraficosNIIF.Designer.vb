Partial Class mdiContabilidad
    Inherits System.Windows.Forms.Form

    Friend WithEvents RecuperacionDeCarteraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReduccionDeCuentasXPagarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BSCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotacionDeCarteraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotacionDeInventariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProduccionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CostosDeProduccionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotacionDelPersonalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbBSC As System.Windows.Forms.ToolStripButton
    Friend WithEvents MisionVisionValoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstategiasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TacticasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BSCToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraficosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarCuentaAComprobanteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarCuentaContableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CerraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetencionesPorMesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CertificadoDeRetencionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComprobanteDeConsignacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaldoCorrienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalanceSaldosCorrienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TipoDeMovimientoContableNIIFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MomovimientoniifToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelacionDeCuentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CostoDeVentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepreciacionActivosFijosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeterioroActivosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeterioroDeCarteraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotasDeContabilidadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotasCreditoCostoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotasDebitoCostoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReclasificacionDeCuentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
