' Fills the about box from the assembly's metadata when it loads, and closes it on OK or after the
' link or logo opens the strInternet address through OpenDocument.
Imports VC1xxCDB.My.Resources.Resources
Public Class frmAbout
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub About_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Assign Assembly Infos to GUI
        Dim applicationTitle As String
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelVersion.Text = "Version: " & My.Application.Info.Version.Major.ToString() & "." & My.Application.Info.Version.Minor.ToString()

        ' Background Image
        Me.BackgroundImage = My.Resources.BlaueLinien
        ' Tiling repeats the image across the whole form instead of stretching one copy.
        Me.BackgroundImageLayout = ImageLayout.Tile

    End Sub
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
    Private Sub llPELSANOR_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llPELSANOR.LinkClicked
        OpenDocument(strInternet)
        llPELSANOR.LinkVisited = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Does the same as the link, but leaves no visited state to set.
    ''' </summary>
    Private Sub pbPELSANOR_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pbPELSANOR.MouseClick
        OpenDocument(strInternet)
        Me.Close()
    End Sub
End Class
