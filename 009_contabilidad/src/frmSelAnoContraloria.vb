' A fixed-size dialog that asks for the period to process: a year, a start month and an end month,
' plus a level and an "Incluir Terero" check that are enabled only under one MDI flag. The
' constructor fills both month combos from the MESES table through SqlS.LlenarObjeto and
' g_strConexion. It then sets the defaults from g_intAño and the current month. However the dialog
' closes, FormClosed clears blnPantalla, calls DescargarVar and disposes the form.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSelAnoContraloria
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' InitializeComponent never assigns components, so it can be Nothing here, and the
            ' check keeps Dispose from failing on that.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally ensures the base form is disposed even if disposing the components throws.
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
        Me.stb = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkTercero = New SySObjects.SySCheckBox()
        Me.lblNivel = New System.Windows.Forms.Label()
        Me.cboNivel = New SySObjects.SySComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMesFin = New SySObjects.SySComboBox()
        Me.txtAnno = New SySObjects.SySTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMesInicio = New SySObjects.SySComboBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rbtno = New SySObjects.SySRadioButton()
        Me.rbtsi = New SySObjects.SySRadioButton()
        Me.stb.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'stb
        '
        Me.stb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbTotal})
        Me.stb.Location = New System.Drawing.Point(0, 221)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(220, 22)
        Me.stb.TabIndex = 19
        Me.stb.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 16)
        Me.pgb.Visible = False
        '
        'stbTotal
        '
        Me.stbTotal.Name = "stbTotal"
        Me.stbTotal.Size = New System.Drawing.Size(10, 17)
        Me.stbTotal.Text = " "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkTercero)
        Me.GroupBox1.Controls.Add(Me.lblNivel)
        Me.GroupBox1.Controls.Add(Me.cboNivel)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboMesFin)
        Me.GroupBox1.Controls.Add(Me.txtAnno)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboMesInicio)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(212, 174)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        '
        'chkTercero
        '
        Me.chkTercero.AutoSize = True
        Me.chkTercero.Enabled = False
        Me.chkTercero.Location = New System.Drawing.Point(72, 152)
        Me.chkTercero.Name = "chkTercero"
        Me.chkTercero.Size = New System.Drawing.Size(88, 17)
        Me.chkTercero.TabIndex = 8
        Me.chkTercero.Text = "Incluir Terero"
        Me.chkTercero.UseVisualStyleBackColor = True
        '
        'lblNivel
        '
        Me.lblNivel.AutoSize = True
        Me.lblNivel.Enabled = False
        Me.lblNivel.Location = New System.Drawing.Point(12, 124)
        Me.lblNivel.Name = "lblNivel"
        Me.lblNivel.Size = New System.Drawing.Size(34, 13)
        Me.lblNivel.TabIndex = 6
        Me.lblNivel.Text = "Nivel:"
        '
        'cboNivel
        '
        Me.cboNivel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNivel.Enabled = False
        Me.cboNivel.FormattingEnabled = True
        Me.cboNivel.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7"})
        Me.cboNivel.Location = New System.Drawing.Point(72, 120)
        Me.cboNivel.Name = "cboNivel"
        Me.cboNivel.Size = New System.Drawing.Size(132, 21)
        Me.cboNivel.SyS.AllowNullValue = False
        Me.cboNivel.SyS.AutoTab = True
        Me.cboNivel.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboNivel.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboNivel.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Mes Final:"
        '
        'cboMesFin
        '
        Me.cboMesFin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMesFin.FormattingEnabled = True
        Me.cboMesFin.Location = New System.Drawing.Point(72, 88)
        Me.cboMesFin.Name = "cboMesFin"
        Me.cboMesFin.Size = New System.Drawing.Size(132, 21)
        Me.cboMesFin.SyS.AllowNullValue = False
        Me.cboMesFin.SyS.AutoTab = True
        Me.cboMesFin.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMesFin.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMesFin.TabIndex = 5
        '
        'txtAnno
        '
        Me.txtAnno.Location = New System.Drawing.Point(72, 28)
        Me.txtAnno.MaxLength = 4
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(132, 20)
        Me.txtAnno.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.txtAnno.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.txtAnno.SyS.DataType = SySObjects.SySTextBox.TextBoxDataType.Numeric_Enteros_Positivo
        Me.txtAnno.SyS.FormatText = Nothing
        Me.txtAnno.SyS.MaxValue = 9223372036854775807.0R
        Me.txtAnno.SyS.MinValue = -9223372036854775808.0R
        Me.txtAnno.TabIndex = 1
        Me.txtAnno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Mes Inicial:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Año:"
        '
        'cboMesInicio
        '
        Me.cboMesInicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMesInicio.FormattingEnabled = True
        Me.cboMesInicio.Location = New System.Drawing.Point(72, 56)
        Me.cboMesInicio.Name = "cboMesInicio"
        Me.cboMesInicio.Size = New System.Drawing.Size(132, 21)
        Me.cboMesInicio.SyS.AllowNullValue = False
        Me.cboMesInicio.SyS.AutoTab = True
        Me.cboMesInicio.SyS.BackColorGotFocus = System.Drawing.SystemColors.Info
        Me.cboMesInicio.SyS.BackColorLostFocus = System.Drawing.SystemColors.Window
        Me.cboMesInicio.TabIndex = 3
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(114, 188)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelar.TabIndex = 18
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(18, 188)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 26)
        Me.btnAceptar.TabIndex = 17
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.rbtno)
        Me.Panel2.Controls.Add(Me.rbtsi)
        Me.Panel2.Location = New System.Drawing.Point(6, 9)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(64, 22)
        Me.Panel2.TabIndex = 21
        Me.Panel2.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(54, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 16)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "CONTABILIDAD NIIF"
        '
        'rbtno
        '
        Me.rbtno.AutoSize = True
        Me.rbtno.Checked = True
        Me.rbtno.Location = New System.Drawing.Point(15, 21)
        Me.rbtno.Name = "rbtno"
        Me.rbtno.Size = New System.Drawing.Size(41, 17)
        Me.rbtno.SyS.AutoTab = True
        Me.rbtno.TabIndex = 1
        Me.rbtno.TabStop = True
        Me.rbtno.Text = "NO"
        Me.rbtno.UseVisualStyleBackColor = True
        '
        'rbtsi
        '
        Me.rbtsi.AutoSize = True
        Me.rbtsi.Location = New System.Drawing.Point(15, 2)
        Me.rbtsi.Name = "rbtsi"
        Me.rbtsi.Size = New System.Drawing.Size(35, 17)
        Me.rbtsi.SyS.AutoTab = True
        Me.rbtsi.TabIndex = 0
        Me.rbtsi.Text = "SI"
        Me.rbtsi.UseVisualStyleBackColor = True
        '
        'frmSelAnoContraloria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(220, 243)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelAnoContraloria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Periodo a Procesar"
        Me.stb.ResumeLayout(False)
        Me.stb.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents stb As StatusStrip
    Friend WithEvents pgb As ToolStripProgressBar
    Friend WithEvents stbTotal As ToolStripStatusLabel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtAnno As SySObjects.SySTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cboMesInicio As SySObjects.SySComboBox
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAceptar As Button
    Friend WithEvents lblNivel As Label
    Friend WithEvents cboNivel As SySObjects.SySComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cboMesFin As SySObjects.SySComboBox
    Friend WithEvents chkTercero As SySObjects.SySCheckBox
    ''' <summary>
    ''' Panel2 and its SI/NO radio buttons start hidden. rbtno is checked in the designer, so NO is
    ''' the default answer.
    ''' </summary>
    Private WithEvents Panel2 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton

#Region "Atributos"
    ''' <summary>
    ''' These two flags are Friend, so other code in the assembly can read or set them on an
    ''' instance of the dialog.
    ''' </summary>
    Friend blnImpCGNChip As Boolean
    Friend blnImpniif As Boolean

    ''' <summary>
    ''' These month holders are Byte, so they can only hold values from 0 to 255.
    ''' </summary>
    Dim dblMesInicio As Byte
    Dim dblMesFinal As Byte
    Dim sMes As String
    Dim sMesIni As String
    Dim sMesFin As String

    Dim strSumaValor As String
    ''' <summary>
    ''' The totals are class-level Doubles, so their values stay on the form instance between uses
    ''' until something resets them.
    ''' </summary>
    Dim dSaldo As Double
    Dim dSaldos As Double
    Dim dDebito As Double
    Dim dCredito As Double
    Dim g_bytMesInicio As Byte
    Dim g_bytMesFinal As Byte
    Dim dblActivo As Double
    Dim dblPasivo As Double
    Dim dblPatrimonio As Double
    Dim dblIngresos As Double
    Dim dblGastos As Double
    Dim dblCostoVenta As Double
    Dim dblCostoProduccion As Double
    Dim dblValorMesIngreso As Double
    Dim dblSaldoIngreso As Double
    Dim dblValorMesGasto As Double
    Dim dblSaldoGasto As Double
    Dim dblValorMesCostos As Double
    Dim dblSaldoCostos As Double
    Dim strCodigoChip As String
#End Region

#Region "Eventos"

    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Each combo gets its own fill from MESES, ordered by Cod_Mes.
        SqlS.LlenarObjeto("MESES", "Nom_Mes", "Cod_Mes", "", "Cod_Mes", cboMesInicio, g_strConexion, -1)
        SqlS.LlenarObjeto("MESES", "Nom_Mes", "Cod_Mes", "", "Cod_Mes", cboMesFin, g_strConexion, -1)

        ' Level and third-party controls start disabled in the designer and are enabled only when
        ' this flag is set.
        If mdiContabilidad.blnImpBalanceGralPru = True Then
            lblNivel.Enabled = True
            cboNivel.Enabled = True
            chkTercero.Enabled = True
        End If
        ' Index 3 selects level "4" from the fixed list "1" to "7", so a default level exists even
        ' while the combo stays disabled.
        cboNivel.SelectedIndex = 3
        ' Option Strict Off lets the year convert implicitly to text; the box accepts at most four
        ' characters.
        txtAnno.Text = g_intAño
        ' The end month is sought by the month name from MonthName, whose text follows the current
        ' culture.
        f_intEncontrarCombo(cboMesFin, MonthName(Month(Now)))

    End Sub

    ''' <summary>
    ''' btnCancelar also has DialogResult Cancel. Close still raises FormClosed, so the same cleanup
    ''' runs as for any other way of closing.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs on every close, including Cancel, so the shared flag and variables are reset
    ''' however the dialog ends.
    ''' </summary>
    Private Sub frmSelAnoContraloria_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        blnPantalla = False
        DescargarVar()
        ' This call runs the Dispose override above, which releases components before it disposes
        ' the base form.
        Dispose()
    End Sub

#End Region

End Class
