Partial Class frmNewSensor
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewSensor))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.cbxSensortyp = New System.Windows.Forms.ComboBox()
        Me.bsSensortypes = New System.Windows.Forms.BindingSource(Me.components)
        Me.VC1xxCDBDataSet = New Global.VC1xxCDB.VC1xxCDBDataSet()
        Me.taSensortypes = New VC1xxCDB.VC1xxCDBDataSetTableAdapters.SensortypesTableAdapter()
        Me.txtSerialnumber = New System.Windows.Forms.TextBox()
        Me.lblSensortype = New System.Windows.Forms.Label()
        Me.lblSerialnumber = New System.Windows.Forms.Label()
        Me.cbxCustomer = New System.Windows.Forms.ComboBox()
        Me.bsCustomers = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbxTemplate = New System.Windows.Forms.ComboBox()
        Me.bsTemplates = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.lblTemplate = New System.Windows.Forms.Label()
        Me.taCustomers = New VC1xxCDB.VC1xxCDBDataSetTableAdapters.CustomersTableAdapter()
        Me.taTemplates = New VC1xxCDB.VC1xxCDBDataSetTableAdapters.TemplatesTableAdapter()
        Me.chbxCustomer = New System.Windows.Forms.CheckBox()
        Me.chbxTemplate = New System.Windows.Forms.CheckBox()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.gbAddSensor = New System.Windows.Forms.GroupBox()
        Me.btnAddAndCalibrate = New System.Windows.Forms.Button()
        Me.chbxMeasurementComment = New System.Windows.Forms.CheckBox()
        Me.chbxSensorComment = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMeasurementComment = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxTemperature = New System.Windows.Forms.ComboBox()
        Me.rbFF = New System.Windows.Forms.RadioButton()
        Me.rbSweep = New System.Windows.Forms.RadioButton()
        Me.rbRef2 = New System.Windows.Forms.RadioButton()
        Me.rbRef1 = New System.Windows.Forms.RadioButton()
        Me.rbOP = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblFFDone = New System.Windows.Forms.Label()
        Me.lblSweepDone = New System.Windows.Forms.Label()
        Me.lblRef2Done = New System.Windows.Forms.Label()
        Me.lblRef1Done = New System.Windows.Forms.Label()
        Me.lblOPDone = New System.Windows.Forms.Label()
        Me.lblFF = New System.Windows.Forms.Label()
        Me.lblSweep = New System.Windows.Forms.Label()
        Me.txtRef2 = New System.Windows.Forms.TextBox()
        Me.lblRef2 = New System.Windows.Forms.Label()
        Me.txtRef1 = New System.Windows.Forms.TextBox()
        Me.lblRef1 = New System.Windows.Forms.Label()
        Me.txtOP = New System.Windows.Forms.TextBox()
        Me.lblOP = New System.Windows.Forms.Label()
        Me.lblTemplateName = New System.Windows.Forms.Label()
        Me.gbTemplateFlow = New System.Windows.Forms.GroupBox()
        Me.tTemplate = New System.Windows.Forms.Timer(Me.components)
        Me.tWait = New System.Windows.Forms.Timer(Me.components)
        Me.tWarmup = New System.Windows.Forms.Timer(Me.components)
        Me.gbSweep = New System.Windows.Forms.GroupBox()
        Me.gbExport = New System.Windows.Forms.GroupBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.gbVisualisation = New System.Windows.Forms.GroupBox()
        Me.rbDisplayFixedSweep = New System.Windows.Forms.RadioButton()
        Me.rbDisplaySweep = New System.Windows.Forms.RadioButton()
        Me.chbxReferenceFR = New System.Windows.Forms.CheckBox()
        Me.chbxHideDataPoints = New System.Windows.Forms.CheckBox()
        Me.chbxLastFR = New System.Windows.Forms.CheckBox()
        Me.chbxLimitsFR = New System.Windows.Forms.CheckBox()
        Me.gbYaxis = New System.Windows.Forms.GroupBox()
        Me.btnLowerLimit = New System.Windows.Forms.Button()
        Me.btnUpperLimit = New System.Windows.Forms.Button()
        Me.chbxScaleYAxis = New System.Windows.Forms.CheckBox()
        Me.rbProzent = New System.Windows.Forms.RadioButton()
        Me.rbDB = New System.Windows.Forms.RadioButton()
        Me.rbNormal = New System.Windows.Forms.RadioButton()
        Me.gbXAxis = New System.Windows.Forms.GroupBox()
        Me.rbLinear = New System.Windows.Forms.RadioButton()
        Me.rbLogarithmic = New System.Windows.Forms.RadioButton()
        Me.msSweep = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.msccSensorsResponse = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.gbLastCalibrationData = New System.Windows.Forms.GroupBox()
        Me.txtLast2RF = New System.Windows.Forms.TextBox()
        Me.txtLast1RF = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBIASCapacity = New System.Windows.Forms.TextBox()
        Me.ttNewSensor = New System.Windows.Forms.ToolTip(Me.components)
        Me.sfdNewSensor = New System.Windows.Forms.SaveFileDialog()
        CType(Me.bsSensortypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VC1xxCDBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAddSensor.SuspendLayout()
        Me.gbTemplateFlow.SuspendLayout()
        Me.gbSweep.SuspendLayout()
        Me.gbExport.SuspendLayout()
        Me.gbVisualisation.SuspendLayout()
        Me.gbYaxis.SuspendLayout()
        Me.gbXAxis.SuspendLayout()
        CType(Me.msSweep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.msccSensorsResponse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.gbLastCalibrationData.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'cbxSensortyp
        '
        Me.cbxSensortyp.DataSource = Me.bsSensortypes
        Me.cbxSensortyp.DisplayMember = "Name"
        Me.cbxSensortyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSensortyp.FormattingEnabled = True
        resources.ApplyResources(Me.cbxSensortyp, "cbxSensortyp")
        Me.cbxSensortyp.Name = "cbxSensortyp"
        Me.cbxSensortyp.ValueMember = "No"
        '
        'bsSensortypes
        '
        Me.bsSensortypes.DataMember = "Sensortypes"
        Me.bsSensortypes.DataSource = Me.VC1xxCDBDataSet
        '
        'VC1xxCDBDataSet
        '
        Me.VC1xxCDBDataSet.DataSetName = "VC1xxCDBDataSet"
        Me.VC1xxCDBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'taSensortypes
        '
        Me.taSensortypes.ClearBeforeFill = True
        '
        'txtSerialnumber
        '
        Me.txtSerialnumber.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.txtSerialnumber.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtSerialnumber, "txtSerialnumber")
        Me.txtSerialnumber.Name = "txtSerialnumber"
        '
        'lblSensortype
        '
        resources.ApplyResources(Me.lblSensortype, "lblSensortype")
        Me.lblSensortype.Name = "lblSensortype"
        '
        'lblSerialnumber
        '
        resources.ApplyResources(Me.lblSerialnumber, "lblSerialnumber")
        Me.lblSerialnumber.Name = "lblSerialnumber"
        '
        'cbxCustomer
        '
        Me.cbxCustomer.DataSource = Me.bsCustomers
        Me.cbxCustomer.DisplayMember = "Name"
        Me.cbxCustomer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCustomer.FormattingEnabled = True
        resources.ApplyResources(Me.cbxCustomer, "cbxCustomer")
        Me.cbxCustomer.Name = "cbxCustomer"
        Me.cbxCustomer.ValueMember = "No"
        '
        'bsCustomers
        '
        Me.bsCustomers.DataMember = "Customers"
        Me.bsCustomers.DataSource = Me.VC1xxCDBDataSet
        '
        'cbxTemplate
        '
        Me.cbxTemplate.DataSource = Me.bsTemplates
        Me.cbxTemplate.DisplayMember = "Description"
        Me.cbxTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTemplate.FormattingEnabled = True
        resources.ApplyResources(Me.cbxTemplate, "cbxTemplate")
        Me.cbxTemplate.Name = "cbxTemplate"
        Me.cbxTemplate.ValueMember = "No"
        '
        'bsTemplates
        '
        Me.bsTemplates.DataMember = "Templates"
        Me.bsTemplates.DataSource = Me.VC1xxCDBDataSet
        '
        'lblCustomer
        '
        resources.ApplyResources(Me.lblCustomer, "lblCustomer")
        Me.lblCustomer.Name = "lblCustomer"
        '
        'lblTemplate
        '
        resources.ApplyResources(Me.lblTemplate, "lblTemplate")
        Me.lblTemplate.Name = "lblTemplate"
        '
        'taCustomers
        '
        Me.taCustomers.ClearBeforeFill = True
        '
        'taTemplates
        '
        Me.taTemplates.ClearBeforeFill = True
        '
        'chbxCustomer
        '
        resources.ApplyResources(Me.chbxCustomer, "chbxCustomer")
        Me.chbxCustomer.Name = "chbxCustomer"
        Me.chbxCustomer.UseVisualStyleBackColor = True
        '
        'chbxTemplate
        '
        resources.ApplyResources(Me.chbxTemplate, "chbxTemplate")
        Me.chbxTemplate.Name = "chbxTemplate"
        Me.chbxTemplate.UseVisualStyleBackColor = True
        '
        'txtComment
        '
        Me.txtComment.AcceptsReturn = True
        resources.ApplyResources(Me.txtComment, "txtComment")
        Me.txtComment.Name = "txtComment"
        '
        'lblComment
        '
        resources.ApplyResources(Me.lblComment, "lblComment")
        Me.lblComment.Name = "lblComment"
        '
        'gbAddSensor
        '
        Me.gbAddSensor.Controls.Add(Me.cbxCustomer)
        Me.gbAddSensor.Controls.Add(Me.cbxSensortyp)
        Me.gbAddSensor.Controls.Add(Me.btnAddAndCalibrate)
        Me.gbAddSensor.Controls.Add(Me.txtSerialnumber)
        Me.gbAddSensor.Controls.Add(Me.lblComment)
        Me.gbAddSensor.Controls.Add(Me.lblSensortype)
        Me.gbAddSensor.Controls.Add(Me.txtComment)
        Me.gbAddSensor.Controls.Add(Me.lblSerialnumber)
        Me.gbAddSensor.Controls.Add(Me.cbxTemplate)
        Me.gbAddSensor.Controls.Add(Me.lblCustomer)
        Me.gbAddSensor.Controls.Add(Me.chbxTemplate)
        Me.gbAddSensor.Controls.Add(Me.lblTemplate)
        Me.gbAddSensor.Controls.Add(Me.chbxCustomer)
        resources.ApplyResources(Me.gbAddSensor, "gbAddSensor")
        Me.gbAddSensor.Name = "gbAddSensor"
        Me.gbAddSensor.TabStop = False
        '
        'btnAddAndCalibrate
        '
        resources.ApplyResources(Me.btnAddAndCalibrate, "btnAddAndCalibrate")
        Me.btnAddAndCalibrate.Name = "btnAddAndCalibrate"
        '
        'chbxMeasurementComment
        '
        resources.ApplyResources(Me.chbxMeasurementComment, "chbxMeasurementComment")
        Me.chbxMeasurementComment.Name = "chbxMeasurementComment"
        Me.chbxMeasurementComment.UseVisualStyleBackColor = True
        '
        'chbxSensorComment
        '
        resources.ApplyResources(Me.chbxSensorComment, "chbxSensorComment")
        Me.chbxSensorComment.Name = "chbxSensorComment"
        Me.chbxSensorComment.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtMeasurementComment
        '
        Me.txtMeasurementComment.AcceptsReturn = True
        resources.ApplyResources(Me.txtMeasurementComment, "txtMeasurementComment")
        Me.txtMeasurementComment.Name = "txtMeasurementComment"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cbxTemperature
        '
        Me.cbxTemperature.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTemperature.FormattingEnabled = True
        resources.ApplyResources(Me.cbxTemperature, "cbxTemperature")
        Me.cbxTemperature.Name = "cbxTemperature"
        '
        'rbFF
        '
        resources.ApplyResources(Me.rbFF, "rbFF")
        Me.rbFF.Name = "rbFF"
        Me.rbFF.TabStop = True
        Me.rbFF.UseVisualStyleBackColor = True
        '
        'rbSweep
        '
        resources.ApplyResources(Me.rbSweep, "rbSweep")
        Me.rbSweep.Name = "rbSweep"
        Me.rbSweep.TabStop = True
        Me.rbSweep.UseVisualStyleBackColor = True
        '
        'rbRef2
        '
        resources.ApplyResources(Me.rbRef2, "rbRef2")
        Me.rbRef2.Name = "rbRef2"
        Me.rbRef2.TabStop = True
        Me.rbRef2.UseVisualStyleBackColor = True
        '
        'rbRef1
        '
        resources.ApplyResources(Me.rbRef1, "rbRef1")
        Me.rbRef1.Name = "rbRef1"
        Me.rbRef1.TabStop = True
        Me.rbRef1.UseVisualStyleBackColor = True
        '
        'rbOP
        '
        resources.ApplyResources(Me.rbOP, "rbOP")
        Me.rbOP.Name = "rbOP"
        Me.rbOP.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblFFDone
        '
        resources.ApplyResources(Me.lblFFDone, "lblFFDone")
        Me.lblFFDone.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblFFDone.Name = "lblFFDone"
        '
        'lblSweepDone
        '
        resources.ApplyResources(Me.lblSweepDone, "lblSweepDone")
        Me.lblSweepDone.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblSweepDone.Name = "lblSweepDone"
        '
        'lblRef2Done
        '
        resources.ApplyResources(Me.lblRef2Done, "lblRef2Done")
        Me.lblRef2Done.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblRef2Done.Name = "lblRef2Done"
        '
        'lblRef1Done
        '
        resources.ApplyResources(Me.lblRef1Done, "lblRef1Done")
        Me.lblRef1Done.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblRef1Done.Name = "lblRef1Done"
        '
        'lblOPDone
        '
        resources.ApplyResources(Me.lblOPDone, "lblOPDone")
        Me.lblOPDone.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblOPDone.Name = "lblOPDone"
        '
        'lblFF
        '
        resources.ApplyResources(Me.lblFF, "lblFF")
        Me.lblFF.Name = "lblFF"
        '
        'lblSweep
        '
        resources.ApplyResources(Me.lblSweep, "lblSweep")
        Me.lblSweep.Name = "lblSweep"
        '
        'txtRef2
        '
        resources.ApplyResources(Me.txtRef2, "txtRef2")
        Me.txtRef2.Name = "txtRef2"
        Me.txtRef2.ReadOnly = True
        Me.txtRef2.TabStop = False
        '
        'lblRef2
        '
        resources.ApplyResources(Me.lblRef2, "lblRef2")
        Me.lblRef2.Name = "lblRef2"
        '
        'txtRef1
        '
        resources.ApplyResources(Me.txtRef1, "txtRef1")
        Me.txtRef1.Name = "txtRef1"
        Me.txtRef1.ReadOnly = True
        Me.txtRef1.TabStop = False
        '
        'lblRef1
        '
        resources.ApplyResources(Me.lblRef1, "lblRef1")
        Me.lblRef1.Name = "lblRef1"
        '
        'txtOP
        '
        resources.ApplyResources(Me.txtOP, "txtOP")
        Me.txtOP.Name = "txtOP"
        Me.txtOP.ReadOnly = True
        Me.txtOP.TabStop = False
        '
        'lblOP
        '
        resources.ApplyResources(Me.lblOP, "lblOP")
        Me.lblOP.Name = "lblOP"
        '
        'lblTemplateName
        '
        resources.ApplyResources(Me.lblTemplateName, "lblTemplateName")
        Me.lblTemplateName.Name = "lblTemplateName"
        '
        'gbTemplateFlow
        '
        Me.gbTemplateFlow.Controls.Add(Me.cbxTemperature)
        Me.gbTemplateFlow.Controls.Add(Me.lblTemplateName)
        Me.gbTemplateFlow.Controls.Add(Me.chbxMeasurementComment)
        Me.gbTemplateFlow.Controls.Add(Me.lblOP)
        Me.gbTemplateFlow.Controls.Add(Me.chbxSensorComment)
        Me.gbTemplateFlow.Controls.Add(Me.txtOP)
        Me.gbTemplateFlow.Controls.Add(Me.Label2)
        Me.gbTemplateFlow.Controls.Add(Me.lblRef1)
        Me.gbTemplateFlow.Controls.Add(Me.txtMeasurementComment)
        Me.gbTemplateFlow.Controls.Add(Me.txtRef1)
        Me.gbTemplateFlow.Controls.Add(Me.Label1)
        Me.gbTemplateFlow.Controls.Add(Me.lblRef2)
        Me.gbTemplateFlow.Controls.Add(Me.txtRef2)
        Me.gbTemplateFlow.Controls.Add(Me.btnOK)
        Me.gbTemplateFlow.Controls.Add(Me.rbFF)
        Me.gbTemplateFlow.Controls.Add(Me.lblSweep)
        Me.gbTemplateFlow.Controls.Add(Me.rbSweep)
        Me.gbTemplateFlow.Controls.Add(Me.lblFF)
        Me.gbTemplateFlow.Controls.Add(Me.rbRef2)
        Me.gbTemplateFlow.Controls.Add(Me.lblOPDone)
        Me.gbTemplateFlow.Controls.Add(Me.rbRef1)
        Me.gbTemplateFlow.Controls.Add(Me.lblRef1Done)
        Me.gbTemplateFlow.Controls.Add(Me.rbOP)
        Me.gbTemplateFlow.Controls.Add(Me.lblRef2Done)
        Me.gbTemplateFlow.Controls.Add(Me.lblSweepDone)
        Me.gbTemplateFlow.Controls.Add(Me.btnCancel)
        Me.gbTemplateFlow.Controls.Add(Me.lblFFDone)
        resources.ApplyResources(Me.gbTemplateFlow, "gbTemplateFlow")
        Me.gbTemplateFlow.Name = "gbTemplateFlow"
        Me.gbTemplateFlow.TabStop = False
        '
        'tTemplate
        '
        Me.tTemplate.Interval = 250
        '
        'tWait
        '
        Me.tWait.Interval = 250
        '
        'tWarmup
        '
        Me.tWarmup.Interval = 1000
        '
        'gbSweep
        '
        Me.gbSweep.Controls.Add(Me.gbExport)
        Me.gbSweep.Controls.Add(Me.gbVisualisation)
        Me.gbSweep.Controls.Add(Me.gbYaxis)
        Me.gbSweep.Controls.Add(Me.gbXAxis)
        Me.gbSweep.Controls.Add(Me.msSweep)
        resources.ApplyResources(Me.gbSweep, "gbSweep")
        Me.gbSweep.Name = "gbSweep"
        Me.gbSweep.TabStop = False
        '
        'gbExport
        '
        resources.ApplyResources(Me.gbExport, "gbExport")
        Me.gbExport.Controls.Add(Me.btnSave)
        Me.gbExport.Controls.Add(Me.btnPrint)
        Me.gbExport.Name = "gbExport"
        Me.gbExport.TabStop = False
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'gbVisualisation
        '
        resources.ApplyResources(Me.gbVisualisation, "gbVisualisation")
        Me.gbVisualisation.Controls.Add(Me.rbDisplayFixedSweep)
        Me.gbVisualisation.Controls.Add(Me.rbDisplaySweep)
        Me.gbVisualisation.Controls.Add(Me.chbxReferenceFR)
        Me.gbVisualisation.Controls.Add(Me.chbxHideDataPoints)
        Me.gbVisualisation.Controls.Add(Me.chbxLastFR)
        Me.gbVisualisation.Controls.Add(Me.chbxLimitsFR)
        Me.gbVisualisation.Name = "gbVisualisation"
        Me.gbVisualisation.TabStop = False
        '
        'rbDisplayFixedSweep
        '
        resources.ApplyResources(Me.rbDisplayFixedSweep, "rbDisplayFixedSweep")
        Me.rbDisplayFixedSweep.Name = "rbDisplayFixedSweep"
        Me.rbDisplayFixedSweep.TabStop = True
        Me.rbDisplayFixedSweep.UseVisualStyleBackColor = True
        '
        'rbDisplaySweep
        '
        resources.ApplyResources(Me.rbDisplaySweep, "rbDisplaySweep")
        Me.rbDisplaySweep.Name = "rbDisplaySweep"
        Me.rbDisplaySweep.TabStop = True
        Me.rbDisplaySweep.UseVisualStyleBackColor = True
        '
        'chbxReferenceFR
        '
        resources.ApplyResources(Me.chbxReferenceFR, "chbxReferenceFR")
        Me.chbxReferenceFR.Name = "chbxReferenceFR"
        Me.chbxReferenceFR.UseVisualStyleBackColor = True
        '
        'chbxHideDataPoints
        '
        resources.ApplyResources(Me.chbxHideDataPoints, "chbxHideDataPoints")
        Me.chbxHideDataPoints.Name = "chbxHideDataPoints"
        Me.chbxHideDataPoints.UseVisualStyleBackColor = True
        '
        'chbxLastFR
        '
        resources.ApplyResources(Me.chbxLastFR, "chbxLastFR")
        Me.chbxLastFR.Name = "chbxLastFR"
        Me.chbxLastFR.UseVisualStyleBackColor = True
        '
        'chbxLimitsFR
        '
        resources.ApplyResources(Me.chbxLimitsFR, "chbxLimitsFR")
        Me.chbxLimitsFR.Name = "chbxLimitsFR"
        Me.chbxLimitsFR.UseVisualStyleBackColor = True
        '
        'gbYaxis
        '
        resources.ApplyResources(Me.gbYaxis, "gbYaxis")
        Me.gbYaxis.Controls.Add(Me.btnLowerLimit)
        Me.gbYaxis.Controls.Add(Me.btnUpperLimit)
        Me.gbYaxis.Controls.Add(Me.chbxScaleYAxis)
        Me.gbYaxis.Controls.Add(Me.rbProzent)
        Me.gbYaxis.Controls.Add(Me.rbDB)
        Me.gbYaxis.Controls.Add(Me.rbNormal)
        Me.gbYaxis.Name = "gbYaxis"
        Me.gbYaxis.TabStop = False
        '
        'btnLowerLimit
        '
        resources.ApplyResources(Me.btnLowerLimit, "btnLowerLimit")
        Me.btnLowerLimit.Name = "btnLowerLimit"
        Me.btnLowerLimit.UseVisualStyleBackColor = True
        '
        'btnUpperLimit
        '
        resources.ApplyResources(Me.btnUpperLimit, "btnUpperLimit")
        Me.btnUpperLimit.Name = "btnUpperLimit"
        Me.btnUpperLimit.UseVisualStyleBackColor = True
        '
        'chbxScaleYAxis
        '
        resources.ApplyResources(Me.chbxScaleYAxis, "chbxScaleYAxis")
        Me.chbxScaleYAxis.Name = "chbxScaleYAxis"
        Me.chbxScaleYAxis.UseVisualStyleBackColor = True
        '
        'rbProzent
        '
        resources.ApplyResources(Me.rbProzent, "rbProzent")
        Me.rbProzent.Name = "rbProzent"
        Me.rbProzent.TabStop = True
        Me.rbProzent.UseVisualStyleBackColor = True
        '
        'rbDB
        '
        resources.ApplyResources(Me.rbDB, "rbDB")
        Me.rbDB.Name = "rbDB"
        Me.rbDB.TabStop = True
        Me.rbDB.UseVisualStyleBackColor = True
        '
        'rbNormal
        '
        resources.ApplyResources(Me.rbNormal, "rbNormal")
        Me.rbNormal.Name = "rbNormal"
        Me.rbNormal.TabStop = True
        Me.rbNormal.UseVisualStyleBackColor = True
        '
        'gbXAxis
        '
        resources.ApplyResources(Me.gbXAxis, "gbXAxis")
        Me.gbXAxis.Controls.Add(Me.rbLinear)
        Me.gbXAxis.Controls.Add(Me.rbLogarithmic)
        Me.gbXAxis.Name = "gbXAxis"
        Me.gbXAxis.TabStop = False
        '
        'rbLinear
        '
        resources.ApplyResources(Me.rbLinear, "rbLinear")
        Me.rbLinear.Name = "rbLinear"
        Me.rbLinear.TabStop = True
        Me.rbLinear.UseVisualStyleBackColor = True
        '
        'rbLogarithmic
        '
        resources.ApplyResources(Me.rbLogarithmic, "rbLogarithmic")
        Me.rbLogarithmic.Name = "rbLogarithmic"
        Me.rbLogarithmic.TabStop = True
        Me.rbLogarithmic.UseVisualStyleBackColor = True
        '
        'msSweep
        '
        resources.ApplyResources(Me.msSweep, "msSweep")
        ChartArea1.AxisX.Crossing = -1.7976931348623157E+308R
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.MajorGrid.Interval = 1.0R
        ChartArea1.AxisX.MajorTickMark.Interval = 1.0R
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkRed
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.Interval = 1.0R
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.Title = "Frequenz [Hz]"
        ChartArea1.AxisY.Crossing = -1.7976931348623157E+308R
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.CursorX.Interval = 0.0001R
        ChartArea1.CursorX.IsUserEnabled = True
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorY.Interval = 0.0001R
        ChartArea1.CursorY.IsUserEnabled = True
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.Name = "ChartArea1"
        Me.msSweep.ChartAreas.Add(ChartArea1)
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend1.IsTextAutoFit = False
        Legend1.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Column
        Legend1.MaximumAutoSize = 100.0!
        Legend1.Name = "Legend1"
        Me.msSweep.Legends.Add(Legend1)
        Me.msSweep.Name = "msSweep"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Range
        Series1.Color = System.Drawing.Color.LightGreen
        Series1.Legend = "Legend1"
        Series1.LegendText = "Toleranzbereich"
        Series1.Name = "Toleranzschlauch"
        Series1.YValuesPerPoint = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Red
        Series2.Legend = "Legend1"
        Series2.LegendText = "Referenzfrequenzgang"
        Series2.MarkerBorderColor = System.Drawing.Color.Black
        Series2.MarkerColor = System.Drawing.Color.Black
        Series2.MarkerSize = 3
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Name = "Referenzfrequenzgang"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Series3.Legend = "Legend1"
        Series3.MarkerBorderColor = System.Drawing.Color.Black
        Series3.MarkerColor = System.Drawing.Color.Black
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Star6
        Series3.Name = "Letzter Frequenzgang"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Color = System.Drawing.Color.Blue
        Series4.Legend = "Legend1"
        Series4.LegendText = "Aktueller Frequenzgang"
        Series4.MarkerBorderColor = System.Drawing.Color.Black
        Series4.MarkerColor = System.Drawing.Color.Black
        Series4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Star4
        Series4.Name = "Aktueller Frequenzgang"
        Me.msSweep.Series.Add(Series1)
        Me.msSweep.Series.Add(Series2)
        Me.msSweep.Series.Add(Series3)
        Me.msSweep.Series.Add(Series4)
        Me.msSweep.SuppressExceptions = True
        Me.msSweep.TabStop = False
        Title1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Title1.Visible = False
        Me.msSweep.Titles.Add(Title1)
        '
        'msccSensorsResponse
        '
        ChartArea2.AxisX.Crossing = -1.7976931348623157E+308R
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.MajorGrid.Interval = 1.0R
        ChartArea2.AxisX.MajorTickMark.Interval = 1.0R
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkRed
        ChartArea2.AxisX.MinorGrid.Enabled = True
        ChartArea2.AxisX.MinorGrid.Interval = 1.0R
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea2.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisX.Title = "Frequenz [Hz]"
        ChartArea2.AxisY.Crossing = -1.7976931348623157E+308R
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.CursorX.Interval = 0.0001R
        ChartArea2.CursorX.IsUserEnabled = True
        ChartArea2.CursorX.IsUserSelectionEnabled = True
        ChartArea2.CursorY.Interval = 0.0001R
        ChartArea2.CursorY.IsUserEnabled = True
        ChartArea2.CursorY.IsUserSelectionEnabled = True
        ChartArea2.Name = "ChartArea1"
        Me.msccSensorsResponse.ChartAreas.Add(ChartArea2)
        Legend2.Alignment = System.Drawing.StringAlignment.Center
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend2.IsTextAutoFit = False
        Legend2.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Row
        Legend2.Name = "Legend1"
        Me.msccSensorsResponse.Legends.Add(Legend2)
        resources.ApplyResources(Me.msccSensorsResponse, "msccSensorsResponse")
        Me.msccSensorsResponse.Name = "msccSensorsResponse"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Range
        Series5.Color = System.Drawing.Color.LightGreen
        Series5.Legend = "Legend1"
        Series5.LegendText = "Toleranzbereich"
        Series5.Name = "Toleranzschlauch"
        Series5.YValuesPerPoint = 2
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Color = System.Drawing.Color.Red
        Series6.Legend = "Legend1"
        Series6.LegendText = "Referenzfrequenzgang"
        Series6.MarkerBorderColor = System.Drawing.Color.Black
        Series6.MarkerColor = System.Drawing.Color.Black
        Series6.MarkerSize = 3
        Series6.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series6.Name = "Referenzfrequenzgang"
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.Color = System.Drawing.Color.Blue
        Series7.Legend = "Legend1"
        Series7.LegendText = "Frequenzgang"
        Series7.MarkerBorderColor = System.Drawing.Color.Black
        Series7.MarkerColor = System.Drawing.Color.Black
        Series7.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Star4
        Series7.Name = "Frequenzgang"
        Me.msccSensorsResponse.Series.Add(Series5)
        Me.msccSensorsResponse.Series.Add(Series6)
        Me.msccSensorsResponse.Series.Add(Series7)
        Me.msccSensorsResponse.SuppressExceptions = True
        Title2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Title1"
        Title2.Visible = False
        Me.msccSensorsResponse.Titles.Add(Title2)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.msccSensorsResponse)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'gbLastCalibrationData
        '
        Me.gbLastCalibrationData.Controls.Add(Me.txtLast2RF)
        Me.gbLastCalibrationData.Controls.Add(Me.txtLast1RF)
        Me.gbLastCalibrationData.Controls.Add(Me.Label5)
        Me.gbLastCalibrationData.Controls.Add(Me.Label4)
        Me.gbLastCalibrationData.Controls.Add(Me.Label3)
        Me.gbLastCalibrationData.Controls.Add(Me.txtBIASCapacity)
        resources.ApplyResources(Me.gbLastCalibrationData, "gbLastCalibrationData")
        Me.gbLastCalibrationData.Name = "gbLastCalibrationData"
        Me.gbLastCalibrationData.TabStop = False
        '
        'txtLast2RF
        '
        Me.txtLast2RF.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.txtLast2RF, "txtLast2RF")
        Me.txtLast2RF.Name = "txtLast2RF"
        Me.txtLast2RF.ReadOnly = True
        Me.txtLast2RF.TabStop = False
        '
        'txtLast1RF
        '
        Me.txtLast1RF.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.txtLast1RF, "txtLast1RF")
        Me.txtLast1RF.Name = "txtLast1RF"
        Me.txtLast1RF.ReadOnly = True
        Me.txtLast1RF.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtBIASCapacity
        '
        Me.txtBIASCapacity.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.txtBIASCapacity, "txtBIASCapacity")
        Me.txtBIASCapacity.Name = "txtBIASCapacity"
        Me.txtBIASCapacity.ReadOnly = True
        Me.txtBIASCapacity.TabStop = False
        '
        'sfdNewSensor
        '
        resources.ApplyResources(Me.sfdNewSensor, "sfdNewSensor")
        '
        'frmNewSensor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.gbLastCalibrationData)
        Me.Controls.Add(Me.gbSweep)
        Me.Controls.Add(Me.gbTemplateFlow)
        Me.Controls.Add(Me.gbAddSensor)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewSensor"
        Me.ShowInTaskbar = False
        CType(Me.bsSensortypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VC1xxCDBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAddSensor.ResumeLayout(False)
        Me.gbAddSensor.PerformLayout()
        Me.gbTemplateFlow.ResumeLayout(False)
        Me.gbTemplateFlow.PerformLayout()
        Me.gbSweep.ResumeLayout(False)
        Me.gbExport.ResumeLayout(False)
        Me.gbVisualisation.ResumeLayout(False)
        Me.gbVisualisation.PerformLayout()
        Me.gbYaxis.ResumeLayout(False)
        Me.gbYaxis.PerformLayout()
        Me.gbXAxis.ResumeLayout(False)
        Me.gbXAxis.PerformLayout()
        CType(Me.msSweep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.msccSensorsResponse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.gbLastCalibrationData.ResumeLayout(False)
        Me.gbLastCalibrationData.PerformLayout()
        Me.ResumeLayout(False)

        ' Under Mono, BindingSource.Sort throws until the binding source is initialized, and on a relation while the parent
        ' list is empty, so the sorts are set here, and the relation views (frequency responses, measurements) stay unsorted.
        Me.bsSensortypes.Sort = "Name"
        Me.bsCustomers.Sort = "Name"
        Me.bsTemplates.Sort = "Description"
    End Sub
End Class
