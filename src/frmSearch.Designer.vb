<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtSearchString = New System.Windows.Forms.TextBox()
        Me.lblSearchString = New System.Windows.Forms.Label()
        Me.gbSearch = New System.Windows.Forms.GroupBox()
        Me.rbSensors = New System.Windows.Forms.RadioButton()
        Me.rbSensortypes = New System.Windows.Forms.RadioButton()
        Me.rbCustomers = New System.Windows.Forms.RadioButton()
        Me.gbCustomers = New System.Windows.Forms.GroupBox()
        Me.rbCustContact = New System.Windows.Forms.RadioButton()
        Me.rbCustNumber = New System.Windows.Forms.RadioButton()
        Me.rbCustName = New System.Windows.Forms.RadioButton()
        Me.gbSensortypes = New System.Windows.Forms.GroupBox()
        Me.chbxPicture = New System.Windows.Forms.CheckBox()
        Me.rbSensortypesManufacturer = New System.Windows.Forms.RadioButton()
        Me.rbSensortypesName = New System.Windows.Forms.RadioButton()
        Me.dgvSearchResult = New System.Windows.Forms.DataGridView()
        Me.gbSearchResult = New System.Windows.Forms.GroupBox()
        Me.gbSensors = New System.Windows.Forms.GroupBox()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.cbxCustomers = New System.Windows.Forms.ComboBox()
        Me.lblSensortype = New System.Windows.Forms.Label()
        Me.cbxSensortypes = New System.Windows.Forms.ComboBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.gbSearch.SuspendLayout()
        Me.gbCustomers.SuspendLayout()
        Me.gbSensortypes.SuspendLayout()
        CType(Me.dgvSearchResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSearchResult.SuspendLayout()
        Me.gbSensors.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtSearchString
        '
        resources.ApplyResources(Me.txtSearchString, "txtSearchString")
        Me.txtSearchString.Name = "txtSearchString"
        '
        'lblSearchString
        '
        resources.ApplyResources(Me.lblSearchString, "lblSearchString")
        Me.lblSearchString.Name = "lblSearchString"
        '
        'gbSearch
        '
        Me.gbSearch.Controls.Add(Me.rbSensors)
        Me.gbSearch.Controls.Add(Me.rbSensortypes)
        Me.gbSearch.Controls.Add(Me.rbCustomers)
        resources.ApplyResources(Me.gbSearch, "gbSearch")
        Me.gbSearch.Name = "gbSearch"
        Me.gbSearch.TabStop = False
        '
        'rbSensors
        '
        resources.ApplyResources(Me.rbSensors, "rbSensors")
        Me.rbSensors.Name = "rbSensors"
        Me.rbSensors.UseVisualStyleBackColor = True
        '
        'rbSensortypes
        '
        resources.ApplyResources(Me.rbSensortypes, "rbSensortypes")
        Me.rbSensortypes.Name = "rbSensortypes"
        Me.rbSensortypes.UseVisualStyleBackColor = True
        '
        'rbCustomers
        '
        resources.ApplyResources(Me.rbCustomers, "rbCustomers")
        Me.rbCustomers.Checked = True
        Me.rbCustomers.Name = "rbCustomers"
        Me.rbCustomers.TabStop = True
        Me.rbCustomers.UseVisualStyleBackColor = True
        '
        'gbCustomers
        '
        Me.gbCustomers.Controls.Add(Me.rbCustContact)
        Me.gbCustomers.Controls.Add(Me.rbCustNumber)
        Me.gbCustomers.Controls.Add(Me.rbCustName)
        resources.ApplyResources(Me.gbCustomers, "gbCustomers")
        Me.gbCustomers.Name = "gbCustomers"
        Me.gbCustomers.TabStop = False
        '
        'rbCustContact
        '
        resources.ApplyResources(Me.rbCustContact, "rbCustContact")
        Me.rbCustContact.Name = "rbCustContact"
        Me.rbCustContact.UseVisualStyleBackColor = True
        '
        'rbCustNumber
        '
        resources.ApplyResources(Me.rbCustNumber, "rbCustNumber")
        Me.rbCustNumber.Name = "rbCustNumber"
        Me.rbCustNumber.UseVisualStyleBackColor = True
        '
        'rbCustName
        '
        resources.ApplyResources(Me.rbCustName, "rbCustName")
        Me.rbCustName.Checked = True
        Me.rbCustName.Name = "rbCustName"
        Me.rbCustName.TabStop = True
        Me.rbCustName.UseVisualStyleBackColor = True
        '
        'gbSensortypes
        '
        Me.gbSensortypes.Controls.Add(Me.chbxPicture)
        Me.gbSensortypes.Controls.Add(Me.rbSensortypesManufacturer)
        Me.gbSensortypes.Controls.Add(Me.rbSensortypesName)
        resources.ApplyResources(Me.gbSensortypes, "gbSensortypes")
        Me.gbSensortypes.Name = "gbSensortypes"
        Me.gbSensortypes.TabStop = False
        '
        'chbxPicture
        '
        resources.ApplyResources(Me.chbxPicture, "chbxPicture")
        Me.chbxPicture.Name = "chbxPicture"
        Me.chbxPicture.UseVisualStyleBackColor = True
        '
        'rbSensortypesManufacturer
        '
        resources.ApplyResources(Me.rbSensortypesManufacturer, "rbSensortypesManufacturer")
        Me.rbSensortypesManufacturer.Name = "rbSensortypesManufacturer"
        Me.rbSensortypesManufacturer.UseVisualStyleBackColor = True
        '
        'rbSensortypesName
        '
        resources.ApplyResources(Me.rbSensortypesName, "rbSensortypesName")
        Me.rbSensortypesName.Checked = True
        Me.rbSensortypesName.Name = "rbSensortypesName"
        Me.rbSensortypesName.TabStop = True
        Me.rbSensortypesName.UseVisualStyleBackColor = True
        '
        'dgvSearchResult
        '
        Me.dgvSearchResult.AllowUserToAddRows = False
        Me.dgvSearchResult.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvSearchResult.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSearchResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchResult.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSearchResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSearchResult.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.dgvSearchResult, "dgvSearchResult")
        Me.dgvSearchResult.MultiSelect = False
        Me.dgvSearchResult.Name = "dgvSearchResult"
        Me.dgvSearchResult.ReadOnly = True
        Me.dgvSearchResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'gbSearchResult
        '
        Me.gbSearchResult.Controls.Add(Me.dgvSearchResult)
        resources.ApplyResources(Me.gbSearchResult, "gbSearchResult")
        Me.gbSearchResult.Name = "gbSearchResult"
        Me.gbSearchResult.TabStop = False
        '
        'gbSensors
        '
        Me.gbSensors.Controls.Add(Me.lblCustomer)
        Me.gbSensors.Controls.Add(Me.cbxCustomers)
        Me.gbSensors.Controls.Add(Me.lblSensortype)
        Me.gbSensors.Controls.Add(Me.cbxSensortypes)
        resources.ApplyResources(Me.gbSensors, "gbSensors")
        Me.gbSensors.Name = "gbSensors"
        Me.gbSensors.TabStop = False
        '
        'lblCustomer
        '
        resources.ApplyResources(Me.lblCustomer, "lblCustomer")
        Me.lblCustomer.Name = "lblCustomer"
        '
        'cbxCustomers
        '
        Me.cbxCustomers.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbxCustomers.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.cbxCustomers, "cbxCustomers")
        Me.cbxCustomers.FormattingEnabled = True
        Me.cbxCustomers.Name = "cbxCustomers"
        '
        'lblSensortype
        '
        resources.ApplyResources(Me.lblSensortype, "lblSensortype")
        Me.lblSensortype.Name = "lblSensortype"
        '
        'cbxSensortypes
        '
        Me.cbxSensortypes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbxSensortypes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.cbxSensortypes, "cbxSensortypes")
        Me.cbxSensortypes.FormattingEnabled = True
        Me.cbxSensortypes.Name = "cbxSensortypes"
        '
        'btnSearch
        '
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblResult
        '
        resources.ApplyResources(Me.lblResult, "lblResult")
        Me.lblResult.Name = "lblResult"
        '
        'frmSearch
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.gbSensors)
        Me.Controls.Add(Me.gbSearchResult)
        Me.Controls.Add(Me.gbSensortypes)
        Me.Controls.Add(Me.gbCustomers)
        Me.Controls.Add(Me.gbSearch)
        Me.Controls.Add(Me.lblSearchString)
        Me.Controls.Add(Me.txtSearchString)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSearch"
        Me.gbSearch.ResumeLayout(False)
        Me.gbSearch.PerformLayout()
        Me.gbCustomers.ResumeLayout(False)
        Me.gbCustomers.PerformLayout()
        Me.gbSensortypes.ResumeLayout(False)
        Me.gbSensortypes.PerformLayout()
        CType(Me.dgvSearchResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSearchResult.ResumeLayout(False)
        Me.gbSensors.ResumeLayout(False)
        Me.gbSensors.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtSearchString As System.Windows.Forms.TextBox
    Friend WithEvents lblSearchString As System.Windows.Forms.Label
    Friend WithEvents gbSearch As System.Windows.Forms.GroupBox
    Friend WithEvents rbSensors As System.Windows.Forms.RadioButton
    Friend WithEvents rbSensortypes As System.Windows.Forms.RadioButton
    Friend WithEvents rbCustomers As System.Windows.Forms.RadioButton
    Friend WithEvents gbCustomers As System.Windows.Forms.GroupBox
    Friend WithEvents rbCustContact As System.Windows.Forms.RadioButton
    Friend WithEvents rbCustNumber As System.Windows.Forms.RadioButton
    Friend WithEvents rbCustName As System.Windows.Forms.RadioButton
    Friend WithEvents gbSensortypes As System.Windows.Forms.GroupBox
    Friend WithEvents rbSensortypesManufacturer As System.Windows.Forms.RadioButton
    Friend WithEvents rbSensortypesName As System.Windows.Forms.RadioButton
    Friend WithEvents dgvSearchResult As System.Windows.Forms.DataGridView
    Friend WithEvents gbSearchResult As System.Windows.Forms.GroupBox
    Friend WithEvents gbSensors As System.Windows.Forms.GroupBox
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents cbxCustomers As System.Windows.Forms.ComboBox
    Friend WithEvents lblSensortype As System.Windows.Forms.Label
    Friend WithEvents cbxSensortypes As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents chbxPicture As System.Windows.Forms.CheckBox
End Class
