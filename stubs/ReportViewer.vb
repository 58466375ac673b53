' Stand-in for Microsoft.Reporting.WinForms (the Report Viewer control), which is not available
' for this platform. No report renderer is rebuilt and no .rdlc file is read or written: the
' control only keeps what the program hands it (report path, parameters, data sources) and, on
' RefreshReport, shows all of it as plain read-only text in a multiline TextBox:
'   Report: <file name of ReportPath>
'   Path: <ReportPath as given>
'   Parameters: one line "  <name> = <value>[, <value>...]" each
'   Data source <name>: <n> row(s), then "  Columns: a | b | c" and one line per row
'   "  [1] a=<value> | b=<value> | c=<value>"
' Only the members the program calls are provided.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports System.Data
Imports System.Drawing
Imports System.Globalization
Imports System.Linq
Imports System.Text
Imports System.Windows.Forms

Namespace Global.Microsoft.Reporting.WinForms

    ''' <summary>
    ''' Only Local exists here. The real ProcessingMode also has Remote, for reports run on a report
    ''' server.
    ''' </summary>
    Public Enum ProcessingMode
        Local = 0
    End Enum

    ''' <summary>
    ''' Only Percent exists here. The real ZoomMode also has FullPage and PageWidth.
    ''' </summary>
    Public Enum ZoomMode
        Percent = 0
    End Enum

    ''' <summary>One named data source of a local report; Value is normally a DataTable.</summary>
    Public Class ReportDataSource
        Private mName As String
        Private mValue As Object

        Public Sub New(ByVal name As String, ByVal dataSourceValue As Object)
            mName = name
            mValue = dataSourceValue
        End Sub

        Public Property Name() As String
            Get
                Return mName
            End Get
            Set(ByVal value As String)
                mName = value
            End Set
        End Property

        Public Property Value() As Object
            Get
                Return mValue
            End Get
            Set(ByVal value As Object)
                mValue = value
            End Set
        End Property
    End Class

    Public Class ReportDataSourceCollection
        Inherits Collection(Of ReportDataSource)
    End Class

    ''' <summary>A named report parameter with its values.</summary>
    Public Class ReportParameter
        Private mName As String
        Private mValues As New StringCollection
        Private mVisible As Boolean = True

        Public Sub New(ByVal name As String, ByVal value As String)
            mName = name
            mValues.Add(value)
        End Sub

        Public Sub New(ByVal name As String, ByVal value As String, ByVal visible As Boolean)
            Me.New(name, value)
            mVisible = visible
        End Sub

        Public Property Name() As String
            Get
                Return mName
            End Get
            Set(ByVal value As String)
                mName = value
            End Set
        End Property

        Public ReadOnly Property Values() As StringCollection
            Get
                Return mValues
            End Get
        End Property

        Public Property Visible() As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
            End Set
        End Property
    End Class

    ''' <summary>The local report: its path, its data sources and the parameters set on it.</summary>
    Public Class LocalReport
        Private mReportPath As String = ""
        Private mDataSources As New ReportDataSourceCollection
        ' Parameters keep the order in which they were first set; setting a name again replaces it.
        Private mParameters As New List(Of ReportParameter)

        Public Property ReportPath() As String
            Get
                Return mReportPath
            End Get
            Set(ByVal value As String)
                mReportPath = value
            End Set
        End Property

        Public ReadOnly Property DataSources() As ReportDataSourceCollection
            Get
                Return mDataSources
            End Get
        End Property

        ''' <summary>Takes an array or a list of parameters. An empty (Nothing) entry is an error.</summary>
        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            If parameters Is Nothing Then Throw New ArgumentNullException("parameters")
            Dim given As New List(Of ReportParameter)
            For Each p As ReportParameter In parameters
                If p Is Nothing Then
                    Throw New ArgumentNullException("parameters", "A report parameter in the list is Nothing.")
                End If
                given.Add(p)
            Next
            ' Any name is accepted here, unlike the real LocalReport, which throws when a
            ' parameter is not defined in the report.
            For Each p As ReportParameter In given
                Dim found As Integer = mParameters.FindIndex(Function(q) String.Equals(q.Name, p.Name, StringComparison.OrdinalIgnoreCase))
                If found >= 0 Then
                    mParameters(found) = p
                Else
                    mParameters.Add(p)
                End If
            Next
        End Sub

        Friend ReadOnly Property Parameters() As List(Of ReportParameter)
            Get
                Return mParameters
            End Get
        End Property
    End Class

    ''' <summary>Plain viewer control: a read-only multiline TextBox showing the report's inputs.</summary>
    Public Class ReportViewer
        Inherits UserControl

        Private Const BaseFontSize As Single = 9.0!
        Private mText As TextBox
        Private mLocalReport As New LocalReport
        Private mProcessingMode As ProcessingMode = ProcessingMode.Local
        Private mZoomMode As ZoomMode = ZoomMode.Percent
        Private mZoomPercent As Integer = 100

        Public Sub New()
            mText = New TextBox
            mText.Name = "txtReport"
            mText.Multiline = True
            mText.ReadOnly = True
            mText.WordWrap = False
            mText.ScrollBars = ScrollBars.Both
            mText.MaxLength = Integer.MaxValue
            mText.Dock = DockStyle.Fill
            mText.Font = New Font(FontFamily.GenericMonospace, BaseFontSize)
            Me.Controls.Add(mText)
        End Sub

        Public Sub Reset()
            mLocalReport = New LocalReport
            mProcessingMode = ProcessingMode.Local
            mZoomMode = ZoomMode.Percent
            mZoomPercent = 100
            mText.Text = ""
            ApplyZoom()
        End Sub

        Public Property ProcessingMode() As ProcessingMode
            Get
                Return mProcessingMode
            End Get
            Set(ByVal value As ProcessingMode)
                mProcessingMode = value
            End Set
        End Property

        Public ReadOnly Property LocalReport() As LocalReport
            Get
                Return mLocalReport
            End Get
        End Property

        Public Property ZoomMode() As ZoomMode
            Get
                Return mZoomMode
            End Get
            Set(ByVal value As ZoomMode)
                mZoomMode = value
                ApplyZoom()
            End Set
        End Property

        Public Property ZoomPercent() As Integer
            Get
                Return mZoomPercent
            End Get
            Set(ByVal value As Integer)
                If value <= 0 Then Throw New ArgumentOutOfRangeException("value")
                mZoomPercent = value
                ApplyZoom()
            End Set
        End Property

        ''' <summary>Shows the report file name, the parameters and every row of every data source.</summary>
        Public Sub RefreshReport()
            mText.Text = BuildText()
            mText.SelectionStart = 0
            mText.SelectionLength = 0
        End Sub

        Private Sub ApplyZoom()
            ' Zoom only resizes the monospace text font, kept between 4 and 72 points, where the
            ' real control scales a rendered page. For example, 150 percent of 9 gives 13.5
            ' points.
            Dim size As Single = BaseFontSize * mZoomPercent / 100.0!
            If size < 4.0! Then size = 4.0!
            If size > 72.0! Then size = 72.0!
            mText.Font = New Font(FontFamily.GenericMonospace, size)
        End Sub

        Private Function BuildText() As String
            Dim sb As New StringBuilder
            Dim path As String = If(mLocalReport.ReportPath, "")
            Dim fileName As String = path
            Dim cut As Integer = Math.Max(path.LastIndexOf("\"c), path.LastIndexOf("/"c))
            If cut >= 0 Then fileName = path.Substring(cut + 1)
            sb.AppendLine("Report: " & fileName)
            sb.AppendLine("Path: " & path)
            sb.AppendLine()

            sb.AppendLine("Parameters:")
            If mLocalReport.Parameters.Count = 0 Then
                sb.AppendLine("  (none)")
            End If
            For Each p As ReportParameter In mLocalReport.Parameters
                Dim vals As New List(Of String)
                For Each v As String In p.Values
                    vals.Add(If(v, ""))
                Next
                sb.AppendLine("  " & p.Name & " = " & String.Join(", ", vals.ToArray()))
            Next

            For Each ds As ReportDataSource In mLocalReport.DataSources
                sb.AppendLine()
                AppendSource(sb, ds)
            Next
            Return sb.ToString()
        End Function

        Private Shared Sub AppendSource(ByVal sb As StringBuilder, ByVal ds As ReportDataSource)
            Dim table As DataTable = Nothing
            Dim rows As IEnumerable(Of DataRow) = Nothing
            If TypeOf ds.Value Is DataTable Then
                table = DirectCast(ds.Value, DataTable)
                rows = table.Rows.Cast(Of DataRow)()
            ElseIf TypeOf ds.Value Is DataView Then
                Dim view As DataView = DirectCast(ds.Value, DataView)
                table = view.Table
                rows = view.Cast(Of DataRowView)().Select(Function(r) r.Row)
            End If

            If table Is Nothing Then
                If ds.Value Is Nothing Then
                    sb.AppendLine("Data source " & ds.Name & ": (no data)")
                ElseIf TypeOf ds.Value Is IEnumerable AndAlso Not TypeOf ds.Value Is String Then
                    Dim items As New List(Of Object)
                    For Each item As Object In DirectCast(ds.Value, IEnumerable)
                        items.Add(item)
                    Next
                    sb.AppendLine("Data source " & ds.Name & ": " & items.Count & " row(s)")
                    For i As Integer = 0 To items.Count - 1
                        sb.AppendLine("  [" & (i + 1) & "] " & FormatValue(items(i)))
                    Next
                Else
                    sb.AppendLine("Data source " & ds.Name & ": " & FormatValue(ds.Value))
                End If
                Return
            End If

            Dim rowList As List(Of DataRow) = rows.ToList()
            sb.AppendLine("Data source " & ds.Name & ": " & rowList.Count & " row(s)")
            Dim names As New List(Of String)
            For Each c As DataColumn In table.Columns
                names.Add(c.ColumnName)
            Next
            sb.AppendLine("  Columns: " & String.Join(" | ", names.ToArray()))
            For i As Integer = 0 To rowList.Count - 1
                Dim cells As New List(Of String)
                For Each c As DataColumn In table.Columns
                    cells.Add(c.ColumnName & "=" & FormatValue(rowList(i)(c)))
                Next
                sb.AppendLine("  [" & (i + 1) & "] " & String.Join(" | ", cells.ToArray()))
            Next
        End Sub

        Private Shared Function FormatValue(ByVal value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            Dim s As String = Convert.ToString(value, CultureInfo.CurrentCulture)
            ' Keep one row on one line.
            Return s.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        End Function
    End Class

End Namespace
