<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelection
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelection))
        Me.lbCustomers = New System.Windows.Forms.ListBox()
        Me.lbSensortypes = New System.Windows.Forms.ListBox()
        Me.lbSensors = New System.Windows.Forms.ListBox()
        Me.chbxCustomers = New System.Windows.Forms.CheckBox()
        Me.lblSensortypes = New System.Windows.Forms.Label()
        Me.lblSensors = New System.Windows.Forms.Label()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.lbCalibrationSets = New System.Windows.Forms.ListBox()
        Me.chbxCalibrationSets = New System.Windows.Forms.CheckBox()
        Me.gbDataSelection = New System.Windows.Forms.GroupBox()
        Me.txtSensors = New System.Windows.Forms.TextBox()
        Me.txtSensortypes = New System.Windows.Forms.TextBox()
        Me.gbReportSettings = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbxLanguage = New System.Windows.Forms.ComboBox()
        Me.gbType = New System.Windows.Forms.GroupBox()
        Me.rbListProtocol = New System.Windows.Forms.RadioButton()
        Me.rbSingleProtocol = New System.Windows.Forms.RadioButton()
        Me.chbxBarcode = New System.Windows.Forms.CheckBox()
        Me.chbxHeaderFooter = New System.Windows.Forms.CheckBox()
        Me.chbxMeasurmentDescription = New System.Windows.Forms.CheckBox()
        Me.chbxSensortype = New System.Windows.Forms.CheckBox()
        Me.chbxFixedSweep = New System.Windows.Forms.CheckBox()
        Me.chbxSweep = New System.Windows.Forms.CheckBox()
        Me.chbxSingleMeasurement = New System.Windows.Forms.CheckBox()
        Me.gbSweepSettings = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbSweepUnit = New System.Windows.Forms.RadioButton()
        Me.rbSweepPercent = New System.Windows.Forms.RadioButton()
        Me.rbSweepDB = New System.Windows.Forms.RadioButton()
        Me.chbxSweepChart = New System.Windows.Forms.CheckBox()
        Me.chbxSweepTable = New System.Windows.Forms.CheckBox()
        Me.gbFixedSweepSettings = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbFixedSweepUnit = New System.Windows.Forms.RadioButton()
        Me.rbFixedSweepPercent = New System.Windows.Forms.RadioButton()
        Me.rbFixedSweepDB = New System.Windows.Forms.RadioButton()
        Me.chbxFixedSweepChart = New System.Windows.Forms.CheckBox()
        Me.chbxFixedSweepTable = New System.Windows.Forms.CheckBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gbDataSelection.SuspendLayout()
        Me.gbReportSettings.SuspendLayout()
        Me.gbType.SuspendLayout()
        Me.gbSweepSettings.SuspendLayout()
        Me.gbFixedSweepSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbCustomers
        '
        Me.lbCustomers.DisplayMember = "No"
        resources.ApplyResources(Me.lbCustomers, "lbCustomers")
        Me.lbCustomers.FormattingEnabled = True
        Me.lbCustomers.Name = "lbCustomers"
        Me.lbCustomers.ValueMember = "No"
        '
        'lbSensortypes
        '
        Me.lbSensortypes.DisplayMember = "No"
        Me.lbSensortypes.FormattingEnabled = True
        resources.ApplyResources(Me.lbSensortypes, "lbSensortypes")
        Me.lbSensortypes.Name = "lbSensortypes"
        Me.lbSensortypes.ValueMember = "No"
        '
        'lbSensors
        '
        Me.lbSensors.DisplayMember = "No"
        Me.lbSensors.FormattingEnabled = True
        resources.ApplyResources(Me.lbSensors, "lbSensors")
        Me.lbSensors.Name = "lbSensors"
        Me.lbSensors.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbSensors.ValueMember = "No"
        '
        'chbxCustomers
        '
        resources.ApplyResources(Me.chbxCustomers, "chbxCustomers")
        Me.chbxCustomers.Name = "chbxCustomers"
        Me.chbxCustomers.UseVisualStyleBackColor = True
        '
        'lblSensortypes
        '
        resources.ApplyResources(Me.lblSensortypes, "lblSensortypes")
        Me.lblSensortypes.Name = "lblSensortypes"
        '
        'lblSensors
        '
        resources.ApplyResources(Me.lblSensors, "lblSensors")
        Me.lblSensors.Name = "lblSensors"
        '
        'btnOpen
        '
        resources.ApplyResources(Me.btnOpen, "btnOpen")
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'lbCalibrationSets
        '
        resources.ApplyResources(Me.lbCalibrationSets, "lbCalibrationSets")
        Me.lbCalibrationSets.FormattingEnabled = True
        Me.lbCalibrationSets.Name = "lbCalibrationSets"
        Me.lbCalibrationSets.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        '
        'chbxCalibrationSets
        '
        resources.ApplyResources(Me.chbxCalibrationSets, "chbxCalibrationSets")
        Me.chbxCalibrationSets.Name = "chbxCalibrationSets"
        Me.chbxCalibrationSets.UseVisualStyleBackColor = True
        '
        'gbDataSelection
        '
        Me.gbDataSelection.Controls.Add(Me.txtSensors)
        Me.gbDataSelection.Controls.Add(Me.txtSensortypes)
        Me.gbDataSelection.Controls.Add(Me.lbCustomers)
        Me.gbDataSelection.Controls.Add(Me.chbxCalibrationSets)
        Me.gbDataSelection.Controls.Add(Me.lbSensors)
        Me.gbDataSelection.Controls.Add(Me.lbSensortypes)
        Me.gbDataSelection.Controls.Add(Me.lbCalibrationSets)
        Me.gbDataSelection.Controls.Add(Me.chbxCustomers)
        Me.gbDataSelection.Controls.Add(Me.lblSensors)
        Me.gbDataSelection.Controls.Add(Me.lblSensortypes)
        resources.ApplyResources(Me.gbDataSelection, "gbDataSelection")
        Me.gbDataSelection.Name = "gbDataSelection"
        Me.gbDataSelection.TabStop = False
        '
        'txtSensors
        '
        Me.txtSensors.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSensors.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtSensors, "txtSensors")
        Me.txtSensors.Name = "txtSensors"
        Me.txtSensors.TabStop = False
        '
        'txtSensortypes
        '
        Me.txtSensortypes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSensortypes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtSensortypes, "txtSensortypes")
        Me.txtSensortypes.Name = "txtSensortypes"
        Me.txtSensortypes.TabStop = False
        '
        'gbReportSettings
        '
        Me.gbReportSettings.Controls.Add(Me.Label3)
        Me.gbReportSettings.Controls.Add(Me.cbxLanguage)
        Me.gbReportSettings.Controls.Add(Me.gbType)
        Me.gbReportSettings.Controls.Add(Me.chbxBarcode)
        Me.gbReportSettings.Controls.Add(Me.chbxHeaderFooter)
        Me.gbReportSettings.Controls.Add(Me.chbxMeasurmentDescription)
        Me.gbReportSettings.Controls.Add(Me.chbxSensortype)
        Me.gbReportSettings.Controls.Add(Me.chbxFixedSweep)
        Me.gbReportSettings.Controls.Add(Me.chbxSweep)
        Me.gbReportSettings.Controls.Add(Me.chbxSingleMeasurement)
        resources.ApplyResources(Me.gbReportSettings, "gbReportSettings")
        Me.gbReportSettings.Name = "gbReportSettings"
        Me.gbReportSettings.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cbxLanguage
        '
        Me.cbxLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLanguage.FormattingEnabled = True
        Me.cbxLanguage.Items.AddRange(New Object() {resources.GetString("cbxLanguage.Items"), resources.GetString("cbxLanguage.Items1"), resources.GetString("cbxLanguage.Items2")})
        resources.ApplyResources(Me.cbxLanguage, "cbxLanguage")
        Me.cbxLanguage.Name = "cbxLanguage"
        '
        'gbType
        '
        Me.gbType.Controls.Add(Me.rbListProtocol)
        Me.gbType.Controls.Add(Me.rbSingleProtocol)
        resources.ApplyResources(Me.gbType, "gbType")
        Me.gbType.Name = "gbType"
        Me.gbType.TabStop = False
        '
        'rbListProtocol
        '
        resources.ApplyResources(Me.rbListProtocol, "rbListProtocol")
        Me.rbListProtocol.Name = "rbListProtocol"
        Me.rbListProtocol.UseVisualStyleBackColor = True
        '
        'rbSingleProtocol
        '
        resources.ApplyResources(Me.rbSingleProtocol, "rbSingleProtocol")
        Me.rbSingleProtocol.Checked = True
        Me.rbSingleProtocol.Name = "rbSingleProtocol"
        Me.rbSingleProtocol.TabStop = True
        Me.rbSingleProtocol.UseVisualStyleBackColor = True
        '
        'chbxBarcode
        '
        resources.ApplyResources(Me.chbxBarcode, "chbxBarcode")
        Me.chbxBarcode.Name = "chbxBarcode"
        Me.chbxBarcode.UseVisualStyleBackColor = True
        '
        'chbxHeaderFooter
        '
        resources.ApplyResources(Me.chbxHeaderFooter, "chbxHeaderFooter")
        Me.chbxHeaderFooter.Checked = True
        Me.chbxHeaderFooter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxHeaderFooter.Name = "chbxHeaderFooter"
        Me.chbxHeaderFooter.UseVisualStyleBackColor = True
        '
        'chbxMeasurmentDescription
        '
        resources.ApplyResources(Me.chbxMeasurmentDescription, "chbxMeasurmentDescription")
        Me.chbxMeasurmentDescription.Checked = True
        Me.chbxMeasurmentDescription.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxMeasurmentDescription.Name = "chbxMeasurmentDescription"
        Me.chbxMeasurmentDescription.UseVisualStyleBackColor = True
        '
        'chbxSensortype
        '
        resources.ApplyResources(Me.chbxSensortype, "chbxSensortype")
        Me.chbxSensortype.Checked = True
        Me.chbxSensortype.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxSensortype.Name = "chbxSensortype"
        Me.chbxSensortype.UseVisualStyleBackColor = True
        '
        'chbxFixedSweep
        '
        resources.ApplyResources(Me.chbxFixedSweep, "chbxFixedSweep")
        Me.chbxFixedSweep.Checked = True
        Me.chbxFixedSweep.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxFixedSweep.Name = "chbxFixedSweep"
        Me.chbxFixedSweep.UseVisualStyleBackColor = True
        '
        'chbxSweep
        '
        resources.ApplyResources(Me.chbxSweep, "chbxSweep")
        Me.chbxSweep.Checked = True
        Me.chbxSweep.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxSweep.Name = "chbxSweep"
        Me.chbxSweep.UseVisualStyleBackColor = True
        '
        'chbxSingleMeasurement
        '
        resources.ApplyResources(Me.chbxSingleMeasurement, "chbxSingleMeasurement")
        Me.chbxSingleMeasurement.Checked = True
        Me.chbxSingleMeasurement.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxSingleMeasurement.Name = "chbxSingleMeasurement"
        Me.chbxSingleMeasurement.UseVisualStyleBackColor = True
        '
        'gbSweepSettings
        '
        Me.gbSweepSettings.Controls.Add(Me.Label1)
        Me.gbSweepSettings.Controls.Add(Me.rbSweepUnit)
        Me.gbSweepSettings.Controls.Add(Me.rbSweepPercent)
        Me.gbSweepSettings.Controls.Add(Me.rbSweepDB)
        Me.gbSweepSettings.Controls.Add(Me.chbxSweepChart)
        Me.gbSweepSettings.Controls.Add(Me.chbxSweepTable)
        resources.ApplyResources(Me.gbSweepSettings, "gbSweepSettings")
        Me.gbSweepSettings.Name = "gbSweepSettings"
        Me.gbSweepSettings.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'rbSweepUnit
        '
        resources.ApplyResources(Me.rbSweepUnit, "rbSweepUnit")
        Me.rbSweepUnit.Checked = True
        Me.rbSweepUnit.Name = "rbSweepUnit"
        Me.rbSweepUnit.TabStop = True
        Me.rbSweepUnit.UseVisualStyleBackColor = True
        '
        'rbSweepPercent
        '
        resources.ApplyResources(Me.rbSweepPercent, "rbSweepPercent")
        Me.rbSweepPercent.Name = "rbSweepPercent"
        Me.rbSweepPercent.UseVisualStyleBackColor = True
        '
        'rbSweepDB
        '
        resources.ApplyResources(Me.rbSweepDB, "rbSweepDB")
        Me.rbSweepDB.Name = "rbSweepDB"
        Me.rbSweepDB.UseVisualStyleBackColor = True
        '
        'chbxSweepChart
        '
        resources.ApplyResources(Me.chbxSweepChart, "chbxSweepChart")
        Me.chbxSweepChart.Checked = True
        Me.chbxSweepChart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxSweepChart.Name = "chbxSweepChart"
        Me.chbxSweepChart.UseVisualStyleBackColor = True
        '
        'chbxSweepTable
        '
        resources.ApplyResources(Me.chbxSweepTable, "chbxSweepTable")
        Me.chbxSweepTable.Name = "chbxSweepTable"
        Me.chbxSweepTable.UseVisualStyleBackColor = True
        '
        'gbFixedSweepSettings
        '
        Me.gbFixedSweepSettings.Controls.Add(Me.Label2)
        Me.gbFixedSweepSettings.Controls.Add(Me.rbFixedSweepUnit)
        Me.gbFixedSweepSettings.Controls.Add(Me.rbFixedSweepPercent)
        Me.gbFixedSweepSettings.Controls.Add(Me.rbFixedSweepDB)
        Me.gbFixedSweepSettings.Controls.Add(Me.chbxFixedSweepChart)
        Me.gbFixedSweepSettings.Controls.Add(Me.chbxFixedSweepTable)
        resources.ApplyResources(Me.gbFixedSweepSettings, "gbFixedSweepSettings")
        Me.gbFixedSweepSettings.Name = "gbFixedSweepSettings"
        Me.gbFixedSweepSettings.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'rbFixedSweepUnit
        '
        resources.ApplyResources(Me.rbFixedSweepUnit, "rbFixedSweepUnit")
        Me.rbFixedSweepUnit.Checked = True
        Me.rbFixedSweepUnit.Name = "rbFixedSweepUnit"
        Me.rbFixedSweepUnit.TabStop = True
        Me.rbFixedSweepUnit.UseVisualStyleBackColor = True
        '
        'rbFixedSweepPercent
        '
        resources.ApplyResources(Me.rbFixedSweepPercent, "rbFixedSweepPercent")
        Me.rbFixedSweepPercent.Name = "rbFixedSweepPercent"
        Me.rbFixedSweepPercent.UseVisualStyleBackColor = True
        '
        'rbFixedSweepDB
        '
        resources.ApplyResources(Me.rbFixedSweepDB, "rbFixedSweepDB")
        Me.rbFixedSweepDB.Name = "rbFixedSweepDB"
        Me.rbFixedSweepDB.UseVisualStyleBackColor = True
        '
        'chbxFixedSweepChart
        '
        resources.ApplyResources(Me.chbxFixedSweepChart, "chbxFixedSweepChart")
        Me.chbxFixedSweepChart.Checked = True
        Me.chbxFixedSweepChart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxFixedSweepChart.Name = "chbxFixedSweepChart"
        Me.chbxFixedSweepChart.UseVisualStyleBackColor = True
        '
        'chbxFixedSweepTable
        '
        resources.ApplyResources(Me.chbxFixedSweepTable, "chbxFixedSweepTable")
        Me.chbxFixedSweepTable.Checked = True
        Me.chbxFixedSweepTable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbxFixedSweepTable.Name = "chbxFixedSweepTable"
        Me.chbxFixedSweepTable.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmSelection
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.gbFixedSweepSettings)
        Me.Controls.Add(Me.gbSweepSettings)
        Me.Controls.Add(Me.gbReportSettings)
        Me.Controls.Add(Me.gbDataSelection)
        Me.Controls.Add(Me.btnOpen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSelection"
        Me.gbDataSelection.ResumeLayout(False)
        Me.gbDataSelection.PerformLayout()
        Me.gbReportSettings.ResumeLayout(False)
        Me.gbReportSettings.PerformLayout()
        Me.gbType.ResumeLayout(False)
        Me.gbType.PerformLayout()
        Me.gbSweepSettings.ResumeLayout(False)
        Me.gbSweepSettings.PerformLayout()
        Me.gbFixedSweepSettings.ResumeLayout(False)
        Me.gbFixedSweepSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbCustomers As System.Windows.Forms.ListBox
    Friend WithEvents lbSensortypes As System.Windows.Forms.ListBox
    Friend WithEvents lbSensors As System.Windows.Forms.ListBox
    Friend WithEvents chbxCustomers As System.Windows.Forms.CheckBox
    Friend WithEvents lblSensortypes As System.Windows.Forms.Label
    Friend WithEvents lblSensors As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents lbCalibrationSets As System.Windows.Forms.ListBox
    Friend WithEvents chbxCalibrationSets As System.Windows.Forms.CheckBox
    Friend WithEvents gbDataSelection As System.Windows.Forms.GroupBox
    Friend WithEvents txtSensors As System.Windows.Forms.TextBox
    Friend WithEvents txtSensortypes As System.Windows.Forms.TextBox
    Friend WithEvents gbReportSettings As System.Windows.Forms.GroupBox
    Friend WithEvents chbxFixedSweep As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSweep As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSingleMeasurement As System.Windows.Forms.CheckBox
    Friend WithEvents gbSweepSettings As System.Windows.Forms.GroupBox
    Friend WithEvents chbxSweepTable As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSweepChart As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMeasurmentDescription As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSensortype As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbSweepUnit As System.Windows.Forms.RadioButton
    Friend WithEvents rbSweepPercent As System.Windows.Forms.RadioButton
    Friend WithEvents rbSweepDB As System.Windows.Forms.RadioButton
    Friend WithEvents gbFixedSweepSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbFixedSweepUnit As System.Windows.Forms.RadioButton
    Friend WithEvents rbFixedSweepPercent As System.Windows.Forms.RadioButton
    Friend WithEvents rbFixedSweepDB As System.Windows.Forms.RadioButton
    Friend WithEvents chbxFixedSweepChart As System.Windows.Forms.CheckBox
    Friend WithEvents chbxFixedSweepTable As System.Windows.Forms.CheckBox
    Friend WithEvents chbxHeaderFooter As System.Windows.Forms.CheckBox
    Friend WithEvents chbxBarcode As System.Windows.Forms.CheckBox
    Friend WithEvents gbType As System.Windows.Forms.GroupBox
    Friend WithEvents rbListProtocol As System.Windows.Forms.RadioButton
    Friend WithEvents rbSingleProtocol As System.Windows.Forms.RadioButton
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxLanguage As System.Windows.Forms.ComboBox
End Class
