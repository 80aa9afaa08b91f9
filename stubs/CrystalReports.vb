' Stand-in for SAP Crystal Reports (CrystalDecisions.CrystalReports.Engine, .Shared, .ReportSource and
' .Windows.Forms), a report renderer that can't be had here. No layout is read: PrintToPrinter writes the
' report as plain UTF-8 text (report name, parameters, text objects, the rows of its tables) into the
' folder "tickets" beside the exe, or the folder named by the environment variable TICKETS_DIR.
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Namespace CrystalDecisions.[Shared]
    Public Interface IParameterField
    End Interface

    Public Class ParameterField
        Implements IParameterField
    End Class

    Public Class ParameterFields
        Inherits List(Of ParameterField)
    End Class

    Public Class ParameterDiscreteValue
        Public Property Value As Object
    End Class

    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class
End Namespace

Namespace CrystalDecisions.ReportSource
    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(6)
    End Class
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class Section
    End Class

    Public Class ReportObject
        Public Property Name As String
    End Class

    Public Class TextObject
        Inherits ReportObject
        Public Property Text As String = ""
    End Class

    ''' <summary>Objects by name; a name the code asks for is taken as a text object of the layout.</summary>
    Public Class ReportObjects
        Friend ReadOnly Items As New Dictionary(Of String, ReportObject)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(name As String) As ReportObject
            Get
                If Not Items.ContainsKey(name) Then Items(name) = New TextObject With {.Name = name}
                Return Items(name)
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
        Public ReadOnly Property ReportObjects As New ReportObjects
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New CrystalDecisions.Shared.ParameterFields
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String = ""
    End Class

    Public Class ReportDocument
        Inherits Component

        Private Shared printCount As Integer
        Private ReadOnly parameters As New System.Collections.Specialized.OrderedDictionary
        Private tables As New List(Of DataTable)

        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property PrintOptions As New PrintOptions

        Public Sub SetDataSource(dataSet As DataSet)
            tables = dataSet.Tables.Cast(Of DataTable).ToList()
        End Sub

        Public Sub SetDataSource(dataTable As DataTable)
            tables = New List(Of DataTable) From {dataTable}
        End Sub

        Public Sub SetParameterValue(name As String, val As Object)
            StoreParameter(name, val)
        End Sub

        Public Sub SetParameterValue(index As Integer, val As Object)
            StoreParameter(index.ToString(), val)
        End Sub

        Private Sub StoreParameter(key As String, val As Object)
            ' A discrete value is read now, as the caller may reuse the object for the next report.
            If TypeOf val Is CrystalDecisions.Shared.ParameterDiscreteValue Then val = CType(val, CrystalDecisions.Shared.ParameterDiscreteValue).Value
            parameters(key) = val
        End Sub

        ''' <summary>Data comes only from SetDataSource here, so there is nothing to read again.</summary>
        Public Sub Refresh()
        End Sub

        Public Sub Close()
        End Sub

        ''' <summary>Writes one ticket file per call; the text is the one the viewer shows.</summary>
        Public Sub PrintToPrinter(nCopies As Integer, collated As Boolean, startPageN As Integer, endPageN As Integer)
            Dim folder As String = Environment.GetEnvironmentVariable("TICKETS_DIR")
            If String.IsNullOrEmpty(folder) Then folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tickets")
            Directory.CreateDirectory(folder)
            printCount += 1
            Dim fileName As String = Date.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & printCount.ToString("0000") & "-" & Me.GetType().Name & ".txt"
            File.WriteAllText(Path.Combine(folder, fileName), ToText(), New UTF8Encoding(False))
        End Sub

        ''' <summary>
        ''' Lines: "REPORT name", "PRINTER name", "PARAM key=value", "TEXT name=value", "TABLE name",
        ''' then "ROW col=value|col=value" for each row. Line breaks inside values are written as "\n".
        ''' </summary>
        Friend Function ToText() As String
            Dim sb As New StringBuilder()
            sb.AppendLine("REPORT " & Me.GetType().Name)
            sb.AppendLine("PRINTER " & PrintOptions.PrinterName)
            For Each key As String In parameters.Keys
                sb.AppendLine("PARAM " & key & "=" & Flat(parameters(key)))
            Next
            For Each obj In ReportDefinition.ReportObjects.Items.Values.OfType(Of TextObject)()
                sb.AppendLine("TEXT " & obj.Name & "=" & Flat(obj.Text))
            Next
            For Each table As DataTable In tables
                sb.AppendLine("TABLE " & table.TableName)
                For Each row As DataRow In table.Rows
                    If row.RowState = DataRowState.Deleted Then Continue For
                    sb.AppendLine("ROW " & String.Join("|", table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & "=" & Flat(row(c)))))
                Next
            Next
            Return sb.ToString()
        End Function

        Private Shared Function Flat(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return Convert.ToString(value).Replace(vbCrLf, "\n").Replace(vbCr, "\n").Replace(vbLf, "\n")
        End Function
    End Class

    ''' <summary>Base of the report classes the designer generated; they name their embedded layout here.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    ''' <summary>Shows the text that PrintToPrinter would write for the report it is given.</summary>
    Public Class CrystalReportViewer
        Inherits Control

        Private source As Object

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.White
        End Sub

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(value As Object)
                source = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim report = TryCast(source, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            If report IsNot Nothing Then TextRenderer.DrawText(e.Graphics, report.ToText(), Font, ClientRectangle, Color.Black, TextFormatFlags.Left Or TextFormatFlags.Top)
        End Sub
    End Class
End Namespace
