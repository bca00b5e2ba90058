<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.VC1xxCDBDataSet = New VC1xxCDB.VC1xxCDBDataSet()
        Me.bsUsers = New System.Windows.Forms.BindingSource(Me.components)
        Me.taUsers = New VC1xxCDB.VC1xxCDBDataSetTableAdapters.UsersTableAdapter()
        Me.TableAdapterManager = New VC1xxCDB.VC1xxCDBDataSetTableAdapters.TableAdapterManager()
        Me.cbxName = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblLogin = New System.Windows.Forms.Label()
        Me.tLogin = New System.Windows.Forms.Timer(Me.components)
        CType(Me.VC1xxCDBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'bsUsers
        '
        Me.bsUsers.DataMember = "Users"
        Me.bsUsers.DataSource = Me.VC1xxCDBDataSet
        '
        'taUsers
        '
        Me.taUsers.ClearBeforeFill = True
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
        Me.TableAdapterManager.MeasuringModesTableAdapter = Nothing
        Me.TableAdapterManager.MeasuringTypesTableAdapter = Nothing
        Me.TableAdapterManager.MountingsTableAdapter = Nothing
        Me.TableAdapterManager.SensorsTableAdapter = Nothing
        Me.TableAdapterManager.SensortypesTableAdapter = Nothing
        Me.TableAdapterManager.TemplatesTableAdapter = Nothing
        Me.TableAdapterManager.UpdateOrder = VC1xxCDB.VC1xxCDBDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete
        Me.TableAdapterManager.UsersTableAdapter = Me.taUsers
        '
        'cbxName
        '
        Me.cbxName.DataSource = Me.bsUsers
        Me.cbxName.DisplayMember = "Name"
        Me.cbxName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxName.FormattingEnabled = True
        resources.ApplyResources(Me.cbxName, "cbxName")
        Me.cbxName.Name = "cbxName"
        Me.cbxName.ValueMember = "No"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblLogin
        '
        resources.ApplyResources(Me.lblLogin, "lblLogin")
        Me.lblLogin.Name = "lblLogin"
        '
        'tLogin
        '
        Me.tLogin.Interval = 750
        '
        'frmLogin
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ControlBox = False
        Me.Controls.Add(Me.lblLogin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbxName)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        CType(Me.VC1xxCDBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsUsers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents VC1xxCDBDataSet As VC1xxCDB.VC1xxCDBDataSet
    Friend WithEvents bsUsers As System.Windows.Forms.BindingSource
    Friend WithEvents taUsers As VC1xxCDB.VC1xxCDBDataSetTableAdapters.UsersTableAdapter
    Friend WithEvents TableAdapterManager As VC1xxCDB.VC1xxCDBDataSetTableAdapters.TableAdapterManager
    Friend WithEvents cbxName As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents tLogin As System.Windows.Forms.Timer

End Class
