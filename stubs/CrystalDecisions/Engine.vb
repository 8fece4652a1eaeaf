' Stand-in for CrystalDecisions.CrystalReports.Engine (Crystal Reports, a report renderer that
' cannot run here): a report keeps its parameters and a copy of its data source, turns them into
' plain text lines (ReportLines), and ExportToDisk writes those lines as a small real PDF.

Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private ReadOnly mParameters As New List(Of ParameterFieldDefinition)
        Private ReadOnly mColumns As New List(Of String)
        Private ReadOnly mRows As New List(Of Object())

        Public ReadOnly Property ReportDefinition() As New ReportDefinition
        Public ReadOnly Property DataDefinition() As DataDefinition

        Public Sub New()
            DataDefinition = New DataDefinition(New ParameterFieldDefinitions(mParameters))
        End Sub

        ' Keeps the first-set order; setting a known name again replaces its value.
        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
            If name Is Nothing Then Throw New ArgumentNullException("name")
            For Each p As ParameterFieldDefinition In mParameters
                ' An unknown name is added as a new parameter here. The real engine throws for a
                ' name the report does not define.
                If String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase) Then
                    p.Value = value
                    Return
                End If
            Next
            mParameters.Add(New ParameterFieldDefinition(name, value))
        End Sub

        ' Copies the rows now, as the real engine does: later changes to the source are not seen.
        Public Sub SetDataSource(ByVal dataSource As Object)
            If dataSource Is Nothing Then Throw New ArgumentNullException("dataSource")
            Dim table As DataTable = Nothing
            Dim items As IEnumerable
            If TypeOf dataSource Is DataSet Then
                Dim ds As DataSet = DirectCast(dataSource, DataSet)
                If ds.Tables.Count = 0 Then Throw New ArgumentException("The DataSet has no tables.", "dataSource")
                dataSource = ds.Tables(0)
            End If
            If TypeOf dataSource Is DataView Then
                table = DirectCast(dataSource, DataView).Table
                items = DirectCast(dataSource, DataView)
            ElseIf TypeOf dataSource Is DataTable Then
                table = DirectCast(dataSource, DataTable)
                items = table.Rows
            ElseIf TypeOf dataSource Is IEnumerable Then
                items = DirectCast(dataSource, IEnumerable)
            Else
                Throw New NotSupportedException("Unsupported data source: " & dataSource.GetType().FullName)
            End If

            Dim rows As New List(Of DataRow)
            For Each item As Object In items
                Dim row As DataRow
                If TypeOf item Is DataRowView Then
                    row = DirectCast(item, DataRowView).Row
                ElseIf TypeOf item Is DataRow Then
                    row = DirectCast(item, DataRow)
                Else
                    Throw New NotSupportedException("Unsupported data source item: " & If(item Is Nothing, "Nothing", item.GetType().FullName))
                End If
                If row.RowState <> DataRowState.Deleted AndAlso row.RowState <> DataRowState.Detached Then rows.Add(row)
                If table Is Nothing Then table = row.Table
            Next

            mColumns.Clear()
            mRows.Clear()
            If table IsNot Nothing Then
                For Each c As DataColumn In table.Columns
                    mColumns.Add(c.ColumnName)
                Next
            End If
            For Each row As DataRow In rows
                mRows.Add(row.ItemArray)
            Next
        End Sub

        Protected Overridable Function ReportName() As String
            Return Me.GetType().Name
        End Function

        ' The one place that builds the report's text, used by both the PDF and the viewer.
        Public Function ReportLines() As List(Of String)
            Dim lines As New List(Of String)
            lines.Add(ReportName())
            If mParameters.Count > 0 Then
                lines.Add("")
                For Each p As ParameterFieldDefinition In mParameters
                    lines.Add(p.Name & ": " & ValueText(p.Value))
                Next
            End If
            If mColumns.Count > 0 Then
                lines.Add("")
                lines.Add(String.Join(" | ", mColumns.ToArray()))
                For Each values As Object() In mRows
                    Dim cells(values.Length - 1) As String
                    For i As Integer = 0 To values.Length - 1
                        cells(i) = ValueText(values(i))
                    Next
                    lines.Add(String.Join(" | ", cells))
                Next
            End If
            Return lines
        End Function

        Private Shared Function ValueText(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Return Convert.ToString(value).Replace(vbCr, " ").Replace(vbLf, " ")
        End Function

        Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
            If formatType <> ExportFormatType.PortableDocFormat Then
                ' Only PDF is exported here, while the real engine also exports formats such as
                ' Word and Excel.
                Throw New NotSupportedException("This stand-in exports only PortableDocFormat, not " & formatType.ToString() & ".")
            End If
            File.WriteAllBytes(fileName, SimplePdf.Build(ReportName(), ReportLines()))
        End Sub

        ' Releases the parameters and the copied data.
        Public Sub Close()
            mParameters.Clear()
            mColumns.Clear()
            mRows.Clear()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        ' The program's report classes override these three with fixed values.
        Public Overridable Property ResourceName() As String = ""
        Public Overridable Property NewGenerator() As Boolean
        Public Overridable Property FullResourceName() As String = ""

        Protected Overrides Function ReportName() As String
            ' Here the resource name only titles the text output. The real class loads the report
            ' layout from that embedded resource.
            If String.IsNullOrEmpty(ResourceName) Then Return MyBase.ReportName()
            Return ResourceName
        End Function
    End Class

    Public Class Section
    End Class

    Public Class ReportDefinition
        ''' <summary>
        ''' There are always five empty sections whatever the report, unlike the real engine, where
        ''' the sections come from the report's design.
        ''' </summary>
        Private ReadOnly mSections() As Section = {New Section(), New Section(), New Section(), New Section(), New Section()}

        Public ReadOnly Property Sections(ByVal index As Integer) As Section
            Get
                Return mSections(index)
            End Get
        End Property
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields() As ParameterFieldDefinitions

        Friend Sub New(ByVal parameterFields As ParameterFieldDefinitions)
            Me.ParameterFields = parameterFields
        End Sub
    End Class

    Public Class ParameterFieldDefinition
        Implements IParameterField

        Public ReadOnly Property Name() As String
        Public Property Value() As Object

        Friend Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    ' A live view over the report's parameters, in the order they were first set.
    Public Class ParameterFieldDefinitions
        Private ReadOnly mList As List(Of ParameterFieldDefinition)

        Friend Sub New(ByVal list As List(Of ParameterFieldDefinition))
            mList = list
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                Return mList(index)
            End Get
        End Property
    End Class

End Namespace
