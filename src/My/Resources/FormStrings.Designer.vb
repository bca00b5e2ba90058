Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class frmMainStrings
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("VC1xxCDB.frmMainStrings", GetType(frmMainStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property str1RefSens() As String
            Get
                Return ResourceManager.GetString("str1RefSens", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property str2RefSens() As String
            Get
                Return ResourceManager.GetString("str2RefSens", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strAll() As String
            Get
                Return ResourceManager.GetString("strAll", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strAllSensors() As String
            Get
                Return ResourceManager.GetString("strAllSensors", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strAllSensortypes() As String
            Get
                Return ResourceManager.GetString("strAllSensortypes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strChangeCustomer() As String
            Get
                Return ResourceManager.GetString("strChangeCustomer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strChangeDevision() As String
            Get
                Return ResourceManager.GetString("strChangeDevision", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strChartName() As String
            Get
                Return ResourceManager.GetString("strChartName", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strConvertDataAndMeasurement() As String
            Get
                Return ResourceManager.GetString("strConvertDataAndMeasurement", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCreateSensortypeFirst() As String
            Get
                Return ResourceManager.GetString("strCreateSensortypeFirst", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strDBLost() As String
            Get
                Return ResourceManager.GetString("strDBLost", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strDeleteSensor() As String
            Get
                Return ResourceManager.GetString("strDeleteSensor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strDeleteSensortypesChildRecords() As String
            Get
                Return ResourceManager.GetString("strDeleteSensortypesChildRecords", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strDeviceUnlocked() As String
            Get
                Return ResourceManager.GetString("strDeviceUnlocked", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strFirstTime() As String
            Get
                Return ResourceManager.GetString("strFirstTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strFrequencyAxis() As String
            Get
                Return ResourceManager.GetString("strFrequencyAxis", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strInputLowerBorder() As String
            Get
                Return ResourceManager.GetString("strInputLowerBorder", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strInputUpperBorder() As String
            Get
                Return ResourceManager.GetString("strInputUpperBorder", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLast() As String
            Get
                Return ResourceManager.GetString("strLast", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNewDBAdminPW() As String
            Get
                Return ResourceManager.GetString("strNewDBAdminPW", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNewDBAdminPWRe() As String
            Get
                Return ResourceManager.GetString("strNewDBAdminPWRe", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNoneReference() As String
            Get
                Return ResourceManager.GetString("strNoneReference", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNoReferencePointAvailable() As String
            Get
                Return ResourceManager.GetString("strNoReferencePointAvailable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strofdmainFilter() As String
            Get
                Return ResourceManager.GetString("strofdmainFilter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strofdmainTitle() As String
            Get
                Return ResourceManager.GetString("strofdmainTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strOfSensor() As String
            Get
                Return ResourceManager.GetString("strOfSensor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strOfSensortype() As String
            Get
                Return ResourceManager.GetString("strOfSensortype", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strStartAcquisition() As String
            Get
                Return ResourceManager.GetString("strStartAcquisition", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strStartSweep() As String
            Get
                Return ResourceManager.GetString("strStartSweep", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strStopAcquistion() As String
            Get
                Return ResourceManager.GetString("strStopAcquistion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strStopSweep() As String
            Get
                Return ResourceManager.GetString("strStopSweep", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strTooMuchLoad() As String
            Get
                Return ResourceManager.GetString("strTooMuchLoad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strTrendChart() As String
            Get
                Return ResourceManager.GetString("strTrendChart", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strTypeFrequencyIn() As String
            Get
                Return ResourceManager.GetString("strTypeFrequencyIn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strTypeLicenceKeyIn() As String
            Get
                Return ResourceManager.GetString("strTypeLicenceKeyIn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUnassignedSensor() As String
            Get
                Return ResourceManager.GetString("strUnassignedSensor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUnassignedSensors() As String
            Get
                Return ResourceManager.GetString("strUnassignedSensors", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUniqueCustomer() As String
            Get
                Return ResourceManager.GetString("strUniqueCustomer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUniqueDivision() As String
            Get
                Return ResourceManager.GetString("strUniqueDivision", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUniqueSensortype() As String
            Get
                Return ResourceManager.GetString("strUniqueSensortype", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUnknownSensortype() As String
            Get
                Return ResourceManager.GetString("strUnknownSensortype", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strValueExceededLimits() As String
            Get
                Return ResourceManager.GetString("strValueExceededLimits", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strWrongKey() As String
            Get
                Return ResourceManager.GetString("strWrongKey", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class frmSearchStrings
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("VC1xxCDB.frmSearchStrings", GetType(frmSearchStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property strAllCustomers() As String
            Get
                Return ResourceManager.GetString("strAllCustomers", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strAllDevisions() As String
            Get
                Return ResourceManager.GetString("strAllDevisions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strAllSensortypes() As String
            Get
                Return ResourceManager.GetString("strAllSensortypes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strAxis() As String
            Get
                Return ResourceManager.GetString("strAxis", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strContact() As String
            Get
                Return ResourceManager.GetString("strContact", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCriteria() As String
            Get
                Return ResourceManager.GetString("strCriteria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCustomerDevision() As String
            Get
                Return ResourceManager.GetString("strCustomerDevision", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCustomerDevisionNo() As String
            Get
                Return ResourceManager.GetString("strCustomerDevisionNo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strDescription() As String
            Get
                Return ResourceManager.GetString("strDescription", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLastCal() As String
            Get
                Return ResourceManager.GetString("strLastCal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strManufacturer() As String
            Get
                Return ResourceManager.GetString("strManufacturer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strName() As String
            Get
                Return ResourceManager.GetString("strName", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNo() As String
            Get
                Return ResourceManager.GetString("strNo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strOpen() As String
            Get
                Return ResourceManager.GetString("strOpen", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strPicture() As String
            Get
                Return ResourceManager.GetString("strPicture", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strRecord() As String
            Get
                Return ResourceManager.GetString("strRecord", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strRecords() As String
            Get
                Return ResourceManager.GetString("strRecords", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strSearchCustomers() As String
            Get
                Return ResourceManager.GetString("strSearchCustomers", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strSearchDevisions() As String
            Get
                Return ResourceManager.GetString("strSearchDevisions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strSeconds() As String
            Get
                Return ResourceManager.GetString("strSeconds", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strSerialNumber() As String
            Get
                Return ResourceManager.GetString("strSerialNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strSerialNumberDP() As String
            Get
                Return ResourceManager.GetString("strSerialNumberDP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strStreet() As String
            Get
                Return ResourceManager.GetString("strStreet", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strTelephone() As String
            Get
                Return ResourceManager.GetString("strTelephone", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strTown() As String
            Get
                Return ResourceManager.GetString("strTown", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strType() As String
            Get
                Return ResourceManager.GetString("strType", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strZip() As String
            Get
                Return ResourceManager.GetString("strZip", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class frmSelectionStrings
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("VC1xxCDB.frmSelectionStrings", GetType(frmSelectionStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataList_CZ() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataList_CZ", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataList_DE() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataList_DE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataList_ENG() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataList_ENG", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataListTable_CZ() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataListTable_CZ", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataListTable_DE() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataListTable_DE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataListTable_ENG() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataListTable_ENG", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataSheetTRIAX_CZ() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataSheetTRIAX_CZ", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataSheetTRIAX_DE() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataSheetTRIAX_DE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataSheetTRIAX_ENG() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataSheetTRIAX_ENG", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataSheetUNI_CZ() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataSheetUNI_CZ", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataSheetUNI_DE() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataSheetUNI_DE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataSheetUNI_ENG() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataSheetUNI_ENG", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataTableTRIAX_CZ() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataTableTRIAX_CZ", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataTableTRIAX_DE() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataTableTRIAX_DE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataTableTRIAX_ENG() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataTableTRIAX_ENG", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataTableUNI_CZ() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataTableUNI_CZ", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataTableUNI_DE() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataTableUNI_DE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCalibrationDataTableUNI_ENG() As String
            Get
                Return ResourceManager.GetString("strCalibrationDataTableUNI_ENG", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strGroupOfProtocols() As String
            Get
                Return ResourceManager.GetString("strGroupOfProtocols", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class frmSettingsStrings
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("VC1xxCDB.frmSettingsStrings", GetType(frmSettingsStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property strChangePath() As String
            Get
                Return ResourceManager.GetString("strChangePath", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strIncrease() As String
            Get
                Return ResourceManager.GetString("strIncrease", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNewPassword() As String
            Get
                Return ResourceManager.GetString("strNewPassword", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNewUser() As String
            Get
                Return ResourceManager.GetString("strNewUser", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNoPWcreated() As String
            Get
                Return ResourceManager.GetString("strNoPWcreated", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNotSame() As String
            Get
                Return ResourceManager.GetString("strNotSame", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strOldNoCorrect() As String
            Get
                Return ResourceManager.GetString("strOldNoCorrect", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strOldPassword() As String
            Get
                Return ResourceManager.GetString("strOldPassword", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strProgramClose() As String
            Get
                Return ResourceManager.GetString("strProgramClose", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strPWChanged() As String
            Get
                Return ResourceManager.GetString("strPWChanged", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strPWNotChanged() As String
            Get
                Return ResourceManager.GetString("strPWNotChanged", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strPWNotcorrect() As String
            Get
                Return ResourceManager.GetString("strPWNotcorrect", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strReEnter() As String
            Get
                Return ResourceManager.GetString("strReEnter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strSweepData() As String
            Get
                Return ResourceManager.GetString("strSweepData", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUniqueMounting() As String
            Get
                Return ResourceManager.GetString("strUniqueMounting", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUniqueTemplate() As String
            Get
                Return ResourceManager.GetString("strUniqueTemplate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUniqueUserName() As String
            Get
                Return ResourceManager.GetString("strUniqueUserName", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUserExist() As String
            Get
                Return ResourceManager.GetString("strUserExist", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strValidateInput() As String
            Get
                Return ResourceManager.GetString("strValidateInput", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
