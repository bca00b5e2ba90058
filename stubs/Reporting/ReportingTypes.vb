' Plain stand-in for the report viewer's small types (Microsoft.Reporting.WinForms), which can't be had here: only
' the members that VC1xxCDB uses.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Namespace Microsoft.Reporting.WinForms

    ''' <summary>A named data source; the report's data set of the same name reads its rows from Value.</summary>
    Public Class ReportDataSource
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public Property Name As String
        ''' <summary>A DataTable, a BindingSource or any other list of rows.</summary>
        Public Property Value As Object
    End Class

    ''' <summary>A report parameter's name and value as text.</summary>
    Public Class ReportParameter
        Public Sub New(ByVal name As String, ByVal value As String)
            Me.Name = name
            Me.Value = value
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As String
    End Class

    ''' <summary>A rendering warning; this renderer reports none.</summary>
    Public Class Warning
    End Class

    ''' <summary>Hands Render a new stream for each page.</summary>
    Public Delegate Function CreateStreamCallback(ByVal name As String, ByVal extension As String, ByVal encoding As Encoding, ByVal mimeType As String, ByVal willSeek As Boolean) As Stream

    Public Delegate Sub SubreportProcessingEventHandler(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)

    ''' <summary>
    ''' Raised once per subreport: the handler adds a data source for each name in DataSourceNames, the data sets that
    ''' the subreport's definition declares.
    ''' </summary>
    Public Class SubreportProcessingEventArgs
        Inherits EventArgs

        Public Sub New(ByVal reportPath As String, ByVal dataSourceNames As IList(Of String))
            Me.ReportPath = reportPath
            Me.DataSourceNames = dataSourceNames
        End Sub

        Public ReadOnly Property ReportPath As String
        Public ReadOnly Property DataSourceNames As IList(Of String)
        Public ReadOnly Property DataSources As IList(Of ReportDataSource) = New List(Of ReportDataSource)
    End Class

End Namespace
