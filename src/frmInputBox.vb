''' <summary>
''' Shows a prompt and collects one line of text, either in a masked box when a mask is given or in
''' a plain box otherwise. The constructor shows one of the two boxes and records the choice in
''' bMaskedText, which the Load and OK handlers read to focus and read back the same box. The length
''' limit, hiding and default value apply only to the plain box. Value stays unset until OK copies
''' the visible box's text, sets the dialog result to OK and closes the form.
''' </summary>
Public Class frmInputBox
    Private m_Value As String
    Private m_PasswordInput As Boolean
    Private m_Prompt As String

    Dim bMaskedText As Boolean = False

    Sub New(ByVal Promt As String, Optional ByVal Inputlength As Integer = 20, _
                                     Optional ByVal HideInput As Boolean = True, _
                                     Optional ByVal Mask As String = "", Optional ByVal DefaultValue As String = "")

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie hinzu, dass die Initialisierung nach dem InitializeComponent()-Aufruf erfolgt.
        Me.Text = My.Application.Info.AssemblyName
        Me.lblInfo.Text = Promt

        ' A non-empty mask selects the masked box, so any default value passed in is not shown.
        If Mask <> "" Then
            Me.txtInputMasked.Visible = True
            Me.txtInput.Visible = False
            txtInputMasked.Mask = Mask
            bMaskedText = True
        Else
            Me.txtInputMasked.Visible = False
            Me.txtInput.Visible = True
            PasswordInput = HideInput
            txtInput.MaxLength = Inputlength
            If DefaultValue <> "" Then
                txtInput.Text = DefaultValue
            End If
        End If
    End Sub

    Public Property PasswordInput() As Boolean
        Get
            PasswordInput = m_PasswordInput
        End Get
        Set(ByVal Value As Boolean)
            m_PasswordInput = Value
            If m_PasswordInput = True Then
                txtInput.PasswordChar = "*"
                txtInput.UseSystemPasswordChar = True
            Else
                txtInput.PasswordChar = ""
                txtInput.UseSystemPasswordChar = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' The constructor writes the label directly, so this getter returns nothing until the setter
    ''' has run.
    ''' </summary>
    Public Property Prompt() As String
        Get
            Prompt = m_Prompt
        End Get
        Set(ByVal Value As String)
            m_Prompt = Value
            Me.lblInfo.Text = m_Prompt
        End Set
    End Property

    Public ReadOnly Property Value() As String
        Get
            Value = m_Value
        End Get
    End Property

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If bMaskedText Then
            m_Value = Me.txtInputMasked.Text
        Else
            m_Value = Me.txtInput.Text
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Focus is set on Load so the user can type into whichever box the constructor made visible.
    ''' </summary>
    Private Sub frmInputBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If bMaskedText Then
            Me.txtInputMasked.Focus()
        Else
            Me.txtInput.Focus()
        End If
    End Sub

End Class
