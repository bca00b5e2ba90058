' Deletes frequency-response rows in a SQL Server Compact database that no measurement references,
' then reloads the bound table. ClearDeadSweeps walks the FrequencyResponses rows with an open
' result set while one shared command runs a count, and where needed a delete, for each row. The
' file also declares the MeasuringMode enum.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub ClearDeadSweeps()
        ' Pending grid edits are committed and saved first so the reload after the deletes keeps them.
        bsSensortypesFrequencyResponses.EndEdit()
        bsSensors_FrequencyResponses.EndEdit()
        TableAdapterManager.UpdateAll(Me.VC1xxCDBDataSet)
        Using conn As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim rsResponses, rsCount As SqlCeResultSet
        ' One command serves the outer scan, each count and each delete, so its text and @id
        ' parameter are reset before every use.
        Using cmd As New SqlCeCommand()
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM FrequencyResponses"
            ' Scrollable is needed so ReadFirst can position on the first row before the Do loop
            ' reads onward.
            rsResponses = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            Using rsResponses
            If rsResponses.HasRows Then
                rsResponses.ReadFirst()
                Do
                    Dim measurementCount As Integer
                    Dim responseNo As Integer = CInt(rsResponses("No"))
                    Dim responseComment As String = CStr(rsResponses("Comment"))
                    cmd.CommandText = "SELECT COUNT(*) FROM Measurements WHERE FrequencyResponseID = @id"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@id", responseNo)
                    rsCount = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                    Using rsCount
                    ' COUNT(*) always yields one row, so ReadFirst finds it; e.g. a No with no
                    ' Measurements rows gives 0 and is deleted.
                    rsCount.ReadFirst()
                    measurementCount = CInt(rsCount(0))
                    If measurementCount = 0 Then
                        cmd.CommandText = "DELETE FROM FrequencyResponses WHERE No = @id"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@id", rsResponses("No"))
                        cmd.ExecuteResultSet(ResultSetOptions.Updatable).Dispose()
                    End If
                    End Using
                Loop While rsResponses.Read()
            End If
            End Using
        End Using
        End Using
        ' Refilling replaces the dataset's copy, so rows deleted directly in the database drop out
        ' of it.
        taFrequencyResponses.Fill(Me.VC1xxCDBDataSet.FrequencyResponses)
        TableAdapterManager.UpdateAll(Me.VC1xxCDBDataSet)
    End Sub

    ''' <summary>
    ''' Byte-backed modes numbered 0 to 4.
    ''' </summary>
    Friend Enum MeasuringMode As Byte
        NONE = 0
        SINGLE_MEASUREMENT = 1
        SWEEP = 2
        REFERENCE_POINTS = 3
        FIXED_SWEEP = 4
    End Enum

End Class
