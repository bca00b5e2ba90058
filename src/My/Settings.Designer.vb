Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Autostart() As Boolean
            Get
                Return CType(Me("Autostart"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Autostart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Barcodes() As Boolean
            Get
                Return CType(Me("Barcodes"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Barcodes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CalibrationHideDataPoints() As Boolean
            Get
                Return CType(Me("CalibrationHideDataPoints"), Boolean)
            End Get
            Set(value As Boolean)
                Me("CalibrationHideDataPoints") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CalibrationLFR() As Boolean
            Get
                Return CType(Me("CalibrationLFR"), Boolean)
            End Get
            Set(value As Boolean)
                Me("CalibrationLFR") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CalibrationLimits() As Boolean
            Get
                Return CType(Me("CalibrationLimits"), Boolean)
            End Get
            Set(value As Boolean)
                Me("CalibrationLimits") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property CalibrationLowerLimit() As Double
            Get
                Return CType(Me("CalibrationLowerLimit"), Double)
            End Get
            Set(value As Double)
                Me("CalibrationLowerLimit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CalibrationRFR() As Boolean
            Get
                Return CType(Me("CalibrationRFR"), Boolean)
            End Get
            Set(value As Boolean)
                Me("CalibrationRFR") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CalibrationScaleY() As Boolean
            Get
                Return CType(Me("CalibrationScaleY"), Boolean)
            End Get
            Set(value As Boolean)
                Me("CalibrationScaleY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("20")> _
        Public Property CalibrationTemperature() As Integer
            Get
                Return CType(Me("CalibrationTemperature"), Integer)
            End Get
            Set(value As Integer)
                Me("CalibrationTemperature") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property CalibrationUpperLimit() As Double
            Get
                Return CType(Me("CalibrationUpperLimit"), Double)
            End Get
            Set(value As Double)
                Me("CalibrationUpperLimit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CalibrationXLoagarithmix() As Boolean
            Get
                Return CType(Me("CalibrationXLoagarithmix"), Boolean)
            End Get
            Set(value As Boolean)
                Me("CalibrationXLoagarithmix") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property CalibrationY() As Integer
            Get
                Return CType(Me("CalibrationY"), Integer)
            End Get
            Set(value As Integer)
                Me("CalibrationY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Company() As String
            Get
                Return CType(Me("Company"), String)
            End Get
            Set(value As String)
                Me("Company") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CompanyEmail() As String
            Get
                Return CType(Me("CompanyEmail"), String)
            End Get
            Set(value As String)
                Me("CompanyEmail") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CompanyFax() As String
            Get
                Return CType(Me("CompanyFax"), String)
            End Get
            Set(value As String)
                Me("CompanyFax") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CompanyLand() As String
            Get
                Return CType(Me("CompanyLand"), String)
            End Get
            Set(value As String)
                Me("CompanyLand") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CompanyLogo() As String
            Get
                Return CType(Me("CompanyLogo"), String)
            End Get
            Set(value As String)
                Me("CompanyLogo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CompanyStreet() As String
            Get
                Return CType(Me("CompanyStreet"), String)
            End Get
            Set(value As String)
                Me("CompanyStreet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CompanyTel() As String
            Get
                Return CType(Me("CompanyTel"), String)
            End Get
            Set(value As String)
                Me("CompanyTel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CompanyTown() As String
            Get
                Return CType(Me("CompanyTown"), String)
            End Get
            Set(value As String)
                Me("CompanyTown") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CompanyWeb() As String
            Get
                Return CType(Me("CompanyWeb"), String)
            End Get
            Set(value As String)
                Me("CompanyWeb") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CompanyZip() As String
            Get
                Return CType(Me("CompanyZip"), String)
            End Get
            Set(value As String)
                Me("CompanyZip") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0.95")> _
        Public Property ConvidenceIntervall() As Double
            Get
                Return CType(Me("ConvidenceIntervall"), Double)
            End Get
            Set(value As Double)
                Me("ConvidenceIntervall") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CustomerNode() As Boolean
            Get
                Return CType(Me("CustomerNode"), Boolean)
            End Get
            Set(value As Boolean)
                Me("CustomerNode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CustomerNodes() As String
            Get
                Return CType(Me("CustomerNodes"), String)
            End Get
            Set(value As String)
                Me("CustomerNodes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CustomerOnNewSensor() As Boolean
            Get
                Return CType(Me("CustomerOnNewSensor"), Boolean)
            End Get
            Set(value As Boolean)
                Me("CustomerOnNewSensor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property DeviceNode() As Boolean
            Get
                Return CType(Me("DeviceNode"), Boolean)
            End Get
            Set(value As Boolean)
                Me("DeviceNode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property DeviceNodes() As String
            Get
                Return CType(Me("DeviceNodes"), String)
            End Get
            Set(value As String)
                Me("DeviceNodes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property FixedSweep() As Boolean
            Get
                Return CType(Me("FixedSweep"), Boolean)
            End Get
            Set(value As Boolean)
                Me("FixedSweep") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property FixedSweepAxis() As Integer
            Get
                Return CType(Me("FixedSweepAxis"), Integer)
            End Get
            Set(value As Integer)
                Me("FixedSweepAxis") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property FixedSweepChart() As Boolean
            Get
                Return CType(Me("FixedSweepChart"), Boolean)
            End Get
            Set(value As Boolean)
                Me("FixedSweepChart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property FixedSweepTable() As Boolean
            Get
                Return CType(Me("FixedSweepTable"), Boolean)
            End Get
            Set(value As Boolean)
                Me("FixedSweepTable") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("768")> _
        Public Property frmMainHeight() As Integer
            Get
                Return CType(Me("frmMainHeight"), Integer)
            End Get
            Set(value As Integer)
                Me("frmMainHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property frmMainIsMaximized() As Boolean
            Get
                Return CType(Me("frmMainIsMaximized"), Boolean)
            End Get
            Set(value As Boolean)
                Me("frmMainIsMaximized") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property frmMainPosition() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmMainPosition"), Global.System.Drawing.Point)
            End Get
            Set(value As Global.System.Drawing.Point)
                Me("frmMainPosition") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1024")> _
        Public Property frmMainWidth() As Integer
            Get
                Return CType(Me("frmMainWidth"), Integer)
            End Get
            Set(value As Integer)
                Me("frmMainWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Header() As Boolean
            Get
                Return CType(Me("Header"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Header") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property InternalUse() As Boolean
            Get
                Return CType(Me("InternalUse"), Boolean)
            End Get
            Set(value As Boolean)
                Me("InternalUse") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property Language() As Integer
            Get
                Return CType(Me("Language"), Integer)
            End Get
            Set(value As Integer)
                Me("Language") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LastBarcodes() As Boolean
            Get
                Return CType(Me("LastBarcodes"), Boolean)
            End Get
            Set(value As Boolean)
                Me("LastBarcodes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property LastCustomerOnNewSensor() As Integer
            Get
                Return CType(Me("LastCustomerOnNewSensor"), Integer)
            End Get
            Set(value As Integer)
                Me("LastCustomerOnNewSensor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastCustomerString() As String
            Get
                Return CType(Me("LastCustomerString"), String)
            End Get
            Set(value As String)
                Me("LastCustomerString") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LastDBUser() As Integer
            Get
                Return CType(Me("LastDBUser"), Integer)
            End Get
            Set(value As Integer)
                Me("LastDBUser") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property LastFixedSweep() As Boolean
            Get
                Return CType(Me("LastFixedSweep"), Boolean)
            End Get
            Set(value As Boolean)
                Me("LastFixedSweep") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LastFixedSweepAxis() As Integer
            Get
                Return CType(Me("LastFixedSweepAxis"), Integer)
            End Get
            Set(value As Integer)
                Me("LastFixedSweepAxis") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property LastFixedSweepChart() As Boolean
            Get
                Return CType(Me("LastFixedSweepChart"), Boolean)
            End Get
            Set(value As Boolean)
                Me("LastFixedSweepChart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property LastFixedSweepTable() As Boolean
            Get
                Return CType(Me("LastFixedSweepTable"), Boolean)
            End Get
            Set(value As Boolean)
                Me("LastFixedSweepTable") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property LastHeader() As Boolean
            Get
                Return CType(Me("LastHeader"), Boolean)
            End Get
            Set(value As Boolean)
                Me("LastHeader") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property LastLanguage() As Integer
            Get
                Return CType(Me("LastLanguage"), Integer)
            End Get
            Set(value As Integer)
                Me("LastLanguage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastMeasurementComment() As String
            Get
                Return CType(Me("LastMeasurementComment"), String)
            End Get
            Set(value As String)
                Me("LastMeasurementComment") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property LastMeasurementDescription() As Boolean
            Get
                Return CType(Me("LastMeasurementDescription"), Boolean)
            End Get
            Set(value As Boolean)
                Me("LastMeasurementDescription") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LastProtocolType() As Integer
            Get
                Return CType(Me("LastProtocolType"), Integer)
            End Get
            Set(value As Integer)
                Me("LastProtocolType") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastSensorComment() As String
            Get
                Return CType(Me("LastSensorComment"), String)
            End Get
            Set(value As String)
                Me("LastSensorComment") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastSensortyp() As String
            Get
                Return CType(Me("LastSensortyp"), String)
            End Get
            Set(value As String)
                Me("LastSensortyp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property LastSensortype() As Boolean
            Get
                Return CType(Me("LastSensortype"), Boolean)
            End Get
            Set(value As Boolean)
                Me("LastSensortype") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property LastSensortypeOnNewSensor() As Integer
            Get
                Return CType(Me("LastSensortypeOnNewSensor"), Integer)
            End Get
            Set(value As Integer)
                Me("LastSensortypeOnNewSensor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property LastSingleMeasurement() As Boolean
            Get
                Return CType(Me("LastSingleMeasurement"), Boolean)
            End Get
            Set(value As Boolean)
                Me("LastSingleMeasurement") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property LastSweep() As Boolean
            Get
                Return CType(Me("LastSweep"), Boolean)
            End Get
            Set(value As Boolean)
                Me("LastSweep") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LastSweepAxis() As Integer
            Get
                Return CType(Me("LastSweepAxis"), Integer)
            End Get
            Set(value As Integer)
                Me("LastSweepAxis") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property LastSweepChart() As Boolean
            Get
                Return CType(Me("LastSweepChart"), Boolean)
            End Get
            Set(value As Boolean)
                Me("LastSweepChart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LastSweepTable() As Boolean
            Get
                Return CType(Me("LastSweepTable"), Boolean)
            End Get
            Set(value As Boolean)
                Me("LastSweepTable") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property LastTemplateOnNewSensor() As Integer
            Get
                Return CType(Me("LastTemplateOnNewSensor"), Integer)
            End Get
            Set(value As Integer)
                Me("LastTemplateOnNewSensor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property MaximizedWindow() As Boolean
            Get
                Return CType(Me("MaximizedWindow"), Boolean)
            End Get
            Set(value As Boolean)
                Me("MaximizedWindow") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property MeasurementComment() As String
            Get
                Return CType(Me("MeasurementComment"), String)
            End Get
            Set(value As String)
                Me("MeasurementComment") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property MeasurementDescription() As Boolean
            Get
                Return CType(Me("MeasurementDescription"), Boolean)
            End Get
            Set(value As Boolean)
                Me("MeasurementDescription") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property MeasurementPlaceMeasurementComment() As Boolean
            Get
                Return CType(Me("MeasurementPlaceMeasurementComment"), Boolean)
            End Get
            Set(value As Boolean)
                Me("MeasurementPlaceMeasurementComment") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property MeasurementReplaceCensorComment() As Boolean
            Get
                Return CType(Me("MeasurementReplaceCensorComment"), Boolean)
            End Get
            Set(value As Boolean)
                Me("MeasurementReplaceCensorComment") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property MetricUnits() As Boolean
            Get
                Return CType(Me("MetricUnits"), Boolean)
            End Get
            Set(value As Boolean)
                Me("MetricUnits") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property Numbers() As Integer
            Get
                Return CType(Me("Numbers"), Integer)
            End Get
            Set(value As Integer)
                Me("Numbers") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property ProgramLanguage() As Integer
            Get
                Return CType(Me("ProgramLanguage"), Integer)
            End Get
            Set(value As Integer)
                Me("ProgramLanguage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ProgramLanguageAutomatic() As Boolean
            Get
                Return CType(Me("ProgramLanguageAutomatic"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ProgramLanguageAutomatic") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Protocoltype() As Integer
            Get
                Return CType(Me("Protocoltype"), Integer)
            End Get
            Set(value As Integer)
                Me("Protocoltype") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SensorNode() As Boolean
            Get
                Return CType(Me("SensorNode"), Boolean)
            End Get
            Set(value As Boolean)
                Me("SensorNode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SensorNodes() As String
            Get
                Return CType(Me("SensorNodes"), String)
            End Get
            Set(value As String)
                Me("SensorNodes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Sensortype() As Boolean
            Get
                Return CType(Me("Sensortype"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Sensortype") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SensortypeNode() As Boolean
            Get
                Return CType(Me("SensortypeNode"), Boolean)
            End Get
            Set(value As Boolean)
                Me("SensortypeNode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SensortypeNodes() As String
            Get
                Return CType(Me("SensortypeNodes"), String)
            End Get
            Set(value As String)
                Me("SensortypeNodes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SingleMeasurement() As Boolean
            Get
                Return CType(Me("SingleMeasurement"), Boolean)
            End Get
            Set(value As Boolean)
                Me("SingleMeasurement") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property StartSelectionWithLastSettings() As Boolean
            Get
                Return CType(Me("StartSelectionWithLastSettings"), Boolean)
            End Get
            Set(value As Boolean)
                Me("StartSelectionWithLastSettings") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Sweep() As Boolean
            Get
                Return CType(Me("Sweep"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Sweep") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property SweepAxis() As Integer
            Get
                Return CType(Me("SweepAxis"), Integer)
            End Get
            Set(value As Integer)
                Me("SweepAxis") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SweepChart() As Boolean
            Get
                Return CType(Me("SweepChart"), Boolean)
            End Get
            Set(value As Boolean)
                Me("SweepChart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SweepTable() As Boolean
            Get
                Return CType(Me("SweepTable"), Boolean)
            End Get
            Set(value As Boolean)
                Me("SweepTable") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property TemplateOnNewSensor() As Boolean
            Get
                Return CType(Me("TemplateOnNewSensor"), Boolean)
            End Get
            Set(value As Boolean)
                Me("TemplateOnNewSensor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Upgraded() As Boolean
            Get
                Return CType(Me("Upgraded"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Upgraded") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=|DataDirectory|\Resources\Database\VC1xxCDB.sdf;Password=YOUR_DB_PASSWORD;Persist Security Info=False")> _
        Public Property VC1xxCDBConnectionString() As String
            Get
                Return CType(Me("VC1xxCDBConnectionString"), String)
            End Get
            Set(value As String)
                Me("VC1xxCDBConnectionString") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property WarmUpTime() As Integer
            Get
                Return CType(Me("WarmUpTime"), Integer)
            End Get
            Set(value As Integer)
                Me("WarmUpTime") = value
            End Set
        End Property

    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.VC1xxCDB.My.MySettings
            Get
                Return Global.VC1xxCDB.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
