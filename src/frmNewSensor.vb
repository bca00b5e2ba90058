' A partial Windows Forms dialog that carries sensor settings, tolerance values and
' measurement-result fields, along with its construction, disposal and enable handling. The
' constructor builds the controls, and Dispose releases the designer's component container before
' the base form cleans up. The form turns itself back on whenever something disables it. Its
' fields begin at fixed defaults: empty lists, zeros, False, -1 for the sensor number and type,
' and "-" for the last calibration texts.
#Region "Imports..."

Imports System.ComponentModel

Imports VC1xxCDB.VC1xxDLL

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNewSensor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The WithEvents controls below stay Nothing until InitializeComponent assigns them, so that
    ''' call is the constructor's only step.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs if disposing the container
        ' throws.
        Try
            ' The components container can be Nothing, and when disposing is False (the finalizer
            ' path) other managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Mono's ShowDialog disables the other open forms through Enabled, where Windows only blocks their
    ''' input. This form stays enabled, so a message box does not run the groups' EnabledChanged steps.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        ' Setting Enabled to True calls this override again, now with Enabled already True, so the
        ' check ends the recursion. The base method is never called, so the form's own
        ' EnabledChanged event is not raised from here.
        If Not Enabled Then Enabled = True
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chbxHideDataPoints As System.Windows.Forms.CheckBox
    Friend WithEvents gbVisualisation As System.Windows.Forms.GroupBox
    Friend WithEvents gbExport As System.Windows.Forms.GroupBox
    Friend WithEvents gbLastCalibrationData As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBIASCapacity As System.Windows.Forms.TextBox
    Friend WithEvents ttNewSensor As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLast2RF As System.Windows.Forms.TextBox
    Friend WithEvents txtLast1RF As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rbDisplayFixedSweep As System.Windows.Forms.RadioButton
    Friend WithEvents rbDisplaySweep As System.Windows.Forms.RadioButton
    Friend WithEvents sfdNewSensor As System.Windows.Forms.SaveFileDialog

#Region "Declarations..."

#Region "Const"


#End Region

#Region "Variables..."

    Dim myOriginalBackcolor As Color

    Dim bNewSensor As Boolean = False
    Dim bReset As Boolean = False
    Dim bKeinTemplate As Boolean = False
    Dim bfrmOpen As Boolean = False
    ''' <summary>
    ''' Friend fields can be read and written by any code in the assembly. intSensorNo and
    ''' intSensortype start at -1 rather than 0.
    ''' </summary>
    Friend intSensorNo As Integer = -1
    Friend intSensorPos As Integer = 0
    Friend bySensoraxis As Byte = 0
    Friend intSensortype As Integer = -1
    Friend strSensortype As String = ""
    Friend strSerialnumber As String = ""
    ''' <summary>
    ''' The last-calibration texts start as "-" instead of empty strings.
    ''' </summary>
    Friend strLastAP As String = "-"
    Friend strLastRef1 As String = "-"
    Friend strLastRef2 As String = "-"
    ''' <summary>
    ''' Each list is created along with the form, so it is empty but never Nothing until it is
    ''' filled or reassigned.
    ''' </summary>
    Friend LastFGFrequencies As New List(Of Integer)
    Friend LastFGSensitivities As New List(Of Double)
    Friend RFGFrequencies As New List(Of Integer)
    Friend RFGSensitivities As New List(Of Double)
    Friend bIEPE As Boolean = False
    Friend bBIAS As Boolean = False
    Friend dblBIASSoll As Double = 0.0
    Friend byBIASTol As Byte = 0
    Friend byMode As Byte = 0
    Friend bReferencePoints As Boolean = False
    Friend intRF1 As Integer = 0
    Friend dblRFSoll1 As Double = 0.0
    Friend byRFTol1 As byte = 0
    Friend intRF2 As Integer = 0
    Friend dblRFSoll2 As Double = 0.0
    Friend byRFTol2 As byte = 0
    Friend bSweep As Boolean = False
    Friend bFixed As Boolean = False
    Friend FixedFrequencies As New List(Of Integer)

    'Measurement Results
    Private bBIAS_OK As Boolean = False
    Private decBias As Double = 0.0
    Private decBiasDev As Double = 0.0
    Private strBias As String = ""
    Private bRef1_OK As Boolean = False
    Private decRef1 As Double = 0.0
    Private decRef1Dev As Double = 0.0
    Private strRef1 As String = ""
    Private bRef2_Ok As Boolean = False
    Private decRef2 As Double = 0.0
    Private decRef2Dev As Double = 0.0
    Private strRef2 As String = ""
    Private strSweep As String = ""
    Private MeasuredFixedFrequencies As New List(Of Integer)
    Private FixedSensitivities As New List(Of Double)
    Private FixedSensDeviation As New List(Of Double)

    Private strFF As String = ""


    Private intFCounter As Integer = 0
    Private starttime As DateTime
    Private Einschwingzeit As Integer = 0
    Private Wartezeit As Integer = 30
    Private Abbruchzeit As Integer = 30
    Private bManual As Boolean = False
    Private intWarmupCounter As Integer = 0
    Private strTemplatetext As String = ""

    ''' <summary>
    ''' These three Friend Integer fields start at 0 and can be set by other code in the assembly.
    ''' </summary>
    Friend intF5 As Integer = 0
    Friend intF10 As Integer = 0
    Friend intF3dB As Integer = 0

#End Region

#End Region

End Class
