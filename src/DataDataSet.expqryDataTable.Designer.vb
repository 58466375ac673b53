Option Strict Off
Option Explicit On

Partial Public Class DataDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PaymentModeSummaryDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event PaymentModeSummaryRowDeleting As PaymentModeSummaryRowChangeEventHandler
        
        Public Event PaymentModeSummaryRowDeleted As PaymentModeSummaryRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddPaymentModeSummaryRow(ByVal row As PaymentModeSummaryRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddPaymentModeSummaryRow(ByVal Prm_Name As String, ByVal Amount As Double, ByVal Curr_Name As String) As PaymentModeSummaryRow
            Dim rowPaymentModeSummaryRow As PaymentModeSummaryRow = CType(Me.NewRow,PaymentModeSummaryRow)
            rowPaymentModeSummaryRow.ItemArray = New Object() {Prm_Name, Amount, Curr_Name}
            Me.Rows.Add(rowPaymentModeSummaryRow)
            Return rowPaymentModeSummaryRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PaymentModeSummaryDataTable = CType(MyBase.Clone,PaymentModeSummaryDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PaymentModeSummaryDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnPrm_Name = MyBase.Columns("Prm_Name")
            Me.columnAmount = MyBase.Columns("Amount")
            Me.columnCurr_Name = MyBase.Columns("Curr_Name")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnPrm_Name = New Global.System.Data.DataColumn("Prm_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrm_Name)
            Me.columnAmount = New Global.System.Data.DataColumn("Amount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmount)
            Me.columnCurr_Name = New Global.System.Data.DataColumn("Curr_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurr_Name)
            Me.columnPrm_Name.MaxLength = 127
            Me.columnCurr_Name.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewPaymentModeSummaryRow() As PaymentModeSummaryRow
            Return CType(Me.NewRow,PaymentModeSummaryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PaymentModeSummaryRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PaymentModeSummaryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PaymentModeSummaryRowChanged(Me, New PaymentModeSummaryRowChangeEvent(CType(e.Row,PaymentModeSummaryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PaymentModeSummaryRowChanging(Me, New PaymentModeSummaryRowChangeEvent(CType(e.Row,PaymentModeSummaryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PaymentModeSummaryRowDeleted(Me, New PaymentModeSummaryRowChangeEvent(CType(e.Row,PaymentModeSummaryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PaymentModeSummaryRowDeleting(Me, New PaymentModeSummaryRowChangeEvent(CType(e.Row,PaymentModeSummaryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemovePaymentModeSummaryRow(ByVal row As PaymentModeSummaryRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As DataDataSet = New DataDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "PaymentModeSummaryDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
        
        Private Sub PaymentModeSummaryDataTable_PaymentModeSummaryRowChanging(ByVal sender As System.Object, _
              ByVal e As PaymentModeSummaryRowChangeEvent) Handles Me.PaymentModeSummaryRowChanging

        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class expqryDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnExpD_ExpDate As Global.System.Data.DataColumn
        
        Private columnExpD_Description As Global.System.Data.DataColumn
        
        Private columnExpD_Remarks As Global.System.Data.DataColumn
        
        Private columnTransCurrName As Global.System.Data.DataColumn
        
        Private columnCtgTotal As Global.System.Data.DataColumn
        
        Private columnExpD_CurrRate As Global.System.Data.DataColumn
        
        Private columnCtg1Amount As Global.System.Data.DataColumn
        
        Private columnCtg2Amount As Global.System.Data.DataColumn
        
        Private columnCtg3Amount As Global.System.Data.DataColumn
        
        Private columnCtg4Amount As Global.System.Data.DataColumn
        
        Private columnCtg5Amount As Global.System.Data.DataColumn
        
        Private columnCtg6Amount As Global.System.Data.DataColumn
        
        Private columnCtg7Amount As Global.System.Data.DataColumn
        
        Private columnCtg8Amount As Global.System.Data.DataColumn
        
        Private columnCtg9Amount As Global.System.Data.DataColumn
        
        Private columnCtg10Amount As Global.System.Data.DataColumn
        
        Private columnTotalAmount As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "expqry"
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
        Public ReadOnly Property ExpD_ExpDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpD_ExpDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExpD_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpD_Description
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExpD_RemarksColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpD_Remarks
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TransCurrNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTransCurrName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CtgTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtgTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExpD_CurrRateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpD_CurrRate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ctg1AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtg1Amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ctg2AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtg2Amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ctg3AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtg3Amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ctg4AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtg4Amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ctg5AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtg5Amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ctg6AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtg6Amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ctg7AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtg7Amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ctg8AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtg8Amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ctg9AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtg9Amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ctg10AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtg10Amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalAmount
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As expqryRow
            Get
                Return CType(Me.Rows(index),expqryRow)
            End Get
        End Property
        
        Public Event expqryRowChanging As expqryRowChangeEventHandler
        
        Public Event expqryRowChanged As expqryRowChangeEventHandler
        
        Public Event expqryRowDeleting As expqryRowChangeEventHandler
        
        Public Event expqryRowDeleted As expqryRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddexpqryRow(ByVal row As expqryRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddexpqryRow( _
                    ByVal ExpD_ExpDate As Date,  _
                    ByVal ExpD_Description As String,  _
                    ByVal ExpD_Remarks As String,  _
                    ByVal TransCurrName As String,  _
                    ByVal CtgTotal As Double,  _
                    ByVal ExpD_CurrRate As Double,  _
                    ByVal Ctg1Amount As Integer,  _
                    ByVal Ctg2Amount As Integer,  _
                    ByVal Ctg3Amount As Integer,  _
                    ByVal Ctg4Amount As Integer,  _
                    ByVal Ctg5Amount As Integer,  _
                    ByVal Ctg6Amount As Integer,  _
                    ByVal Ctg7Amount As Integer,  _
                    ByVal Ctg8Amount As Integer,  _
                    ByVal Ctg9Amount As Integer,  _
                    ByVal Ctg10Amount As Integer,  _
                    ByVal TotalAmount As Double) As expqryRow
            Dim rowexpqryRow As expqryRow = CType(Me.NewRow,expqryRow)
            rowexpqryRow.ItemArray = New Object() {ExpD_ExpDate, ExpD_Description, ExpD_Remarks, TransCurrName, CtgTotal, ExpD_CurrRate, Ctg1Amount, Ctg2Amount, Ctg3Amount, Ctg4Amount, Ctg5Amount, Ctg6Amount, Ctg7Amount, Ctg8Amount, Ctg9Amount, Ctg10Amount, TotalAmount}
            Me.Rows.Add(rowexpqryRow)
            Return rowexpqryRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As expqryDataTable = CType(MyBase.Clone,expqryDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New expqryDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnExpD_ExpDate = MyBase.Columns("ExpD_ExpDate")
            Me.columnExpD_Description = MyBase.Columns("ExpD_Description")
            Me.columnExpD_Remarks = MyBase.Columns("ExpD_Remarks")
            Me.columnTransCurrName = MyBase.Columns("TransCurrName")
            Me.columnCtgTotal = MyBase.Columns("CtgTotal")
            Me.columnExpD_CurrRate = MyBase.Columns("ExpD_CurrRate")
            Me.columnCtg1Amount = MyBase.Columns("Ctg1Amount")
            Me.columnCtg2Amount = MyBase.Columns("Ctg2Amount")
            Me.columnCtg3Amount = MyBase.Columns("Ctg3Amount")
            Me.columnCtg4Amount = MyBase.Columns("Ctg4Amount")
            Me.columnCtg5Amount = MyBase.Columns("Ctg5Amount")
            Me.columnCtg6Amount = MyBase.Columns("Ctg6Amount")
            Me.columnCtg7Amount = MyBase.Columns("Ctg7Amount")
            Me.columnCtg8Amount = MyBase.Columns("Ctg8Amount")
            Me.columnCtg9Amount = MyBase.Columns("Ctg9Amount")
            Me.columnCtg10Amount = MyBase.Columns("Ctg10Amount")
            Me.columnTotalAmount = MyBase.Columns("TotalAmount")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnExpD_ExpDate = New Global.System.Data.DataColumn("ExpD_ExpDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpD_ExpDate)
            Me.columnExpD_Description = New Global.System.Data.DataColumn("ExpD_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpD_Description)
            Me.columnExpD_Remarks = New Global.System.Data.DataColumn("ExpD_Remarks", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpD_Remarks)
            Me.columnTransCurrName = New Global.System.Data.DataColumn("TransCurrName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTransCurrName)
            Me.columnCtgTotal = New Global.System.Data.DataColumn("CtgTotal", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtgTotal)
            Me.columnExpD_CurrRate = New Global.System.Data.DataColumn("ExpD_CurrRate", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpD_CurrRate)
            Me.columnCtg1Amount = New Global.System.Data.DataColumn("Ctg1Amount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtg1Amount)
            Me.columnCtg2Amount = New Global.System.Data.DataColumn("Ctg2Amount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtg2Amount)
            Me.columnCtg3Amount = New Global.System.Data.DataColumn("Ctg3Amount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtg3Amount)
            Me.columnCtg4Amount = New Global.System.Data.DataColumn("Ctg4Amount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtg4Amount)
            Me.columnCtg5Amount = New Global.System.Data.DataColumn("Ctg5Amount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtg5Amount)
            Me.columnCtg6Amount = New Global.System.Data.DataColumn("Ctg6Amount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtg6Amount)
            Me.columnCtg7Amount = New Global.System.Data.DataColumn("Ctg7Amount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtg7Amount)
            Me.columnCtg8Amount = New Global.System.Data.DataColumn("Ctg8Amount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtg8Amount)
            Me.columnCtg9Amount = New Global.System.Data.DataColumn("Ctg9Amount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtg9Amount)
            Me.columnCtg10Amount = New Global.System.Data.DataColumn("Ctg10Amount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtg10Amount)
            Me.columnTotalAmount = New Global.System.Data.DataColumn("TotalAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalAmount)
            Me.columnExpD_Description.MaxLength = 175
            Me.columnExpD_Remarks.MaxLength = 255
            Me.columnTransCurrName.MaxLength = 50
            Me.columnCtg1Amount.ReadOnly = true
            Me.columnCtg2Amount.ReadOnly = true
            Me.columnCtg3Amount.ReadOnly = true
            Me.columnCtg4Amount.ReadOnly = true
            Me.columnCtg5Amount.ReadOnly = true
            Me.columnCtg6Amount.ReadOnly = true
            Me.columnCtg7Amount.ReadOnly = true
            Me.columnCtg8Amount.ReadOnly = true
            Me.columnCtg9Amount.ReadOnly = true
            Me.columnCtg10Amount.ReadOnly = true
            Me.columnTotalAmount.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewexpqryRow() As expqryRow
            Return CType(Me.NewRow,expqryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New expqryRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(expqryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent expqryRowChanged(Me, New expqryRowChangeEvent(CType(e.Row,expqryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent expqryRowChanging(Me, New expqryRowChangeEvent(CType(e.Row,expqryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent expqryRowDeleted(Me, New expqryRowChangeEvent(CType(e.Row,expqryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent expqryRowDeleting(Me, New expqryRowChangeEvent(CType(e.Row,expqryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveexpqryRow(ByVal row As expqryRow)
            Me.Rows.Remove(row)
        End Sub
    End Class
    
End Class
