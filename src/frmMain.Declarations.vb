' Holds the shared state of the main form: private flags and counters, Friend fields that other
' code in the assembly can read, and report data sources named Sensortypes, Measurements,
' Mountings, CalibrationSet, Devices and Users. Every field takes a fixed default when the form is
' built. The constructor creates the designer controls, and Dispose releases them.
Imports System.IO.File
Imports System.Data.SqlServerCe
Imports System.Math
Imports Microsoft.Reporting.WinForms


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

#Region "Globale Deklarationen"
    Dim bClosing As Boolean = False
    Dim bNotFillTreeview As Boolean = False
    Dim strReferenceTo As String = ""
    Dim bChangeCustOfSensor As Boolean = False
    Dim bChangeTempOfSensor As Boolean = False
    Dim intF5 As Integer = 0
    Dim intF10 As Integer = 0
    Dim intF3dB As Integer = 0

    Friend bCloseImmediatly As Boolean = False
    Friend strUser As String = ""
    Friend bAdmin As Boolean = False
    Friend intUserNo As Integer = -1
    Friend bGetDeviceData As Boolean = False

    'für die Darstellung
    Dim intSweepPoints As Integer = 0
    Dim bNewSweepSet As Boolean = False
    Dim intReferencePoint As Integer = 0
    Dim bScaleChart As Boolean = False
    Dim bToleranceZone As Boolean = False
    Dim byWaitSign As Byte = 0
    Dim bOnOff As Boolean = False

    ''' <summary>
    ''' Each data source is given only its name, so its Value stays empty until code assigns one.
    ''' </summary>
    Dim rdsSensortypes As New ReportDataSource("Sensortypes")
    Dim rdsMeasurements As New ReportDataSource("Measurements")
    Dim rdsMountings As New ReportDataSource("Mountings")
    Dim rdsCalibrationSet As New ReportDataSource("CalibrationSet")
    Dim rdsDevices As New ReportDataSource("Devices")
    Dim rdsUsers As New ReportDataSource("Users")

    Friend taCalibrationSets As New VC1xxCDBDataSetTableAdapters.CalibrationSetTableAdapter

#End Region

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls and their container exist before
    ''' anything uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose runs even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose, not during finalization, and
            ' is skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
