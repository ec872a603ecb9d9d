' Adds a DataGridView column whose cells are edited through a MaskedTextBox that applies the
' column's mask. The column stores the mask string and accepts only masked-text cells as its
' template. When the grid begins editing a cell, the cell copies the owning column's mask and its
' own value into the grid's editing control. That control hands its text back as the formatted
' value, prompt and literal characters included, and marks the current cell dirty on every text
' change. ItemData pairs a display name with one or two ID strings, and clsPermiso holds an action
' name with four permission flags.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
''ENSAMBLADO CON LAS CLASES DEL COLUMNA MAKARA PARA LA DATAGRID


<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.DataGridViewTextBoxColumn), "MaskedTextBox.bmp")> _
Public Class DataGridViewMaskedTextBoxColumn
    Inherits DataGridViewColumn
    Private maskValue As String = ""
    Public Sub New()
        ' The cell passed here becomes the CellTemplate, so cells created for new rows are
        ' masked-text cells.
        MyBase.New(New DataGridViewMaskedTextBoxCell())
    End Sub
    Public Property Mask() As String
        Get
            Return maskValue
        End Get

        Set(ByVal value As String)

            maskValue = value

        End Set
    End Property
    ''' <summary>
    ''' The base clone does not know about Mask, so it is copied here; without this a cloned column
    ''' would lose its mask.
    ''' </summary>
    Public Overrides Function Clone() As Object
        Dim dataGridViewColumn As DataGridViewMaskedTextBoxColumn = DirectCast(MyBase.Clone(), DataGridViewMaskedTextBoxColumn)

        dataGridViewColumn.Mask = Mask
        Return dataGridViewColumn
    End Function
    Public Overrides Property CellTemplate() As DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As DataGridViewCell)
            ' TypeOf on Nothing is False, so assigning Nothing also throws; only
            ' DataGridViewMaskedTextBoxCell instances are accepted.
            If Not (TypeOf (value) Is DataGridViewMaskedTextBoxCell) Then
                Throw New InvalidCastException("Por favor, especifique objeto DataGridViewMaskedTextBoxCell")
            End If

            MyBase.CellTemplate = value
        End Set
    End Property
End Class
Public Class DataGridViewMaskedTextBoxCell
    Inherits DataGridViewTextBoxCell

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        ' The base call runs first so the grid's editing control is prepared before the mask and
        ' text are overwritten below.
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)

        Dim textBox As DataGridViewMaskedTextBoxEditingControl = _
        DirectCast(DataGridView.EditingControl, DataGridViewMaskedTextBoxEditingControl)

        ' This only guards against a missing editing control; a control of another type would
        ' already have thrown at the DirectCast above.
        If textBox IsNot Nothing Then
            Dim self As DataGridViewMaskedTextBoxColumn = _
            DirectCast(Me.OwningColumn, DataGridViewMaskedTextBoxColumn)

            If self IsNot Nothing Then
                ' The mask is set before the text, so the value is entered against the column's
                ' mask.
                textBox.Mask = self.Mask
            End If

            ' A Nothing value shows as an empty box; any other value goes through VB's CType
            ' conversion to String.
            If Me.Value Is Nothing Then
                textBox.Text = ""
            Else
                textBox.Text = CType(Me.Value, String)
                Me.Value.ToString()
            End If
        End If
    End Sub

    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(DataGridViewMaskedTextBoxEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            ' Declaring Object lets the cell hold values of any type, which the editor turns into
            ' text on entry.
            Return GetType(Object)
        End Get
    End Property

    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            Return MyBase.DefaultNewRowValue
        End Get
    End Property
End Class
Public Class DataGridViewMaskedTextBoxEditingControl
    Inherits MaskedTextBox
    Implements IDataGridViewEditingControl

    Public Sub New()
        MyBase.New()

        Me.TabStop = False
    End Sub
    Private dataGridView As DataGridView
    Private rowIndex As Integer
    Private valueChanged As Boolean

    Public Function GetEditingControlFormattedValue( _
        ByVal context As DataGridViewDataErrorContexts) As Object _
        Implements IDataGridViewEditingControl.GetEditingControlFormattedValue

        ' The context is ignored. Because TextMaskFormat is IncludePromptAndLiterals, mask
        ' "00/00/0000" with 1203 typed returns "12/03/____" under the default prompt character.
        Return MyBase.Text

    End Function

    Public Property EditingControlFormattedValue() As Object _
        Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            Return GetEditingControlFormattedValue(DataGridViewDataErrorContexts.Formatting)
        End Get
        Set(ByVal value As Object)
            ' A Nothing value converts to an empty string.
            MyBase.Text = CType(value, String)
        End Set
    End Property

    Public Sub ApplyCellStyleToEditingControl( _
        ByVal dataGridViewCellStyle As DataGridViewCellStyle) _
        Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl

        Me.Font = dataGridViewCellStyle.Font
        Me.ForeColor = dataGridViewCellStyle.ForeColor
        Me.BackColor = dataGridViewCellStyle.BackColor
        Me.BorderStyle = BorderStyle.FixedSingle
        ' Reapplied each time a style is applied, so values returned to the grid always keep
        ' prompts and literals.
        MyBase.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals

        ' The nine grid alignments collapse to three; NotSet and all left alignments fall through
        ' to Left.
        Select Case dataGridViewCellStyle.Alignment
            Case DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter
                MyBase.TextAlign = HorizontalAlignment.Center
                Exit Select
            Case DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight
                MyBase.TextAlign = HorizontalAlignment.Right
                Exit Select
            Case Else
                MyBase.TextAlign = HorizontalAlignment.Left
                Exit Select
        End Select
    End Sub

    Public Property EditingControlDataGridView() As DataGridView _
        Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return Me.dataGridView
        End Get
        Set(ByVal value As DataGridView)
            Me.dataGridView = value
        End Set
    End Property

    Public Property EditingControlRowIndex() As Integer _
        Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return Me.rowIndex
        End Get
        Set(ByVal value As Integer)
            Me.rowIndex = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean _
        Implements IDataGridViewEditingControl.EditingControlValueChanged

        Get
            Return Me.valueChanged
        End Get
        Set(ByVal value As Boolean)
            Me.valueChanged = value
        End Set
    End Property

    Public Function EditingControlWantsInputKey( _
        ByVal keyData As Keys, ByVal dataGridViewWantsInputKey As Boolean) _
        As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey

        ' Masking with KeyCode drops modifiers, so Shift+Left also stays in the control. Every
        ' other key, Up, Down, Tab and Enter included, goes to the grid, whatever
        ' dataGridViewWantsInputKey says.
        Select Case keyData And Keys.KeyCode
            Case Keys.Left, Keys.Right, Keys.Home, Keys.[End]
                Return True
        End Select
        Return False
    End Function

    Public ReadOnly Property EditingPanelCursor() As Cursor _
        Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) _
        Implements IDataGridViewEditingControl.PrepareEditingControlForEdit

        ' The selectAll argument is not consulted; the whole text is selected on every edit.
        Me.SelectAll()
        Me.SelectionStart = 0
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean _
        Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange

        Get
            ' The grid leaves the control where it is when the value changes.
            Return False
        End Get
    End Property

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        ' Setting the flag and notifying the grid tells it that the cell has an uncommitted edit.
        ' The notification requires the grid to have been assigned through
        ' EditingControlDataGridView first.
        valueChanged = True
        Me.dataGridView.NotifyCurrentCellDirty(True)
    End Sub
End Class
Namespace Elementos
Public Class ItemData

    Public Sub New()
        strName = ""
        ' The integer 0 is converted, so a new item's first ID reads "0", while the second ID
        ' stays Nothing.
        strID = 0
    End Sub

    Public Sub New(ByVal Name As String, ByVal ID As String)
        Me.strName = Name
        Me.strID = ID

    End Sub
    Public Sub New(ByVal Name As String, ByVal ID As String, ByVal ID1 As String)
        Me.strName = Name
        Me.strID = ID
        Me.strID1 = ID1

    End Sub
    

    ''' <summary>
    ''' Exposes the first ID; ItemData1 exposes the second, which only the three-argument
    ''' constructor sets.
    ''' </summary>
    Public Property ItemData() As String
        Get
            Return strID
        End Get
        Set(ByVal value As String)
            strID = value
        End Set
    End Property
    Public Property ItemData1() As String
        Get
            Return strID1
        End Get
        Set(ByVal value As String)
            strID1 = value
        End Set
    End Property


    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal value As String)
            strName = value
        End Set
    End Property
    
    ''' <summary>
    ''' Anything that displays the object through ToString shows the name rather than either ID.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return strName
    End Function
    Private strName, strID, strID1 As String
End Class
End Namespace
Public Class clsPermiso
    Public Accion As String
    ''' <summary>
    ''' Boolean fields default to False, so a new instance grants nothing until each flag is set.
    ''' </summary>
    Public PermisoSelect, PermisoInsert, PermisoUpdate, PermisoDelete As Boolean
    Public Sub New()

    End Sub


End Class
