Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")> _
    Friend Class ModuleStrings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("VC1xxCDB.ModuleStrings", GetType(ModuleStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property strAllParameters() As String
            Get
                Return ResourceManager.GetString("strAllParameters", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strBufferOverflow() As String
            Get
                Return ResourceManager.GetString("strBufferOverflow", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strComError() As String
            Get
                Return ResourceManager.GetString("strComError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strDeviceBusy() As String
            Get
                Return ResourceManager.GetString("strDeviceBusy", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strDeviceOFF() As String
            Get
                Return ResourceManager.GetString("strDeviceOFF", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strErrorNoAccess() As String
            Get
                Return ResourceManager.GetString("strErrorNoAccess", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strErrorNoDevice() As String
            Get
                Return ResourceManager.GetString("strErrorNoDevice", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strErrorNoVC1xx() As String
            Get
                Return ResourceManager.GetString("strErrorNoVC1xx", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strErrorTooMuchComPorts() As String
            Get
                Return ResourceManager.GetString("strErrorTooMuchComPorts", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strGetDataDone() As String
            Get
                Return ResourceManager.GetString("strGetDataDone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strGotNoData() As String
            Get
                Return ResourceManager.GetString("strGotNoData", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strHardwareError() As String
            Get
                Return ResourceManager.GetString("strHardwareError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strInactiveDevice() As String
            Get
                Return ResourceManager.GetString("strInactiveDevice", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strInfoMeasurementInProgress() As String
            Get
                Return ResourceManager.GetString("strInfoMeasurementInProgress", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strInvalidLicence() As String
            Get
                Return ResourceManager.GetString("strInvalidLicence", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strInvalidParameterCode() As String
            Get
                Return ResourceManager.GetString("strInvalidParameterCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strInvalidRange() As String
            Get
                Return ResourceManager.GetString("strInvalidRange", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strMeasurementInProgress() As String
            Get
                Return ResourceManager.GetString("strMeasurementInProgress", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strMeasurementStopped() As String
            Get
                Return ResourceManager.GetString("strMeasurementStopped", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strMoreThanOn() As String
            Get
                Return ResourceManager.GetString("strMoreThanOn", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strOperationInProgress() As String
            Get
                Return ResourceManager.GetString("strOperationInProgress", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strReadeEEPROMFailed() As String
            Get
                Return ResourceManager.GetString("strReadeEEPROMFailed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strSetAccuracyDone() As String
            Get
                Return ResourceManager.GetString("strSetAccuracyDone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strSetFixedFrequencies() As String
            Get
                Return ResourceManager.GetString("strSetFixedFrequencies", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strSetFrequencyDone() As String
            Get
                Return ResourceManager.GetString("strSetFrequencyDone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strSetGainDone() As String
            Get
                Return ResourceManager.GetString("strSetGainDone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strSetInputDone() As String
            Get
                Return ResourceManager.GetString("strSetInputDone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strSetQuantityDone() As String
            Get
                Return ResourceManager.GetString("strSetQuantityDone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strSetShakerautostartDone() As String
            Get
                Return ResourceManager.GetString("strSetShakerautostartDone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strSetSweepProperties() As String
            Get
                Return ResourceManager.GetString("strSetSweepProperties", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strSetUnitDone() As String
            Get
                Return ResourceManager.GetString("strSetUnitDone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strTimeout() As String
            Get
                Return ResourceManager.GetString("strTimeout", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strUnknownCommand() As String
            Get
                Return ResourceManager.GetString("strUnknownCommand", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strUnknownError() As String
            Get
                Return ResourceManager.GetString("strUnknownError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strUnknownException() As String
            Get
                Return ResourceManager.GetString("strUnknownException", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strWriteEEPROMFailed() As String
            Get
                Return ResourceManager.GetString("strWriteEEPROMFailed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property strWrongDevice() As String
            Get
                Return ResourceManager.GetString("strWrongDevice", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
