' Stand-in for SQL Server Compact's SqlCeResultSet and ResultSetOptions: the rows of an SQLite
' result, read whole when the command runs, with a cursor over them, and bindable to a grid.
Imports System.ComponentModel

Namespace System.Data.SqlServerCe

    <Flags>
    Public Enum ResultSetOptions
        None = 0
        Updatable = 1
        Scrollable = 2
        Insensitive = 4
    End Enum

    Public NotInheritable Class SqlCeResultSet
        Implements IListSource, IDisposable

        Private ReadOnly strNames As New List(Of String)
        Private ReadOnly typFields As New List(Of Type)
        Private ReadOnly lstRows As New List(Of Object())
        Private intPosition As Integer = -1
        Private dtRows As DataTable

        Friend Sub New(reader As DbDataReader)
            For i As Integer = 0 To reader.FieldCount - 1
                strNames.Add(reader.GetName(i))
                typFields.Add(reader.GetFieldType(i))
            Next
            While reader.Read()
                Dim values(reader.FieldCount - 1) As Object
                reader.GetValues(values)
                lstRows.Add(values)
            End While
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return lstRows.Count > 0
            End Get
        End Property

        Public Function ReadFirst() As Boolean
            intPosition = 0
            Return intPosition < lstRows.Count
        End Function

        Public Function Read() As Boolean
            If intPosition < lstRows.Count Then intPosition += 1
            Return intPosition < lstRows.Count
        End Function

        Public Function ReadLast() As Boolean
            intPosition = lstRows.Count - 1
            Return lstRows.Count > 0
        End Function

        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                If intPosition < 0 OrElse intPosition >= lstRows.Count Then
                    Throw New InvalidOperationException("No data exists for the row/column.")
                End If
                Return lstRows(intPosition)(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Dim i As Integer = strNames.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New IndexOutOfRangeException(name)
                Return Item(i)
            End Get
        End Property

        ''' <summary>The rows were read whole when the command ran, so nothing stays open.</summary>
        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Private ReadOnly Property ContainsListCollection As Boolean Implements IListSource.ContainsListCollection
            Get
                Return False
            End Get
        End Property

        ''' <summary>The rows as a DataView, one column per result column, for data binding.</summary>
        Private Function GetList() As IList Implements IListSource.GetList
            If dtRows Is Nothing Then
                dtRows = New DataTable()
                For i As Integer = 0 To strNames.Count - 1
                    Dim typColumn As Type = typFields(i)
                    Dim j As Integer = i
                    If typColumn Is Nothing OrElse lstRows.Exists(Function(r) Not TypeOf r(j) Is DBNull AndAlso r(j).GetType() IsNot typColumn) Then
                        typColumn = GetType(Object)
                    End If
                    ' Pictures are bound as images, so the grid shows them in an image column.
                    If typColumn Is GetType(Byte()) Then typColumn = GetType(Drawing.Bitmap)
                    Dim strName As String = strNames(i)
                    Dim n As Integer = 1
                    While dtRows.Columns.Contains(strName)
                        strName = strNames(i) & n
                        n += 1
                    End While
                    dtRows.Columns.Add(strName, typColumn)
                Next
                For Each values As Object() In lstRows
                    dtRows.Rows.Add(Array.ConvertAll(values, AddressOf BindingValue))
                Next
            End If
            Return dtRows.DefaultView
        End Function

        ''' <summary>A value for binding: bytes become the image they hold, or DBNull if they hold none.</summary>
        Private Shared Function BindingValue(value As Object) As Object
            If Not TypeOf value Is Byte() Then Return value
            Try
                Dim bmpPicture As New Drawing.Bitmap(New IO.MemoryStream(DirectCast(value, Byte())))
                ' Mono finds bytes that are no picture only when the size is read.
                If bmpPicture.Width > 0 Then Return bmpPicture
            Catch ex As ArgumentException
            End Try
            Return DBNull.Value
        End Function

    End Class

End Namespace
