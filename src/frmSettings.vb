' Declares the controls of a Windows Forms dialog (group boxes, radio buttons, check boxes,
' labels, a combo box and a text box) as WithEvents fields, along with a few private and Friend
' state fields. Because the class is Partial, these members are shared with the other parts of the
' same class. Their setup, and any event handling through Handles clauses, lives in those other
' parts.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    'Erforderlich durch den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets a method elsewhere in this class attach to these controls' events with a
    ''' Handles clause, and it keeps that attachment when a new control is assigned to the field.
    ''' </summary>
    Friend WithEvents gbType As System.Windows.Forms.GroupBox
    Friend WithEvents rbListProtocol As System.Windows.Forms.RadioButton
    Friend WithEvents rbSingleProtocol As System.Windows.Forms.RadioButton
    Friend WithEvents gbLanguage As System.Windows.Forms.GroupBox
    Friend WithEvents rbEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents rbGerman As System.Windows.Forms.RadioButton
    Friend WithEvents chbxBarcode As System.Windows.Forms.CheckBox
    Friend WithEvents chbxHeaderFooter As System.Windows.Forms.CheckBox
    Friend WithEvents chbxMeasurmentDescription As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSensortype As System.Windows.Forms.CheckBox
    Friend WithEvents chbxFixedSweep As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSweep As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSingleMeasurement As System.Windows.Forms.CheckBox
    Friend WithEvents gbSweepSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rbSweepUnit As System.Windows.Forms.RadioButton
    Friend WithEvents rbSweepPercent As System.Windows.Forms.RadioButton
    Friend WithEvents rbSweepDB As System.Windows.Forms.RadioButton
    Friend WithEvents chbxSweepChart As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSweepTable As System.Windows.Forms.CheckBox
    Friend WithEvents gbFixedSweepSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents rbFixedSweepUnit As System.Windows.Forms.RadioButton
    Friend WithEvents rbFixedSweepPercent As System.Windows.Forms.RadioButton
    Friend WithEvents rbFixedSweepDB As System.Windows.Forms.RadioButton
    Friend WithEvents chbxFixedSweepChart As System.Windows.Forms.CheckBox
    Friend WithEvents chbxFixedSweepTable As System.Windows.Forms.CheckBox
    Friend WithEvents gbProtokolPresettings As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' GroupBox1 and GroupBox2 are used under these designer-style names, unlike the renamed group
    ''' boxes around them.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbLastSettings As System.Windows.Forms.RadioButton
    Friend WithEvents rbPresettings As System.Windows.Forms.RadioButton
    Friend WithEvents gbProgramLanguage As System.Windows.Forms.GroupBox
    Friend WithEvents chbxLanguageAutomatic As System.Windows.Forms.CheckBox
    Friend WithEvents rbLangGerman As System.Windows.Forms.RadioButton
    Friend WithEvents rbLangEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbxConvidence As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gbWarmuptime As System.Windows.Forms.GroupBox
    Friend WithEvents txtWarmup As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label

    ''' <summary>
    ''' Holds a Color kept separately from the form's current one, so that value can be read back
    ''' later in the class.
    ''' </summary>
    Private myOriginalBackcolor As Color

    Private bClosing As Boolean

    Private bLogo As Boolean

    ''' <summary>
    ''' Declared without an As clause, so its type is Object rather than Boolean like the
    ''' neighbouring flags.
    ''' </summary>
    Private bCloseImmediatly
    ''' <summary>
    ''' Friend, unlike the Private flags above, so other code in the same assembly can read or set
    ''' it, for example before the form is shown.
    ''' </summary>
    Friend bAdmin As Boolean

    Friend strUser As String
    ''' <summary>
    ''' Holds tabular data in a DataTable for the rest of the class to use; the field starts as
    ''' Nothing.
    ''' </summary>
    Private tGain As DataTable
End Class
