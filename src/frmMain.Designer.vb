Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.scCustomers = New System.Windows.Forms.SplitContainer()
        Me.lbCustomers = New System.Windows.Forms.ListBox()
        Me.bsCustomers = New System.Windows.Forms.BindingSource(Me.components)
        Me.VC1xxCDBDataSet = New Global.VC1xxCDB.VC1xxCDBDataSet()
        Me.gbCustomerDetails = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCustomersZip = New System.Windows.Forms.Label()
        Me.lblCustomersTel = New System.Windows.Forms.Label()
        Me.lblCustomersStreet = New System.Windows.Forms.Label()
        Me.lblCustomersContact = New System.Windows.Forms.Label()
        Me.lblCustomersID = New System.Windows.Forms.Label()
        Me.lblCustomersName = New System.Windows.Forms.Label()
        Me.lblCustomersNo = New System.Windows.Forms.Label()
        Me.gbCustomersSensors = New System.Windows.Forms.GroupBox()
        Me.dgvCustomers_Sensors = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bsSensortypes = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bsAxis = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsCustomers_Sensors = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtCustomersNo = New System.Windows.Forms.TextBox()
        Me.txtCustomersName = New System.Windows.Forms.TextBox()
        Me.txtCustomersCustID = New System.Windows.Forms.TextBox()
        Me.txtCustomersContact = New System.Windows.Forms.TextBox()
        Me.txtCustomersStreet = New System.Windows.Forms.TextBox()
        Me.txtCustomersZip = New System.Windows.Forms.TextBox()
        Me.txtCustomersTown = New System.Windows.Forms.TextBox()
        Me.txtCustomersCountry = New System.Windows.Forms.TextBox()
        Me.txtCustomersTel = New System.Windows.Forms.TextBox()
        Me.txtCustomersFax = New System.Windows.Forms.TextBox()
        Me.txtCustomersEmail = New System.Windows.Forms.TextBox()
        Me.txtCustomersComment = New System.Windows.Forms.TextBox()
        Me.scSensortypes = New System.Windows.Forms.SplitContainer()
        Me.scTypesAndPicture = New System.Windows.Forms.SplitContainer()
        Me.lbSensortypes = New System.Windows.Forms.ListBox()
        Me.pbPicture = New System.Windows.Forms.PictureBox()
        Me.gbSensortypesDetail = New System.Windows.Forms.GroupBox()
        Me.btnMountings = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chbxSensortypesTEDS = New System.Windows.Forms.CheckBox()
        Me.lblSensortypeManufacturer = New System.Windows.Forms.Label()
        Me.lblSensortypeDescription = New System.Windows.Forms.Label()
        Me.txtSensortypesManufacturer = New System.Windows.Forms.TextBox()
        Me.lblSensortypeMounting = New System.Windows.Forms.Label()
        Me.lblSensortypeMetric = New System.Windows.Forms.Label()
        Me.lblSensortypeClass = New System.Windows.Forms.Label()
        Me.lblSensortypeTriaxial = New System.Windows.Forms.Label()
        Me.lblSensortypeName = New System.Windows.Forms.Label()
        Me.lblSensortypeNo = New System.Windows.Forms.Label()
        Me.tcSensortypes = New System.Windows.Forms.TabControl()
        Me.tpReferenceData = New System.Windows.Forms.TabPage()
        Me.gbSensortypesOP = New System.Windows.Forms.GroupBox()
        Me.txtSensortypesOP = New System.Windows.Forms.TextBox()
        Me.txtSensortypesOPTol = New System.Windows.Forms.TextBox()
        Me.lblSensortypesOPZone = New System.Windows.Forms.Label()
        Me.lblSensortypeOP = New System.Windows.Forms.Label()
        Me.lblSensortypeOPTol = New System.Windows.Forms.Label()
        Me.gbSensortypesUpperLimits = New System.Windows.Forms.GroupBox()
        Me.lblSensortypes3dB = New System.Windows.Forms.Label()
        Me.lblSensortypes10P = New System.Windows.Forms.Label()
        Me.lblSensortypes5P = New System.Windows.Forms.Label()
        Me.txtSensortypes3dB = New System.Windows.Forms.TextBox()
        Me.txtSensortypes10P = New System.Windows.Forms.TextBox()
        Me.txtSensortypes5P = New System.Windows.Forms.TextBox()
        Me.gbRefPoint2 = New System.Windows.Forms.GroupBox()
        Me.lblSensortypeRefFreqB = New System.Windows.Forms.Label()
        Me.lblSensortypeRefSensBTol = New System.Windows.Forms.Label()
        Me.lblSensB = New System.Windows.Forms.Label()
        Me.txtSensortypesRefFreqB = New System.Windows.Forms.TextBox()
        Me.txtSensortypesRefSensB = New System.Windows.Forms.TextBox()
        Me.txtSensortypesRefSensTolB = New System.Windows.Forms.TextBox()
        Me.gbRefPoint1 = New System.Windows.Forms.GroupBox()
        Me.lblSensA = New System.Windows.Forms.Label()
        Me.lblSensortypeRefFreqA = New System.Windows.Forms.Label()
        Me.lblSensortypeTefSensATol = New System.Windows.Forms.Label()
        Me.txtSensortypesRefFreqA = New System.Windows.Forms.TextBox()
        Me.txtSensortypesRefSensA = New System.Windows.Forms.TextBox()
        Me.txtSensortypesRefSensTolA = New System.Windows.Forms.TextBox()
        Me.tpReferenceResponse = New System.Windows.Forms.TabPage()
        Me.lblSensortypesChartCM = New System.Windows.Forms.Label()
        Me.lblSensortypesResponse = New System.Windows.Forms.Label()
        Me.cbxSensortypesReferenceResponse = New System.Windows.Forms.ComboBox()
        Me.bsSensortypesFrequencyResponses = New System.Windows.Forms.BindingSource(Me.components)
        Me.msccSensortypes_FrequencyResponse = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cmsCharts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiReferenceFrequencyResponse = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiXAxis = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLogaritmic = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLinear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiYAxis = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiYNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiYdB = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiYProzent = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiScaleChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpperLimitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LowerLimitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFrequencyRange = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHideDataPonits = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiChartScale = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscbxChartsScale = New System.Windows.Forms.ToolStripComboBox()
        Me.tsSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiChartsPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChartsSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChartsBMP = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChartsEMF = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChartsJPEG = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChartsPNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChartsTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblWeight = New System.Windows.Forms.Label()
        Me.txtSensortypesWeight = New System.Windows.Forms.TextBox()
        Me.chbxSensortypes_Triaxial = New System.Windows.Forms.CheckBox()
        Me.MountingIDComboBox = New System.Windows.Forms.ComboBox()
        Me.bsMountings = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbxClassID = New System.Windows.Forms.ComboBox()
        Me.bsClasses = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtSensortypeNo = New System.Windows.Forms.TextBox()
        Me.txtSensortypesName = New System.Windows.Forms.TextBox()
        Me.txtSensortypesDescription = New System.Windows.Forms.TextBox()
        Me.chbxUnit = New System.Windows.Forms.CheckBox()
        Me.scSensors = New System.Windows.Forms.SplitContainer()
        Me.lblSensor_CustomerSelector = New System.Windows.Forms.Label()
        Me.cbxSensors_CustomerSelector = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbxSensors_SerialnumberSelector = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbxSensors_SensortypeSelector = New System.Windows.Forms.ComboBox()
        Me.chbxSensorsFilter = New System.Windows.Forms.CheckBox()
        Me.dgvSensors = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSensorsCBXSensortype = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSensorsCBXCustomer = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bsSensors_Customers = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bsTemplates = New System.Windows.Forms.BindingSource(Me.components)
        Me.cmsSensors = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiSensorsChangeCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscbxSensorsNewCustomer = New System.Windows.Forms.ToolStripComboBox()
        Me.tsmiSensorsChangeSensortype = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscbxSensorsNewSensortype = New System.Windows.Forms.ToolStripComboBox()
        Me.tsmiSensorsDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.bsSensors = New System.Windows.Forms.BindingSource(Me.components)
        Me.tcSensors = New System.Windows.Forms.TabControl()
        Me.tpSensorsDetails = New System.Windows.Forms.TabPage()
        Me.gbSensorsLastCalibrationData = New System.Windows.Forms.GroupBox()
        Me.btnReportPrint = New System.Windows.Forms.Button()
        Me.btnOpenReport = New System.Windows.Forms.Button()
        Me.lblSensorsLastOPDate = New System.Windows.Forms.Label()
        Me.btnSensorsTemplateMeasurement = New System.Windows.Forms.Button()
        Me.lblSensorsLastREF2Date = New System.Windows.Forms.Label()
        Me.lblSensorsLastREF1Date = New System.Windows.Forms.Label()
        Me.txtSensorsRefSensB = New System.Windows.Forms.TextBox()
        Me.lblSensorsRefSensB = New System.Windows.Forms.Label()
        Me.txtSensorsRefSensA = New System.Windows.Forms.TextBox()
        Me.lblSensorsRefSensA = New System.Windows.Forms.Label()
        Me.txtSensorsLastOP = New System.Windows.Forms.TextBox()
        Me.lblSensorsLastOP = New System.Windows.Forms.Label()
        Me.gbSensorsDetails = New System.Windows.Forms.GroupBox()
        Me.lblSensorsTemplate = New System.Windows.Forms.Label()
        Me.lblSensorsCustomer = New System.Windows.Forms.Label()
        Me.lblSensorsComment = New System.Windows.Forms.Label()
        Me.lblSensorsSerialnumber = New System.Windows.Forms.Label()
        Me.lblSensorsSensortype = New System.Windows.Forms.Label()
        Me.txtSensorsAxis = New System.Windows.Forms.TextBox()
        Me.lblSensorsAxis = New System.Windows.Forms.Label()
        Me.txtSensorsSensortype = New System.Windows.Forms.TextBox()
        Me.lblSensorsNo = New System.Windows.Forms.Label()
        Me.txtSensorsSerialnumber = New System.Windows.Forms.TextBox()
        Me.cbxSensors_Templates = New System.Windows.Forms.ComboBox()
        Me.cbxSensors_Customer = New System.Windows.Forms.ComboBox()
        Me.CommentTextBox = New System.Windows.Forms.TextBox()
        Me.txtSensorsNo = New System.Windows.Forms.TextBox()
        Me.tpSensorsTrendChart = New System.Windows.Forms.TabPage()
        Me.lblSensorsChartCM1 = New System.Windows.Forms.Label()
        Me.msccSensorsTrend = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tpSensorsFrequencyResponse = New System.Windows.Forms.TabPage()
        Me.lblSensorsResponse = New System.Windows.Forms.Label()
        Me.lblSensorsChartCM2 = New System.Windows.Forms.Label()
        Me.msccSensorsResponse = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cbxSensorsFrequencyResponses = New System.Windows.Forms.ComboBox()
        Me.bsSensors_FrequencyResponses = New System.Windows.Forms.BindingSource(Me.components)
        Me.tpSensorsAllMeasurements = New System.Windows.Forms.TabPage()
        Me.lblSensorsValuesBetween = New System.Windows.Forms.Label()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.lblSensorsMeasuringType = New System.Windows.Forms.Label()
        Me.cbxSensorsMeasuringType = New System.Windows.Forms.ComboBox()
        Me.dgvSensorsMeasurements = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSensorMeasurements_txtFrequency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Deviation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSensorsMeasurements_cbxResponse = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bsDevices = New System.Windows.Forms.BindingSource(Me.components)
        Me.DeviceSerialNo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bsUsers = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsSensors_Measurements = New System.Windows.Forms.BindingSource(Me.components)
        Me.scDevices = New System.Windows.Forms.SplitContainer()
        Me.lbDevices = New System.Windows.Forms.ListBox()
        Me.gbDevices_Other = New System.Windows.Forms.GroupBox()
        Me.gbDevicesFixedFrequencies = New System.Windows.Forms.GroupBox()
        Me.btnSendFixedFreq = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDevicesF9 = New System.Windows.Forms.TextBox()
        Me.txtDevicesF8 = New System.Windows.Forms.TextBox()
        Me.txtDevicesF7 = New System.Windows.Forms.TextBox()
        Me.txtDevicesF6 = New System.Windows.Forms.TextBox()
        Me.txtDevicesF5 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDevicesF4 = New System.Windows.Forms.TextBox()
        Me.txtDevicesF3 = New System.Windows.Forms.TextBox()
        Me.txtDevicesF2 = New System.Windows.Forms.TextBox()
        Me.txtDevicesF1 = New System.Windows.Forms.TextBox()
        Me.txtDevicesF0 = New System.Windows.Forms.TextBox()
        Me.gbDevicesSweep = New System.Windows.Forms.GroupBox()
        Me.lblTemplatesPoints = New System.Windows.Forms.Label()
        Me.rbDevicesSweepLinear = New System.Windows.Forms.RadioButton()
        Me.rbDevicesSweepGeometric = New System.Windows.Forms.RadioButton()
        Me.lblTemplatesIncrease = New System.Windows.Forms.Label()
        Me.lblTemplatesFlipF = New System.Windows.Forms.Label()
        Me.lblTemplatesStopF = New System.Windows.Forms.Label()
        Me.lblTemplatesStartF = New System.Windows.Forms.Label()
        Me.cbxDevicesSweepPoints = New System.Windows.Forms.ComboBox()
        Me.txtDevicesSweepStartFrequency = New System.Windows.Forms.TextBox()
        Me.txtDevicesSweepStopFrequency = New System.Windows.Forms.TextBox()
        Me.txtDevicesSweepFlipFrequency = New System.Windows.Forms.TextBox()
        Me.lblDevicesSweepCM = New System.Windows.Forms.Label()
        Me.msccDevicesSweep = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.gbDevicesDetails = New System.Windows.Forms.GroupBox()
        Me.btnShakerCalibration = New System.Windows.Forms.Button()
        Me.btnUnlockDevice = New System.Windows.Forms.Button()
        Me.lblDevicesComment = New System.Windows.Forms.Label()
        Me.lblDevicesLicence = New System.Windows.Forms.Label()
        Me.lblDevicesComPort = New System.Windows.Forms.Label()
        Me.lblDevicesVersion = New System.Windows.Forms.Label()
        Me.lblDevicesCalDate = New System.Windows.Forms.Label()
        Me.lblSerialNumber = New System.Windows.Forms.Label()
        Me.txtDevicesComPort = New System.Windows.Forms.TextBox()
        Me.txtDevicesComment = New System.Windows.Forms.TextBox()
        Me.txtDevicesVersion = New System.Windows.Forms.TextBox()
        Me.lblDevicesType = New System.Windows.Forms.Label()
        Me.lblDevicesNo = New System.Windows.Forms.Label()
        Me.txtDevicesLicence = New System.Windows.Forms.TextBox()
        Me.txtDevicesNo = New System.Windows.Forms.TextBox()
        Me.txtDevicesType = New System.Windows.Forms.TextBox()
        Me.txtDevicesSerNo = New System.Windows.Forms.TextBox()
        Me.txtDevicesCalDate = New System.Windows.Forms.TextBox()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pDeviceControl = New System.Windows.Forms.Panel()
        Me.DevicesPanel = New System.Windows.Forms.Panel()
        Me.lblDevicesSetFreq = New System.Windows.Forms.Label()
        Me.cbxDevices_N = New System.Windows.Forms.ComboBox()
        Me.lblDevicesN = New System.Windows.Forms.Label()
        Me.pbDevicesMeasurement = New System.Windows.Forms.PictureBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cbxDevicesShakerAutostart = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblDevicesDispAutostart = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cbxDevicesUnit = New System.Windows.Forms.ComboBox()
        Me.lblDevicesDispUnit = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cbxDevicesAccuracy = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblDevicesDispAccuracy = New System.Windows.Forms.Label()
        Me.lblDevicesMeasurement = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbxDevicesGain = New System.Windows.Forms.ComboBox()
        Me.lblDevicesDispGain = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxDevicesQuantity = New System.Windows.Forms.ComboBox()
        Me.lblDevicesDispQuantity = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbxDevicesInput = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDevicesDispInput = New System.Windows.Forms.Label()
        Me.btnStartSweep = New System.Windows.Forms.Button()
        Me.btnAquisision = New System.Windows.Forms.Button()
        Me.tbDevicesFrequency = New System.Windows.Forms.TrackBar()
        Me.tvMain = New System.Windows.Forms.TreeView()
        Me.tcMain = New System.Windows.Forms.TabControl()
        Me.tpDevices = New System.Windows.Forms.TabPage()
        Me.bnDevices = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnDeleteDevice = New System.Windows.Forms.ToolStripButton()
        Me.SpeichernToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.tpCustomers = New System.Windows.Forms.TabPage()
        Me.bnCustomers = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.bnCustomersAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.bnCustomersCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.bnCustomersDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.bnCustomersNavigation = New System.Windows.Forms.ToolStripLabel()
        Me.bnCustomersMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.bnCustomersMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.bnCustomersSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.bnCustomersPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.bnCustomersSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.bnCustomersMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.bnCustomersMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.bnCustomersSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.bnCustomerOperation = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnCustomersSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCustomersDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnCustomersAddNewSensor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnCustomersSearchDB = New System.Windows.Forms.ToolStripButton()
        Me.tpSensortypes = New System.Windows.Forms.TabPage()
        Me.bnSensortypes = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.bnSensortypesAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSensortypesCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.bnSensortypesDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSensortypesNavigation = New System.Windows.Forms.ToolStripLabel()
        Me.bnSensortypesMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSensortypesMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSensortypesSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.bnSensortypesPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.bnSensortypesSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.bnSensortypesMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSensortypesMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSensortypesSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.bnSensortypesOperation = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnSaveSensortype = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnDeleteSensortype = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnSensortypesAddNewSensor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnSensortypesSearchDatabase = New System.Windows.Forms.ToolStripButton()
        Me.tpSensors = New System.Windows.Forms.TabPage()
        Me.bnSensors = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.bnSensorsCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.bnSensorsDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSensorsNavigation = New System.Windows.Forms.ToolStripLabel()
        Me.bnSensorsMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSensorsMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSensorsSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.bnSensorsPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.bnSensorsSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.bnSensorsMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSensorsMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSensorsSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.bnSensorsOperation = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnSensorsSpeichern = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSensorsDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnSensorsAddNewSensor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnSensorsSearchDatabase = New System.Windows.Forms.ToolStripButton()
        Me.bsSensortypes_Sensors = New System.Windows.Forms.BindingSource(Me.components)
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCalibration = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DemoRecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCreateDemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDeleteDemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGeneral = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMountings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTemplates = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiReportSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZusatzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSupportRequest = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ofdMain = New System.Windows.Forms.OpenFileDialog()
        Me.epMain = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ssMain = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblUser = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblDeviceNum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblPower = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblShaker = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblActionStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.fbdMain = New System.Windows.Forms.FolderBrowserDialog()
        Me.tWatchUSB = New System.Windows.Forms.Timer(Me.components)
        Me.ilOnOff = New System.Windows.Forms.ImageList(Me.components)
        Me.tGetData = New System.Windows.Forms.Timer(Me.components)
        Me.taCustomers = New Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.CustomersTableAdapter()
        Me.TableAdapterManager = New Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.TableAdapterManager()
        Me.taAxis = New Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.AxisTableAdapter()
        Me.taClasses = New Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.ClassesTableAdapter()
        Me.taFrequencyResponses = New Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.FrequencyResponsesTableAdapter()
        Me.taMeasurements = New Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.MeasurementsTableAdapter()
        Me.taMountings = New Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.MountingsTableAdapter()
        Me.taSensors = New Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.SensorsTableAdapter()
        Me.taSensortypes = New Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.SensortypesTableAdapter()
        Me.taTemplates = New Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.TemplatesTableAdapter()
        Me.taUsers = New Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.UsersTableAdapter()
        Me.taDevices = New Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.DevicesTableAdapter()
        CType(Me.scCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scCustomers.Panel1.SuspendLayout()
        Me.scCustomers.Panel2.SuspendLayout()
        Me.scCustomers.SuspendLayout()
        CType(Me.bsCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VC1xxCDBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCustomerDetails.SuspendLayout()
        Me.gbCustomersSensors.SuspendLayout()
        CType(Me.dgvCustomers_Sensors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsSensortypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsCustomers_Sensors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scSensortypes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scSensortypes.Panel1.SuspendLayout()
        Me.scSensortypes.Panel2.SuspendLayout()
        Me.scSensortypes.SuspendLayout()
        CType(Me.scTypesAndPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scTypesAndPicture.Panel1.SuspendLayout()
        Me.scTypesAndPicture.Panel2.SuspendLayout()
        Me.scTypesAndPicture.SuspendLayout()
        CType(Me.pbPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSensortypesDetail.SuspendLayout()
        Me.tcSensortypes.SuspendLayout()
        Me.tpReferenceData.SuspendLayout()
        Me.gbSensortypesOP.SuspendLayout()
        Me.gbSensortypesUpperLimits.SuspendLayout()
        Me.gbRefPoint2.SuspendLayout()
        Me.gbRefPoint1.SuspendLayout()
        Me.tpReferenceResponse.SuspendLayout()
        CType(Me.bsSensortypesFrequencyResponses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.msccSensortypes_FrequencyResponse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsCharts.SuspendLayout()
        CType(Me.bsMountings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsClasses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scSensors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scSensors.Panel1.SuspendLayout()
        Me.scSensors.Panel2.SuspendLayout()
        Me.scSensors.SuspendLayout()
        CType(Me.dgvSensors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsSensors_Customers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsSensors.SuspendLayout()
        CType(Me.bsSensors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcSensors.SuspendLayout()
        Me.tpSensorsDetails.SuspendLayout()
        Me.gbSensorsLastCalibrationData.SuspendLayout()
        Me.gbSensorsDetails.SuspendLayout()
        Me.tpSensorsTrendChart.SuspendLayout()
        CType(Me.msccSensorsTrend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpSensorsFrequencyResponse.SuspendLayout()
        CType(Me.msccSensorsResponse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsSensors_FrequencyResponses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpSensorsAllMeasurements.SuspendLayout()
        CType(Me.dgvSensorsMeasurements, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsSensors_Measurements, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scDevices.Panel1.SuspendLayout()
        Me.scDevices.Panel2.SuspendLayout()
        Me.scDevices.SuspendLayout()
        Me.gbDevices_Other.SuspendLayout()
        Me.gbDevicesFixedFrequencies.SuspendLayout()
        Me.gbDevicesSweep.SuspendLayout()
        CType(Me.msccDevicesSweep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDevicesDetails.SuspendLayout()
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pDeviceControl.SuspendLayout()
        Me.DevicesPanel.SuspendLayout()
        CType(Me.pbDevicesMeasurement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.tbDevicesFrequency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcMain.SuspendLayout()
        Me.tpDevices.SuspendLayout()
        CType(Me.bnDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bnDevices.SuspendLayout()
        Me.tpCustomers.SuspendLayout()
        CType(Me.bnCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bnCustomers.SuspendLayout()
        Me.tpSensortypes.SuspendLayout()
        CType(Me.bnSensortypes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bnSensortypes.SuspendLayout()
        Me.tpSensors.SuspendLayout()
        CType(Me.bnSensors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bnSensors.SuspendLayout()
        CType(Me.bsSensortypes_Sensors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.msMain.SuspendLayout()
        CType(Me.epMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'scCustomers
        '
        resources.ApplyResources(Me.scCustomers, "scCustomers")
        Me.scCustomers.Name = "scCustomers"
        '
        'scCustomers.Panel1
        '
        resources.ApplyResources(Me.scCustomers.Panel1, "scCustomers.Panel1")
        Me.scCustomers.Panel1.Controls.Add(Me.lbCustomers)
        '
        'scCustomers.Panel2
        '
        Me.scCustomers.Panel2.Controls.Add(Me.gbCustomerDetails)
        '
        'lbCustomers
        '
        Me.lbCustomers.DataSource = Me.bsCustomers
        Me.lbCustomers.DisplayMember = "Name"
        resources.ApplyResources(Me.lbCustomers, "lbCustomers")
        Me.lbCustomers.FormattingEnabled = True
        Me.lbCustomers.Name = "lbCustomers"
        Me.lbCustomers.ValueMember = "No"
        '
        'bsCustomers
        '
        Me.bsCustomers.DataMember = "Customers"
        Me.bsCustomers.DataSource = Me.VC1xxCDBDataSet
        '
        'VC1xxCDBDataSet
        '
        Me.VC1xxCDBDataSet.DataSetName = "VC1xxCDBDataSet"
        Me.VC1xxCDBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'gbCustomerDetails
        '
        Me.gbCustomerDetails.Controls.Add(Me.Label3)
        Me.gbCustomerDetails.Controls.Add(Me.lblCustomersZip)
        Me.gbCustomerDetails.Controls.Add(Me.lblCustomersTel)
        Me.gbCustomerDetails.Controls.Add(Me.lblCustomersStreet)
        Me.gbCustomerDetails.Controls.Add(Me.lblCustomersContact)
        Me.gbCustomerDetails.Controls.Add(Me.lblCustomersID)
        Me.gbCustomerDetails.Controls.Add(Me.lblCustomersName)
        Me.gbCustomerDetails.Controls.Add(Me.lblCustomersNo)
        Me.gbCustomerDetails.Controls.Add(Me.gbCustomersSensors)
        Me.gbCustomerDetails.Controls.Add(Me.txtCustomersNo)
        Me.gbCustomerDetails.Controls.Add(Me.txtCustomersName)
        Me.gbCustomerDetails.Controls.Add(Me.txtCustomersCustID)
        Me.gbCustomerDetails.Controls.Add(Me.txtCustomersContact)
        Me.gbCustomerDetails.Controls.Add(Me.txtCustomersStreet)
        Me.gbCustomerDetails.Controls.Add(Me.txtCustomersZip)
        Me.gbCustomerDetails.Controls.Add(Me.txtCustomersTown)
        Me.gbCustomerDetails.Controls.Add(Me.txtCustomersCountry)
        Me.gbCustomerDetails.Controls.Add(Me.txtCustomersTel)
        Me.gbCustomerDetails.Controls.Add(Me.txtCustomersFax)
        Me.gbCustomerDetails.Controls.Add(Me.txtCustomersEmail)
        Me.gbCustomerDetails.Controls.Add(Me.txtCustomersComment)
        resources.ApplyResources(Me.gbCustomerDetails, "gbCustomerDetails")
        Me.gbCustomerDetails.Name = "gbCustomerDetails"
        Me.gbCustomerDetails.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblCustomersZip
        '
        resources.ApplyResources(Me.lblCustomersZip, "lblCustomersZip")
        Me.lblCustomersZip.Name = "lblCustomersZip"
        '
        'lblCustomersTel
        '
        resources.ApplyResources(Me.lblCustomersTel, "lblCustomersTel")
        Me.lblCustomersTel.Name = "lblCustomersTel"
        '
        'lblCustomersStreet
        '
        resources.ApplyResources(Me.lblCustomersStreet, "lblCustomersStreet")
        Me.lblCustomersStreet.Name = "lblCustomersStreet"
        '
        'lblCustomersContact
        '
        resources.ApplyResources(Me.lblCustomersContact, "lblCustomersContact")
        Me.lblCustomersContact.Name = "lblCustomersContact"
        '
        'lblCustomersID
        '
        resources.ApplyResources(Me.lblCustomersID, "lblCustomersID")
        Me.lblCustomersID.Name = "lblCustomersID"
        '
        'lblCustomersName
        '
        resources.ApplyResources(Me.lblCustomersName, "lblCustomersName")
        Me.lblCustomersName.Name = "lblCustomersName"
        '
        'lblCustomersNo
        '
        resources.ApplyResources(Me.lblCustomersNo, "lblCustomersNo")
        Me.lblCustomersNo.Name = "lblCustomersNo"
        '
        'gbCustomersSensors
        '
        resources.ApplyResources(Me.gbCustomersSensors, "gbCustomersSensors")
        Me.gbCustomersSensors.Controls.Add(Me.dgvCustomers_Sensors)
        Me.gbCustomersSensors.Name = "gbCustomersSensors"
        Me.gbCustomersSensors.TabStop = False
        '
        'dgvCustomers_Sensors
        '
        Me.dgvCustomers_Sensors.AllowUserToAddRows = False
        Me.dgvCustomers_Sensors.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.dgvCustomers_Sensors.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCustomers_Sensors.AutoGenerateColumns = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCustomers_Sensors.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCustomers_Sensors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCustomers_Sensors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn13})
        Me.dgvCustomers_Sensors.DataSource = Me.bsCustomers_Sensors
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCustomers_Sensors.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.dgvCustomers_Sensors, "dgvCustomers_Sensors")
        Me.dgvCustomers_Sensors.MultiSelect = False
        Me.dgvCustomers_Sensors.Name = "dgvCustomers_Sensors"
        Me.dgvCustomers_Sensors.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "No"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "SensortypeID"
        Me.DataGridViewTextBoxColumn8.DataSource = Me.bsSensortypes
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle4.NullValue = "?"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn8.DisplayMember = "Name"
        Me.DataGridViewTextBoxColumn8.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.[Nothing]
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewTextBoxColumn8.ValueMember = "No"
        '
        'bsSensortypes
        '
        Me.bsSensortypes.DataMember = "Sensortypes"
        Me.bsSensortypes.DataSource = Me.VC1xxCDBDataSet
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Serialnumber"
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle5.NullValue = "-"
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Comment"
        DataGridViewCellStyle6.NullValue = "-"
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "AxisID"
        Me.DataGridViewTextBoxColumn13.DataSource = Me.bsAxis
        Me.DataGridViewTextBoxColumn13.DisplayMember = "Axis"
        Me.DataGridViewTextBoxColumn13.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.[Nothing]
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewTextBoxColumn13.ValueMember = "No"
        '
        'bsAxis
        '
        Me.bsAxis.DataMember = "Axis"
        Me.bsAxis.DataSource = Me.VC1xxCDBDataSet
        '
        'bsCustomers_Sensors
        '
        Me.bsCustomers_Sensors.DataSource = Me.bsCustomers
        Me.bsCustomers_Sensors.DataMember = "Customers_Sensors"
        '
        'txtCustomersNo
        '
        Me.txtCustomersNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCustomersNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsCustomers, "No", True))
        resources.ApplyResources(Me.txtCustomersNo, "txtCustomersNo")
        Me.txtCustomersNo.Name = "txtCustomersNo"
        Me.txtCustomersNo.ReadOnly = True
        Me.txtCustomersNo.TabStop = False
        '
        'txtCustomersName
        '
        Me.txtCustomersName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsCustomers, "Name", True))
        Me.epMain.SetIconPadding(Me.txtCustomersName, CType(resources.GetObject("txtCustomersName.IconPadding"), Integer))
        resources.ApplyResources(Me.txtCustomersName, "txtCustomersName")
        Me.txtCustomersName.Name = "txtCustomersName"
        '
        'txtCustomersCustID
        '
        Me.txtCustomersCustID.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsCustomers, "CustID", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.txtCustomersCustID, "txtCustomersCustID")
        Me.txtCustomersCustID.Name = "txtCustomersCustID"
        '
        'txtCustomersContact
        '
        Me.txtCustomersContact.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsCustomers, "Contact", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.txtCustomersContact, "txtCustomersContact")
        Me.txtCustomersContact.Name = "txtCustomersContact"
        '
        'txtCustomersStreet
        '
        Me.txtCustomersStreet.AcceptsReturn = True
        Me.txtCustomersStreet.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsCustomers, "Address", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.txtCustomersStreet, "txtCustomersStreet")
        Me.txtCustomersStreet.Name = "txtCustomersStreet"
        '
        'txtCustomersZip
        '
        Me.txtCustomersZip.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsCustomers, "Zip", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.txtCustomersZip, "txtCustomersZip")
        Me.txtCustomersZip.Name = "txtCustomersZip"
        '
        'txtCustomersTown
        '
        Me.txtCustomersTown.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsCustomers, "Town", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.txtCustomersTown, "txtCustomersTown")
        Me.txtCustomersTown.Name = "txtCustomersTown"
        '
        'txtCustomersCountry
        '
        Me.txtCustomersCountry.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsCustomers, "Country", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.txtCustomersCountry, "txtCustomersCountry")
        Me.txtCustomersCountry.Name = "txtCustomersCountry"
        '
        'txtCustomersTel
        '
        Me.txtCustomersTel.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsCustomers, "Telephone", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.txtCustomersTel, "txtCustomersTel")
        Me.txtCustomersTel.Name = "txtCustomersTel"
        '
        'txtCustomersFax
        '
        Me.txtCustomersFax.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsCustomers, "Fax", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.txtCustomersFax, "txtCustomersFax")
        Me.txtCustomersFax.Name = "txtCustomersFax"
        '
        'txtCustomersEmail
        '
        Me.txtCustomersEmail.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsCustomers, "Email", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.txtCustomersEmail, "txtCustomersEmail")
        Me.txtCustomersEmail.Name = "txtCustomersEmail"
        '
        'txtCustomersComment
        '
        Me.txtCustomersComment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsCustomers, "Comment", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.txtCustomersComment, "txtCustomersComment")
        Me.txtCustomersComment.Name = "txtCustomersComment"
        '
        'scSensortypes
        '
        resources.ApplyResources(Me.scSensortypes, "scSensortypes")
        Me.scSensortypes.Name = "scSensortypes"
        '
        'scSensortypes.Panel1
        '
        resources.ApplyResources(Me.scSensortypes.Panel1, "scSensortypes.Panel1")
        Me.scSensortypes.Panel1.Controls.Add(Me.scTypesAndPicture)
        '
        'scSensortypes.Panel2
        '
        Me.scSensortypes.Panel2.Controls.Add(Me.gbSensortypesDetail)
        '
        'scTypesAndPicture
        '
        resources.ApplyResources(Me.scTypesAndPicture, "scTypesAndPicture")
        Me.scTypesAndPicture.Name = "scTypesAndPicture"
        '
        'scTypesAndPicture.Panel1
        '
        Me.scTypesAndPicture.Panel1.Controls.Add(Me.lbSensortypes)
        '
        'scTypesAndPicture.Panel2
        '
        Me.scTypesAndPicture.Panel2.Controls.Add(Me.pbPicture)
        '
        'lbSensortypes
        '
        Me.lbSensortypes.DataSource = Me.bsSensortypes
        Me.lbSensortypes.DisplayMember = "Name"
        resources.ApplyResources(Me.lbSensortypes, "lbSensortypes")
        Me.lbSensortypes.FormattingEnabled = True
        Me.lbSensortypes.Name = "lbSensortypes"
        Me.lbSensortypes.ValueMember = "No"
        '
        'pbPicture
        '
        Me.pbPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbPicture.DataBindings.Add(New System.Windows.Forms.Binding("Image", Me.bsSensortypes, "Picture", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, New System.Drawing.Bitmap(1, 1)))
        resources.ApplyResources(Me.pbPicture, "pbPicture")
        Me.pbPicture.Name = "pbPicture"
        Me.pbPicture.TabStop = False
        '
        'gbSensortypesDetail
        '
        Me.gbSensortypesDetail.Controls.Add(Me.btnMountings)
        Me.gbSensortypesDetail.Controls.Add(Me.Label1)
        Me.gbSensortypesDetail.Controls.Add(Me.chbxSensortypesTEDS)
        Me.gbSensortypesDetail.Controls.Add(Me.lblSensortypeManufacturer)
        Me.gbSensortypesDetail.Controls.Add(Me.lblSensortypeDescription)
        Me.gbSensortypesDetail.Controls.Add(Me.txtSensortypesManufacturer)
        Me.gbSensortypesDetail.Controls.Add(Me.lblSensortypeMounting)
        Me.gbSensortypesDetail.Controls.Add(Me.lblSensortypeMetric)
        Me.gbSensortypesDetail.Controls.Add(Me.lblSensortypeClass)
        Me.gbSensortypesDetail.Controls.Add(Me.lblSensortypeTriaxial)
        Me.gbSensortypesDetail.Controls.Add(Me.lblSensortypeName)
        Me.gbSensortypesDetail.Controls.Add(Me.lblSensortypeNo)
        Me.gbSensortypesDetail.Controls.Add(Me.tcSensortypes)
        Me.gbSensortypesDetail.Controls.Add(Me.lblWeight)
        Me.gbSensortypesDetail.Controls.Add(Me.txtSensortypesWeight)
        Me.gbSensortypesDetail.Controls.Add(Me.chbxSensortypes_Triaxial)
        Me.gbSensortypesDetail.Controls.Add(Me.MountingIDComboBox)
        Me.gbSensortypesDetail.Controls.Add(Me.cbxClassID)
        Me.gbSensortypesDetail.Controls.Add(Me.txtSensortypeNo)
        Me.gbSensortypesDetail.Controls.Add(Me.txtSensortypesName)
        Me.gbSensortypesDetail.Controls.Add(Me.txtSensortypesDescription)
        Me.gbSensortypesDetail.Controls.Add(Me.chbxUnit)
        resources.ApplyResources(Me.gbSensortypesDetail, "gbSensortypesDetail")
        Me.gbSensortypesDetail.Name = "gbSensortypesDetail"
        Me.gbSensortypesDetail.TabStop = False
        '
        'btnMountings
        '
        resources.ApplyResources(Me.btnMountings, "btnMountings")
        Me.btnMountings.Name = "btnMountings"
        Me.ttMain.SetToolTip(Me.btnMountings, resources.GetString("btnMountings.ToolTip"))
        Me.btnMountings.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'chbxSensortypesTEDS
        '
        resources.ApplyResources(Me.chbxSensortypesTEDS, "chbxSensortypesTEDS")
        Me.chbxSensortypesTEDS.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bsSensortypes, "TEDS", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, False))
        Me.chbxSensortypesTEDS.Name = "chbxSensortypesTEDS"
        Me.chbxSensortypesTEDS.UseVisualStyleBackColor = True
        '
        'lblSensortypeManufacturer
        '
        resources.ApplyResources(Me.lblSensortypeManufacturer, "lblSensortypeManufacturer")
        Me.lblSensortypeManufacturer.Name = "lblSensortypeManufacturer"
        '
        'lblSensortypeDescription
        '
        resources.ApplyResources(Me.lblSensortypeDescription, "lblSensortypeDescription")
        Me.lblSensortypeDescription.Name = "lblSensortypeDescription"
        '
        'txtSensortypesManufacturer
        '
        Me.txtSensortypesManufacturer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSensortypesManufacturer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSensortypesManufacturer.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "Manufacturer", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.txtSensortypesManufacturer, "txtSensortypesManufacturer")
        Me.txtSensortypesManufacturer.Name = "txtSensortypesManufacturer"
        '
        'lblSensortypeMounting
        '
        resources.ApplyResources(Me.lblSensortypeMounting, "lblSensortypeMounting")
        Me.lblSensortypeMounting.Name = "lblSensortypeMounting"
        '
        'lblSensortypeMetric
        '
        resources.ApplyResources(Me.lblSensortypeMetric, "lblSensortypeMetric")
        Me.lblSensortypeMetric.Name = "lblSensortypeMetric"
        '
        'lblSensortypeClass
        '
        resources.ApplyResources(Me.lblSensortypeClass, "lblSensortypeClass")
        Me.lblSensortypeClass.Name = "lblSensortypeClass"
        '
        'lblSensortypeTriaxial
        '
        resources.ApplyResources(Me.lblSensortypeTriaxial, "lblSensortypeTriaxial")
        Me.lblSensortypeTriaxial.Name = "lblSensortypeTriaxial"
        '
        'lblSensortypeName
        '
        resources.ApplyResources(Me.lblSensortypeName, "lblSensortypeName")
        Me.lblSensortypeName.Name = "lblSensortypeName"
        '
        'lblSensortypeNo
        '
        resources.ApplyResources(Me.lblSensortypeNo, "lblSensortypeNo")
        Me.lblSensortypeNo.Name = "lblSensortypeNo"
        '
        'tcSensortypes
        '
        resources.ApplyResources(Me.tcSensortypes, "tcSensortypes")
        Me.tcSensortypes.Controls.Add(Me.tpReferenceData)
        Me.tcSensortypes.Controls.Add(Me.tpReferenceResponse)
        Me.tcSensortypes.Name = "tcSensortypes"
        Me.tcSensortypes.SelectedIndex = 0
        '
        'tpReferenceData
        '
        resources.ApplyResources(Me.tpReferenceData, "tpReferenceData")
        Me.tpReferenceData.Controls.Add(Me.gbSensortypesOP)
        Me.tpReferenceData.Controls.Add(Me.gbSensortypesUpperLimits)
        Me.tpReferenceData.Controls.Add(Me.gbRefPoint2)
        Me.tpReferenceData.Controls.Add(Me.gbRefPoint1)
        Me.tpReferenceData.Name = "tpReferenceData"
        Me.tpReferenceData.UseVisualStyleBackColor = True
        '
        'gbSensortypesOP
        '
        Me.gbSensortypesOP.Controls.Add(Me.txtSensortypesOP)
        Me.gbSensortypesOP.Controls.Add(Me.txtSensortypesOPTol)
        Me.gbSensortypesOP.Controls.Add(Me.lblSensortypesOPZone)
        Me.gbSensortypesOP.Controls.Add(Me.lblSensortypeOP)
        Me.gbSensortypesOP.Controls.Add(Me.lblSensortypeOPTol)
        resources.ApplyResources(Me.gbSensortypesOP, "gbSensortypesOP")
        Me.gbSensortypesOP.Name = "gbSensortypesOP"
        Me.gbSensortypesOP.TabStop = False
        '
        'txtSensortypesOP
        '
        Me.txtSensortypesOP.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "OperationPoint", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "N2"))
        Me.epMain.SetIconPadding(Me.txtSensortypesOP, CType(resources.GetObject("txtSensortypesOP.IconPadding"), Integer))
        resources.ApplyResources(Me.txtSensortypesOP, "txtSensortypesOP")
        Me.txtSensortypesOP.Name = "txtSensortypesOP"
        '
        'txtSensortypesOPTol
        '
        Me.txtSensortypesOPTol.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "OPTolerance", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "N0"))
        Me.epMain.SetIconPadding(Me.txtSensortypesOPTol, CType(resources.GetObject("txtSensortypesOPTol.IconPadding"), Integer))
        resources.ApplyResources(Me.txtSensortypesOPTol, "txtSensortypesOPTol")
        Me.txtSensortypesOPTol.Name = "txtSensortypesOPTol"
        '
        'lblSensortypesOPZone
        '
        resources.ApplyResources(Me.lblSensortypesOPZone, "lblSensortypesOPZone")
        Me.lblSensortypesOPZone.Name = "lblSensortypesOPZone"
        '
        'lblSensortypeOP
        '
        resources.ApplyResources(Me.lblSensortypeOP, "lblSensortypeOP")
        Me.lblSensortypeOP.Name = "lblSensortypeOP"
        '
        'lblSensortypeOPTol
        '
        resources.ApplyResources(Me.lblSensortypeOPTol, "lblSensortypeOPTol")
        Me.lblSensortypeOPTol.Name = "lblSensortypeOPTol"
        '
        'gbSensortypesUpperLimits
        '
        Me.gbSensortypesUpperLimits.Controls.Add(Me.lblSensortypes3dB)
        Me.gbSensortypesUpperLimits.Controls.Add(Me.lblSensortypes10P)
        Me.gbSensortypesUpperLimits.Controls.Add(Me.lblSensortypes5P)
        Me.gbSensortypesUpperLimits.Controls.Add(Me.txtSensortypes3dB)
        Me.gbSensortypesUpperLimits.Controls.Add(Me.txtSensortypes10P)
        Me.gbSensortypesUpperLimits.Controls.Add(Me.txtSensortypes5P)
        resources.ApplyResources(Me.gbSensortypesUpperLimits, "gbSensortypesUpperLimits")
        Me.gbSensortypesUpperLimits.Name = "gbSensortypesUpperLimits"
        Me.gbSensortypesUpperLimits.TabStop = False
        '
        'lblSensortypes3dB
        '
        resources.ApplyResources(Me.lblSensortypes3dB, "lblSensortypes3dB")
        Me.lblSensortypes3dB.Name = "lblSensortypes3dB"
        '
        'lblSensortypes10P
        '
        resources.ApplyResources(Me.lblSensortypes10P, "lblSensortypes10P")
        Me.lblSensortypes10P.Name = "lblSensortypes10P"
        '
        'lblSensortypes5P
        '
        resources.ApplyResources(Me.lblSensortypes5P, "lblSensortypes5P")
        Me.lblSensortypes5P.Name = "lblSensortypes5P"
        '
        'txtSensortypes3dB
        '
        Me.txtSensortypes3dB.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "ThreeDBBorder", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        Me.epMain.SetIconPadding(Me.txtSensortypes3dB, CType(resources.GetObject("txtSensortypes3dB.IconPadding"), Integer))
        resources.ApplyResources(Me.txtSensortypes3dB, "txtSensortypes3dB")
        Me.txtSensortypes3dB.Name = "txtSensortypes3dB"
        '
        'txtSensortypes10P
        '
        Me.txtSensortypes10P.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "TenPBorder", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        Me.epMain.SetIconPadding(Me.txtSensortypes10P, CType(resources.GetObject("txtSensortypes10P.IconPadding"), Integer))
        resources.ApplyResources(Me.txtSensortypes10P, "txtSensortypes10P")
        Me.txtSensortypes10P.Name = "txtSensortypes10P"
        '
        'txtSensortypes5P
        '
        Me.txtSensortypes5P.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "FivePBorder", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        Me.epMain.SetIconPadding(Me.txtSensortypes5P, CType(resources.GetObject("txtSensortypes5P.IconPadding"), Integer))
        resources.ApplyResources(Me.txtSensortypes5P, "txtSensortypes5P")
        Me.txtSensortypes5P.Name = "txtSensortypes5P"
        '
        'gbRefPoint2
        '
        Me.gbRefPoint2.Controls.Add(Me.lblSensortypeRefFreqB)
        Me.gbRefPoint2.Controls.Add(Me.lblSensortypeRefSensBTol)
        Me.gbRefPoint2.Controls.Add(Me.lblSensB)
        Me.gbRefPoint2.Controls.Add(Me.txtSensortypesRefFreqB)
        Me.gbRefPoint2.Controls.Add(Me.txtSensortypesRefSensB)
        Me.gbRefPoint2.Controls.Add(Me.txtSensortypesRefSensTolB)
        resources.ApplyResources(Me.gbRefPoint2, "gbRefPoint2")
        Me.gbRefPoint2.Name = "gbRefPoint2"
        Me.gbRefPoint2.TabStop = False
        '
        'lblSensortypeRefFreqB
        '
        resources.ApplyResources(Me.lblSensortypeRefFreqB, "lblSensortypeRefFreqB")
        Me.lblSensortypeRefFreqB.Name = "lblSensortypeRefFreqB"
        '
        'lblSensortypeRefSensBTol
        '
        resources.ApplyResources(Me.lblSensortypeRefSensBTol, "lblSensortypeRefSensBTol")
        Me.lblSensortypeRefSensBTol.Name = "lblSensortypeRefSensBTol"
        '
        'lblSensB
        '
        resources.ApplyResources(Me.lblSensB, "lblSensB")
        Me.lblSensB.Name = "lblSensB"
        '
        'txtSensortypesRefFreqB
        '
        Me.txtSensortypesRefFreqB.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "ReferenceFrequencyB", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        Me.epMain.SetIconPadding(Me.txtSensortypesRefFreqB, CType(resources.GetObject("txtSensortypesRefFreqB.IconPadding"), Integer))
        resources.ApplyResources(Me.txtSensortypesRefFreqB, "txtSensortypesRefFreqB")
        Me.txtSensortypesRefFreqB.Name = "txtSensortypesRefFreqB"
        '
        'txtSensortypesRefSensB
        '
        Me.txtSensortypesRefSensB.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "ReferenceSensitivityB", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        Me.epMain.SetIconPadding(Me.txtSensortypesRefSensB, CType(resources.GetObject("txtSensortypesRefSensB.IconPadding"), Integer))
        resources.ApplyResources(Me.txtSensortypesRefSensB, "txtSensortypesRefSensB")
        Me.txtSensortypesRefSensB.Name = "txtSensortypesRefSensB"
        '
        'txtSensortypesRefSensTolB
        '
        Me.txtSensortypesRefSensTolB.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "RSBTolerance", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "N0"))
        Me.epMain.SetIconPadding(Me.txtSensortypesRefSensTolB, CType(resources.GetObject("txtSensortypesRefSensTolB.IconPadding"), Integer))
        resources.ApplyResources(Me.txtSensortypesRefSensTolB, "txtSensortypesRefSensTolB")
        Me.txtSensortypesRefSensTolB.Name = "txtSensortypesRefSensTolB"
        '
        'gbRefPoint1
        '
        Me.gbRefPoint1.Controls.Add(Me.lblSensA)
        Me.gbRefPoint1.Controls.Add(Me.lblSensortypeRefFreqA)
        Me.gbRefPoint1.Controls.Add(Me.lblSensortypeTefSensATol)
        Me.gbRefPoint1.Controls.Add(Me.txtSensortypesRefFreqA)
        Me.gbRefPoint1.Controls.Add(Me.txtSensortypesRefSensA)
        Me.gbRefPoint1.Controls.Add(Me.txtSensortypesRefSensTolA)
        resources.ApplyResources(Me.gbRefPoint1, "gbRefPoint1")
        Me.gbRefPoint1.Name = "gbRefPoint1"
        Me.gbRefPoint1.TabStop = False
        '
        'lblSensA
        '
        resources.ApplyResources(Me.lblSensA, "lblSensA")
        Me.lblSensA.Name = "lblSensA"
        '
        'lblSensortypeRefFreqA
        '
        resources.ApplyResources(Me.lblSensortypeRefFreqA, "lblSensortypeRefFreqA")
        Me.lblSensortypeRefFreqA.Name = "lblSensortypeRefFreqA"
        '
        'lblSensortypeTefSensATol
        '
        resources.ApplyResources(Me.lblSensortypeTefSensATol, "lblSensortypeTefSensATol")
        Me.lblSensortypeTefSensATol.Name = "lblSensortypeTefSensATol"
        '
        'txtSensortypesRefFreqA
        '
        Me.txtSensortypesRefFreqA.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "ReferenceFrequencyA", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        Me.epMain.SetIconPadding(Me.txtSensortypesRefFreqA, CType(resources.GetObject("txtSensortypesRefFreqA.IconPadding"), Integer))
        resources.ApplyResources(Me.txtSensortypesRefFreqA, "txtSensortypesRefFreqA")
        Me.txtSensortypesRefFreqA.Name = "txtSensortypesRefFreqA"
        '
        'txtSensortypesRefSensA
        '
        Me.txtSensortypesRefSensA.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "ReferenceSensitivityA", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        Me.epMain.SetIconPadding(Me.txtSensortypesRefSensA, CType(resources.GetObject("txtSensortypesRefSensA.IconPadding"), Integer))
        resources.ApplyResources(Me.txtSensortypesRefSensA, "txtSensortypesRefSensA")
        Me.txtSensortypesRefSensA.Name = "txtSensortypesRefSensA"
        '
        'txtSensortypesRefSensTolA
        '
        Me.txtSensortypesRefSensTolA.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "RSATolerance", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "N0"))
        Me.epMain.SetIconPadding(Me.txtSensortypesRefSensTolA, CType(resources.GetObject("txtSensortypesRefSensTolA.IconPadding"), Integer))
        resources.ApplyResources(Me.txtSensortypesRefSensTolA, "txtSensortypesRefSensTolA")
        Me.txtSensortypesRefSensTolA.Name = "txtSensortypesRefSensTolA"
        '
        'tpReferenceResponse
        '
        Me.tpReferenceResponse.Controls.Add(Me.lblSensortypesChartCM)
        Me.tpReferenceResponse.Controls.Add(Me.lblSensortypesResponse)
        Me.tpReferenceResponse.Controls.Add(Me.cbxSensortypesReferenceResponse)
        Me.tpReferenceResponse.Controls.Add(Me.msccSensortypes_FrequencyResponse)
        resources.ApplyResources(Me.tpReferenceResponse, "tpReferenceResponse")
        Me.tpReferenceResponse.Name = "tpReferenceResponse"
        Me.tpReferenceResponse.UseVisualStyleBackColor = True
        '
        'lblSensortypesChartCM
        '
        resources.ApplyResources(Me.lblSensortypesChartCM, "lblSensortypesChartCM")
        Me.lblSensortypesChartCM.Name = "lblSensortypesChartCM"
        '
        'lblSensortypesResponse
        '
        resources.ApplyResources(Me.lblSensortypesResponse, "lblSensortypesResponse")
        Me.lblSensortypesResponse.Name = "lblSensortypesResponse"
        '
        'cbxSensortypesReferenceResponse
        '
        Me.cbxSensortypesReferenceResponse.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bsSensortypes, "RefernceFRID", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "d"))
        Me.cbxSensortypesReferenceResponse.DataSource = Me.bsSensortypesFrequencyResponses
        Me.cbxSensortypesReferenceResponse.DisplayMember = "Comment"
        Me.cbxSensortypesReferenceResponse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSensortypesReferenceResponse.FormattingEnabled = True
        resources.ApplyResources(Me.cbxSensortypesReferenceResponse, "cbxSensortypesReferenceResponse")
        Me.cbxSensortypesReferenceResponse.Name = "cbxSensortypesReferenceResponse"
        Me.cbxSensortypesReferenceResponse.ValueMember = "No"
        '
        'bsSensortypesFrequencyResponses
        '
        Me.bsSensortypesFrequencyResponses.DataMember = "FrequencyResponses"
        Me.bsSensortypesFrequencyResponses.DataSource = Me.VC1xxCDBDataSet
        '
        'msccSensortypes_FrequencyResponse
        '
        resources.ApplyResources(Me.msccSensortypes_FrequencyResponse, "msccSensortypes_FrequencyResponse")
        ChartArea1.AxisX.Crossing = Double.MinValue
        ChartArea1.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.MajorGrid.Interval = 1.0R
        ChartArea1.AxisX.MajorGrid.IntervalOffset = 0.0R
        ChartArea1.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorTickMark.Interval = 1.0R
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkRed
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.Interval = 1.0R
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.MinorTickMark.Interval = 10.0R
        ChartArea1.AxisX.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Horizontal
        ChartArea1.AxisX.Title = "Frequenz [Hz]"
        ChartArea1.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.Title = "Test [mA]"
        ChartArea1.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.CursorX.Interval = 0.0001R
        ChartArea1.CursorX.IsUserEnabled = True
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorY.Interval = 0.0001R
        ChartArea1.CursorY.IsUserEnabled = True
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.Name = "ChartArea1"
        Me.msccSensortypes_FrequencyResponse.ChartAreas.Add(ChartArea1)
        Me.msccSensortypes_FrequencyResponse.ContextMenuStrip = Me.cmsCharts
        Me.msccSensortypes_FrequencyResponse.Name = "msccSensortypes_FrequencyResponse"
        Me.msccSensortypes_FrequencyResponse.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Range
        Series1.Color = System.Drawing.Color.LightGreen
        Series1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.Name = "Toleranzschlauch"
        Series1.ShadowColor = System.Drawing.Color.Transparent
        Series1.YValuesPerPoint = 4
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.FromArgb(0, 0, 192)
        Series2.MarkerBorderColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Series2.MarkerColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Series2.MarkerSize = 6
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Triangle
        Series2.Name = "Frequenzgang"
        Me.msccSensortypes_FrequencyResponse.Series.Add(Series1)
        Me.msccSensortypes_FrequencyResponse.Series.Add(Series2)
        Title1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Title1.Visible = False
        Me.msccSensortypes_FrequencyResponse.Titles.Add(Title1)
        '
        'cmsCharts
        '
        Me.cmsCharts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiReferenceFrequencyResponse, Me.tsmiXAxis, Me.tsmiYAxis, Me.tsmiScaleChart, Me.tsmiFrequencyRange, Me.tsmiHideDataPonits, Me.tsSep1, Me.tsmiChartScale, Me.tsSep2, Me.tsmiChartsPrint, Me.tsmiChartsSaveAs})
        Me.cmsCharts.Name = "cmsCharts"
        resources.ApplyResources(Me.cmsCharts, "cmsCharts")
        '
        'tsmiReferenceFrequencyResponse
        '
        Me.tsmiReferenceFrequencyResponse.CheckOnClick = True
        Me.tsmiReferenceFrequencyResponse.Name = "tsmiReferenceFrequencyResponse"
        resources.ApplyResources(Me.tsmiReferenceFrequencyResponse, "tsmiReferenceFrequencyResponse")
        '
        'tsmiXAxis
        '
        Me.tsmiXAxis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLogaritmic, Me.tsmiLinear})
        Me.tsmiXAxis.Name = "tsmiXAxis"
        resources.ApplyResources(Me.tsmiXAxis, "tsmiXAxis")
        '
        'tsmiLogaritmic
        '
        Me.tsmiLogaritmic.Checked = True
        Me.tsmiLogaritmic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiLogaritmic.Name = "tsmiLogaritmic"
        resources.ApplyResources(Me.tsmiLogaritmic, "tsmiLogaritmic")
        '
        'tsmiLinear
        '
        Me.tsmiLinear.Name = "tsmiLinear"
        resources.ApplyResources(Me.tsmiLinear, "tsmiLinear")
        '
        'tsmiYAxis
        '
        Me.tsmiYAxis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiYNormal, Me.tsmiYdB, Me.tsmiYProzent})
        Me.tsmiYAxis.Name = "tsmiYAxis"
        resources.ApplyResources(Me.tsmiYAxis, "tsmiYAxis")
        '
        'tsmiYNormal
        '
        Me.tsmiYNormal.Checked = True
        Me.tsmiYNormal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiYNormal.Name = "tsmiYNormal"
        resources.ApplyResources(Me.tsmiYNormal, "tsmiYNormal")
        '
        'tsmiYdB
        '
        Me.tsmiYdB.Name = "tsmiYdB"
        resources.ApplyResources(Me.tsmiYdB, "tsmiYdB")
        '
        'tsmiYProzent
        '
        Me.tsmiYProzent.Name = "tsmiYProzent"
        resources.ApplyResources(Me.tsmiYProzent, "tsmiYProzent")
        '
        'tsmiScaleChart
        '
        Me.tsmiScaleChart.CheckOnClick = True
        Me.tsmiScaleChart.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpperLimitToolStripMenuItem, Me.LowerLimitToolStripMenuItem})
        Me.tsmiScaleChart.Name = "tsmiScaleChart"
        resources.ApplyResources(Me.tsmiScaleChart, "tsmiScaleChart")
        '
        'UpperLimitToolStripMenuItem
        '
        resources.ApplyResources(Me.UpperLimitToolStripMenuItem, "UpperLimitToolStripMenuItem")
        Me.UpperLimitToolStripMenuItem.Name = "UpperLimitToolStripMenuItem"
        '
        'LowerLimitToolStripMenuItem
        '
        resources.ApplyResources(Me.LowerLimitToolStripMenuItem, "LowerLimitToolStripMenuItem")
        Me.LowerLimitToolStripMenuItem.Name = "LowerLimitToolStripMenuItem"
        '
        'tsmiFrequencyRange
        '
        Me.tsmiFrequencyRange.CheckOnClick = True
        Me.tsmiFrequencyRange.Name = "tsmiFrequencyRange"
        resources.ApplyResources(Me.tsmiFrequencyRange, "tsmiFrequencyRange")
        '
        'tsmiHideDataPonits
        '
        Me.tsmiHideDataPonits.Name = "tsmiHideDataPonits"
        resources.ApplyResources(Me.tsmiHideDataPonits, "tsmiHideDataPonits")
        '
        'tsSep1
        '
        Me.tsSep1.Name = "tsSep1"
        resources.ApplyResources(Me.tsSep1, "tsSep1")
        '
        'tsmiChartScale
        '
        Me.tsmiChartScale.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscbxChartsScale})
        Me.tsmiChartScale.Name = "tsmiChartScale"
        resources.ApplyResources(Me.tsmiChartScale, "tsmiChartScale")
        '
        'tscbxChartsScale
        '
        Me.tscbxChartsScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscbxChartsScale.Items.AddRange(New Object() {resources.GetString("tscbxChartsScale.Items"), resources.GetString("tscbxChartsScale.Items1"), resources.GetString("tscbxChartsScale.Items2"), resources.GetString("tscbxChartsScale.Items3"), resources.GetString("tscbxChartsScale.Items4"), resources.GetString("tscbxChartsScale.Items5"), resources.GetString("tscbxChartsScale.Items6"), resources.GetString("tscbxChartsScale.Items7"), resources.GetString("tscbxChartsScale.Items8"), resources.GetString("tscbxChartsScale.Items9"), resources.GetString("tscbxChartsScale.Items10")})
        Me.tscbxChartsScale.Name = "tscbxChartsScale"
        resources.ApplyResources(Me.tscbxChartsScale, "tscbxChartsScale")
        '
        'tsSep2
        '
        Me.tsSep2.Name = "tsSep2"
        resources.ApplyResources(Me.tsSep2, "tsSep2")
        '
        'tsmiChartsPrint
        '
        Me.tsmiChartsPrint.Name = "tsmiChartsPrint"
        resources.ApplyResources(Me.tsmiChartsPrint, "tsmiChartsPrint")
        '
        'tsmiChartsSaveAs
        '
        Me.tsmiChartsSaveAs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiChartsBMP, Me.tsmiChartsEMF, Me.tsmiChartsJPEG, Me.tsmiChartsPNG, Me.tsmiChartsTXT})
        Me.tsmiChartsSaveAs.Name = "tsmiChartsSaveAs"
        resources.ApplyResources(Me.tsmiChartsSaveAs, "tsmiChartsSaveAs")
        '
        'tsmiChartsBMP
        '
        Me.tsmiChartsBMP.Name = "tsmiChartsBMP"
        resources.ApplyResources(Me.tsmiChartsBMP, "tsmiChartsBMP")
        '
        'tsmiChartsEMF
        '
        Me.tsmiChartsEMF.Name = "tsmiChartsEMF"
        resources.ApplyResources(Me.tsmiChartsEMF, "tsmiChartsEMF")
        '
        'tsmiChartsJPEG
        '
        Me.tsmiChartsJPEG.Name = "tsmiChartsJPEG"
        resources.ApplyResources(Me.tsmiChartsJPEG, "tsmiChartsJPEG")
        '
        'tsmiChartsPNG
        '
        Me.tsmiChartsPNG.Name = "tsmiChartsPNG"
        resources.ApplyResources(Me.tsmiChartsPNG, "tsmiChartsPNG")
        '
        'tsmiChartsTXT
        '
        Me.tsmiChartsTXT.Name = "tsmiChartsTXT"
        resources.ApplyResources(Me.tsmiChartsTXT, "tsmiChartsTXT")
        '
        'lblWeight
        '
        resources.ApplyResources(Me.lblWeight, "lblWeight")
        Me.lblWeight.Name = "lblWeight"
        '
        'txtSensortypesWeight
        '
        Me.txtSensortypesWeight.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "Weight", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "N2"))
        resources.ApplyResources(Me.txtSensortypesWeight, "txtSensortypesWeight")
        Me.txtSensortypesWeight.Name = "txtSensortypesWeight"
        Me.ttMain.SetToolTip(Me.txtSensortypesWeight, resources.GetString("txtSensortypesWeight.ToolTip"))
        '
        'chbxSensortypes_Triaxial
        '
        resources.ApplyResources(Me.chbxSensortypes_Triaxial, "chbxSensortypes_Triaxial")
        Me.chbxSensortypes_Triaxial.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bsSensortypes, "Triaxial", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, False))
        Me.chbxSensortypes_Triaxial.Name = "chbxSensortypes_Triaxial"
        Me.chbxSensortypes_Triaxial.UseVisualStyleBackColor = True
        '
        'MountingIDComboBox
        '
        Me.MountingIDComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bsSensortypes, "MountingID", True))
        Me.MountingIDComboBox.DataSource = Me.bsMountings
        Me.MountingIDComboBox.DisplayMember = "Description"
        Me.MountingIDComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MountingIDComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.MountingIDComboBox, "MountingIDComboBox")
        Me.MountingIDComboBox.Name = "MountingIDComboBox"
        Me.MountingIDComboBox.ValueMember = "No"
        '
        'bsMountings
        '
        Me.bsMountings.DataMember = "Mountings"
        Me.bsMountings.DataSource = Me.VC1xxCDBDataSet
        '
        'cbxClassID
        '
        Me.cbxClassID.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bsSensortypes, "ClassID", True))
        Me.cbxClassID.DataSource = Me.bsClasses
        Me.cbxClassID.DisplayMember = "Class"
        Me.cbxClassID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClassID.FormattingEnabled = True
        resources.ApplyResources(Me.cbxClassID, "cbxClassID")
        Me.cbxClassID.Name = "cbxClassID"
        Me.cbxClassID.ValueMember = "No"
        '
        'bsClasses
        '
        Me.bsClasses.DataMember = "Classes"
        Me.bsClasses.DataSource = Me.VC1xxCDBDataSet
        '
        'txtSensortypeNo
        '
        Me.txtSensortypeNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtSensortypeNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "No", True))
        resources.ApplyResources(Me.txtSensortypeNo, "txtSensortypeNo")
        Me.txtSensortypeNo.Name = "txtSensortypeNo"
        Me.txtSensortypeNo.ReadOnly = True
        Me.txtSensortypeNo.TabStop = False
        '
        'txtSensortypesName
        '
        Me.txtSensortypesName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "Name", True))
        Me.epMain.SetIconPadding(Me.txtSensortypesName, CType(resources.GetObject("txtSensortypesName.IconPadding"), Integer))
        resources.ApplyResources(Me.txtSensortypesName, "txtSensortypesName")
        Me.txtSensortypesName.Name = "txtSensortypesName"
        '
        'txtSensortypesDescription
        '
        Me.txtSensortypesDescription.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSensortypesDescription.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSensortypesDescription.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensortypes, "Description", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.txtSensortypesDescription, "txtSensortypesDescription")
        Me.txtSensortypesDescription.Name = "txtSensortypesDescription"
        '
        'chbxUnit
        '
        resources.ApplyResources(Me.chbxUnit, "chbxUnit")
        Me.chbxUnit.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bsSensortypes, "Unit", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, False))
        Me.chbxUnit.Name = "chbxUnit"
        Me.chbxUnit.UseVisualStyleBackColor = True
        '
        'scSensors
        '
        resources.ApplyResources(Me.scSensors, "scSensors")
        Me.scSensors.Name = "scSensors"
        '
        'scSensors.Panel1
        '
        resources.ApplyResources(Me.scSensors.Panel1, "scSensors.Panel1")
        Me.scSensors.Panel1.Controls.Add(Me.lblSensor_CustomerSelector)
        Me.scSensors.Panel1.Controls.Add(Me.cbxSensors_CustomerSelector)
        Me.scSensors.Panel1.Controls.Add(Me.Label13)
        Me.scSensors.Panel1.Controls.Add(Me.cbxSensors_SerialnumberSelector)
        Me.scSensors.Panel1.Controls.Add(Me.Label12)
        Me.scSensors.Panel1.Controls.Add(Me.cbxSensors_SensortypeSelector)
        Me.scSensors.Panel1.Controls.Add(Me.chbxSensorsFilter)
        Me.scSensors.Panel1.Controls.Add(Me.dgvSensors)
        '
        'scSensors.Panel2
        '
        Me.scSensors.Panel2.Controls.Add(Me.tcSensors)
        '
        'lblSensor_CustomerSelector
        '
        resources.ApplyResources(Me.lblSensor_CustomerSelector, "lblSensor_CustomerSelector")
        Me.lblSensor_CustomerSelector.Name = "lblSensor_CustomerSelector"
        '
        'cbxSensors_CustomerSelector
        '
        Me.cbxSensors_CustomerSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbxSensors_CustomerSelector, "cbxSensors_CustomerSelector")
        Me.cbxSensors_CustomerSelector.FormattingEnabled = True
        Me.cbxSensors_CustomerSelector.Name = "cbxSensors_CustomerSelector"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'cbxSensors_SerialnumberSelector
        '
        Me.cbxSensors_SerialnumberSelector.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbxSensors_SerialnumberSelector.DisplayMember = "No"
        Me.cbxSensors_SerialnumberSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbxSensors_SerialnumberSelector, "cbxSensors_SerialnumberSelector")
        Me.cbxSensors_SerialnumberSelector.FormattingEnabled = True
        Me.cbxSensors_SerialnumberSelector.Name = "cbxSensors_SerialnumberSelector"
        Me.cbxSensors_SerialnumberSelector.ValueMember = "No"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'cbxSensors_SensortypeSelector
        '
        Me.cbxSensors_SensortypeSelector.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbxSensors_SensortypeSelector.DisplayMember = "No"
        Me.cbxSensors_SensortypeSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbxSensors_SensortypeSelector, "cbxSensors_SensortypeSelector")
        Me.cbxSensors_SensortypeSelector.FormattingEnabled = True
        Me.cbxSensors_SensortypeSelector.Name = "cbxSensors_SensortypeSelector"
        Me.cbxSensors_SensortypeSelector.ValueMember = "No"
        '
        'chbxSensorsFilter
        '
        resources.ApplyResources(Me.chbxSensorsFilter, "chbxSensorsFilter")
        Me.chbxSensorsFilter.Name = "chbxSensorsFilter"
        Me.chbxSensorsFilter.UseVisualStyleBackColor = True
        '
        'dgvSensors
        '
        Me.dgvSensors.AllowUserToAddRows = False
        Me.dgvSensors.AllowUserToDeleteRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.dgvSensors.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.dgvSensors, "dgvSensors")
        Me.dgvSensors.AutoGenerateColumns = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSensors.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvSensors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSensors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11, Me.dgvSensorsCBXSensortype, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn14, Me.dgvSensorsCBXCustomer, Me.DataGridViewTextBoxColumn16})
        Me.dgvSensors.ContextMenuStrip = Me.cmsSensors
        Me.dgvSensors.DataSource = Me.bsSensors
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSensors.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvSensors.Name = "dgvSensors"
        Me.dgvSensors.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "No"
        Me.DataGridViewTextBoxColumn11.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'dgvSensorsCBXSensortype
        '
        Me.dgvSensorsCBXSensortype.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvSensorsCBXSensortype.DataPropertyName = "SensortypeID"
        Me.dgvSensorsCBXSensortype.DataSource = Me.bsSensortypes
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle10.NullValue = "?"
        Me.dgvSensorsCBXSensortype.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvSensorsCBXSensortype.DisplayMember = "Name"
        Me.dgvSensorsCBXSensortype.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.[Nothing]
        Me.dgvSensorsCBXSensortype.Frozen = True
        resources.ApplyResources(Me.dgvSensorsCBXSensortype, "dgvSensorsCBXSensortype")
        Me.dgvSensorsCBXSensortype.Name = "dgvSensorsCBXSensortype"
        Me.dgvSensorsCBXSensortype.ReadOnly = True
        Me.dgvSensorsCBXSensortype.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSensorsCBXSensortype.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvSensorsCBXSensortype.ValueMember = "No"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "Serialnumber"
        Me.DataGridViewTextBoxColumn18.DividerWidth = 2
        Me.DataGridViewTextBoxColumn18.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "AxisID"
        Me.DataGridViewTextBoxColumn17.DataSource = Me.bsAxis
        Me.DataGridViewTextBoxColumn17.DisplayMember = "Axis"
        Me.DataGridViewTextBoxColumn17.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.[Nothing]
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewTextBoxColumn17.ValueMember = "No"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "Comment"
        DataGridViewCellStyle11.NullValue = "-"
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'dgvSensorsCBXCustomer
        '
        Me.dgvSensorsCBXCustomer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvSensorsCBXCustomer.DataPropertyName = "CustomerID"
        Me.dgvSensorsCBXCustomer.DataSource = Me.bsSensors_Customers
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle12.NullValue = "-"
        Me.dgvSensorsCBXCustomer.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvSensorsCBXCustomer.DisplayMember = "Name"
        Me.dgvSensorsCBXCustomer.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.[Nothing]
        resources.ApplyResources(Me.dgvSensorsCBXCustomer, "dgvSensorsCBXCustomer")
        Me.dgvSensorsCBXCustomer.Name = "dgvSensorsCBXCustomer"
        Me.dgvSensorsCBXCustomer.ReadOnly = True
        Me.dgvSensorsCBXCustomer.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSensorsCBXCustomer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvSensorsCBXCustomer.ValueMember = "No"
        '
        'bsSensors_Customers
        '
        Me.bsSensors_Customers.AllowNew = False
        Me.bsSensors_Customers.DataMember = "Customers"
        Me.bsSensors_Customers.DataSource = Me.VC1xxCDBDataSet
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "TemplateID"
        Me.DataGridViewTextBoxColumn16.DataSource = Me.bsTemplates
        DataGridViewCellStyle13.NullValue = "-"
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn16.DisplayMember = "Description"
        Me.DataGridViewTextBoxColumn16.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.[Nothing]
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewTextBoxColumn16.ValueMember = "No"
        '
        'bsTemplates
        '
        Me.bsTemplates.DataMember = "Templates"
        Me.bsTemplates.DataSource = Me.VC1xxCDBDataSet
        '
        'cmsSensors
        '
        Me.cmsSensors.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSensorsChangeCustomer, Me.tsmiSensorsChangeSensortype, Me.tsmiSensorsDelete})
        Me.cmsSensors.Name = "cmsSensors"
        resources.ApplyResources(Me.cmsSensors, "cmsSensors")
        '
        'tsmiSensorsChangeCustomer
        '
        Me.tsmiSensorsChangeCustomer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscbxSensorsNewCustomer})
        Me.tsmiSensorsChangeCustomer.Name = "tsmiSensorsChangeCustomer"
        resources.ApplyResources(Me.tsmiSensorsChangeCustomer, "tsmiSensorsChangeCustomer")
        '
        'tscbxSensorsNewCustomer
        '
        resources.ApplyResources(Me.tscbxSensorsNewCustomer, "tscbxSensorsNewCustomer")
        Me.tscbxSensorsNewCustomer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscbxSensorsNewCustomer.Name = "tscbxSensorsNewCustomer"
        '
        'tsmiSensorsChangeSensortype
        '
        Me.tsmiSensorsChangeSensortype.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscbxSensorsNewSensortype})
        Me.tsmiSensorsChangeSensortype.Name = "tsmiSensorsChangeSensortype"
        resources.ApplyResources(Me.tsmiSensorsChangeSensortype, "tsmiSensorsChangeSensortype")
        '
        'tscbxSensorsNewSensortype
        '
        Me.tscbxSensorsNewSensortype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscbxSensorsNewSensortype.Name = "tscbxSensorsNewSensortype"
        resources.ApplyResources(Me.tscbxSensorsNewSensortype, "tscbxSensorsNewSensortype")
        '
        'tsmiSensorsDelete
        '
        resources.ApplyResources(Me.tsmiSensorsDelete, "tsmiSensorsDelete")
        Me.tsmiSensorsDelete.Name = "tsmiSensorsDelete"
        '
        'bsSensors
        '
        Me.bsSensors.DataMember = "Sensors"
        Me.bsSensors.DataSource = Me.VC1xxCDBDataSet
        '
        'tcSensors
        '
        Me.tcSensors.Controls.Add(Me.tpSensorsDetails)
        Me.tcSensors.Controls.Add(Me.tpSensorsTrendChart)
        Me.tcSensors.Controls.Add(Me.tpSensorsFrequencyResponse)
        Me.tcSensors.Controls.Add(Me.tpSensorsAllMeasurements)
        resources.ApplyResources(Me.tcSensors, "tcSensors")
        Me.tcSensors.Name = "tcSensors"
        Me.tcSensors.SelectedIndex = 0
        '
        'tpSensorsDetails
        '
        resources.ApplyResources(Me.tpSensorsDetails, "tpSensorsDetails")
        Me.tpSensorsDetails.Controls.Add(Me.gbSensorsLastCalibrationData)
        Me.tpSensorsDetails.Controls.Add(Me.gbSensorsDetails)
        Me.tpSensorsDetails.Name = "tpSensorsDetails"
        Me.tpSensorsDetails.UseVisualStyleBackColor = True
        '
        'gbSensorsLastCalibrationData
        '
        Me.gbSensorsLastCalibrationData.Controls.Add(Me.btnReportPrint)
        Me.gbSensorsLastCalibrationData.Controls.Add(Me.btnOpenReport)
        Me.gbSensorsLastCalibrationData.Controls.Add(Me.lblSensorsLastOPDate)
        Me.gbSensorsLastCalibrationData.Controls.Add(Me.btnSensorsTemplateMeasurement)
        Me.gbSensorsLastCalibrationData.Controls.Add(Me.lblSensorsLastREF2Date)
        Me.gbSensorsLastCalibrationData.Controls.Add(Me.lblSensorsLastREF1Date)
        Me.gbSensorsLastCalibrationData.Controls.Add(Me.txtSensorsRefSensB)
        Me.gbSensorsLastCalibrationData.Controls.Add(Me.lblSensorsRefSensB)
        Me.gbSensorsLastCalibrationData.Controls.Add(Me.txtSensorsRefSensA)
        Me.gbSensorsLastCalibrationData.Controls.Add(Me.lblSensorsRefSensA)
        Me.gbSensorsLastCalibrationData.Controls.Add(Me.txtSensorsLastOP)
        Me.gbSensorsLastCalibrationData.Controls.Add(Me.lblSensorsLastOP)
        resources.ApplyResources(Me.gbSensorsLastCalibrationData, "gbSensorsLastCalibrationData")
        Me.gbSensorsLastCalibrationData.Name = "gbSensorsLastCalibrationData"
        Me.gbSensorsLastCalibrationData.TabStop = False
        '
        'btnReportPrint
        '
        resources.ApplyResources(Me.btnReportPrint, "btnReportPrint")
        Me.btnReportPrint.Name = "btnReportPrint"
        Me.btnReportPrint.UseVisualStyleBackColor = True
        '
        'btnOpenReport
        '
        resources.ApplyResources(Me.btnOpenReport, "btnOpenReport")
        Me.btnOpenReport.Name = "btnOpenReport"
        Me.btnOpenReport.UseVisualStyleBackColor = True
        '
        'lblSensorsLastOPDate
        '
        resources.ApplyResources(Me.lblSensorsLastOPDate, "lblSensorsLastOPDate")
        Me.lblSensorsLastOPDate.Name = "lblSensorsLastOPDate"
        '
        'btnSensorsTemplateMeasurement
        '
        resources.ApplyResources(Me.btnSensorsTemplateMeasurement, "btnSensorsTemplateMeasurement")
        Me.btnSensorsTemplateMeasurement.Name = "btnSensorsTemplateMeasurement"
        Me.ttMain.SetToolTip(Me.btnSensorsTemplateMeasurement, resources.GetString("btnSensorsTemplateMeasurement.ToolTip"))
        Me.btnSensorsTemplateMeasurement.UseVisualStyleBackColor = True
        '
        'lblSensorsLastREF2Date
        '
        resources.ApplyResources(Me.lblSensorsLastREF2Date, "lblSensorsLastREF2Date")
        Me.lblSensorsLastREF2Date.Name = "lblSensorsLastREF2Date"
        '
        'lblSensorsLastREF1Date
        '
        resources.ApplyResources(Me.lblSensorsLastREF1Date, "lblSensorsLastREF1Date")
        Me.lblSensorsLastREF1Date.Name = "lblSensorsLastREF1Date"
        '
        'txtSensorsRefSensB
        '
        Me.txtSensorsRefSensB.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.txtSensorsRefSensB, "txtSensorsRefSensB")
        Me.txtSensorsRefSensB.Name = "txtSensorsRefSensB"
        Me.txtSensorsRefSensB.ReadOnly = True
        Me.txtSensorsRefSensB.TabStop = False
        '
        'lblSensorsRefSensB
        '
        resources.ApplyResources(Me.lblSensorsRefSensB, "lblSensorsRefSensB")
        Me.lblSensorsRefSensB.Name = "lblSensorsRefSensB"
        '
        'txtSensorsRefSensA
        '
        Me.txtSensorsRefSensA.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.txtSensorsRefSensA, "txtSensorsRefSensA")
        Me.txtSensorsRefSensA.Name = "txtSensorsRefSensA"
        Me.txtSensorsRefSensA.ReadOnly = True
        Me.txtSensorsRefSensA.TabStop = False
        '
        'lblSensorsRefSensA
        '
        resources.ApplyResources(Me.lblSensorsRefSensA, "lblSensorsRefSensA")
        Me.lblSensorsRefSensA.Name = "lblSensorsRefSensA"
        '
        'txtSensorsLastOP
        '
        Me.txtSensorsLastOP.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.txtSensorsLastOP, "txtSensorsLastOP")
        Me.txtSensorsLastOP.Name = "txtSensorsLastOP"
        Me.txtSensorsLastOP.ReadOnly = True
        Me.txtSensorsLastOP.TabStop = False
        '
        'lblSensorsLastOP
        '
        resources.ApplyResources(Me.lblSensorsLastOP, "lblSensorsLastOP")
        Me.lblSensorsLastOP.Name = "lblSensorsLastOP"
        '
        'gbSensorsDetails
        '
        Me.gbSensorsDetails.Controls.Add(Me.lblSensorsTemplate)
        Me.gbSensorsDetails.Controls.Add(Me.lblSensorsCustomer)
        Me.gbSensorsDetails.Controls.Add(Me.lblSensorsComment)
        Me.gbSensorsDetails.Controls.Add(Me.lblSensorsSerialnumber)
        Me.gbSensorsDetails.Controls.Add(Me.lblSensorsSensortype)
        Me.gbSensorsDetails.Controls.Add(Me.txtSensorsAxis)
        Me.gbSensorsDetails.Controls.Add(Me.lblSensorsAxis)
        Me.gbSensorsDetails.Controls.Add(Me.txtSensorsSensortype)
        Me.gbSensorsDetails.Controls.Add(Me.lblSensorsNo)
        Me.gbSensorsDetails.Controls.Add(Me.txtSensorsSerialnumber)
        Me.gbSensorsDetails.Controls.Add(Me.cbxSensors_Templates)
        Me.gbSensorsDetails.Controls.Add(Me.cbxSensors_Customer)
        Me.gbSensorsDetails.Controls.Add(Me.CommentTextBox)
        Me.gbSensorsDetails.Controls.Add(Me.txtSensorsNo)
        resources.ApplyResources(Me.gbSensorsDetails, "gbSensorsDetails")
        Me.gbSensorsDetails.Name = "gbSensorsDetails"
        Me.gbSensorsDetails.TabStop = False
        '
        'lblSensorsTemplate
        '
        resources.ApplyResources(Me.lblSensorsTemplate, "lblSensorsTemplate")
        Me.lblSensorsTemplate.Name = "lblSensorsTemplate"
        '
        'lblSensorsCustomer
        '
        resources.ApplyResources(Me.lblSensorsCustomer, "lblSensorsCustomer")
        Me.lblSensorsCustomer.Name = "lblSensorsCustomer"
        '
        'lblSensorsComment
        '
        resources.ApplyResources(Me.lblSensorsComment, "lblSensorsComment")
        Me.lblSensorsComment.Name = "lblSensorsComment"
        '
        'lblSensorsSerialnumber
        '
        resources.ApplyResources(Me.lblSensorsSerialnumber, "lblSensorsSerialnumber")
        Me.lblSensorsSerialnumber.Name = "lblSensorsSerialnumber"
        '
        'lblSensorsSensortype
        '
        resources.ApplyResources(Me.lblSensorsSensortype, "lblSensorsSensortype")
        Me.lblSensorsSensortype.Name = "lblSensorsSensortype"
        '
        'txtSensorsAxis
        '
        Me.txtSensorsAxis.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.txtSensorsAxis, "txtSensorsAxis")
        Me.txtSensorsAxis.Name = "txtSensorsAxis"
        Me.txtSensorsAxis.ReadOnly = True
        Me.txtSensorsAxis.TabStop = False
        '
        'lblSensorsAxis
        '
        resources.ApplyResources(Me.lblSensorsAxis, "lblSensorsAxis")
        Me.lblSensorsAxis.Name = "lblSensorsAxis"
        '
        'txtSensorsSensortype
        '
        Me.txtSensorsSensortype.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.txtSensorsSensortype, "txtSensorsSensortype")
        Me.txtSensorsSensortype.Name = "txtSensorsSensortype"
        Me.txtSensorsSensortype.ReadOnly = True
        Me.txtSensorsSensortype.TabStop = False
        '
        'lblSensorsNo
        '
        resources.ApplyResources(Me.lblSensorsNo, "lblSensorsNo")
        Me.lblSensorsNo.Name = "lblSensorsNo"
        '
        'txtSensorsSerialnumber
        '
        Me.txtSensorsSerialnumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtSensorsSerialnumber.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensors, "Serialnumber", True))
        resources.ApplyResources(Me.txtSensorsSerialnumber, "txtSensorsSerialnumber")
        Me.txtSensorsSerialnumber.Name = "txtSensorsSerialnumber"
        Me.txtSensorsSerialnumber.ReadOnly = True
        Me.txtSensorsSerialnumber.TabStop = False
        '
        'cbxSensors_Templates
        '
        Me.cbxSensors_Templates.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bsSensors, "TemplateID", True))
        Me.cbxSensors_Templates.DataSource = Me.bsTemplates
        Me.cbxSensors_Templates.DisplayMember = "Description"
        Me.cbxSensors_Templates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSensors_Templates.FormattingEnabled = True
        resources.ApplyResources(Me.cbxSensors_Templates, "cbxSensors_Templates")
        Me.cbxSensors_Templates.Name = "cbxSensors_Templates"
        Me.cbxSensors_Templates.ValueMember = "No"
        '
        'cbxSensors_Customer
        '
        Me.cbxSensors_Customer.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bsSensors, "CustomerID", True))
        Me.cbxSensors_Customer.DataSource = Me.bsSensors_Customers
        Me.cbxSensors_Customer.DisplayMember = "Name"
        Me.cbxSensors_Customer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSensors_Customer.FormattingEnabled = True
        resources.ApplyResources(Me.cbxSensors_Customer, "cbxSensors_Customer")
        Me.cbxSensors_Customer.Name = "cbxSensors_Customer"
        Me.cbxSensors_Customer.ValueMember = "No"
        '
        'CommentTextBox
        '
        Me.CommentTextBox.AcceptsReturn = True
        Me.CommentTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensors, "Comment", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-"))
        resources.ApplyResources(Me.CommentTextBox, "CommentTextBox")
        Me.CommentTextBox.Name = "CommentTextBox"
        '
        'txtSensorsNo
        '
        Me.txtSensorsNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtSensorsNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsSensors, "No", True))
        resources.ApplyResources(Me.txtSensorsNo, "txtSensorsNo")
        Me.txtSensorsNo.Name = "txtSensorsNo"
        Me.txtSensorsNo.ReadOnly = True
        Me.txtSensorsNo.TabStop = False
        '
        'tpSensorsTrendChart
        '
        Me.tpSensorsTrendChart.Controls.Add(Me.lblSensorsChartCM1)
        Me.tpSensorsTrendChart.Controls.Add(Me.msccSensorsTrend)
        resources.ApplyResources(Me.tpSensorsTrendChart, "tpSensorsTrendChart")
        Me.tpSensorsTrendChart.Name = "tpSensorsTrendChart"
        Me.tpSensorsTrendChart.UseVisualStyleBackColor = True
        '
        'lblSensorsChartCM1
        '
        resources.ApplyResources(Me.lblSensorsChartCM1, "lblSensorsChartCM1")
        Me.lblSensorsChartCM1.Name = "lblSensorsChartCM1"
        '
        'msccSensorsTrend
        '
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.MajorGrid.Interval = 0.0R
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.MinorGrid.Enabled = True
        ChartArea2.AxisY.MinorGrid.Interval = Double.NaN
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea2.CursorX.Interval = 0.0001R
        ChartArea2.CursorY.Interval = 0.0001R
        ChartArea2.Name = "ChartArea1"
        Me.msccSensorsTrend.ChartAreas.Add(ChartArea2)
        Me.msccSensorsTrend.ContextMenuStrip = Me.cmsCharts
        resources.ApplyResources(Me.msccSensorsTrend, "msccSensorsTrend")
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.BackColor = System.Drawing.Color.Transparent
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend1.IsDockedInsideChartArea = False
        Legend1.IsTextAutoFit = False
        Legend1.MaximumAutoSize = 75.0!
        Legend1.Name = "Legend1"
        Me.msccSensorsTrend.Legends.Add(Legend1)
        Me.msccSensorsTrend.Name = "msccSensorsTrend"
        Me.msccSensorsTrend.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Color = System.Drawing.Color.Red
        Series3.Legend = "Legend1"
        Series3.MarkerBorderColor = System.Drawing.Color.Black
        Series3.MarkerColor = System.Drawing.Color.Red
        Series3.MarkerSize = 6
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series3.Name = "Serie0"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Color = System.Drawing.Color.Blue
        Series4.Legend = "Legend1"
        Series4.MarkerBorderColor = System.Drawing.Color.Black
        Series4.MarkerColor = System.Drawing.Color.Blue
        Series4.MarkerSize = 6
        Series4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Star4
        Series4.Name = "Serie1"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Color = System.Drawing.Color.Green
        Series5.Legend = "Legend1"
        Series5.MarkerBorderColor = System.Drawing.Color.Black
        Series5.MarkerColor = System.Drawing.Color.Green
        Series5.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series5.Name = "Serie2"
        Me.msccSensorsTrend.Series.Add(Series3)
        Me.msccSensorsTrend.Series.Add(Series4)
        Me.msccSensorsTrend.Series.Add(Series5)
        Title2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Title1"
        Me.msccSensorsTrend.Titles.Add(Title2)
        '
        'tpSensorsFrequencyResponse
        '
        Me.tpSensorsFrequencyResponse.Controls.Add(Me.lblSensorsResponse)
        Me.tpSensorsFrequencyResponse.Controls.Add(Me.lblSensorsChartCM2)
        Me.tpSensorsFrequencyResponse.Controls.Add(Me.msccSensorsResponse)
        Me.tpSensorsFrequencyResponse.Controls.Add(Me.cbxSensorsFrequencyResponses)
        resources.ApplyResources(Me.tpSensorsFrequencyResponse, "tpSensorsFrequencyResponse")
        Me.tpSensorsFrequencyResponse.Name = "tpSensorsFrequencyResponse"
        Me.tpSensorsFrequencyResponse.UseVisualStyleBackColor = True
        '
        'lblSensorsResponse
        '
        resources.ApplyResources(Me.lblSensorsResponse, "lblSensorsResponse")
        Me.lblSensorsResponse.Name = "lblSensorsResponse"
        '
        'lblSensorsChartCM2
        '
        resources.ApplyResources(Me.lblSensorsChartCM2, "lblSensorsChartCM2")
        Me.lblSensorsChartCM2.Name = "lblSensorsChartCM2"
        '
        'msccSensorsResponse
        '
        resources.ApplyResources(Me.msccSensorsResponse, "msccSensorsResponse")
        ChartArea3.AxisX.Crossing = Double.MinValue
        ChartArea3.AxisX.IsLabelAutoFit = False
        ChartArea3.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisX.MajorGrid.Interval = 1.0R
        ChartArea3.AxisX.MajorTickMark.Interval = 1.0R
        ChartArea3.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkRed
        ChartArea3.AxisX.MinorGrid.Enabled = True
        ChartArea3.AxisX.MinorGrid.Interval = 1.0R
        ChartArea3.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea3.AxisX.Title = "Frequenz [Hz]"
        ChartArea3.AxisY.Crossing = Double.MinValue
        ChartArea3.AxisY.IsLabelAutoFit = False
        ChartArea3.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.CursorX.Interval = 0.0001R
        ChartArea3.CursorX.IsUserEnabled = True
        ChartArea3.CursorX.IsUserSelectionEnabled = True
        ChartArea3.CursorY.Interval = 0.0001R
        ChartArea3.CursorY.IsUserEnabled = True
        ChartArea3.CursorY.IsUserSelectionEnabled = True
        ChartArea3.Name = "ChartArea1"
        Me.msccSensorsResponse.ChartAreas.Add(ChartArea3)
        Me.msccSensorsResponse.ContextMenuStrip = Me.cmsCharts
        Legend2.Alignment = System.Drawing.StringAlignment.Center
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend2.IsTextAutoFit = False
        Legend2.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Row
        Legend2.Name = "Legend1"
        Me.msccSensorsResponse.Legends.Add(Legend2)
        Me.msccSensorsResponse.Name = "msccSensorsResponse"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Range
        Series6.Color = System.Drawing.Color.LightGreen
        Series6.Legend = "Legend1"
        Series6.LegendText = "Toleranzbereich"
        Series6.Name = "Toleranzschlauch"
        Series6.YValuesPerPoint = 2
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.Color = System.Drawing.Color.Red
        Series7.Legend = "Legend1"
        Series7.LegendText = "Referenzfrequenzgang"
        Series7.MarkerBorderColor = System.Drawing.Color.Black
        Series7.MarkerColor = System.Drawing.Color.Black
        Series7.MarkerSize = 3
        Series7.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series7.Name = "Referenzfrequenzgang"
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.Color = System.Drawing.Color.Blue
        Series8.Legend = "Legend1"
        Series8.LegendText = "Frequenzgang"
        Series8.MarkerBorderColor = System.Drawing.Color.Black
        Series8.MarkerColor = System.Drawing.Color.Black
        Series8.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Star4
        Series8.Name = "Frequenzgang"
        Me.msccSensorsResponse.Series.Add(Series6)
        Me.msccSensorsResponse.Series.Add(Series7)
        Me.msccSensorsResponse.Series.Add(Series8)
        Me.msccSensorsResponse.SuppressExceptions = True
        Title3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title3.Name = "Title1"
        Title3.Visible = False
        Me.msccSensorsResponse.Titles.Add(Title3)
        '
        'cbxSensorsFrequencyResponses
        '
        Me.cbxSensorsFrequencyResponses.DataSource = Me.bsSensors_FrequencyResponses
        Me.cbxSensorsFrequencyResponses.DisplayMember = "Comment"
        Me.cbxSensorsFrequencyResponses.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSensorsFrequencyResponses.FormattingEnabled = True
        resources.ApplyResources(Me.cbxSensorsFrequencyResponses, "cbxSensorsFrequencyResponses")
        Me.cbxSensorsFrequencyResponses.Name = "cbxSensorsFrequencyResponses"
        Me.cbxSensorsFrequencyResponses.ValueMember = "No"
        '
        'bsSensors_FrequencyResponses
        '
        Me.bsSensors_FrequencyResponses.DataSource = Me.bsSensors
        Me.bsSensors_FrequencyResponses.DataMember = "Sensors_FrequencyResponses"
        '
        'tpSensorsAllMeasurements
        '
        resources.ApplyResources(Me.tpSensorsAllMeasurements, "tpSensorsAllMeasurements")
        Me.tpSensorsAllMeasurements.Controls.Add(Me.lblSensorsValuesBetween)
        Me.tpSensorsAllMeasurements.Controls.Add(Me.dtpEnd)
        Me.tpSensorsAllMeasurements.Controls.Add(Me.dtpStart)
        Me.tpSensorsAllMeasurements.Controls.Add(Me.lblSensorsMeasuringType)
        Me.tpSensorsAllMeasurements.Controls.Add(Me.cbxSensorsMeasuringType)
        Me.tpSensorsAllMeasurements.Controls.Add(Me.dgvSensorsMeasurements)
        Me.tpSensorsAllMeasurements.Name = "tpSensorsAllMeasurements"
        Me.tpSensorsAllMeasurements.UseVisualStyleBackColor = True
        '
        'lblSensorsValuesBetween
        '
        resources.ApplyResources(Me.lblSensorsValuesBetween, "lblSensorsValuesBetween")
        Me.lblSensorsValuesBetween.Name = "lblSensorsValuesBetween"
        '
        'dtpEnd
        '
        Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpEnd, "dtpEnd")
        Me.dtpEnd.Name = "dtpEnd"
        '
        'dtpStart
        '
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpStart, "dtpStart")
        Me.dtpStart.Name = "dtpStart"
        '
        'lblSensorsMeasuringType
        '
        resources.ApplyResources(Me.lblSensorsMeasuringType, "lblSensorsMeasuringType")
        Me.lblSensorsMeasuringType.Name = "lblSensorsMeasuringType"
        '
        'cbxSensorsMeasuringType
        '
        Me.cbxSensorsMeasuringType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSensorsMeasuringType.FormattingEnabled = True
        Me.cbxSensorsMeasuringType.Items.AddRange(New Object() {resources.GetString("cbxSensorsMeasuringType.Items"), resources.GetString("cbxSensorsMeasuringType.Items1"), resources.GetString("cbxSensorsMeasuringType.Items2"), resources.GetString("cbxSensorsMeasuringType.Items3"), resources.GetString("cbxSensorsMeasuringType.Items4")})
        resources.ApplyResources(Me.cbxSensorsMeasuringType, "cbxSensorsMeasuringType")
        Me.cbxSensorsMeasuringType.Name = "cbxSensorsMeasuringType"
        '
        'dgvSensorsMeasurements
        '
        Me.dgvSensorsMeasurements.AllowUserToAddRows = False
        Me.dgvSensorsMeasurements.AllowUserToDeleteRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.dgvSensorsMeasurements.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.dgvSensorsMeasurements, "dgvSensorsMeasurements")
        Me.dgvSensorsMeasurements.AutoGenerateColumns = False
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSensorsMeasurements.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvSensorsMeasurements.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSensorsMeasurements.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn19, Me.Time, Me.dgvSensorMeasurements_txtFrequency, Me.DataGridViewTextBoxColumn24, Me.Deviation, Me.DataGridViewTextBoxColumn25, Me.Comment, Me.DataGridViewTextBoxColumn26, Me.dgvSensorsMeasurements_cbxResponse, Me.DataGridViewTextBoxColumn27, Me.DeviceSerialNo, Me.DataGridViewTextBoxColumn28})
        Me.dgvSensorsMeasurements.DataSource = Me.bsSensors_Measurements
        Me.dgvSensorsMeasurements.Name = "dgvSensorsMeasurements"
        Me.dgvSensorsMeasurements.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "No"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn12.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "Date"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Format = "d"
        DataGridViewCellStyle17.NullValue = "-"
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn19.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn19, "DataGridViewTextBoxColumn19")
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'Time
        '
        Me.Time.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Time.DataPropertyName = "Date"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Format = "t"
        DataGridViewCellStyle18.NullValue = "-"
        Me.Time.DefaultCellStyle = DataGridViewCellStyle18
        Me.Time.Frozen = True
        resources.ApplyResources(Me.Time, "Time")
        Me.Time.Name = "Time"
        Me.Time.ReadOnly = True
        '
        'dgvSensorMeasurements_txtFrequency
        '
        Me.dgvSensorMeasurements_txtFrequency.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvSensorMeasurements_txtFrequency.DataPropertyName = "Frequency"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.Format = "# Hz"
        DataGridViewCellStyle19.NullValue = "-"
        Me.dgvSensorMeasurements_txtFrequency.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgvSensorMeasurements_txtFrequency.Frozen = True
        resources.ApplyResources(Me.dgvSensorMeasurements_txtFrequency, "dgvSensorMeasurements_txtFrequency")
        Me.dgvSensorMeasurements_txtFrequency.Name = "dgvSensorMeasurements_txtFrequency"
        Me.dgvSensorMeasurements_txtFrequency.ReadOnly = True
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "Measurement"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.Format = "0.0####"
        DataGridViewCellStyle20.NullValue = "-"
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn24.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn24, "DataGridViewTextBoxColumn24")
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'Deviation
        '
        Me.Deviation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Deviation.DataPropertyName = "Deviation"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.Format = "0.0####"
        DataGridViewCellStyle21.NullValue = "-"
        Me.Deviation.DefaultCellStyle = DataGridViewCellStyle21
        Me.Deviation.Frozen = True
        resources.ApplyResources(Me.Deviation, "Deviation")
        Me.Deviation.Name = "Deviation"
        Me.Deviation.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "Unit"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.NullValue = "-"
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn25.DividerWidth = 2
        Me.DataGridViewTextBoxColumn25.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn25, "DataGridViewTextBoxColumn25")
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        '
        'Comment
        '
        Me.Comment.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Comment.DataPropertyName = "Comment"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle23.NullValue = "-"
        Me.Comment.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.Comment, "Comment")
        Me.Comment.MaxInputLength = 50
        Me.Comment.Name = "Comment"
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "Temperature"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.Format = "#.0 °C"
        DataGridViewCellStyle24.NullValue = "-"
        Me.DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.DataGridViewTextBoxColumn26, "DataGridViewTextBoxColumn26")
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        '
        'dgvSensorsMeasurements_cbxResponse
        '
        Me.dgvSensorsMeasurements_cbxResponse.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvSensorsMeasurements_cbxResponse.DataPropertyName = "FrequencyResponseID"
        Me.dgvSensorsMeasurements_cbxResponse.DataSource = Me.bsSensors_FrequencyResponses
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.NullValue = "-"
        Me.dgvSensorsMeasurements_cbxResponse.DefaultCellStyle = DataGridViewCellStyle25
        Me.dgvSensorsMeasurements_cbxResponse.DisplayMember = "Comment"
        Me.dgvSensorsMeasurements_cbxResponse.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.[Nothing]
        resources.ApplyResources(Me.dgvSensorsMeasurements_cbxResponse, "dgvSensorsMeasurements_cbxResponse")
        Me.dgvSensorsMeasurements_cbxResponse.Name = "dgvSensorsMeasurements_cbxResponse"
        Me.dgvSensorsMeasurements_cbxResponse.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSensorsMeasurements_cbxResponse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvSensorsMeasurements_cbxResponse.ValueMember = "No"
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "DeviceID"
        Me.DataGridViewTextBoxColumn27.DataSource = Me.bsDevices
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.NullValue = "-"
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn27.DisplayMember = "Device"
        Me.DataGridViewTextBoxColumn27.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.[Nothing]
        resources.ApplyResources(Me.DataGridViewTextBoxColumn27, "DataGridViewTextBoxColumn27")
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewTextBoxColumn27.ValueMember = "No"
        '
        'bsDevices
        '
        Me.bsDevices.DataMember = "Devices"
        Me.bsDevices.DataSource = Me.VC1xxCDBDataSet
        '
        'DeviceSerialNo
        '
        Me.DeviceSerialNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DeviceSerialNo.DataPropertyName = "DeviceID"
        Me.DeviceSerialNo.DataSource = Me.bsDevices
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.NullValue = "-"
        Me.DeviceSerialNo.DefaultCellStyle = DataGridViewCellStyle27
        Me.DeviceSerialNo.DisplayMember = "SerialNumber"
        Me.DeviceSerialNo.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.[Nothing]
        resources.ApplyResources(Me.DeviceSerialNo, "DeviceSerialNo")
        Me.DeviceSerialNo.Name = "DeviceSerialNo"
        Me.DeviceSerialNo.ReadOnly = True
        Me.DeviceSerialNo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DeviceSerialNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DeviceSerialNo.ValueMember = "No"
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "UserID"
        Me.DataGridViewTextBoxColumn28.DataSource = Me.bsUsers
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.NullValue = "-"
        Me.DataGridViewTextBoxColumn28.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn28.DisplayMember = "Name"
        Me.DataGridViewTextBoxColumn28.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.[Nothing]
        resources.ApplyResources(Me.DataGridViewTextBoxColumn28, "DataGridViewTextBoxColumn28")
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewTextBoxColumn28.ValueMember = "No"
        '
        'bsUsers
        '
        Me.bsUsers.DataMember = "Users"
        Me.bsUsers.DataSource = Me.VC1xxCDBDataSet
        '
        'bsSensors_Measurements
        '
        Me.bsSensors_Measurements.DataSource = Me.bsSensors
        Me.bsSensors_Measurements.DataMember = "Sensors_Measurements"
        '
        'scDevices
        '
        resources.ApplyResources(Me.scDevices, "scDevices")
        Me.scDevices.Name = "scDevices"
        '
        'scDevices.Panel1
        '
        Me.scDevices.Panel1.Controls.Add(Me.lbDevices)
        '
        'scDevices.Panel2
        '
        resources.ApplyResources(Me.scDevices.Panel2, "scDevices.Panel2")
        Me.scDevices.Panel2.Controls.Add(Me.gbDevices_Other)
        Me.scDevices.Panel2.Controls.Add(Me.gbDevicesDetails)
        '
        'lbDevices
        '
        Me.lbDevices.DataSource = Me.bsDevices
        Me.lbDevices.DisplayMember = "FullName"
        resources.ApplyResources(Me.lbDevices, "lbDevices")
        Me.lbDevices.FormattingEnabled = True
        Me.lbDevices.Name = "lbDevices"
        Me.lbDevices.ValueMember = "No"
        '
        'gbDevices_Other
        '
        resources.ApplyResources(Me.gbDevices_Other, "gbDevices_Other")
        Me.gbDevices_Other.Controls.Add(Me.gbDevicesFixedFrequencies)
        Me.gbDevices_Other.Controls.Add(Me.gbDevicesSweep)
        Me.gbDevices_Other.Controls.Add(Me.lblDevicesSweepCM)
        Me.gbDevices_Other.Controls.Add(Me.msccDevicesSweep)
        Me.gbDevices_Other.Name = "gbDevices_Other"
        Me.gbDevices_Other.TabStop = False
        '
        'gbDevicesFixedFrequencies
        '
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.btnSendFixedFreq)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.Label11)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.txtDevicesF9)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.txtDevicesF8)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.txtDevicesF7)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.txtDevicesF6)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.txtDevicesF5)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.Label10)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.Label9)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.txtDevicesF4)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.txtDevicesF3)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.txtDevicesF2)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.txtDevicesF1)
        Me.gbDevicesFixedFrequencies.Controls.Add(Me.txtDevicesF0)
        resources.ApplyResources(Me.gbDevicesFixedFrequencies, "gbDevicesFixedFrequencies")
        Me.gbDevicesFixedFrequencies.Name = "gbDevicesFixedFrequencies"
        Me.gbDevicesFixedFrequencies.TabStop = False
        '
        'btnSendFixedFreq
        '
        resources.ApplyResources(Me.btnSendFixedFreq, "btnSendFixedFreq")
        Me.btnSendFixedFreq.Name = "btnSendFixedFreq"
        Me.btnSendFixedFreq.UseVisualStyleBackColor = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtDevicesF9
        '
        resources.ApplyResources(Me.txtDevicesF9, "txtDevicesF9")
        Me.txtDevicesF9.Name = "txtDevicesF9"
        '
        'txtDevicesF8
        '
        resources.ApplyResources(Me.txtDevicesF8, "txtDevicesF8")
        Me.txtDevicesF8.Name = "txtDevicesF8"
        '
        'txtDevicesF7
        '
        resources.ApplyResources(Me.txtDevicesF7, "txtDevicesF7")
        Me.txtDevicesF7.Name = "txtDevicesF7"
        '
        'txtDevicesF6
        '
        resources.ApplyResources(Me.txtDevicesF6, "txtDevicesF6")
        Me.txtDevicesF6.Name = "txtDevicesF6"
        '
        'txtDevicesF5
        '
        resources.ApplyResources(Me.txtDevicesF5, "txtDevicesF5")
        Me.txtDevicesF5.Name = "txtDevicesF5"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtDevicesF4
        '
        resources.ApplyResources(Me.txtDevicesF4, "txtDevicesF4")
        Me.txtDevicesF4.Name = "txtDevicesF4"
        '
        'txtDevicesF3
        '
        resources.ApplyResources(Me.txtDevicesF3, "txtDevicesF3")
        Me.txtDevicesF3.Name = "txtDevicesF3"
        '
        'txtDevicesF2
        '
        resources.ApplyResources(Me.txtDevicesF2, "txtDevicesF2")
        Me.txtDevicesF2.Name = "txtDevicesF2"
        '
        'txtDevicesF1
        '
        resources.ApplyResources(Me.txtDevicesF1, "txtDevicesF1")
        Me.txtDevicesF1.Name = "txtDevicesF1"
        '
        'txtDevicesF0
        '
        resources.ApplyResources(Me.txtDevicesF0, "txtDevicesF0")
        Me.txtDevicesF0.Name = "txtDevicesF0"
        '
        'gbDevicesSweep
        '
        Me.gbDevicesSweep.Controls.Add(Me.lblTemplatesPoints)
        Me.gbDevicesSweep.Controls.Add(Me.rbDevicesSweepLinear)
        Me.gbDevicesSweep.Controls.Add(Me.rbDevicesSweepGeometric)
        Me.gbDevicesSweep.Controls.Add(Me.lblTemplatesIncrease)
        Me.gbDevicesSweep.Controls.Add(Me.lblTemplatesFlipF)
        Me.gbDevicesSweep.Controls.Add(Me.lblTemplatesStopF)
        Me.gbDevicesSweep.Controls.Add(Me.lblTemplatesStartF)
        Me.gbDevicesSweep.Controls.Add(Me.cbxDevicesSweepPoints)
        Me.gbDevicesSweep.Controls.Add(Me.txtDevicesSweepStartFrequency)
        Me.gbDevicesSweep.Controls.Add(Me.txtDevicesSweepStopFrequency)
        Me.gbDevicesSweep.Controls.Add(Me.txtDevicesSweepFlipFrequency)
        Me.epMain.SetIconAlignment(Me.gbDevicesSweep, CType(resources.GetObject("gbDevicesSweep.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        resources.ApplyResources(Me.gbDevicesSweep, "gbDevicesSweep")
        Me.gbDevicesSweep.Name = "gbDevicesSweep"
        Me.gbDevicesSweep.TabStop = False
        '
        'lblTemplatesPoints
        '
        resources.ApplyResources(Me.lblTemplatesPoints, "lblTemplatesPoints")
        Me.lblTemplatesPoints.Name = "lblTemplatesPoints"
        '
        'rbDevicesSweepLinear
        '
        resources.ApplyResources(Me.rbDevicesSweepLinear, "rbDevicesSweepLinear")
        Me.rbDevicesSweepLinear.Name = "rbDevicesSweepLinear"
        Me.rbDevicesSweepLinear.UseVisualStyleBackColor = True
        '
        'rbDevicesSweepGeometric
        '
        resources.ApplyResources(Me.rbDevicesSweepGeometric, "rbDevicesSweepGeometric")
        Me.rbDevicesSweepGeometric.Checked = True
        Me.rbDevicesSweepGeometric.Name = "rbDevicesSweepGeometric"
        Me.rbDevicesSweepGeometric.TabStop = True
        Me.rbDevicesSweepGeometric.UseVisualStyleBackColor = True
        '
        'lblTemplatesIncrease
        '
        resources.ApplyResources(Me.lblTemplatesIncrease, "lblTemplatesIncrease")
        Me.lblTemplatesIncrease.Name = "lblTemplatesIncrease"
        '
        'lblTemplatesFlipF
        '
        resources.ApplyResources(Me.lblTemplatesFlipF, "lblTemplatesFlipF")
        Me.lblTemplatesFlipF.Name = "lblTemplatesFlipF"
        '
        'lblTemplatesStopF
        '
        resources.ApplyResources(Me.lblTemplatesStopF, "lblTemplatesStopF")
        Me.lblTemplatesStopF.Name = "lblTemplatesStopF"
        '
        'lblTemplatesStartF
        '
        resources.ApplyResources(Me.lblTemplatesStartF, "lblTemplatesStartF")
        Me.lblTemplatesStartF.Name = "lblTemplatesStartF"
        '
        'cbxDevicesSweepPoints
        '
        Me.cbxDevicesSweepPoints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDevicesSweepPoints.FormattingEnabled = True
        Me.epMain.SetIconPadding(Me.cbxDevicesSweepPoints, CType(resources.GetObject("cbxDevicesSweepPoints.IconPadding"), Integer))
        Me.cbxDevicesSweepPoints.Items.AddRange(New Object() {resources.GetString("cbxDevicesSweepPoints.Items"), resources.GetString("cbxDevicesSweepPoints.Items1"), resources.GetString("cbxDevicesSweepPoints.Items2"), resources.GetString("cbxDevicesSweepPoints.Items3")})
        resources.ApplyResources(Me.cbxDevicesSweepPoints, "cbxDevicesSweepPoints")
        Me.cbxDevicesSweepPoints.Name = "cbxDevicesSweepPoints"
        '
        'txtDevicesSweepStartFrequency
        '
        resources.ApplyResources(Me.txtDevicesSweepStartFrequency, "txtDevicesSweepStartFrequency")
        Me.txtDevicesSweepStartFrequency.Name = "txtDevicesSweepStartFrequency"
        '
        'txtDevicesSweepStopFrequency
        '
        resources.ApplyResources(Me.txtDevicesSweepStopFrequency, "txtDevicesSweepStopFrequency")
        Me.txtDevicesSweepStopFrequency.Name = "txtDevicesSweepStopFrequency"
        '
        'txtDevicesSweepFlipFrequency
        '
        resources.ApplyResources(Me.txtDevicesSweepFlipFrequency, "txtDevicesSweepFlipFrequency")
        Me.txtDevicesSweepFlipFrequency.Name = "txtDevicesSweepFlipFrequency"
        '
        'lblDevicesSweepCM
        '
        resources.ApplyResources(Me.lblDevicesSweepCM, "lblDevicesSweepCM")
        Me.lblDevicesSweepCM.Name = "lblDevicesSweepCM"
        '
        'msccDevicesSweep
        '
        resources.ApplyResources(Me.msccDevicesSweep, "msccDevicesSweep")
        ChartArea4.AxisX.Crossing = Double.MinValue
        ChartArea4.AxisX.IsLabelAutoFit = False
        ChartArea4.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisX.MajorGrid.Interval = 1.0R
        ChartArea4.AxisX.MajorTickMark.Interval = 1.0R
        ChartArea4.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkRed
        ChartArea4.AxisX.MinorGrid.Enabled = True
        ChartArea4.AxisX.MinorGrid.Interval = 1.0R
        ChartArea4.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea4.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea4.AxisX.Title = "Frequenz [Hz]"
        ChartArea4.AxisY.Crossing = Double.MinValue
        ChartArea4.AxisY.IsLabelAutoFit = False
        ChartArea4.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.CursorX.Interval = 0.0001R
        ChartArea4.CursorX.IsUserEnabled = True
        ChartArea4.CursorX.IsUserSelectionEnabled = True
        ChartArea4.CursorY.Interval = 0.0001R
        ChartArea4.CursorY.IsUserEnabled = True
        ChartArea4.CursorY.IsUserSelectionEnabled = True
        ChartArea4.Name = "ChartArea1"
        Me.msccDevicesSweep.ChartAreas.Add(ChartArea4)
        Me.msccDevicesSweep.ContextMenuStrip = Me.cmsCharts
        Legend3.Alignment = System.Drawing.StringAlignment.Center
        Legend3.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend3.IsTextAutoFit = False
        Legend3.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Row
        Legend3.Name = "Legend1"
        Me.msccDevicesSweep.Legends.Add(Legend3)
        Me.msccDevicesSweep.Name = "msccDevicesSweep"
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Range
        Series9.Color = System.Drawing.Color.LightGreen
        Series9.Enabled = False
        Series9.Legend = "Legend1"
        Series9.LegendText = "Tolerance Zone"
        Series9.Name = "Toleranzschlauch"
        Series9.YValuesPerPoint = 2
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series10.Color = System.Drawing.Color.Blue
        Series10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series10.Legend = "Legend1"
        Series10.LegendText = "Sweep"
        Series10.MarkerBorderColor = System.Drawing.Color.Black
        Series10.MarkerColor = System.Drawing.Color.Black
        Series10.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Star4
        Series10.Name = "Frequenzgang"
        Me.msccDevicesSweep.Series.Add(Series9)
        Me.msccDevicesSweep.Series.Add(Series10)
        Me.msccDevicesSweep.SuppressExceptions = True
        Title4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title4.Name = "Title1"
        Title4.Visible = False
        Me.msccDevicesSweep.Titles.Add(Title4)
        '
        'gbDevicesDetails
        '
        Me.gbDevicesDetails.Controls.Add(Me.btnShakerCalibration)
        Me.gbDevicesDetails.Controls.Add(Me.btnUnlockDevice)
        Me.gbDevicesDetails.Controls.Add(Me.lblDevicesComment)
        Me.gbDevicesDetails.Controls.Add(Me.lblDevicesLicence)
        Me.gbDevicesDetails.Controls.Add(Me.lblDevicesComPort)
        Me.gbDevicesDetails.Controls.Add(Me.lblDevicesVersion)
        Me.gbDevicesDetails.Controls.Add(Me.lblDevicesCalDate)
        Me.gbDevicesDetails.Controls.Add(Me.lblSerialNumber)
        Me.gbDevicesDetails.Controls.Add(Me.txtDevicesComPort)
        Me.gbDevicesDetails.Controls.Add(Me.txtDevicesComment)
        Me.gbDevicesDetails.Controls.Add(Me.txtDevicesVersion)
        Me.gbDevicesDetails.Controls.Add(Me.lblDevicesType)
        Me.gbDevicesDetails.Controls.Add(Me.lblDevicesNo)
        Me.gbDevicesDetails.Controls.Add(Me.txtDevicesLicence)
        Me.gbDevicesDetails.Controls.Add(Me.txtDevicesNo)
        Me.gbDevicesDetails.Controls.Add(Me.txtDevicesType)
        Me.gbDevicesDetails.Controls.Add(Me.txtDevicesSerNo)
        Me.gbDevicesDetails.Controls.Add(Me.txtDevicesCalDate)
        resources.ApplyResources(Me.gbDevicesDetails, "gbDevicesDetails")
        Me.gbDevicesDetails.Name = "gbDevicesDetails"
        Me.gbDevicesDetails.TabStop = False
        '
        'btnShakerCalibration
        '
        resources.ApplyResources(Me.btnShakerCalibration, "btnShakerCalibration")
        Me.btnShakerCalibration.Name = "btnShakerCalibration"
        Me.btnShakerCalibration.UseVisualStyleBackColor = True
        '
        'btnUnlockDevice
        '
        Me.btnUnlockDevice.Image = My.Resources.Resources.PrimaryKeyHS
        resources.ApplyResources(Me.btnUnlockDevice, "btnUnlockDevice")
        Me.btnUnlockDevice.Name = "btnUnlockDevice"
        Me.btnUnlockDevice.UseVisualStyleBackColor = True
        '
        'lblDevicesComment
        '
        resources.ApplyResources(Me.lblDevicesComment, "lblDevicesComment")
        Me.lblDevicesComment.Name = "lblDevicesComment"
        '
        'lblDevicesLicence
        '
        resources.ApplyResources(Me.lblDevicesLicence, "lblDevicesLicence")
        Me.lblDevicesLicence.Name = "lblDevicesLicence"
        '
        'lblDevicesComPort
        '
        resources.ApplyResources(Me.lblDevicesComPort, "lblDevicesComPort")
        Me.lblDevicesComPort.Name = "lblDevicesComPort"
        '
        'lblDevicesVersion
        '
        resources.ApplyResources(Me.lblDevicesVersion, "lblDevicesVersion")
        Me.lblDevicesVersion.Name = "lblDevicesVersion"
        '
        'lblDevicesCalDate
        '
        resources.ApplyResources(Me.lblDevicesCalDate, "lblDevicesCalDate")
        Me.lblDevicesCalDate.Name = "lblDevicesCalDate"
        '
        'lblSerialNumber
        '
        resources.ApplyResources(Me.lblSerialNumber, "lblSerialNumber")
        Me.lblSerialNumber.Name = "lblSerialNumber"
        '
        'txtDevicesComPort
        '
        Me.txtDevicesComPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtDevicesComPort.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsDevices, "ComPort", True))
        resources.ApplyResources(Me.txtDevicesComPort, "txtDevicesComPort")
        Me.txtDevicesComPort.Name = "txtDevicesComPort"
        Me.txtDevicesComPort.ReadOnly = True
        '
        'txtDevicesComment
        '
        Me.txtDevicesComment.AcceptsReturn = True
        Me.txtDevicesComment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsDevices, "Comment", True))
        resources.ApplyResources(Me.txtDevicesComment, "txtDevicesComment")
        Me.txtDevicesComment.Name = "txtDevicesComment"
        '
        'txtDevicesVersion
        '
        Me.txtDevicesVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtDevicesVersion.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsDevices, "Version", True))
        resources.ApplyResources(Me.txtDevicesVersion, "txtDevicesVersion")
        Me.txtDevicesVersion.Name = "txtDevicesVersion"
        Me.txtDevicesVersion.ReadOnly = True
        '
        'lblDevicesType
        '
        resources.ApplyResources(Me.lblDevicesType, "lblDevicesType")
        Me.lblDevicesType.Name = "lblDevicesType"
        '
        'lblDevicesNo
        '
        resources.ApplyResources(Me.lblDevicesNo, "lblDevicesNo")
        Me.lblDevicesNo.Name = "lblDevicesNo"
        '
        'txtDevicesLicence
        '
        Me.txtDevicesLicence.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtDevicesLicence.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsDevices, "Licence", True))
        resources.ApplyResources(Me.txtDevicesLicence, "txtDevicesLicence")
        Me.txtDevicesLicence.Name = "txtDevicesLicence"
        Me.txtDevicesLicence.ReadOnly = True
        '
        'txtDevicesNo
        '
        Me.txtDevicesNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtDevicesNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsDevices, "No", True))
        resources.ApplyResources(Me.txtDevicesNo, "txtDevicesNo")
        Me.txtDevicesNo.Name = "txtDevicesNo"
        Me.txtDevicesNo.ReadOnly = True
        '
        'txtDevicesType
        '
        Me.txtDevicesType.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtDevicesType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsDevices, "Device", True))
        resources.ApplyResources(Me.txtDevicesType, "txtDevicesType")
        Me.txtDevicesType.Name = "txtDevicesType"
        Me.txtDevicesType.ReadOnly = True
        '
        'txtDevicesSerNo
        '
        Me.txtDevicesSerNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtDevicesSerNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsDevices, "SerialNumber", True))
        resources.ApplyResources(Me.txtDevicesSerNo, "txtDevicesSerNo")
        Me.txtDevicesSerNo.Name = "txtDevicesSerNo"
        Me.txtDevicesSerNo.ReadOnly = True
        '
        'txtDevicesCalDate
        '
        Me.txtDevicesCalDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtDevicesCalDate.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsDevices, "CalibrationDate", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "d"))
        resources.ApplyResources(Me.txtDevicesCalDate, "txtDevicesCalDate")
        Me.txtDevicesCalDate.Name = "txtDevicesCalDate"
        Me.txtDevicesCalDate.ReadOnly = True
        '
        'scMain
        '
        resources.ApplyResources(Me.scMain, "scMain")
        Me.scMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scMain.Name = "scMain"
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.tcMain)
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pDeviceControl)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tvMain)
        '
        'pDeviceControl
        '
        Me.pDeviceControl.BackColor = System.Drawing.SystemColors.Window
        Me.pDeviceControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pDeviceControl.Controls.Add(Me.DevicesPanel)
        Me.pDeviceControl.Controls.Add(Me.btnStartSweep)
        Me.pDeviceControl.Controls.Add(Me.btnAquisision)
        Me.pDeviceControl.Controls.Add(Me.tbDevicesFrequency)
        resources.ApplyResources(Me.pDeviceControl, "pDeviceControl")
        Me.pDeviceControl.Name = "pDeviceControl"
        '
        'DevicesPanel
        '
        Me.DevicesPanel.BackColor = System.Drawing.Color.MediumTurquoise
        Me.DevicesPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DevicesPanel.Controls.Add(Me.lblDevicesSetFreq)
        Me.DevicesPanel.Controls.Add(Me.cbxDevices_N)
        Me.DevicesPanel.Controls.Add(Me.lblDevicesN)
        Me.DevicesPanel.Controls.Add(Me.pbDevicesMeasurement)
        Me.DevicesPanel.Controls.Add(Me.Panel7)
        Me.DevicesPanel.Controls.Add(Me.Panel6)
        Me.DevicesPanel.Controls.Add(Me.Panel5)
        Me.DevicesPanel.Controls.Add(Me.lblDevicesMeasurement)
        Me.DevicesPanel.Controls.Add(Me.Panel4)
        Me.DevicesPanel.Controls.Add(Me.Panel3)
        Me.DevicesPanel.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.DevicesPanel, "DevicesPanel")
        Me.DevicesPanel.Name = "DevicesPanel"
        '
        'lblDevicesSetFreq
        '
        Me.lblDevicesSetFreq.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lblDevicesSetFreq, "lblDevicesSetFreq")
        Me.lblDevicesSetFreq.ForeColor = System.Drawing.Color.Blue
        Me.lblDevicesSetFreq.Name = "lblDevicesSetFreq"
        Me.ttMain.SetToolTip(Me.lblDevicesSetFreq, resources.GetString("lblDevicesSetFreq.ToolTip"))
        '
        'cbxDevices_N
        '
        resources.ApplyResources(Me.cbxDevices_N, "cbxDevices_N")
        Me.cbxDevices_N.DisplayMember = "False"
        Me.cbxDevices_N.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDevices_N.FormattingEnabled = True
        Me.cbxDevices_N.Items.AddRange(New Object() {resources.GetString("cbxDevices_N.Items"), resources.GetString("cbxDevices_N.Items1"), resources.GetString("cbxDevices_N.Items2"), resources.GetString("cbxDevices_N.Items3"), resources.GetString("cbxDevices_N.Items4"), resources.GetString("cbxDevices_N.Items5"), resources.GetString("cbxDevices_N.Items6"), resources.GetString("cbxDevices_N.Items7"), resources.GetString("cbxDevices_N.Items8"), resources.GetString("cbxDevices_N.Items9")})
        Me.cbxDevices_N.Name = "cbxDevices_N"
        Me.cbxDevices_N.ValueMember = "False"
        '
        'lblDevicesN
        '
        resources.ApplyResources(Me.lblDevicesN, "lblDevicesN")
        Me.lblDevicesN.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDevicesN.ForeColor = System.Drawing.Color.Blue
        Me.lblDevicesN.Name = "lblDevicesN"
        '
        'pbDevicesMeasurement
        '
        Me.pbDevicesMeasurement.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.pbDevicesMeasurement, "pbDevicesMeasurement")
        Me.pbDevicesMeasurement.Name = "pbDevicesMeasurement"
        Me.pbDevicesMeasurement.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.cbxDevicesShakerAutostart)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.lblDevicesDispAutostart)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'cbxDevicesShakerAutostart
        '
        resources.ApplyResources(Me.cbxDevicesShakerAutostart, "cbxDevicesShakerAutostart")
        Me.cbxDevicesShakerAutostart.DisplayMember = "False"
        Me.cbxDevicesShakerAutostart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDevicesShakerAutostart.FormattingEnabled = True
        Me.cbxDevicesShakerAutostart.Items.AddRange(New Object() {resources.GetString("cbxDevicesShakerAutostart.Items"), resources.GetString("cbxDevicesShakerAutostart.Items1"), resources.GetString("cbxDevicesShakerAutostart.Items2")})
        Me.cbxDevicesShakerAutostart.Name = "cbxDevicesShakerAutostart"
        Me.cbxDevicesShakerAutostart.ValueMember = "False"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'lblDevicesDispAutostart
        '
        resources.ApplyResources(Me.lblDevicesDispAutostart, "lblDevicesDispAutostart")
        Me.lblDevicesDispAutostart.ForeColor = System.Drawing.Color.Blue
        Me.lblDevicesDispAutostart.Name = "lblDevicesDispAutostart"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cbxDevicesUnit)
        Me.Panel6.Controls.Add(Me.lblDevicesDispUnit)
        Me.Panel6.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'cbxDevicesUnit
        '
        resources.ApplyResources(Me.cbxDevicesUnit, "cbxDevicesUnit")
        Me.cbxDevicesUnit.DisplayMember = "False"
        Me.cbxDevicesUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDevicesUnit.FormattingEnabled = True
        Me.cbxDevicesUnit.Items.AddRange(New Object() {resources.GetString("cbxDevicesUnit.Items"), resources.GetString("cbxDevicesUnit.Items1")})
        Me.cbxDevicesUnit.Name = "cbxDevicesUnit"
        Me.cbxDevicesUnit.ValueMember = "False"
        '
        'lblDevicesDispUnit
        '
        resources.ApplyResources(Me.lblDevicesDispUnit, "lblDevicesDispUnit")
        Me.lblDevicesDispUnit.ForeColor = System.Drawing.Color.Blue
        Me.lblDevicesDispUnit.Name = "lblDevicesDispUnit"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cbxDevicesAccuracy)
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.lblDevicesDispAccuracy)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'cbxDevicesAccuracy
        '
        resources.ApplyResources(Me.cbxDevicesAccuracy, "cbxDevicesAccuracy")
        Me.cbxDevicesAccuracy.DisplayMember = "False"
        Me.cbxDevicesAccuracy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDevicesAccuracy.FormattingEnabled = True
        Me.cbxDevicesAccuracy.Items.AddRange(New Object() {resources.GetString("cbxDevicesAccuracy.Items"), resources.GetString("cbxDevicesAccuracy.Items1")})
        Me.cbxDevicesAccuracy.Name = "cbxDevicesAccuracy"
        Me.cbxDevicesAccuracy.ValueMember = "False"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'lblDevicesDispAccuracy
        '
        resources.ApplyResources(Me.lblDevicesDispAccuracy, "lblDevicesDispAccuracy")
        Me.lblDevicesDispAccuracy.ForeColor = System.Drawing.Color.Blue
        Me.lblDevicesDispAccuracy.Name = "lblDevicesDispAccuracy"
        '
        'lblDevicesMeasurement
        '
        Me.lblDevicesMeasurement.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblDevicesMeasurement, "lblDevicesMeasurement")
        Me.lblDevicesMeasurement.ForeColor = System.Drawing.Color.Red
        Me.lblDevicesMeasurement.Name = "lblDevicesMeasurement"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.cbxDevicesGain)
        Me.Panel4.Controls.Add(Me.lblDevicesDispGain)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'cbxDevicesGain
        '
        resources.ApplyResources(Me.cbxDevicesGain, "cbxDevicesGain")
        Me.cbxDevicesGain.DisplayMember = "False"
        Me.cbxDevicesGain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDevicesGain.FormattingEnabled = True
        Me.cbxDevicesGain.Items.AddRange(New Object() {resources.GetString("cbxDevicesGain.Items"), resources.GetString("cbxDevicesGain.Items1"), resources.GetString("cbxDevicesGain.Items2"), resources.GetString("cbxDevicesGain.Items3"), resources.GetString("cbxDevicesGain.Items4")})
        Me.cbxDevicesGain.Name = "cbxDevicesGain"
        Me.cbxDevicesGain.ValueMember = "False"
        '
        'lblDevicesDispGain
        '
        resources.ApplyResources(Me.lblDevicesDispGain, "lblDevicesDispGain")
        Me.lblDevicesDispGain.ForeColor = System.Drawing.Color.Blue
        Me.lblDevicesDispGain.Name = "lblDevicesDispGain"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.cbxDevicesQuantity)
        Me.Panel3.Controls.Add(Me.lblDevicesDispQuantity)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'cbxDevicesQuantity
        '
        resources.ApplyResources(Me.cbxDevicesQuantity, "cbxDevicesQuantity")
        Me.cbxDevicesQuantity.DisplayMember = "False"
        Me.cbxDevicesQuantity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDevicesQuantity.FormattingEnabled = True
        Me.cbxDevicesQuantity.Items.AddRange(New Object() {resources.GetString("cbxDevicesQuantity.Items"), resources.GetString("cbxDevicesQuantity.Items1"), resources.GetString("cbxDevicesQuantity.Items2"), resources.GetString("cbxDevicesQuantity.Items3")})
        Me.cbxDevicesQuantity.Name = "cbxDevicesQuantity"
        Me.cbxDevicesQuantity.ValueMember = "False"
        '
        'lblDevicesDispQuantity
        '
        resources.ApplyResources(Me.lblDevicesDispQuantity, "lblDevicesDispQuantity")
        Me.lblDevicesDispQuantity.ForeColor = System.Drawing.Color.Blue
        Me.lblDevicesDispQuantity.Name = "lblDevicesDispQuantity"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cbxDevicesInput)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lblDevicesDispInput)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'cbxDevicesInput
        '
        resources.ApplyResources(Me.cbxDevicesInput, "cbxDevicesInput")
        Me.cbxDevicesInput.BackColor = System.Drawing.SystemColors.Window
        Me.cbxDevicesInput.DisplayMember = "False"
        Me.cbxDevicesInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDevicesInput.FormattingEnabled = True
        Me.cbxDevicesInput.Items.AddRange(New Object() {resources.GetString("cbxDevicesInput.Items"), resources.GetString("cbxDevicesInput.Items1"), resources.GetString("cbxDevicesInput.Items2"), resources.GetString("cbxDevicesInput.Items3")})
        Me.cbxDevicesInput.Name = "cbxDevicesInput"
        Me.cbxDevicesInput.ValueMember = "False"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'lblDevicesDispInput
        '
        resources.ApplyResources(Me.lblDevicesDispInput, "lblDevicesDispInput")
        Me.lblDevicesDispInput.ForeColor = System.Drawing.Color.Blue
        Me.lblDevicesDispInput.Name = "lblDevicesDispInput"
        '
        'btnStartSweep
        '
        resources.ApplyResources(Me.btnStartSweep, "btnStartSweep")
        Me.btnStartSweep.BackColor = System.Drawing.Color.LightGreen
        Me.btnStartSweep.Name = "btnStartSweep"
        Me.btnStartSweep.UseVisualStyleBackColor = False
        '
        'btnAquisision
        '
        Me.btnAquisision.BackColor = System.Drawing.Color.LightGreen
        resources.ApplyResources(Me.btnAquisision, "btnAquisision")
        Me.btnAquisision.Name = "btnAquisision"
        Me.btnAquisision.UseVisualStyleBackColor = False
        '
        'tbDevicesFrequency
        '
        Me.tbDevicesFrequency.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.tbDevicesFrequency.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.tbDevicesFrequency, "tbDevicesFrequency")
        Me.tbDevicesFrequency.LargeChange = 25
        Me.tbDevicesFrequency.Maximum = intMaxFrequency
        Me.tbDevicesFrequency.Minimum = intMinFrequency
        Me.tbDevicesFrequency.Name = "tbDevicesFrequency"
        Me.tbDevicesFrequency.TickFrequency = 500
        Me.tbDevicesFrequency.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.ttMain.SetToolTip(Me.tbDevicesFrequency, resources.GetString("tbDevicesFrequency.ToolTip"))
        Me.tbDevicesFrequency.Value = intMinFrequency
        '
        'tvMain
        '
        resources.ApplyResources(Me.tvMain, "tvMain")
        Me.tvMain.HideSelection = False
        Me.tvMain.Name = "tvMain"
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpDevices)
        Me.tcMain.Controls.Add(Me.tpCustomers)
        Me.tcMain.Controls.Add(Me.tpSensortypes)
        Me.tcMain.Controls.Add(Me.tpSensors)
        resources.ApplyResources(Me.tcMain, "tcMain")
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        '
        'tpDevices
        '
        Me.tpDevices.Controls.Add(Me.scDevices)
        Me.tpDevices.Controls.Add(Me.bnDevices)
        resources.ApplyResources(Me.tpDevices, "tpDevices")
        Me.tpDevices.Name = "tpDevices"
        Me.tpDevices.UseVisualStyleBackColor = True
        '
        'bnDevices
        '
        Me.bnDevices.AddNewItem = Nothing
        Me.bnDevices.BindingSource = Me.bsDevices
        Me.bnDevices.CountItem = Me.BindingNavigatorCountItem
        Me.bnDevices.CountItemFormat = "/ {0}"
        Me.bnDevices.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.bnDevices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.ToolStripLabel6, Me.tsbtnDeleteDevice, Me.BindingNavigatorDeleteItem, Me.SpeichernToolStripButton})
        resources.ApplyResources(Me.bnDevices, "bnDevices")
        Me.bnDevices.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.bnDevices.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.bnDevices.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.bnDevices.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.bnDevices.Name = "bnDevices"
        Me.bnDevices.PositionItem = Me.BindingNavigatorPositionItem
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        resources.ApplyResources(Me.BindingNavigatorCountItem, "BindingNavigatorCountItem")
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorDeleteItem, "BindingNavigatorDeleteItem")
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorMoveFirstItem, "BindingNavigatorMoveFirstItem")
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorMovePreviousItem, "BindingNavigatorMovePreviousItem")
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        resources.ApplyResources(Me.BindingNavigatorSeparator, "BindingNavigatorSeparator")
        '
        'BindingNavigatorPositionItem
        '
        resources.ApplyResources(Me.BindingNavigatorPositionItem, "BindingNavigatorPositionItem")
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        resources.ApplyResources(Me.BindingNavigatorSeparator1, "BindingNavigatorSeparator1")
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorMoveNextItem, "BindingNavigatorMoveNextItem")
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorMoveLastItem, "BindingNavigatorMoveLastItem")
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        resources.ApplyResources(Me.BindingNavigatorSeparator2, "BindingNavigatorSeparator2")
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        resources.ApplyResources(Me.ToolStripLabel6, "ToolStripLabel6")
        '
        'tsbtnDeleteDevice
        '
        Me.tsbtnDeleteDevice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnDeleteDevice, "tsbtnDeleteDevice")
        Me.tsbtnDeleteDevice.Name = "tsbtnDeleteDevice"
        '
        'SpeichernToolStripButton
        '
        Me.SpeichernToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.SpeichernToolStripButton, "SpeichernToolStripButton")
        Me.SpeichernToolStripButton.Name = "SpeichernToolStripButton"
        '
        'tpCustomers
        '
        Me.tpCustomers.Controls.Add(Me.bnCustomers)
        Me.tpCustomers.Controls.Add(Me.scCustomers)
        resources.ApplyResources(Me.tpCustomers, "tpCustomers")
        Me.tpCustomers.Name = "tpCustomers"
        Me.tpCustomers.UseVisualStyleBackColor = True
        '
        'bnCustomers
        '
        Me.bnCustomers.AddNewItem = Me.bnCustomersAddNewItem
        Me.bnCustomers.BindingSource = Me.bsCustomers
        Me.bnCustomers.CountItem = Me.bnCustomersCountItem
        Me.bnCustomers.CountItemFormat = "/ {0}"
        Me.bnCustomers.DeleteItem = Me.bnCustomersDeleteItem
        Me.bnCustomers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bnCustomersNavigation, Me.bnCustomersMoveFirstItem, Me.bnCustomersMovePreviousItem, Me.bnCustomersSeparator, Me.bnCustomersPositionItem, Me.bnCustomersCountItem, Me.bnCustomersSeparator1, Me.bnCustomersMoveNextItem, Me.bnCustomersMoveLastItem, Me.bnCustomersSeparator2, Me.bnCustomerOperation, Me.bnCustomersAddNewItem, Me.tsbtnCustomersSave, Me.bnCustomersDeleteItem, Me.tsbtnCustomersDelete, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.tsbtnCustomersAddNewSensor, Me.ToolStripSeparator6, Me.tsbtnCustomersSearchDB})
        resources.ApplyResources(Me.bnCustomers, "bnCustomers")
        Me.bnCustomers.MoveFirstItem = Me.bnCustomersMoveFirstItem
        Me.bnCustomers.MoveLastItem = Me.bnCustomersMoveLastItem
        Me.bnCustomers.MoveNextItem = Me.bnCustomersMoveNextItem
        Me.bnCustomers.MovePreviousItem = Me.bnCustomersMovePreviousItem
        Me.bnCustomers.Name = "bnCustomers"
        Me.bnCustomers.PositionItem = Me.bnCustomersPositionItem
        '
        'bnCustomersAddNewItem
        '
        Me.bnCustomersAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnCustomersAddNewItem, "bnCustomersAddNewItem")
        Me.bnCustomersAddNewItem.Name = "bnCustomersAddNewItem"
        '
        'bnCustomersCountItem
        '
        Me.bnCustomersCountItem.Name = "bnCustomersCountItem"
        resources.ApplyResources(Me.bnCustomersCountItem, "bnCustomersCountItem")
        '
        'bnCustomersDeleteItem
        '
        Me.bnCustomersDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnCustomersDeleteItem, "bnCustomersDeleteItem")
        Me.bnCustomersDeleteItem.Name = "bnCustomersDeleteItem"
        '
        'bnCustomersNavigation
        '
        Me.bnCustomersNavigation.Name = "bnCustomersNavigation"
        resources.ApplyResources(Me.bnCustomersNavigation, "bnCustomersNavigation")
        '
        'bnCustomersMoveFirstItem
        '
        Me.bnCustomersMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnCustomersMoveFirstItem, "bnCustomersMoveFirstItem")
        Me.bnCustomersMoveFirstItem.Name = "bnCustomersMoveFirstItem"
        '
        'bnCustomersMovePreviousItem
        '
        Me.bnCustomersMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnCustomersMovePreviousItem, "bnCustomersMovePreviousItem")
        Me.bnCustomersMovePreviousItem.Name = "bnCustomersMovePreviousItem"
        '
        'bnCustomersSeparator
        '
        Me.bnCustomersSeparator.Name = "bnCustomersSeparator"
        resources.ApplyResources(Me.bnCustomersSeparator, "bnCustomersSeparator")
        '
        'bnCustomersPositionItem
        '
        resources.ApplyResources(Me.bnCustomersPositionItem, "bnCustomersPositionItem")
        Me.bnCustomersPositionItem.Name = "bnCustomersPositionItem"
        '
        'bnCustomersSeparator1
        '
        Me.bnCustomersSeparator1.Name = "bnCustomersSeparator1"
        resources.ApplyResources(Me.bnCustomersSeparator1, "bnCustomersSeparator1")
        '
        'bnCustomersMoveNextItem
        '
        Me.bnCustomersMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnCustomersMoveNextItem, "bnCustomersMoveNextItem")
        Me.bnCustomersMoveNextItem.Name = "bnCustomersMoveNextItem"
        '
        'bnCustomersMoveLastItem
        '
        Me.bnCustomersMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnCustomersMoveLastItem, "bnCustomersMoveLastItem")
        Me.bnCustomersMoveLastItem.Name = "bnCustomersMoveLastItem"
        '
        'bnCustomersSeparator2
        '
        Me.bnCustomersSeparator2.Name = "bnCustomersSeparator2"
        resources.ApplyResources(Me.bnCustomersSeparator2, "bnCustomersSeparator2")
        '
        'bnCustomerOperation
        '
        Me.bnCustomerOperation.Name = "bnCustomerOperation"
        resources.ApplyResources(Me.bnCustomerOperation, "bnCustomerOperation")
        '
        'tsbtnCustomersSave
        '
        Me.tsbtnCustomersSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnCustomersSave, "tsbtnCustomersSave")
        Me.tsbtnCustomersSave.Name = "tsbtnCustomersSave"
        '
        'tsbtnCustomersDelete
        '
        Me.tsbtnCustomersDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnCustomersDelete, "tsbtnCustomersDelete")
        Me.tsbtnCustomersDelete.Name = "tsbtnCustomersDelete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'tsbtnCustomersAddNewSensor
        '
        Me.tsbtnCustomersAddNewSensor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnCustomersAddNewSensor, "tsbtnCustomersAddNewSensor")
        Me.tsbtnCustomersAddNewSensor.Name = "tsbtnCustomersAddNewSensor"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'tsbtnCustomersSearchDB
        '
        Me.tsbtnCustomersSearchDB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnCustomersSearchDB, "tsbtnCustomersSearchDB")
        Me.tsbtnCustomersSearchDB.Name = "tsbtnCustomersSearchDB"
        '
        'tpSensortypes
        '
        Me.tpSensortypes.Controls.Add(Me.bnSensortypes)
        Me.tpSensortypes.Controls.Add(Me.scSensortypes)
        resources.ApplyResources(Me.tpSensortypes, "tpSensortypes")
        Me.tpSensortypes.Name = "tpSensortypes"
        Me.tpSensortypes.UseVisualStyleBackColor = True
        '
        'bnSensortypes
        '
        Me.bnSensortypes.AddNewItem = Me.bnSensortypesAddNewItem
        Me.bnSensortypes.BindingSource = Me.bsSensortypes
        Me.bnSensortypes.CountItem = Me.bnSensortypesCountItem
        Me.bnSensortypes.CountItemFormat = "/ {0}"
        Me.bnSensortypes.DeleteItem = Me.bnSensortypesDeleteItem
        Me.bnSensortypes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bnSensortypesNavigation, Me.bnSensortypesMoveFirstItem, Me.bnSensortypesMovePreviousItem, Me.bnSensortypesSeparator, Me.bnSensortypesPositionItem, Me.bnSensortypesCountItem, Me.bnSensortypesSeparator1, Me.bnSensortypesMoveNextItem, Me.bnSensortypesMoveLastItem, Me.bnSensortypesSeparator2, Me.bnSensortypesOperation, Me.bnSensortypesAddNewItem, Me.tsbtnSaveSensortype, Me.bnSensortypesDeleteItem, Me.tsbtnDeleteSensortype, Me.ToolStripSeparator3, Me.ToolStripLabel2, Me.tsbtnSensortypesAddNewSensor, Me.ToolStripSeparator7, Me.tsbtnSensortypesSearchDatabase})
        resources.ApplyResources(Me.bnSensortypes, "bnSensortypes")
        Me.bnSensortypes.MoveFirstItem = Me.bnSensortypesMoveFirstItem
        Me.bnSensortypes.MoveLastItem = Me.bnSensortypesMoveLastItem
        Me.bnSensortypes.MoveNextItem = Me.bnSensortypesMoveNextItem
        Me.bnSensortypes.MovePreviousItem = Me.bnSensortypesMovePreviousItem
        Me.bnSensortypes.Name = "bnSensortypes"
        Me.bnSensortypes.PositionItem = Me.bnSensortypesPositionItem
        '
        'bnSensortypesAddNewItem
        '
        Me.bnSensortypesAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnSensortypesAddNewItem, "bnSensortypesAddNewItem")
        Me.bnSensortypesAddNewItem.Name = "bnSensortypesAddNewItem"
        '
        'bnSensortypesCountItem
        '
        Me.bnSensortypesCountItem.Name = "bnSensortypesCountItem"
        resources.ApplyResources(Me.bnSensortypesCountItem, "bnSensortypesCountItem")
        '
        'bnSensortypesDeleteItem
        '
        Me.bnSensortypesDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnSensortypesDeleteItem, "bnSensortypesDeleteItem")
        Me.bnSensortypesDeleteItem.Name = "bnSensortypesDeleteItem"
        '
        'bnSensortypesNavigation
        '
        Me.bnSensortypesNavigation.Name = "bnSensortypesNavigation"
        resources.ApplyResources(Me.bnSensortypesNavigation, "bnSensortypesNavigation")
        '
        'bnSensortypesMoveFirstItem
        '
        Me.bnSensortypesMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnSensortypesMoveFirstItem, "bnSensortypesMoveFirstItem")
        Me.bnSensortypesMoveFirstItem.Name = "bnSensortypesMoveFirstItem"
        '
        'bnSensortypesMovePreviousItem
        '
        Me.bnSensortypesMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnSensortypesMovePreviousItem, "bnSensortypesMovePreviousItem")
        Me.bnSensortypesMovePreviousItem.Name = "bnSensortypesMovePreviousItem"
        '
        'bnSensortypesSeparator
        '
        Me.bnSensortypesSeparator.Name = "bnSensortypesSeparator"
        resources.ApplyResources(Me.bnSensortypesSeparator, "bnSensortypesSeparator")
        '
        'bnSensortypesPositionItem
        '
        resources.ApplyResources(Me.bnSensortypesPositionItem, "bnSensortypesPositionItem")
        Me.bnSensortypesPositionItem.Name = "bnSensortypesPositionItem"
        '
        'bnSensortypesSeparator1
        '
        Me.bnSensortypesSeparator1.Name = "bnSensortypesSeparator1"
        resources.ApplyResources(Me.bnSensortypesSeparator1, "bnSensortypesSeparator1")
        '
        'bnSensortypesMoveNextItem
        '
        Me.bnSensortypesMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnSensortypesMoveNextItem, "bnSensortypesMoveNextItem")
        Me.bnSensortypesMoveNextItem.Name = "bnSensortypesMoveNextItem"
        '
        'bnSensortypesMoveLastItem
        '
        Me.bnSensortypesMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnSensortypesMoveLastItem, "bnSensortypesMoveLastItem")
        Me.bnSensortypesMoveLastItem.Name = "bnSensortypesMoveLastItem"
        '
        'bnSensortypesSeparator2
        '
        Me.bnSensortypesSeparator2.Name = "bnSensortypesSeparator2"
        resources.ApplyResources(Me.bnSensortypesSeparator2, "bnSensortypesSeparator2")
        '
        'bnSensortypesOperation
        '
        Me.bnSensortypesOperation.Name = "bnSensortypesOperation"
        resources.ApplyResources(Me.bnSensortypesOperation, "bnSensortypesOperation")
        '
        'tsbtnSaveSensortype
        '
        Me.tsbtnSaveSensortype.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnSaveSensortype, "tsbtnSaveSensortype")
        Me.tsbtnSaveSensortype.Name = "tsbtnSaveSensortype"
        '
        'tsbtnDeleteSensortype
        '
        Me.tsbtnDeleteSensortype.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnDeleteSensortype, "tsbtnDeleteSensortype")
        Me.tsbtnDeleteSensortype.Name = "tsbtnDeleteSensortype"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'tsbtnSensortypesAddNewSensor
        '
        Me.tsbtnSensortypesAddNewSensor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnSensortypesAddNewSensor, "tsbtnSensortypesAddNewSensor")
        Me.tsbtnSensortypesAddNewSensor.Name = "tsbtnSensortypesAddNewSensor"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'tsbtnSensortypesSearchDatabase
        '
        Me.tsbtnSensortypesSearchDatabase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnSensortypesSearchDatabase, "tsbtnSensortypesSearchDatabase")
        Me.tsbtnSensortypesSearchDatabase.Name = "tsbtnSensortypesSearchDatabase"
        '
        'tpSensors
        '
        resources.ApplyResources(Me.tpSensors, "tpSensors")
        Me.tpSensors.Controls.Add(Me.scSensors)
        Me.tpSensors.Controls.Add(Me.bnSensors)
        Me.tpSensors.Name = "tpSensors"
        Me.tpSensors.UseVisualStyleBackColor = True
        '
        'bnSensors
        '
        Me.bnSensors.AddNewItem = Nothing
        Me.bnSensors.BindingSource = Me.bsSensors
        Me.bnSensors.CountItem = Me.bnSensorsCountItem
        Me.bnSensors.CountItemFormat = "/ {0}"
        Me.bnSensors.DeleteItem = Me.bnSensorsDeleteItem
        Me.bnSensors.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bnSensorsNavigation, Me.bnSensorsMoveFirstItem, Me.bnSensorsMovePreviousItem, Me.bnSensorsSeparator, Me.bnSensorsPositionItem, Me.bnSensorsCountItem, Me.bnSensorsSeparator1, Me.bnSensorsMoveNextItem, Me.bnSensorsMoveLastItem, Me.bnSensorsSeparator2, Me.bnSensorsOperation, Me.tsbtnSensorsSpeichern, Me.bnSensorsDeleteItem, Me.tsbtnSensorsDelete, Me.ToolStripSeparator2, Me.ToolStripLabel3, Me.tsbtnSensorsAddNewSensor, Me.ToolStripSeparator8, Me.tsbtnSensorsSearchDatabase})
        resources.ApplyResources(Me.bnSensors, "bnSensors")
        Me.bnSensors.MoveFirstItem = Me.bnSensorsMoveFirstItem
        Me.bnSensors.MoveLastItem = Me.bnSensorsMoveLastItem
        Me.bnSensors.MoveNextItem = Me.bnSensorsMoveNextItem
        Me.bnSensors.MovePreviousItem = Me.bnSensorsMovePreviousItem
        Me.bnSensors.Name = "bnSensors"
        Me.bnSensors.PositionItem = Me.bnSensorsPositionItem
        '
        'bnSensorsCountItem
        '
        Me.bnSensorsCountItem.Name = "bnSensorsCountItem"
        resources.ApplyResources(Me.bnSensorsCountItem, "bnSensorsCountItem")
        '
        'bnSensorsDeleteItem
        '
        Me.bnSensorsDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnSensorsDeleteItem, "bnSensorsDeleteItem")
        Me.bnSensorsDeleteItem.Name = "bnSensorsDeleteItem"
        '
        'bnSensorsNavigation
        '
        Me.bnSensorsNavigation.Name = "bnSensorsNavigation"
        resources.ApplyResources(Me.bnSensorsNavigation, "bnSensorsNavigation")
        '
        'bnSensorsMoveFirstItem
        '
        Me.bnSensorsMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnSensorsMoveFirstItem, "bnSensorsMoveFirstItem")
        Me.bnSensorsMoveFirstItem.Name = "bnSensorsMoveFirstItem"
        '
        'bnSensorsMovePreviousItem
        '
        Me.bnSensorsMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnSensorsMovePreviousItem, "bnSensorsMovePreviousItem")
        Me.bnSensorsMovePreviousItem.Name = "bnSensorsMovePreviousItem"
        '
        'bnSensorsSeparator
        '
        Me.bnSensorsSeparator.Name = "bnSensorsSeparator"
        resources.ApplyResources(Me.bnSensorsSeparator, "bnSensorsSeparator")
        '
        'bnSensorsPositionItem
        '
        resources.ApplyResources(Me.bnSensorsPositionItem, "bnSensorsPositionItem")
        Me.bnSensorsPositionItem.Name = "bnSensorsPositionItem"
        '
        'bnSensorsSeparator1
        '
        Me.bnSensorsSeparator1.Name = "bnSensorsSeparator1"
        resources.ApplyResources(Me.bnSensorsSeparator1, "bnSensorsSeparator1")
        '
        'bnSensorsMoveNextItem
        '
        Me.bnSensorsMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnSensorsMoveNextItem, "bnSensorsMoveNextItem")
        Me.bnSensorsMoveNextItem.Name = "bnSensorsMoveNextItem"
        '
        'bnSensorsMoveLastItem
        '
        Me.bnSensorsMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bnSensorsMoveLastItem, "bnSensorsMoveLastItem")
        Me.bnSensorsMoveLastItem.Name = "bnSensorsMoveLastItem"
        '
        'bnSensorsSeparator2
        '
        Me.bnSensorsSeparator2.Name = "bnSensorsSeparator2"
        resources.ApplyResources(Me.bnSensorsSeparator2, "bnSensorsSeparator2")
        '
        'bnSensorsOperation
        '
        Me.bnSensorsOperation.Name = "bnSensorsOperation"
        resources.ApplyResources(Me.bnSensorsOperation, "bnSensorsOperation")
        '
        'tsbtnSensorsSpeichern
        '
        Me.tsbtnSensorsSpeichern.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnSensorsSpeichern, "tsbtnSensorsSpeichern")
        Me.tsbtnSensorsSpeichern.Name = "tsbtnSensorsSpeichern"
        '
        'tsbtnSensorsDelete
        '
        Me.tsbtnSensorsDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnSensorsDelete, "tsbtnSensorsDelete")
        Me.tsbtnSensorsDelete.Name = "tsbtnSensorsDelete"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'tsbtnSensorsAddNewSensor
        '
        Me.tsbtnSensorsAddNewSensor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnSensorsAddNewSensor, "tsbtnSensorsAddNewSensor")
        Me.tsbtnSensorsAddNewSensor.Name = "tsbtnSensorsAddNewSensor"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'tsbtnSensorsSearchDatabase
        '
        Me.tsbtnSensorsSearchDatabase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnSensorsSearchDatabase, "tsbtnSensorsSearchDatabase")
        Me.tsbtnSensorsSearchDatabase.Name = "tsbtnSensorsSearchDatabase"
        '
        'bsSensortypes_Sensors
        '
        Me.bsSensortypes_Sensors.DataSource = Me.bsSensortypes
        Me.bsSensortypes_Sensors.DataMember = "Sensortypes_Sensors"
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiCalibration, Me.tsmiReports, Me.ExtrasToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.ZusatzToolStripMenuItem})
        resources.ApplyResources(Me.msMain, "msMain")
        Me.msMain.Name = "msMain"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiExit})
        Me.tsmiFile.Name = "tsmiFile"
        resources.ApplyResources(Me.tsmiFile, "tsmiFile")
        '
        'tsmiExit
        '
        resources.ApplyResources(Me.tsmiExit, "tsmiExit")
        Me.tsmiExit.Name = "tsmiExit"
        '
        'tsmiCalibration
        '
        Me.tsmiCalibration.Name = "tsmiCalibration"
        resources.ApplyResources(Me.tsmiCalibration, "tsmiCalibration")
        '
        'tsmiReports
        '
        Me.tsmiReports.Name = "tsmiReports"
        resources.ApplyResources(Me.tsmiReports, "tsmiReports")
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchToolStripMenuItem, Me.DemoRecordToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        resources.ApplyResources(Me.ExtrasToolStripMenuItem, "ExtrasToolStripMenuItem")
        '
        'SearchToolStripMenuItem
        '
        resources.ApplyResources(Me.SearchToolStripMenuItem, "SearchToolStripMenuItem")
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        '
        'DemoRecordToolStripMenuItem
        '
        Me.DemoRecordToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCreateDemo, Me.tsmiDeleteDemo})
        Me.DemoRecordToolStripMenuItem.Name = "DemoRecordToolStripMenuItem"
        resources.ApplyResources(Me.DemoRecordToolStripMenuItem, "DemoRecordToolStripMenuItem")
        '
        'tsmiCreateDemo
        '
        Me.tsmiCreateDemo.Name = "tsmiCreateDemo"
        resources.ApplyResources(Me.tsmiCreateDemo, "tsmiCreateDemo")
        '
        'tsmiDeleteDemo
        '
        Me.tsmiDeleteDemo.Name = "tsmiDeleteDemo"
        resources.ApplyResources(Me.tsmiDeleteDemo, "tsmiDeleteDemo")
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiGeneral, Me.tsmiDatabase, Me.tsmiMountings, Me.tsmiTemplates, Me.tsmiReportSettings})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        resources.ApplyResources(Me.SettingsToolStripMenuItem, "SettingsToolStripMenuItem")
        '
        'tsmiGeneral
        '
        Me.tsmiGeneral.Image = My.Resources.Resources.application_form_edit
        Me.tsmiGeneral.Name = "tsmiGeneral"
        resources.ApplyResources(Me.tsmiGeneral, "tsmiGeneral")
        '
        'tsmiDatabase
        '
        resources.ApplyResources(Me.tsmiDatabase, "tsmiDatabase")
        Me.tsmiDatabase.Name = "tsmiDatabase"
        '
        'tsmiMountings
        '
        resources.ApplyResources(Me.tsmiMountings, "tsmiMountings")
        Me.tsmiMountings.Name = "tsmiMountings"
        '
        'tsmiTemplates
        '
        resources.ApplyResources(Me.tsmiTemplates, "tsmiTemplates")
        Me.tsmiTemplates.Name = "tsmiTemplates"
        '
        'tsmiReportSettings
        '
        resources.ApplyResources(Me.tsmiReportSettings, "tsmiReportSettings")
        Me.tsmiReportSettings.Name = "tsmiReportSettings"
        '
        'ZusatzToolStripMenuItem
        '
        Me.ZusatzToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ZusatzToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem, Me.tsmiSupportRequest, Me.AboutToolStripMenuItem})
        resources.ApplyResources(Me.ZusatzToolStripMenuItem, "ZusatzToolStripMenuItem")
        Me.ZusatzToolStripMenuItem.Name = "ZusatzToolStripMenuItem"
        '
        'HelpToolStripMenuItem
        '
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        '
        'tsmiSupportRequest
        '
        resources.ApplyResources(Me.tsmiSupportRequest, "tsmiSupportRequest")
        Me.tsmiSupportRequest.Name = "tsmiSupportRequest"
        '
        'AboutToolStripMenuItem
        '
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        '
        'ofdMain
        '
        resources.ApplyResources(Me.ofdMain, "ofdMain")
        Me.ofdMain.InitialDirectory = "c:\"
        '
        'epMain
        '
        Me.epMain.ContainerControl = Me
        '
        'ssMain
        '
        resources.ApplyResources(Me.ssMain, "ssMain")
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tsslblUser, Me.tsslblDeviceNum, Me.ToolStripStatusLabel4, Me.tsslblPower, Me.ToolStripStatusLabel3, Me.tsslblShaker, Me.tsslblActionStatus})
        Me.ssMain.Name = "ssMain"
        '
        'ToolStripStatusLabel1
        '
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        Me.ToolStripStatusLabel1.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'tsslblUser
        '
        Me.tsslblUser.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslblUser.Name = "tsslblUser"
        resources.ApplyResources(Me.tsslblUser, "tsslblUser")
        '
        'tsslblDeviceNum
        '
        Me.tsslblDeviceNum.Name = "tsslblDeviceNum"
        resources.ApplyResources(Me.tsslblDeviceNum, "tsslblDeviceNum")
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        resources.ApplyResources(Me.ToolStripStatusLabel4, "ToolStripStatusLabel4")
        '
        'tsslblPower
        '
        Me.tsslblPower.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsslblPower, "tsslblPower")
        Me.tsslblPower.Name = "tsslblPower"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel3.Margin = New System.Windows.Forms.Padding(2, 3, 0, 2)
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        resources.ApplyResources(Me.ToolStripStatusLabel3, "ToolStripStatusLabel3")
        '
        'tsslblShaker
        '
        Me.tsslblShaker.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsslblShaker, "tsslblShaker")
        Me.tsslblShaker.Name = "tsslblShaker"
        '
        'tsslblActionStatus
        '
        Me.tsslblActionStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.tsslblActionStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslblActionStatus.Margin = New System.Windows.Forms.Padding(2, 3, 0, 2)
        Me.tsslblActionStatus.Name = "tsslblActionStatus"
        resources.ApplyResources(Me.tsslblActionStatus, "tsslblActionStatus")
        Me.tsslblActionStatus.Spring = True
        '
        'ttMain
        '
        Me.ttMain.AutoPopDelay = 5000
        Me.ttMain.InitialDelay = 200
        Me.ttMain.ReshowDelay = 100
        '
        'fbdMain
        '
        resources.ApplyResources(Me.fbdMain, "fbdMain")
        '
        'tWatchUSB
        '
        Me.tWatchUSB.Interval = 1000
        '
        'ilOnOff
        '
        Me.ilOnOff.ImageStream = CType(resources.GetObject("ilOnOff.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilOnOff.TransparentColor = System.Drawing.Color.White
        Me.ilOnOff.Images.SetKeyName(0, "grünaus_klein.bmp")
        Me.ilOnOff.Images.SetKeyName(1, "grünan_klein.bmp")
        Me.ilOnOff.Images.SetKeyName(2, "rotaus_klein.bmp")
        Me.ilOnOff.Images.SetKeyName(3, "rotan_klein.bmp")
        '
        'tGetData
        '
        Me.tGetData.Interval = 500
        '
        'taCustomers
        '
        Me.taCustomers.ClearBeforeFill = True
        '
        'TableAdapterManager
        '
        Me.TableAdapterManager.AxisTableAdapter = Me.taAxis
        Me.TableAdapterManager.BackupDataSetBeforeUpdate = False
        Me.TableAdapterManager.CalibrationSetTableAdapter = Nothing
        Me.TableAdapterManager.ClassesTableAdapter = Me.taClasses
        Me.TableAdapterManager.CustomersTableAdapter = Me.taCustomers
        Me.TableAdapterManager.DevicesTableAdapter = Nothing
        Me.TableAdapterManager.FrequencyResponsesTableAdapter = Me.taFrequencyResponses
        Me.TableAdapterManager.MeasurementsTableAdapter = Me.taMeasurements
        Me.TableAdapterManager.MeasuringModesTableAdapter = Nothing
        Me.TableAdapterManager.MeasuringTypesTableAdapter = Nothing
        Me.TableAdapterManager.MountingsTableAdapter = Me.taMountings
        Me.TableAdapterManager.SensorsTableAdapter = Me.taSensors
        Me.TableAdapterManager.SensortypesTableAdapter = Me.taSensortypes
        Me.TableAdapterManager.TemplatesTableAdapter = Me.taTemplates
        Me.TableAdapterManager.UpdateOrder = Global.VC1xxCDB.VC1xxCDBDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete
        Me.TableAdapterManager.UsersTableAdapter = Me.taUsers
        '
        'taAxis
        '
        Me.taAxis.ClearBeforeFill = True
        '
        'taClasses
        '
        Me.taClasses.ClearBeforeFill = True
        '
        'taFrequencyResponses
        '
        Me.taFrequencyResponses.ClearBeforeFill = True
        '
        'taMeasurements
        '
        Me.taMeasurements.ClearBeforeFill = True
        '
        'taMountings
        '
        Me.taMountings.ClearBeforeFill = True
        '
        'taSensors
        '
        Me.taSensors.ClearBeforeFill = True
        '
        'taSensortypes
        '
        Me.taSensortypes.ClearBeforeFill = True
        '
        'taTemplates
        '
        Me.taTemplates.ClearBeforeFill = True
        '
        'taUsers
        '
        Me.taUsers.ClearBeforeFill = True
        '
        'taDevices
        '
        Me.taDevices.ClearBeforeFill = True
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ssMain)
        Me.Controls.Add(Me.scMain)
        Me.Controls.Add(Me.msMain)
        Me.MainMenuStrip = Me.msMain
        Me.Name = "frmMain"
        Me.scCustomers.Panel1.ResumeLayout(False)
        Me.scCustomers.Panel2.ResumeLayout(False)
        CType(Me.scCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scCustomers.ResumeLayout(False)
        CType(Me.bsCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VC1xxCDBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCustomerDetails.ResumeLayout(False)
        Me.gbCustomerDetails.PerformLayout()
        Me.gbCustomersSensors.ResumeLayout(False)
        CType(Me.dgvCustomers_Sensors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsSensortypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsAxis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsCustomers_Sensors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scSensortypes.Panel1.ResumeLayout(False)
        Me.scSensortypes.Panel2.ResumeLayout(False)
        CType(Me.scSensortypes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scSensortypes.ResumeLayout(False)
        Me.scTypesAndPicture.Panel1.ResumeLayout(False)
        Me.scTypesAndPicture.Panel2.ResumeLayout(False)
        CType(Me.scTypesAndPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scTypesAndPicture.ResumeLayout(False)
        CType(Me.pbPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSensortypesDetail.ResumeLayout(False)
        Me.gbSensortypesDetail.PerformLayout()
        Me.tcSensortypes.ResumeLayout(False)
        Me.tpReferenceData.ResumeLayout(False)
        Me.gbSensortypesOP.ResumeLayout(False)
        Me.gbSensortypesOP.PerformLayout()
        Me.gbSensortypesUpperLimits.ResumeLayout(False)
        Me.gbSensortypesUpperLimits.PerformLayout()
        Me.gbRefPoint2.ResumeLayout(False)
        Me.gbRefPoint2.PerformLayout()
        Me.gbRefPoint1.ResumeLayout(False)
        Me.gbRefPoint1.PerformLayout()
        Me.tpReferenceResponse.ResumeLayout(False)
        Me.tpReferenceResponse.PerformLayout()
        CType(Me.bsSensortypesFrequencyResponses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.msccSensortypes_FrequencyResponse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsCharts.ResumeLayout(False)
        CType(Me.bsMountings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsClasses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scSensors.Panel1.ResumeLayout(False)
        Me.scSensors.Panel1.PerformLayout()
        Me.scSensors.Panel2.ResumeLayout(False)
        CType(Me.scSensors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scSensors.ResumeLayout(False)
        CType(Me.dgvSensors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsSensors_Customers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsSensors.ResumeLayout(False)
        CType(Me.bsSensors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcSensors.ResumeLayout(False)
        Me.tpSensorsDetails.ResumeLayout(False)
        Me.gbSensorsLastCalibrationData.ResumeLayout(False)
        Me.gbSensorsLastCalibrationData.PerformLayout()
        Me.gbSensorsDetails.ResumeLayout(False)
        Me.gbSensorsDetails.PerformLayout()
        Me.tpSensorsTrendChart.ResumeLayout(False)
        Me.tpSensorsTrendChart.PerformLayout()
        CType(Me.msccSensorsTrend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpSensorsFrequencyResponse.ResumeLayout(False)
        Me.tpSensorsFrequencyResponse.PerformLayout()
        CType(Me.msccSensorsResponse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsSensors_FrequencyResponses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpSensorsAllMeasurements.ResumeLayout(False)
        Me.tpSensorsAllMeasurements.PerformLayout()
        CType(Me.dgvSensorsMeasurements, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsDevices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsSensors_Measurements, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scDevices.Panel1.ResumeLayout(False)
        Me.scDevices.Panel2.ResumeLayout(False)
        CType(Me.scDevices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scDevices.ResumeLayout(False)
        Me.gbDevices_Other.ResumeLayout(False)
        Me.gbDevices_Other.PerformLayout()
        Me.gbDevicesFixedFrequencies.ResumeLayout(False)
        Me.gbDevicesFixedFrequencies.PerformLayout()
        Me.gbDevicesSweep.ResumeLayout(False)
        Me.gbDevicesSweep.PerformLayout()
        CType(Me.msccDevicesSweep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDevicesDetails.ResumeLayout(False)
        Me.gbDevicesDetails.PerformLayout()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pDeviceControl.ResumeLayout(False)
        Me.pDeviceControl.PerformLayout()
        Me.DevicesPanel.ResumeLayout(False)
        CType(Me.pbDevicesMeasurement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.tbDevicesFrequency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcMain.ResumeLayout(False)
        Me.tpDevices.ResumeLayout(False)
        Me.tpDevices.PerformLayout()
        CType(Me.bnDevices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bnDevices.ResumeLayout(False)
        Me.bnDevices.PerformLayout()
        Me.tpCustomers.ResumeLayout(False)
        Me.tpCustomers.PerformLayout()
        CType(Me.bnCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bnCustomers.ResumeLayout(False)
        Me.bnCustomers.PerformLayout()
        Me.tpSensortypes.ResumeLayout(False)
        Me.tpSensortypes.PerformLayout()
        CType(Me.bnSensortypes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bnSensortypes.ResumeLayout(False)
        Me.bnSensortypes.PerformLayout()
        Me.tpSensors.ResumeLayout(False)
        Me.tpSensors.PerformLayout()
        CType(Me.bnSensors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bnSensors.ResumeLayout(False)
        Me.bnSensors.PerformLayout()
        CType(Me.bsSensortypes_Sensors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        CType(Me.epMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

        ' Under Mono, BindingSource.Sort throws until the binding source is initialized, and on a relation while the parent
        ' list is empty, so the sorts are set here, and the relation views (frequency responses, measurements) stay unsorted.
        Me.bsMountings.Sort = "Description"
        Me.bsSensors_Customers.Sort = "Name"
        Me.bsTemplates.Sort = "Description"
        Me.bsSensors.Sort = "SensortypeID, Serialnumber"
        ' Mono drops a relation's DataMember while the binding sources initialize, so it is set again here.
        Me.bsCustomers_Sensors.DataMember = "Customers_Sensors"
    End Sub
End Class
