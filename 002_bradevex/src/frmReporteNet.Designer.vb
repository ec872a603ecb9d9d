<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteNet
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnu = New System.Windows.Forms.MenuStrip
        Me.tsmArchivo = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCerrar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmVentana = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmVertical = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVentanaMenu1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmHorizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.crv = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.crv1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.spc = New System.Windows.Forms.SplitContainer
        Me.mnu.SuspendLayout()
        Me.spc.Panel1.SuspendLayout()
        Me.spc.Panel2.SuspendLayout()
        Me.spc.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnu
        '
        Me.mnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmArchivo, Me.tsmVentana})
        Me.mnu.Location = New System.Drawing.Point(0, 0)
        Me.mnu.Name = "mnu"
        Me.mnu.Size = New System.Drawing.Size(864, 24)
        Me.mnu.TabIndex = 4
        '
        'tsmArchivo
        '
        Me.tsmArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCerrar})
        Me.tsmArchivo.Name = "tsmArchivo"
        Me.tsmArchivo.Size = New System.Drawing.Size(60, 20)
        Me.tsmArchivo.Text = "&Archivo"
        '
        'tsmCerrar
        '
        Me.tsmCerrar.Name = "tsmCerrar"
        Me.tsmCerrar.Size = New System.Drawing.Size(106, 22)
        Me.tsmCerrar.Text = "&Cerrar"
        '
        'tsmVentana
        '
        Me.tsmVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmVertical, Me.mnuVentanaMenu1, Me.tsmHorizontal})
        Me.tsmVentana.Name = "tsmVentana"
        Me.tsmVentana.Size = New System.Drawing.Size(62, 20)
        Me.tsmVentana.Text = "&Ventana"
        '
        'tsmVertical
        '
        Me.tsmVertical.Checked = True
        Me.tsmVertical.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmVertical.Name = "tsmVertical"
        Me.tsmVertical.Size = New System.Drawing.Size(129, 22)
        Me.tsmVertical.Text = "&Vertical"
        '
        'mnuVentanaMenu1
        '
        Me.mnuVentanaMenu1.Name = "mnuVentanaMenu1"
        Me.mnuVentanaMenu1.Size = New System.Drawing.Size(126, 6)
        '
        'tsmHorizontal
        '
        Me.tsmHorizontal.Name = "tsmHorizontal"
        Me.tsmHorizontal.Size = New System.Drawing.Size(129, 22)
        Me.tsmHorizontal.Text = "&Horizontal"
        '
        'crv
        '
        Me.crv.ActiveViewIndex = -1
        Me.crv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.crv.DisplayGroupTree = False
        Me.crv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crv.Location = New System.Drawing.Point(0, 0)
        Me.crv.Name = "crv"
        Me.crv.SelectionFormula = ""
        Me.crv.Size = New System.Drawing.Size(473, 369)
        Me.crv.TabIndex = 5
        Me.crv.ViewTimeSelectionFormula = ""
        '
        'crv1
        '
        Me.crv1.ActiveViewIndex = -1
        Me.crv1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.crv1.DisplayGroupTree = False
        Me.crv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crv1.Location = New System.Drawing.Point(0, 0)
        Me.crv1.Name = "crv1"
        Me.crv1.SelectionFormula = ""
        Me.crv1.Size = New System.Drawing.Size(387, 369)
        Me.crv1.TabIndex = 6
        Me.crv1.ViewTimeSelectionFormula = ""
        '
        'spc
        '
        Me.spc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spc.Location = New System.Drawing.Point(0, 24)
        Me.spc.Name = "spc"
        '
        'spc.Panel1
        '
        Me.spc.Panel1.Controls.Add(Me.crv)
        '
        'spc.Panel2
        '
        Me.spc.Panel2.Controls.Add(Me.crv1)
        Me.spc.Panel2MinSize = 0
        Me.spc.Size = New System.Drawing.Size(864, 369)
        Me.spc.SplitterDistance = 473
        Me.spc.TabIndex = 7
        '
        'frmReporteNet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 393)
        Me.Controls.Add(Me.spc)
        Me.Controls.Add(Me.mnu)
        Me.Name = "frmReporteNet"
        Me.ShowInTaskbar = False
        Me.mnu.ResumeLayout(False)
        Me.mnu.PerformLayout()
        Me.spc.Panel1.ResumeLayout(False)
        Me.spc.Panel2.ResumeLayout(False)
        Me.spc.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents mnu As System.Windows.Forms.MenuStrip
    Public WithEvents tsmArchivo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmCerrar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmVentana As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmVertical As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuVentanaMenu1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents crv As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents crv1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents spc As System.Windows.Forms.SplitContainer
End Class
