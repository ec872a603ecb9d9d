''' <summary>Indicadores del cuadro de mando (tabla graficas); los registra frmgraficasRegistro1.</summary>
Public Class frmgraficas
    Inherits frmListadoBase
    ''' <summary>
    ''' Configures the inherited list: the query to show, the table and key column it works on, and
    ''' the option value BSC.
    ''' </summary>
    Public Sub New()
        Text = "BSC"
        m_strSQL = "SELECT * FROM graficas ORDER BY cod_informe"
        m_strTabla = "graficas" : m_strClave = "cod_informe" : m_intOpcion = BSC
    End Sub
    ''' <summary>
    ''' Exposes the inherited grid dgvLista to other forms under this name.
    ''' </summary>
    Public ReadOnly Property dgvDepartamento As DataGridView
        Get
            Return dgvLista
        End Get
    End Property
    ''' <summary>A new indicator is registered in frmgraficasRegistro; frmgraficasRegistro1 edits an existing one.</summary>
    Protected Overrides Function Registro() As Form
        ' g_blnEditando must already be set when this runs, because it decides which registration
        ' form opens.
        If g_blnEditando Then Return frmgraficasRegistro1
        Return frmgraficasRegistro
    End Function
    Protected Overrides Sub LlenarRegistro(ByVal frm As Form, ByVal Fila As DataGridViewRow)
        ' This always writes into frmgraficasRegistro1, whatever form is passed in. That agrees
        ' with Registro, which returns frmgraficasRegistro1 when editing. The code box is disabled
        ' so the key being edited cannot change.
        With frmgraficasRegistro1
            .txtcodigo.Text = Celda(Fila, "cod_informe") : .txtcodigo.Enabled = False
            .txtDepartamento.Text = Celda(Fila, "nom_informe")
            ' val_informe is shown in the box named txtpais.
            .txtpais.Text = Celda(Fila, "val_informe")
            .txtdetalle.Text = Celda(Fila, "detalle")
        End With
    End Sub
End Class

''' <summary>Tácticas de las estrategias (tabla tacticas); las registra frmtacticasRegistro.</summary>
Public Class frmtacticas
    Inherits frmListadoBase
    Public Sub New()
        Text = "Tácticas"
        m_strSQL = "SELECT * FROM tacticas ORDER BY cod_tactica"
        m_strTabla = "tacticas" : m_strClave = "cod_tactica" : m_intOpcion = TACTICAS
    End Sub
    Public ReadOnly Property dgvDepartamento As DataGridView
        Get
            Return dgvLista
        End Get
    End Property
    ''' <summary>
    ''' The same form serves both new and edited tactics.
    ''' </summary>
    Protected Overrides Function Registro() As Form
        Return frmtacticasRegistro
    End Function
    Protected Overrides Sub LlenarRegistro(ByVal frm As Form, ByVal Fila As DataGridViewRow)
        With frmtacticasRegistro
            ' Disabling the code keeps the key of the loaded row fixed while editing.
            .txtCodigo.Text = Celda(Fila, "cod_tactica") : .txtCodigo.Enabled = False
            .txtdepartamento.Text = Celda(Fila, "nom_tactica")
            .txtpais.Text = Celda(Fila, "det_tactica")
        End With
    End Sub
End Class

''' <summary>Misión, visión y valores de la entidad (tabla mision, una fila por año).</summary>
Public Class frmmision
    Inherits frmRegistroBase
    ''' <summary>
    ''' The boxes are created here and placed in the layout by Campo in the constructor.
    ''' </summary>
    Friend txtmision As New TextBox With {.Multiline = True, .Height = 60}, txtvision As New TextBox With {.Multiline = True, .Height = 60}
    Friend txtvalores As New TextBox With {.Multiline = True, .Height = 60}
    Public Sub New()
        Text = "Misión, Visión y Valores"
        Campo("Misión", txtmision)
        Campo("Visión", txtvision)
        Campo("Valores", txtvalores)
    End Sub
    Private Sub frmmision_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Only the first row of the year-descending query is shown, which is the most recent year.
        ' An empty table leaves the three boxes blank. Guardar writes under g_intAño, so the
        ' loaded text can come from another year and be saved again under g_intAño.
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM mision ORDER BY anno DESC", g_strConexion)
        If dt.Rows.Count = 0 Then Exit Sub
        txtmision.Text = pg.f_strNulo(dt.Rows(0)("mision"))
        txtvision.Text = pg.f_strNulo(dt.Rows(0)("vision"))
        txtvalores.Text = pg.f_strNulo(dt.Rows(0)("valores"))
    End Sub
    Protected Overrides Sub Guardar()
        ' The row for g_intAño is replaced by a delete followed by an insert. Both run inside the
        ' base form's transaction, so a failed insert also undoes the delete.
        EjecutarSQL("DELETE FROM mision WHERE anno = @p0", g_intAño)
        EjecutarSQL("INSERT INTO mision (anno, mision, vision, valores) VALUES (@p0, @p1, @p2, @p3)", g_intAño, txtmision.Text, txtvision.Text, txtvalores.Text)
    End Sub
End Class

''' <summary>Gráfico de los indicadores: valor de cada indicador (graficas.val_informe) en barras.</summary>
Public Class frmgraficas1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' This is read once on Load and reused by every Paint. Until it is loaded, Paint draws
    ''' nothing.
    ''' </summary>
    Private m_dt As DataTable
    Public Sub New()
        Text = "Gráficos"
        ClientSize = New Size(640, 400)
        DoubleBuffered = True
    End Sub
    Private Sub frmgraficas1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        m_dt = SqlS.f_dtDataTable("SELECT * FROM graficas ORDER BY cod_informe", g_strConexion)
    End Sub
    Private Sub frmgraficas1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        If m_dt Is Nothing OrElse m_dt.Rows.Count = 0 Then Exit Sub
        ' dblMax starts at 1, so the divisor is never zero and values under 1 are not stretched to
        ' full height. Example: values 50 and 100 in the 400-pixel client area give a scale of
        ' 340/100, so the bars are 170 and 340 pixels tall.
        Dim dblMax As Double = 1
        For Each r As DataRow In m_dt.Rows
            dblMax = Math.Max(dblMax, pg.f_Val(r("val_informe")))
        Next
        ' Each row gets an equal share of the width with a 10-pixel minimum. With 640 pixels and 4
        ' rows, (640−20)\4 gives 155. Each bar is drawn 6 pixels narrower than its share to leave
        ' a gap.
        Dim intAncho As Integer = Math.Max(10, (ClientSize.Width - 20) \ m_dt.Rows.Count)
        For i As Integer = 0 To m_dt.Rows.Count - 1
            Dim intAlto As Integer = CInt((ClientSize.Height - 60) * pg.f_Val(m_dt.Rows(i)("val_informe")) / dblMax)
            ' Bars rise from a baseline 30 pixels above the bottom edge. Each label is drawn 25
            ' pixels from the bottom, just under its bar.
            e.Graphics.FillRectangle(Brushes.SteelBlue, 10 + i * intAncho, ClientSize.Height - 30 - intAlto, intAncho - 6, intAlto)
            e.Graphics.DrawString(pg.f_strNulo(m_dt.Rows(i)("nom_informe")), Font, Brushes.Black, 10 + i * intAncho, ClientSize.Height - 25)
        Next
    End Sub
    Private Sub frmgraficas1_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Sizes depend on ClientSize, so every resize forces a repaint. DoubleBuffered avoids
        ' flicker during the repaint.
        Invalidate()
    End Sub
End Class

''' <summary>Registro de un indicador del cuadro de mando, llenado desde los selectores (objetivo, indicador, dependencia...).</summary>
Public Class frmgraficasRegistro
    Inherits frmRegistroBase
    ''' <summary>
    ''' Each Tag becomes the phrase in f_blnRequerido's message, for example "Digite el código.".
    ''' </summary>
    Friend txtcodigo As New TextBox With {.Tag = "el código"}, txtDepartamento As New TextBox With {.Tag = "el nombre"}
    Friend txtdetalle As New TextBox, txtobjetivo As New TextBox, txtmunicipio As New TextBox, txtmeta_enero As New TextBox
    Friend txtafecta As New TextBox, txtnomafecta As New TextBox, txtcodestrategia As New TextBox, txtnomestrategia As New TextBox
    Friend cbomagnitudes As New ComboBox
    Friend dgvSubgrupo As New DataGridView With {.Height = 80, .AllowUserToAddRows = False}
    Public Sub New()
        Text = "Indicador BSC"
        ClientSize = New Size(460, 600)
        Campo("Código", txtcodigo, 100)
        Campo("Nombre", txtDepartamento)
        Campo("Detalle", txtdetalle)
        Campo("Objetivo", txtobjetivo)
        Campo("Dependencia", txtmunicipio)
        Campo("Meta", txtmeta_enero, 100)
        Campo("Afecta", txtafecta, 100)
        Campo("", txtnomafecta)
        Campo("Estrategia", txtcodestrategia, 100)
        Campo("", txtnomestrategia)
        Campo("Magnitud", cbomagnitudes, 200)
        Campo("Programas", dgvSubgrupo)
    End Sub
    ''' <summary>
    ''' Only the code and name are required. Every other field may be empty.
    ''' </summary>
    Protected Overrides Function f_blnDatosCorrectos() As Boolean
        Return f_blnRequerido(txtcodigo, txtDepartamento)
    End Function
    Protected Overrides Sub Guardar()
        ' Guardar always deletes and then inserts under the same cod_informe, so it works for new
        ' and edited rows without checking g_blnEditando. The meta text is stored twice: as a
        ' number through pg.f_Val in val_informe, and as typed in meta_enero.
        EjecutarSQL("DELETE FROM graficas WHERE cod_informe = @p0", txtcodigo.Text.Trim)
        EjecutarSQL("INSERT INTO graficas (cod_informe, nom_informe, val_informe, detalle, meta_enero) VALUES (@p0, @p1, @p2, @p3, @p4)",
                    txtcodigo.Text.Trim, txtDepartamento.Text.Trim, pg.f_Val(txtmeta_enero.Text), txtdetalle.Text, txtmeta_enero.Text)
    End Sub
End Class

''' <summary>Registro de una estrategia (tabla estrategias) con sus cinco tácticas, abierto desde frmestrategias.</summary>
Public Class frmestrategiasRegistro
    Inherits frmRegistroBase
    Friend txtCodigo As New TextBox With {.Tag = "el código"}, txtdepartamento As New TextBox With {.Tag = "el nombre"}, txtpais As New TextBox
    Friend cbotactica1 As New ComboBox, cbotactica2 As New ComboBox, cbotactica3 As New ComboBox, cbotactica4 As New ComboBox, cbotactica5 As New ComboBox
    Public Sub New()
        Text = "Estrategia"
        ClientSize = New Size(460, 480)
        Campo("Código", txtCodigo, 100)
        Campo("Nombre", txtdepartamento)
        Campo("Detalle", txtpais)
        ' The five tactic combos are added in order, each with the same title.
        For Each c As ComboBox In New ComboBox() {cbotactica1, cbotactica2, cbotactica3, cbotactica4, cbotactica5}
            Campo("Táctica", c)
        Next
    End Sub
    Private Sub frmestrategiasRegistro_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Every combo gets the full list of tactic names. Each combo's text is saved before the
        ' items are added and restored afterwards, so any value it already held survives the fill.
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT nom_tactica FROM tacticas ORDER BY nom_tactica", g_strConexion)
        For Each c As ComboBox In New ComboBox() {cbotactica1, cbotactica2, cbotactica3, cbotactica4, cbotactica5}
            Dim strTexto As String = c.Text
            For Each r As DataRow In dt.Rows
                c.Items.Add(pg.f_strNulo(r("nom_tactica")))
            Next
            c.Text = strTexto
        Next
    End Sub
    Protected Overrides Function f_blnDatosCorrectos() As Boolean
        Return f_blnRequerido(txtCodigo, txtdepartamento)
    End Function
    Protected Overrides Sub Guardar()
        ' The array order matches @p0…@p7 in both statements. The code comes last, so one array
        ' serves as the UPDATE's WHERE value and as the INSERT's last column.
        Dim v() As Object = {txtdepartamento.Text.Trim, txtpais.Text, cbotactica1.Text, cbotactica2.Text, cbotactica3.Text, cbotactica4.Text, cbotactica5.Text, txtCodigo.Text.Trim}
        If g_blnEditando Then
            EjecutarSQL("UPDATE estrategias SET nom_estrategias = @p0, det_estrategias = @p1, nom_tactica1 = @p2, nom_tactica2 = @p3, nom_tactica3 = @p4, " &
                        "nom_tactica4 = @p5, nom_tactica5 = @p6 WHERE cod_estrategias = @p7", v)
        Else
            EjecutarSQL("INSERT INTO estrategias (nom_estrategias, det_estrategias, nom_tactica1, nom_tactica2, nom_tactica3, nom_tactica4, nom_tactica5, " &
                        "cod_estrategias) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", v)
        End If
    End Sub
    Protected Overrides Sub Refrescar()
        ' After the commit, the frmestrategias grid is rebound to a fresh DataSet. The DataMember
        ' must equal the table name given to f_dsDataSet.
        frmestrategias.dgvDepartamento.DataSource = SqlS.f_dsDataSet("SELECT * FROM estrategias ORDER BY cod_estrategias", "estrategias", cn, Nothing)
        frmestrategias.dgvDepartamento.DataMember = "estrategias"
    End Sub
End Class
