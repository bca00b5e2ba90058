' Plain stand-in for the report viewer's LocalReport (Microsoft.Reporting.WinForms), a report renderer that can't be
' had here. It reads the report definition (RDLC) embedded in the calling assembly, checks the parameters against it,
' raises SubreportProcessing for each subreport, and lays the report out as plain text: the display name, the
' parameters and the declared fields of every row of each data set. Render writes that text as EMF pages.
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Xml

Namespace Microsoft.Reporting.WinForms

    Public Class LocalReport
        Private m_resource As String
        Private m_assembly As Assembly
        Private m_definition As XmlDocument
        Private ReadOnly m_values As New Dictionary(Of String, String)

        Public Event SubreportProcessing As SubreportProcessingEventHandler

        Public ReadOnly Property DataSources As IList(Of ReportDataSource) = New List(Of ReportDataSource)
        Public Property DisplayName As String = ""
        ''' <summary>Kept for the caller; this renderer draws no images.</summary>
        Public Property EnableExternalImages As Boolean

        ''' <summary>The manifest name of the definition, looked up in the assembly that sets it.</summary>
        Public Property ReportEmbeddedResource As String
            Get
                Return m_resource
            End Get
            <MethodImpl(MethodImplOptions.NoInlining)>
            Set(ByVal value As String)
                m_resource = value
                m_assembly = Assembly.GetCallingAssembly()
                m_definition = Nothing
                m_values.Clear()
            End Set
        End Property

        ''' <summary>Sets the values; a name that the definition does not declare throws.</summary>
        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            Dim declared As List(Of String) = Names(Definition(), "ReportParameter")
            For Each p As ReportParameter In parameters
                If Not declared.Contains(p.Name) Then
                    Throw New ArgumentException("The report parameter '" & p.Name & "' is not declared in '" & m_resource & "'.", "parameters")
                End If
                m_values(p.Name) = p.Value
            Next
        End Sub

        ''' <summary>
        ''' Renders format "Image" with OutputFormat EMF: one enhanced metafile per page of the page size and margins
        ''' of deviceInfo, each written to a stream that createStream hands out.
        ''' </summary>
        Public Sub Render(ByVal format As String, ByVal deviceInfo As String, ByVal createStream As CreateStreamCallback, ByRef warnings As Warning())
            Dim info As New XmlDocument()
            info.LoadXml(deviceInfo)
            If format <> "Image" OrElse Setting(info, "OutputFormat", "TIFF").ToUpperInvariant() <> "EMF" Then
                Throw New NotSupportedException("This renderer writes only Image with OutputFormat EMF.")
            End If
            Dim page As New EmfPage(Millimetres(Setting(info, "PageWidth", "21cm")), Millimetres(Setting(info, "PageHeight", "29.7cm")),
                                    Millimetres(Setting(info, "MarginLeft", "1cm")), Millimetres(Setting(info, "MarginTop", "1cm")),
                                    Millimetres(Setting(info, "MarginRight", "1cm")), Millimetres(Setting(info, "MarginBottom", "1cm")))
            Dim pages As List(Of List(Of String)) = page.Paginate(Lines())
            For i As Integer = 0 To pages.Count - 1
                page.Write(createStream(DisplayName & "_" & (i + 1), "emf", Nothing, "image/x-emf", False), pages(i))
            Next
            warnings = New Warning() {}
        End Sub

        ''' <summary>The report as text lines; subreports are processed each time.</summary>
        Friend Function Lines() As List(Of String)
            Dim def As XmlDocument = Definition()
            Dim result As New List(Of String) From {DisplayName, "Report: " & m_resource, "", "Parameters:"}
            For Each name As String In Names(def, "ReportParameter")
                Dim value As String = Nothing
                m_values.TryGetValue(name, value)
                result.Add("  " & name & " = " & value)
            Next
            AddDataSets(result, def, DataSources)
            For Each subreport As XmlElement In def.GetElementsByTagName("Subreport")
                Dim reportName As String = subreport("ReportName").InnerText
                Dim subDef As XmlDocument = Load(m_resource.Substring(0, m_resource.LastIndexOf("."c, m_resource.Length - 6) + 1) & reportName & ".rdlc")
                Dim e As New SubreportProcessingEventArgs(reportName, Names(subDef, "DataSet"))
                RaiseEvent SubreportProcessing(Me, e)
                result.Add("")
                result.Add("Subreport " & reportName & ":")
                AddDataSets(result, subDef, e.DataSources)
            Next
            Return result
        End Function

        ''' <summary>Adds each data set of the definition: its name, row count, field names and rows.</summary>
        Private Shared Sub AddDataSets(ByVal result As List(Of String), ByVal def As XmlDocument, ByVal sources As IList(Of ReportDataSource))
            For Each dataSet As XmlElement In def.GetElementsByTagName("DataSet")
                Dim name As String = dataSet.GetAttribute("Name")
                Dim source As ReportDataSource = Nothing
                For Each s As ReportDataSource In sources
                    If s.Name = name Then source = s
                Next
                If source Is Nothing Then Throw New InvalidOperationException("No data source was supplied for the data set '" & name & "'.")
                Dim fields As New List(Of String)
                For Each field As XmlElement In dataSet.GetElementsByTagName("DataField")
                    fields.Add(field.InnerText)
                Next
                Dim rows As IEnumerable = If(TypeOf source.Value Is IListSource, DirectCast(source.Value, IListSource).GetList(), TryCast(source.Value, IEnumerable))
                Dim table As New List(Of String)
                If rows IsNot Nothing Then
                    For Each row As Object In rows
                        Dim properties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(row)
                        Dim values As New List(Of String)
                        For Each field As String In fields
                            Dim p As PropertyDescriptor = properties.Find(field, True)
                            values.Add(If(p Is Nothing, "", Convert.ToString(p.GetValue(row))))
                        Next
                        table.Add("  " & String.Join(" | ", values))
                    Next
                End If
                result.Add("")
                result.Add(name & " (" & table.Count & " rows):")
                result.Add("  " & String.Join(" | ", fields))
                result.AddRange(table)
            Next
        End Sub

        Private Function Definition() As XmlDocument
            If m_definition Is Nothing Then m_definition = Load(m_resource)
            Return m_definition
        End Function

        ''' <summary>Reads a definition from the assembly that named the report, else from the program.</summary>
        Private Function Load(ByVal name As String) As XmlDocument
            If String.IsNullOrEmpty(name) Then Throw New InvalidOperationException("No report definition has been set.")
            For Each owner As Assembly In {m_assembly, Assembly.GetEntryAssembly()}
                If owner Is Nothing Then Continue For
                Using stream As IO.Stream = owner.GetManifestResourceStream(name)
                    If stream IsNot Nothing Then
                        Dim doc As New XmlDocument()
                        doc.Load(stream)
                        Return doc
                    End If
                End Using
            Next
            Throw New InvalidOperationException("The report definition '" & name & "' is not embedded in " & m_assembly.GetName().Name & ".")
        End Function

        ''' <summary>The Name attributes of the elements with this tag, in document order.</summary>
        Private Shared Function Names(ByVal def As XmlDocument, ByVal tag As String) As List(Of String)
            Dim result As New List(Of String)
            For Each element As XmlElement In def.GetElementsByTagName(tag)
                result.Add(element.GetAttribute("Name"))
            Next
            Return result
        End Function

        Private Shared Function Setting(ByVal info As XmlDocument, ByVal name As String, ByVal fallback As String) As String
            Dim element As XmlElement = info.DocumentElement(name)
            Return If(element Is Nothing, fallback, element.InnerText.Trim())
        End Function

        ''' <summary>A length such as "21cm", "5mm", "8.5in" or "72pt" in millimetres.</summary>
        Private Shared Function Millimetres(ByVal length As String) As Single
            Dim units As New Dictionary(Of String, Single) From {{"cm", 10.0F}, {"mm", 1.0F}, {"in", 25.4F}, {"pt", 25.4F / 72}}
            Dim unit As String = length.Substring(length.Length - 2).ToLowerInvariant()
            If Not units.ContainsKey(unit) Then Throw New FormatException("Unknown length '" & length & "'.")
            Return Single.Parse(length.Substring(0, length.Length - 2), Globalization.CultureInfo.InvariantCulture) * units(unit)
        End Function
    End Class

End Namespace
