Option Strict Off
Option Explicit On

Partial Public Class DataDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ExchangeDetailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ex_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEx_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ex_SAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEx_SAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ex_DAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEx_DAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ex_RemarksColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEx_Remarks
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SCurrNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSCurrName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DCurrNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDCurrName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ex_RateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEx_Rate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ExchangeDetailRow
            Get
                Return CType(Me.Rows(index),ExchangeDetailRow)
            End Get
        End Property
        
        Public Event ExchangeDetailRowChanging As ExchangeDetailRowChangeEventHandler
        
        Public Event ExchangeDetailRowChanged As ExchangeDetailRowChangeEventHandler
        
        Public Event ExchangeDetailRowDeleting As ExchangeDetailRowChangeEventHandler
        
        Public Event ExchangeDetailRowDeleted As ExchangeDetailRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddExchangeDetailRow(ByVal row As ExchangeDetailRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddExchangeDetailRow(ByVal Ex_Date As Date, ByVal Ex_SAmt As Double, ByVal Ex_DAmt As Double, ByVal Ex_Remarks As String, ByVal SCurrName As String, ByVal DCurrName As String, ByVal Ex_Rate As Double) As ExchangeDetailRow
            Dim rowExchangeDetailRow As ExchangeDetailRow = CType(Me.NewRow,ExchangeDetailRow)
            Dim columnValuesArray() As Object = New Object() {Ex_Date, Ex_SAmt, Ex_DAmt, Ex_Remarks, SCurrName, DCurrName, Ex_Rate}
            rowExchangeDetailRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowExchangeDetailRow)
            Return rowExchangeDetailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ExchangeDetailDataTable = CType(MyBase.Clone,ExchangeDetailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ExchangeDetailDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnEx_Date = MyBase.Columns("Ex_Date")
            Me.columnEx_SAmt = MyBase.Columns("Ex_SAmt")
            Me.columnEx_DAmt = MyBase.Columns("Ex_DAmt")
            Me.columnEx_Remarks = MyBase.Columns("Ex_Remarks")
            Me.columnSCurrName = MyBase.Columns("SCurrName")
            Me.columnDCurrName = MyBase.Columns("DCurrName")
            Me.columnEx_Rate = MyBase.Columns("Ex_Rate")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnEx_Date = New Global.System.Data.DataColumn("Ex_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEx_Date)
            Me.columnEx_SAmt = New Global.System.Data.DataColumn("Ex_SAmt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEx_SAmt)
            Me.columnEx_DAmt = New Global.System.Data.DataColumn("Ex_DAmt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEx_DAmt)
            Me.columnEx_Remarks = New Global.System.Data.DataColumn("Ex_Remarks", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEx_Remarks)
            Me.columnSCurrName = New Global.System.Data.DataColumn("SCurrName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCurrName)
            Me.columnDCurrName = New Global.System.Data.DataColumn("DCurrName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDCurrName)
            Me.columnEx_Rate = New Global.System.Data.DataColumn("Ex_Rate", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEx_Rate)
            Me.columnEx_Remarks.MaxLength = 255
            Me.columnSCurrName.MaxLength = 50
            Me.columnDCurrName.MaxLength = 50
            Me.columnEx_Rate.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewExchangeDetailRow() As ExchangeDetailRow
            Return CType(Me.NewRow,ExchangeDetailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ExchangeDetailRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ExchangeDetailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ExchangeDetailRowChanged(Me, New ExchangeDetailRowChangeEvent(CType(e.Row,ExchangeDetailRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ExchangeDetailRowChanging(Me, New ExchangeDetailRowChangeEvent(CType(e.Row,ExchangeDetailRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ExchangeDetailRowDeleted(Me, New ExchangeDetailRowChangeEvent(CType(e.Row,ExchangeDetailRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ExchangeDetailRowDeleting(Me, New ExchangeDetailRowChangeEvent(CType(e.Row,ExchangeDetailRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveExchangeDetailRow(ByVal row As ExchangeDetailRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataDataSet = New DataDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ExchangeDetailDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class VisitReportDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSchV_Id As Global.System.Data.DataColumn
        
        Private columnSchV_SchId As Global.System.Data.DataColumn
        
        Private columnSchV_Date As Global.System.Data.DataColumn
        
        Private columnSchV_CustPresent As Global.System.Data.DataColumn
        
        Private columnSchV_Agent As Global.System.Data.DataColumn
        
        Private columnSchV_AgentPresent As Global.System.Data.DataColumn
        
        Private columnSchV_Subject As Global.System.Data.DataColumn
        
        Private columnSchV_Synopsis As Global.System.Data.DataColumn
        
        Private columnSchV_Conclusion As Global.System.Data.DataColumn
        
        Private columnSchV_Action As Global.System.Data.DataColumn
        
        Private columnSchV_Recommendation As Global.System.Data.DataColumn
        
        Private columnLocation As Global.System.Data.DataColumn
        
        Private columnCompany As Global.System.Data.DataColumn
        
        Private columnEmpName As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "VisitReport"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchV_IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchV_Id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchV_SchIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchV_SchId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchV_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchV_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchV_CustPresentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchV_CustPresent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchV_AgentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchV_Agent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchV_AgentPresentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchV_AgentPresent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchV_SubjectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchV_Subject
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchV_SynopsisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchV_Synopsis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchV_ConclusionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchV_Conclusion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchV_ActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchV_Action
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchV_RecommendationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchV_Recommendation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LocationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CompanyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCompany
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EmpNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmpName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As VisitReportRow
            Get
                Return CType(Me.Rows(index),VisitReportRow)
            End Get
        End Property
        
        Public Event VisitReportRowChanging As VisitReportRowChangeEventHandler
        
        Public Event VisitReportRowChanged As VisitReportRowChangeEventHandler
        
        Public Event VisitReportRowDeleting As VisitReportRowChangeEventHandler
        
        Public Event VisitReportRowDeleted As VisitReportRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddVisitReportRow(ByVal row As VisitReportRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddVisitReportRow(ByVal SchV_Id As Integer, ByVal SchV_SchId As Integer, ByVal SchV_Date As Date, ByVal SchV_CustPresent As String, ByVal SchV_Agent As String, ByVal SchV_AgentPresent As String, ByVal SchV_Subject As String, ByVal SchV_Synopsis As String, ByVal SchV_Conclusion As String, ByVal SchV_Action As String, ByVal SchV_Recommendation As String, ByVal Location As String, ByVal Company As String, ByVal EmpName As String) As VisitReportRow
            Dim rowVisitReportRow As VisitReportRow = CType(Me.NewRow,VisitReportRow)
            Dim columnValuesArray() As Object = New Object() {SchV_Id, SchV_SchId, SchV_Date, SchV_CustPresent, SchV_Agent, SchV_AgentPresent, SchV_Subject, SchV_Synopsis, SchV_Conclusion, SchV_Action, SchV_Recommendation, Location, Company, EmpName}
            rowVisitReportRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowVisitReportRow)
            Return rowVisitReportRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As VisitReportDataTable = CType(MyBase.Clone,VisitReportDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New VisitReportDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSchV_Id = MyBase.Columns("SchV_Id")
            Me.columnSchV_SchId = MyBase.Columns("SchV_SchId")
            Me.columnSchV_Date = MyBase.Columns("SchV_Date")
            Me.columnSchV_CustPresent = MyBase.Columns("SchV_CustPresent")
            Me.columnSchV_Agent = MyBase.Columns("SchV_Agent")
            Me.columnSchV_AgentPresent = MyBase.Columns("SchV_AgentPresent")
            Me.columnSchV_Subject = MyBase.Columns("SchV_Subject")
            Me.columnSchV_Synopsis = MyBase.Columns("SchV_Synopsis")
            Me.columnSchV_Conclusion = MyBase.Columns("SchV_Conclusion")
            Me.columnSchV_Action = MyBase.Columns("SchV_Action")
            Me.columnSchV_Recommendation = MyBase.Columns("SchV_Recommendation")
            Me.columnLocation = MyBase.Columns("Location")
            Me.columnCompany = MyBase.Columns("Company")
            Me.columnEmpName = MyBase.Columns("EmpName")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSchV_Id = New Global.System.Data.DataColumn("SchV_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchV_Id)
            Me.columnSchV_SchId = New Global.System.Data.DataColumn("SchV_SchId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchV_SchId)
            Me.columnSchV_Date = New Global.System.Data.DataColumn("SchV_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchV_Date)
            Me.columnSchV_CustPresent = New Global.System.Data.DataColumn("SchV_CustPresent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchV_CustPresent)
            Me.columnSchV_Agent = New Global.System.Data.DataColumn("SchV_Agent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchV_Agent)
            Me.columnSchV_AgentPresent = New Global.System.Data.DataColumn("SchV_AgentPresent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchV_AgentPresent)
            Me.columnSchV_Subject = New Global.System.Data.DataColumn("SchV_Subject", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchV_Subject)
            Me.columnSchV_Synopsis = New Global.System.Data.DataColumn("SchV_Synopsis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchV_Synopsis)
            Me.columnSchV_Conclusion = New Global.System.Data.DataColumn("SchV_Conclusion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchV_Conclusion)
            Me.columnSchV_Action = New Global.System.Data.DataColumn("SchV_Action", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchV_Action)
            Me.columnSchV_Recommendation = New Global.System.Data.DataColumn("SchV_Recommendation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchV_Recommendation)
            Me.columnLocation = New Global.System.Data.DataColumn("Location", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocation)
            Me.columnCompany = New Global.System.Data.DataColumn("Company", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompany)
            Me.columnEmpName = New Global.System.Data.DataColumn("EmpName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmpName)
            Me.columnSchV_CustPresent.MaxLength = 536870910
            Me.columnSchV_Agent.MaxLength = 127
            Me.columnSchV_AgentPresent.MaxLength = 536870910
            Me.columnSchV_Subject.MaxLength = 127
            Me.columnSchV_Synopsis.MaxLength = 536870910
            Me.columnSchV_Conclusion.MaxLength = 536870910
            Me.columnSchV_Action.MaxLength = 536870910
            Me.columnSchV_Recommendation.MaxLength = 536870910
            Me.columnLocation.MaxLength = 127
            Me.columnCompany.MaxLength = 127
            Me.columnEmpName.ReadOnly = true
            Me.columnEmpName.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewVisitReportRow() As VisitReportRow
            Return CType(Me.NewRow,VisitReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New VisitReportRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(VisitReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent VisitReportRowChanged(Me, New VisitReportRowChangeEvent(CType(e.Row,VisitReportRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent VisitReportRowChanging(Me, New VisitReportRowChangeEvent(CType(e.Row,VisitReportRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent VisitReportRowDeleted(Me, New VisitReportRowChangeEvent(CType(e.Row,VisitReportRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent VisitReportRowDeleting(Me, New VisitReportRowChangeEvent(CType(e.Row,VisitReportRow), e.Action))
        End Sub
        
    End Class
    
End Class
