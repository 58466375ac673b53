'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DataDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DataDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableCurrencyList As CurrencyListDataTable
    
    Private tableCustomerList As CustomerListDataTable
    
    Private tableAdvance As AdvanceDataTable
    
    Private tableSceduleMaster As SceduleMasterDataTable
    
    Private tableExchangeDetail As ExchangeDetailDataTable
    
    Private tableVisitReport As VisitReportDataTable
    
    Private tableBalanceSummary As BalanceSummaryDataTable
    
    Private tableBalanceSummaryCredit As BalanceSummaryCreditDataTable
    
    Private tableFlightDetail As FlightDetailDataTable
    
    Private tableHotelDetail As HotelDetailDataTable
    
    Private tableAppointmentDetail As AppointmentDetailDataTable
    
    Private tablePaymentModeSummary As PaymentModeSummaryDataTable
    
    Private tableexpqry As expqryDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("CurrencyList")) Is Nothing) Then
                MyBase.Tables.Add(New CurrencyListDataTable(ds.Tables("CurrencyList")))
            End If
            If (Not (ds.Tables("CustomerList")) Is Nothing) Then
                MyBase.Tables.Add(New CustomerListDataTable(ds.Tables("CustomerList")))
            End If
            If (Not (ds.Tables("Advance")) Is Nothing) Then
                MyBase.Tables.Add(New AdvanceDataTable(ds.Tables("Advance")))
            End If
            If (Not (ds.Tables("SceduleMaster")) Is Nothing) Then
                MyBase.Tables.Add(New SceduleMasterDataTable(ds.Tables("SceduleMaster")))
            End If
            If (Not (ds.Tables("ExchangeDetail")) Is Nothing) Then
                MyBase.Tables.Add(New ExchangeDetailDataTable(ds.Tables("ExchangeDetail")))
            End If
            If (Not (ds.Tables("VisitReport")) Is Nothing) Then
                MyBase.Tables.Add(New VisitReportDataTable(ds.Tables("VisitReport")))
            End If
            If (Not (ds.Tables("BalanceSummary")) Is Nothing) Then
                MyBase.Tables.Add(New BalanceSummaryDataTable(ds.Tables("BalanceSummary")))
            End If
            If (Not (ds.Tables("BalanceSummaryCredit")) Is Nothing) Then
                MyBase.Tables.Add(New BalanceSummaryCreditDataTable(ds.Tables("BalanceSummaryCredit")))
            End If
            If (Not (ds.Tables("FlightDetail")) Is Nothing) Then
                MyBase.Tables.Add(New FlightDetailDataTable(ds.Tables("FlightDetail")))
            End If
            If (Not (ds.Tables("HotelDetail")) Is Nothing) Then
                MyBase.Tables.Add(New HotelDetailDataTable(ds.Tables("HotelDetail")))
            End If
            If (Not (ds.Tables("AppointmentDetail")) Is Nothing) Then
                MyBase.Tables.Add(New AppointmentDetailDataTable(ds.Tables("AppointmentDetail")))
            End If
            If (Not (ds.Tables("PaymentModeSummary")) Is Nothing) Then
                MyBase.Tables.Add(New PaymentModeSummaryDataTable(ds.Tables("PaymentModeSummary")))
            End If
            If (Not (ds.Tables("expqry")) Is Nothing) Then
                MyBase.Tables.Add(New expqryDataTable(ds.Tables("expqry")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CurrencyList() As CurrencyListDataTable
        Get
            Return Me.tableCurrencyList
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CustomerList() As CustomerListDataTable
        Get
            Return Me.tableCustomerList
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Advance() As AdvanceDataTable
        Get
            Return Me.tableAdvance
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SceduleMaster() As SceduleMasterDataTable
        Get
            Return Me.tableSceduleMaster
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ExchangeDetail() As ExchangeDetailDataTable
        Get
            Return Me.tableExchangeDetail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property VisitReport() As VisitReportDataTable
        Get
            Return Me.tableVisitReport
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property BalanceSummary() As BalanceSummaryDataTable
        Get
            Return Me.tableBalanceSummary
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property BalanceSummaryCredit() As BalanceSummaryCreditDataTable
        Get
            Return Me.tableBalanceSummaryCredit
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FlightDetail() As FlightDetailDataTable
        Get
            Return Me.tableFlightDetail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property HotelDetail() As HotelDetailDataTable
        Get
            Return Me.tableHotelDetail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AppointmentDetail() As AppointmentDetailDataTable
        Get
            Return Me.tableAppointmentDetail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PaymentModeSummary() As PaymentModeSummaryDataTable
        Get
            Return Me.tablePaymentModeSummary
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property expqry() As expqryDataTable
        Get
            Return Me.tableexpqry
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataDataSet = CType(MyBase.Clone,DataDataSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("CurrencyList")) Is Nothing) Then
                MyBase.Tables.Add(New CurrencyListDataTable(ds.Tables("CurrencyList")))
            End If
            If (Not (ds.Tables("CustomerList")) Is Nothing) Then
                MyBase.Tables.Add(New CustomerListDataTable(ds.Tables("CustomerList")))
            End If
            If (Not (ds.Tables("Advance")) Is Nothing) Then
                MyBase.Tables.Add(New AdvanceDataTable(ds.Tables("Advance")))
            End If
            If (Not (ds.Tables("SceduleMaster")) Is Nothing) Then
                MyBase.Tables.Add(New SceduleMasterDataTable(ds.Tables("SceduleMaster")))
            End If
            If (Not (ds.Tables("ExchangeDetail")) Is Nothing) Then
                MyBase.Tables.Add(New ExchangeDetailDataTable(ds.Tables("ExchangeDetail")))
            End If
            If (Not (ds.Tables("VisitReport")) Is Nothing) Then
                MyBase.Tables.Add(New VisitReportDataTable(ds.Tables("VisitReport")))
            End If
            If (Not (ds.Tables("BalanceSummary")) Is Nothing) Then
                MyBase.Tables.Add(New BalanceSummaryDataTable(ds.Tables("BalanceSummary")))
            End If
            If (Not (ds.Tables("BalanceSummaryCredit")) Is Nothing) Then
                MyBase.Tables.Add(New BalanceSummaryCreditDataTable(ds.Tables("BalanceSummaryCredit")))
            End If
            If (Not (ds.Tables("FlightDetail")) Is Nothing) Then
                MyBase.Tables.Add(New FlightDetailDataTable(ds.Tables("FlightDetail")))
            End If
            If (Not (ds.Tables("HotelDetail")) Is Nothing) Then
                MyBase.Tables.Add(New HotelDetailDataTable(ds.Tables("HotelDetail")))
            End If
            If (Not (ds.Tables("AppointmentDetail")) Is Nothing) Then
                MyBase.Tables.Add(New AppointmentDetailDataTable(ds.Tables("AppointmentDetail")))
            End If
            If (Not (ds.Tables("PaymentModeSummary")) Is Nothing) Then
                MyBase.Tables.Add(New PaymentModeSummaryDataTable(ds.Tables("PaymentModeSummary")))
            End If
            If (Not (ds.Tables("expqry")) Is Nothing) Then
                MyBase.Tables.Add(New expqryDataTable(ds.Tables("expqry")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableCurrencyList = CType(MyBase.Tables("CurrencyList"),CurrencyListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCurrencyList) Is Nothing) Then
                Me.tableCurrencyList.InitVars
            End If
        End If
        Me.tableCustomerList = CType(MyBase.Tables("CustomerList"),CustomerListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCustomerList) Is Nothing) Then
                Me.tableCustomerList.InitVars
            End If
        End If
        Me.tableAdvance = CType(MyBase.Tables("Advance"),AdvanceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAdvance) Is Nothing) Then
                Me.tableAdvance.InitVars
            End If
        End If
        Me.tableSceduleMaster = CType(MyBase.Tables("SceduleMaster"),SceduleMasterDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSceduleMaster) Is Nothing) Then
                Me.tableSceduleMaster.InitVars
            End If
        End If
        Me.tableExchangeDetail = CType(MyBase.Tables("ExchangeDetail"),ExchangeDetailDataTable)
        If (initTable = true) Then
            If (Not (Me.tableExchangeDetail) Is Nothing) Then
                Me.tableExchangeDetail.InitVars
            End If
        End If
        Me.tableVisitReport = CType(MyBase.Tables("VisitReport"),VisitReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVisitReport) Is Nothing) Then
                Me.tableVisitReport.InitVars
            End If
        End If
        Me.tableBalanceSummary = CType(MyBase.Tables("BalanceSummary"),BalanceSummaryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableBalanceSummary) Is Nothing) Then
                Me.tableBalanceSummary.InitVars
            End If
        End If
        Me.tableBalanceSummaryCredit = CType(MyBase.Tables("BalanceSummaryCredit"),BalanceSummaryCreditDataTable)
        If (initTable = true) Then
            If (Not (Me.tableBalanceSummaryCredit) Is Nothing) Then
                Me.tableBalanceSummaryCredit.InitVars
            End If
        End If
        Me.tableFlightDetail = CType(MyBase.Tables("FlightDetail"),FlightDetailDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFlightDetail) Is Nothing) Then
                Me.tableFlightDetail.InitVars
            End If
        End If
        Me.tableHotelDetail = CType(MyBase.Tables("HotelDetail"),HotelDetailDataTable)
        If (initTable = true) Then
            If (Not (Me.tableHotelDetail) Is Nothing) Then
                Me.tableHotelDetail.InitVars
            End If
        End If
        Me.tableAppointmentDetail = CType(MyBase.Tables("AppointmentDetail"),AppointmentDetailDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAppointmentDetail) Is Nothing) Then
                Me.tableAppointmentDetail.InitVars
            End If
        End If
        Me.tablePaymentModeSummary = CType(MyBase.Tables("PaymentModeSummary"),PaymentModeSummaryDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePaymentModeSummary) Is Nothing) Then
                Me.tablePaymentModeSummary.InitVars
            End If
        End If
        Me.tableexpqry = CType(MyBase.Tables("expqry"),expqryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableexpqry) Is Nothing) Then
                Me.tableexpqry.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DataDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DataDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableCurrencyList = New CurrencyListDataTable()
        MyBase.Tables.Add(Me.tableCurrencyList)
        Me.tableCustomerList = New CustomerListDataTable()
        MyBase.Tables.Add(Me.tableCustomerList)
        Me.tableAdvance = New AdvanceDataTable()
        MyBase.Tables.Add(Me.tableAdvance)
        Me.tableSceduleMaster = New SceduleMasterDataTable()
        MyBase.Tables.Add(Me.tableSceduleMaster)
        Me.tableExchangeDetail = New ExchangeDetailDataTable()
        MyBase.Tables.Add(Me.tableExchangeDetail)
        Me.tableVisitReport = New VisitReportDataTable()
        MyBase.Tables.Add(Me.tableVisitReport)
        Me.tableBalanceSummary = New BalanceSummaryDataTable()
        MyBase.Tables.Add(Me.tableBalanceSummary)
        Me.tableBalanceSummaryCredit = New BalanceSummaryCreditDataTable()
        MyBase.Tables.Add(Me.tableBalanceSummaryCredit)
        Me.tableFlightDetail = New FlightDetailDataTable()
        MyBase.Tables.Add(Me.tableFlightDetail)
        Me.tableHotelDetail = New HotelDetailDataTable()
        MyBase.Tables.Add(Me.tableHotelDetail)
        Me.tableAppointmentDetail = New AppointmentDetailDataTable()
        MyBase.Tables.Add(Me.tableAppointmentDetail)
        Me.tablePaymentModeSummary = New PaymentModeSummaryDataTable()
        MyBase.Tables.Add(Me.tablePaymentModeSummary)
        Me.tableexpqry = New expqryDataTable()
        MyBase.Tables.Add(Me.tableexpqry)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCurrencyList() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCustomerList() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAdvance() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSceduleMaster() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeExchangeDetail() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeVisitReport() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeBalanceSummary() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeBalanceSummaryCredit() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFlightDetail() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeHotelDetail() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAppointmentDetail() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializePaymentModeSummary() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeexpqry() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DataDataSet = New DataDataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class CurrencyListDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnBaseCurrency As Global.System.Data.DataColumn
        
        Private columnCurr_Name As Global.System.Data.DataColumn
        
        Private columnExpD_CurrRate As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CurrencyList"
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
        Public ReadOnly Property BaseCurrencyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaseCurrency
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Curr_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurr_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExpD_CurrRateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpD_CurrRate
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CurrencyListRow
            Get
                Return CType(Me.Rows(index),CurrencyListRow)
            End Get
        End Property
        
        Public Event CurrencyListRowChanging As CurrencyListRowChangeEventHandler
        
        Public Event CurrencyListRowChanged As CurrencyListRowChangeEventHandler
        
    End Class
    
End Class
