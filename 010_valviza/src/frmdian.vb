' Holds the Windows Forms designer declarations for the form frmdian: how it disposes of its
' designer components, the tab page, grid, button and combo box it hosts, the grid columns, and a
' few private state fields. Dispose frees the components container first and then hands off to the
' base form's own cleanup.
Option Explicit On 

Imports SySObjects
Imports SySObjects.ControlesSy
Imports SySObjects.formatos
Imports SySObjects.SQL
Imports SySObjects.Procesos
Imports System.Data.SqlClient

Imports System.Security
Imports System.Web
Imports System.Net.Mail
Imports System.Math
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Runtime.InteropServices



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmdian
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs if disposing the components
        ' container throws, so the form's own handles are released either way.
        Try
            ' The container is only disposed on an explicit Dispose call (disposing True), and
            ' only when it was created, so finalization and forms with no container skip this
            ' step.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each column is declared WithEvents so that handler methods can bind to it with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents archivodianp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_clientep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents enviodianp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents firmarp As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents pdf1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents dgvNomina As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cboPeriodo As SySObjects.SySComboBox
    Friend WithEvents enviodiann As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents eliminar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ide_nomina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents consecutivon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cune As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_tern As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_salario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dia_trabajados As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bas_devengado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cargo_elabora As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vlr_doc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents des_enc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_orden_ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents firmars As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents PDFS As System.Windows.Forms.DataGridViewButtonColumn

    ''' <summary>
    ''' These private fields start at their defaults (0, False, Nothing) until code assigns them, so
    ''' any reader must allow for the unset values.
    ''' </summary>
    Private m_intRow As Integer
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    Private m_strCol As String
    ''' <summary>
    ''' Unlike the fields above, the separator is not declared WithEvents, so no Handles clause can
    ''' attach to it.
    ''' </summary>
    Private tsbSep As ToolStripSeparator
End Class
