Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Sie kann mit dem Windows Form-Designer geändert werden.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GainLabel As System.Windows.Forms.Label
        Dim NLabel As System.Windows.Forms.Label
        Dim AccuracyLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.VC1xxCDBDataSet = New VC1xxCDB.VC1xxCDBDataSet
        Me.bsTemplates = New System.Windows.Forms.BindingSource(Me.components)
        Me.taTemplates = New VC1xxCDB.VC1xxCDBDataSetTableAdapters.TemplatesTableAdapter
        Me.TableAdapterManager = New VC1xxCDB.VC1xxCDBDataSetTableAdapters.TableAdapterManager
        Me.taMeasuringModes = New VC1xxCDB.VC1xxCDBDataSetTableAdapters.MeasuringModesTableAdapter
        Me.taMountings = New VC1xxCDB.VC1xxCDBDataSetTableAdapters.MountingsTableAdapter
        Me.taUsers = New VC1xxCDB.VC1xxCDBDataSetTableAdapters.UsersTableAdapter
        Me.bnTemplates = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TemplatesBindingNavigatorSaveItem = New System.Windows.Forms.ToolStripButton
        Me.txtTemplatesDescription = New System.Windows.Forms.TextBox
        Me.chbxTemplatesOP = New System.Windows.Forms.CheckBox
        Me.chbxTemplatesReferencePoints = New System.Windows.Forms.CheckBox
        Me.chbxTemplatesSweep = New System.Windows.Forms.CheckBox
        Me.txtTemplatesSweepStartFrequency = New System.Windows.Forms.TextBox
        Me.txtTemplatesSweepStopFrequency = New System.Windows.Forms.TextBox
        Me.txtTemplatesSweepFlipFrequency = New System.Windows.Forms.TextBox
        Me.cbxTemplatesPoints = New System.Windows.Forms.ComboBox
        Me.chbxTemplatesFixedFrequencies = New System.Windows.Forms.CheckBox
        Me.txtF01 = New System.Windows.Forms.TextBox
        Me.txtF02 = New System.Windows.Forms.TextBox
        Me.txtF03 = New System.Windows.Forms.TextBox
        Me.txtF04 = New System.Windows.Forms.TextBox
        Me.txtF05 = New System.Windows.Forms.TextBox
        Me.txtF06 = New System.Windows.Forms.TextBox
        Me.txtF07 = New System.Windows.Forms.TextBox
        Me.txtF08 = New System.Windows.Forms.TextBox
        Me.txtF09 = New System.Windows.Forms.TextBox
        Me.txtF10 = New System.Windows.Forms.TextBox
        Me.txtF11 = New System.Windows.Forms.TextBox
        Me.txtF12 = New System.Windows.Forms.TextBox
        Me.txtF13 = New System.Windows.Forms.TextBox
        Me.txtF14 = New System.Windows.Forms.TextBox
        Me.txtF15 = New System.Windows.Forms.TextBox
        Me.txtF16 = New System.Windows.Forms.TextBox
        Me.txtF17 = New System.Windows.Forms.TextBox
        Me.txtF18 = New System.Windows.Forms.TextBox
        Me.txtF19 = New System.Windows.Forms.TextBox
        Me.txtF20 = New System.Windows.Forms.TextBox
        Me.txtF21 = New System.Windows.Forms.TextBox
        Me.txtF22 = New System.Windows.Forms.TextBox
        Me.txtF23 = New System.Windows.Forms.TextBox
        Me.txtF24 = New System.Windows.Forms.TextBox
        Me.txtF25 = New System.Windows.Forms.TextBox
        Me.tcSettings = New System.Windows.Forms.TabControl
        Me.tpGeneral = New System.Windows.Forms.TabPage
        Me.gbWarmuptime = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtWarmup = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbxConvidence = New System.Windows.Forms.ComboBox
        Me.gbProgramLanguage = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.rbLangGerman = New System.Windows.Forms.RadioButton
        Me.rbLangEnglish = New System.Windows.Forms.RadioButton
        Me.chbxLanguageAutomatic = New System.Windows.Forms.CheckBox
        Me.gbVC1xx = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.rbVC1xxOff = New System.Windows.Forms.RadioButton
        Me.rbVC1xxOn = New System.Windows.Forms.RadioButton
        Me.gbUnitsSensotypes = New System.Windows.Forms.GroupBox
        Me.rbImperial = New System.Windows.Forms.RadioButton
        Me.rbMetric = New System.Windows.Forms.RadioButton
        Me.gbApplication = New System.Windows.Forms.GroupBox
        Me.rbCalLab = New System.Windows.Forms.RadioButton
        Me.rbInternal = New System.Windows.Forms.RadioButton
        Me.gbMainWindow = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.rbLastSize = New System.Windows.Forms.RadioButton
        Me.rbMaximized = New System.Windows.Forms.RadioButton
        Me.gbCompany = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.pbLogo = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCompanyEmail = New System.Windows.Forms.TextBox
        Me.txtCompanyWeb = New System.Windows.Forms.TextBox
        Me.txtCompanyFax = New System.Windows.Forms.TextBox
        Me.txtCompanyTel = New System.Windows.Forms.TextBox
        Me.txtCompanyLand = New System.Windows.Forms.TextBox
        Me.txtCompanyTown = New System.Windows.Forms.TextBox
        Me.txtCompnayZip = New System.Windows.Forms.TextBox
        Me.txtCompanyStreet = New System.Windows.Forms.TextBox
        Me.txtCompany = New System.Windows.Forms.TextBox
        Me.tpDatabase = New System.Windows.Forms.TabPage
        Me.gbMountings = New System.Windows.Forms.GroupBox
        Me.lbMountings = New System.Windows.Forms.ListBox
        Me.bsMountings = New System.Windows.Forms.BindingSource(Me.components)
        Me.gbMountingsDetails = New System.Windows.Forms.GroupBox
        Me.txtMountingsNo = New System.Windows.Forms.TextBox
        Me.lblMountingsDescription = New System.Windows.Forms.Label
        Me.lblMountingsNo = New System.Windows.Forms.Label
        Me.txtMountingsDescription = New System.Windows.Forms.TextBox
        Me.bnMountings = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.bniMountingsAdd = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorCountItem2 = New System.Windows.Forms.ToolStripLabel
        Me.bniMountingsDelete = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveFirstItem2 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem2 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem2 = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem2 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem2 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnMountingsSave = New System.Windows.Forms.ToolStripButton
        Me.gbDatabasePath = New System.Windows.Forms.GroupBox
        Me.llblDatabasePath = New System.Windows.Forms.LinkLabel
        Me.gbUsers = New System.Windows.Forms.GroupBox
        Me.gbUsersDetails = New System.Windows.Forms.GroupBox
        Me.txtUsersNo = New System.Windows.Forms.TextBox
        Me.bsUsers = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtUsersName = New System.Windows.Forms.TextBox
        Me.btnChangePW = New System.Windows.Forms.Button
        Me.txtUserPassword = New System.Windows.Forms.TextBox
        Me.lblUsersSign = New System.Windows.Forms.Label
        Me.pbSign = New System.Windows.Forms.PictureBox
        Me.lblUsersNo = New System.Windows.Forms.Label
        Me.lblUseresPW = New System.Windows.Forms.Label
        Me.lblUsersName = New System.Windows.Forms.Label
        Me.lbUsers = New System.Windows.Forms.ListBox
        Me.bnUsers = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel
        Me.bniUsersDelete = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveFirstItem1 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem1 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem1 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem1 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.bniUsersAdd = New System.Windows.Forms.ToolStripButton
        Me.tsbtnUserSave = New System.Windows.Forms.ToolStripButton
        Me.tpTemplates = New System.Windows.Forms.TabPage
        Me.lbTemplates = New System.Windows.Forms.ListBox
        Me.gbTemplatesDetails = New System.Windows.Forms.GroupBox
        Me.rbHigh = New System.Windows.Forms.RadioButton
        Me.rbLow = New System.Windows.Forms.RadioButton
        Me.cbxTemplatesN = New System.Windows.Forms.ComboBox
        Me.cbxTemplatesGain = New System.Windows.Forms.ComboBox
        Me.txtTemplatesNo = New System.Windows.Forms.TextBox
        Me.lblMeasuringMode = New System.Windows.Forms.Label
        Me.cbxMeasuringMode = New System.Windows.Forms.ComboBox
        Me.bnMeasuringModes = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblTemplatesDescription = New System.Windows.Forms.Label
        Me.gbTemplatesFixedFrequencies = New System.Windows.Forms.GroupBox
        Me.lblF16_20 = New System.Windows.Forms.Label
        Me.lblF21_25 = New System.Windows.Forms.Label
        Me.lblF11_15 = New System.Windows.Forms.Label
        Me.lblF6_10 = New System.Windows.Forms.Label
        Me.lblF1_5 = New System.Windows.Forms.Label
        Me.lblTemplatesFixedFrequencies = New System.Windows.Forms.Label
        Me.lblTemplatesSweep = New System.Windows.Forms.Label
        Me.lblTemplatesNo = New System.Windows.Forms.Label
        Me.gbTemplatesSweep = New System.Windows.Forms.GroupBox
        Me.lblTemplatesPoints = New System.Windows.Forms.Label
        Me.rbTemplatesLinear = New System.Windows.Forms.RadioButton
        Me.rbTemplatesGeometric = New System.Windows.Forms.RadioButton
        Me.lblTemplatesIncrease = New System.Windows.Forms.Label
        Me.lblTemplatesFlipF = New System.Windows.Forms.Label
        Me.lblTemplatesStopF = New System.Windows.Forms.Label
        Me.lblTemplatesStartF = New System.Windows.Forms.Label
        Me.lblTemplatesReferencePoints = New System.Windows.Forms.Label
        Me.lblTemplatesOP = New System.Windows.Forms.Label
        Me.tpReport = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbLastSettings = New System.Windows.Forms.RadioButton
        Me.rbPresettings = New System.Windows.Forms.RadioButton
        Me.gbProtokolPresettings = New System.Windows.Forms.GroupBox
        Me.gbReportSettings = New System.Windows.Forms.GroupBox
        Me.gbType = New System.Windows.Forms.GroupBox
        Me.rbListProtocol = New System.Windows.Forms.RadioButton
        Me.rbSingleProtocol = New System.Windows.Forms.RadioButton
        Me.gbLanguage = New System.Windows.Forms.GroupBox
        Me.rbEnglish = New System.Windows.Forms.RadioButton
        Me.rbGerman = New System.Windows.Forms.RadioButton
        Me.chbxBarcode = New System.Windows.Forms.CheckBox
        Me.chbxHeaderFooter = New System.Windows.Forms.CheckBox
        Me.chbxMeasurmentDescription = New System.Windows.Forms.CheckBox
        Me.chbxSensortype = New System.Windows.Forms.CheckBox
        Me.chbxFixedSweep = New System.Windows.Forms.CheckBox
        Me.chbxSweep = New System.Windows.Forms.CheckBox
        Me.chbxSingleMeasurement = New System.Windows.Forms.CheckBox
        Me.gbFixedSweepSettings = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.rbFixedSweepUnit = New System.Windows.Forms.RadioButton
        Me.rbFixedSweepPercent = New System.Windows.Forms.RadioButton
        Me.rbFixedSweepDB = New System.Windows.Forms.RadioButton
        Me.chbxFixedSweepChart = New System.Windows.Forms.CheckBox
        Me.chbxFixedSweepTable = New System.Windows.Forms.CheckBox
        Me.gbSweepSettings = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.rbSweepUnit = New System.Windows.Forms.RadioButton
        Me.rbSweepPercent = New System.Windows.Forms.RadioButton
        Me.rbSweepDB = New System.Windows.Forms.RadioButton
        Me.chbxSweepChart = New System.Windows.Forms.CheckBox
        Me.chbxSweepTable = New System.Windows.Forms.CheckBox
        Me.epSettings = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SignPictureBox = New System.Windows.Forms.PictureBox
        Me.ttSettings = New System.Windows.Forms.ToolTip(Me.components)
        Me.ofdSettings = New System.Windows.Forms.OpenFileDialog
        Me.fbdSettings = New System.Windows.Forms.FolderBrowserDialog
        GainLabel = New System.Windows.Forms.Label
        NLabel = New System.Windows.Forms.Label
        AccuracyLabel = New System.Windows.Forms.Label
        CType(Me.VC1xxCDBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bnTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bnTemplates.SuspendLayout()
        Me.tcSettings.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.gbWarmuptime.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbProgramLanguage.SuspendLayout()
        Me.gbVC1xx.SuspendLayout()
        Me.gbUnitsSensotypes.SuspendLayout()
        Me.gbApplication.SuspendLayout()
        Me.gbMainWindow.SuspendLayout()
        Me.gbCompany.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpDatabase.SuspendLayout()
        Me.gbMountings.SuspendLayout()
        CType(Me.bsMountings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMountingsDetails.SuspendLayout()
        CType(Me.bnMountings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bnMountings.SuspendLayout()
        Me.gbDatabasePath.SuspendLayout()
        Me.gbUsers.SuspendLayout()
        Me.gbUsersDetails.SuspendLayout()
        CType(Me.bsUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bnUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bnUsers.SuspendLayout()
        Me.tpTemplates.SuspendLayout()
        Me.gbTemplatesDetails.SuspendLayout()
        CType(Me.bnMeasuringModes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTemplatesFixedFrequencies.SuspendLayout()
        Me.gbTemplatesSweep.SuspendLayout()
        Me.tpReport.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbProtokolPresettings.SuspendLayout()
        Me.gbReportSettings.SuspendLayout()
        Me.gbType.SuspendLayout()
        Me.gbLanguage.SuspendLayout()
        Me.gbFixedSweepSettings.SuspendLayout()
        Me.gbSweepSettings.SuspendLayout()
        CType(Me.epSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SignPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GainLabel
        '
        resources.ApplyResources(GainLabel, "GainLabel")
        GainLabel.Name = "GainLabel"
        '
        'NLabel
        '
        resources.ApplyResources(NLabel, "NLabel")
        NLabel.Name = "NLabel"
        '
        'AccuracyLabel
        '
        resources.ApplyResources(AccuracyLabel, "AccuracyLabel")
        AccuracyLabel.Name = "AccuracyLabel"
        '
        'OK_Button
        '
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'VC1xxCDBDataSet
        '
        Me.VC1xxCDBDataSet.DataSetName = "VC1xxCDBDataSet"
        Me.VC1xxCDBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'bsTemplates
        '
        Me.bsTemplates.DataMember = "Templates"
        Me.bsTemplates.DataSource = Me.VC1xxCDBDataSet
        Me.bsTemplates.Sort = ""
        '
        'taTemplates
        '
        Me.taTemplates.ClearBeforeFill = True
        '
        'TableAdapterManager
        '
        Me.TableAdapterManager.AxisTableAdapter = Nothing
        Me.TableAdapterManager.BackupDataSetBeforeUpdate = False
        Me.TableAdapterManager.CalibrationSetTableAdapter = Nothing
        Me.TableAdapterManager.ClassesTableAdapter = Nothing
        Me.TableAdapterManager.CustomersTableAdapter = Nothing
        Me.TableAdapterManager.DevicesTableAdapter = Nothing
        Me.TableAdapterManager.FrequencyResponsesTableAdapter = Nothing
        Me.TableAdapterManager.MeasurementsTableAdapter = Nothing
        Me.TableAdapterManager.MeasuringModesTableAdapter = Me.taMeasuringModes
        Me.TableAdapterManager.MeasuringTypesTableAdapter = Nothing
        Me.TableAdapterManager.MountingsTableAdapter = Me.taMountings
        Me.TableAdapterManager.SensorsTableAdapter = Nothing
        Me.TableAdapterManager.SensortypesTableAdapter = Nothing
        Me.TableAdapterManager.TemplatesTableAdapter = Me.taTemplates
        Me.TableAdapterManager.UpdateOrder = VC1xxCDB.VC1xxCDBDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete
        Me.TableAdapterManager.UsersTableAdapter = Me.taUsers
        '
        'taMeasuringModes
        '
        Me.taMeasuringModes.ClearBeforeFill = True
        '
        'taMountings
        '
        Me.taMountings.ClearBeforeFill = True
        '
        'taUsers
        '
        Me.taUsers.ClearBeforeFill = True
        '
        'bnTemplates
        '
        Me.bnTemplates.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.bnTemplates.BindingSource = Me.bsTemplates
        Me.bnTemplates.CountItem = Me.BindingNavigatorCountItem
        Me.bnTemplates.CountItemFormat = "/ {0}"
        Me.bnTemplates.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.bnTemplates.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem, Me.TemplatesBindingNavigatorSaveItem})
        resources.ApplyResources(Me.bnTemplates, "bnTemplates")
        Me.bnTemplates.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.bnTemplates.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.bnTemplates.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.bnTemplates.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.bnTemplates.Name = "bnTemplates"
        Me.bnTemplates.PositionItem = Me.BindingNavigatorPositionItem
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorAddNewItem, "BindingNavigatorAddNewItem")
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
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
        'TemplatesBindingNavigatorSaveItem
        '
        Me.TemplatesBindingNavigatorSaveItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TemplatesBindingNavigatorSaveItem, "TemplatesBindingNavigatorSaveItem")
        Me.TemplatesBindingNavigatorSaveItem.Name = "TemplatesBindingNavigatorSaveItem"
        '
        'txtTemplatesDescription
        '
        Me.txtTemplatesDescription.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "Description", True))
        Me.epSettings.SetIconAlignment(Me.txtTemplatesDescription, CType(resources.GetObject("txtTemplatesDescription.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.epSettings.SetIconPadding(Me.txtTemplatesDescription, CType(resources.GetObject("txtTemplatesDescription.IconPadding"), Integer))
        resources.ApplyResources(Me.txtTemplatesDescription, "txtTemplatesDescription")
        Me.txtTemplatesDescription.Name = "txtTemplatesDescription"
        Me.ttSettings.SetToolTip(Me.txtTemplatesDescription, resources.GetString("txtTemplatesDescription.ToolTip"))
        '
        'chbxTemplatesOP
        '
        resources.ApplyResources(Me.chbxTemplatesOP, "chbxTemplatesOP")
        Me.chbxTemplatesOP.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bsTemplates, "OperationPoint", True))
        Me.chbxTemplatesOP.Name = "chbxTemplatesOP"
        Me.chbxTemplatesOP.UseVisualStyleBackColor = True
        '
        'chbxTemplatesReferencePoints
        '
        resources.ApplyResources(Me.chbxTemplatesReferencePoints, "chbxTemplatesReferencePoints")
        Me.chbxTemplatesReferencePoints.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bsTemplates, "ReferencePoints", True))
        Me.chbxTemplatesReferencePoints.Name = "chbxTemplatesReferencePoints"
        Me.chbxTemplatesReferencePoints.UseVisualStyleBackColor = True
        '
        'chbxTemplatesSweep
        '
        resources.ApplyResources(Me.chbxTemplatesSweep, "chbxTemplatesSweep")
        Me.chbxTemplatesSweep.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bsTemplates, "Sweep", True))
        Me.chbxTemplatesSweep.Name = "chbxTemplatesSweep"
        Me.chbxTemplatesSweep.UseVisualStyleBackColor = True
        '
        'txtTemplatesSweepStartFrequency
        '
        Me.txtTemplatesSweepStartFrequency.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "StartFrequency", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtTemplatesSweepStartFrequency, "txtTemplatesSweepStartFrequency")
        Me.txtTemplatesSweepStartFrequency.Name = "txtTemplatesSweepStartFrequency"
        '
        'txtTemplatesSweepStopFrequency
        '
        Me.txtTemplatesSweepStopFrequency.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "StopFrequency", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtTemplatesSweepStopFrequency, "txtTemplatesSweepStopFrequency")
        Me.txtTemplatesSweepStopFrequency.Name = "txtTemplatesSweepStopFrequency"
        '
        'txtTemplatesSweepFlipFrequency
        '
        Me.txtTemplatesSweepFlipFrequency.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "FlipFrequency", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtTemplatesSweepFlipFrequency, "txtTemplatesSweepFlipFrequency")
        Me.txtTemplatesSweepFlipFrequency.Name = "txtTemplatesSweepFlipFrequency"
        '
        'cbxTemplatesPoints
        '
        Me.cbxTemplatesPoints.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "Points", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        Me.cbxTemplatesPoints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTemplatesPoints.FormattingEnabled = True
        Me.epSettings.SetIconPadding(Me.cbxTemplatesPoints, CType(resources.GetObject("cbxTemplatesPoints.IconPadding"), Integer))
        Me.cbxTemplatesPoints.Items.AddRange(New Object() {resources.GetString("cbxTemplatesPoints.Items"), resources.GetString("cbxTemplatesPoints.Items1"), resources.GetString("cbxTemplatesPoints.Items2"), resources.GetString("cbxTemplatesPoints.Items3"), resources.GetString("cbxTemplatesPoints.Items4")})
        resources.ApplyResources(Me.cbxTemplatesPoints, "cbxTemplatesPoints")
        Me.cbxTemplatesPoints.Name = "cbxTemplatesPoints"
        '
        'chbxTemplatesFixedFrequencies
        '
        resources.ApplyResources(Me.chbxTemplatesFixedFrequencies, "chbxTemplatesFixedFrequencies")
        Me.chbxTemplatesFixedFrequencies.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bsTemplates, "Fixed", True))
        Me.chbxTemplatesFixedFrequencies.Name = "chbxTemplatesFixedFrequencies"
        Me.chbxTemplatesFixedFrequencies.UseVisualStyleBackColor = True
        '
        'txtF01
        '
        Me.txtF01.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F1", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF01, "txtF01")
        Me.txtF01.Name = "txtF01"
        '
        'txtF02
        '
        Me.txtF02.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F2", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF02, "txtF02")
        Me.txtF02.Name = "txtF02"
        '
        'txtF03
        '
        Me.txtF03.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F3", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF03, "txtF03")
        Me.txtF03.Name = "txtF03"
        '
        'txtF04
        '
        Me.txtF04.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F4", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF04, "txtF04")
        Me.txtF04.Name = "txtF04"
        '
        'txtF05
        '
        Me.txtF05.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F5", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF05, "txtF05")
        Me.txtF05.Name = "txtF05"
        '
        'txtF06
        '
        Me.txtF06.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F6", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF06, "txtF06")
        Me.txtF06.Name = "txtF06"
        '
        'txtF07
        '
        Me.txtF07.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F7", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF07, "txtF07")
        Me.txtF07.Name = "txtF07"
        '
        'txtF08
        '
        Me.txtF08.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F8", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF08, "txtF08")
        Me.txtF08.Name = "txtF08"
        '
        'txtF09
        '
        Me.txtF09.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F9", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF09, "txtF09")
        Me.txtF09.Name = "txtF09"
        '
        'txtF10
        '
        Me.txtF10.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F10", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF10, "txtF10")
        Me.txtF10.Name = "txtF10"
        '
        'txtF11
        '
        Me.txtF11.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F11", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF11, "txtF11")
        Me.txtF11.Name = "txtF11"
        '
        'txtF12
        '
        Me.txtF12.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F12", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF12, "txtF12")
        Me.txtF12.Name = "txtF12"
        '
        'txtF13
        '
        Me.txtF13.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F13", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF13, "txtF13")
        Me.txtF13.Name = "txtF13"
        '
        'txtF14
        '
        Me.txtF14.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F14", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF14, "txtF14")
        Me.txtF14.Name = "txtF14"
        '
        'txtF15
        '
        Me.txtF15.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F15", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF15, "txtF15")
        Me.txtF15.Name = "txtF15"
        '
        'txtF16
        '
        Me.txtF16.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F16", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF16, "txtF16")
        Me.txtF16.Name = "txtF16"
        '
        'txtF17
        '
        Me.txtF17.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F17", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF17, "txtF17")
        Me.txtF17.Name = "txtF17"
        '
        'txtF18
        '
        Me.txtF18.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F18", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF18, "txtF18")
        Me.txtF18.Name = "txtF18"
        '
        'txtF19
        '
        Me.txtF19.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F19", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF19, "txtF19")
        Me.txtF19.Name = "txtF19"
        '
        'txtF20
        '
        Me.txtF20.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F20", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF20, "txtF20")
        Me.txtF20.Name = "txtF20"
        '
        'txtF21
        '
        Me.txtF21.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F21", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF21, "txtF21")
        Me.txtF21.Name = "txtF21"
        '
        'txtF22
        '
        Me.txtF22.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F22", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF22, "txtF22")
        Me.txtF22.Name = "txtF22"
        '
        'txtF23
        '
        Me.txtF23.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F23", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF23, "txtF23")
        Me.txtF23.Name = "txtF23"
        '
        'txtF24
        '
        Me.txtF24.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F24", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF24, "txtF24")
        Me.txtF24.Name = "txtF24"
        '
        'txtF25
        '
        Me.txtF25.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "F25", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "-", "#"))
        resources.ApplyResources(Me.txtF25, "txtF25")
        Me.txtF25.Name = "txtF25"
        '
        'tcSettings
        '
        resources.ApplyResources(Me.tcSettings, "tcSettings")
        Me.tcSettings.Controls.Add(Me.tpGeneral)
        Me.tcSettings.Controls.Add(Me.tpDatabase)
        Me.tcSettings.Controls.Add(Me.tpTemplates)
        Me.tcSettings.Controls.Add(Me.tpReport)
        Me.tcSettings.Name = "tcSettings"
        Me.tcSettings.SelectedIndex = 0
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.gbWarmuptime)
        Me.tpGeneral.Controls.Add(Me.GroupBox2)
        Me.tpGeneral.Controls.Add(Me.gbProgramLanguage)
        Me.tpGeneral.Controls.Add(Me.gbVC1xx)
        Me.tpGeneral.Controls.Add(Me.gbUnitsSensotypes)
        Me.tpGeneral.Controls.Add(Me.gbApplication)
        Me.tpGeneral.Controls.Add(Me.gbMainWindow)
        Me.tpGeneral.Controls.Add(Me.gbCompany)
        resources.ApplyResources(Me.tpGeneral, "tpGeneral")
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'gbWarmuptime
        '
        Me.gbWarmuptime.Controls.Add(Me.Label14)
        Me.gbWarmuptime.Controls.Add(Me.txtWarmup)
        resources.ApplyResources(Me.gbWarmuptime, "gbWarmuptime")
        Me.gbWarmuptime.Name = "gbWarmuptime"
        Me.gbWarmuptime.TabStop = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txtWarmup
        '
        resources.ApplyResources(Me.txtWarmup, "txtWarmup")
        Me.txtWarmup.Name = "txtWarmup"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.cbxConvidence)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'cbxConvidence
        '
        Me.cbxConvidence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxConvidence.FormattingEnabled = True
        Me.cbxConvidence.Items.AddRange(New Object() {resources.GetString("cbxConvidence.Items"), resources.GetString("cbxConvidence.Items1"), resources.GetString("cbxConvidence.Items2"), resources.GetString("cbxConvidence.Items3"), resources.GetString("cbxConvidence.Items4")})
        resources.ApplyResources(Me.cbxConvidence, "cbxConvidence")
        Me.cbxConvidence.Name = "cbxConvidence"
        '
        'gbProgramLanguage
        '
        Me.gbProgramLanguage.Controls.Add(Me.Label13)
        Me.gbProgramLanguage.Controls.Add(Me.rbLangGerman)
        Me.gbProgramLanguage.Controls.Add(Me.rbLangEnglish)
        Me.gbProgramLanguage.Controls.Add(Me.chbxLanguageAutomatic)
        resources.ApplyResources(Me.gbProgramLanguage, "gbProgramLanguage")
        Me.gbProgramLanguage.Name = "gbProgramLanguage"
        Me.gbProgramLanguage.TabStop = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'rbLangGerman
        '
        resources.ApplyResources(Me.rbLangGerman, "rbLangGerman")
        Me.rbLangGerman.Name = "rbLangGerman"
        Me.rbLangGerman.TabStop = True
        Me.rbLangGerman.UseVisualStyleBackColor = True
        '
        'rbLangEnglish
        '
        resources.ApplyResources(Me.rbLangEnglish, "rbLangEnglish")
        Me.rbLangEnglish.Name = "rbLangEnglish"
        Me.rbLangEnglish.TabStop = True
        Me.rbLangEnglish.UseVisualStyleBackColor = True
        '
        'chbxLanguageAutomatic
        '
        resources.ApplyResources(Me.chbxLanguageAutomatic, "chbxLanguageAutomatic")
        Me.chbxLanguageAutomatic.Name = "chbxLanguageAutomatic"
        Me.chbxLanguageAutomatic.UseVisualStyleBackColor = True
        '
        'gbVC1xx
        '
        Me.gbVC1xx.Controls.Add(Me.Label9)
        Me.gbVC1xx.Controls.Add(Me.rbVC1xxOff)
        Me.gbVC1xx.Controls.Add(Me.rbVC1xxOn)
        resources.ApplyResources(Me.gbVC1xx, "gbVC1xx")
        Me.gbVC1xx.Name = "gbVC1xx"
        Me.gbVC1xx.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'rbVC1xxOff
        '
        resources.ApplyResources(Me.rbVC1xxOff, "rbVC1xxOff")
        Me.rbVC1xxOff.Name = "rbVC1xxOff"
        Me.rbVC1xxOff.TabStop = True
        Me.rbVC1xxOff.UseVisualStyleBackColor = True
        '
        'rbVC1xxOn
        '
        resources.ApplyResources(Me.rbVC1xxOn, "rbVC1xxOn")
        Me.rbVC1xxOn.Name = "rbVC1xxOn"
        Me.rbVC1xxOn.TabStop = True
        Me.rbVC1xxOn.UseVisualStyleBackColor = True
        '
        'gbUnitsSensotypes
        '
        Me.gbUnitsSensotypes.Controls.Add(Me.rbImperial)
        Me.gbUnitsSensotypes.Controls.Add(Me.rbMetric)
        resources.ApplyResources(Me.gbUnitsSensotypes, "gbUnitsSensotypes")
        Me.gbUnitsSensotypes.Name = "gbUnitsSensotypes"
        Me.gbUnitsSensotypes.TabStop = False
        '
        'rbImperial
        '
        resources.ApplyResources(Me.rbImperial, "rbImperial")
        Me.rbImperial.Name = "rbImperial"
        Me.rbImperial.TabStop = True
        Me.rbImperial.UseVisualStyleBackColor = True
        '
        'rbMetric
        '
        resources.ApplyResources(Me.rbMetric, "rbMetric")
        Me.rbMetric.Name = "rbMetric"
        Me.rbMetric.TabStop = True
        Me.rbMetric.UseVisualStyleBackColor = True
        '
        'gbApplication
        '
        Me.gbApplication.Controls.Add(Me.rbCalLab)
        Me.gbApplication.Controls.Add(Me.rbInternal)
        resources.ApplyResources(Me.gbApplication, "gbApplication")
        Me.gbApplication.Name = "gbApplication"
        Me.gbApplication.TabStop = False
        '
        'rbCalLab
        '
        resources.ApplyResources(Me.rbCalLab, "rbCalLab")
        Me.rbCalLab.Name = "rbCalLab"
        Me.rbCalLab.TabStop = True
        Me.rbCalLab.UseVisualStyleBackColor = True
        '
        'rbInternal
        '
        resources.ApplyResources(Me.rbInternal, "rbInternal")
        Me.rbInternal.Name = "rbInternal"
        Me.rbInternal.TabStop = True
        Me.rbInternal.UseVisualStyleBackColor = True
        '
        'gbMainWindow
        '
        Me.gbMainWindow.Controls.Add(Me.Label8)
        Me.gbMainWindow.Controls.Add(Me.rbLastSize)
        Me.gbMainWindow.Controls.Add(Me.rbMaximized)
        resources.ApplyResources(Me.gbMainWindow, "gbMainWindow")
        Me.gbMainWindow.Name = "gbMainWindow"
        Me.gbMainWindow.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'rbLastSize
        '
        resources.ApplyResources(Me.rbLastSize, "rbLastSize")
        Me.rbLastSize.Name = "rbLastSize"
        Me.rbLastSize.TabStop = True
        Me.rbLastSize.UseVisualStyleBackColor = True
        '
        'rbMaximized
        '
        resources.ApplyResources(Me.rbMaximized, "rbMaximized")
        Me.rbMaximized.Name = "rbMaximized"
        Me.rbMaximized.TabStop = True
        Me.rbMaximized.UseVisualStyleBackColor = True
        '
        'gbCompany
        '
        Me.gbCompany.Controls.Add(Me.Label7)
        Me.gbCompany.Controls.Add(Me.pbLogo)
        Me.gbCompany.Controls.Add(Me.Label6)
        Me.gbCompany.Controls.Add(Me.Label5)
        Me.gbCompany.Controls.Add(Me.Label4)
        Me.gbCompany.Controls.Add(Me.Label3)
        Me.gbCompany.Controls.Add(Me.Label2)
        Me.gbCompany.Controls.Add(Me.Label1)
        Me.gbCompany.Controls.Add(Me.txtCompanyEmail)
        Me.gbCompany.Controls.Add(Me.txtCompanyWeb)
        Me.gbCompany.Controls.Add(Me.txtCompanyFax)
        Me.gbCompany.Controls.Add(Me.txtCompanyTel)
        Me.gbCompany.Controls.Add(Me.txtCompanyLand)
        Me.gbCompany.Controls.Add(Me.txtCompanyTown)
        Me.gbCompany.Controls.Add(Me.txtCompnayZip)
        Me.gbCompany.Controls.Add(Me.txtCompanyStreet)
        Me.gbCompany.Controls.Add(Me.txtCompany)
        resources.ApplyResources(Me.gbCompany, "gbCompany")
        Me.gbCompany.Name = "gbCompany"
        Me.gbCompany.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'pbLogo
        '
        Me.pbLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbLogo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.pbLogo, "pbLogo")
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.TabStop = False
        Me.ttSettings.SetToolTip(Me.pbLogo, resources.GetString("pbLogo.ToolTip"))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtCompanyEmail
        '
        resources.ApplyResources(Me.txtCompanyEmail, "txtCompanyEmail")
        Me.txtCompanyEmail.Name = "txtCompanyEmail"
        Me.ttSettings.SetToolTip(Me.txtCompanyEmail, resources.GetString("txtCompanyEmail.ToolTip"))
        '
        'txtCompanyWeb
        '
        resources.ApplyResources(Me.txtCompanyWeb, "txtCompanyWeb")
        Me.txtCompanyWeb.Name = "txtCompanyWeb"
        Me.ttSettings.SetToolTip(Me.txtCompanyWeb, resources.GetString("txtCompanyWeb.ToolTip"))
        '
        'txtCompanyFax
        '
        resources.ApplyResources(Me.txtCompanyFax, "txtCompanyFax")
        Me.txtCompanyFax.Name = "txtCompanyFax"
        Me.ttSettings.SetToolTip(Me.txtCompanyFax, resources.GetString("txtCompanyFax.ToolTip"))
        '
        'txtCompanyTel
        '
        resources.ApplyResources(Me.txtCompanyTel, "txtCompanyTel")
        Me.txtCompanyTel.Name = "txtCompanyTel"
        Me.ttSettings.SetToolTip(Me.txtCompanyTel, resources.GetString("txtCompanyTel.ToolTip"))
        '
        'txtCompanyLand
        '
        resources.ApplyResources(Me.txtCompanyLand, "txtCompanyLand")
        Me.txtCompanyLand.Name = "txtCompanyLand"
        Me.ttSettings.SetToolTip(Me.txtCompanyLand, resources.GetString("txtCompanyLand.ToolTip"))
        '
        'txtCompanyTown
        '
        resources.ApplyResources(Me.txtCompanyTown, "txtCompanyTown")
        Me.txtCompanyTown.Name = "txtCompanyTown"
        Me.ttSettings.SetToolTip(Me.txtCompanyTown, resources.GetString("txtCompanyTown.ToolTip"))
        '
        'txtCompnayZip
        '
        resources.ApplyResources(Me.txtCompnayZip, "txtCompnayZip")
        Me.txtCompnayZip.Name = "txtCompnayZip"
        Me.ttSettings.SetToolTip(Me.txtCompnayZip, resources.GetString("txtCompnayZip.ToolTip"))
        '
        'txtCompanyStreet
        '
        resources.ApplyResources(Me.txtCompanyStreet, "txtCompanyStreet")
        Me.txtCompanyStreet.Name = "txtCompanyStreet"
        Me.ttSettings.SetToolTip(Me.txtCompanyStreet, resources.GetString("txtCompanyStreet.ToolTip"))
        '
        'txtCompany
        '
        Me.txtCompany.AcceptsReturn = True
        resources.ApplyResources(Me.txtCompany, "txtCompany")
        Me.txtCompany.Name = "txtCompany"
        Me.ttSettings.SetToolTip(Me.txtCompany, resources.GetString("txtCompany.ToolTip"))
        '
        'tpDatabase
        '
        Me.tpDatabase.Controls.Add(Me.gbMountings)
        Me.tpDatabase.Controls.Add(Me.gbDatabasePath)
        Me.tpDatabase.Controls.Add(Me.gbUsers)
        resources.ApplyResources(Me.tpDatabase, "tpDatabase")
        Me.tpDatabase.Name = "tpDatabase"
        Me.tpDatabase.UseVisualStyleBackColor = True
        '
        'gbMountings
        '
        Me.gbMountings.Controls.Add(Me.lbMountings)
        Me.gbMountings.Controls.Add(Me.gbMountingsDetails)
        Me.gbMountings.Controls.Add(Me.bnMountings)
        resources.ApplyResources(Me.gbMountings, "gbMountings")
        Me.gbMountings.Name = "gbMountings"
        Me.gbMountings.TabStop = False
        '
        'lbMountings
        '
        Me.lbMountings.DataSource = Me.bsMountings
        Me.lbMountings.DisplayMember = "Description"
        Me.lbMountings.FormattingEnabled = True
        resources.ApplyResources(Me.lbMountings, "lbMountings")
        Me.lbMountings.Name = "lbMountings"
        Me.ttSettings.SetToolTip(Me.lbMountings, resources.GetString("lbMountings.ToolTip"))
        Me.lbMountings.ValueMember = "No"
        '
        'bsMountings
        '
        Me.bsMountings.DataMember = "Mountings"
        Me.bsMountings.DataSource = Me.VC1xxCDBDataSet
        Me.bsMountings.Sort = ""
        '
        'gbMountingsDetails
        '
        Me.gbMountingsDetails.Controls.Add(Me.txtMountingsNo)
        Me.gbMountingsDetails.Controls.Add(Me.lblMountingsDescription)
        Me.gbMountingsDetails.Controls.Add(Me.lblMountingsNo)
        Me.gbMountingsDetails.Controls.Add(Me.txtMountingsDescription)
        resources.ApplyResources(Me.gbMountingsDetails, "gbMountingsDetails")
        Me.gbMountingsDetails.Name = "gbMountingsDetails"
        Me.gbMountingsDetails.TabStop = False
        '
        'txtMountingsNo
        '
        Me.txtMountingsNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsMountings, "No", True))
        resources.ApplyResources(Me.txtMountingsNo, "txtMountingsNo")
        Me.txtMountingsNo.Name = "txtMountingsNo"
        Me.txtMountingsNo.ReadOnly = True
        Me.txtMountingsNo.TabStop = False
        '
        'lblMountingsDescription
        '
        resources.ApplyResources(Me.lblMountingsDescription, "lblMountingsDescription")
        Me.lblMountingsDescription.Name = "lblMountingsDescription"
        '
        'lblMountingsNo
        '
        resources.ApplyResources(Me.lblMountingsNo, "lblMountingsNo")
        Me.lblMountingsNo.Name = "lblMountingsNo"
        '
        'txtMountingsDescription
        '
        Me.txtMountingsDescription.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsMountings, "Description", True))
        Me.epSettings.SetIconAlignment(Me.txtMountingsDescription, CType(resources.GetObject("txtMountingsDescription.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.epSettings.SetIconPadding(Me.txtMountingsDescription, CType(resources.GetObject("txtMountingsDescription.IconPadding"), Integer))
        resources.ApplyResources(Me.txtMountingsDescription, "txtMountingsDescription")
        Me.txtMountingsDescription.Name = "txtMountingsDescription"
        '
        'bnMountings
        '
        Me.bnMountings.AddNewItem = Me.bniMountingsAdd
        Me.bnMountings.BindingSource = Me.bsMountings
        Me.bnMountings.CountItem = Me.BindingNavigatorCountItem2
        Me.bnMountings.CountItemFormat = "/ {0}"
        Me.bnMountings.DeleteItem = Me.bniMountingsDelete
        Me.bnMountings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem2, Me.BindingNavigatorMovePreviousItem2, Me.BindingNavigatorSeparator6, Me.BindingNavigatorPositionItem2, Me.BindingNavigatorCountItem2, Me.BindingNavigatorSeparator7, Me.BindingNavigatorMoveNextItem2, Me.BindingNavigatorMoveLastItem2, Me.BindingNavigatorSeparator8, Me.bniMountingsAdd, Me.bniMountingsDelete, Me.tsbtnMountingsSave})
        resources.ApplyResources(Me.bnMountings, "bnMountings")
        Me.bnMountings.MoveFirstItem = Me.BindingNavigatorMoveFirstItem2
        Me.bnMountings.MoveLastItem = Me.BindingNavigatorMoveLastItem2
        Me.bnMountings.MoveNextItem = Me.BindingNavigatorMoveNextItem2
        Me.bnMountings.MovePreviousItem = Me.BindingNavigatorMovePreviousItem2
        Me.bnMountings.Name = "bnMountings"
        Me.bnMountings.PositionItem = Me.BindingNavigatorPositionItem2
        '
        'bniMountingsAdd
        '
        Me.bniMountingsAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bniMountingsAdd, "bniMountingsAdd")
        Me.bniMountingsAdd.Name = "bniMountingsAdd"
        '
        'BindingNavigatorCountItem2
        '
        Me.BindingNavigatorCountItem2.Name = "BindingNavigatorCountItem2"
        resources.ApplyResources(Me.BindingNavigatorCountItem2, "BindingNavigatorCountItem2")
        '
        'bniMountingsDelete
        '
        Me.bniMountingsDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bniMountingsDelete, "bniMountingsDelete")
        Me.bniMountingsDelete.Name = "bniMountingsDelete"
        '
        'BindingNavigatorMoveFirstItem2
        '
        Me.BindingNavigatorMoveFirstItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorMoveFirstItem2, "BindingNavigatorMoveFirstItem2")
        Me.BindingNavigatorMoveFirstItem2.Name = "BindingNavigatorMoveFirstItem2"
        '
        'BindingNavigatorMovePreviousItem2
        '
        Me.BindingNavigatorMovePreviousItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorMovePreviousItem2, "BindingNavigatorMovePreviousItem2")
        Me.BindingNavigatorMovePreviousItem2.Name = "BindingNavigatorMovePreviousItem2"
        '
        'BindingNavigatorSeparator6
        '
        Me.BindingNavigatorSeparator6.Name = "BindingNavigatorSeparator6"
        resources.ApplyResources(Me.BindingNavigatorSeparator6, "BindingNavigatorSeparator6")
        '
        'BindingNavigatorPositionItem2
        '
        resources.ApplyResources(Me.BindingNavigatorPositionItem2, "BindingNavigatorPositionItem2")
        Me.BindingNavigatorPositionItem2.Name = "BindingNavigatorPositionItem2"
        '
        'BindingNavigatorSeparator7
        '
        Me.BindingNavigatorSeparator7.Name = "BindingNavigatorSeparator7"
        resources.ApplyResources(Me.BindingNavigatorSeparator7, "BindingNavigatorSeparator7")
        '
        'BindingNavigatorMoveNextItem2
        '
        Me.BindingNavigatorMoveNextItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorMoveNextItem2, "BindingNavigatorMoveNextItem2")
        Me.BindingNavigatorMoveNextItem2.Name = "BindingNavigatorMoveNextItem2"
        '
        'BindingNavigatorMoveLastItem2
        '
        Me.BindingNavigatorMoveLastItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorMoveLastItem2, "BindingNavigatorMoveLastItem2")
        Me.BindingNavigatorMoveLastItem2.Name = "BindingNavigatorMoveLastItem2"
        '
        'BindingNavigatorSeparator8
        '
        Me.BindingNavigatorSeparator8.Name = "BindingNavigatorSeparator8"
        resources.ApplyResources(Me.BindingNavigatorSeparator8, "BindingNavigatorSeparator8")
        '
        'tsbtnMountingsSave
        '
        Me.tsbtnMountingsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnMountingsSave, "tsbtnMountingsSave")
        Me.tsbtnMountingsSave.Name = "tsbtnMountingsSave"
        '
        'gbDatabasePath
        '
        Me.gbDatabasePath.Controls.Add(Me.llblDatabasePath)
        resources.ApplyResources(Me.gbDatabasePath, "gbDatabasePath")
        Me.gbDatabasePath.Name = "gbDatabasePath"
        Me.gbDatabasePath.TabStop = False
        '
        'llblDatabasePath
        '
        resources.ApplyResources(Me.llblDatabasePath, "llblDatabasePath")
        Me.llblDatabasePath.Name = "llblDatabasePath"
        Me.llblDatabasePath.TabStop = True
        Me.ttSettings.SetToolTip(Me.llblDatabasePath, resources.GetString("llblDatabasePath.ToolTip"))
        '
        'gbUsers
        '
        Me.gbUsers.Controls.Add(Me.gbUsersDetails)
        Me.gbUsers.Controls.Add(Me.lbUsers)
        Me.gbUsers.Controls.Add(Me.bnUsers)
        resources.ApplyResources(Me.gbUsers, "gbUsers")
        Me.gbUsers.Name = "gbUsers"
        Me.gbUsers.TabStop = False
        '
        'gbUsersDetails
        '
        Me.gbUsersDetails.Controls.Add(Me.txtUsersNo)
        Me.gbUsersDetails.Controls.Add(Me.txtUsersName)
        Me.gbUsersDetails.Controls.Add(Me.btnChangePW)
        Me.gbUsersDetails.Controls.Add(Me.txtUserPassword)
        Me.gbUsersDetails.Controls.Add(Me.lblUsersSign)
        Me.gbUsersDetails.Controls.Add(Me.pbSign)
        Me.gbUsersDetails.Controls.Add(Me.lblUsersNo)
        Me.gbUsersDetails.Controls.Add(Me.lblUseresPW)
        Me.gbUsersDetails.Controls.Add(Me.lblUsersName)
        resources.ApplyResources(Me.gbUsersDetails, "gbUsersDetails")
        Me.gbUsersDetails.Name = "gbUsersDetails"
        Me.gbUsersDetails.TabStop = False
        '
        'txtUsersNo
        '
        Me.txtUsersNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsUsers, "No", True))
        resources.ApplyResources(Me.txtUsersNo, "txtUsersNo")
        Me.txtUsersNo.Name = "txtUsersNo"
        Me.txtUsersNo.ReadOnly = True
        '
        'bsUsers
        '
        Me.bsUsers.DataMember = "Users"
        Me.bsUsers.DataSource = Me.VC1xxCDBDataSet
        Me.bsUsers.Sort = ""
        '
        'txtUsersName
        '
        Me.txtUsersName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsUsers, "Name", True))
        resources.ApplyResources(Me.txtUsersName, "txtUsersName")
        Me.txtUsersName.Name = "txtUsersName"
        Me.txtUsersName.ReadOnly = True
        '
        'btnChangePW
        '
        resources.ApplyResources(Me.btnChangePW, "btnChangePW")
        Me.btnChangePW.Name = "btnChangePW"
        Me.ttSettings.SetToolTip(Me.btnChangePW, resources.GetString("btnChangePW.ToolTip"))
        Me.btnChangePW.UseVisualStyleBackColor = True
        '
        'txtUserPassword
        '
        Me.txtUserPassword.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsUsers, "Password", True))
        resources.ApplyResources(Me.txtUserPassword, "txtUserPassword")
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.ReadOnly = True
        Me.txtUserPassword.TabStop = False
        '
        'lblUsersSign
        '
        resources.ApplyResources(Me.lblUsersSign, "lblUsersSign")
        Me.lblUsersSign.Name = "lblUsersSign"
        '
        'pbSign
        '
        Me.pbSign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbSign.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbSign.DataBindings.Add(New System.Windows.Forms.Binding("Image", Me.bsUsers, "Sign", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, New System.Drawing.Bitmap(1, 1)))
        resources.ApplyResources(Me.pbSign, "pbSign")
        Me.pbSign.Name = "pbSign"
        Me.pbSign.TabStop = False
        Me.ttSettings.SetToolTip(Me.pbSign, resources.GetString("pbSign.ToolTip"))
        '
        'lblUsersNo
        '
        resources.ApplyResources(Me.lblUsersNo, "lblUsersNo")
        Me.lblUsersNo.Name = "lblUsersNo"
        '
        'lblUseresPW
        '
        resources.ApplyResources(Me.lblUseresPW, "lblUseresPW")
        Me.lblUseresPW.Name = "lblUseresPW"
        '
        'lblUsersName
        '
        resources.ApplyResources(Me.lblUsersName, "lblUsersName")
        Me.lblUsersName.Name = "lblUsersName"
        '
        'lbUsers
        '
        Me.lbUsers.DataSource = Me.bsUsers
        Me.lbUsers.DisplayMember = "Name"
        Me.lbUsers.FormattingEnabled = True
        resources.ApplyResources(Me.lbUsers, "lbUsers")
        Me.lbUsers.Name = "lbUsers"
        Me.ttSettings.SetToolTip(Me.lbUsers, resources.GetString("lbUsers.ToolTip"))
        Me.lbUsers.ValueMember = "No"
        '
        'bnUsers
        '
        Me.bnUsers.AddNewItem = Nothing
        Me.bnUsers.BindingSource = Me.bsUsers
        Me.bnUsers.CountItem = Me.BindingNavigatorCountItem1
        Me.bnUsers.CountItemFormat = "/ {0}"
        Me.bnUsers.DeleteItem = Me.bniUsersDelete
        Me.bnUsers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem1, Me.BindingNavigatorMovePreviousItem1, Me.BindingNavigatorSeparator3, Me.BindingNavigatorPositionItem1, Me.BindingNavigatorCountItem1, Me.BindingNavigatorSeparator4, Me.BindingNavigatorMoveNextItem1, Me.BindingNavigatorMoveLastItem1, Me.BindingNavigatorSeparator5, Me.bniUsersAdd, Me.bniUsersDelete, Me.tsbtnUserSave})
        resources.ApplyResources(Me.bnUsers, "bnUsers")
        Me.bnUsers.MoveFirstItem = Me.BindingNavigatorMoveFirstItem1
        Me.bnUsers.MoveLastItem = Me.BindingNavigatorMoveLastItem1
        Me.bnUsers.MoveNextItem = Me.BindingNavigatorMoveNextItem1
        Me.bnUsers.MovePreviousItem = Me.BindingNavigatorMovePreviousItem1
        Me.bnUsers.Name = "bnUsers"
        Me.bnUsers.PositionItem = Me.BindingNavigatorPositionItem1
        '
        'BindingNavigatorCountItem1
        '
        Me.BindingNavigatorCountItem1.Name = "BindingNavigatorCountItem1"
        resources.ApplyResources(Me.BindingNavigatorCountItem1, "BindingNavigatorCountItem1")
        '
        'bniUsersDelete
        '
        Me.bniUsersDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bniUsersDelete, "bniUsersDelete")
        Me.bniUsersDelete.Name = "bniUsersDelete"
        '
        'BindingNavigatorMoveFirstItem1
        '
        Me.BindingNavigatorMoveFirstItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorMoveFirstItem1, "BindingNavigatorMoveFirstItem1")
        Me.BindingNavigatorMoveFirstItem1.Name = "BindingNavigatorMoveFirstItem1"
        '
        'BindingNavigatorMovePreviousItem1
        '
        Me.BindingNavigatorMovePreviousItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorMovePreviousItem1, "BindingNavigatorMovePreviousItem1")
        Me.BindingNavigatorMovePreviousItem1.Name = "BindingNavigatorMovePreviousItem1"
        '
        'BindingNavigatorSeparator3
        '
        Me.BindingNavigatorSeparator3.Name = "BindingNavigatorSeparator3"
        resources.ApplyResources(Me.BindingNavigatorSeparator3, "BindingNavigatorSeparator3")
        '
        'BindingNavigatorPositionItem1
        '
        resources.ApplyResources(Me.BindingNavigatorPositionItem1, "BindingNavigatorPositionItem1")
        Me.BindingNavigatorPositionItem1.Name = "BindingNavigatorPositionItem1"
        '
        'BindingNavigatorSeparator4
        '
        Me.BindingNavigatorSeparator4.Name = "BindingNavigatorSeparator4"
        resources.ApplyResources(Me.BindingNavigatorSeparator4, "BindingNavigatorSeparator4")
        '
        'BindingNavigatorMoveNextItem1
        '
        Me.BindingNavigatorMoveNextItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorMoveNextItem1, "BindingNavigatorMoveNextItem1")
        Me.BindingNavigatorMoveNextItem1.Name = "BindingNavigatorMoveNextItem1"
        '
        'BindingNavigatorMoveLastItem1
        '
        Me.BindingNavigatorMoveLastItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BindingNavigatorMoveLastItem1, "BindingNavigatorMoveLastItem1")
        Me.BindingNavigatorMoveLastItem1.Name = "BindingNavigatorMoveLastItem1"
        '
        'BindingNavigatorSeparator5
        '
        Me.BindingNavigatorSeparator5.Name = "BindingNavigatorSeparator5"
        resources.ApplyResources(Me.BindingNavigatorSeparator5, "BindingNavigatorSeparator5")
        '
        'bniUsersAdd
        '
        Me.bniUsersAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bniUsersAdd, "bniUsersAdd")
        Me.bniUsersAdd.Name = "bniUsersAdd"
        '
        'tsbtnUserSave
        '
        Me.tsbtnUserSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbtnUserSave, "tsbtnUserSave")
        Me.tsbtnUserSave.Name = "tsbtnUserSave"
        '
        'tpTemplates
        '
        resources.ApplyResources(Me.tpTemplates, "tpTemplates")
        Me.tpTemplates.Controls.Add(Me.lbTemplates)
        Me.tpTemplates.Controls.Add(Me.gbTemplatesDetails)
        Me.tpTemplates.Controls.Add(Me.bnTemplates)
        Me.tpTemplates.Name = "tpTemplates"
        Me.tpTemplates.UseVisualStyleBackColor = True
        '
        'lbTemplates
        '
        Me.lbTemplates.DataSource = Me.bsTemplates
        Me.lbTemplates.DisplayMember = "Description"
        Me.lbTemplates.FormattingEnabled = True
        resources.ApplyResources(Me.lbTemplates, "lbTemplates")
        Me.lbTemplates.Name = "lbTemplates"
        Me.ttSettings.SetToolTip(Me.lbTemplates, resources.GetString("lbTemplates.ToolTip"))
        Me.lbTemplates.ValueMember = "No"
        '
        'gbTemplatesDetails
        '
        resources.ApplyResources(Me.gbTemplatesDetails, "gbTemplatesDetails")
        Me.gbTemplatesDetails.Controls.Add(Me.rbHigh)
        Me.gbTemplatesDetails.Controls.Add(AccuracyLabel)
        Me.gbTemplatesDetails.Controls.Add(Me.rbLow)
        Me.gbTemplatesDetails.Controls.Add(NLabel)
        Me.gbTemplatesDetails.Controls.Add(Me.cbxTemplatesN)
        Me.gbTemplatesDetails.Controls.Add(GainLabel)
        Me.gbTemplatesDetails.Controls.Add(Me.cbxTemplatesGain)
        Me.gbTemplatesDetails.Controls.Add(Me.txtTemplatesNo)
        Me.gbTemplatesDetails.Controls.Add(Me.lblMeasuringMode)
        Me.gbTemplatesDetails.Controls.Add(Me.cbxMeasuringMode)
        Me.gbTemplatesDetails.Controls.Add(Me.lblTemplatesDescription)
        Me.gbTemplatesDetails.Controls.Add(Me.gbTemplatesFixedFrequencies)
        Me.gbTemplatesDetails.Controls.Add(Me.lblTemplatesFixedFrequencies)
        Me.gbTemplatesDetails.Controls.Add(Me.txtTemplatesDescription)
        Me.gbTemplatesDetails.Controls.Add(Me.lblTemplatesSweep)
        Me.gbTemplatesDetails.Controls.Add(Me.lblTemplatesNo)
        Me.gbTemplatesDetails.Controls.Add(Me.gbTemplatesSweep)
        Me.gbTemplatesDetails.Controls.Add(Me.chbxTemplatesReferencePoints)
        Me.gbTemplatesDetails.Controls.Add(Me.lblTemplatesReferencePoints)
        Me.gbTemplatesDetails.Controls.Add(Me.chbxTemplatesOP)
        Me.gbTemplatesDetails.Controls.Add(Me.lblTemplatesOP)
        Me.gbTemplatesDetails.Controls.Add(Me.chbxTemplatesSweep)
        Me.gbTemplatesDetails.Controls.Add(Me.chbxTemplatesFixedFrequencies)
        Me.gbTemplatesDetails.Name = "gbTemplatesDetails"
        Me.gbTemplatesDetails.TabStop = False
        '
        'rbHigh
        '
        resources.ApplyResources(Me.rbHigh, "rbHigh")
        Me.rbHigh.Name = "rbHigh"
        Me.rbHigh.UseVisualStyleBackColor = True
        '
        'rbLow
        '
        resources.ApplyResources(Me.rbLow, "rbLow")
        Me.rbLow.Checked = True
        Me.rbLow.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bsTemplates, "Accuracy", True))
        Me.rbLow.Name = "rbLow"
        Me.rbLow.TabStop = True
        Me.rbLow.UseVisualStyleBackColor = True
        '
        'cbxTemplatesN
        '
        Me.cbxTemplatesN.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "N", True))
        Me.cbxTemplatesN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTemplatesN.FormattingEnabled = True
        Me.cbxTemplatesN.Items.AddRange(New Object() {resources.GetString("cbxTemplatesN.Items"), resources.GetString("cbxTemplatesN.Items1"), resources.GetString("cbxTemplatesN.Items2"), resources.GetString("cbxTemplatesN.Items3"), resources.GetString("cbxTemplatesN.Items4"), resources.GetString("cbxTemplatesN.Items5"), resources.GetString("cbxTemplatesN.Items6"), resources.GetString("cbxTemplatesN.Items7"), resources.GetString("cbxTemplatesN.Items8"), resources.GetString("cbxTemplatesN.Items9")})
        resources.ApplyResources(Me.cbxTemplatesN, "cbxTemplatesN")
        Me.cbxTemplatesN.Name = "cbxTemplatesN"
        '
        'cbxTemplatesGain
        '
        Me.cbxTemplatesGain.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bsTemplates, "Gain", True))
        Me.cbxTemplatesGain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTemplatesGain.FormattingEnabled = True
        resources.ApplyResources(Me.cbxTemplatesGain, "cbxTemplatesGain")
        Me.cbxTemplatesGain.Name = "cbxTemplatesGain"
        '
        'txtTemplatesNo
        '
        Me.txtTemplatesNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsTemplates, "No", True))
        resources.ApplyResources(Me.txtTemplatesNo, "txtTemplatesNo")
        Me.txtTemplatesNo.Name = "txtTemplatesNo"
        Me.txtTemplatesNo.ReadOnly = True
        '
        'lblMeasuringMode
        '
        resources.ApplyResources(Me.lblMeasuringMode, "lblMeasuringMode")
        Me.lblMeasuringMode.Name = "lblMeasuringMode"
        '
        'cbxMeasuringMode
        '
        Me.cbxMeasuringMode.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bsTemplates, "MeasuringModeID", True))
        Me.cbxMeasuringMode.DataSource = Me.bnMeasuringModes
        Me.cbxMeasuringMode.DisplayMember = "Mode"
        Me.cbxMeasuringMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxMeasuringMode.FormattingEnabled = True
        Me.epSettings.SetIconPadding(Me.cbxMeasuringMode, CType(resources.GetObject("cbxMeasuringMode.IconPadding"), Integer))
        resources.ApplyResources(Me.cbxMeasuringMode, "cbxMeasuringMode")
        Me.cbxMeasuringMode.Name = "cbxMeasuringMode"
        Me.cbxMeasuringMode.ValueMember = "No"
        '
        'bnMeasuringModes
        '
        Me.bnMeasuringModes.DataMember = "MeasuringModes"
        Me.bnMeasuringModes.DataSource = Me.VC1xxCDBDataSet
        '
        'lblTemplatesDescription
        '
        resources.ApplyResources(Me.lblTemplatesDescription, "lblTemplatesDescription")
        Me.lblTemplatesDescription.Name = "lblTemplatesDescription"
        '
        'gbTemplatesFixedFrequencies
        '
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF12)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.lblF16_20)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF03)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.lblF21_25)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF04)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.lblF11_15)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF02)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.lblF6_10)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF05)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.lblF1_5)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF01)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF06)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF08)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF25)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF09)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF10)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF07)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF11)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF13)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF14)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF24)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF15)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF16)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF17)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF23)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF18)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF19)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF22)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF20)
        Me.gbTemplatesFixedFrequencies.Controls.Add(Me.txtF21)
        resources.ApplyResources(Me.gbTemplatesFixedFrequencies, "gbTemplatesFixedFrequencies")
        Me.gbTemplatesFixedFrequencies.Name = "gbTemplatesFixedFrequencies"
        Me.gbTemplatesFixedFrequencies.TabStop = False
        '
        'lblF16_20
        '
        resources.ApplyResources(Me.lblF16_20, "lblF16_20")
        Me.lblF16_20.Name = "lblF16_20"
        '
        'lblF21_25
        '
        resources.ApplyResources(Me.lblF21_25, "lblF21_25")
        Me.lblF21_25.Name = "lblF21_25"
        '
        'lblF11_15
        '
        resources.ApplyResources(Me.lblF11_15, "lblF11_15")
        Me.lblF11_15.Name = "lblF11_15"
        '
        'lblF6_10
        '
        resources.ApplyResources(Me.lblF6_10, "lblF6_10")
        Me.lblF6_10.Name = "lblF6_10"
        '
        'lblF1_5
        '
        resources.ApplyResources(Me.lblF1_5, "lblF1_5")
        Me.lblF1_5.Name = "lblF1_5"
        '
        'lblTemplatesFixedFrequencies
        '
        resources.ApplyResources(Me.lblTemplatesFixedFrequencies, "lblTemplatesFixedFrequencies")
        Me.lblTemplatesFixedFrequencies.Name = "lblTemplatesFixedFrequencies"
        '
        'lblTemplatesSweep
        '
        resources.ApplyResources(Me.lblTemplatesSweep, "lblTemplatesSweep")
        Me.lblTemplatesSweep.Name = "lblTemplatesSweep"
        '
        'lblTemplatesNo
        '
        resources.ApplyResources(Me.lblTemplatesNo, "lblTemplatesNo")
        Me.lblTemplatesNo.Name = "lblTemplatesNo"
        '
        'gbTemplatesSweep
        '
        Me.gbTemplatesSweep.Controls.Add(Me.lblTemplatesPoints)
        Me.gbTemplatesSweep.Controls.Add(Me.rbTemplatesLinear)
        Me.gbTemplatesSweep.Controls.Add(Me.rbTemplatesGeometric)
        Me.gbTemplatesSweep.Controls.Add(Me.lblTemplatesIncrease)
        Me.gbTemplatesSweep.Controls.Add(Me.lblTemplatesFlipF)
        Me.gbTemplatesSweep.Controls.Add(Me.lblTemplatesStopF)
        Me.gbTemplatesSweep.Controls.Add(Me.lblTemplatesStartF)
        Me.gbTemplatesSweep.Controls.Add(Me.cbxTemplatesPoints)
        Me.gbTemplatesSweep.Controls.Add(Me.txtTemplatesSweepStartFrequency)
        Me.gbTemplatesSweep.Controls.Add(Me.txtTemplatesSweepStopFrequency)
        Me.gbTemplatesSweep.Controls.Add(Me.txtTemplatesSweepFlipFrequency)
        resources.ApplyResources(Me.gbTemplatesSweep, "gbTemplatesSweep")
        Me.epSettings.SetIconPadding(Me.gbTemplatesSweep, CType(resources.GetObject("gbTemplatesSweep.IconPadding"), Integer))
        Me.gbTemplatesSweep.Name = "gbTemplatesSweep"
        Me.gbTemplatesSweep.TabStop = False
        '
        'lblTemplatesPoints
        '
        resources.ApplyResources(Me.lblTemplatesPoints, "lblTemplatesPoints")
        Me.lblTemplatesPoints.Name = "lblTemplatesPoints"
        '
        'rbTemplatesLinear
        '
        resources.ApplyResources(Me.rbTemplatesLinear, "rbTemplatesLinear")
        Me.rbTemplatesLinear.Checked = True
        Me.rbTemplatesLinear.Name = "rbTemplatesLinear"
        Me.rbTemplatesLinear.TabStop = True
        Me.rbTemplatesLinear.UseVisualStyleBackColor = True
        '
        'rbTemplatesGeometric
        '
        Me.rbTemplatesGeometric.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bsTemplates, "Increase", True))
        resources.ApplyResources(Me.rbTemplatesGeometric, "rbTemplatesGeometric")
        Me.rbTemplatesGeometric.Name = "rbTemplatesGeometric"
        Me.rbTemplatesGeometric.UseVisualStyleBackColor = True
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
        'lblTemplatesReferencePoints
        '
        resources.ApplyResources(Me.lblTemplatesReferencePoints, "lblTemplatesReferencePoints")
        Me.lblTemplatesReferencePoints.Name = "lblTemplatesReferencePoints"
        '
        'lblTemplatesOP
        '
        resources.ApplyResources(Me.lblTemplatesOP, "lblTemplatesOP")
        Me.lblTemplatesOP.Name = "lblTemplatesOP"
        '
        'tpReport
        '
        Me.tpReport.Controls.Add(Me.GroupBox1)
        Me.tpReport.Controls.Add(Me.gbProtokolPresettings)
        resources.ApplyResources(Me.tpReport, "tpReport")
        Me.tpReport.Name = "tpReport"
        Me.tpReport.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbLastSettings)
        Me.GroupBox1.Controls.Add(Me.rbPresettings)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rbLastSettings
        '
        resources.ApplyResources(Me.rbLastSettings, "rbLastSettings")
        Me.rbLastSettings.Name = "rbLastSettings"
        Me.rbLastSettings.TabStop = True
        Me.rbLastSettings.UseVisualStyleBackColor = True
        '
        'rbPresettings
        '
        resources.ApplyResources(Me.rbPresettings, "rbPresettings")
        Me.rbPresettings.Name = "rbPresettings"
        Me.rbPresettings.TabStop = True
        Me.rbPresettings.UseVisualStyleBackColor = True
        '
        'gbProtokolPresettings
        '
        Me.gbProtokolPresettings.Controls.Add(Me.gbReportSettings)
        Me.gbProtokolPresettings.Controls.Add(Me.gbFixedSweepSettings)
        Me.gbProtokolPresettings.Controls.Add(Me.gbSweepSettings)
        resources.ApplyResources(Me.gbProtokolPresettings, "gbProtokolPresettings")
        Me.gbProtokolPresettings.Name = "gbProtokolPresettings"
        Me.gbProtokolPresettings.TabStop = False
        '
        'gbReportSettings
        '
        Me.gbReportSettings.Controls.Add(Me.gbType)
        Me.gbReportSettings.Controls.Add(Me.gbLanguage)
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
        'gbLanguage
        '
        Me.gbLanguage.Controls.Add(Me.rbEnglish)
        Me.gbLanguage.Controls.Add(Me.rbGerman)
        resources.ApplyResources(Me.gbLanguage, "gbLanguage")
        Me.gbLanguage.Name = "gbLanguage"
        Me.gbLanguage.TabStop = False
        '
        'rbEnglish
        '
        resources.ApplyResources(Me.rbEnglish, "rbEnglish")
        Me.rbEnglish.Checked = True
        Me.rbEnglish.Name = "rbEnglish"
        Me.rbEnglish.TabStop = True
        Me.rbEnglish.UseVisualStyleBackColor = True
        '
        'rbGerman
        '
        resources.ApplyResources(Me.rbGerman, "rbGerman")
        Me.rbGerman.Name = "rbGerman"
        Me.rbGerman.UseVisualStyleBackColor = True
        '
        'chbxBarcode
        '
        resources.ApplyResources(Me.chbxBarcode, "chbxBarcode")
        Me.chbxBarcode.Name = "chbxBarcode"
        Me.ttSettings.SetToolTip(Me.chbxBarcode, resources.GetString("chbxBarcode.ToolTip"))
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
        'gbFixedSweepSettings
        '
        Me.gbFixedSweepSettings.Controls.Add(Me.Label11)
        Me.gbFixedSweepSettings.Controls.Add(Me.rbFixedSweepUnit)
        Me.gbFixedSweepSettings.Controls.Add(Me.rbFixedSweepPercent)
        Me.gbFixedSweepSettings.Controls.Add(Me.rbFixedSweepDB)
        Me.gbFixedSweepSettings.Controls.Add(Me.chbxFixedSweepChart)
        Me.gbFixedSweepSettings.Controls.Add(Me.chbxFixedSweepTable)
        resources.ApplyResources(Me.gbFixedSweepSettings, "gbFixedSweepSettings")
        Me.gbFixedSweepSettings.Name = "gbFixedSweepSettings"
        Me.gbFixedSweepSettings.TabStop = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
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
        Me.ttSettings.SetToolTip(Me.rbFixedSweepPercent, resources.GetString("rbFixedSweepPercent.ToolTip"))
        Me.rbFixedSweepPercent.UseVisualStyleBackColor = True
        '
        'rbFixedSweepDB
        '
        resources.ApplyResources(Me.rbFixedSweepDB, "rbFixedSweepDB")
        Me.rbFixedSweepDB.Name = "rbFixedSweepDB"
        Me.ttSettings.SetToolTip(Me.rbFixedSweepDB, resources.GetString("rbFixedSweepDB.ToolTip"))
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
        'gbSweepSettings
        '
        Me.gbSweepSettings.Controls.Add(Me.Label10)
        Me.gbSweepSettings.Controls.Add(Me.rbSweepUnit)
        Me.gbSweepSettings.Controls.Add(Me.rbSweepPercent)
        Me.gbSweepSettings.Controls.Add(Me.rbSweepDB)
        Me.gbSweepSettings.Controls.Add(Me.chbxSweepChart)
        Me.gbSweepSettings.Controls.Add(Me.chbxSweepTable)
        resources.ApplyResources(Me.gbSweepSettings, "gbSweepSettings")
        Me.gbSweepSettings.Name = "gbSweepSettings"
        Me.gbSweepSettings.TabStop = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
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
        Me.ttSettings.SetToolTip(Me.rbSweepPercent, resources.GetString("rbSweepPercent.ToolTip"))
        Me.rbSweepPercent.UseVisualStyleBackColor = True
        '
        'rbSweepDB
        '
        resources.ApplyResources(Me.rbSweepDB, "rbSweepDB")
        Me.rbSweepDB.Name = "rbSweepDB"
        Me.ttSettings.SetToolTip(Me.rbSweepDB, resources.GetString("rbSweepDB.ToolTip"))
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
        'epSettings
        '
        Me.epSettings.ContainerControl = Me
        '
        'SignPictureBox
        '
        Me.SignPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SignPictureBox.DataBindings.Add(New System.Windows.Forms.Binding("Image", Me.bsUsers, "Sign", True))
        resources.ApplyResources(Me.SignPictureBox, "SignPictureBox")
        Me.SignPictureBox.Name = "SignPictureBox"
        Me.SignPictureBox.TabStop = False
        '
        'ofdSettings
        '
        resources.ApplyResources(Me.ofdSettings, "ofdSettings")
        Me.ofdSettings.InitialDirectory = "C:\"
        '
        'frmSettings
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ControlBox = False
        Me.Controls.Add(Me.tcSettings)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        CType(Me.VC1xxCDBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bnTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bnTemplates.ResumeLayout(False)
        Me.bnTemplates.PerformLayout()
        Me.tcSettings.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.gbWarmuptime.ResumeLayout(False)
        Me.gbWarmuptime.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbProgramLanguage.ResumeLayout(False)
        Me.gbProgramLanguage.PerformLayout()
        Me.gbVC1xx.ResumeLayout(False)
        Me.gbVC1xx.PerformLayout()
        Me.gbUnitsSensotypes.ResumeLayout(False)
        Me.gbUnitsSensotypes.PerformLayout()
        Me.gbApplication.ResumeLayout(False)
        Me.gbApplication.PerformLayout()
        Me.gbMainWindow.ResumeLayout(False)
        Me.gbMainWindow.PerformLayout()
        Me.gbCompany.ResumeLayout(False)
        Me.gbCompany.PerformLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpDatabase.ResumeLayout(False)
        Me.gbMountings.ResumeLayout(False)
        Me.gbMountings.PerformLayout()
        CType(Me.bsMountings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMountingsDetails.ResumeLayout(False)
        Me.gbMountingsDetails.PerformLayout()
        CType(Me.bnMountings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bnMountings.ResumeLayout(False)
        Me.bnMountings.PerformLayout()
        Me.gbDatabasePath.ResumeLayout(False)
        Me.gbDatabasePath.PerformLayout()
        Me.gbUsers.ResumeLayout(False)
        Me.gbUsers.PerformLayout()
        Me.gbUsersDetails.ResumeLayout(False)
        Me.gbUsersDetails.PerformLayout()
        CType(Me.bsUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bnUsers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bnUsers.ResumeLayout(False)
        Me.bnUsers.PerformLayout()
        Me.tpTemplates.ResumeLayout(False)
        Me.tpTemplates.PerformLayout()
        Me.gbTemplatesDetails.ResumeLayout(False)
        Me.gbTemplatesDetails.PerformLayout()
        CType(Me.bnMeasuringModes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTemplatesFixedFrequencies.ResumeLayout(False)
        Me.gbTemplatesFixedFrequencies.PerformLayout()
        Me.gbTemplatesSweep.ResumeLayout(False)
        Me.gbTemplatesSweep.PerformLayout()
        Me.tpReport.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbProtokolPresettings.ResumeLayout(False)
        Me.gbReportSettings.ResumeLayout(False)
        Me.gbReportSettings.PerformLayout()
        Me.gbType.ResumeLayout(False)
        Me.gbType.PerformLayout()
        Me.gbLanguage.ResumeLayout(False)
        Me.gbLanguage.PerformLayout()
        Me.gbFixedSweepSettings.ResumeLayout(False)
        Me.gbFixedSweepSettings.PerformLayout()
        Me.gbSweepSettings.ResumeLayout(False)
        Me.gbSweepSettings.PerformLayout()
        CType(Me.epSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SignPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
