Imports System.ComponentModel
Imports System.Data.SqlServerCe

Namespace VC1xxCDBDataSetTableAdapters

    ''' <summary>
    ''' The work all table adapters share: each reads and writes the table of VC1xxCDBDataSet that
    ''' its class is named after ("SensorsTableAdapter" for Sensors), matching rows on No.
    ''' </summary>
    Public MustInherit Class TableAdapterBase
        Inherits Component

        ''' <summary>
        ''' Each adapter keeps its own connection, except during UpdateAll, which swaps in a shared
        ''' one for the save and then puts this one back.
        ''' </summary>
        Private conn As SqlCeConnection
        Private blnClearBeforeFill As Boolean = True

        ''' <summary>
        ''' Made from My.Settings.VC1xxCDBConnectionString when first used.
        ''' </summary>
        Friend Property Connection() As SqlCeConnection
            Get
                ' The connection is created on the first read only, so every later Fill and Update
                ' of this adapter reuses the same connection object.
                If conn Is Nothing Then
                    conn = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
                End If
                Return conn
            End Get
            Set(ByVal value As SqlCeConnection)
                conn = value
            End Set
        End Property

        ''' <summary>
        ''' Set by the TableAdapterManager while it saves; the rows are then accepted after its
        ''' commit.
        ''' </summary>
        Friend Property Transaction() As SqlCeTransaction

        ''' <summary>
        ''' When this is False, Fill keeps the existing rows. Through the primary key on No, rows
        ''' that are already present are refreshed rather than added twice.
        ''' </summary>
        Public Property ClearBeforeFill() As Boolean
            Get
                Return blnClearBeforeFill
            End Get
            Set(ByVal value As Boolean)
                blnClearBeforeFill = value
            End Set
        End Property

        Friend ReadOnly Property TableName() As String
            Get
                ' This strips the 12-character suffix "TableAdapter", so SensorsTableAdapter gives
                ' Sensors. The result is both the SQL table name and the key into the data set's
                ' Tables, so a subclass must be named exactly after its table.
                Return Me.GetType.Name.Substring(0, Me.GetType.Name.Length - "TableAdapter".Length)
            End Get
        End Property

        ''' <summary>
        ''' The table's stored columns (expression columns aside), No first.
        ''' </summary>
        Private Shared Function StoredColumns(ByVal dataTable As DataTable) As List(Of String)
            ' An expression column such as Devices.FullName has a non-empty Expression and is left
            ' out. Column order follows the table, so No comes first.
            Return (From c As DataColumn In dataTable.Columns Where c.Expression = "" Select c.ColumnName).ToList
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            If ClearBeforeFill Then
                dataTable.Clear()
            End If
            ' For the Axis table this builds "SELECT No, Axis FROM Axis". The data adapter opens a
            ' closed connection for the fill, closes it again and returns the number of rows it
            ' loaded.
            Using cmd As New SqlCeCommand("SELECT " & String.Join(", ", StoredColumns(dataTable)) & " FROM " & TableName, Connection)
                Using da As New SqlCeDataAdapter(cmd)
                    Return da.Fill(dataTable)
                End Using
            End Using
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            ' Unchanged rows are left out. Rows come in table order, so inserts, updates and
            ' deletes of one table can run interleaved.
            Return Update(dataTable.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent Or DataViewRowState.Deleted))
        End Function

        ''' <summary>
        ''' Inserts, updates or deletes each row as its state asks. An inserted row gets the No the
        ''' database gave it.
        ''' </summary>
        Friend Function Update(ByVal rows As DataRow()) As Integer
            Dim intCount As Integer = 0
            ' An empty batch returns before the connection is touched, so UpdateAll can pass
            ' tables that have no changes.
            If rows.Length = 0 Then Return 0
            ' Only a closed connection is opened, and Finally closes only what was opened here.
            ' During UpdateAll the shared connection therefore stays open across all adapters.
            Dim blnOpened As Boolean = Connection.State <> ConnectionState.Open
            If blnOpened Then Connection.Open()
            Try
                Using cmd As New SqlCeCommand()
                    cmd.Connection = Connection
                    cmd.Transaction = Transaction
                    For Each row As DataRow In rows
                        Dim columns As List(Of String) = StoredColumns(row.Table)
                        ' No is never written. The database numbers inserted rows, and updates and
                        ' deletes find their record by the original No. An added Axis row gives
                        ' "INSERT INTO Axis (Axis) VALUES (@Axis)".
                        columns.Remove("No")
                        cmd.Parameters.Clear()
                        Select Case row.RowState
                            Case DataRowState.Added
                                cmd.CommandText = "INSERT INTO " & TableName & " (" & String.Join(", ", columns) & ") VALUES (@" & String.Join(", @", columns) & ")"
                            Case DataRowState.Modified
                                ' Every stored column is written back, not only the changed ones.
                                cmd.CommandText = "UPDATE " & TableName & " SET " & String.Join(", ", columns.Select(Function(c) c & " = @" & c)) & " WHERE No = @Original_No"
                            Case DataRowState.Deleted
                                cmd.CommandText = "DELETE FROM " & TableName & " WHERE No = @Original_No"
                            Case Else
                                ' Unchanged and Detached rows run no command and add nothing to
                                ' the count.
                                Continue For
                        End Select
                        If row.RowState = DataRowState.Deleted Then
                            ' A deleted row has only its Original version, so the key must be read
                            ' with DataRowVersion.Original.
                            cmd.Parameters.AddWithValue("@Original_No", row("No", DataRowVersion.Original))
                        Else
                            For Each c As String In columns
                                cmd.Parameters.AddWithValue("@" & c, row(c))
                            Next
                            If row.RowState = DataRowState.Modified Then cmd.Parameters.AddWithValue("@Original_No", row("No", DataRowVersion.Original))
                        End If
                        ' An UPDATE or DELETE that matches no record adds 0 here and raises no
                        ' error.
                        intCount += cmd.ExecuteNonQuery()
                        If row.RowState = DataRowState.Added Then
                            cmd.Parameters.Clear()
                            ' The key is read as the largest No in the table, on the same
                            ' connection and transaction as the INSERT. It replaces the negative
                            ' temporary No the data set gave the row.
                            cmd.CommandText = "SELECT MAX(No) FROM " & TableName
                            row("No") = cmd.ExecuteScalar()
                        End If
                        ' On its own, an adapter accepts each row at once: Added and Modified rows
                        ' become Unchanged, and Deleted rows leave the table. Under UpdateAll this
                        ' waits for the commit, so after a rollback the rows are still marked as
                        ' changed.
                        If Transaction Is Nothing Then row.AcceptChanges()
                    Next
                End Using
            Finally
                If blnOpened Then Connection.Close()
            End Try
            Return intCount
        End Function
    End Class

    ''' <summary>
    ''' The adapter classes add no code. Each one exists for its name, which TableName turns into
    ''' the table it reads and writes.
    ''' </summary>
    Public Class AxisTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class CalibrationSetTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class ClassesTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class CustomersTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class DevicesTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class FrequencyResponsesTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class MeasurementsTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class MeasuringModesTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class MeasuringTypesTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class MountingsTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class SensorsTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class SensortypesTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class TemplatesTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class UsersTableAdapter
        Inherits TableAdapterBase
    End Class

    ''' <summary>
    ''' Saves the changes of a whole VC1xxCDBDataSet through the adapters it was given, on one
    ''' connection and in one transaction: inserts and updates parents before children, deletes
    ''' children before parents. Tables without an adapter are left as they are.
    ''' </summary>
    Public Class TableAdapterManager
        Inherits Component

        ''' <summary>
        ''' The option only swaps the insert and update passes; deletes always run last.
        ''' </summary>
        Public Enum UpdateOrderOption
            InsertUpdateDelete = 0
            UpdateInsertDelete = 1
        End Enum

        Public Property UpdateOrder() As UpdateOrderOption
        ''' <summary>
        ''' When this is set, UpdateAll copies the whole data set first and restores the copy if the
        ''' save fails.
        ''' </summary>
        Public Property BackupDataSetBeforeUpdate() As Boolean
        Public Property AxisTableAdapter() As AxisTableAdapter
        Public Property CalibrationSetTableAdapter() As CalibrationSetTableAdapter
        Public Property ClassesTableAdapter() As ClassesTableAdapter
        Public Property CustomersTableAdapter() As CustomersTableAdapter
        Public Property DevicesTableAdapter() As DevicesTableAdapter
        Public Property FrequencyResponsesTableAdapter() As FrequencyResponsesTableAdapter
        Public Property MeasurementsTableAdapter() As MeasurementsTableAdapter
        Public Property MeasuringModesTableAdapter() As MeasuringModesTableAdapter
        Public Property MeasuringTypesTableAdapter() As MeasuringTypesTableAdapter
        Public Property MountingsTableAdapter() As MountingsTableAdapter
        Public Property SensorsTableAdapter() As SensorsTableAdapter
        Public Property SensortypesTableAdapter() As SensortypesTableAdapter
        Public Property TemplatesTableAdapter() As TemplatesTableAdapter
        Public Property UsersTableAdapter() As UsersTableAdapter

        Public Function UpdateAll(ByVal dataSet As VC1xxCDBDataSet) As Integer
            If dataSet Is Nothing Then Throw New ArgumentNullException("dataSet")
            ' Without changes, no connection is opened and 0 is returned.
            If Not dataSet.HasChanges Then Return 0
            ' Parents before children.
            Dim adapters As List(Of TableAdapterBase) = (From ta As TableAdapterBase In New TableAdapterBase() {
                ClassesTableAdapter, MeasuringModesTableAdapter, MeasuringTypesTableAdapter, AxisTableAdapter, UsersTableAdapter,
                MountingsTableAdapter, CustomersTableAdapter, DevicesTableAdapter, TemplatesTableAdapter, SensortypesTableAdapter,
                SensorsTableAdapter, CalibrationSetTableAdapter, FrequencyResponsesTableAdapter, MeasurementsTableAdapter}
                Where ta IsNot Nothing).ToList
            ' Adapters left unset are dropped above, and the rest keep their parent-before-child
            ' order. With none set, nothing is saved.
            If adapters.Count = 0 Then Return 0
            Dim states As New List(Of DataViewRowState)({DataViewRowState.Added, DataViewRowState.ModifiedCurrent})
            ' Reversed, the list runs the ModifiedCurrent pass before the Added pass.
            If UpdateOrder = UpdateOrderOption.UpdateInsertDelete Then states.Reverse()
            ' Copy keeps the row states along with the values, so the copy still holds every
            ' pending change.
            Dim backup As DataSet = If(BackupDataSetBeforeUpdate, dataSet.Copy(), Nothing)
            ' All adapters share the first adapter's connection so that one transaction covers
            ' them. Their own connections are saved in the next list and put back in Finally.
            Dim conn As SqlCeConnection = adapters(0).Connection
            Dim connections As List(Of SqlCeConnection) = adapters.Select(Function(ta) ta.Connection).ToList
            Dim blnOpened As Boolean = conn.State <> ConnectionState.Open
            Dim done As New List(Of DataRow)
            Dim intCount As Integer = 0
            If blnOpened Then conn.Open()
            ' While Transaction is set, each adapter's Update runs its commands in this
            ' transaction and leaves AcceptChanges to the code after Commit.
            Dim tran As SqlCeTransaction = conn.BeginTransaction()
            Try
                For Each ta As TableAdapterBase In adapters
                    ta.Connection = conn
                    ta.Transaction = tran
                Next
                ' With the default order, the Added rows of every table go first, parents before
                ' children. The modified rows follow in the same order, then the deletes below in
                ' reverse.
                For Each state As DataViewRowState In states
                    For Each ta As TableAdapterBase In adapters
                        ' The table is found by the adapter's TableName, so each adapter's class
                        ' name must match a table of the data set.
                        Dim rows As DataRow() = dataSet.Tables(ta.TableName).Select("", "", state)
                        intCount += ta.Update(rows)
                        done.AddRange(rows)
                    Next
                Next
                ' Deletes walk the adapters backwards, so Measurements rows go before their
                ' Sensors, and Sensors before Customers.
                For i As Integer = adapters.Count - 1 To 0 Step -1
                    Dim rows As DataRow() = dataSet.Tables(adapters(i).TableName).Select("", "", DataViewRowState.Deleted)
                    intCount += adapters(i).Update(rows)
                    done.AddRange(rows)
                Next
                tran.Commit()
                ' After Commit, AcceptChanges turns Added and Modified rows Unchanged and removes
                ' Deleted rows. A failure before Commit reaches Catch with every row still marked.
                For Each row As DataRow In done
                    row.AcceptChanges()
                Next
            Catch
                ' Rollback undoes every statement of this save, but inserted rows may already
                ' carry the No read back from the database. With a backup, Clear and Merge put
                ' back the copied rows with their values and row states.
                tran.Rollback()
                If backup IsNot Nothing Then
                    dataSet.Clear()
                    dataSet.Merge(backup)
                End If
                Throw
            Finally
                ' This runs on success and on failure, so each adapter gets its own connection
                ' back and no transaction stays set for later calls.
                For i As Integer = 0 To adapters.Count - 1
                    adapters(i).Connection = connections(i)
                    adapters(i).Transaction = Nothing
                Next
                ' The shared connection is closed only if this method opened it.
                If blnOpened Then conn.Close()
            End Try
            Return intCount
        End Function
    End Class

End Namespace
