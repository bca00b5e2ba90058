' Stand-in for SQL Server Compact's SqlCeParameter and SqlCeParameterCollection: named values
' that SqlCeCommand hands on to SQLite when it runs.

Namespace System.Data.SqlServerCe

    Public NotInheritable Class SqlCeParameter
        Inherits DbParameter

        Private strName As String = ""
        Private objValue As Object

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The DbType stays Object here, while SQL CE infers it from the .NET type of the value
        ''' given.
        ''' </summary>
        Public Sub New(parameterName As String, value As Object)
            strName = parameterName
            objValue = value
        End Sub

        Public Sub New(parameterName As String, dbType As DbType, size As Integer, sourceColumn As String)
            strName = parameterName
            Me.DbType = dbType
            Me.Size = size
            Me.SourceColumn = sourceColumn
        End Sub

        Public Overrides Property DbType As DbType = DbType.Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean = True
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current

        Public Overrides Property ParameterName As String
            Get
                Return strName
            End Get
            Set(value As String)
                strName = If(value, "")
            End Set
        End Property

        Public Overrides Property Value As Object
            Get
                Return objValue
            End Get
            Set(value As Object)
                objValue = value
            End Set
        End Property

    End Class

    Public NotInheritable Class SqlCeParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly lstParameters As New List(Of SqlCeParameter)

        Friend Sub New()
        End Sub

        ''' <summary>Adds a parameter with a name and a value (SQL CE marks this overload obsolete).</summary>
        Public Overloads Function Add(parameterName As String, value As Object) As SqlCeParameter
            Return Add(New SqlCeParameter(parameterName, value))
        End Function

        Public Overloads Function Add(parameter As SqlCeParameter) As SqlCeParameter
            lstParameters.Add(parameter)
            Return parameter
        End Function

        Public Overloads Overrides Function Add(value As Object) As Integer
            lstParameters.Add(DirectCast(value, SqlCeParameter))
            Return lstParameters.Count - 1
        End Function

        ''' <summary>
        ''' As with the constructor it calls, DbType is not inferred from the value, as SQL CE would
        ''' do.
        ''' </summary>
        Public Function AddWithValue(parameterName As String, value As Object) As SqlCeParameter
            Return Add(New SqlCeParameter(parameterName, value))
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each p As Object In values
                Add(p)
            Next
        End Sub

        Public Overrides Sub Clear()
            lstParameters.Clear()
        End Sub

        Public Overloads Overrides Function Contains(value As Object) As Boolean
            Return lstParameters.Contains(TryCast(value, SqlCeParameter))
        End Function

        Public Overloads Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(lstParameters, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return lstParameters.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return lstParameters.GetEnumerator()
        End Function

        Public Overloads Overrides Function IndexOf(value As Object) As Integer
            Return lstParameters.IndexOf(TryCast(value, SqlCeParameter))
        End Function

        Public Overloads Overrides Function IndexOf(parameterName As String) As Integer
            ' Names are matched without regard to case, so "@No" and "@no" find the same
            ' parameter.
            Return lstParameters.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            lstParameters.Insert(index, DirectCast(value, SqlCeParameter))
        End Sub

        Public Overloads Overrides Sub Remove(value As Object)
            lstParameters.Remove(DirectCast(value, SqlCeParameter))
        End Sub

        Public Overloads Overrides Sub RemoveAt(index As Integer)
            lstParameters.RemoveAt(index)
        End Sub

        Public Overloads Overrides Sub RemoveAt(parameterName As String)
            lstParameters.RemoveAt(IndexOf(parameterName))
        End Sub

        Default Public Shadows Property Item(index As Integer) As SqlCeParameter
            Get
                Return lstParameters(index)
            End Get
            Set(value As SqlCeParameter)
                lstParameters(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(parameterName As String) As SqlCeParameter
            Get
                Dim i As Integer = IndexOf(parameterName)
                If i < 0 Then Throw New IndexOutOfRangeException(parameterName)
                Return lstParameters(i)
            End Get
            Set(value As SqlCeParameter)
                lstParameters(IndexOf(parameterName)) = value
            End Set
        End Property

        Protected Overloads Overrides Function GetParameter(index As Integer) As DbParameter
            Return lstParameters(index)
        End Function

        Protected Overloads Overrides Function GetParameter(parameterName As String) As DbParameter
            Return Item(parameterName)
        End Function

        Protected Overloads Overrides Sub SetParameter(index As Integer, value As DbParameter)
            lstParameters(index) = DirectCast(value, SqlCeParameter)
        End Sub

        Protected Overloads Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            Item(parameterName) = DirectCast(value, SqlCeParameter)
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return CType(lstParameters, ICollection).SyncRoot
            End Get
        End Property

    End Class

End Namespace
