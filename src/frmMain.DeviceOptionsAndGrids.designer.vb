Partial Class frmMain
	Inherits Form

	Friend WithEvents cbxDevicesShakerAutostart As ComboBox
	Friend WithEvents cbxDevicesUnit As ComboBox

	Friend WithEvents lblDevicesDispAutostart As Label

	Friend WithEvents cbxDevicesAccuracy As ComboBox
	Friend WithEvents cbxDevicesGain As ComboBox
	Friend WithEvents cbxDevicesQuantity As ComboBox
	Friend WithEvents cbxDevicesInput As ComboBox
	Friend WithEvents lblDevicesDispUnit As Label
	Friend WithEvents lblDevicesDispAccuracy As Label
	Friend WithEvents lblDevicesDispGain As Label
	Friend WithEvents lblDevicesDispQuantity As Label
	Friend WithEvents lblDevicesDispInput As Label
	Friend WithEvents DevicesPanel As Panel
	Friend WithEvents Panel7 As Panel
	Friend WithEvents Panel6 As Panel
	Friend WithEvents Panel5 As Panel
	Friend WithEvents Panel4 As Panel
	Friend WithEvents Panel3 As Panel
	Friend WithEvents Panel2 As Panel
	Friend WithEvents tsmiCalibration As ToolStripMenuItem
	Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
	Friend WithEvents tsbtnCustomersSearchDB As ToolStripButton
	Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
	Friend WithEvents tsbtnSensortypesSearchDatabase As ToolStripButton
	Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
	Friend WithEvents tsbtnSensorsSearchDatabase As ToolStripButton
	Friend WithEvents tsmiXAxis As ToolStripMenuItem
	Friend WithEvents tsmiLinear As ToolStripMenuItem
	Friend WithEvents tsmiLogaritmic As ToolStripMenuItem
	Friend WithEvents tsmiHideDataPonits As ToolStripMenuItem
	Friend WithEvents tsmiFrequencyRange As ToolStripMenuItem
	Friend WithEvents bsSensors_Customers As BindingSource
	Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
	Friend WithEvents dgvSensorsCBXSensortype As DataGridViewComboBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn18 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewComboBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
	Friend WithEvents dgvSensorsCBXCustomer As DataGridViewComboBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewComboBoxColumn
	Friend WithEvents tsmiYAxis As ToolStripMenuItem
	Friend WithEvents tsmiYNormal As ToolStripMenuItem
	Friend WithEvents tsmiYdB As ToolStripMenuItem
	Friend WithEvents tsmiYProzent As ToolStripMenuItem
	Friend WithEvents tsmiMountings As ToolStripMenuItem
	Friend WithEvents btnMountings As Button
	Friend WithEvents cbxSensors_CustomerSelector As ComboBox
	Friend WithEvents lblSensor_CustomerSelector As Label
	Friend WithEvents btnShakerCalibration As Button

	Private Const decMaxLoad As Decimal = 400D
End Class
