' Plain stand-in for the report viewer control (Microsoft.Reporting.WinForms.ReportViewer), a renderer that can't be
' had here: it shows its LocalReport as plain text, without toolbar, print or export.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly m_page As New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False, .ScrollBars = ScrollBars.Both,
                                                     .Dock = DockStyle.Fill, .BackColor = Color.White, .Font = New Font(FontFamily.GenericMonospace, 9)}

        Public Sub New()
            Controls.Add(m_page)
        End Sub

        Public ReadOnly Property LocalReport As New LocalReport

        ''' <summary>Processes the report again and shows it; a processing error is shown in its place.</summary>
        Public Sub RefreshReport()
            Try
                m_page.Text = String.Join(Environment.NewLine, LocalReport.Lines())
            Catch ex As Exception
                m_page.Text = ex.Message
            End Try
        End Sub
    End Class

End Namespace
