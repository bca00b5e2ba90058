''' <summary>
''' The typed data set of the database: its 14 tables with the columns the database has, the
''' relations the forms bind to and the typed rows the code reads and writes. Key column No comes
''' first in every table. The relations carry no constraints because children are filled before
''' their parents and parents are refilled while their children stay loaded.
''' </summary>
Public Class VC1xxCDBDataSet
    Inherits DataSet

    ''' <summary>
    ''' Table name and columns, "Name:Type" with String where no type is given.
    ''' </summary>
    Private Shared ReadOnly TableColumns As String(,) = {
        {"Classes", "No:Int32 Class Description"},
        {"MeasuringModes", "No:Int32 Mode"},
        {"MeasuringTypes", "No:Int32 Type"},
        {"Axis", "No:Int32 Axis"},
        {"Users", "No:Int32 Name Password Admin:Boolean Activ:Boolean Demo:Boolean Sign:Byte[]"},
        {"Mountings", "No:Int32 Description Demo:Boolean"},
        {"Customers", "No:Int32 Name CustID Contact Address Zip Town Country Telephone Fax Email Comment Demo:Boolean"},
        {"Devices", "No:Int32 Device SerialNumber Version ComPort Licence CalibrationDate:DateTime Comment"},
        {"Templates", "No:Int32 Description MeasuringModeID:Int32 OperationPoint:Boolean ReferencePoints:Boolean Sweep:Boolean " &
            "StartFrequency:Int32 FlipFrequency:Int32 StopFrequency:Int32 Increase:Boolean Points:Int32 Fixed:Boolean " &
            "F1:Int32 F2:Int32 F3:Int32 F4:Int32 F5:Int32 F6:Int32 F7:Int32 F8:Int32 F9:Int32 F10:Int32 F11:Int32 F12:Int32 F13:Int32 " &
            "F14:Int32 F15:Int32 F16:Int32 F17:Int32 F18:Int32 F19:Int32 F20:Int32 F21:Int32 F22:Int32 F23:Int32 F24:Int32 F25:Int32 " &
            "Gain:Int32 Accuracy:Boolean N:Int32 Demo:Boolean"},
        {"Sensortypes", "No:Int32 Name Description Manufacturer ClassID:Int32 MountingID:Int32 Unit:Boolean Triaxial:Boolean TEDS:Boolean " &
            "Weight:Double OperationPoint:Double OPTolerance:Int32 ReferenceFrequencyA:Int32 ReferenceSensitivityA:Double RSATolerance:Int32 " &
            "ReferenceFrequencyB:Int32 ReferenceSensitivityB:Double RSBTolerance:Int32 FivePBorder:Int32 TenPBorder:Int32 ThreeDBBorder:Int32 " &
            "RefernceFRID:Int32 Picture:Byte[] Demo:Boolean"},
        {"Sensors", "No:Int32 SensortypeID:Int32 Serialnumber AxisID:Int32 CustomerID:Int32 TemplateID:Int32 Comment LastCalibrationSetID:Int32 Demo:Boolean"},
        {"CalibrationSet", "No:Int32 Date:DateTime SensorID:Int32 Temperature:Double UserID:Int32 DeviceID:Int32"},
        {"FrequencyResponses", "No:Int32 Date:DateTime SensorID:Int32 SensortypeID:Int32 Comment Demo:Boolean"},
        {"Measurements", "No:Int32 SensorID:Int32 Date:DateTime MeasuringTypeID:Int32 MeasuringModeID:Int32 FrequencyResponseID:Int32 " &
            "CalibrationSetID:Int32 Frequency:Int32 Measurement:Double Deviation:Double Unit Temperature:Double DeviceID:Int32 UserID:Int32 Comment Demo:Boolean"}}

    ''' <summary>
    ''' Tables whose rows are added through the data set (binding navigators, report rows) before
    ''' they have a No: theirs counts down from -1 until the row is saved.
    ''' </summary>
    Private Shared ReadOnly NewRowTables As String() = {"Customers", "Sensortypes", "Templates", "Mountings", "Sensors"}

    ''' <summary>
    ''' Builds every table from TableColumns in array order, then adds the FullName expression
    ''' column and the relations last, because both need tables that already exist and reach them
    ''' through the properties below.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        DataSetName = "VC1xxCDBDataSet"
        ' GetUpperBound(0) is the last row index of the two-dimensional array, 13 for its 14
        ' tables, so each table spec is visited once.
        For i As Integer = 0 To TableColumns.GetUpperBound(0)
            Dim table As DataTable
            ' Only these three names get a TypedTable. The Sensortypes, Sensors and
            ' FrequencyResponses properties cast with CType, so a name taken out of this Select
            ' makes its property throw InvalidCastException.
            Select Case TableColumns(i, 0)
                Case "Sensors" : table = New TypedTable(Of SensorsRow)
                Case "Sensortypes" : table = New TypedTable(Of SensortypesRow)
                Case "FrequencyResponses" : table = New TypedTable(Of FrequencyResponsesRow)
                Case Else : table = New DataTable
            End Select
            table.TableName = TableColumns(i, 0)
            ' Columns are split on single spaces, so a column name cannot hold a space. The order
            ' in the spec becomes the column order, which puts No first.
            For Each strColumn As String In TableColumns(i, 1).Split(" "c)
                Dim parts As String() = strColumn.Split(":"c)
                ' A suffix resolves as Type.GetType("System." & suffix): "Sign:Byte[]" becomes a
                ' System.Byte[] column and "No:Int32" a System.Int32 column. A part without a
                ' colon stays String, and only types found under that short System name resolve
                ' this way.
                Dim column As DataColumn = table.Columns.Add(parts(0), If(parts.Length > 1, Type.GetType("System." & parts(1)), GetType(String)))
                ' Flags start as False, as the schema's DEFAULT 0 has them.
                If column.DataType Is GetType(Boolean) Then column.DefaultValue = False
            Next
            ' As primary key, No becomes unique and non-null, so rows can be found by No. Merge
            ' and a Fill into an uncleared table match rows through this key.
            table.PrimaryKey = {table.Columns("No")}
            If Array.IndexOf(NewRowTables, table.TableName) >= 0 Then
                ' Example: the first row added to Customers gets No -1 and the second gets -2, so
                ' they cannot clash. The adapter's Update later writes the database's number over
                ' them.
                table.Columns("No").AutoIncrement = True
                table.Columns("No").AutoIncrementSeed = -1
                table.Columns("No").AutoIncrementStep = -1
            End If
            Tables.Add(table)
        Next
        ' The list of devices shows each as the device tree does: "Device - #SerialNumber".
        Devices.Columns.Add("FullName", GetType(String), "ISNULL(Device, '') + ' - #' + ISNULL(SerialNumber, '')")
        ' Each relation links a parent No to a child key column, so a Customers row finds the
        ' Sensors rows whose CustomerID equals its No. A child key with no matching parent is
        ' allowed and simply has no parent row.
        Relations.Add("Customers_Sensors", Customers.Columns("No"), Sensors.Columns("CustomerID"), False)
        Relations.Add("Sensortypes_Sensors", Sensortypes.Columns("No"), Sensors.Columns("SensortypeID"), False)
        Relations.Add("Sensors_FrequencyResponses", Sensors.Columns("No"), FrequencyResponses.Columns("SensorID"), False)
        Relations.Add("Sensors_Measurements", Sensors.Columns("No"), Measurements.Columns("SensorID"), False)
    End Sub

#Region "Tables"
    ''' <summary>
    ''' Each property looks its table up by name on every call and returns whatever table the
    ''' constructor registered under that name.
    ''' </summary>
    Public ReadOnly Property Classes() As DataTable
        Get
            Return Tables("Classes")
        End Get
    End Property

    Public ReadOnly Property MeasuringModes() As DataTable
        Get
            Return Tables("MeasuringModes")
        End Get
    End Property

    Public ReadOnly Property Axis() As DataTable
        Get
            Return Tables("Axis")
        End Get
    End Property

    Public ReadOnly Property Users() As DataTable
        Get
            Return Tables("Users")
        End Get
    End Property

    Public ReadOnly Property Mountings() As DataTable
        Get
            Return Tables("Mountings")
        End Get
    End Property

    Public ReadOnly Property Customers() As DataTable
        Get
            Return Tables("Customers")
        End Get
    End Property

    Public ReadOnly Property Devices() As DataTable
        Get
            Return Tables("Devices")
        End Get
    End Property

    Public ReadOnly Property Templates() As DataTable
        Get
            Return Tables("Templates")
        End Get
    End Property

    ''' <summary>
    ''' The cast holds because the constructor created this table as TypedTable(Of SensortypesRow).
    ''' The same pairing backs the Sensors and FrequencyResponses properties.
    ''' </summary>
    Public ReadOnly Property Sensortypes() As TypedTable(Of SensortypesRow)
        Get
            Return CType(Tables("Sensortypes"), TypedTable(Of SensortypesRow))
        End Get
    End Property

    Public ReadOnly Property Sensors() As TypedTable(Of SensorsRow)
        Get
            Return CType(Tables("Sensors"), TypedTable(Of SensorsRow))
        End Get
    End Property

    Public ReadOnly Property CalibrationSet() As DataTable
        Get
            Return Tables("CalibrationSet")
        End Get
    End Property

    Public ReadOnly Property FrequencyResponses() As TypedTable(Of FrequencyResponsesRow)
        Get
            Return CType(Tables("FrequencyResponses"), TypedTable(Of FrequencyResponsesRow))
        End Get
    End Property

    Public ReadOnly Property Measurements() As DataTable
        Get
            Return Tables("Measurements")
        End Get
    End Property
#End Region

    ''' <summary>
    ''' A typed row's value; DBNull throws StrongTypingException.
    ''' </summary>
    Private Shared Function TypedValue(ByVal row As DataRow, ByVal column As String) As Object
        ' All typed getters go through here, so a NULL from the database or a never-set column
        ' surfaces as this exception rather than as a failed cast. Call row.IsNull first when a
        ' column may be empty.
        If row.IsNull(column) Then
            Throw New StrongTypingException("The value for column '" & column & "' in table '" & row.Table.TableName & "' is DBNull.", Nothing)
        End If
        Return row(column)
    End Function

    ''' <summary>
    ''' A table whose rows are of the typed row class TRow.
    ''' </summary>
    Public Class TypedTable(Of TRow As DataRow)
        Inherits DataTable

        ''' <summary>
        ''' GetRowType and NewRowFromBuilder together make every row this table creates, from Fill
        ''' or NewRow, an instance of TRow. That is what lets a bound DataRowView.Row be cast to the
        ''' typed row classes.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(TRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Activator passes the builder to a constructor, so every TRow needs a public
            ' constructor that takes a DataRowBuilder, as the row classes below have.
            Return CType(Activator.CreateInstance(GetType(TRow), builder), DataRow)
        End Function
    End Class

#Region "Typed rows"
    Public Class SensorsRow
        Inherits DataRow

        Public Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        ''' <summary>
        ''' The getters throw StrongTypingException on NULL. The setters store the value in the
        ''' current version, which marks an Unchanged row Modified.
        ''' </summary>
        Public Property No() As Integer
            Get
                Return CInt(TypedValue(Me, "No"))
            End Get
            Set(ByVal value As Integer)
                Me("No") = value
            End Set
        End Property

        ''' <summary>
        ''' A sensor without a sensor type holds NULL here, so this getter then throws. Test
        ''' IsNull("SensortypeID") to tell the cases apart.
        ''' </summary>
        Public Property SensortypeID() As Integer
            Get
                Return CInt(TypedValue(Me, "SensortypeID"))
            End Get
            Set(ByVal value As Integer)
                Me("SensortypeID") = value
            End Set
        End Property

        Public Property Serialnumber() As String
            Get
                Return CStr(TypedValue(Me, "Serialnumber"))
            End Get
            Set(ByVal value As String)
                Me("Serialnumber") = value
            End Set
        End Property

        Public Property AxisID() As Integer
            Get
                Return CInt(TypedValue(Me, "AxisID"))
            End Get
            Set(ByVal value As Integer)
                Me("AxisID") = value
            End Set
        End Property

        Public Property LastCalibrationSetID() As Integer
            Get
                Return CInt(TypedValue(Me, "LastCalibrationSetID"))
            End Get
            Set(ByVal value As Integer)
                Me("LastCalibrationSetID") = value
            End Set
        End Property
    End Class

    Public Class SensortypesRow
        Inherits DataRow

        Public Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        ''' <summary>
        ''' New rows start False through the column default set in the constructor, but a filled row
        ''' whose Triaxial is NULL still throws here.
        ''' </summary>
        Public ReadOnly Property Triaxial() As Boolean
            Get
                Return CBool(TypedValue(Me, "Triaxial"))
            End Get
        End Property
    End Class

    Public Class FrequencyResponsesRow
        Inherits DataRow

        Public Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property SensorID() As Integer
            Get
                Return CInt(TypedValue(Me, "SensorID"))
            End Get
        End Property
    End Class
#End Region

End Class
