Option Strict Off
Option Explicit On

Partial Public Class DataDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class expqryDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
            attribute2.FixedValue = "expqryDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
        
        Private Sub expqryDataTable_expqryRowChanging(ByVal sender As Object, ByVal e As expqryRowChangeEvent) Handles Me.expqryRowChanging
        End Sub
        
        Private Sub expqryDataTable_ColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            If (e.Column.ColumnName = Me.Ctg8AmountColumn.ColumnName) Then
            End If
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CurrencyListRow
        Inherits Global.System.Data.DataRow
        
        Private tableCurrencyList As CurrencyListDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCurrencyList = CType(Me.Table,CurrencyListDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BaseCurrency() As String
            Get
                Try 
                    Return CType(Me(Me.tableCurrencyList.BaseCurrencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BaseCurrency' in table 'CurrencyList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCurrencyList.BaseCurrencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Curr_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableCurrencyList.Curr_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Curr_Name' in table 'CurrencyList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCurrencyList.Curr_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ExpD_CurrRate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCurrencyList.ExpD_CurrRateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpD_CurrRate' in table 'CurrencyList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCurrencyList.ExpD_CurrRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseCurrencyNull() As Boolean
            Return Me.IsNull(Me.tableCurrencyList.BaseCurrencyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseCurrencyNull()
            Me(Me.tableCurrencyList.BaseCurrencyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCurr_NameNull() As Boolean
            Return Me.IsNull(Me.tableCurrencyList.Curr_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCurr_NameNull()
            Me(Me.tableCurrencyList.Curr_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpD_CurrRateNull() As Boolean
            Return Me.IsNull(Me.tableCurrencyList.ExpD_CurrRateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpD_CurrRateNull()
            Me(Me.tableCurrencyList.ExpD_CurrRateColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CustomerListRow
        Inherits Global.System.Data.DataRow
        
        Private tableCustomerList As CustomerListDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCustomerList = CType(Me.Table,CustomerListDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScC_Id() As Integer
            Get
                Return CType(Me(Me.tableCustomerList.ScC_IdColumn),Integer)
            End Get
            Set
                Me(Me.tableCustomerList.ScC_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScC_CustName1() As String
            Get
                Try 
                    Return CType(Me(Me.tableCustomerList.ScC_CustName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ScC_CustName1' in table 'CustomerList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCustomerList.ScC_CustName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScC_CustName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCustomerList.ScC_CustName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ScC_CustName2' in table 'CustomerList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCustomerList.ScC_CustName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScC_CustName3() As String
            Get
                Try 
                    Return CType(Me(Me.tableCustomerList.ScC_CustName3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ScC_CustName3' in table 'CustomerList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCustomerList.ScC_CustName3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScC_CustName4() As String
            Get
                Try 
                    Return CType(Me(Me.tableCustomerList.ScC_CustName4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ScC_CustName4' in table 'CustomerList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCustomerList.ScC_CustName4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScC_CustName5() As String
            Get
                Try 
                    Return CType(Me(Me.tableCustomerList.ScC_CustName5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ScC_CustName5' in table 'CustomerList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCustomerList.ScC_CustName5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScC_CustName6() As String
            Get
                Try 
                    Return CType(Me(Me.tableCustomerList.ScC_CustName6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ScC_CustName6' in table 'CustomerList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCustomerList.ScC_CustName6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScC_CustName1Null() As Boolean
            Return Me.IsNull(Me.tableCustomerList.ScC_CustName1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScC_CustName1Null()
            Me(Me.tableCustomerList.ScC_CustName1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScC_CustName2Null() As Boolean
            Return Me.IsNull(Me.tableCustomerList.ScC_CustName2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScC_CustName2Null()
            Me(Me.tableCustomerList.ScC_CustName2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScC_CustName3Null() As Boolean
            Return Me.IsNull(Me.tableCustomerList.ScC_CustName3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScC_CustName3Null()
            Me(Me.tableCustomerList.ScC_CustName3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScC_CustName4Null() As Boolean
            Return Me.IsNull(Me.tableCustomerList.ScC_CustName4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScC_CustName4Null()
            Me(Me.tableCustomerList.ScC_CustName4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScC_CustName5Null() As Boolean
            Return Me.IsNull(Me.tableCustomerList.ScC_CustName5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScC_CustName5Null()
            Me(Me.tableCustomerList.ScC_CustName5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScC_CustName6Null() As Boolean
            Return Me.IsNull(Me.tableCustomerList.ScC_CustName6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScC_CustName6Null()
            Me(Me.tableCustomerList.ScC_CustName6Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class AdvanceRow
        Inherits Global.System.Data.DataRow
        
        Private tableAdvance As AdvanceDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAdvance = CType(Me.Table,AdvanceDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RP_Id() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableAdvance.RP_IdColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RP_Id' in table 'Advance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAdvance.RP_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RP_Amount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableAdvance.RP_AmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RP_Amount' in table 'Advance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAdvance.RP_AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RP_Remarks() As String
            Get
                Try 
                    Return CType(Me(Me.tableAdvance.RP_RemarksColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RP_Remarks' in table 'Advance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAdvance.RP_RemarksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TransMode() As String
            Get
                Try 
                    Return CType(Me(Me.tableAdvance.TransModeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TransMode' in table 'Advance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAdvance.TransModeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdvCurrName() As String
            Get
                Try 
                    Return CType(Me(Me.tableAdvance.AdvCurrNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AdvCurrName' in table 'Advance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAdvance.AdvCurrNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RP_Date() As String
            Get
                Try 
                    Return CType(Me(Me.tableAdvance.RP_DateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RP_Date' in table 'Advance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAdvance.RP_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRP_IdNull() As Boolean
            Return Me.IsNull(Me.tableAdvance.RP_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRP_IdNull()
            Me(Me.tableAdvance.RP_IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRP_AmountNull() As Boolean
            Return Me.IsNull(Me.tableAdvance.RP_AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRP_AmountNull()
            Me(Me.tableAdvance.RP_AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRP_RemarksNull() As Boolean
            Return Me.IsNull(Me.tableAdvance.RP_RemarksColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRP_RemarksNull()
            Me(Me.tableAdvance.RP_RemarksColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTransModeNull() As Boolean
            Return Me.IsNull(Me.tableAdvance.TransModeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTransModeNull()
            Me(Me.tableAdvance.TransModeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdvCurrNameNull() As Boolean
            Return Me.IsNull(Me.tableAdvance.AdvCurrNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdvCurrNameNull()
            Me(Me.tableAdvance.AdvCurrNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRP_DateNull() As Boolean
            Return Me.IsNull(Me.tableAdvance.RP_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRP_DateNull()
            Me(Me.tableAdvance.RP_DateColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SceduleMasterRow
        Inherits Global.System.Data.DataRow
        
        Private tableSceduleMaster As SceduleMasterDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSceduleMaster = CType(Me.Table,SceduleMasterDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sch_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSceduleMaster.Sch_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sch_Id' in table 'SceduleMaster' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSceduleMaster.Sch_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sch_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSceduleMaster.Sch_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sch_Name' in table 'SceduleMaster' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSceduleMaster.Sch_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sch_from() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSceduleMaster.Sch_fromColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sch_from' in table 'SceduleMaster' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSceduleMaster.Sch_fromColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sch_To() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSceduleMaster.Sch_ToColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sch_To' in table 'SceduleMaster' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSceduleMaster.Sch_ToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Emp_CompName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSceduleMaster.Emp_CompNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Emp_CompName' in table 'SceduleMaster' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSceduleMaster.Emp_CompNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Emp_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSceduleMaster.Emp_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Emp_Name' in table 'SceduleMaster' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSceduleMaster.Emp_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Emp_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tableSceduleMaster.Emp_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Emp_Code' in table 'SceduleMaster' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSceduleMaster.Emp_CodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sch_Narration() As String
            Get
                Try 
                    Return CType(Me(Me.tableSceduleMaster.Sch_NarrationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sch_Narration' in table 'SceduleMaster' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSceduleMaster.Sch_NarrationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Curr_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSceduleMaster.Curr_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Curr_Name' in table 'SceduleMaster' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSceduleMaster.Curr_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSch_IdNull() As Boolean
            Return Me.IsNull(Me.tableSceduleMaster.Sch_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSch_IdNull()
            Me(Me.tableSceduleMaster.Sch_IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSch_NameNull() As Boolean
            Return Me.IsNull(Me.tableSceduleMaster.Sch_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSch_NameNull()
            Me(Me.tableSceduleMaster.Sch_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSch_fromNull() As Boolean
            Return Me.IsNull(Me.tableSceduleMaster.Sch_fromColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSch_fromNull()
            Me(Me.tableSceduleMaster.Sch_fromColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSch_ToNull() As Boolean
            Return Me.IsNull(Me.tableSceduleMaster.Sch_ToColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSch_ToNull()
            Me(Me.tableSceduleMaster.Sch_ToColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmp_CompNameNull() As Boolean
            Return Me.IsNull(Me.tableSceduleMaster.Emp_CompNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmp_CompNameNull()
            Me(Me.tableSceduleMaster.Emp_CompNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmp_NameNull() As Boolean
            Return Me.IsNull(Me.tableSceduleMaster.Emp_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmp_NameNull()
            Me(Me.tableSceduleMaster.Emp_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmp_CodeNull() As Boolean
            Return Me.IsNull(Me.tableSceduleMaster.Emp_CodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmp_CodeNull()
            Me(Me.tableSceduleMaster.Emp_CodeColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
    
End Class
