' Stand-in for SQL Server Compact's SqlCeDataAdapter: fills DataTables through the
' stand-in's SqlCeCommands.

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Unlike SQL CE, only SelectCommand is typed here.
    ''' </summary>
    Public NotInheritable Class SqlCeDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As SqlCeCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Shadows Property SelectCommand As SqlCeCommand
            Get
                Return DirectCast(MyBase.SelectCommand, SqlCeCommand)
            End Get
            Set(value As SqlCeCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

    End Class

End Namespace
