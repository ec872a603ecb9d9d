' Declares part of a Windows Forms form class that is split across partial files and marked with
' the designer-generated attribute. It holds the component container, separators and menu items
' for the form's menus, two private version strings, and a long set of Friend Boolean flags. The
' menu items are declared WithEvents, so any method in this class with a Handles clause for one of
' them is wired to that item automatically. The Boolean flags are plain fields with no logic
' attached, so they act as shared state that other code in the assembly reads and writes directly.
Imports System
Imports System.Web
Imports System.Web.HttpServerUtility
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports System.Array
Imports System.Windows
Imports System.Windows.Forms
Imports System.Object
Imports System.Drawing.Printing
Imports System.Printing
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.DirectoryServices
Imports System.Drawing.Font
Imports System.Drawing.SystemIcons
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports FirebirdSql.Data.FirebirdClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mdiContabilidad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the form's non-visual components; it stays Nothing until something assigns a
    ''' container, so any code that disposes it has to check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Separators only split the menu into visual groups; WithEvents is allowed on them but they
    ''' carry no click behaviour of their own.
    ''' </summary>
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new item moves every Handles-bound handler
    ''' to that item, and setting a field to Nothing detaches them; replacing an item at run time
    ''' therefore keeps its click handling without re-subscribing.
    ''' </summary>
    Friend WithEvents VNRInventariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PeridoDeterioroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeterioroCarteraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReclasificacionDeCuentasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformesNIIFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TiposNIIFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConceptosNIIFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RevelacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RevelacionesNIIFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PoliticasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeccionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PoliticasSeccionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReclasificacionDeChequesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalendarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstadosFinancierosNIIFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomologacionNIIFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IvaFacturadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IvaVentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IvaComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IcaVentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each menu item field starts as Nothing, so code that touches one before the form's controls
    ''' are built gets a NullReferenceException.
    ''' </summary>
    Friend WithEvents IcaPagadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Both version strings are private and start as Nothing, so calling String members on them
    ''' before they are assigned throws; VB concatenation with &amp; treats Nothing as an empty
    ''' string instead.
    ''' </summary>
    Private m_strVersion As String
    Private m_strVersion1 As String
    ''' <summary>
    ''' The flags are Friend, so any code in the same assembly can set or read them, and each starts
    ''' False by Boolean default. They are bare fields, not properties, so changing one raises no
    ''' event; code that depends on a flag must read it at the moment it acts.
    ''' </summary>
    Friend blnImpBalanceGralPru As Boolean
    Friend blnImpBalanceGral As Boolean
    Friend blnBalanceGeneralVeri As Boolean
    Friend blnEstadoPG As Boolean
    Friend blnBalanceCuadre As Boolean
    Friend blnEstadoPGAcueducto As Boolean
    Friend blnConciliacionCheque As Boolean
    Friend blnConciliacionBanco As Boolean
    Friend blnCrearPlanContable As Boolean
    Friend blnCrearpresupuesto As Boolean
    Friend blnTrasladarSaldos As Boolean
    Friend blnBalanceGeneralRes As Boolean
    Friend blnBalanceGComparativo As Boolean
    Friend blnnotas As Boolean
    Friend blnestadosifinanciera As Boolean
    Friend blnBalancePrueba As Boolean
    Friend blnEstadoCajaBancos As Boolean
    Friend blnEstadoPGSComun As Boolean
    Friend blnLibDiaMayorizado As Boolean
    Friend blnpresupuesto As Boolean
    Friend blnplancontable As Boolean
    Friend blnBalancePConsolidado As Boolean
    Friend blnBalanceGeneral As Boolean
    Friend blnLibroMayorBalances As Boolean
    ''' <summary>
    ''' Paired names such as these two, or the ones ending in 1 further down, are separate fields
    ''' with separate values; setting one leaves its partner unchanged.
    ''' </summary>
    Friend blnLibroDiarioF2 As Boolean
    Friend blnLibroDiarioF1 As Boolean
    Friend blnCGNChip As Boolean
    Friend blnbalanceniif As Boolean
    Friend blnEstadoDetalladoCarteraCliente As Boolean
    Friend blnEstadoCuentaPorCliente As Boolean
    Friend blnMovimientoClientes As Boolean
    Friend blnMovimientoClientes1 As Boolean
    Friend blnEstadoPruebaCliente As Boolean
    Friend blnMovimientoDiarioClientes As Boolean
    Friend blnMovimientoPorCliente As Boolean
    Friend blnMovimientoPorAcreedor As Boolean
    Friend blnMovimientoAcreedores As Boolean
    Friend blnMovimientoDiarioAcreedores As Boolean
    Friend blnMovimientoAcreedores1 As Boolean
    Friend blnEstadoCuentaPorAcreedor As Boolean
    Friend blnEstadoGeneralCorrienteCliente As Boolean
    Friend blnEstadoDetalladoAcreedor As Boolean
    Friend blnEstadoDetalladoEdadCliente As Boolean
    Friend blnEstadoGeneralEdadCliente As Boolean
    Friend blnEstadoGeneralCorrienteAcreedor As Boolean
    Friend blnEstadoGeneralEdadAcreedor As Boolean
    Friend blnEstadoDetalladoEdadAcreedor As Boolean
    Friend blnEstadoPruebaAcreedor As Boolean
    ''' <summary>
    ''' Nothing in this declaration ties the flags together, so several can be True at once and none
    ''' is reset automatically; whoever sets one to True is responsible for clearing it again.
    ''' </summary>
    Friend blnImpEstadoPG As Boolean
    Friend blnclienterepite As Boolean
    Friend blncantidadproductos As Boolean
    Friend blnventaproductos As Boolean
    Friend blnvendedorproductos As Boolean
    Friend blnmarcasproductos As Boolean
    Friend blnrentabilidad As Boolean
    Friend blnrecuperacioncartera As Boolean
    Friend blnreduccioncxp As Boolean
    Friend blnrotaciondeinventarios As Boolean
    Friend blncarteraedades As Boolean
    Friend blnproduccion As Boolean
    Friend blnreduccioncostos As Boolean
    Friend blncompetencias As Boolean
    ''' <summary>
    ''' Adding a new flag here needs no other change to compile, since it defaults to False, but it
    ''' only has an effect once some code in the assembly reads it.
    ''' </summary>
    Friend blnrotacionpersonal As Boolean
End Class
