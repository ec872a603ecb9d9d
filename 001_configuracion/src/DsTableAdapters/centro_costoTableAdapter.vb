' Wraps one SQL Server table, centro_costo, in a component that reads its rows and writes changes
' back through a SqlDataAdapter. The connection, adapter and select command are each built on
' first use by their property getters, and all of them share a single connection. Fill and GetData
' run the stored select. The Update overloads that take tables, data sets or rows hand the work to
' the adapter's insert, update and delete commands. Insert, Delete and the value-based Update run
' a single command directly, opening the connection when needed and closing it again only if it
' was closed before.
Namespace DsTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class centro_costoTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        ''' <summary>
        ''' Built on first read of Adapter. Holds the insert, update and delete commands; Fill and
        ''' GetData set its select command just before each use.
        ''' </summary>
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        ''' <summary>
        ''' Built on first read of Connection from application settings, unless a caller assigns one
        ''' first. Every command in this class points at this same instance.
        ''' </summary>
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        ''' <summary>
        ''' Only stored here. The setter copies it onto every command, so assigning a connection
        ''' afterwards does not clear it.
        ''' </summary>
        Private _transaction As Global.System.Data.SqlClient.SqlTransaction
        
        ''' <summary>
        ''' Holds one command, the select at index 0, which Fill and GetData both rely on by
        ''' position.
        ''' </summary>
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        ''' <summary>
        ''' True by default because the constructor sets it. When true, Fill empties the target
        ''' table before loading.
        ''' </summary>
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Without this line the field would stay False, and repeated Fill calls would keep the
            ' existing rows.
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                ' Lazy build: the first caller of any adapter-based member pays the setup cost.
                ' Later calls reuse the same adapter and commands.
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                ' Stored before Adapter is touched. If the adapter does not exist yet, InitAdapter
                ' reads Connection and so picks up this value, not a settings-based one.
                Me._connection = value
                ' Each command is checked for Nothing, but after the lazy build all three are set,
                ' so each one is re-pointed.
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                ' Reading CommandCollection may build the select command, which then takes the new
                ' connection through Connection. The loop covers already-built commands too.
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                Return Me._transaction
            End Get
            Set
                ' Assigning Nothing is allowed and detaches every command from any transaction.
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    ' No Nothing check is needed here because CommandCollection always builds its
                    ' single entry before returning.
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                ' Same lazy pattern as Adapter. The array is created once and reused for the
                ' object's lifetime.
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            ' "Table" is the name the adapter gives the first result set. Mapping it sends fetched
            ' rows into the data set table named centro_costo.
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "centro_costo"
            ' Identity mappings: each column keeps its name on both sides, so any rename in the
            ' database or the data table has to be made here too.
            tableMapping.ColumnMappings.Add("cod_centro_costo", "cod_centro_costo")
            tableMapping.ColumnMappings.Add("nom_centro_costo", "nom_centro_costo")
            Me._adapter.TableMappings.Add(tableMapping)
            ' The delete matches on both original column values, not just the code. If another
            ' user changed the name, no row matches. DataAdapter.Update then raises a concurrency
            ' error, while Delete returns 0.
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[centro_costo] WHERE (([cod_centro_costo] = @Original_cod_centr"& _ 
                "o_costo) AND ([nom_centro_costo] = @Original_nom_centro_costo))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            ' Both delete parameters read DataRowVersion.Original, so during Update they carry the
            ' values the row held when it was loaded, not the edited ones.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_cod_centro_costo", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "cod_centro_costo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_nom_centro_costo", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "nom_centro_costo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            ' The trailing SELECT after the INSERT re-reads the new row by its code. When run
            ' through Adapter.Update, the returned values refresh the DataRow.
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[centro_costo] ([cod_centro_costo], [nom_centro_costo]) VALUES "& _ 
                "(@cod_centro_costo, @nom_centro_costo);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT cod_centro_costo, nom"& _ 
                "_centro_costo FROM centro_costo WHERE (cod_centro_costo = @cod_centro_costo)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@cod_centro_costo", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "cod_centro_costo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@nom_centro_costo", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "nom_centro_costo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            ' Optimistic concurrency: the SET uses current values and the WHERE uses original
            ' ones, so the code column itself can be changed. The SELECT reads the row back by its
            ' new code.
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[centro_costo] SET [cod_centro_costo] = @cod_centro_costo, [nom_cent"& _ 
                "ro_costo] = @nom_centro_costo WHERE (([cod_centro_costo] = @Original_cod_centro_"& _ 
                "costo) AND ([nom_centro_costo] = @Original_nom_centro_costo));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT cod_centro_costo, no"& _ 
                "m_centro_costo FROM centro_costo WHERE (cod_centro_costo = @cod_centro_costo)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@cod_centro_costo", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "cod_centro_costo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@nom_centro_costo", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "nom_centro_costo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            ' The positions here matter. The value-based Update fills parameters 0 to 3 by index,
            ' so adding or reordering parameters shifts which argument lands where.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_cod_centro_costo", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "cod_centro_costo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_nom_centro_costo", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "nom_centro_costo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            ' The connection string comes from the application's settings, so changing that
            ' setting redirects every command of this class.
            Me._connection.ConnectionString = Global.configuracion.My.MySettings.Default.ss_admonConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitCommandCollection()
            ' (0) gives an array of length one, the bound in VB being the last index and not the
            ' count.
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT cod_centro_costo, nom_centro_costo FROM dbo.centro_costo"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As Ds.centro_costoDataTable) As Integer
            ' The select command is assigned on each call rather than once, so the adapter always
            ' uses the stored query even if something else replaced SelectCommand.
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            ' If ClearBeforeFill is False, existing rows stay. Incoming rows are then merged or
            ' appended depending on whether the table has a key.
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            ' Returns the number of rows the adapter loaded, which is 0 on an empty table.
            ' SqlDataAdapter.Fill opens the connection if it is closed and closes it again
            ' afterwards.
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As Ds.centro_costoDataTable
            ' GetData ignores ClearBeforeFill because it always fills a fresh table.
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            ' A new table per call, so each result is independent of earlier ones and of any table
            ' the caller holds.
            Dim dataTable As Ds.centro_costoDataTable = New Ds.centro_costoDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As Ds.centro_costoDataTable) As Integer
            ' The adapter picks the insert, update or delete command for each row by its RowState.
            ' Unchanged rows are skipped, and the return value counts affected rows.
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As Ds) As Integer
            ' The name "centro_costo" must match the DataSetTable in the table mapping, or the
            ' adapter cannot find the rows to save.
            Return Me.Adapter.Update(dataSet, "centro_costo")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            ' A single row is wrapped in a one-element array so it goes through the same row-array
            ' path as the next overload.
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_cod_centro_costo As String, ByVal Original_nom_centro_costo As String) As Integer
            ' A Nothing argument throws before any SQL runs. If the second argument is Nothing,
            ' the first parameter has already been given its value, but nothing executes.
            If (Original_cod_centro_costo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_cod_centro_costo")
            Else
                Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_cod_centro_costo,String)
            End If
            If (Original_nom_centro_costo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_nom_centro_costo")
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_nom_centro_costo,String)
            End If
            ' The state is captured before opening, so the Finally block can put the connection
            ' back as the caller left it.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            ' State is a flag value, so the test masks the Open bit instead of comparing for
            ' equality. Any state without that bit, such as Closed, triggers Open.
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                ' Only a connection that was Closed beforehand is closed again. For example, if
                ' the caller opened it to run several calls inside a Transaction, it stays open
                ' after this call returns.
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal cod_centro_costo As String, ByVal nom_centro_costo As String) As Integer
            ' Both values are required. The parameters are filled by position, 0 then 1, matching
            ' the order they were added in InitAdapter.
            If (cod_centro_costo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("cod_centro_costo")
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(cod_centro_costo,String)
            End If
            If (nom_centro_costo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("nom_centro_costo")
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(nom_centro_costo,String)
            End If
            ' Same open and restore pattern as Delete. A failed ExecuteNonQuery still closes a
            ' connection that this method opened.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal cod_centro_costo As String, ByVal nom_centro_costo As String, ByVal Original_cod_centro_costo As String, ByVal Original_nom_centro_costo As String) As Integer
            ' Parameters 0 and 1 take the new values and 2 and 3 take the originals, matching the
            ' order added in InitAdapter. Any Nothing argument throws ArgumentNullException.
            If (cod_centro_costo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("cod_centro_costo")
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(cod_centro_costo,String)
            End If
            If (nom_centro_costo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("nom_centro_costo")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(nom_centro_costo,String)
            End If
            If (Original_cod_centro_costo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_cod_centro_costo")
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(Original_cod_centro_costo,String)
            End If
            If (Original_nom_centro_costo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_nom_centro_costo")
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(Original_nom_centro_costo,String)
            End If
            ' Same open and restore handling as Insert and Delete, applied to the update command's
            ' connection.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                ' Returns rows affected by the UPDATE: 1 when the original pair matched, 0 when
                ' the row is gone or was changed by someone else. The read-back SELECT does not
                ' add to this count.
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal nom_centro_costo As String, ByVal Original_cod_centro_costo As String, ByVal Original_nom_centro_costo As String) As Integer
            ' Passes the original code as the new code too, so only the name can change. For
            ' example, Update("B", "X1", "A") becomes SET cod = 'X1', nom = 'B' WHERE cod = 'X1'
            ' AND nom = 'A'.
            Return Me.Update(Original_cod_centro_costo, nom_centro_costo, Original_cod_centro_costo, Original_nom_centro_costo)
        End Function
    End Class
    
End Namespace
