' Stands in for Crystal Reports (CrystalDecisions.CrystalReports.Engine, .Shared, .ReportSource and
' .Windows.Forms): a plain stand-in that lets the code run. No .rpt file is read and nothing is
' laid out; the viewer shows, read-only, the rows the report was given through SetDataSource.
Imports System.Collections.Generic
Imports System.ComponentModel

Namespace CrystalDecisions.Shared

    Public Class ExportOptions
    End Class

    Public Interface IParameterField
    End Interface

    Public Class ParameterField
        Implements IParameterField
    End Class

End Namespace

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class Section
    End Class

    Public Class ReportDefinition
        Private ReadOnly mSections As New List(Of Section)

        Friend Sub New()
            ' Always five empty sections, whatever file is named, where Crystal Reports lists the
            ' sections of the loaded report.
            For i As Integer = 1 To 5
                mSections.Add(New Section())
            Next
        End Sub

        Public ReadOnly Property Sections() As List(Of Section)
            Get
                Return mSections
            End Get
        End Property
    End Class

    Public Class DataDefinition
        Private ReadOnly mParameterFields As New List(Of CrystalDecisions.Shared.IParameterField)

        Friend Sub New()
            ' Always 32 parameter fields with no name or value, where Crystal Reports holds one
            ' field for each parameter the report defines.
            For i As Integer = 0 To 31
                mParameterFields.Add(New CrystalDecisions.Shared.ParameterField())
            Next
        End Sub

        Public ReadOnly Property ParameterFields() As List(Of CrystalDecisions.Shared.IParameterField)
            Get
                Return mParameterFields
            End Get
        End Property
    End Class

    Public Class ReportDocument
        Inherits Component

        Private mFileName As String = ""
        Private mData As DataTable
        Private ReadOnly mReportDefinition As New ReportDefinition()
        Private ReadOnly mDataDefinition As New DataDefinition()

        ''' <summary>The .rpt file's path: kept, not read.</summary>
        Public Property FileName() As String
            Get
                Return mFileName
            End Get
            Set(ByVal value As String)
                mFileName = value
            End Set
        End Property

        ''' <summary>Keeps the rows the report is to print (the first table of a DataSet).</summary>
        Public Sub SetDataSource(ByVal dataSource As Object)
            If TypeOf dataSource Is DataSet Then
                Dim ds As DataSet = DirectCast(dataSource, DataSet)
                If ds.Tables.Count > 0 Then mData = ds.Tables(0) Else mData = Nothing
            ElseIf TypeOf dataSource Is DataTable Then
                mData = DirectCast(dataSource, DataTable)
            Else
                ' Any other source fails here, such as an IDataReader or an IEnumerable, though
                ' Crystal Reports' SetDataSource accepts both.
                Throw New ArgumentException("SetDataSource takes a DataTable or a DataSet.")
            End If
        End Sub

        ''' <summary>The rows given through SetDataSource, or Nothing.</summary>
        Public ReadOnly Property Data() As DataTable
            Get
                Return mData
            End Get
        End Property

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return mReportDefinition
            End Get
        End Property

        Public ReadOnly Property DataDefinition() As DataDefinition
            Get
                Return mDataDefinition
            End Get
        End Property
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName() As String
            Get
                Return ""
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Overridable Property NewGenerator() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        Public Overridable Property FullResourceName() As String
            Get
                Return ""
            End Get
            Set(ByVal value As String)
            End Set
        End Property
    End Class

End Namespace

Namespace CrystalDecisions.ReportSource

    Public Class RequestContext
    End Class

    Public NotInheritable Class CachedReportConstants
        Private Sub New()
        End Sub

        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(6)
    End Class

    Public Interface ICachedReport
        Property IsCacheable() As Boolean
        Property ShareDBLogonInfo() As Boolean
        Property CacheTimeOut() As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As RequestContext) As String
    End Interface

End Namespace

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>The report viewer: a read-only grid of the rows the report was given.</summary>
    Public Class CrystalReportViewer
        Inherits Panel

        Private ReadOnly mGrid As New DataGridView()
        Private mReportSource As Object

        Public Sub New()
            mGrid.Dock = DockStyle.Fill
            mGrid.ReadOnly = True
            mGrid.AllowUserToAddRows = False
            mGrid.AllowUserToDeleteRows = False
            Controls.Add(mGrid)
        End Sub

        ''' <summary>The grid that shows the rows.</summary>
        Public ReadOnly Property Grid() As DataGridView
            Get
                Return mGrid
            End Get
        End Property

        Public Property ReportSource() As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                mReportSource = value
                Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(value, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                ' A report path, or any other object that is not a ReportDocument, leaves the grid
                ' empty in this stub, where the Crystal viewer loads and shows the report at that
                ' path.
                If rpt Is Nothing Then mGrid.DataSource = Nothing Else mGrid.DataSource = rpt.Data
            End Set
        End Property
    End Class

End Namespace
